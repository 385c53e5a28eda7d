Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 锁住屏幕:全屏遮住零售窗口，录入当前操作员的密码才能解锁
''' </summary>
Public Class frmqt_LockScreen
    ''' <summary>
    ''' Becomes True only after a correct password; FormClosing checks it before allowing a user
    ''' close.
    ''' </summary>
    Private Unlock_Flag As Boolean = False

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        lbinfo.Text = "屏幕已锁定" & vbCrLf & vbCrLf & "操作员:" & OC_Curr_Gh & "  " & MyYgxx.Mdl_相关函数_员工.OC_Get_Ygname_From_Gh(OC_Curr_Gh)
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-锁住屏幕")
    End Sub

    Private Sub btnunlock_Click(sender As Object, e As EventArgs) Handles btnunlock.Click
        ' The password is checked for the same operator shown on the screen; a wrong one clears
        ' the box and keeps the form open.
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygpass(txtpass.Text, OC_Curr_Gh) = False Then
            MessageBox.Show("密码错误，不能解锁！", "提示")
            txtpass.Text = ""
            txtpass.Focus()
            Exit Sub
        End If
        ' Set before DialogResult so the close it triggers is not cancelled in FormClosing.
        Unlock_Flag = True
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-解锁屏幕")
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub txtpass_KeyDown(sender As Object, e As KeyEventArgs) Handles txtpass.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True : btnunlock_Click(Me, Nothing)
    End Sub

    '没有解锁时不允许关闭
    Private Sub frmqt_LockScreen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only user-initiated closes are blocked; closes for other reasons still go through.
        If Unlock_Flag = False AndAlso e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
    End Sub

    Private Sub frmqt_LockScreen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtpass.Focus()
    End Sub

    Private Sub frmqt_LockScreen_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Integer division centres the panel; a client width of 1024 and a panel width of 400 give
        ' Left 312.
        PanUnlock.Left = (Me.ClientSize.Width - PanUnlock.Width) \ 2
        PanUnlock.Top = (Me.ClientSize.Height - PanUnlock.Height) \ 2
    End Sub
End Class
