Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>
''' 前台零售【更改会员密码】：新密码录入两次，相同才保存。
''' </summary>
Public Class frmhyxx_Input_New_Pass
    ''' <summary>
    ''' HY is used only to save the new password for the card passed to the constructor.
    ''' </summary>
    Private HY As New Class_hy
    Private _hykh As String = ""

    Public Sub New(ByVal hykh As String)
        InitializeComponent()
        SetIcon(Me)
        _hykh = hykh
        lbhykh.Text = hykh
    End Sub

    Private Sub frmhyxx_Input_New_Pass_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtpass1.Focus()
        PlaySound_Text(Loc_Str_Soundext_Hy_chgpass_1th, False)
    End Sub

    ''' <summary>
    ''' One handler serves both boxes: Escape cancels from either, Enter in the first box moves to
    ''' the second and prompts again, and Enter in the second submits.
    ''' </summary>
    Private Sub txtpass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpass1.KeyDown, txtpass2.KeyDown
        If e.KeyCode = Keys.Escape Then btncancel_Click(sender, e) : Exit Sub
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If sender Is txtpass1 Then
            txtpass2.Focus()
            PlaySound_Text(Loc_Str_Soundext_Hy_chgpass_2th, False)
        Else
            btnok_Click(sender, e)
        End If
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' Under Option Compare Text this comparison ignores letter case, so "Abc" and "abc" count
        ' as the same entry. On a mismatch both boxes are cleared and entry restarts from the
        ' first.
        If txtpass1.Text <> txtpass2.Text Then
            PlaySound_Text(Loc_Str_Soundext_Hy_2th_pass_no_samp, False)
            MessageBox.Show("两次录入的密码不同，请重新录入！", "提示")
            txtpass1.Text = "" : txtpass2.Text = ""
            txtpass1.Focus()
            Exit Sub
        End If
        ' When Hy_Chg_Pass returns False the dialog stays open with no message from this form.
        If HY.Hy_Chg_Pass(_hykh, txtpass1.Text) = False Then Exit Sub
        PlaySound_Text(Loc_Str_Soundext_Hy_chgpass_success, False)
        MessageBox.Show("会员密码更改成功！", "提示")
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
