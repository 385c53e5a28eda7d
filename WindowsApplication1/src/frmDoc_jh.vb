Imports WindowsApplication1.MyProg.Mdl_公共子程序

Public Class frmDoc_jh

    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' Runs after InitializeComponent, so the form's controls already exist.
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

End Class
