' Builds and prints a retail receipt for one document number through FastReport. Line items from
' 零售明细表, enriched by SP.SP_Read, go into a 明细记录 table that can optionally merge identical lines.
' Header totals from 零售总表, member data, per-payment-method sums from 出入金记录 and a coupon list go
' into 单据汇总, while 公司信息 is filled by Prn_Fill_Gsxx. The three tables are registered together as
' one DataSet. Option Compare Text makes the string = comparisons below, such as the merge test,
' the 退货 check and payment-method matching, compare by text rather than by binary value.
Option Compare Text

Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports F2FPayDll
Imports System.Management
Imports WindowsApplication1.Fastreport_Prn
Imports System.Text.RegularExpressions
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyProg

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When _Edit_Flag is False, a missing detail or header record aborts with a message. When it
    ''' is True, placeholder rows are built instead, so a template can be designed or test-printed
    ''' without real data. Prn_Test_Page_Flag only matters in edit mode: it chooses a test print
    ''' over opening the designer. PrnCopies is the number of copies either way.
    ''' </summary>
    Public Sub Prn_Dj(ByVal djbh As String, ByVal PrnCopies As Integer, ByVal _Edit_Flag As Boolean, ByVal _FrxFilename As String, ByVal Prn_Test_Page_Flag As Boolean)

        ' Sign multiplier for the printed figures: 1 for a sale, -1 once the header's 退货 column
        ' reads "退货". It is set to 1 at the start and only changed when the header is read.
        Dim _xsdj_Double As Decimal

        Dim Reader As OleDbDataReader = Nothing
        Dim rpt As FastReport.Report = Nothing

        Dim i, j As Integer

        _xsdj_Double = 1
        Try

            Dim dt As New DataTable

            Dim dr As DataRow

            ' Every column is typed String, so numbers are stored already formatted. The merge
            ' step below has to convert them back with CDec before adding.
            dt.Columns.Add("商品编号", GetType(String))
            dt.Columns.Add("条形码", GetType(String))
            dt.Columns.Add("商品名称", GetType(String))
            dt.Columns.Add("类别", GetType(String))
            dt.Columns.Add("单位", GetType(String))
            dt.Columns.Add("单据_颜色", GetType(String))
            dt.Columns.Add("单据_尺码", GetType(String))


            dt.Columns.Add("单据_数量", GetType(String))
            dt.Columns.Add("单据_单价", GetType(String))
            dt.Columns.Add("单据_折扣", GetType(String))
            dt.Columns.Add("单据_折后单价", GetType(String))
            dt.Columns.Add("单据_金额", GetType(String))
            dt.Columns.Add("单据_优惠金额", GetType(String))
            dt.Columns.Add("单据_活动名称", GetType(String))
            dt.Columns.Add("单据_活动类型", GetType(String))

            dt.Columns.Add("产地", GetType(String))
            dt.Columns.Add("货架号", GetType(String))
            dt.Columns.Add("品牌", GetType(String))



            dt.Columns.Add("商品简介", GetType(String))


            dt.Columns.Add("零售价", GetType(String))
            dt.Columns.Add("零售折扣", GetType(String))
            dt.Columns.Add("最低零售折扣", GetType(String))


            dt.Columns.Add("批发价", GetType(String))

            dt.Columns.Add("进货价", GetType(String))
            dt.Columns.Add("最后进货价", GetType(String))

            dt.Columns.Add("会员价", GetType(String))
            dt.Columns.Add("成本单价", GetType(String))
            dt.Columns.Add("返点率", GetType(String))

            If Not IsNothing(Reader) Then Reader.Close()


            ' Single quotes in djbh are doubled, so the value stays inside the SQL string literal.
            CNmain.RunSql("select * from 零售明细表 where 单据编号='" & Replace(djbh, "'", "''") & "'", Reader)

            ' Returning with Exit Sub inside the Try still runs the Finally block, which closes
            ' the reader.
            If Not _Edit_Flag Then
                If Not Reader.HasRows Then
                    MessageBox.Show("不能找到零售单:" & djbh.ToString & " 打印失败！")
                    Exit Sub
                End If
            End If

            ' Edit mode with no detail rows gets one sample row of "无" and zeroes, formatted with
            ' the same format strings as real rows, so report fields still bind.
            If Not Reader.HasRows Then
                dr = dt.NewRow
                dr("商品编号") = "无"
                dr("条形码") = "无"
                dr("商品名称") = "无"
                dr("类别") = "无"
                dr("单位") = "无"
                dr("单据_颜色") = "无"
                dr("单据_尺码") = "无"

                dr("单据_数量") = 0.ToString(OC_format_Num)
                dr("单据_单价") = 0.ToString(LOA_Str_dj_xsd)
                dr("单据_折扣") = 0.ToString(OC_format_ZK_Xsd_PrnPos)
                dr("单据_折后单价") = 0.ToString(LOA_Str_dj_xsd)
                dr("单据_金额") = 0.ToString(LOA_Str_dj_xsd)
                dr("单据_优惠金额") = 0.ToString(LOA_Str_dj_xsd)
                dr("单据_活动名称") = ""
                dr("单据_活动类型") = ""

                dr("产地") = ""
                dr("货架号") = ""
                dr("品牌") = ""

                dr("商品简介") = ""


                dr("零售价") = 0.ToString(LOA_Str_dj_xsd)
                dr("零售折扣") = 0.ToString(OC_format_ZK_Xsd_PrnPos)
                dr("最低零售折扣") = 0.ToString(OC_format_ZK_Xsd_PrnPos)
                dr("批发价") = 0.ToString(LOA_Str_dj_xsd)

                dr("进货价") = 0.ToString(OC_format_ZK_Xsd)
                dr("最后进货价") = 0.ToString(OC_format_ZK_Xsd)
                dr("会员价") = 0.ToString(OC_format_ZK_Xsd)
                dr("成本单价") = 0.ToString(OC_format_ZK_Xsd)
                dr("返点率") = 0.ToString(OC_format_ZK_Xsd)
                dt.Rows.Add(dr)
            Else
                ' SP.SP_Read loads the product master for each line, and the row mixes SP.Spxx
                ' fields with the line's own color, size, price and promotion. SP is therefore
                ' overwritten on every iteration.
                Do While Reader.Read()

                    SP.SP_Read(Reader.Item("商品编号"), False)

                    dr = dt.NewRow
                    dr("商品编号") = SP.Spxx.Spbh
                    dr("条形码") = SP.Spxx.Txm
                    dr("商品名称") = SP.Spxx.Spmc
                    dr("类别") = SP.Spxx.Lb
                    dr("单位") = SP.Spxx.Dw
                    dr("单据_颜色") = Reader.Item("颜色")
                    dr("单据_尺码") = Reader.Item("尺码")

                    ' Quantity, amount and discount amount are multiplied by _xsdj_Double, while
                    ' unit price and discount are copied unsigned.
                    dr("单据_数量") = (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("数量")) * _xsdj_Double).ToString(OC_format_Num)
                    dr("单据_单价") = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("单价")).ToString(LOA_Str_dj_xsd)

                    dr("单据_折扣") = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("折扣")).ToString(OC_format_ZK_Xsd_PrnPos)

                    dr("单据_折后单价") = OC_DbFiledVal_Ret_DecimalVal(Reader.Item("折后单价")).ToString(LOA_Str_dj_xsd)

                    dr("单据_金额") = (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("金额")) * _xsdj_Double).ToString(LOA_Str_dj_xsd)
                    dr("单据_优惠金额") = (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("优惠金额")) * _xsdj_Double).ToString(LOA_Str_dj_xsd)
                    dr("单据_活动名称") = Reader.Item("活动名称").ToString
                    dr("单据_活动类型") = Reader.Item("活动类型").ToString

                    dr("产地") = SP.Spxx.Cd
                    dr("货架号") = SP.Spxx.Hjh
                    dr("品牌") = SP.Spxx.Pp

                    dr("商品简介") = SP.Spxx.SPjj

                    dr("零售价") = SP.Spxx.Lsj.ToString(LOA_Str_dj_xsd)
                    dr("零售折扣") = SP.Spxx.Lszk.ToString(OC_format_ZK_Xsd_PrnPos)
                    dr("最低零售折扣") = SP.Spxx.ZdLszk.ToString(OC_format_ZK_Xsd_PrnPos)

                    dr("批发价") = SP.Spxx.Pfj.ToString(LOA_Str_dj_xsd)


                    dr("进货价") = SP.Spxx.Jhj.ToString(LOA_Str_dj_xsd)
                    dr("最后进货价") = SP.Spxx.Zhjhj.ToString(LOA_Str_dj_xsd)
                    dr("会员价") = SP.Spxx.Hyj.ToString(LOA_Str_dj_xsd)
                    dr("成本单价") = SP.Spxx.Cbj.ToString(LOA_Str_dj_xsd)
                    dr("返点率") = SP.Spxx.Fdl.ToString(OC_format_Num)
                    dt.Rows.Add(dr)
                Loop
            End If

            ' Optional merging of duplicate lines, enabled when LOC_Int_QTLS_Prn_SampSp_HB is 1.
            ' Each later row j is folded into the earlier row i and then marked for deletion by
            ' blanking its product code.
            If LOC_Int_QTLS_Prn_SampSp_HB = 1 Then
                For i = 0 To dt.Rows.Count - 2
                    For j = i + 1 To dt.Rows.Count - 1
                        ' Rows must match on product code, color and size, and then on formatted
                        ' unit price, discount and promotion name. The same item sold at two
                        ' prices or under two promotions therefore stays as separate lines.
                        If dt.Rows(i)("商品编号").ToString = dt.Rows(j)("商品编号").ToString And dt.Rows(i)("单据_颜色").ToString = dt.Rows(j)("单据_颜色").ToString And dt.Rows(i)("单据_尺码").ToString = dt.Rows(j)("单据_尺码").ToString Then
                            If dt.Rows(i)("单据_单价") = dt.Rows(j)("单据_单价") And dt.Rows(i)("单据_折扣") = dt.Rows(j)("单据_折扣") And dt.Rows(i)("单据_活动名称") = dt.Rows(j)("单据_活动名称") Then
                                ' Example: two lines of the same item with quantities 1 and 2 and
                                ' amounts 10 and 20 leave row i with quantity 3 and amount 30. The
                                ' sums are re-formatted with the same format strings.
                                dt.Rows(i)("单据_数量") = (CDec(dt.Rows(i)("单据_数量")) + CDec(dt.Rows(j)("单据_数量"))).ToString(OC_format_Num)
                                dt.Rows(i)("单据_金额") = (CDec(dt.Rows(i)("单据_金额")) + CDec(dt.Rows(j)("单据_金额"))).ToString(LOA_Str_dj_xsd)
                                dt.Rows(i)("单据_优惠金额") = (CDec(dt.Rows(i)("单据_优惠金额")) + CDec(dt.Rows(j)("单据_优惠金额"))).ToString(LOA_Str_dj_xsd)
                                ' A blank 商品编号 is the deletion marker, and the backward loop below
                                ' removes such rows.
                                dt.Rows(j)("商品编号") = ""
                            End If
                        End If
                    Next j
                Next i
            End If


            ' The rows were added but never accepted, so Delete removes them from the collection
            ' at once. Walking from the end keeps the remaining indices valid while rows
            ' disappear.
            For j = dt.Rows.Count - 1 To 0 Step -1
                If dt.Rows(j)("商品编号") = "" Then
                    dt.Rows(j).Delete()
                End If
            Next j
            '返回   公司信息表   单据表   每种商品信息表  
            Dim _ds As New DataSet
            ' Table names 公司信息, 单据汇总 and 明细记录 are the data source names the .frx templates bind
            ' to. Renaming them breaks the templates.
            Dim _gsxx_dt As New DataTable
            _gsxx_dt.TableName = "公司信息"
            _ds.Tables.Add(_gsxx_dt)

            Dim _dj_dt As New DataTable
            _dj_dt.TableName = "单据汇总"
            _ds.Tables.Add(_dj_dt)

            Prn_Fill_Gsxx(_gsxx_dt)

            dt.TableName = "明细记录"
            _ds.Tables.Add(dt)


            '单据信息

            If Not IsNothing(Reader) Then Reader.Close()

            ' The header is read after the detail table is already built, so _xsdj_Double is only
            ' changed from here on.
            CNmain.RunSql("select * from 零售总表 where 单据编号='" & Replace(djbh, "'", "''") & "'", Reader)

            If Not _Edit_Flag Then
                If Not Reader.HasRows Then
                    MessageBox.Show("不能找到零售单:" & djbh.ToString & " 打印失败！")
                    Exit Sub
                End If
            End If

            ' Edit mode without a header gets fixed sample values for every header field the real
            ' branch produces, including a sample member card number, so templates can preview
            ' them.
            If Not Reader.HasRows Then
                Dt_Add_ColAndVal_Str(_dj_dt, "单据编号", "单号")
                Dt_Add_ColAndVal_Str(_dj_dt, "业务类型", "销售")
                Dt_Add_ColAndVal_Str(_dj_dt, "制单工号", "测试工号")
                Dt_Add_ColAndVal_Str(_dj_dt, "时间", Now.ToString(OC_format_DateTime))
                Dt_Add_ColAndVal_Str(_dj_dt, "仓库", "仓库")
                Dt_Add_ColAndVal_Str(_dj_dt, "结算方式", "现金")
                Dt_Add_ColAndVal_Str(_dj_dt, "单据备注", "单据备注")
                Dt_Add_ColAndVal_Str(_dj_dt, "业务员", "业务员")
                Dt_Add_ColAndVal_Str(_dj_dt, "门店名称", "门店名称")
                Dt_Add_ColAndVal_Str(_dj_dt, "机器编号", "机器编号")
                Dt_Add_ColAndVal_Str(_dj_dt, "找零方式", "找零方式")
                Dt_Add_ColAndVal_Str(_dj_dt, "找零卡号", "找零卡号")
                Dt_Add_ColAndVal_Str(_dj_dt, "合计零售价金额", 0.ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计零售价金额_大写", "")
                Dt_Add_ColAndVal_Str(_dj_dt, "合计金额", 0.ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计金额_大写", "")
                Dt_Add_ColAndVal_Str(_dj_dt, "合计优惠金额", 0.ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计优惠金额_大写", "")
                Dt_Add_ColAndVal_Str(_dj_dt, "合计数量", 0.ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计商品种类", 0.ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计返点金额", 0.ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计返点金额_大写", "")
                Dt_Add_ColAndVal_Str(_dj_dt, "客户给付", 0.ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "找零金额", 0.ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "会员卡号", "800001")
                Dt_Add_ColAndVal_Str(_dj_dt, "本单积分", "0")
                Dt_Add_ColAndVal_Str(_dj_dt, "会员姓名", "")
                Dt_Add_ColAndVal_Str(_dj_dt, "会员类别", "")
                Dt_Add_ColAndVal_Str(_dj_dt, "积分点数", "0")
                Dt_Add_ColAndVal_Str(_dj_dt, "卡内余额", 0.ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "卡内余额_大写", "")
            Else

                ' Only the first header row is used.
                Reader.Read()


                ' Sets the sign for returns. Every total, payment sum and point count below is
                ' multiplied by it, and it also selects the return template when printing.
                If Reader.Item("退货") = "退货" Then
                    _xsdj_Double = -1
                Else
                    _xsdj_Double = 1
                End If


                Dt_Add_ColAndVal_Str(_dj_dt, "单据编号", Reader.Item("单据编号").ToString)
                Dt_Add_ColAndVal_Str(_dj_dt, "业务类型", Reader.Item("退货"))
                Dt_Add_ColAndVal_Str(_dj_dt, "制单工号", Reader.Item("工号"))
                Dt_Add_ColAndVal_Str(_dj_dt, "时间", CDate(Reader.Item("日期")).ToString(OC_format_DateTime))
                Dt_Add_ColAndVal_Str(_dj_dt, "仓库", Reader.Item("仓库"))
                Dt_Add_ColAndVal_Str(_dj_dt, "结算方式", Reader.Item("结算方式"))
                Dt_Add_ColAndVal_Str(_dj_dt, "单据备注", Reader.Item("单据备注"))
                Dt_Add_ColAndVal_Str(_dj_dt, "业务员", Reader.Item("业务员"))
                Dt_Add_ColAndVal_Str(_dj_dt, "门店名称", Reader.Item("门店名称"))
                Dt_Add_ColAndVal_Str(_dj_dt, "机器编号", Reader.Item("机器编号"))
                Dt_Add_ColAndVal_Str(_dj_dt, "找零方式", Reader.Item("找零方式"))
                Dt_Add_ColAndVal_Str(_dj_dt, "找零卡号", Reader.Item("找零卡号"))

                ' Each total is added twice: as a formatted number and as its RMB_DX text in the
                ' matching _大写 column.
                Dt_Add_ColAndVal_Str(_dj_dt, "合计零售价金额", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计零售价金额")) * _xsdj_Double).ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计零售价金额_大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计零售价金额")) * _xsdj_Double))

                Dt_Add_ColAndVal_Str(_dj_dt, "合计金额", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计金额")) * _xsdj_Double).ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计金额_大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计金额")) * _xsdj_Double))

                Dt_Add_ColAndVal_Str(_dj_dt, "合计优惠金额", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计优惠金额")) * _xsdj_Double).ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计优惠金额_大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计优惠金额")) * _xsdj_Double))

                Dt_Add_ColAndVal_Str(_dj_dt, "合计数量", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计数量")) * _xsdj_Double).ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计商品种类", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计商品种类")) * _xsdj_Double).ToString(OC_format_Num))

                Dt_Add_ColAndVal_Str(_dj_dt, "合计返点金额", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计返点金额")) * _xsdj_Double).ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "合计返点金额_大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(Reader.Item("合计返点金额")) * _xsdj_Double))

                Dt_Add_ColAndVal_Str(_dj_dt, "客户给付", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("客户给付")) * _xsdj_Double).ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "找零金额", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("找零金额")) * _xsdj_Double).ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "本单积分", (OC_DbFiledVal_Ret_DecimalVal(Reader.Item("本单积分")) * _xsdj_Double).ToString(OC_format_Num))

                ' A blank header card number falls back to the first 会员卡 payment in 出入金记录 for this
                ' document. If none exists, the card number stays empty.
                Dim _hykh As String = OC_DbFiledVal_Ret_StrVal(Reader.Item("会员卡号"))
                If _hykh <> "" Then

                Else
                    If Not IsNothing(Reader) Then Reader.Close()
                    ' This reuses Reader, so the header reader is closed first. Every header field
                    ' has already been copied by this point.
                    CNmain.RunSql("select 会员卡号,金额  from 出入金记录 where 单据类型_单据编号='" & Replace(djbh, "'", "''") & "' and 结算方式='会员卡'", Reader)
                    If Reader.HasRows Then
                        Reader.Read()
                        _hykh = OC_DbFiledVal_Ret_StrVal(Reader.Item("会员卡号"))
                    Else
                        _hykh = ""
                    End If
                End If

                Dt_Add_ColAndVal_Str(_dj_dt, "会员卡号", _hykh)
                '加载会员信息

                Dim _hy As New Class_hy
                ' Member name, category, points and card balance come from Class_hy. The balance
                ' is printed unsigned, even on returns.
                _hy.HY_Read(_hykh, True)

                Dt_Add_ColAndVal_Str(_dj_dt, "会员姓名", _hy.Hyxx.Xm)
                Dt_Add_ColAndVal_Str(_dj_dt, "会员类别", _hy.Hyxx.Lb)
                Dt_Add_ColAndVal_Str(_dj_dt, "积分点数", _hy.Hyxx.Jfds.ToString(OC_format_Num))
                Dt_Add_ColAndVal_Str(_dj_dt, "卡内余额", _hy.Hyxx.Knye.ToString(LOA_Str_dj_xsd))
                Dt_Add_ColAndVal_Str(_dj_dt, "卡内余额_大写", RMB_DX(_hy.Hyxx.Knye))

            End If

            If Not IsNothing(Reader) Then Reader.Close()
            '结算汇总表构建
            Dim _korndouble(SysVal_Jsfs_name.GetUpperBound(0)) As Decimal
            ' One accumulator per configured payment method, indexed like SysVal_Jsfs_name.
            For j = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                _korndouble(j) = 0
            Next j

            If Not IsNothing(Reader) Then Reader.Close()

            ' Payments are summed per method in SQL. Methods not listed in SysVal_Jsfs_name match
            ' no index and are dropped from the receipt.
            CNmain.RunSql("select 结算方式, sum(金额) as je from 出入金记录 where 单据类型_单据编号='" & Replace(djbh, "'", "''") & "' group by 结算方式", Reader)
            Do While Reader.Read()
                For j = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                    If Reader.Item("结算方式") = SysVal_Jsfs_name(j) Then
                        _korndouble(j) += OC_DbFiledVal_Ret_DecimalVal(Reader.Item("je"))
                    End If
                Next j
            Loop

            ' Builds a "method:amount," list of only the non-zero methods. For example, 现金 50 and
            ' 微信 20 give "现金:50.00,微信:20.00" after trimming, with a two-decimal format.
            Dim _str_Have_Sk_jsfs As String = ""
            For j = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                ' A 实收 column is added for every configured method, including zero ones, so
                ' templates can reference any method by name.
                Dt_Add_ColAndVal_Str(_dj_dt, "实收" & SysVal_Jsfs_name(j), (_korndouble(j) * _xsdj_Double).ToString(LOA_Str_dj_xsd))
                If _korndouble(j) <> 0 Then
                    _str_Have_Sk_jsfs = _str_Have_Sk_jsfs & SysVal_Jsfs_name(j) & ":" & (_korndouble(j) * _xsdj_Double).ToString(LOA_Str_dj_xsd) & ","
                End If
            Next j

            ' Trim(",") strips the trailing separator. An empty list stays empty.
            _str_Have_Sk_jsfs = _str_Have_Sk_jsfs.Trim(",")

            Dt_Add_ColAndVal_Str(_dj_dt, "有结算金额的支付方式", _str_Have_Sk_jsfs)
            '打印赠券清单
            Dt_Add_ColAndVal_Str(_dj_dt, "赠券清单", CLdjj.Zjhd_Get_Lsd_Jinfo_To_Prn(djbh))

            ' Called once the data is assembled and before the report is loaded, so it runs even
            ' if loading or printing later fails.
            Ls_Prn_Flag_Set(djbh)

            ' The DataSet is registered before Load, making the three tables available to the
            ' template.
            rpt = New FastReport.Report()
            rpt.RegisterData(_ds)
            rpt.PrintSettings.ShowDialog = False

            ' Edit mode loads the caller-supplied template path. Normal mode picks the sale or
            ' return template under the startup folder based on _xsdj_Double.
            If _Edit_Flag Then
                rpt.Load(_FrxFilename)
                If Not Prn_Test_Page_Flag Then
                    ' Design opens the FastReport designer instead of printing.
                    rpt.Design()
                Else

                    ' The test print sends PrnCopies copies in one job.
                    rpt.PrintSettings.Copies = PrnCopies
                    rpt.PrintSettings.ShowDialog = False

                    ' The printer name is checked again after Check_And_Update_Lsd_PrinterName. If
                    ' it is empty after that call, the report's own printer setting is left
                    ' unchanged.
                    If LOC_Str_prn_lsd_printername <> "" Then
                        Check_And_Update_Lsd_PrinterName()
                        If LOC_Str_prn_lsd_printername <> "" Then
                            rpt.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                        End If
                    End If
                    rpt.Print()
                End If
            Else
                rpt.Load(Application.StartupPath & "\" & IIf(_xsdj_Double = 1, LOC_Str_PrnFile_ls, LOC_Str_PrnFile_lsth))

                If LOC_Str_prn_lsd_printername <> "" Then
                    Check_And_Update_Lsd_PrinterName()
                    If LOC_Str_prn_lsd_printername <> "" Then
                        rpt.PrintSettings.Printer = LOC_Str_prn_lsd_printername
                    End If
                End If
                ' Normal mode prints one copy per job and repeats the job PrnCopies times. With
                ' PrnCopies of 0 or less, nothing is printed.
                rpt.PrintSettings.Copies = 1
                rpt.PrintSettings.ShowDialog = False
                Dim env1 = New FastReport.EnvironmentSettings
                env1.ReportSettings.ShowProgress = False
                For j = 1 To PrnCopies
                    rpt.Print()
                Next j
            End If

            ' rpt is set to Nothing after Dispose, so the Finally block does not dispose it a
            ' second time.
            rpt.Dispose()
            rpt = Nothing

        Catch ex As Exception
            ' Any failure, from SQL, conversions or printing, is shown to the user and not
            ' rethrown. The caller cannot tell whether printing succeeded.
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        Finally
            ' Runs on every exit path, including the early Exit Sub returns, and releases the
            ' reader and any report left undisposed by an exception.
            If Not IsNothing(Reader) Then Reader.Close()
            If Not IsNothing(rpt) Then rpt.Dispose()
        End Try
    End Sub
End Class
