Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 会员欠款结算:列出会员所有未结清(欠款)的零售单，一次结清(由 frmqt_find.Lsqk_Js_ALL 收款并写账)
''' </summary>
Public Class Frmqt_Hy_Lsqk_Js
    ''' <summary>
    ''' Card number of the member being settled; Load_Qk replaces it with the trimmed text box
    ''' value, so btnjs_Click uses the number from the last lookup.
    ''' </summary>
    Private Hykh As String = ""

    Public Sub New(ByVal _Hykh As String)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' A Nothing argument becomes "", so Load below is skipped.
        Hykh = IIf(IsNothing(_Hykh), "", _Hykh)
        txthykh.Text = Hykh
    End Sub

    Private Sub Frmqt_Hy_Lsqk_Js_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Hykh <> "" Then Load_Qk()
    End Sub

    ''' <summary>
    ''' 读取会员信息与欠款单据
    ''' </summary>
    Private Sub Load_Qk()
        Dim Rd As OleDb.OleDbDataReader = Nothing
        Dim Dt As New DataTable
        Dim Hjje As Decimal = 0
        Try
            ' Hykh takes the text box value before the lookup, so a failed lookup still leaves it
            ' set, while btnjs is disabled.
            Hykh = txthykh.Text.Trim
            Dim _hy As New Class_hy
            ' An empty or unknown card number clears the grid and the total and disables
            ' settlement.
            If Hykh = "" OrElse _hy.HY_Read(Hykh, False) = False Then
                lbhyinfo.Text = "会员卡号不存在！"
                DGV.DataSource = Nothing
                lbhjje.Text = "0"
                btnjs.Enabled = False
                Exit Sub
            End If
            lbhyinfo.Text = "姓名:" & _hy.Hyxx.Xm & "    会员类别:" & _hy.Hyxx.Lb & "    卡内余额:" & _hy.Hyxx.Knye.ToString(LOA_Str_dj_xsd) & "    零售未付欠款:" & _hy.HY_Read_LsWfJe(Hykh).ToString(LOA_Str_dj_xsd)
            ' Lists only slips with 欠款=true for this card, oldest first; quotes in the card number
            ' are doubled.
            CNmain.RunSql("select 单据编号,日期,合计数量,合计金额,工号,门店名称,单据备注 from 零售总表 where 欠款=true and 会员卡号='" & Replace(Hykh, "'", "''") & "' order by 日期", Rd)
            Dt.Load(Rd)
            For Each R As DataRow In Dt.Rows
                ' Hjje sums 合计金额 over the listed slips; slips of 30 and 45.5 give 75.5, shown in
                ' lbhjje with LOA_Str_dj_xsd.
                Hjje += OC_DbFiledVal_Ret_DecimalVal(R("合计金额"))
            Next
            DGV.DataSource = Dt
            DGV.ReadOnly = True
            lbhjje.Text = Hjje.ToString(LOA_Str_dj_xsd)
            ' Settlement needs at least one unsettled slip.
            btnjs.Enabled = Dt.Rows.Count > 0
        Catch ex As Exception
            MessageBox.Show("读取会员欠款失败！" & vbCrLf & ex.Message, "提示")
        Finally
            ' The reader is closed on every path, including the early Exit Sub.
            If Not IsNothing(Rd) Then Rd.Close()
        End Try
    End Sub

    Private Sub btnfind_Click(sender As Object, e As EventArgs) Handles btnfind.Click
        Load_Qk()
    End Sub

    Private Sub txthykh_KeyDown(sender As Object, e As KeyEventArgs) Handles txthykh.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True : Load_Qk()
    End Sub

    ''' <summary>
    ''' 结清该会员所有欠款单:弹出结算窗口收款，写出入金记录、减少会员零售未付欠款、单据标记为已结清
    ''' </summary>
    Private Sub btnjs_Click(sender As Object, e As EventArgs) Handles btnjs.Click
        If Hykh = "" Then Exit Sub
        ' Offline sale mode, END_QCJZ and Check_JZ_Date(Now) are checked in this order; the first
        ' that fails stops before any payment window opens.
        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag Then
            MessageBox.Show("断网销售时不能结算会员欠款！", "提示") : Exit Sub
        End If
        If MyProg.Mdl_公共子程序.END_QCJZ(False) = False Then Exit Sub
        If MyProg.Mdl_公共子程序.Check_JZ_Date(Now) = False Then Exit Sub
        Dim F As New frmqt_find
        Try
            ' The log entry and the reload happen only when Lsqk_Js_ALL returns True.
            If F.Lsqk_Js_ALL(Hykh) = True Then
                ' The logged amount is lbhjje.Text, the total shown by the last Load_Qk before
                ' this settlement.
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-会员欠款结算，会员卡号:" & Hykh & "，金额:" & lbhjje.Text)
                MessageBox.Show("会员欠款已结清！", "提示")
                Load_Qk()
            End If
        Finally
            ' The settlement form is disposed even if Lsqk_Js_ALL throws.
            F.Dispose()
        End Try
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub Frmqt_Hy_Lsqk_Js_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                ' F2 settles only while btnjs is enabled; btnjs_Click does not use its EventArgs,
                ' so Nothing is passed.
                If btnjs.Enabled Then btnjs_Click(Me, Nothing)
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
End Class
