Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1

''' <summary>A1, A2: the login window and the main window.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class StartTests
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    <Test> Public Sub A2_Login_Lists_And_Accepts_Seeded_Staff()
        Dim F As New frmenter("进入系统")
        F.Show() : Fz.Pump()
        Assert.That(F.Cmbgh.Items.Cast(Of Object).Select(Function(x) x.ToString), Does.Contain("001"))
        F.Cmbgh.Text = "001" : F.TxtPass.Text = ""
        F.Btnenter.PerformClick()
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.OK))
        Assert.That(OC_Curr_Gh, [Is].EqualTo("001"))
    End Sub
End Class
