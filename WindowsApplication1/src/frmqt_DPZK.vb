' A dialog for editing one line's discount, unit price and amount for a fixed quantity SL. The
' three number boxes stay consistent through their Validating handlers: a price or discount change
' recomputes the amount as price × quantity × discount, and an amount change solves back for the
' discount. OK is accepted only when price × discount is not below ZDdj. F2 and F5 act as OK and
' Cancel, and Enter moves to the next box.
Option Compare Text
Imports WindowsApplication1.MyVal

Public Class frmqt_DPZK

    Dim SL As Decimal
    Dim Zk As Decimal
    Dim dj As Decimal
    Dim je As Decimal

    ''' <summary>
    ''' Threshold that btnok_Click compares against nuddj × nudzk.
    ''' </summary>
    Dim ZDdj As Decimal

    Sub New(ByVal _SL As Decimal, ByVal _Dj As Decimal, ByVal _Zk As Decimal, ByVal _Je As Decimal _
            , ByVal _ZDdj As Decimal)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        MyProg.SetIcon(Me)

        SL = _SL
        Zk = _Zk
        dj = _Dj
        je = _Je

        ZDdj = _ZDdj

        ' Limits are set before the Values below because a NumericUpDown throws when its Value
        ' falls outside Minimum and Maximum.
        nudzk.Maximum = LOA_Sng_Zk_Max_Val

        nuddj.Maximum = OC_Max_Val
        nudje.Maximum = OC_Max_Val
        nudje.Minimum = OC_Min_Val

        Dim Decimalplace As Integer = 0
        ' Turns the price format pattern into a decimal-place count. For example, "0.00" gives 2.
        ' A pattern not listed here leaves 0.
        Select Case LOA_Str_dj_xsd
            Case "0"
                Decimalplace = 0
            Case "0.0"
                Decimalplace = 1
            Case "0.00"
                Decimalplace = 2
            Case "0.000"
                Decimalplace = 3
            Case "0.0000"
                Decimalplace = 4
            Case "0.00000"
                Decimalplace = 5
        End Select
        nuddj.DecimalPlaces = Decimalplace
        nudje.DecimalPlaces = Decimalplace

        lbsl.Text = SL.ToString(OC_format_Num)

        nudzk.Value = Zk
        nuddj.Value = dj
        nudje.Value = je

        ' Shows quantity × ZDdj, using the price format.
        lblowdj.Text = (SL * ZDdj).ToString(LOA_Str_dj_xsd)

    End Sub

    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' Passing Nothing is harmless because the handlers never read their event
                ' arguments.
                btnok_Click(Me, Nothing)
            Case Keys.F5
                btncancel_Click(Me, Nothing)
        End Select
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub txtzk_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudzk.GotFocus
        ' Selects the box's text on focus so that typing replaces it.
        nudzk.Select(0, nudzk.ToString.Length)
    End Sub

    Private Sub txtdj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nuddj.GotFocus
        nuddj.Select(0, nuddj.ToString.Length)
    End Sub

    Private Sub txtje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudje.GotFocus
        nudje.Select(0, nudje.ToString.Length)
    End Sub

    Private Sub nuddj_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nuddj.Validating

        ' Amount = price × quantity × discount. For example, 10 × 3 × 0.9 gives 27. Setting
        ' e.Cancel keeps focus in the box until the value fits.
        Dim je_new As Decimal = nuddj.Value * SL * nudzk.Value

        If je_new > OC_Max_Val Then
            MessageBox.Show("数量乘以单价计算得出的金额过大，请修改小一些！")
            e.Cancel = True
        Else
            '计算得出 金额 ，更改 金额
            nudje.Value = je_new

        End If

    End Sub

    Private Sub nudzk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudzk.Validating
        Dim je_new As Decimal = nuddj.Value * SL * nudzk.Value
        If je_new > OC_Max_Val Then
            MessageBox.Show("数量乘以单价计算得出的金额过大，请修改小一些！")
            e.Cancel = True
        Else
            nudje.Value = je_new
        End If
    End Sub

    Private Sub nudje_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudje.Validating

        ' A zero price or discount can only give a zero amount. This check also guards the
        ' division below.
        If nuddj.Value = 0 Or nudzk.Value = 0 Then
            If nudje.Value = 0 Then
                Exit Sub
            Else
                MessageBox.Show("单价、折扣 为0时，金额只能等于0，请先修改单价、折扣！")
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Solves the amount formula for the discount. For example, 27 / (10 × 3) gives 0.9.
        Dim ZK_new As Decimal = nudje.Value / (nuddj.Value * SL)
        If ZK_new > LOA_Sng_Zk_Max_Val Then
            MessageBox.Show("根据金额计算出来的折扣值【" & ZK_new.ToString(OC_format_ZK_Xsd) & _
                            "】，如果确认要修改，请先把单价调的高一些！" & vbCrLf & _
                            "最大允许折扣:" & LOA_Sng_Zk_Max_Val.ToString(OC_format_ZK_Xsd))

            e.Cancel = True
        Else
            nudzk.Value = ZK_new
        End If


    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' On failure, focus returns to the discount box and the dialog stays open.
        If (nuddj.Value * nudzk.Value) < ZDdj Then
            MessageBox.Show("录入的折扣 低于 商品档案中设置的零售最低允许销售折扣，更改不成功！")

            nudzk.Focus()
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub nudzk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudzk.KeyDown, nuddj.KeyDown, nudje.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Moves forward to the next tab-stop control, wrapping at the end.
            SelectNextControl(sender, True, True, True, True)
        End If

    End Sub
End Class
