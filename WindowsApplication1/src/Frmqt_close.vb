Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 退出零售时的选择:关闭零售(OK)、退出系统(Abort)、关机(No)、取消(Cancel)
''' </summary>
Public Class Frmqt_close
    ''' <param name="Only_LS_Flag">零售是程序唯一的窗口(/LS 或 /TouchScreenLS 启动)时，不提供"关闭零售"</param>
    Public Sub New(ByVal Only_LS_Flag As Boolean)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' Hiding btnclose_ls removes the OK result, leaving only Abort, No and Cancel to the
        ' caller.
        btnclose_ls.Visible = Not Only_LS_Flag
    End Sub

    Private Sub btnclose_ls_Click(sender As Object, e As EventArgs) Handles btnclose_ls.Click
        ' Setting DialogResult closes the modal dialog and hands the value back to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.DialogResult = DialogResult.Abort
    End Sub

    Private Sub btnshutdown_Click(sender As Object, e As EventArgs) Handles btnshutdown.Click
        ' Answering No here keeps the dialog open; only Yes leads to the No result.
        If MessageBox.Show("您确认要退出系统并关闭计算机吗？", "关机", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Frmqt_close_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape gives the same result as the cancel button.
        If e.KeyCode = Keys.Escape Then btncancel_Click(Me, Nothing)
    End Sub

    Private Sub Frmqt_close_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus goes to "关闭零售" when it is offered, otherwise to exit.
        If btnclose_ls.Visible Then btnclose_ls.Focus() Else btnexit.Focus()
    End Sub
End Class
