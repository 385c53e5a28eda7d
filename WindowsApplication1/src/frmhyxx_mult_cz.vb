' Dialog for batch recharge that collects a recharge amount, an optional bonus amount, a date, an
' operator and a document marker. It returns OK only after the date passes Check_JZ_Date and both
' amounts parse as numbers, with both amounts then rewritten in the LOA_Str_dj_xsd format.
Option Compare Text
Option Explicit On
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmhyxx_mult_cz
    '充值_批量
    Public Sub New(Optional Check_Qx_Flag As Boolean = True)
        InitializeComponent()
        SetIcon(Me)
        ' Passing False skips the recharge permission check entirely.
        If Check_Qx_Flag Then
            If Not OC_Check_Ygqx("会员充值", True, "") Then Close()
        End If
    End Sub
    Private Sub frmhyxx_hycz_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call clear_val()
    End Sub
    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub clear_val()

        txtczje.Text = ""
        txtzsje.Text = ""
        ' The date defaults to now and is validated only when OK is pressed.
        DTPrq.Value = Now()

        Fill_Yggh(cmbjsr)
        Fill_Ywdjbz(cmbdjbz)
    End Sub
    Private Sub focusmove_up(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtczje.KeyUp, cmbjsr.KeyUp, cmbdjbz.KeyUp, txtzsje.KeyUp, DTPrq.KeyUp
        Dim str_flag As String
        str_flag = Proc_Cmb_Key(Me, sender, e)

        ' Only an "up" result from txtczje is handled, and it refocuses txtczje itself.
        If str_flag = "up" Then
            Select Case sender.Name.ToUpper
                Case txtczje.Name.ToUpper
                    txtczje.Focus()
            End Select
        End If
    End Sub

    Private Sub btnok_Click(sender As System.Object, e As System.EventArgs) Handles btnok.Click
        If Check_JZ_Date(DTPrq.Value) = False Then Exit Sub
        If Not IsNumeric(txtczje.Text) Then
            MessageBox.Show("充值金额不是合法数值，请检查！")
            Exit Sub
        End If
        ' An empty bonus counts as zero, so only the recharge amount is required.
        If txtzsje.Text = "" Then txtzsje.Text = "0.00"
        If Not IsNumeric(txtzsje.Text) Then
            MessageBox.Show("赠送金额不是合法数值，请检查！")
            Exit Sub
        End If

        txtczje.Text = CDec(txtczje.Text).ToString(LOA_Str_dj_xsd)
        txtzsje.Text = CDec(txtzsje.Text).ToString(LOA_Str_dj_xsd)

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
