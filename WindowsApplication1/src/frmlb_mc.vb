Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 录入一个名称(门店信息 窗口增加、更改仓库时使用)
''' </summary>
Public Class frmlb_mc

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' The text is trimmed before the check, so input made only of spaces counts as empty and
        ' the caller always reads trimmed text.
        TxtMc.Text = TxtMc.Text.Trim
        If TxtMc.Text = "" Then MessageBox.Show("请录入名称！") : TxtMc.Focus() : Exit Sub
        ' Setting DialogResult.OK closes the modal dialog; the caller then reads TxtMc.Text.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
