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

''' <summary>A1: the left bar switches the middle panels, and joined items open their windows.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class MainWindowTests
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    <Test> Public Sub A1_LeftBar_Switches_Panels_And_Items_Open_Windows()
        Dim M = FzMain.Main()
        Assert.That(M.PanMid_base.Visible, [Is].True)
        FzMain.Click_Open(Of Form)(M.UcLeft_Sale)
        Assert.That(M.PanMid_sale.Visible And Not M.PanMid_base.Visible, [Is].True)
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        Assert.That(F, [Is].Not.Null)
    End Sub
End Class
