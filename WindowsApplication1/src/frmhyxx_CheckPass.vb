Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>
''' 会员消费时校验会员卡密码，密码正确返回 OK，取消返回 Cancel。
''' </summary>
Public Class frmhyxx_CheckPass
    ''' <summary>
    ''' HY is used only to check the password of the card passed to the constructor.
    ''' </summary>
    Private HY As New Class_hy
    Private _hykh As String = ""

    Public Sub New(ByVal hykh As String)
        InitializeComponent()
        SetIcon(Me)
        ' The card number is kept for the password check and also shown on the form.
        _hykh = hykh
        lbhykh.Text = hykh
    End Sub

    Private Sub frmhyxx_CheckPass_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtpass.Focus()
        PlaySound_Text(Loc_Str_Soundext_Hy_input_pass, False)
    End Sub

    Private Sub txtpass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpass.KeyDown
        ' Enter and Escape call the button handlers directly, passing the key event on as their
        ' event arguments.
        If e.KeyCode = Keys.Enter Then btnok_Click(sender, e)
        If e.KeyCode = Keys.Escape Then btncancel_Click(sender, e)
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' A wrong password leaves the dialog open and selects the typed text so it is replaced on
        ' the next try; the dialog only closes through a correct password or cancel.
        If HY.Check_Hy_Pass(_hykh, txtpass.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            PlaySound_Text(Loc_Str_Soundext_Hy_input_pass_err, False)
            MessageBox.Show("会员密码不正确，请重新录入！", "提示")
            txtpass.SelectAll()
            txtpass.Focus()
        End If
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
