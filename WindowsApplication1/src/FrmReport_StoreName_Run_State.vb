' Builds a store operating report in a grid from retail and wholesale records, in one of three
' modes chosen by option buttons. The modes are per-period sales amount, transaction count and
' average per transaction; per-period sales of one product category and its subcategories; or
' per-category sales over a fixed date range. Get_datetime_val must run first for the two
' per-period modes, because it fills the three parallel period arrays that Disp_Kdl and
' Disp_splb_simp then walk, issuing aggregate queries per period through CNmain. Each mode builds
' a DataTable, hands it to the shared CLass_Dgv to append a totals row and bind DGV, applies
' column permissions, and recomputes the ratio cells of the last row from its totals. The store
' and business type combo boxes filter every query.
Option Compare Text

Imports WindowsApplication1.MyDB
Imports WindowsApplication1.Mdl_全局变量
Imports System.Windows.Forms.DataVisualization.Charting
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Public Class FrmReport_StoreName_Run_State
    ''' <summary>
    ''' Label, start and end of each reporting period; the three arrays are kept the same length,
    ''' and index i in each describes the same period.
    ''' </summary>
    Dim Disp_sj_Text() As String
    Dim Start_sj() As Date
    Dim end_sj() As Date
    ''' <summary>
    ''' Shared helper that is reconfigured on each report run with the new table, totals settings
    ''' and grid.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        SetIcon(Me)

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If OC_Check_Ygqx("报表_店铺运营情况", True, "") = False Then Me.Close() : Exit Sub

    End Sub
    Private Sub FrmReport_StoreName_Run_State_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_StoreName(cmbStoreName, True, True, True)

        ' These three entries are the exact texts the report functions compare against to choose
        ' retail, wholesale or both; under Option Compare Text those comparisons ignore case.
        cmbywtype.Items.Clear()
        cmbywtype.Items.Add("所有业务")
        cmbywtype.Items.Add("零售")
        cmbywtype.Items.Add("批发")
        cmbywtype.Text = "所有业务"
    End Sub

    ''' <summary>
    ''' With an empty Kdl_Sp_Sql, amounts come from the retail and wholesale header tables.
    ''' Otherwise the text is used as a where condition on 新商品信息, and amounts are summed from the
    ''' detail tables for matching products whose document numbers fall in the period's headers.
    ''' Returns True only when the whole table was built and bound.
    ''' </summary>
    Private Function Disp_Kdl(ByVal Kdl_Sp_Sql As String) As Boolean
        Disp_Kdl = False
        ' Unbinding first means a failed run leaves the grid empty instead of showing the previous
        ' report.
        DGV.DataSource = Nothing

        If Get_datetime_val() = False Then Exit Function

        Dim SQL_Str As String = ""
        Dim STREngine As OleDb.OleDbDataReader = Nothing
        Dim JYJE As Decimal = 0
        Dim cbje As Decimal = 0
        Dim mlje As Decimal = 0
        Dim JYBS As Integer = 0
        Dim KDL As Decimal = 0
        Dim D_Dt As New DataTable
        Dim Sum_colText As String = "统计日期"
        Dim hjcols() As String = {"销售金额", "交易笔数/客流量", "客单量", "销售成本", "销售毛利"}
        Me.Cursor = Cursors.WaitCursor
        Try
            D_Dt = New DataTable
            D_Dt.Columns.Add("统计日期", GetType(String))
            D_Dt.Columns.Add("销售金额", GetType(Decimal))
            D_Dt.Columns.Add("交易笔数/客流量", GetType(Integer))
            D_Dt.Columns.Add("客单量", GetType(Decimal))
            D_Dt.Columns.Add("销售成本", GetType(Decimal))
            D_Dt.Columns.Add("销售毛利", GetType(Decimal))
            D_Dt.Columns.Add("毛利率", GetType(Decimal))

            '循环读取每一个统计数据
            For i = 0 To Start_sj.GetUpperBound(0)
                ' Each pass resets the accumulators and produces one row for period i; retail and
                ' wholesale figures are added together when 所有业务 is selected.
                JYJE = 0
                JYBS = 0
                cbje = 0
                mlje = 0
                If cmbywtype.Text = "所有业务" Or cmbywtype.Text = "零售" Then
                    If Kdl_Sp_Sql = "" Then
                        SQL_Str = "select sum(合计金额) as 交易金额,sum(合计成本金额) as cbje ,sum(合计毛利金额) as mlje from 零售总表 "
                        ' The period bounds are formatted with OC_format_DateTime and wrapped in
                        ' ### markers as the query text expects; the store filter below doubles
                        ' single quotes so a name containing one stays inside the string literal.
                        SQL_Str = SQL_Str & " where 日期 between ###" & Start_sj(i).ToString(OC_format_DateTime) & "### and ###" & end_sj(i).ToString(OC_format_DateTime) & "###"
                        If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                            SQL_Str = SQL_Str & " and 门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
                        End If

                        ' The reader variable is reused for every query, so the previous reader is
                        ' closed before RunSql reopens it; an OleDb connection carries only one
                        ' open reader at a time.
                        If IsNothing(STREngine) = False Then STREngine.Close()
                        CNmain.RunSql(SQL_Str, STREngine)
                        ' An aggregate query returns one row even when nothing matches, so the
                        ' Read result is not checked; sums over no rows come back null and pass
                        ' through OC_DbFiledVal_Ret_DecimalVal before being added.
                        STREngine.Read()
                    Else
                        SQL_Str = "select sum(金额) as 交易金额,sum(成本金额) as cbje ,sum(毛利金额) as mlje from 零售明细表 "
                        ' Kdl_Sp_Sql is inserted as raw SQL, so it must be a complete condition
                        ' over 新商品信息 columns.
                        SQL_Str = SQL_Str & " where 商品编号 in ( select 新商品信息.商品编号 from 新商品信息 where " & Kdl_Sp_Sql & ")"

                        Dim Sql_In As String = ""
                        Sql_In = "select 单据编号 from 零售总表 "
                        Sql_In = Sql_In & " where 日期 between ###" & Start_sj(i).ToString(OC_format_DateTime) & "### and ###" & end_sj(i).ToString(OC_format_DateTime) & "###"
                        If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                            Sql_In = Sql_In & " and 门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
                        End If

                        ' Detail lines carry no date or store, so restricting them to document
                        ' numbers from headers in the period is what applies those filters.
                        SQL_Str = SQL_Str & " and 单据编号 in (" & Sql_In & ")"

                        If IsNothing(STREngine) = False Then STREngine.Close()
                        CNmain.RunSql(SQL_Str, STREngine)
                        STREngine.Read()
                    End If
                    JYJE = JYJE + OC_DbFiledVal_Ret_DecimalVal(STREngine("交易金额"))
                    cbje = cbje + OC_DbFiledVal_Ret_DecimalVal(STREngine("cbje"))
                    mlje = mlje + OC_DbFiledVal_Ret_DecimalVal(STREngine("mlje"))

                    ' The count includes only headers whose 退货 is 销售, while the amount sums above
                    ' have no such filter, so returned documents change the amount but not the
                    ' transaction count.
                    SQL_Str = "select count(*) as 交易笔数 from 零售总表 "
                    SQL_Str = SQL_Str & " where 日期 between ###" & Start_sj(i).ToString(OC_format_DateTime) & "### and ###" & end_sj(i).ToString(OC_format_DateTime) & "###"
                    If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                        SQL_Str = SQL_Str & " and 门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
                    End If

                    SQL_Str = SQL_Str & " and 退货='" & "销售" & "'"

                    If IsNothing(STREngine) = False Then STREngine.Close()
                    CNmain.RunSql(SQL_Str, STREngine)
                    STREngine.Read()
                    ' The count arrives as a number and is converted to fit the Integer
                    ' accumulator.
                    JYBS = JYBS + OC_DbFiledVal_Ret_DecimalVal(STREngine("交易笔数"))
                End If

                If cmbywtype.Text = "所有业务" Or cmbywtype.Text = "批发" Then
                    If Kdl_Sp_Sql = "" Then
                        SQL_Str = "select sum(合计金额) as 交易金额,sum(合计成本金额) as cbje ,sum(合计毛利金额) as mlje from 批发总表 "
                        SQL_Str = SQL_Str & " where 日期 between ###" & Start_sj(i).ToString(OC_format_DateTime) & "### and ###" & end_sj(i).ToString(OC_format_DateTime) & "###"
                        If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                            SQL_Str = SQL_Str & " and 门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
                        End If

                        ' Wholesale queries, unlike retail ones, keep only documents whose 作废
                        ' equals YwDj_Zt.YXDJ, here and in the count below.
                        SQL_Str = SQL_Str & " and 作废 = '" & YwDj_Zt.YXDJ & "'"

                        If IsNothing(STREngine) = False Then STREngine.Close()
                        CNmain.RunSql(SQL_Str, STREngine)
                        STREngine.Read()
                    Else
                        SQL_Str = "select sum(金额) as 交易金额,sum(成本金额) as cbje ,sum(毛利金额) as mlje from 批发明细表 "
                        SQL_Str = SQL_Str & " where 商品编号 in ( select 新商品信息.商品编号 from 新商品信息 where " & Kdl_Sp_Sql & ")"

                        Dim Sql_In As String = ""
                        Sql_In = "select 单据编号 from 批发总表 "
                        Sql_In = Sql_In & " where 日期 between ###" & Start_sj(i).ToString(OC_format_DateTime) & "### and ###" & end_sj(i).ToString(OC_format_DateTime) & "###"
                        If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                            Sql_In = Sql_In & " and 门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
                        End If

                        Sql_In = Sql_In & " and 作废 = '" & YwDj_Zt.YXDJ & "'"

                        SQL_Str = SQL_Str & " and  单据编号 in (" & Sql_In & ")"

                        If IsNothing(STREngine) = False Then STREngine.Close()
                        CNmain.RunSql(SQL_Str, STREngine)
                        STREngine.Read()
                    End If
                    JYJE = JYJE + OC_DbFiledVal_Ret_DecimalVal(STREngine("交易金额"))
                    cbje = cbje + OC_DbFiledVal_Ret_DecimalVal(STREngine("cbje"))
                    mlje = mlje + OC_DbFiledVal_Ret_DecimalVal(STREngine("mlje"))

                    SQL_Str = "select count(*) as 交易笔数 from 批发总表 "
                    SQL_Str = SQL_Str & " where 日期 between ###" & Start_sj(i).ToString(OC_format_DateTime) & "### and ###" & end_sj(i).ToString(OC_format_DateTime) & "###"
                    If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                        SQL_Str = SQL_Str & " and 门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
                    End If

                    SQL_Str = SQL_Str & " and 退货='" & "销售" & "'"

                    SQL_Str = SQL_Str & " and 作废 = '" & YwDj_Zt.YXDJ & "'"

                    If IsNothing(STREngine) = False Then STREngine.Close()
                    CNmain.RunSql(SQL_Str, STREngine)
                    STREngine.Read()
                    JYBS = JYBS + OC_DbFiledVal_Ret_DecimalVal(STREngine("交易笔数"))
                End If

                ' Assigning the formatted string back to a Decimal rounds the amount to the
                ' precision of LOA_Str_dj_xsd before the average is taken.
                JYJE = JYJE.ToString(LOA_Str_dj_xsd)

                ' An amount of 1000 over 8 transactions gives 125; with no transactions the amount
                ' itself is shown, avoiding a division by zero.
                If JYBS = 0 Then KDL = JYJE Else KDL = JYJE / JYBS

                KDL = KDL.ToString(LOA_Str_dj_xsd)

                Dim RowNew As DataRow = D_Dt.NewRow
                RowNew("统计日期") = Disp_sj_Text(i)
                RowNew("销售金额") = JYJE.ToString(LOA_Str_dj_xsd)
                RowNew("交易笔数/客流量") = JYBS
                RowNew("客单量") = KDL
                RowNew("销售成本") = cbje
                RowNew("销售毛利") = mlje
                ' Margin is computed from amount minus cost, not from the mlje sum read from the
                ' database.
                RowNew("毛利率") = Cmp_Mll(CDec(RowNew("销售金额")), CDec(RowNew("销售金额") - RowNew("销售成本")))
                D_Dt.Rows.Add(RowNew)
            Next

            ' The table is bound and CLass_Dgv is given its table, label column and summed columns
            ' before OC_DT_Add_SumRow appends the totals row; 毛利率 is left out of hjcols.
            DGV.DataSource = D_Dt
            CLass_Dgv.T_Dt = D_Dt
            CLass_Dgv.T_Sumcol_Text = Sum_colText
            CLass_Dgv.T_Sumcol_hjcols = hjcols
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.OC_Set_DGV_CellFormat()
            CLass_Dgv.OC_Set_DGV_Colwidth()
            CLass_Dgv.OC_Dt_To_Dgv()
            ' Permissions are applied after OC_Dt_To_Dgv so the cost, profit and margin columns
            ' already exist in the grid.
            Check_Qx()

            ' The last grid row is treated as the totals row, and summed per-period ratios are
            ' meaningless there, so margin and average are recomputed from its totals. For periods
            ' of 1000 over 8 and 500 over 2, the summed 客单量 would be 375, while 1500 over 10 gives
            ' 150.
            DGV.Rows(DGV.Rows.Count - 1).Cells("毛利率").Value = Cmp_Mll(DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value, DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value - DGV.Rows(DGV.Rows.Count - 1).Cells("销售成本").Value)
            If DGV.Rows(DGV.Rows.Count - 1).Cells("交易笔数/客流量").Value <> 0 Then
                DGV.Rows(DGV.Rows.Count - 1).Cells("客单量").Value = DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value / DGV.Rows(DGV.Rows.Count - 1).Cells("交易笔数/客流量").Value
            Else
                DGV.Rows(DGV.Rows.Count - 1).Cells("客单量").Value = DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value
            End If

            Me.Cursor = Cursors.Default
            Disp_Kdl = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("统计出错！" & vbCrLf & vbCrLf & ex.Message)
            Disp_Kdl = False
        Finally
            ' The reader is closed on both success and failure.
            If IsNothing(STREngine) = False Then STREngine.Close()
        End Try
    End Function
    ''' <summary>
    ''' Passes the cost, profit and margin column names to Set_DGV_YgQx with an empty second list;
    ''' callers run it only after the grid has its columns.
    ''' </summary>
    Private Sub Check_Qx()
        '检测员工权限
        Dim Qxds1() As String = {"销售成本", "销售毛利", "毛利率"}
        Dim Qxds2() As String = {}
        Set_DGV_YgQx(DGV, Qxds1, Qxds2)
    End Sub
    ''' <summary>
    ''' Fills the three period arrays for whichever period option is checked; if the dates cannot be
    ''' built, it shows a message and returns False. Each block resizes the arrays with ReDim
    ''' Preserve to exactly its own count, so a shorter period list from a later run shrinks the
    ''' arrays and no old periods remain at the end.
    ''' </summary>
    Private Function Get_datetime_val() As Boolean
        '获得时间值
        Try
            If opttj_year.Checked = True Then
                ' Year mode gives twelve monthly periods labelled year-month.
                For i As Integer = 1 To 12
                    Dim k1 As Integer = i - 1
                    ReDim Preserve Disp_sj_Text(0 To k1)
                    ReDim Preserve Start_sj(0 To k1)
                    ReDim Preserve end_sj(0 To k1)
                    Disp_sj_Text(k1) = dtptj_year.Value.ToString("yyyy") & "-" & i.ToString("00")
                    ' Periods start at 00:00:00 and end at 23:59:59. The strings become dates by
                    ' implicit conversion.
                    Start_sj(k1) = dtptj_year.Value.ToString("yyyy") & "-" & i.ToString("00") & "-01" & " 00:00:00"
                    Dim D1 As DateTime = Start_sj(k1)
                    D1 = D1.AddMonths(1)
                    ' Adding one month to the first of a month gives the first of the next month,
                    ' and subtracting its Day value of 1 lands on the last day of the current
                    ' month: April ends on the 30th, February on the 28th or 29th.
                    D1 = D1.AddDays(-D1.Day)
                    end_sj(k1) = D1.ToString("yyyy-MM-dd") & " 23:59:59"
                Next
            End If


            ' Quarter mode gives four fixed three-month periods of the chosen year, labelled with
            ' season names.
            If opttj_jd.Checked = True Then
                Dim k As Integer = -1
                k = k + 1
                ReDim Preserve Disp_sj_Text(0 To k)
                ReDim Preserve Start_sj(0 To k)
                ReDim Preserve end_sj(0 To k)
                Disp_sj_Text(k) = dtptj_jd.Value.ToString("yyyy") & " 春季"
                Start_sj(k) = dtptj_jd.Value.ToString("yyyy") & "-" & "01-01 00:00:00"
                end_sj(k) = dtptj_jd.Value.ToString("yyyy") & "-" & "03-31 23:59:59"

                k = k + 1
                ReDim Preserve Disp_sj_Text(0 To k)
                ReDim Preserve Start_sj(0 To k)
                ReDim Preserve end_sj(0 To k)
                Disp_sj_Text(k) = dtptj_jd.Value.ToString("yyyy") & " 夏季"
                Start_sj(k) = dtptj_jd.Value.ToString("yyyy") & "-" & "04-01 00:00:00"
                end_sj(k) = dtptj_jd.Value.ToString("yyyy") & "-" & "06-30 23:59:59"

                k = k + 1
                ReDim Preserve Disp_sj_Text(0 To k)
                ReDim Preserve Start_sj(0 To k)
                ReDim Preserve end_sj(0 To k)
                Disp_sj_Text(k) = dtptj_jd.Value.ToString("yyyy") & " 秋季"
                Start_sj(k) = dtptj_jd.Value.ToString("yyyy") & "-" & "07-01 00:00:00"
                end_sj(k) = dtptj_jd.Value.ToString("yyyy") & "-" & "09-30 23:59:59"

                k = k + 1
                ReDim Preserve Disp_sj_Text(0 To k)
                ReDim Preserve Start_sj(0 To k)
                ReDim Preserve end_sj(0 To k)
                Disp_sj_Text(k) = dtptj_jd.Value.ToString("yyyy") & " 冬季"
                Start_sj(k) = dtptj_jd.Value.ToString("yyyy") & "-" & "10-01 00:00:00"
                end_sj(k) = dtptj_jd.Value.ToString("yyyy") & "-" & "12-31 23:59:59"

            End If


            If opttj_month.Checked = True Then
                Dim D_yb As DateTime = dtptj_month.Value
                D_yb = D_yb.AddMonths(1)
                ' The picked day can be any day of the month. For the 15th of a 31-day month,
                ' adding a month gives the 15th of the next, and subtracting 15 gives the 31st.
                ' AddMonths clamps the day, so the 31st of January becomes the 28th or 29th of
                ' February, and subtracting that still gives the 31st.
                D_yb = D_yb.AddDays(-D_yb.Day)
                For i As Integer = 1 To D_yb.Day
                    Dim k1 As Integer = i - 1
                    ReDim Preserve Disp_sj_Text(0 To k1)
                    ReDim Preserve Start_sj(0 To k1)
                    ReDim Preserve end_sj(0 To k1)
                    Disp_sj_Text(k1) = dtptj_month.Value.ToString("yyyy-MM") & "-" & i.ToString("00")
                    Start_sj(k1) = dtptj_month.Value.ToString("yyyy-MM") & "-" & i.ToString("00") & " 00:00:00"
                    end_sj(k1) = dtptj_month.Value.ToString("yyyy-MM") & "-" & i.ToString("00") & " 23:59:59"
                Next
            End If


            ' Hour mode gives one period per whole hour, from the start picker's hour up to and
            ' including the end picker's hour.
            If opttj_day.Checked = True Then
                Dim k As Integer = -1
                Dim D1 As DateTime = dtptj_day_Start.Value
                Dim D2 As DateTime = dtptj_day_end.Value
                ' The condition is never true, so the loop ends only through the Exit Do below.
                Do Until True = False
                    k = k + 1
                    ReDim Preserve Disp_sj_Text(0 To k)
                    ReDim Preserve Start_sj(0 To k)
                    ReDim Preserve end_sj(0 To k)
                    ' Formatting to the hour and appending :00:00 truncates minutes and seconds;
                    ' the end is one second before the next hour.
                    Start_sj(k) = D1.AddHours(k).ToString("yyyy-MM-dd HH") & ":00:00"
                    end_sj(k) = Start_sj(k).AddHours(1).AddSeconds(-1)
                    Disp_sj_Text(k) = Start_sj(k).ToString("yyyy-MM-dd HH")

                    ' The fixed-width, zero-padded strings compare in date order. With a start at
                    ' 09:40 and an end at 11:10, hours 09, 10 and 11 are kept and the 12 o'clock
                    ' period is dropped here. If the end is earlier than the start's hour, k falls
                    ' to -1 and the arrays become empty, so the report has no period rows.
                    If end_sj(k).ToString("yyyy-MM-dd HH") > D2.ToString("yyyy-MM-dd HH") Then
                        k = k - 1
                        ReDim Preserve Disp_sj_Text(0 To k)
                        ReDim Preserve Start_sj(0 To k)
                        ReDim Preserve end_sj(0 To k)
                        Exit Do
                    End If
                Loop
            End If


            ' Year comparison mode repeats the same month-day-time window, taken from the two time
            ' pickers, for each year from the start year to the end year.
            If opttj_ndtb.Checked = True Then
                Dim D1 As DateTime = dtptj_ndtb_start_year.Value
                Dim D2 As DateTime = dtptj_ndtb_end_year.Value
                If D2.Year < D1.Year Then
                    MessageBox.Show("计算时间有误！")
                    Return False
                End If
                For i As Integer = D1.Year To D2.Year
                    ' k counts from 0 for the start year, so a span of three years gives indices 0
                    ' to 2.
                    Dim k As Integer = i - dtptj_ndtb_start_year.Value.Year
                    ReDim Preserve Disp_sj_Text(0 To k)
                    ReDim Preserve Start_sj(0 To k)
                    ReDim Preserve end_sj(0 To k)

                    Disp_sj_Text(k) = i.ToString("0000")
                    ' The date is built from text, so a window day that does not exist in some
                    ' year, such as 02-29 in a non-leap year, fails conversion and lands in the
                    ' Catch below.
                    Start_sj(k) = i.ToString("0000") & "-" & dtptj_ndtb_start_sj.Value.ToString("MM-dd HH:mm:ss")
                    end_sj(k) = i.ToString("0000") & "-" & dtptj_ndtb_end_sj.Value.ToString("MM-dd HH:mm:ss")
                Next
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("计算时间有误！" & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Gives per-period totals for the category in lbLbmc_simp and its subcategories, read from
    ''' 库存动态表 joined to product records. Returns False without querying when no category is chosen.
    ''' </summary>
    Private Function Disp_splb_simp() As Boolean
        Disp_splb_simp = False
        DGV.DataSource = Nothing
        If lbLbmc_simp.Text = "" Then
            MessageBox.Show("请先选择一个类别！")
            Exit Function
        End If
        If Get_datetime_val() = False Then Exit Function

        Dim SQL_Str As String = ""
        Dim STREngine As OleDb.OleDbDataReader = Nothing
        Dim JYJE As Decimal = 0
        Dim cbje As Decimal = 0
        Dim mlje As Decimal = 0
        Dim xsshul As Decimal = 0

        Dim D_Dt As New DataTable
        Dim Sum_colText As String = "统计日期"
        Dim hjcols() As String = {"销售金额", "销售数量", "销售成本", "销售毛利"}
        Me.Cursor = Cursors.WaitCursor
        Try
            D_Dt = New DataTable
            D_Dt.Columns.Add("统计日期", GetType(String))
            D_Dt.Columns.Add("销售数量", GetType(Decimal))
            D_Dt.Columns.Add("销售金额", GetType(Decimal))
            D_Dt.Columns.Add("销售成本", GetType(Decimal))
            D_Dt.Columns.Add("销售毛利", GetType(Decimal))
            D_Dt.Columns.Add("毛利率", GetType(Decimal))
            '循环读取每一个统计数据
            For i = 0 To Start_sj.GetUpperBound(0)
                JYJE = 0
                cbje = 0
                mlje = 0
                xsshul = 0
                SQL_Str = "select sum(dtp.数量) as 销售数量,sum(dtp.金额) as 销售金额,sum(dtp.成本金额) as cbje from 库存动态表 dtp left join 新商品信息 sp on dtp.商品编号=sp.商品编号 "
                SQL_Str = SQL_Str & " where 日期 between ###" & Start_sj(i).ToString(OC_format_DateTime) & "### and ###" & end_sj(i).ToString(OC_format_DateTime) & "###"
                If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                    SQL_Str = SQL_Str & " and 门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
                End If
                If cmbywtype.Text = "所有业务" Then
                    ' Retail maps to the 业务 code YwDj_Type.Lsd, wholesale to the two Pf codes, and
                    ' 所有业务 to all three.
                    SQL_Str = SQL_Str & " and 业务 in ('" & YwDj_Type.Lsd & "','" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "')"
                ElseIf cmbywtype.Text = "零售" Then
                    SQL_Str = SQL_Str & " and 业务 in ('" & YwDj_Type.Lsd & "')"
                ElseIf cmbywtype.Text = "批发" Then
                    SQL_Str = SQL_Str & " and 业务 in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "')"
                End If
                ' OC_Get_lb_Son's result is placed inside in (...), so it must be a
                ' comma-separated list of quoted category names.
                SQL_Str = SQL_Str & " and sp.类别 in (" & OC_Get_lb_Son(lbLbmc_simp.Text, "商品") & ")"
                If IsNothing(STREngine) = False Then STREngine.Close()
                CNmain.RunSql(SQL_Str, STREngine)
                STREngine.Read()
                ' Each sum is negated before display, so a raw sum of -250 shows as 250; profit is
                ' amount minus cost rather than a value read from the query.
                JYJE = OC_DbFiledVal_Ret_DecimalVal(STREngine("销售金额")) * -1
                cbje = OC_DbFiledVal_Ret_DecimalVal(STREngine("cbje")) * -1
                mlje = JYJE - cbje
                xsshul = OC_DbFiledVal_Ret_DecimalVal(STREngine("销售数量")) * -1
                Dim RowNew As DataRow = D_Dt.NewRow
                RowNew("统计日期") = Disp_sj_Text(i)
                RowNew("销售数量") = xsshul
                RowNew("销售金额") = JYJE.ToString(LOA_Str_dj_xsd)
                RowNew("销售成本") = cbje
                RowNew("销售毛利") = mlje
                RowNew("毛利率") = Cmp_Mll(CDec(RowNew("销售金额")), CDec(RowNew("销售毛利")))
                D_Dt.Rows.Add(RowNew)
            Next

            DGV.DataSource = D_Dt
            CLass_Dgv.T_Dt = D_Dt
            CLass_Dgv.T_Sumcol_Text = Sum_colText
            CLass_Dgv.T_Sumcol_hjcols = hjcols
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.OC_Set_DGV_CellFormat()
            CLass_Dgv.OC_Set_DGV_Colwidth()
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()
            ' On this totals row only margin is recomputed; the other columns are plain sums.
            DGV.Rows(DGV.Rows.Count - 1).Cells("毛利率").Value = Cmp_Mll(DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value, DGV.Rows(DGV.Rows.Count - 1).Cells("销售毛利").Value)

            Me.Cursor = Cursors.Default
            Disp_splb_simp = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("统计出错！" & vbCrLf & vbCrLf & ex.Message)
            Disp_splb_simp = False
        Finally
            If IsNothing(STREngine) = False Then STREngine.Close()
        End Try
    End Function
    ''' <summary>
    ''' Gives one row per category returned by OC_Get_lb_First, over the dtpsj1 to dtpsj2 range and
    ''' ignoring the period arrays. Each category matches sp.类别 exactly, without the subcategory
    ''' expansion used by Disp_splb_simp.
    ''' </summary>
    Private Function Disp_splb() As Boolean
        Disp_splb = False
        DGV.DataSource = Nothing
        Dim SQL_Str As String = ""
        Dim STREngine As OleDb.OleDbDataReader = Nothing
        Dim JYJE As Decimal = 0
        Dim cbje As Decimal = 0
        Dim mlje As Decimal = 0
        Dim xsshul As Decimal = 0

        Dim D_Dt As New DataTable
        Dim Sum_colText As String = "类别"
        Dim hjcols() As String = {"销售金额", "销售数量", "销售成本", "销售毛利"}
        Me.Cursor = Cursors.WaitCursor
        Try
            D_Dt = New DataTable
            D_Dt.Columns.Add("类别", GetType(String))
            D_Dt.Columns.Add("销售数量", GetType(Decimal))
            D_Dt.Columns.Add("销售金额", GetType(Decimal))
            D_Dt.Columns.Add("销售成本", GetType(Decimal))
            D_Dt.Columns.Add("销售毛利", GetType(Decimal))
            D_Dt.Columns.Add("毛利率", GetType(Decimal))

            Dim lb_kdl As String
            ' 所有大类别 is turned into an empty name for OC_Get_lb_First.
            If lbLbmc2.Text = "所有大类别" Then
                lb_kdl = OC_Get_lb_First("", "商品")
            Else
                lb_kdl = OC_Get_lb_First(lbLbmc2.Text, "商品")
            End If

            '把所有名称周围的单引号去掉
            lb_kdl = lb_kdl.Trim("'")

            '将中间的字符串转换为逗号，('采购单',      '采购单。','采购单')
            '变为('采购单',<2>'采购单。','采购单')
            lb_kdl = lb_kdl.Replace("','", "<2>")
            '将逗号转为<>  ,   (<>'采购单',<2><>'采购单。','采购单'<>)
            lb_kdl = lb_kdl.Replace(",", "<>")
            '再将<2>改为,       (<>'采购单'<>,<>'采购单。','采购单'<>)
            lb_kdl = lb_kdl.Replace("<2>", ",")
            '再以逗号分割                ('采购单'  '采购单。  '采购单'
            Dim Arr_lb_kdl() As String = lb_kdl.Split(",")

            ' Worked through the steps above, 'A','B,C' becomes A','B,C after the trim, then
            ' A<2>B,C, A<2>B<>C and A,B<>C. That splits into A and B<>C, and this loop turns the
            ' second back into B,C, so commas inside a name survive the split.
            For i As Integer = 0 To Arr_lb_kdl.GetUpperBound(0)
                Arr_lb_kdl(i) = Arr_lb_kdl(i).Replace("<>", ",")
            Next

            '循环读取每一个统计数据
            For i = 0 To Arr_lb_kdl.GetUpperBound(0)
                JYJE = 0
                cbje = 0
                mlje = 0
                xsshul = 0
                SQL_Str = "select sum(dtp.数量) as 销售数量,sum(dtp.金额) as 销售金额,sum(dtp.成本金额) as cbje from 库存动态表 dtp left join 新商品信息 sp on dtp.商品编号=sp.商品编号 "
                ' This mode reads the two range pickers directly and never calls Get_datetime_val.
                SQL_Str = SQL_Str & " where 日期 between ###" & dtpsj1.Value.ToString(OC_format_DateTime) & "### and ###" & dtpsj2.Value.ToString(OC_format_DateTime) & "###"
                If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                    SQL_Str = SQL_Str & " and 门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
                End If
                If cmbywtype.Text = "所有业务" Then
                    SQL_Str = SQL_Str & " and 业务 in ('" & YwDj_Type.Lsd & "','" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "')"
                ElseIf cmbywtype.Text = "零售" Then
                    SQL_Str = SQL_Str & " and 业务 in ('" & YwDj_Type.Lsd & "')"
                ElseIf cmbywtype.Text = "批发" Then
                    SQL_Str = SQL_Str & " and 业务 in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "')"
                End If
                SQL_Str = SQL_Str & " and sp.类别= '" & Arr_lb_kdl(i).Replace("'", "''") & "'"
                If IsNothing(STREngine) = False Then STREngine.Close()
                CNmain.RunSql(SQL_Str, STREngine)
                STREngine.Read()
                JYJE = OC_DbFiledVal_Ret_DecimalVal(STREngine("销售金额")) * -1
                cbje = OC_DbFiledVal_Ret_DecimalVal(STREngine("cbje")) * -1
                mlje = JYJE - cbje
                xsshul = OC_DbFiledVal_Ret_DecimalVal(STREngine("销售数量")) * -1
                Dim RowNew As DataRow = D_Dt.NewRow
                RowNew("类别") = Arr_lb_kdl(i)
                RowNew("销售数量") = xsshul
                RowNew("销售金额") = JYJE.ToString(LOA_Str_dj_xsd)
                RowNew("销售成本") = cbje
                RowNew("销售毛利") = mlje
                RowNew("毛利率") = Cmp_Mll(CDec(RowNew("销售金额")), CDec(RowNew("销售毛利")))
                D_Dt.Rows.Add(RowNew)
            Next
            DGV.DataSource = D_Dt

            CLass_Dgv.T_Dt = D_Dt
            CLass_Dgv.T_Sumcol_Text = Sum_colText
            CLass_Dgv.T_Sumcol_hjcols = hjcols
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.OC_Set_DGV_CellFormat()
            CLass_Dgv.OC_Set_DGV_Colwidth()
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()
            DGV.Rows(DGV.Rows.Count - 1).Cells("毛利率").Value = Cmp_Mll(DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value, DGV.Rows(DGV.Rows.Count - 1).Cells("销售毛利").Value)

            Me.Cursor = Cursors.Default
            Disp_splb = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("统计出错！" & vbCrLf & vbCrLf & ex.Message)
            Disp_splb = False
        Finally
            If IsNothing(STREngine) = False Then STREngine.Close()
        End Try
    End Function
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Call Find_Sp()

    End Sub
    Private Sub Find_Sp()
        ' Does nothing while the form is hidden; otherwise runs the report for whichever mode
        ' option is checked.
        If Me.Visible = False Then Exit Sub
        If opttype_kdl.Checked = True Then
            Disp_Kdl("")
        End If
        If opttype_splb.Checked = True Then
            Disp_splb_simp()
        End If
        If opttype_splb2.Checked = True Then
            Disp_splb()
        End If
    End Sub

    Private Sub btnchart_Click(sender As Object, e As EventArgs) Handles btnchart.Click
        If opttype_kdl.Checked = True Then
            Dim hz_str() As String = {"销售金额", "交易笔数/客流量", "客单量", "销售毛利", "毛利率"}
            ' The final argument is the index of the last grid row, the row the report functions
            ' fill as totals.
            Chart_Disp(DGV, "店铺运营情况-客单量", "统计日期", hz_str, DGV.Rows.Count - 1)
        End If


        If opttype_splb.Checked = True Then
            Dim hz_str() As String = {"销售金额", "销售数量", "销售毛利", "毛利率"}
            Chart_Disp(DGV, "店铺运营情况-商品分类【" & lbLbmc_simp.Text & "】", "统计日期", hz_str, DGV.Rows.Count - 1)
        End If

        If opttype_splb2.Checked = True Then
            Dim hz_str() As String = {"销售金额", "销售数量", "销售毛利", "毛利率"}
            Chart_Disp(DGV, "店铺运营情况-商品分类【" & lbLbmc2.Text & "】", "类别", hz_str, DGV.Rows.Count - 1)
        End If
    End Sub

    Private Sub BtnLb_GEt_Click(sender As Object, e As EventArgs) Handles BtnLb_GEt.Click
        Dim FRMlb As New frmlb
        ' Continues only when the new dialog instance exists and is not disposed.
        If Not (FRMlb Is Nothing OrElse FRMlb.IsDisposed) Then
        Else
            Exit Sub
        End If
        FRMlb.Set_Item_Type = "商品"
        FRMlb.Allow_Edit = False
        ' Only an OK result copies the selected node text into lbLbmc_simp, which Disp_splb_simp
        ' requires to be non-empty.
        If FRMlb.ShowDialog = Windows.Forms.DialogResult.OK Then
            lbLbmc_simp.Text = FRMlb.Get_SelectNode_Text
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        FRMlb.Dispose()
    End Sub

    Private Sub BtnLb_GEt2_Click(sender As Object, e As EventArgs) Handles BtnLb_GEt2.Click
        Dim FRMlb As New frmlb
        If Not (FRMlb Is Nothing OrElse FRMlb.IsDisposed) Then
        Else
            Exit Sub
        End If
        FRMlb.Set_Item_Type = "商品"
        FRMlb.Allow_Edit = False
        If FRMlb.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Fills lbLbmc2, the name Disp_splb passes to OC_Get_lb_First.
            lbLbmc2.Text = FRMlb.Get_SelectNode_Text
        End If
        FRMlb.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves all three mode options.
    ''' </summary>
    Private Sub opttype_kdl_CheckedChanged(sender As Object, e As EventArgs) Handles opttype_kdl.CheckedChanged, opttype_splb.CheckedChanged, opttype_splb2.CheckedChanged
        Call Pan_Disp()
    End Sub
    ''' <summary>
    ''' Shows Pansj2 for the two period-based modes and Pansj1 for the category range mode.
    ''' </summary>
    Private Sub Pan_Disp()
        If opttype_kdl.Checked = True Or opttype_splb.Checked = True Then
            Pansj1.Visible = False
            Pansj2.Visible = True
        End If
        If opttype_splb2.Checked = True Then
            Pansj1.Visible = True
            Pansj2.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Clicking a mode option runs that report straight away.
    ''' </summary>
    Private Sub opttype_kdl_Click(sender As Object, e As EventArgs) Handles opttype_kdl.Click, opttype_splb.Click, opttype_splb2.Click
        Find_Sp()
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        Dim frmprn As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "店铺运营情况", "")
        If Not (frmprn Is Nothing OrElse frmprn.IsDisposed) Then
        Else
            Exit Sub
        End If
        frmprn.ShowDialog()
        frmprn.Dispose()

    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Close()
    End Sub

    Private Sub btnkdl_select_sp_Click(sender As Object, e As EventArgs) Handles btnkdl_select_sp.Click
        Dim SplbSql As String = ""
        '新建一个窗体
        Dim FRM As New FrmDoc_Select
        ' On OK, Get_SQLstr's result for the current store becomes the product condition that
        ' switches Disp_Kdl to the detail tables; cancelling leaves the report unchanged.
        If FRM.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SplbSql = FRM.UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, "")

            '运行程序
            Disp_Kdl(SplbSql)
        End If
        FRM.Dispose()
    End Sub
End Class
