Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 录入门店的名称和编号(门店信息 窗口增加、更改门店时使用)
''' </summary>
Public Class Frmlb_jq

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' Both boxes are trimmed in place, so an entry of only spaces counts as empty and the
        ' caller gets the trimmed text.
        TxtMc.Text = TxtMc.Text.Trim
        TxtBh.Text = TxtBh.Text.Trim
        ' An empty box shows a message, takes focus and exits before DialogResult is set, so the
        ' dialog stays open.
        If TxtMc.Text = "" Then MessageBox.Show("请录入门店名称！") : TxtMc.Focus() : Exit Sub
        If TxtBh.Text = "" Then MessageBox.Show("请录入门店编号！") : TxtBh.Focus() : Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMc.KeyDown
        Call Proc_Cmb_Key(Me, sender, e)
    End Sub
End Class
