Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' 代金券批量更改：对选中的券号码，把勾选的项目（状态、有效期、最低消费金额、仅限会员使用）一次改掉。
''' </summary>
Public Class frmDjj_Mult_chg
    ''' <summary>
    ''' Numbers of the selected vouchers. Each one gets the same update.
    ''' </summary>
    Private Jhms() As String

    Public Sub New(ByVal jhms() As String)
        InitializeComponent()
        SetIcon(Me)
        ' Nothing becomes an empty array, so Length is always usable.
        Me.Jhms = IIf(jhms Is Nothing, New String() {}, jhms)
        lbcount.Text = "共选中 " & Me.Jhms.Length & " 张代金券"
        cmbzt.Items.AddRange(New String() {"正常", "停用", "已使用"})
        cmbzt.Text = "正常"
        DTPstart.Value = Now.Date
        ' The default end is one month from today minus one second, which is 23:59:59 on the day
        ' before.
        DTPend.Value = Now.Date.AddMonths(1).AddSeconds(-1)
        txtminje.Text = "0"
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If Jhms.Length = 0 Then MessageBox.Show("没有选中的代金券！", "提示") : Exit Sub
        ' Each ticked item appends ",field=value". Substring(1) strips the leading comma when the
        ' update is built.
        Dim SetStr As String = ""
        If chkzt.Checked Then SetStr &= ",状态='" & cmbzt.Text.Replace("'", "''") & "'"
        If chkstart.Checked Then SetStr &= ",起始日期='" & DTPstart.Value.ToString(OC_format_DateTime) & "'"
        If chkend.Checked Then SetStr &= ",终止日期='" & DTPend.Value.ToString(OC_format_DateTime) & "'"
        If chkminje.Checked Then
            If Not IsNumeric(txtminje.Text) OrElse CDec(txtminje.Text) < 0 Then MessageBox.Show("最低消费金额要求是不小于零的数值！", "提示") : Exit Sub
            ' Invariant culture keeps the decimal point a dot in the SQL whatever the regional
            ' setting.
            SetStr &= ",最低消费金额=" & CDec(txtminje.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        If chkonlyhy_set.Checked Then SetStr &= ",仅限会员使用=" & IIf(chkonlyhy.Checked, "true", "false")
        ' Nothing ticked means no update is run.
        If SetStr = "" Then MessageBox.Show("请勾选要更改的项目！", "提示") : Exit Sub
        ' The order of the dates is checked only when both dates are being changed.
        If chkstart.Checked And chkend.Checked And DTPend.Value < DTPstart.Value Then MessageBox.Show("有效期的结束日期不能早于起始日期！", "提示") : Exit Sub
        If MessageBox.Show("您确认要更改这 " & Jhms.Length & " 张代金券吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        ' One transaction: either every voucher is updated or, after an error, none is.
        CNmain.BeginTransaction()
        Try
            For Each s As String In Jhms
                CNmain.RunSql("update 代金券 set " & SetStr.Substring(1) & " where 券号码='" & s.Replace("'", "''") & "'")
            Next
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("批量更改代金券失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        MessageBox.Show("批量更改完成！", "提示")
        ' OK tells the caller to refresh its list.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
