Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>
''' The progress window of the database upgrade (Mdl_软件更新.DbUpdate_Main / DbUpdate_Sys). The
''' upgrade shows it without a dialog before its blocking schema work and closes it when done,
''' also after a failure, so it has no buttons and cannot be closed by the user.
''' </summary>
Public Class FrmDbUpdate

    Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    Private Sub FrmDbUpdate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The upgrade runs on the UI thread right after Show, so paint the texts now.
        Me.Refresh()
    End Sub
End Class
