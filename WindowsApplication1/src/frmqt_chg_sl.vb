' Dialog that asks for a quantity in txtsl and closes with DialogResult.OK only when the text
' passes every check in btnok_Click. The OK button, Enter in the box and F2 all run the same
' validation, and F5 and Cancel set DialogResult.Cancel. On a non-touch setup the on-screen keypad
' panel is hidden and the form shrinks to fit the input panel.
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Public Class frmqt_chg_sl
    Private Cur_TextBox As TextBox = Me.txtsl
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' The field initializer runs before InitializeComponent, so the assignment is repeated
        ' here after the designer code has set up txtsl.
        Cur_TextBox = Me.txtsl
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' Each failed check leaves DialogResult unset, so the dialog stays open for another try.
        If Not IsNumeric(Me.txtsl.Text) Then
            MessageBox.Show("请录入数值！")
            Exit Sub
        End If

        Dim Sng_Sl As Decimal = CDec(Me.txtsl.Text)
        If Sng_Sl > OC_Max_Val Then
            MessageBox.Show("您录入的数值过大！")
            Exit Sub
        End If

        ' Zero is rejected for every user, but negative values go on to the permission check. For
        ' example, "-2" is accepted only if OC_Check_Ygqx returns True.
        If Sng_Sl = 0 Then
            MessageBox.Show("数量不可以为0！")
            Exit Sub
        End If
        If Not OC_Check_Ygqx("零售退货", False, "") Then '没有退货权限
            If Sng_Sl < 0 Then
                MessageBox.Show("你没有退货的权限，不能用负数量进行操作！")
                Exit Sub
            End If
        End If

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub frmqt_chg_sl_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The number pad is bound at Shown time, so its keys type into txtsl.
        Me.Uc_input_Num1.Input_Box = Me.txtsl
        '隐藏虚拟键盘
        If Not Check_Is_TouchScreen_LS_Windows() Then
            Me.PanKey.Visible = False
            ' The form height becomes the input panel height plus 50, which drops the hidden
            ' keypad area.
            Me.Height = Me.Paninput.Height + 50
        End If
    End Sub


    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 and F5 reuse the button handlers, so they apply exactly the same checks.
                Call Me.btnok_Click(Me, Nothing)
            Case Keys.F5
                Call Me.btncancel_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub txtsl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsl.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call btnok_Click(Me, Nothing)
        End If
    End Sub
End Class
