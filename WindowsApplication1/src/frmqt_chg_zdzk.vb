' Dialog for editing a discount, prefilled from the constructor argument formatted with
' OC_format_ZK_Xsd. The OK button, F2 and Enter in txtzk run one validation. It requires a number
' from 0 up to LOA_Sng_Zk_Max_Val, both ends included, before DialogResult becomes OK. F5 and
' Cancel set Cancel instead. After each rejection, focus returns to txtzk with its text selected,
' so the user can retype at once. The on-screen keypad is bound to txtzk and hidden on non-touch
' setups.
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Public Class frmqt_chg_zdzk
    Private Cur_TextBox As TextBox = Me.txtzk
    Public Sub New(ByVal _SouZK As Decimal)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Me.txtzk.Text = _SouZK.ToString(OC_format_ZK_Xsd)
        Cur_TextBox = Me.txtzk
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Dim MinZKdj As Decimal = 0
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If Not IsNumeric(Me.txtzk.Text) Then
            MessageBox.Show("折扣要求录入数值")
            Me.txtzk.Focus()
            Me.txtzk.SelectAll()
            Exit Sub
        End If
        Dim zk As Decimal

        zk = CDec(Me.txtzk.Text)
        ' Unlike the quantity dialog, zero passes here, and a value equal to LOA_Sng_Zk_Max_Val
        ' also passes because both comparisons are strict.
        If zk < 0 Then
            MessageBox.Show("折扣不能小于0!")
            Me.txtzk.Focus()
            Me.txtzk.SelectAll()
            Exit Sub
        End If
        If zk > LOA_Sng_Zk_Max_Val Then
            ' The limit is shown in the same format as the prefilled text, so it matches what the
            ' user sees in the box.
            MessageBox.Show("折扣最大值不能超过:" & LOA_Sng_Zk_Max_Val.ToString(OC_format_ZK_Xsd))
            Me.txtzk.Focus()
            Me.txtzk.SelectAll()
            Exit Sub
        End If


        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to this form's own Shown event.
    ''' </summary>
    Private Sub frmqt_chg_sl_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '隐藏虚拟键盘
        If Not Check_Is_TouchScreen_LS_Windows() Then
            Me.PanKey.Visible = False
            ' The form height becomes the input panel height plus 50, which removes the hidden
            ' keypad area.
            Me.Height = Me.Paninput.Height + 50
        End If
        Me.Uc_input_Num1.Input_Box = Me.txtzk

    End Sub

    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 and F5 reuse the button handlers, so they apply the same validation and
                ' result.
                Call Me.btnok_Click(Me, Nothing)
            Case Keys.F5
                Call Me.btncancel_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub txtzk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtzk.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call btnok_Click(Me, Nothing)
        End If
    End Sub
End Class
