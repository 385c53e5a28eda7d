Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 选择操作范围：btnall 返回 OK(所有)，btnselect 返回 Yes(选中的)，取消返回 Cancel。
''' 调用者改按钮文字，如“所有客户”“选中的客户”。
''' </summary>
Public Class Frmselect_window
    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub
End Class
