' Builds SQL text and runs it through CNmain to save and undo business documents,
' settlement-method balances and cash records. Each save method fills a structure, assembles an
' INSERT on the shared SqlStr builder, and signals failure with a message box and a False or empty
' result. Receipts and payments chain downward: Skd_Add and Fkd_Add write a cash record, which
' moves a settlement-method balance, then the header and the lines. The income and expense methods
' adjust customer or supplier balances and then call them. Option Compare Text makes every string
' comparison here, such as the Save_Type and unit-type checks, case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyProg

Namespace MyDJ
Module Mdl_金额_收款单_付款单
    ''' <summary>
    ''' Shared by most methods, and each one replaces it with a fresh builder before appending. A
    ''' method that calls another, as Crjjr_Add calls Jsfs_Je_Chg, must finish the inner call before
    ''' starting its own statement, or the inner call would throw away the half-built text.
    ''' </summary>
    Private SqlStr As New Text.StringBuilder()
    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling each apostrophe, so a'b
    ''' becomes a''b. Nothing becomes an empty string, so callers can pass unset structure fields
    ''' without a null check. Every text value in this module goes through it; numbers and formatted
    ''' dates do not.
    ''' </summary>
    Private Function Sql_Txt(ByVal Val As String) As String
        If Val Is Nothing Then Return ""
        Return Val.Replace("'", "''")
    End Function
#Region "结算方式表_金额的相关操作"
    ''' <summary>
    ''' Adds Je to the stored balance of the settlement method named Jsfs_Mc in one UPDATE, so a
    ''' negative Je lowers it. Crjjr_Add passes the cash amount and Crjjr_Del passes its negation to
    ''' undo it. Nothing here checks how many rows changed, so a name that matches no method still
    ''' yields True.
    ''' </summary>
    Public Function Jsfs_Je_Chg(ByVal Jsfs_Mc As String, ByVal Je As Decimal) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("update [结算方式] set [金额]=[金额]+").Append(Je).Append(" where [名称]=").Append("'" & Sql_Txt(Jsfs_Mc) & "'")
            CNmain.RunSql(SqlStr.ToString)
            Jsfs_Je_Chg = True
        Catch ex As Exception
            ' Errors are shown to the user here and turned into False, so callers only need to
            ' check the result.
            MsgBox("更新结算方式的金额出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Jsfs_Je_Chg = False
        End Try
    End Function

    ''' <summary>
    ''' Resets one settlement method's balance to 0 instead of adjusting it, using the same name
    ''' match and the same True/False and message-box convention as Jsfs_Je_Chg.
    ''' </summary>
    Public Function Jsfs_Je_Set_0(ByVal Jsfs_Mc As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("update [结算方式] set [金额]=0 where [名称]=").Append("'" & Sql_Txt(Jsfs_Mc) & "'")
            CNmain.RunSql(SqlStr.ToString)
            Jsfs_Je_Set_0 = True
        Catch ex As Exception
            MsgBox("结算方式的金额置为0出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Jsfs_Je_Set_0 = False
        End Try
    End Function
#End Region
#Region "单据的相关的操作"
#Region "盘点单"
    ''' <summary>
    ''' One flat record per counted item: the header fields (number, state, warehouse, totals) sit
    ''' beside the line fields. PDD_ADD writes all of them into a single row, so a count with
    ''' several items gives several rows that repeat the same header values.
    ''' </summary>
    Structure _DJStruct_PDD
        Dim djbh As String '盘点单名': '单据编号(登帐日期)',(登帐时间)'
        Dim Djzt As String ':作废,正常'
        Dim Rq As DateTime '填单日期'
        Dim Ck As String
        Dim PD_MODE As String  '盘点方式
        Dim Gh As String
        Dim StoreName As String  '门店名称'
        Dim Hjsl As Decimal
        Dim Hjje As Decimal '合计成本金额
        '2010-07-09 添加用于自动盘点处理
        Dim HjPdqsl As Decimal  '合计盘点前数量
        Dim HjPdqje As Decimal  '合计盘点前金额'
        Dim HjYksl As Decimal  '合计盈亏数量
        Dim HjYkje As Decimal  '合计盈亏金额'
        Dim DjBz As String
        '明细表
        Dim Jqbh As String
        Dim Spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim Cbdj As Decimal  '成本单价
        Dim sl As Decimal  '盘点数量
        Dim je As Decimal  '盘点金额
        '2010-07-09 添加用于自动盘点处理
        Dim Pdqsl As Decimal  '盘点前数量
        Dim Pdqje As Decimal  '盘点前金额
        ''' <summary>
        ''' PDD_ADD stores Yksl and Ykje as given and does not derive them from sl, je, Pdqsl or
        ''' Pdqje, so the caller must fill all of them consistently.
        ''' </summary>
        Dim Yksl As Decimal '盈亏数量
        Dim Ykje As Decimal   '盈亏金额
        Dim bz As String
    End Structure
    ''' <summary>
    ''' Inserts one count row. A Save_Type equal to YwDj_Type.Pd_zsd, compared case-insensitively,
    ''' sends the row to the posted table; any other value sends it to the pending-review table.
    ''' Both tables must share the same column list, because the rest of the statement is identical.
    ''' </summary>
    Public Function PDD_ADD(ByVal PDD As _DJStruct_PDD, ByVal Save_Type As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.Pd_zsd Then
                SqlStr.Append("insert into [盘点单] (")
            Else
                SqlStr.Append("insert into [盘点待审核单] (")
            End If
            ' The column list and the value list are built in parallel, and the values below
            ' follow exactly this order. Adding or moving a column means editing both places.
            SqlStr.Append("单据编号,作废, 日期, 仓库, 盘点方式, 工号, 门店名称, 合计盘点数量, 合计盘点金额, 合计盘点前数量, 合计盘点前金额, 合计盈亏数量, 合计盈亏金额, 单据备注,机器编号")
            SqlStr.Append(", 商品编号,颜色,尺码, 成本单价, 盘点数量, 盘点金额,盘点前数量,盘点前金额,盈亏数量,盈亏金额,备注)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(PDD.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(PDD.Djzt) & "'")
            ' Dates are written as quoted text in the OC_format_DateTime pattern and left to the
            ' database to convert; every date in this module uses the same pattern.
            SqlStr.Append(",'" & PDD.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(PDD.Ck) & "'")
            SqlStr.Append(",'" & Sql_Txt(PDD.PD_MODE) & "'")
            SqlStr.Append(",'" & Sql_Txt(PDD.Gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(PDD.StoreName) & "'")
            ' Numbers are concatenated unquoted, in the Decimal's default text form.
            SqlStr.Append("," & PDD.Hjsl)
            SqlStr.Append("," & PDD.Hjje)
            SqlStr.Append("," & PDD.HjPdqsl)
            SqlStr.Append("," & PDD.HjPdqje)
            SqlStr.Append("," & PDD.HjYksl)
            SqlStr.Append("," & PDD.HjYkje)
            SqlStr.Append(",'" & Sql_Txt(PDD.DjBz) & "'")
            SqlStr.Append(",'" & Sql_Txt(PDD.Jqbh) & "'")

            ' The line-level fields follow the header fields within the same row.
            SqlStr.Append(",'" & Sql_Txt(PDD.Spbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(PDD.Ys) & "'")
            SqlStr.Append(",'" & Sql_Txt(PDD.Cm) & "'")
            SqlStr.Append("," & PDD.Cbdj)
            SqlStr.Append("," & PDD.sl)
            SqlStr.Append("," & PDD.je)
            SqlStr.Append("," & PDD.Pdqsl)
            SqlStr.Append("," & PDD.Pdqje)
            SqlStr.Append("," & PDD.Yksl)
            SqlStr.Append("," & PDD.Ykje)
            SqlStr.Append(",'" & Sql_Txt(PDD.bz) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            PDD_ADD = True
        Catch ex As Exception
            MessageBox.Show("盘点单增加失败！" & vbCrLf & vbCrLf & ex.Message)
            PDD_ADD = False
        End Try
    End Function
#End Region
#Region "转仓单"
    ''' <summary>
    ''' Transfer record with the same layout as the count record, a header and one item in a single
    ''' row. Ck_Out and Ck_In go into 转出仓库 and 转入仓库.
    ''' </summary>
    Structure _DJStruct_ZCD
        Dim djbh As String '转仓单名': '单据编号(登帐日期)',(登帐时间)'
        Dim Djzt As String ':作废,正常'
        Dim Rq As DateTime '填单日期'
        Dim Ck_Out As String
        Dim Ck_In As String
        Dim Gh As String
        Dim StoreName As String  '门店名称'
        Dim Hjsl As Decimal
        Dim Hjje As Decimal
        Dim DjBz As String
        '明细表
        Dim Jqbh As String
        Dim Spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim Cbdj As Decimal  '成本单价
        Dim sl As Decimal  '数量
        Dim je As Decimal
        Dim bz As String
    End Structure
    ''' <summary>
    ''' Same pattern as PDD_ADD: Zc_zsd selects the posted transfer table and anything else the
    ''' pending-review table. One call writes one item row.
    ''' </summary>
    Public Function ZCD_ADD(ByVal ZCD As _DJStruct_ZCD, ByVal Save_Type As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.Zc_zsd Then
                SqlStr.Append("insert into [转仓单] (")
            Else
                SqlStr.Append("insert into [转仓待审核单] (")
            End If
            SqlStr.Append("单据编号,作废, 日期, 转出仓库, 转入仓库, 工号, 门店名称, 合计数量, 合计金额, 单据备注,机器编号")
            ' Here quantity comes before unit cost in the column list, unlike the count insert, so
            ' the values below run sl, Cbdj, je to match.
            SqlStr.Append(", 商品编号,颜色,尺码,数量, 成本单价, 成本金额,备注)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(ZCD.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZCD.Djzt) & "'")
            SqlStr.Append(",'" & ZCD.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZCD.Ck_Out) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZCD.Ck_In) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZCD.Gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZCD.StoreName) & "'")
            SqlStr.Append("," & ZCD.Hjsl)
            SqlStr.Append("," & ZCD.Hjje)
            SqlStr.Append(",'" & Sql_Txt(ZCD.DjBz) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZCD.Jqbh) & "'")

            SqlStr.Append(",'" & Sql_Txt(ZCD.Spbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZCD.Ys) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZCD.Cm) & "'")
            SqlStr.Append("," & ZCD.sl)
            SqlStr.Append("," & ZCD.Cbdj)
            SqlStr.Append("," & ZCD.je)
            SqlStr.Append(",'" & Sql_Txt(ZCD.bz) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            ZCD_ADD = True
        Catch ex As Exception
            MessageBox.Show("转仓单增加失败！" & vbCrLf & vbCrLf & ex.Message)
            ZCD_ADD = False
        End Try
    End Function
#End Region
#Region "零售单"
    ''' <summary>
    ''' Retail sale header, stored once per sale in 零售总表 by LSD_ADD_ZB. Its items are separate
    ''' _DJStruct_Lsd_MX rows that share djbh.
    ''' </summary>
    Structure _DJStruct_Lsd_ZB
        '来自零售单的主表
        Dim djbh As String
        Dim rq As DateTime
        Dim ck As String
        Dim Th As String
        Dim hykh As String
        Dim jsfs As String
        Dim ywy As String '销售人员
        Dim gh As String
        Dim StoreName As String '门店名称'
        Dim hjlsjje As Decimal  '零售价金额'
        Dim hjje As Decimal  '合计金额'
        Dim hjyhje As Decimal '合计优惠金额'
        Dim hjsl As Decimal  '合计数量'
        Dim hjspzl As Decimal  '合计商品种数
        Dim hjcbje As Decimal '成本金额
        Dim hjfdje As Decimal   '返点金额
        Dim hjfdsphjje As Decimal   '返点商品的货款金额
        Dim khgf As Decimal     '客户给付'
        Dim zlje As Decimal  '找零金额
        Dim hjmlje As Decimal '毛利金额
        Dim hjmll As Decimal  '毛利率
        Dim djbz As String
        Dim HY_QK_Flag As Boolean  '会员欠款标记(提示该单会员欠款的标记)
        Dim Jqbh As String
        Dim ZL_Mode As String
        Dim ZL_Hykh As String
        ''' <summary>
        ''' Prn_Flag and Prn_DateTime_Str fill the print columns, which Ls_Prn_Flag_Set later
        ''' increments and restamps.
        ''' </summary>
        Dim Prn_Flag As Boolean
        Dim Prn_DateTime_Str As String
    End Structure
    ''' <summary>
    ''' One retail line item, linked to its header by djbh. Already_Thsl fills the column 已退货数.
    ''' </summary>
    Structure _DJStruct_Lsd_MX
        '来自零售单的明细表
        Dim djbh As String
        Dim spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim sl As Decimal
        Dim dj As Decimal
        Dim zk As Decimal
        Dim zkdj As Decimal
        Dim je As Decimal
        Dim lsj As Decimal  '零售价'
        Dim lsjje As Decimal '零售价金额 
        Dim yhje As Decimal '优惠金额
        Dim cbdj As Decimal
        Dim cbje As Decimal
        Dim fdl As Decimal  '返点率'
        Dim fdje As Decimal '返点金额
        Dim Hdname As String '活动名称
        Dim Hdtype As String   '活动类型
        Dim mlje As Decimal  '毛利金额
        Dim mll As Decimal  '毛利率
        Dim Already_Thsl As Decimal
    End Structure
    ''' <summary>
    ''' Builds its statement in a local string that hides the module builder, so calling it never
    ''' disturbs SqlStr. There is no Save_Type parameter: retail headers always go to 零售总表.
    ''' </summary>
    Public Function LSD_ADD_ZB(ByVal ZB As _DJStruct_Lsd_ZB) As Boolean
        Try
            Dim SqlStr As String
            SqlStr = "insert into [零售总表] ("
            SqlStr += "单据编号,日期,仓库,退货,会员卡号,结算方式,业务员, 工号, 门店名称,机器编号"
            SqlStr += ",合计零售价金额, 合计金额,合计优惠金额,合计数量,合计商品种类,合计成本金额,合计返点金额,客户给付,找零金额,本单积分,合计毛利金额,合计毛利率,单据备注,欠款,找零方式,找零卡号,打印,打印时间)"
            SqlStr += " values ("
            SqlStr += "'" & Sql_Txt(ZB.djbh) & "'"
            SqlStr += ",'" & ZB.rq.ToString(OC_format_DateTime) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.ck) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.Th) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.hykh) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.jsfs) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.ywy) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.gh) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.StoreName) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.Jqbh) & "'"
            SqlStr += "," & ZB.hjlsjje
            SqlStr += "," & ZB.hjje
            SqlStr += "," & ZB.hjyhje
            SqlStr += "," & ZB.hjsl
            SqlStr += "," & ZB.hjspzl
            SqlStr += "," & ZB.hjcbje
            SqlStr += "," & ZB.hjfdje
            SqlStr += "," & ZB.khgf
            SqlStr += "," & ZB.zlje
            ' 本单积分 is always written as 0 by this method; no structure field feeds it.
            SqlStr += "," & 0
            SqlStr += "," & ZB.hjmlje
            SqlStr += "," & ZB.hjmll
            SqlStr += ",'" & Sql_Txt(ZB.djbz) & "'"
            ' Boolean fields are concatenated as the words True or False, which the database must
            ' accept as Boolean literals.
            SqlStr += "," & ZB.HY_QK_Flag
            SqlStr += ",'" & Sql_Txt(ZB.ZL_Mode) & "'"
            SqlStr += ",'" & Sql_Txt(ZB.ZL_Hykh) & "'"
            SqlStr += "," & ZB.Prn_Flag
            SqlStr += ",'" & Sql_Txt(ZB.Prn_DateTime_Str) & "'"
            SqlStr += ")"
            CNmain.RunSql(SqlStr)
            LSD_ADD_ZB = True
        Catch ex As Exception
            MessageBox.Show("零售总表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            LSD_ADD_ZB = False
        End Try
    End Function

    ''' <summary>
    ''' Writes one retail line. Call it once per item after LSD_ADD_ZB, with the same djbh. Like
    ''' LSD_ADD_ZB, it uses a local string rather than the shared builder.
    ''' </summary>
    Public Function LSD_ADD_MX(ByVal djmx As _DJStruct_Lsd_MX) As Boolean
        Try
            Dim SqlStr As String
            SqlStr = "insert into [零售明细表] ("
            SqlStr += "单据编号,商品编号,颜色,尺码, 数量, 单价, 折扣, 折后单价,金额 ,零售价,零售价金额,优惠金额,成本单价,成本金额,商品返点率,商品返点金额,毛利金额,毛利率,活动名称,活动类型,已退货数 )"
            SqlStr += " values ("
            SqlStr += "'" & Sql_Txt(djmx.djbh) & "'"
            SqlStr += ",'" & Sql_Txt(djmx.spbh) & "'"
            SqlStr += ",'" & Sql_Txt(djmx.Ys) & "'"
            SqlStr += ",'" & Sql_Txt(djmx.Cm) & "'"
            SqlStr += "," & djmx.sl
            SqlStr += "," & djmx.dj
            SqlStr += "," & djmx.zk
            SqlStr += "," & djmx.zkdj
            SqlStr += "," & djmx.je
            SqlStr += "," & djmx.lsj
            SqlStr += "," & djmx.lsjje
            SqlStr += "," & djmx.yhje
            SqlStr += "," & djmx.cbdj
            SqlStr += "," & djmx.cbje
            SqlStr += "," & djmx.fdl
            SqlStr += "," & djmx.fdje
            SqlStr += "," & djmx.mlje
            SqlStr += "," & djmx.mll
            SqlStr += ",'" & Sql_Txt(djmx.Hdname) & "'"
            SqlStr += ",'" & Sql_Txt(djmx.Hdtype) & "'"
            SqlStr += "," & djmx.Already_Thsl
            SqlStr += ")"
            CNmain.RunSql(SqlStr)
            LSD_ADD_MX = True
        Catch ex As Exception
            MessageBox.Show("零售明细表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            LSD_ADD_MX = False
        End Try
    End Function
#End Region
#Region "进货单"
    ''' <summary>
    ''' Purchase header. JHD_ADD_ZB never reads TJ_Use_hjsl; it derives the statistics quantity from
    ''' Dj_Type instead.
    ''' </summary>
    Structure _DJStruct_Jhd_ZB
        'From 进货总表
        Dim djbh As String
        Dim Dj_Type As String
        Dim gysbh As String
        Dim gyslsh As Integer
        Dim drlsh As Integer
        Dim hjsl As Decimal
        Dim TJ_Use_hjsl As Decimal
        Dim hjje As Decimal
        Dim hjyfje As Decimal
        Dim hjql As Decimal
        Dim hjyfzk As Decimal
        Dim fkqx_date As DateTime
        Dim rq As DateTime
        Dim gh As String
        Dim StoreName As String '门店名称
        Dim djbz As String
        Dim th As String
        Dim zf As String
        Dim jsfs As String
        Dim ck As String
        Dim JgType As String
        '以下是增加的
        Dim Jqbh As String
    End Structure
    ''' <summary>
    ''' Purchase line. JHD_ADD_MXB overwrites TJ_Use_sl, so any value the caller sets has no effect
    ''' on what is stored.
    ''' </summary>
    Structure _DJStruct_Jhd_MX
        'from 进货明细
        Dim djbh As String
        Dim spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim sl As Decimal
        Dim TJ_Use_sl As Decimal
        Dim dj As Decimal
        Dim zk As Decimal
        Dim zkdj As Decimal
        Dim je As Decimal
        Dim bz As String
    End Structure
    ''' <summary>
    ''' Inserts a purchase header and makes two independent choices. Save_Type picks the posted or
    ''' the pending-review table, while the header's own Dj_Type decides whether the quantity counts
    ''' for statistics.
    ''' </summary>
    Public Function JHD_ADD_ZB(ByVal ZB As _DJStruct_Jhd_ZB, ByVal Save_Type As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.Jh_zsd Then
                SqlStr.Append("insert into [进货总表] (")
            Else
                SqlStr.Append("insert into [进货待审核单总表] (")
            End If
            SqlStr.Append("单据编号,业务类型,供应商编号,供应商流水号,当日流水号,合计数量,统计用合计数量,合计金额,已付款,去零,应付款")
            SqlStr.Append(",付款期限, 日期, 工号, 门店名称,单据备注,退货,作废,结算方式,仓库,价格类型,机器编号)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(ZB.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.Dj_Type) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.gysbh) & "'")
            SqlStr.Append("," & ZB.gyslsh)
            SqlStr.Append("," & ZB.drlsh)
            SqlStr.Append("," & ZB.hjsl)
            ' The statistics quantity equals hjsl only when Dj_Type equals YwDj_Type.Jh_zsd, and
            ' is 0 otherwise. For example, hjsl 12 with any other business type stores 12 in 合计数量
            ' and 0 in 统计用合计数量. IIf evaluates both branches, which is harmless here because both
            ' are plain values.
            SqlStr.Append("," & IIf(ZB.Dj_Type = YwDj_Type.Jh_zsd, ZB.hjsl, 0))
            SqlStr.Append("," & ZB.hjje)
            SqlStr.Append("," & ZB.hjyfje)
            SqlStr.Append("," & ZB.hjql)
            SqlStr.Append("," & ZB.hjyfzk)
            ' The payment due date and the document date both use OC_format_DateTime. An unset
            ' fkqx_date is the DateTime default value and is written in that same form.
            SqlStr.Append(",'" & ZB.fkqx_date.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & ZB.rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.StoreName) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.djbz) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.th) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.zf) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.jsfs) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.ck) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.JgType) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.Jqbh) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            JHD_ADD_ZB = True
        Catch ex As Exception
            MessageBox.Show("进货总表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            JHD_ADD_ZB = False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one purchase line. DjType is passed separately from Save_Type because the statistics
    ''' rule follows the business type, while the table choice follows the save mode. Callers should
    ''' pass the header's Dj_Type so that the header and its lines agree.
    ''' </summary>
    Public Function JHD_ADD_MXB(ByVal djmx As _DJStruct_Jhd_MX, ByVal Save_Type As String, ByVal DjType As String) As Boolean
        Try
            ' djmx is a ByVal structure, so this assignment changes only the local copy and the
            ' caller's value stays as it was. Example: sl 5 with DjType equal to Jh_zsd stores 5
            ' in 统计用数量; any other DjType stores 0.
            djmx.TJ_Use_sl = IIf(DjType = YwDj_Type.Jh_zsd, djmx.sl, 0)
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.Jh_zsd Then
                SqlStr.Append("insert into [进货明细表] (")
            Else
                SqlStr.Append("insert into [进货待审核单明细表] (")
            End If
            SqlStr.Append("单据编号,商品编号,颜色,尺码, 数量,统计用数量, 单价, 折扣, 折后单价,金额,备注 )")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(djmx.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.spbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.Ys) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.Cm) & "'")
            SqlStr.Append("," & djmx.sl)
            SqlStr.Append("," & djmx.TJ_Use_sl)
            SqlStr.Append("," & djmx.dj)
            SqlStr.Append("," & djmx.zk)
            SqlStr.Append("," & djmx.zkdj)
            SqlStr.Append("," & djmx.je)
            SqlStr.Append(",'" & Sql_Txt(djmx.bz) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            JHD_ADD_MXB = True
        Catch ex As Exception
            MessageBox.Show("进货明细表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            JHD_ADD_MXB = False
        End Try
    End Function
#End Region
#Region "批发单"
    ''' <summary>
    ''' Wholesale header. Besides the purchase-style totals, it carries cost, rebate and
    ''' gross-margin totals and the salesperson.
    ''' </summary>
    Structure _DJStruct_Pfd_ZB
        'From 批发总表
        Dim djbh As String
        Dim Dj_Type As String
        Dim khbh As String
        Dim khlsh As Integer
        Dim drlsh As Integer
        Dim hjsl As Decimal
        Dim TJ_Use_hjsl As Decimal
        Dim hjje As Decimal
        Dim hjysje As Decimal
        Dim hjql As Decimal
        Dim hjyszk As Decimal
        Dim skqx_date As DateTime
        Dim rq As DateTime
        Dim gh As String
        Dim StoreName As String '门店名称
        Dim djbz As String
        Dim th As String
        Dim zf As String
        Dim jsfs As String
        Dim ck As String
        Dim ywy As String
        Dim hjcbje As Decimal
        Dim hjfdje As Decimal
        Dim hjmlje As Decimal
        Dim hjmll As Decimal
        Dim JgType As String
        '以下是增加的
        Dim Jqbh As String
    End Structure
    ''' <summary>
    ''' Wholesale line with cost, rebate and margin figures, all stored as given. PFD_ADD_MXB
    ''' derives only TJ_Use_sl.
    ''' </summary>
    Structure _DJStruct_Pfd_MX
        'from 批发明细
        Dim djbh As String
        Dim spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim sl As Decimal
        Dim TJ_Use_sl As Decimal
        Dim dj As Decimal
        Dim zk As Decimal
        Dim zkdj As Decimal
        Dim je As Decimal
        Dim bz As String
        Dim cbdj As Decimal
        Dim cbje As Decimal
        Dim fdl As Decimal
        Dim fdje As Decimal
        Dim mlje As Decimal
        Dim mll As Decimal
    End Structure

    ''' <summary>
    ''' Wholesale mirror of JHD_ADD_ZB. Pf_zsd chooses both the posted tables and the statistics
    ''' quantity, and khbh and skqx_date take the place of the supplier fields.
    ''' </summary>
    Public Function PFD_ADD_ZB(ByVal ZB As _DJStruct_Pfd_ZB, ByVal Save_Type As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.Pf_zsd Then
                SqlStr.Append("insert into [批发总表] (")
            Else
                SqlStr.Append("insert into [批发待审核单总表] (")
            End If
            SqlStr.Append("单据编号,业务类型,客户编号,客户流水号,当日流水号,合计数量,统计用合计数量,合计金额,已收款,去零,应收款")
            SqlStr.Append(",收款期限, 日期, 工号, 门店名称,单据备注,退货,作废,结算方式,仓库,业务员,合计成本金额,合计返点金额,合计毛利金额,合计毛利率,价格类型,机器编号)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(ZB.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.Dj_Type) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.khbh) & "'")
            SqlStr.Append("," & ZB.khlsh)
            SqlStr.Append("," & ZB.drlsh)
            SqlStr.Append("," & ZB.hjsl)
            ' Same rule as the purchase header: 统计用合计数量 is hjsl only for business type Pf_zsd, and
            ' 0 otherwise.
            SqlStr.Append("," & IIf(ZB.Dj_Type = YwDj_Type.Pf_zsd, ZB.hjsl, 0))
            SqlStr.Append("," & ZB.hjje)
            SqlStr.Append("," & ZB.hjysje)
            SqlStr.Append("," & ZB.hjql)
            SqlStr.Append("," & ZB.hjyszk)
            SqlStr.Append(",'" & ZB.skqx_date.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & ZB.rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.StoreName) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.djbz) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.th) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.zf) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.jsfs) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.ck) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.ywy) & "'")
            SqlStr.Append("," & ZB.hjcbje)
            SqlStr.Append("," & ZB.hjfdje)
            SqlStr.Append("," & ZB.hjmlje)
            SqlStr.Append("," & ZB.hjmll)
            SqlStr.Append(",'" & Sql_Txt(ZB.JgType) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.Jqbh) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            PFD_ADD_ZB = True
        Catch ex As Exception
            MessageBox.Show("批发总表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            PFD_ADD_ZB = False
        End Try
    End Function

    ''' <summary>
    ''' Wholesale mirror of JHD_ADD_MXB for lines, with the cost, rebate and margin columns added.
    ''' </summary>
    Public Function PFD_ADD_MXB(ByVal djmx As _DJStruct_Pfd_MX, ByVal Save_Type As String, ByVal DjType As String) As Boolean
        Try
            ' Changes only this call's copy of the structure. For example, sl 3 under Pf_zsd
            ' writes 3 to 统计用数量, and any other DjType writes 0.
            djmx.TJ_Use_sl = IIf(DjType = YwDj_Type.Pf_zsd, djmx.sl, 0)
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.Pf_zsd Then
                SqlStr.Append("insert into [批发明细表] (")
            Else
                SqlStr.Append("insert into [批发待审核单明细表] (")
            End If
            SqlStr.Append("单据编号,商品编号,颜色,尺码, 数量,统计用数量, 单价, 折扣, 折后单价,金额,备注,成本单价,成本金额,返点率,返点金额,毛利金额,毛利率)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(djmx.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.spbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.Ys) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.Cm) & "'")
            SqlStr.Append("," & djmx.sl)
            SqlStr.Append("," & djmx.TJ_Use_sl)
            SqlStr.Append("," & djmx.dj)
            SqlStr.Append("," & djmx.zk)
            SqlStr.Append("," & djmx.zkdj)
            SqlStr.Append("," & djmx.je)
            SqlStr.Append(",'" & Sql_Txt(djmx.bz) & "'")
            SqlStr.Append("," & djmx.cbdj)
            SqlStr.Append("," & djmx.cbje)
            SqlStr.Append("," & djmx.fdl)
            SqlStr.Append("," & djmx.fdje)
            SqlStr.Append("," & djmx.mlje)
            SqlStr.Append("," & djmx.mll)
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            PFD_ADD_MXB = True
        Catch ex As Exception
            MessageBox.Show("批发明细表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            PFD_ADD_MXB = False
        End Try
    End Function
#End Region
#Region "收款单"
    ''' <summary>
    ''' Receipt header. DjType and DjType_djbh identify the source document that the receipt
    ''' settles; Skd_Del and Crjjr_Del later find the receipt and its cash record through this pair.
    ''' DwType_Dwbh is the unit code, and it also forms the opening-balance number.
    ''' </summary>
    Structure _DJStruct_Skd_ZB
        Dim djbh As String
        Dim Rq As DateTime
        Dim DwType As String
        Dim DwType_Dwbh As String
        Dim Skje As Decimal
        Dim Dec_YSkje As Decimal
        Dim Qlje As Decimal
        Dim DjJe As Decimal
        Dim Bz As String
        Dim Jsfs As String
        Dim DjType As String
        Dim DjType_djbh As String
        Dim Jsr As String
        Dim StoreName As String '门店名称
        Dim Ywy As String         '业务员
        Dim Hykh As String
        Dim Jqbh As String
    End Structure
    ''' <summary>
    ''' One receipt line against a debt. SKD_ADD_MX writes Zje to 总金额, Sou_Qkje to 原欠款金额, Bcskje and
    ''' BcQlje to this time's receipt and rounding columns, and New_Qkje to 余下欠款. The builders in
    ''' this module set New_Qkje = Zje - Bcskje - BcQlje.
    ''' </summary>
    Structure _DJStruct_Skd_mx
        Dim djbh As String
        Dim Xh As Integer
        Dim Rq As DateTime
        Dim Skqx As String
        Dim Zje As Decimal
        Dim Sou_Qkje As Decimal
        Dim Bcskje As Decimal
        Dim BcQlje As Decimal
        Dim New_Qkje As Decimal
        Dim Ywlx As String
        Dim Ywlx_djbh As String
    End Structure

    ''' <summary>
    ''' Saves a complete receipt and returns its number, or an empty string on any failure. The
    ''' steps run in order: choose the number, write the cash record when the amount is non-zero,
    ''' write the header, then stamp each line with the header's number and write it. QTSLD_Add and
    ''' FYZCD_Add test the result against an empty string.
    ''' </summary>
    Public Function Skd_Add(ByVal Skdzb As _DJStruct_Skd_ZB, Optional ByVal Skdmx() As _DJStruct_Skd_mx = Nothing) As String
        Try
            ' An opening-balance receipt is recognised when the source number is QCJZ_ followed by
            ' the unit code. It reuses that text as its own number instead of drawing a new one,
            ' so for unit K01 both numbers are QCJZ_K01.
            If Skdzb.DjType_djbh = "QCJZ_" & Skdzb.DwType_Dwbh Then
                Skdzb.djbh = "QCJZ_" & Skdzb.DwType_Dwbh
            Else
                ' Every other receipt takes its number from GetORSet_New_Djbh with the receipt
                ' document type.
                Skdzb.djbh = GetORSet_New_Djbh(YwDj_Type.Skd, True, True)
            End If
            If Skdzb.djbh = "" Then Return ""
            ' A zero receipt writes no cash record and leaves settlement balances untouched.
            ' Negative amounts, such as the customer branch of QTSLD_Add produces, are recorded as
            ' negative cash.
            If Skdzb.Skje <> 0 Then
                '写入出入金记录'
                If Crjjr_Add(New _DJStruct_Crjjr() With {.DjType = Skdzb.DjType, .DjType_djbh = Skdzb.DjType_djbh, .gh = Skdzb.Jsr, .Hykh = Skdzb.Hykh, .je = Skdzb.Skje, .StoreName = Skdzb.StoreName, .Jsfs = Skdzb.Jsfs, .Rq = Skdzb.Rq, .Ywy = Skdzb.Ywy, .Bz = Skdzb.Bz, .Jqbh = Skdzb.Jqbh}) = False Then
                    Return ""
                End If
            End If
            '写入收款单总表'
            If SKD_ADD_ZB(Skdzb) = False Then Return ""
            '写入收款单明细表
            If Skdmx IsNot Nothing Then
                ' Lines are written in array order, and the first line that fails ends the loop
                ' with an empty result.
                For i As Integer = 0 To Skdmx.GetUpperBound(0)
                    ' Any djbh the caller put on a line is replaced here, because the final number
                    ' is known only at this point.
                    Skdmx(i).djbh = Skdzb.djbh
                    If SKD_ADD_MX(Skdmx(i)) = False Then Return ""
                Next
            End If
            Skd_Add = Skdzb.djbh
        Catch ex As Exception
            MsgBox("保存收款单时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Skd_Add = ""
        End Try
    End Function
    ''' <summary>
    ''' Inserts the receipt header only; callers normally go through Skd_Add, which assigns the
    ''' number first. The function declares no return type, so its Boolean result comes back as
    ''' Object, and Skd_Add's comparison with False still evaluates it.
    ''' </summary>
    Public Function SKD_ADD_ZB(ByVal SKDZB As _DJStruct_Skd_ZB)
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("insert into [收款单] (单据编号,日期,单位类型,单位类型_单位编号,收款金额,从预收款中扣除,去零金额,单据金额,单据备注,结算方式,单据类型,单据类型_单据编号,经手人,门店名称,机器编号) values (")
            SqlStr.Append("'" & Sql_Txt(SKDZB.djbh) & "'")
            SqlStr.Append(",'" & SKDZB.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDZB.DwType) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDZB.DwType_Dwbh) & "'")
            SqlStr.Append("," & SKDZB.Skje)
            SqlStr.Append("," & SKDZB.Dec_YSkje)
            SqlStr.Append("," & SKDZB.Qlje)
            SqlStr.Append("," & SKDZB.DjJe)
            SqlStr.Append(",'" & Sql_Txt(SKDZB.Bz) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDZB.Jsfs) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDZB.DjType) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDZB.DjType_djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDZB.Jsr) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDZB.StoreName) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDZB.Jqbh) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            SKD_ADD_ZB = True
        Catch ex As Exception
            MessageBox.Show("收款单总表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            SKD_ADD_ZB = False
        End Try
    End Function
    ''' <summary>
    ''' Inserts one receipt line. The five amounts are written inside quotes, so the database
    ''' converts them from text when it stores them.
    ''' </summary>
    Public Function SKD_ADD_MX(ByVal SKDMX As _DJStruct_Skd_mx) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("insert into [收款单明细] (单据编号,序号,日期,收款期限,总金额,原欠款金额,本次收款,本次去零,余下欠款,业务类型,业务单据编号) values (")
            SqlStr.Append("'" & Sql_Txt(SKDMX.djbh) & "'")
            SqlStr.Append("," & SKDMX.Xh)
            SqlStr.Append(",'" & SKDMX.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDMX.Skqx) & "'")
            SqlStr.Append(",'" & SKDMX.Zje & "'")
            SqlStr.Append(",'" & SKDMX.Sou_Qkje & "'")
            SqlStr.Append(",'" & SKDMX.Bcskje & "'")
            SqlStr.Append(",'" & SKDMX.BcQlje & "'")
            SqlStr.Append(",'" & SKDMX.New_Qkje & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDMX.Ywlx) & "'")
            SqlStr.Append(",'" & Sql_Txt(SKDMX.Ywlx_djbh) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            SKD_ADD_MX = True
        Catch ex As Exception
            MessageBox.Show("收款单明表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            SKD_ADD_MX = False
        End Try
    End Function
    ''' <summary>
    ''' Undoes the receipt linked to a source document. It finds the receipt number by DjType and
    ''' DjType_djbh, deletes that receipt's lines and header, then reverses the cash record through
    ''' Crjjr_Del.
    ''' </summary>
    Public Function Skd_Del(ByVal DjType As String, ByVal DjType_djbh As String) As Boolean
        Dim myDR As OleDb.OleDbDataReader = Nothing
        Dim Skd_djbh As String
        Try
            Skd_djbh = ""
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("select  单据编号 from 收款单 where 单据类型='" & Sql_Txt(DjType) & "' and 单据类型_单据编号='" & Sql_Txt(DjType_djbh) & "'")
            CNmain.RunSql(SqlStr.ToString, myDR)
            ' Only the first matching receipt number is read.
            If myDR.HasRows Then
                myDR.Read()
                Skd_djbh = myDR.Item("单据编号")
            End If
            ' The reader is closed before the deletes are sent through CNmain. The Finally block
            ' repeats this check for the paths that leave early.
            If Not IsNothing(myDR) Then myDR.Close()
            ' Lines go first, then the header, and the cash reversal comes last. A Crjjr_Del
            ' failure returns False after both deletes have already run.
            CNmain.RunSql("delete * FROM 收款单明细 where 单据编号='" & Sql_Txt(Skd_djbh) & "'")
            CNmain.RunSql("delete * from 收款单 where 单据编号='" & Sql_Txt(Skd_djbh) & "'")
            If Not Crjjr_Del(DjType, DjType_djbh) Then Return False
            Skd_Del = True
        Catch ex As Exception
            MsgBox("撤消收款单时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Skd_Del = False
        Finally
            If Not IsNothing(myDR) Then myDR.Close()
        End Try
    End Function
#End Region
#Region "付款单"
    ''' <summary>
    ''' Payment header, the counterpart of the receipt header, with Fkje and Dec_YFkje in place of
    ''' the receipt amounts. It has no member-card or salesperson field.
    ''' </summary>
    Structure _DJStruct_Fkd_ZB
        Dim djbh As String
        Dim Rq As DateTime
        Dim DwType As String
        Dim DwType_Dwbh As String
        Dim Fkje As Decimal
        Dim Dec_YFkje As Decimal
        Dim Qlje As Decimal
        Dim DjJe As Decimal
        Dim Bz As String
        Dim Jsfs As String
        Dim DjType As String
        Dim DjType_djbh As String
        Dim Jsr As String
        Dim StoreName As String '门店名称
        Dim Jqbh As String
    End Structure
    ''' <summary>
    ''' Payment line, mirroring the receipt line with BcFkje as this time's payment. The builders
    ''' set New_Qkje = Zje - BcFkje - BcQlje.
    ''' </summary>
    Structure _DJStruct_Fkd_mx
        Dim djbh As String
        Dim Xh As Integer
        Dim Rq As DateTime
        Dim Fkqx As String
        Dim Zje As Decimal
        Dim Sou_Qkje As Decimal
        Dim BcFkje As Decimal
        Dim BcQlje As Decimal
        Dim New_Qkje As Decimal
        Dim Ywlx As String
        Dim Ywlx_djbh As String
    End Structure

    ''' <summary>
    ''' Same flow as Skd_Add, for payments: number, cash record, header, then lines. Returns the
    ''' number, or an empty string on failure.
    ''' </summary>
    Public Function Fkd_Add(ByVal Fkdzb As _DJStruct_Fkd_ZB, Optional ByVal Fkdmx() As _DJStruct_Fkd_mx = Nothing) As String
        Try
            ' Opening-balance payments reuse QCJZ_ plus the unit code as their number, as Skd_Add
            ' does.
            If Fkdzb.DjType_djbh = "QCJZ_" & Fkdzb.DwType_Dwbh Then
                Fkdzb.djbh = "QCJZ_" & Fkdzb.DwType_Dwbh
            Else
                Fkdzb.djbh = GetORSet_New_Djbh(YwDj_Type.Fkd, True, True)
            End If
            If Fkdzb.djbh = "" Then Return ""
            ' The cash record stores the payment negated: paying 80 records -80, and Jsfs_Je_Chg
            ' lowers the settlement balance by 80. The date passes through OC_format_DateTime text
            ' and back into a Date, so it keeps only what that pattern holds.
            If Fkdzb.Fkje <> 0 Then
                '写入出入金记录'
                If Crjjr_Add(New _DJStruct_Crjjr() With {.DjType = Fkdzb.DjType, .DjType_djbh = Fkdzb.DjType_djbh, .gh = Fkdzb.Jsr, .Hykh = "", .je = Fkdzb.Fkje * -1, .StoreName = Fkdzb.StoreName, .Jsfs = Fkdzb.Jsfs, .Rq = CType((Fkdzb.Rq.ToString(OC_format_DateTime)), Date), .Ywy = "", .Bz = Fkdzb.Bz, .Jqbh = Fkdzb.Jqbh}) = False Then
                    Return ""
                End If
            End If
            '写入付款单总表'
            If FKD_ADD_ZB(Fkdzb) = False Then Return ""
            '写入付款单明细表
            If Fkdmx IsNot Nothing Then
                For i As Integer = 0 To Fkdmx.GetUpperBound(0)
                    Fkdmx(i).djbh = Fkdzb.djbh
                    If FKD_ADD_MX(Fkdmx(i)) = False Then Return ""
                Next
            End If
            Fkd_Add = Fkdzb.djbh
        Catch ex As Exception
            MsgBox("保存付款单时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Fkd_Add = ""
        End Try
    End Function
    ''' <summary>
    ''' Payment header insert, with the same undeclared return type as SKD_ADD_ZB.
    ''' </summary>
    Public Function FKD_ADD_ZB(ByVal FKDZB As _DJStruct_Fkd_ZB)
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("insert into [付款单] (单据编号,日期,单位类型,单位类型_单位编号,付款金额,从预付款中扣除,去零金额,单据金额,单据备注,结算方式,单据类型,单据类型_单据编号,经手人,门店名称,机器编号) values (")
            SqlStr.Append("'" & Sql_Txt(FKDZB.djbh) & "'")
            SqlStr.Append(",'" & FKDZB.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDZB.DwType) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDZB.DwType_Dwbh) & "'")
            SqlStr.Append("," & FKDZB.Fkje)
            SqlStr.Append("," & FKDZB.Dec_YFkje)
            SqlStr.Append("," & FKDZB.Qlje)
            SqlStr.Append("," & FKDZB.DjJe)
            SqlStr.Append(",'" & Sql_Txt(FKDZB.Bz) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDZB.Jsfs) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDZB.DjType) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDZB.DjType_djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDZB.Jsr) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDZB.StoreName) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDZB.Jqbh) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            FKD_ADD_ZB = True
        Catch ex As Exception
            MessageBox.Show("付款单总表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            FKD_ADD_ZB = False
        End Try
    End Function
    ''' <summary>
    ''' Payment line insert; its amounts are quoted the same way as in SKD_ADD_MX.
    ''' </summary>
    Public Function FKD_ADD_MX(ByVal FKDMX As _DJStruct_Fkd_mx) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("insert into [付款单明细] (单据编号,序号,日期,付款期限,总金额,原欠款金额,本次付款,本次去零,余下欠款,业务类型,业务单据编号) values (")
            SqlStr.Append("'" & Sql_Txt(FKDMX.djbh) & "'")
            SqlStr.Append("," & FKDMX.Xh)
            SqlStr.Append(",'" & FKDMX.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDMX.Fkqx) & "'")
            SqlStr.Append(",'" & FKDMX.Zje & "'")
            SqlStr.Append(",'" & FKDMX.Sou_Qkje & "'")
            SqlStr.Append(",'" & FKDMX.BcFkje & "'")
            SqlStr.Append(",'" & FKDMX.BcQlje & "'")
            SqlStr.Append(",'" & FKDMX.New_Qkje & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDMX.Ywlx) & "'")
            SqlStr.Append(",'" & Sql_Txt(FKDMX.Ywlx_djbh) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            FKD_ADD_MX = True
        Catch ex As Exception
            MessageBox.Show("付款单明表增加失败！" & vbCrLf & vbCrLf & ex.Message)
            FKD_ADD_MX = False
        End Try
    End Function
    ''' <summary>
    ''' Payment counterpart of Skd_Del. It finds the payment by source type and number, deletes the
    ''' lines and then the header, then reverses the cash record.
    ''' </summary>
    Public Function fkd_Del(ByVal DjType As String, ByVal DjType_djbh As String) As Boolean
        Dim myDR As OleDb.OleDbDataReader = Nothing
        Dim fkd_djbh As String
        Try
            fkd_djbh = ""
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("select  单据编号 from 付款单 where 单据类型='" & Sql_Txt(DjType) & "' and 单据类型_单据编号='" & Sql_Txt(DjType_djbh) & "'")
            CNmain.RunSql(SqlStr.ToString, myDR)
            If myDR.HasRows Then
                myDR.Read()
                fkd_djbh = myDR.Item("单据编号")
            End If
            If Not IsNothing(myDR) Then myDR.Close()
            CNmain.RunSql("delete *  from 付款单明细 where 单据编号='" & Sql_Txt(fkd_djbh) & "'")
            CNmain.RunSql("delete *  from 付款单 where 单据编号='" & Sql_Txt(fkd_djbh) & "'")
            If Not Crjjr_Del(DjType, DjType_djbh) Then Return False
            fkd_Del = True
        Catch ex As Exception
            MsgBox("撤消付款单时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            fkd_Del = False
        Finally
            If Not IsNothing(myDR) Then myDR.Close()
        End Try
    End Function
#End Region
#Region "其它收入"
    ''' <summary>
    ''' Other-income record: header fields plus one income category with its amount (sllb, je, bz)
    ''' per element. QTSLD_Add writes one row per element, so a document with three categories
    ''' becomes three rows that share djbh and the header totals.
    ''' </summary>
    Structure _DJStruct_QTSLd
        Dim DwType As String
        Dim DwType_Dwbh As String
        Dim djbh As String
        Dim rq As DateTime
        Dim jsr As String
        Dim zdr As String
        Dim fpdh As String
        Dim djbz As String
        Dim hjje As Decimal
        Dim Skje As Decimal
        Dim Qlje As Decimal
        Dim YSkje As Decimal
        Dim jsfs As String
        Dim StoreName As String
        Dim Jqbh As String
        Dim sllb As String
        Dim je As Decimal
        Dim bz As String
    End Structure

    ''' <summary>
    ''' Saves other income, adjusts the counterparty's balance, and, when SKD_Add_Flag is set,
    ''' settles it with a payment for a supplier or a receipt for anything else. Balances and
    ''' settlement read element 0 only, so every element must carry the same header totals. An empty
    ''' array skips the loop, then fails on QTSLD(0) and lands in the Catch with False.
    ''' </summary>
    Public Function QTSLD_Add(ByVal QTSLD() As _DJStruct_QTSLd, ByVal SKD_Add_Flag As Boolean) As Boolean
        Try
            For i As Integer = 0 To QTSLD.GetUpperBound(0)
                SqlStr = New Text.StringBuilder()
                SqlStr.Append("insert into [其它收入] (")
                SqlStr.Append("单位类型,单位类型_单位编号,单据编号,日期, 制单人, 经手人, 门店名称, 合计金额,已收款,去零,应收款,发票单号,单据备注,结算方式,收入类别,摘要,金额,机器编号)")
                SqlStr.Append(" values (")
                SqlStr.Append("'" & Sql_Txt(QTSLD(i).DwType) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).DwType_Dwbh) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).djbh) & "'")
                SqlStr.Append(",'" & QTSLD(i).rq.ToString(OC_format_DateTime) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).zdr) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).jsr) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).StoreName) & "'")
                SqlStr.Append("," & QTSLD(i).hjje)
                SqlStr.Append("," & QTSLD(i).Skje)
                SqlStr.Append("," & QTSLD(i).Qlje)
                SqlStr.Append("," & QTSLD(i).YSkje)
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).fpdh) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).djbz) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).jsfs) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).sllb) & "'")
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).bz) & "'")
                SqlStr.Append("," & QTSLD(i).je)
                SqlStr.Append(",'" & Sql_Txt(QTSLD(i).Jqbh) & "'")
                SqlStr.Append(")")
                CNmain.RunSql(SqlStr.ToString)
            Next
            ' For a customer, the totals go to Kh_Je_Chg negated; for a supplier, they go to
            ' Gys_Je_Chg as given. FYZCD_Add uses the opposite signs, and QTSLD_DEL passes the
            ' opposite of these values to undo them. Any other unit type changes no balance.
            If QTSLD(0).DwType = "客户" Then
                Dim Class_Kh As New Class_Kh
                If Class_Kh.Kh_Je_Chg(QTSLD(0).DwType_Dwbh, QTSLD(0).hjje * -1, QTSLD(0).Skje * -1, 0, QTSLD(0).Qlje * -1) = False Then Return False
            End If
            If QTSLD(0).DwType = "供应商" Then
                Dim Class_GYS As New Class_GYS
                If Class_GYS.Gys_Je_Chg(QTSLD(0).DwType_Dwbh, QTSLD(0).hjje, QTSLD(0).Skje, 0, QTSLD(0).Qlje) = False Then Return False
            End If
            ' Settlement: a supplier gets a payment voucher and every other unit type a receipt.
            ' Each branch returns True only if a voucher number came back.
            If SKD_Add_Flag = True Then
                If QTSLD(0).DwType = "供应商" Then
                    Dim FKDZB As New _DJStruct_Fkd_ZB
                    FKDZB.djbh = ""
                    ' Trace with hjje 100, Skje 80 and Qlje 5. The payment carries DjJe 100, Fkje
                    ' 80 and Qlje 5, and its line shows Zje 100, Sou_Qkje 100 and New_Qkje 100 -
                    ' 80 - 5 = 15. Fkd_Add then records -80 as cash.
                    FKDZB.Bz = QTSLD(0).djbz & "_单保存时结款"
                    FKDZB.DjType = YwDj_Type.Qtsr
                    FKDZB.DjType_djbh = QTSLD(0).djbh
                    FKDZB.DwType = QTSLD(0).DwType
                    FKDZB.DwType_Dwbh = QTSLD(0).DwType_Dwbh
                    FKDZB.DjJe = QTSLD(0).hjje
                    FKDZB.Fkje = QTSLD(0).Skje
                    FKDZB.Qlje = QTSLD(0).Qlje
                    FKDZB.Dec_YFkje = 0
                    FKDZB.StoreName = QTSLD(0).StoreName
                    FKDZB.Jsr = QTSLD(0).zdr
                    FKDZB.Jsfs = QTSLD(0).jsfs
                    FKDZB.Rq = QTSLD(0).rq
                    ' The machine number comes from the current-machine global, not from the
                    ' income record's own Jqbh.
                    FKDZB.Jqbh = OC_Curr_jqbh

                    Dim FKDMX As New _DJStruct_Fkd_mx
                    FKDMX.djbh = ""
                    FKDMX.Xh = 1
                    FKDMX.Rq = FKDZB.Rq
                    FKDMX.Fkqx = ""
                    FKDMX.Zje = FKDZB.DjJe
                    FKDMX.Sou_Qkje = FKDMX.Zje
                    FKDMX.BcFkje = FKDZB.Fkje
                    FKDMX.BcQlje = FKDZB.Qlje
                    FKDMX.New_Qkje = FKDMX.Zje - FKDMX.BcFkje - FKDMX.BcQlje
                    FKDMX.Ywlx = FKDZB.DjType
                    FKDMX.Ywlx_djbh = FKDZB.DjType_djbh
                    Dim fkd_djbh As String = ""
                    fkd_djbh = Fkd_Add(FKDZB, {FKDMX})
                    If fkd_djbh = "" Then Return False
                    Return True
                Else
                    Dim SKDZB As New _DJStruct_Skd_ZB
                    SKDZB.djbh = ""
                    SKDZB.Bz = QTSLD(0).djbz
                    SKDZB.DjType = YwDj_Type.Qtsr
                    SKDZB.DjType_djbh = QTSLD(0).djbh
                    SKDZB.DwType = QTSLD(0).DwType
                    SKDZB.DwType_Dwbh = QTSLD(0).DwType_Dwbh
                    ' Customers get the amounts negated: hjje 100, Skje 80 and Qlje 5 become DjJe
                    ' -100, Skje -80 and Qlje -5, so the line's New_Qkje is -100 + 80 + 5 = -15.
                    ' Other unit types treat the whole total as received: DjJe and Skje are both
                    ' hjje and Qlje is 0, so New_Qkje is 0.
                    Select Case QTSLD(0).DwType
                        Case "客户"
                            SKDZB.DjJe = QTSLD(0).hjje * -1
                            SKDZB.Skje = QTSLD(0).Skje * -1
                            SKDZB.Qlje = QTSLD(0).Qlje * -1
                        Case Else
                            SKDZB.DjJe = QTSLD(0).hjje
                            SKDZB.Skje = QTSLD(0).hjje
                            SKDZB.Qlje = 0
                    End Select
                    SKDZB.Dec_YSkje = 0
                    SKDZB.StoreName = QTSLD(0).StoreName
                    SKDZB.Jsr = QTSLD(0).zdr
                    SKDZB.Jsfs = QTSLD(0).jsfs
                    SKDZB.Rq = QTSLD(0).rq
                    SKDZB.Jqbh = OC_Curr_jqbh

                    ' The djbh set here is replaced by Skd_Add with the receipt's own number
                    ' before the line is written.
                    Dim Skdmx As _DJStruct_Skd_mx
                    Skdmx.djbh = SKDZB.DjType_djbh
                    Skdmx.Xh = 1
                    Skdmx.Rq = SKDZB.Rq
                    Skdmx.Skqx = ""
                    Skdmx.Zje = SKDZB.DjJe
                    Skdmx.Sou_Qkje = Skdmx.Zje
                    Skdmx.Bcskje = SKDZB.Skje
                    Skdmx.BcQlje = SKDZB.Qlje
                    Skdmx.New_Qkje = Skdmx.Zje - Skdmx.Bcskje - Skdmx.BcQlje
                    Skdmx.Ywlx = SKDZB.DjType
                    Skdmx.Ywlx_djbh = SKDZB.DjType_djbh
                    Dim skd_djbh As String = ""
                    ' Passed as a one-element array. Skd_Add numbers the line and writes the cash
                    ' record from SKDZB.Skje.
                    skd_djbh = Skd_Add(SKDZB, {Skdmx})
                    If skd_djbh = "" Then Return False
                    Return True
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox("保存其它收入时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            QTSLD_Add = False
        End Try
    End Function
    ''' <summary>
    ''' Deletes an other-income document and undoes its effects inside one CNmain transaction. It
    ''' reads the first row's totals, reverses the counterparty balance, removes the linked receipt
    ''' or payment (which also reverses the cash record), deletes every row of the document, then
    ''' commits.
    ''' </summary>
    Public Function QTSLD_DEL(ByVal Djbh As String) As Boolean
        Dim myDR As OleDb.OleDbDataReader = Nothing
        Dim QTSLd_temp As New DataTable
        ' The transaction starts before the Try block, so every exit path below must end it. The
        ' missing-document branch, Err_Exit and the Catch roll back; the success path commits.
        CNmain.BeginTransaction()
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("select top 1  单据编号,单位类型,单位类型_单位编号,合计金额,已收款,去零,应收款,结算方式 from [其它收入] ")
            SqlStr.Append(" where [单据编号]=").Append("'" & Sql_Txt(Djbh) & "'")
            CNmain.RunSql(SqlStr.ToString, myDR)
            If myDR.HasRows = False Then
                CNmain.Rollback()
                MsgBox("单据不存在，不能作废！")
                QTSLD_DEL = False
                Exit Function
            Else
                ' The first row is enough, because every row of one document repeats the same
                ' header totals.
                QTSLd_temp = New DataTable : QTSLd_temp.Load(myDR)
                If Not IsNothing(myDR) Then myDR.Close()
                Dim Dw_Type As String = OC_DbFiledVal_Ret_StrVal(QTSLd_temp.Rows(0)("单位类型"))
                Dim Dw_Bh As String = CType(QTSLd_temp.Rows(0)("单位类型_单位编号"), String)
                Dim hjje As Decimal = OC_DbFiledVal_Ret_DecimalVal(QTSLd_temp.Rows(0)("合计金额"))
                Dim yfje As Decimal = OC_DbFiledVal_Ret_DecimalVal(QTSLd_temp.Rows(0)("已收款"))
                Dim qlje As Decimal = OC_DbFiledVal_Ret_DecimalVal(QTSLd_temp.Rows(0)("去零"))
                ' The three amounts are negated here and negated again for customers. A stored
                ' hjje of 100 therefore reaches Kh_Je_Chg as 100, undoing the -100 that QTSLD_Add
                ' passed, while Gys_Je_Chg receives -100, undoing the +100 it got on save.
                hjje = hjje * -1
                yfje = yfje * -1
                qlje = qlje * -1
                Select Case Dw_Type
                    Case "客户"
                        Dim Class_Kh As New Class_Kh
                        If Class_Kh.Kh_Je_Chg(Dw_Bh, hjje * -1, yfje * -1, 0, qlje * -1) = False Then GoTo Err_Exit
                    Case "供应商"
                        Dim Class_GYS As New Class_GYS
                        If Class_GYS.Gys_Je_Chg(Dw_Bh, hjje, yfje, 0, qlje) = False Then GoTo Err_Exit
                    Case Else
                End Select
                ' Matches the voucher choice in QTSLD_Add: suppliers were settled with a payment,
                ' and everyone else with a receipt.
                If Dw_Type = "供应商" Then
                    If fkd_Del(YwDj_Type.Qtsr, Djbh) = False Then GoTo Err_Exit
                Else
                    If Skd_Del(YwDj_Type.Qtsr, Djbh) = False Then GoTo Err_Exit
                End If
                CNmain.RunSql("delete * from [其它收入]   where [单据编号]=" & "'" & Sql_Txt(Djbh) & "'")
                CNmain.Commit()
                QTSLD_DEL = True
            End If
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("其它收入单据删除操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            QTSLD_DEL = False
        Finally
            If Not IsNothing(myDR) Then myDR.Close()
        End Try
        ' Stops the normal path and the Catch path from falling into Err_Exit; only the GoTo
        ' statements reach that label.
        Exit Function
' Reached when a balance change or a voucher deletion returns False. Those helpers show their own
' messages, so this path rolls back without adding another.
Err_Exit:
        CNmain.Rollback()
        If Not IsNothing(myDR) Then myDR.Close()
        QTSLD_DEL = False
    End Function
#End Region
#Region "报损单"
    ''' <summary>
    ''' Loss record: one item per row with the header fields repeated, as in the count record. sl is
    ''' written to 报损数量.
    ''' </summary>
    Structure _DJStruct_BSD
        Dim djbh As String
        Dim Djzt As String
        Dim Rq As DateTime
        Dim Ck As String
        Dim Gh As String
        Dim StoreName As String '门店名称'
        Dim Hjsl As Decimal
        Dim Hjje As Decimal '合计成本金额
        Dim DjBz As String
        '明细表
        Dim Jqbh As String
        Dim Spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim Cbdj As Decimal
        Dim sl As Decimal
        Dim je As Decimal
        Dim bz As String
    End Structure
    ''' <summary>
    ''' Bs_zsd selects the posted loss table and anything else the pending-review table. Errors
    ''' appear in a titled OK box.
    ''' </summary>
    Public Function KCBSD_ADD(ByVal BSD As _DJStruct_BSD, ByVal Save_Type As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.Bs_zsd Then
                SqlStr.Append("insert into [报损单] (")
            Else
                SqlStr.Append("insert into [报损待审核单] (")
            End If
            SqlStr.Append("单据编号,作废, 日期, 仓库, 工号, 门店名称, 合计数量, 合计金额, 单据备注,机器编号")
            SqlStr.Append(", 商品编号,颜色,尺码,报损数量, 成本单价, 成本金额,备注)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(BSD.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(BSD.Djzt) & "'")
            SqlStr.Append(",'" & BSD.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(BSD.Ck) & "'")
            SqlStr.Append(",'" & Sql_Txt(BSD.Gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(BSD.StoreName) & "'")
            SqlStr.Append("," & BSD.Hjsl)
            SqlStr.Append("," & BSD.Hjje)
            SqlStr.Append(",'" & Sql_Txt(BSD.DjBz) & "'")
            SqlStr.Append(",'" & Sql_Txt(BSD.Jqbh) & "'")

            SqlStr.Append(",'" & Sql_Txt(BSD.Spbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(BSD.Ys) & "'")
            SqlStr.Append(",'" & Sql_Txt(BSD.Cm) & "'")
            SqlStr.Append("," & BSD.sl)
            SqlStr.Append("," & BSD.Cbdj)
            SqlStr.Append("," & BSD.je)
            SqlStr.Append(",'" & Sql_Txt(BSD.bz) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            KCBSD_ADD = True
        Catch ex As Exception
            MessageBox.Show("保存报损单时出错！" & vbCrLf & vbCrLf & ex.Message, "提示", MessageBoxButtons.OK)
            KCBSD_ADD = False
        End Try
    End Function
#End Region
#Region "报溢单"
    ''' <summary>
    ''' Overflow record with the same shape as the loss record; sl is written to 报溢数量.
    ''' </summary>
    Structure _DJStruct_BYD
        Dim djbh As String
        Dim Djzt As String
        Dim Rq As DateTime
        Dim Ck As String
        Dim Gh As String
        Dim StoreName As String '门店名称'
        Dim Hjsl As Decimal
        Dim Hjje As Decimal '合计成本金额
        Dim DjBz As String
        Dim Jqbh As String
        '明细表
        Dim Spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim Cbdj As Decimal
        Dim sl As Decimal
        Dim je As Decimal
        Dim bz As String
    End Structure
    ''' <summary>
    ''' Overflow insert: By_zsd selects the posted table, and any other Save_Type selects the
    ''' pending-review one.
    ''' </summary>
    Public Function KCBYD_ADD(ByVal BYD As _DJStruct_BYD, ByVal Save_Type As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.By_zsd Then
                SqlStr.Append("insert into [报溢单] (")
            Else
                SqlStr.Append("insert into [报溢待审核单] (")
            End If
            SqlStr.Append("单据编号,作废, 日期, 仓库, 工号, 门店名称, 合计数量, 合计金额, 单据备注,机器编号")
            SqlStr.Append(", 商品编号,颜色,尺码,报溢数量, 成本单价, 成本金额,备注)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(BYD.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(BYD.Djzt) & "'")
            SqlStr.Append(",'" & BYD.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(BYD.Ck) & "'")
            SqlStr.Append(",'" & Sql_Txt(BYD.Gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(BYD.StoreName) & "'")
            SqlStr.Append("," & BYD.Hjsl)
            SqlStr.Append("," & BYD.Hjje)
            SqlStr.Append(",'" & Sql_Txt(BYD.DjBz) & "'")
            SqlStr.Append(",'" & Sql_Txt(BYD.Jqbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(BYD.Spbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(BYD.Ys) & "'")
            SqlStr.Append(",'" & Sql_Txt(BYD.Cm) & "'")
            SqlStr.Append("," & BYD.sl)
            SqlStr.Append("," & BYD.Cbdj)
            SqlStr.Append("," & BYD.je)
            SqlStr.Append(",'" & Sql_Txt(BYD.bz) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            KCBYD_ADD = True
        Catch ex As Exception
            MessageBox.Show("保存报溢单时出错！" & vbCrLf & vbCrLf & ex.Message, "提示", MessageBoxButtons.OK)
            KCBYD_ADD = False
        End Try
    End Function
#End Region
#Region "调拨单"
    ''' <summary>
    ''' Allocation record, one item per row like the other stock documents. drdc is written to 调拨方向,
    ''' khbh to 客户编号 and zf to 作废.
    ''' </summary>
    Structure _DJStruct_DBD
        Dim djbh As String
        Dim drdc As String
        Dim khbh As String   '（供应商编号，客户编号）
        Dim zf As String
        Dim rq As DateTime
        Dim ck As String
        Dim gh As String
        Dim StoreName As String '门店名称'
        Dim Hjsl As Decimal
        Dim Hjje As Decimal '合计成本金额
        Dim Djbz As String
        Dim Jqbh As String
        '明细表
        Dim Spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim SL As Decimal
        Dim Cbdj As Decimal
        Dim Je As Decimal
        Dim Bz As String
    End Structure
    ''' <summary>
    ''' Allocation insert: Db_zsd picks the posted table and anything else the pending-review one.
    ''' The two extra leading columns come before 作废 in both lists.
    ''' </summary>
    Public Function KCDBD_ADD(ByVal DBD As _DJStruct_DBD, ByVal Save_Type As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            If Save_Type = YwDj_Type.Db_zsd Then
                SqlStr.Append("insert into [调拨单] (")
            Else
                SqlStr.Append("insert into [调拨待审核单] (")
            End If
            SqlStr.Append("单据编号,调拨方向,客户编号,作废, 日期, 仓库, 工号, 门店名称, 合计数量, 合计金额, 单据备注,机器编号")
            SqlStr.Append(", 商品编号,颜色,尺码,调拨数量, 成本单价, 成本金额,备注)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(DBD.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.drdc) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.khbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.zf) & "'")
            SqlStr.Append(",'" & DBD.rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.ck) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.StoreName) & "'")
            SqlStr.Append("," & DBD.Hjsl)
            SqlStr.Append("," & DBD.Hjje)
            SqlStr.Append(",'" & Sql_Txt(DBD.Djbz) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.Jqbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.Spbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.Ys) & "'")
            SqlStr.Append(",'" & Sql_Txt(DBD.Cm) & "'")
            SqlStr.Append("," & DBD.SL)
            SqlStr.Append("," & DBD.Cbdj)
            SqlStr.Append("," & DBD.Je)
            SqlStr.Append(",'" & Sql_Txt(DBD.Bz) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            KCDBD_ADD = True
        Catch ex As Exception
            MessageBox.Show("保存调拨单时出错！" & vbCrLf & vbCrLf & ex.Message, "提示", MessageBoxButtons.OK)
            KCDBD_ADD = False
        End Try
    End Function
#End Region
#Region "费用支出单"
    ''' <summary>
    ''' Expense record, the mirror of the other-income record. zclb is the expense category and Fkje
    ''' the amount paid; there is one row per category, all sharing djbh.
    ''' </summary>
    Structure _DJStruct_FYZCD
        Dim DwType As String
        Dim DwType_Dwbh As String
        Dim djbh As String
        Dim rq As DateTime
        Dim jsr As String
        Dim zdr As String
        Dim fpdh As String
        Dim djbz As String
        Dim hjje As Decimal
        Dim Fkje As Decimal
        Dim Qlje As Decimal
        Dim YFkje As Decimal
        Dim jsfs As String
        Dim StoreName As String
        Dim Jqbh As String
        Dim zclb As String
        Dim je As Decimal
        Dim bz As String
    End Structure

    ''' <summary>
    ''' Saves the expense rows, adjusts the counterparty balance from element 0, and, when
    ''' FKD_Add_Flag is set, settles with a receipt for a customer or a payment for anything else.
    ''' The signs are the reverse of QTSLD_Add: Kh_Je_Chg gets the totals as given, and Gys_Je_Chg
    ''' gets them negated. An empty array fails at FYZCD(0) and returns False through the Catch.
    ''' </summary>
    Public Function FYZCD_Add(ByVal FYZCD() As _DJStruct_FYZCD, ByVal FKD_Add_Flag As Boolean) As Boolean
        Try
            For i As Integer = 0 To FYZCD.GetUpperBound(0)
                SqlStr = New Text.StringBuilder()
                SqlStr.Append("insert into [费用支出] (")
                SqlStr.Append("单位类型,单位类型_单位编号,单据编号,日期, 制单人, 经手人, 门店名称, 合计金额,已付款,去零,应付款,发票单号,单据备注,结算方式,费用类别,摘要,金额,机器编号)")
                SqlStr.Append(" values (")
                SqlStr.Append("'" & Sql_Txt(FYZCD(i).DwType) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).DwType_Dwbh) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).djbh) & "'")
                SqlStr.Append(",'" & FYZCD(i).rq.ToString(OC_format_DateTime) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).zdr) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).jsr) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).StoreName) & "'")
                SqlStr.Append("," & FYZCD(i).hjje)
                SqlStr.Append("," & FYZCD(i).Fkje)
                SqlStr.Append("," & FYZCD(i).Qlje)
                SqlStr.Append("," & FYZCD(i).YFkje)
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).fpdh) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).djbz) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).jsfs) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).zclb) & "'")
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).bz) & "'")
                SqlStr.Append("," & FYZCD(i).je)
                SqlStr.Append(",'" & Sql_Txt(FYZCD(i).Jqbh) & "'")
                SqlStr.Append(")")
                CNmain.RunSql(SqlStr.ToString)
            Next
            If FYZCD(0).DwType = "客户" Then
                Dim Class_Kh As New Class_Kh
                If Class_Kh.Kh_Je_Chg(FYZCD(0).DwType_Dwbh, FYZCD(0).hjje, FYZCD(0).Fkje, 0, FYZCD(0).Qlje) = False Then Return False
            End If
            If FYZCD(0).DwType = "供应商" Then
                Dim Class_GYS As New Class_GYS
                If Class_GYS.Gys_Je_Chg(FYZCD(0).DwType_Dwbh, FYZCD(0).hjje * -1, FYZCD(0).Fkje * -1, 0, FYZCD(0).Qlje * -1) = False Then Return False
            End If
            If FKD_Add_Flag = True Then
                ' Customer: a receipt with positive amounts. Trace with hjje 100, Fkje 60 and Qlje
                ' 0: the line has Zje 100 and New_Qkje 100 - 60 - 0 = 40, and Skd_Add records +60
                ' cash.
                If FYZCD(0).DwType = "客户" Then
                    Dim SKDZB As New _DJStruct_Skd_ZB
                    SKDZB.djbh = ""
                    SKDZB.Bz = FYZCD(0).djbz & "_单保存时结款"
                    SKDZB.DjType = YwDj_Type.Fyzc
                    SKDZB.DjType_djbh = FYZCD(0).djbh
                    SKDZB.DwType = FYZCD(0).DwType
                    SKDZB.DwType_Dwbh = FYZCD(0).DwType_Dwbh
                    SKDZB.DjJe = FYZCD(0).hjje
                    SKDZB.Skje = FYZCD(0).Fkje
                    SKDZB.Qlje = FYZCD(0).Qlje
                    SKDZB.Dec_YSkje = 0
                    SKDZB.StoreName = FYZCD(0).StoreName
                    SKDZB.Jsr = FYZCD(0).zdr
                    SKDZB.Jsfs = FYZCD(0).jsfs
                    SKDZB.Rq = FYZCD(0).rq
                    SKDZB.Jqbh = OC_Curr_jqbh

                    Dim Skdmx As _DJStruct_Skd_mx
                    Skdmx.djbh = ""
                    Skdmx.Xh = 1
                    Skdmx.Rq = SKDZB.Rq
                    Skdmx.Skqx = ""
                    Skdmx.Zje = FYZCD(0).hjje
                    Skdmx.Sou_Qkje = FYZCD(0).hjje
                    Skdmx.Bcskje = SKDZB.Skje
                    Skdmx.BcQlje = SKDZB.Qlje
                    Skdmx.New_Qkje = Skdmx.Zje - Skdmx.Bcskje - Skdmx.BcQlje
                    Skdmx.Ywlx = YwDj_Type.Fyzc
                    Skdmx.Ywlx_djbh = FYZCD(0).djbh
                    Dim skd_djbh As String = ""
                    skd_djbh = Skd_Add(SKDZB, {Skdmx})
                    If skd_djbh = "" Then Return False
                    Return True
                Else
                    Dim FKDZB As New _DJStruct_Fkd_ZB
                    FKDZB.djbh = ""
                    FKDZB.Bz = FYZCD(0).djbz & "_单据保存时结款"
                    FKDZB.DjType = YwDj_Type.Fyzc
                    FKDZB.DjType_djbh = FYZCD(0).djbh
                    FKDZB.DwType = FYZCD(0).DwType
                    FKDZB.DwType_Dwbh = FYZCD(0).DwType_Dwbh
                    ' Suppliers get negated amounts: hjje 100 and Fkje 60 become DjJe -100 and
                    ' Fkje -60, which Fkd_Add turns into +60 cash through its own negation. Other
                    ' unit types are paid in full: Fkje equals hjje and Qlje is 0.
                    Select Case FYZCD(0).DwType
                        Case "供应商"
                            FKDZB.DjJe = FYZCD(0).hjje * -1
                            FKDZB.Fkje = FYZCD(0).Fkje * -1
                            FKDZB.Qlje = FYZCD(0).Qlje * -1
                        Case Else
                            FKDZB.DjJe = FYZCD(0).hjje
                            FKDZB.Fkje = FYZCD(0).hjje
                            FKDZB.Qlje = 0
                    End Select
                    FKDZB.Dec_YFkje = 0
                    FKDZB.StoreName = FYZCD(0).StoreName
                    FKDZB.Jsr = FYZCD(0).zdr
                    FKDZB.Jsfs = FYZCD(0).jsfs
                    FKDZB.Rq = FYZCD(0).rq
                    FKDZB.Jqbh = OC_Curr_jqbh

                    Dim FKDMX As New _DJStruct_Fkd_mx
                    ' FKDZB.djbh is still empty at this point; Fkd_Add overwrites the line's
                    ' number once the payment number is assigned.
                    FKDMX.djbh = FKDZB.djbh
                    FKDMX.Xh = 1
                    FKDMX.Rq = FKDZB.Rq
                    FKDMX.Fkqx = ""
                    FKDMX.Zje = FKDZB.DjJe
                    FKDMX.Sou_Qkje = FKDMX.Zje
                    FKDMX.BcFkje = FKDZB.Fkje
                    FKDMX.BcQlje = FKDZB.Qlje
                    FKDMX.New_Qkje = FKDMX.Zje - FKDMX.BcFkje - FKDMX.BcQlje
                    FKDMX.Ywlx = FKDZB.DjType
                    FKDMX.Ywlx_djbh = FKDZB.DjType_djbh
                    Dim fkd_djbh As String = ""
                    fkd_djbh = Fkd_Add(FKDZB, {FKDMX})
                    If fkd_djbh = "" Then Return False
                    Return True
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox("保存费用支出时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            FYZCD_Add = False
        End Try
    End Function
    ''' <summary>
    ''' Deletes an expense document the way QTSLD_DEL deletes income: one transaction, a balance
    ''' reversal, removal of the linked receipt or payment, then deletion of the rows.
    ''' </summary>
    Public Function FYZCD_DEL(ByVal Djbh As String) As Boolean
        Dim myDR As OleDb.OleDbDataReader = Nothing
        Dim FYZCD_temp As New DataTable
        CNmain.BeginTransaction()
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("select top 1  单据编号,单位类型,单位类型_单位编号,合计金额,已付款,去零,应付款,结算方式 from [费用支出] ")
            SqlStr.Append(" where [单据编号]=").Append("'" & Sql_Txt(Djbh) & "'")
            CNmain.RunSql(SqlStr.ToString, myDR)
            If myDR.HasRows = False Then
                CNmain.Rollback()
                MsgBox("单据不存在，不能作废！")
                FYZCD_DEL = False
                Exit Function
            Else
                FYZCD_temp = New DataTable : FYZCD_temp.Load(myDR)
                If Not IsNothing(myDR) Then myDR.Close()
                Dim Dw_Type As String = OC_DbFiledVal_Ret_StrVal(FYZCD_temp.Rows(0)("单位类型"))
                Dim Dw_Bh As String = CType(FYZCD_temp.Rows(0)("单位类型_单位编号"), String)
                Dim hjje As Decimal = OC_DbFiledVal_Ret_DecimalVal(FYZCD_temp.Rows(0)("合计金额"))
                Dim yfje As Decimal = OC_DbFiledVal_Ret_DecimalVal(FYZCD_temp.Rows(0)("已付款"))
                Dim qlje As Decimal = OC_DbFiledVal_Ret_DecimalVal(FYZCD_temp.Rows(0)("去零"))

                ' After this negation, a stored hjje of 100 reaches Kh_Je_Chg as -100, undoing the
                ' +100 from FYZCD_Add, and reaches Gys_Je_Chg as 100, undoing its -100.
                hjje = hjje * -1
                yfje = yfje * -1
                qlje = qlje * -1
                Select Case Dw_Type
                    Case "客户"
                        Dim Class_Kh As New Class_Kh
                        If Class_Kh.Kh_Je_Chg(Dw_Bh, hjje, yfje, 0, qlje) = False Then GoTo Err_Exit
                    Case "供应商"
                        Dim Class_GYS As New Class_GYS
                        If Class_GYS.Gys_Je_Chg(Dw_Bh, hjje * -1, yfje * -1, 0, qlje * -1) = False Then GoTo Err_Exit
                    Case Else
                End Select
                ' Customers were settled with a receipt on save and everyone else with a payment,
                ' so the matching voucher is removed here.
                If Dw_Type = "客户" Then
                    If Skd_Del(YwDj_Type.Fyzc, Djbh) = False Then GoTo Err_Exit
                Else
                    If fkd_Del(YwDj_Type.Fyzc, Djbh) = False Then GoTo Err_Exit
                End If
                CNmain.RunSql("delete * from [费用支出]   where [单据编号]=" & "'" & Sql_Txt(Djbh) & "'")
                CNmain.Commit()
                FYZCD_DEL = True
            End If
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("费用支出单据删除操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            FYZCD_DEL = False
        Finally
            If Not IsNothing(myDR) Then myDR.Close()
        End Try
        Exit Function
Err_Exit:
        CNmain.Rollback()
        If Not IsNothing(myDR) Then myDR.Close()
        FYZCD_DEL = False
    End Function
#End Region
#Region "出入金记录"
    ''' <summary>
    ''' One cash movement. je is signed: Skd_Add records receipts as given and Fkd_Add records
    ''' payments negated. Jsfs names the settlement method whose balance moves by the same amount.
    ''' </summary>
    Structure _DJStruct_Crjjr
        Dim Rq As DateTime
        Dim DjType As String
        Dim DjType_djbh As String
        Dim je As Decimal
        Dim gh As String
        Dim StoreName As String '门店名称'
        Dim Jsfs As String
        Dim Bz As String
        Dim Ywy As String
        Dim Hykh As String
        Dim Jqbh As String
    End Structure

    ''' <summary>
    ''' Moves the settlement-method balance first, then inserts the cash record; if the balance
    ''' update fails, no record is written. The balance call comes before the builder is reset,
    ''' because Jsfs_Je_Chg replaces the shared SqlStr.
    ''' </summary>
    Public Function Crjjr_Add(ByVal crjjr As _DJStruct_Crjjr) As Boolean
        Try
            If Jsfs_Je_Chg(crjjr.Jsfs, crjjr.je) = False Then Return False
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("insert into [出入金记录] (日期,单据类型,单据类型_单据编号,金额,工号,门店名称,结算方式,备注,业务员,会员卡号,机器编号) values (")
            SqlStr.Append("'" & crjjr.Rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & Sql_Txt(crjjr.DjType) & "'")
            SqlStr.Append(",'" & Sql_Txt(crjjr.DjType_djbh) & "'")
            SqlStr.Append("," & crjjr.je)
            SqlStr.Append(",'" & Sql_Txt(crjjr.gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(crjjr.StoreName) & "'")
            SqlStr.Append(",'" & Sql_Txt(crjjr.Jsfs) & "'")
            SqlStr.Append(",'" & Sql_Txt(crjjr.Bz) & "'")
            SqlStr.Append(",'" & Sql_Txt(crjjr.Ywy) & "'")
            SqlStr.Append(",'" & Sql_Txt(crjjr.Hykh) & "'")
            SqlStr.Append(",'" & Sql_Txt(crjjr.Jqbh) & "'")
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            Crjjr_Add = True
        Catch ex As Exception
            MsgBox("保存出入金记录时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Crjjr_Add = False
        End Try
    End Function
    ''' <summary>
    ''' Reverses and removes a cash record. Without dj_jsfs it matches by document type and number;
    ''' with dj_jsfs it matches by document type and settlement method instead and ignores the
    ''' number. No match returns True, because there is nothing to undo.
    ''' </summary>
    Public Function Crjjr_Del(ByVal Djtype As String, ByVal Djtype_djbh As String, Optional ByVal dj_jsfs As String = "") As Boolean
        Dim myDR As OleDb.OleDbDataReader = Nothing
        Dim Je As Decimal = 0
        Dim Jsfs As String = ""
        Try
            SqlStr = New Text.StringBuilder()
            If dj_jsfs = "" Then
                SqlStr.Append("select 金额,结算方式 from 出入金记录 where 单据类型='" & Sql_Txt(Djtype) & "' and 单据类型_单据编号 ='" & Sql_Txt(Djtype_djbh) & "'")
            Else
                SqlStr.Append("select 金额,结算方式 from 出入金记录 where 单据类型='" & Sql_Txt(Djtype) & "' and 结算方式 ='" & Sql_Txt(dj_jsfs) & "'")
            End If
            CNmain.RunSql(SqlStr.ToString, myDR)
            If myDR.HasRows = False Then Return True
            ' Only the first matching row is read, to supply the amount and the settlement method.
            myDR.Read()
            Je = myDR.Item("金额")
            Jsfs = myDR.Item("结算方式")
            If Not IsNothing(myDR) Then myDR.Close()
            ' Reverses the movement by adding its negation: a record of -80 under one method adds
            ' 80 back to that method's balance.
            Je = Je * -1
            If Jsfs_Je_Chg(Jsfs, Je) = False Then Return False
            SqlStr = New Text.StringBuilder()
            If dj_jsfs = "" Then
                ' The delete uses the same filter as the select, so it removes every row that the
                ' filter matches.
                SqlStr.Append("delete * from 出入金记录 where 单据类型='" & Sql_Txt(Djtype) & "' and 单据类型_单据编号 ='" & Sql_Txt(Djtype_djbh) & "'")
            Else
                SqlStr.Append("delete * from 出入金记录 where 单据类型='" & Sql_Txt(Djtype) & "' and 结算方式 ='" & Sql_Txt(dj_jsfs) & "'")
            End If
            CNmain.RunSql(SqlStr.ToString)
            Crjjr_Del = True
        Catch ex As Exception
            MsgBox("撤消出入金记录时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Crjjr_Del = False
        Finally
            If Not IsNothing(myDR) Then myDR.Close()
        End Try
    End Function
#End Region
#End Region
    ''' <summary>
    ''' Adjusts the last decimal of an amount when LOC_Int_QTLS_spje_jd is non-zero. The value is
    ''' formatted with the LOA_Str_dj_xsd pattern; a last digit of 8 or 9 rounds to one fewer
    ''' decimal, 1 or 2 drops that digit, and any other digit stays. With pattern 0.00, 12.38
    ''' becomes 12.4, 12.32 becomes 12.3 and 12.35 is kept.
    ''' </summary>
    Public Function je_to_zero(ByVal je As Decimal) As Decimal
        If LOC_Int_QTLS_spje_jd = 0 Then Return je
        Dim tt As String()
        Dim ys As String
        Dim Format_Str As String, Va_str As String
        Dim Out_Decimal As Decimal
        Out_Decimal = CType(je.ToString(LOA_Str_dj_xsd), Decimal) : Format_Str = Out_Decimal.ToString : tt = Format_Str.Split(".")
        ' If the formatted value has no fractional part, or only one fractional digit, the
        ' original je is returned rather than the formatted value. With pattern 0.0, 12.38 formats
        ' to 12.4, so it comes back as 12.38.
        If tt.GetUpperBound(0) = 0 Then Return je
        If tt(1).Length < 2 Then Return je
        ' Va_str is the pattern minus its last character, one decimal place shorter; the 8-or-9
        ' rounding below uses it.
        ys = tt(1).Substring(tt(1).Length - 1, 1) : Va_str = LOA_Str_dj_xsd.Substring(0, LOA_Str_dj_xsd.Length - 1)
        Select Case ys
            Case "9", "8"
                Out_Decimal = CType(Out_Decimal.ToString(Va_str), Decimal)
            Case "1", "2"
                Out_Decimal = CType(tt(0) & "." & tt(1).Substring(0, tt(1).Length - 1), Decimal)
            Case Else
        End Select
        Return Out_Decimal
    End Function
    ''' <summary>
    ''' Takes the fraction of an amount from its text: the digits after the dot become 0.xxx, so
    ''' 12.75 gives 0.75 and 12 gives 0. A minus sign stays before the dot, so -12.75 also gives
    ''' 0.75.
    ''' </summary>
    Private Function Get_Val_Ys(ByVal je As Decimal) As Decimal
        Dim Add As Integer = je.ToString.IndexOf(".")
        If Add < 0 Then Return 0
        Return CType("0." & je.ToString.Substring(Add + 1, je.ToString.Length - Add - 1), Decimal)
    End Function
#Region "其它流水账金额小数点界定处理"
    ''' <summary>
    ''' Formats an amount for the other-ledger display using two settings. LOA_Str_qtljje_xsd_DP
    ''' gives the number of decimals, 0 to 4, with unknown patterns meaning 1, and
    ''' LOA_Str_qtljje_xsd_45 gives the rounding mode. It works on the absolute value, scales by
    ''' 10^decimals, truncates with Int, scales back, restores the sign and formats with that many
    ''' zeros.
    ''' </summary>
    Public Function qtjelj_je_xs(ByVal je As Decimal) As String
        Dim Xsd_Dec As Long,
            Int_Dec As Long
        ' zf remembers the sign, so the rounding below always works on a non-negative amount and
        ' treats negative amounts the same way as positive ones.
        Dim zf As Integer = IIf(je < 0, -1, 1)
        je = je * zf
        Select Case LOA_Str_qtljje_xsd_DP
            Case "0" : Xsd_Dec = 0
            Case "0.0" : Xsd_Dec = 1
            Case "0.00" : Xsd_Dec = 2
            Case "0.000" : Xsd_Dec = 3
            Case "0.0000" : Xsd_Dec = 4
            Case Else : Xsd_Dec = 1
        End Select
        Dim Out_je As Decimal = je
        ' Pf_Str is the fraction of a yuan in the absolute amount, taken before any scaling; only
        ' the band modes use it.
        Dim Pf_Str As Decimal = Get_Val_Ys(Out_je)
        Select Case LOA_Str_qtljje_xsd_45
            ' Half-up rounding by adding 0.5 after scaling. With 0 decimals, 12.5 becomes 13 and
            ' 12.4 becomes 12.9, which Int then cuts to 12.
            Case "四舍五入" : Out_je = Out_je * (10 ^ Xsd_Dec) + 0.5
            ' Truncation: Int after scaling drops any further digits, so 12.349 with 2 decimals
            ' gives 12.34.
            Case "舍弃" : Out_je = Out_je * (10 ^ Xsd_Dec)
            ' The band modes snap the fraction of a yuan to 0, 0.5 or 1 before scaling. Here the
            ' bands are below 0.3, below 0.7, and the rest, so 12.62 becomes 12.5 and 12.75
            ' becomes 13.
            Case "0<=金额<0.3元舍弃，0.3<=金额<0.7元进到0.5元，0.7<=金额<1元进到1元"
                If Pf_Str >= 0 And Pf_Str < 0.3 Then
                    Out_je = Out_je - Pf_Str
                ElseIf Pf_Str >= 0.3 And Pf_Str < 0.7 Then
                    Out_je = Out_je - Pf_Str + 0.5
                Else
                    Out_je = Out_je - Pf_Str + 1
                End If
                Out_je = Out_je * (10 ^ Xsd_Dec)
            ' The code's thresholds here are 0.25 and 0.75, so 12.245 drops to 12 and 12.75 rises
            ' to 13.
            Case "0<=金额<0.24元舍弃，0.25<=金额<0.74元进到0.5元，0.75<=金额<1元进到1元"
                If Pf_Str >= 0 And Pf_Str < 0.25 Then
                    Out_je = Out_je - Pf_Str
                ElseIf Pf_Str >= 0.25 And Pf_Str < 0.75 Then
                    Out_je = Out_je - Pf_Str + 0.5
                Else
                    Out_je = Out_je - Pf_Str + 1
                    Debug.Print(Pf_Str & vbTab & Out_je)
                End If
                Out_je = Out_je * (10 ^ Xsd_Dec)
            ' Fractions below 0.5 drop, and 0.5 or more rounds up to the next yuan: 12.49 gives 12
            ' and 12.5 gives 13.
            Case "0<=金额<=0.49元舍弃，0.50<=金额<1元进到1元"
                If Pf_Str >= 0 And Pf_Str < 0.5 Then
                    Out_je = Out_je - Pf_Str
                Else
                    Out_je = Out_je - Pf_Str + 1
                End If
                Out_je = Out_je * (10 ^ Xsd_Dec)
            ' Fractions below 0.5 drop, and 0.5 or more becomes exactly .5: 12.8 gives 12.5.
            Case "0<=金额<=0.49元舍弃，0.50<=金额<1元进到0.5元"
                If Pf_Str >= 0 And Pf_Str < 0.5 Then
                    Out_je = Out_je - Pf_Str
                Else
                    Out_je = Out_je - Pf_Str + 0.5
                End If
                Out_je = Out_je * (10 ^ Xsd_Dec)
            Case Else : Out_je = Out_je * (10 ^ Xsd_Dec)
        End Select
        ' Int removes whatever lies below the chosen decimal. In the band modes the value is
        ' already a multiple of 0.5, so this matters there only when 0 decimals are chosen, where
        ' 12.5 becomes 12.
        Out_je = Int(Out_je) / ((10 ^ Xsd_Dec))
        Dim Format_Str As String
        If Xsd_Dec = 0 Then
            Format_Str = "0"
        Else
            Format_Str = "0."
            For Int_Dec = 1 To Xsd_Dec
                Format_Str = Format_Str & "0"
            Next
        End If
        ' Restores the sign by joining a minus to the text and converting it back to Decimal, so
        ' -12.5 under half-up with 0 decimals returns -13.
        If zf = -1 Then Out_je = "-" & Out_je
        Return Out_je.ToString(Format_Str)
    End Function

    ''' <summary>
    ''' Tells whether a product in a given color, size and warehouse is already marked as counted in
    ''' 盘点过商品清单. Any exception, including a failed query, counts as not counted and returns False
    ''' without a message.
    ''' </summary>
    Public Function SP_Pdflag_Check_already_Pdflag(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal Ck As String) As Boolean
        Dim myDR As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("select top 1 商品编号")
            SqlStr.Append(" from [盘点过商品清单]")
            SqlStr.Append(" where 商品编号='" & Sql_Txt(Spbh) & "'")
            SqlStr.Append(" and [仓库]='" & Sql_Txt(Ck) & "'")
            SqlStr.Append(" and [颜色]='" & Sql_Txt(Ys) & "'")
            SqlStr.Append(" and [尺码]='" & Sql_Txt(Cm) & "'")
            CNmain.RunSql(SqlStr.ToString, myDR)
            If myDR.HasRows = False Then Return False
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Not IsNothing(myDR) Then myDR.Close()
        End Try
    End Function
    ''' <summary>
    ''' Adds the counted marker for one product, color, size and warehouse, which
    ''' SP_Pdflag_Check_already_Pdflag reads back. Calling it twice inserts two rows unless the
    ''' table itself refuses duplicates.
    ''' </summary>
    Public Function SP_Pdflag_ADD(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal Ck As String) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("insert into [盘点过商品清单] (商品编号,颜色,尺码,仓库) ")
            SqlStr.Append(" values ('").Append(Sql_Txt(Spbh)).Append("','").Append(Sql_Txt(Ys)).Append("','").Append(Sql_Txt(Cm)).Append("','").Append(Sql_Txt(Ck)).Append("')")
            CNmain.RunSql(SqlStr.ToString)
            SP_Pdflag_ADD = True
        Catch ex As Exception
            MessageBox.Show("生成商品的盘点标识失败！" & vbCrLf & vbCrLf & ex.Message)
            SP_Pdflag_ADD = False
        End Try
    End Function
    ''' <summary>
    ''' Increments the 打印 counter of one retail sale and stamps it with the current time in
    ''' OC_format_DateTime.
    ''' </summary>
    Public Function Ls_Prn_Flag_Set(ByVal LsDjbh As String) As Boolean
        Try
            CNmain.RunSql("update [零售总表] set 打印=打印+1,打印时间='" & Now.ToString(OC_format_DateTime) & "' where 单据编号='" & Sql_Txt(LsDjbh) & "'")
            Return True
        Catch ex As Exception
            MessageBox.Show("置零售单的打印状态失败！" & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "促销单的相关的操作"
    ''' <summary>
    ''' Promotion header. Rq_Start to Rq_End is the validity window, Cx_StoreName (the promotion
    ''' store) is separate from StoreName (the entering store), djzt_Flag is stored as 有效 and
    ''' Only_Hy_Flag as 只限会员参加.
    ''' </summary>
    Structure _DJStruct_CXD_ZB
        Dim djbh As String
        Dim rq As DateTime '填单日期'
        Dim Rq_Start As DateTime  '日期start
        Dim Rq_End As DateTime  '日期end
        Dim spzl As Decimal
        Dim hjsl As Decimal
        Dim hjje As Decimal
        Dim djbz As String
        Dim gh As String
        Dim Cx_StoreName As String '促销门店名称
        Dim djzt_Flag As Boolean
        Dim Hj_Already_Sale_SL As Decimal
        Dim StoreName As String
        Dim Jqbh As String
        Dim Only_Hy_Flag As Boolean '只限会员
    End Structure
    '商品促销单
    Structure _DJStruct_CXD_MX
        '来自商品促销单的明细表
        Dim djbh As String
        Dim spbh As String
        Dim Ys As String
        Dim Cm As String
        Dim sl As Decimal
        Dim dj As Decimal
        Dim zk As Decimal
        Dim zkdj As Decimal
        Dim je As Decimal
        Dim bz As String
        ''' <summary>
        ''' Already_Sale_Num fills 已销售数量 for the line, as Hj_Already_Sale_SL fills 合计已销售数量 for the
        ''' header.
        ''' </summary>
        Dim Already_Sale_Num As Decimal
    End Structure

    ''' <summary>
    ''' Inserts the promotion header. Booleans are concatenated as True or False, and all three
    ''' dates use OC_format_DateTime.
    ''' </summary>
    Public Function CXD_ADD_ZB(ByVal ZB As _DJStruct_CXD_ZB) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("insert into [商品促销单总表] (")
            SqlStr.Append("单据编号,日期,起始时间,终止时间,商品种类,合计数量,合计金额,单据备注,工号,促销门店,有效,合计已销售数量,门店名称,机器编号,只限会员参加)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(ZB.djbh) & "'")
            SqlStr.Append(",'" & ZB.rq.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & ZB.Rq_Start.ToString(OC_format_DateTime) & "'")
            SqlStr.Append(",'" & ZB.Rq_End.ToString(OC_format_DateTime) & "'")
            SqlStr.Append("," & ZB.spzl)
            SqlStr.Append("," & ZB.hjsl)
            SqlStr.Append("," & ZB.hjje)
            SqlStr.Append(",'" & Sql_Txt(ZB.djbz) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.gh) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.Cx_StoreName) & "'")
            SqlStr.Append("," & ZB.djzt_Flag)
            SqlStr.Append("," & ZB.Hj_Already_Sale_SL)
            SqlStr.Append(",'" & Sql_Txt(ZB.StoreName) & "'")
            SqlStr.Append(",'" & Sql_Txt(ZB.Jqbh) & "'")
            SqlStr.Append("," & ZB.Only_Hy_Flag)
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show("保存商品促销单总表时出错！" & vbCrLf & vbCrLf & ex.Message, "提示", MessageBoxButtons.OK)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one promotion line, linked to its header by djbh. Unlike the purchase and wholesale
    ''' lines, there is no choice between posted and pending tables.
    ''' </summary>
    Public Function CXD_ADD_MX(ByVal djmx As _DJStruct_CXD_MX) As Boolean
        Try
            SqlStr = New Text.StringBuilder()
            SqlStr.Append("insert into [商品促销单明细表] (")
            SqlStr.Append("单据编号,商品编号,颜色,尺码, 数量, 单价, 折扣, 折后单价,金额,备注,已销售数量)")
            SqlStr.Append(" values (")
            SqlStr.Append("'" & Sql_Txt(djmx.djbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.spbh) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.Ys) & "'")
            SqlStr.Append(",'" & Sql_Txt(djmx.Cm) & "'")
            SqlStr.Append("," & djmx.sl)
            SqlStr.Append("," & djmx.dj)
            SqlStr.Append("," & djmx.zk)
            SqlStr.Append("," & djmx.zkdj)
            SqlStr.Append("," & djmx.je)
            SqlStr.Append(",'" & Sql_Txt(djmx.bz) & "'")
            SqlStr.Append("," & djmx.Already_Sale_Num)
            SqlStr.Append(")")
            CNmain.RunSql(SqlStr.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show("保存商品促销单明细表时出错！" & vbCrLf & vbCrLf & ex.Message, "提示", MessageBoxButtons.OK)
            Return False
        End Try
    End Function
#End Region
End Module
End Namespace
