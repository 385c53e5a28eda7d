Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 输入商品的查询条件，返回 OK 后调用方用 UC_find_windows_sp1.Get_SQLstr 取得条件
''' </summary>
Public Class FrmDoc_Select
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        MyProg.Mdl_公共子程序.Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
