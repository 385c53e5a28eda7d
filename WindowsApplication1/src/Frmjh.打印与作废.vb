' Prints a purchase receipt through FastReport, remembers per-supplier item prices, and voids a
' saved receipt by reversing its stock, cost, payment and supplier balance effects in one database
' transaction. Prn_Dj builds a four-table DataSet from the form's controls and grid, then either
' opens the designer, previews, or prints. Dj_ZF first asks for confirmation and calls Check_kc to
' test for negative stock before it opens the transaction. Dj_ZF and Check_kc both overwrite the
' form-level TH_Flag, and Dj_ZF also overwrites Cur_Dj_Type, which Prn_Dj later reads to pick the
' report file. Option Compare Text makes every string equality test here, such as the "作废" and
' "退货" checks, a text comparison rather than a binary one.
Option Compare Text

Imports System.Text
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.Fastreport_Prn
Imports FastReport

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills company, supplier, header and detail tables and registers them under their table
    ''' names, which report templates refer to. With _Edit_Flag set it loads _FrxFilename into the
    ''' designer. Otherwise it loads a template from the startup folder and prints to _PrinterName,
    ''' or asks through frmprndj when no printer name is given.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")

        Dim Str_Je_Dx As String
        Dim Str_Fkje As String
        Dim Je_Fk As Decimal
        Dim Dst_Prn_target As New DataSet                                           '打印表格对像数据集合
        Dim Dtb_KS As DataTable = New System.Data.DataTable


        Dtb_KS.TableName = "公司信息"                                               '创建打印用的公司信息表
        Dst_Prn_target.Tables.Add(Dtb_KS)

        Dim Dtb_KS_1 As DataTable = New System.Data.DataTable
        Dtb_KS_1.TableName = "供应商信息"                                           '创建打印用的供应商信息表
        Dst_Prn_target.Tables.Add(Dtb_KS_1)

        Dim Dtb_ZB As DataTable                                                     '创建打印用的单据汇总表
        Dtb_ZB = New System.Data.DataTable
        Dtb_ZB.TableName = "单据汇总" : Dst_Prn_target.Tables.Add(Dtb_ZB)

        Dim Dtb_MX As DataTable                                                     '创建打印用的单据明细表
        Dtb_MX = New System.Data.DataTable
        Dtb_MX.TableName = "明细记录" : Dst_Prn_target.Tables.Add(Dtb_MX)
        '-----------------------------------------------------------------------------------------------------------
        Prn_Fill_Gsxx(Dtb_KS)                                                       '填充公司信息
        Prn_Fill_Gysxx(Dtb_KS_1, Uc_Gys1.GetBh())                                   '填充供应商信息
        '= = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = 
        Dt_Add_ColAndVal_Str(Dtb_ZB, "业务类型", Cur_Dj_Type)                                '业务类型
        ' The receipt number is printed only for the Jh_zsd type or when Sou_djbh is non-empty;
        ' any other type with an empty Sou_djbh gets a blank number.
        Dt_Add_ColAndVal_Str(Dtb_ZB, "单据编号", CType(IIf(Djtype = YwDj_Type.Jh_zsd Or Sou_djbh <> "", Txtdjbh.Text, ""), String))       '单据编号
        ' The supplier serial and daily serial numbers are filled only for Jh_zsd and are blank
        ' for every other type.
        Dt_Add_ColAndVal_Str(Dtb_ZB, "供应商流水号", CType(IIf(Djtype = YwDj_Type.Jh_zsd, Txtgyslsh.Text, ""), String))                   '供应商流水号
        Dt_Add_ColAndVal_Str(Dtb_ZB, "当日流水号", CType(IIf(Djtype = YwDj_Type.Jh_zsd, txtdrlsh.Text, ""), String))                      '当日流水号
        Dt_Add_ColAndVal_Str(Dtb_ZB, "制单工号", (txtgh.Text))                                        '制单工号
        Dt_Add_ColAndVal_Str(Dtb_ZB, "门店名称", (txtStoreName.Text))                                 '门店
        Dt_Add_ColAndVal_Str(Dtb_ZB, "机器编号", (txtjqbh.Text))                                      '机器编号
        Dt_Add_ColAndVal_Str(Dtb_ZB, "是否退货", CType(IIf(TH_Flag = False, "", "退货"), String))       '是否退货
        Dt_Add_ColAndVal_Str(Dtb_ZB, "是否作废", CType(IIf(ZF_Flag = False, "", "作废"), String))       '是否作废
        Dt_Add_ColAndVal_Str(Dtb_ZB, "制单日期", (DTPrq.Value.ToString(OC_format_Date)))                  '制单日期
        Dt_Add_ColAndVal_Str(Dtb_ZB, "付款期限", (dtpfkqx.Value.ToString(OC_format_Date)))                  '付款期限
        Dt_Add_ColAndVal_Str(Dtb_ZB, "仓库", (cmbck.Text))                                            '仓库
        Je_Fk = OC_DbFiledVal_Ret_DecimalVal(txtyfje.Text)
        ' The settlement method appears only when something was paid. For example, a paid amount
        ' of 0 prints a blank method, and 250 prints cmbjsfs.Text.
        Str_Fkje = CType(IIf(Je_Fk <> 0, cmbjsfs.Text, ""), String)
        Dt_Add_ColAndVal_Str(Dtb_ZB, "结算方式", Str_Fkje)                             '结算方式
        Dt_Add_ColAndVal_Str(Dtb_ZB, "单据备注", (cmbdjbz.Text))                        '单据备注
        Dt_Add_ColAndVal_Str(Dtb_ZB, "合计数量", txthjsl.Text)                         '合计数量
        Dt_Add_ColAndVal_Str(Dtb_ZB, "合计金额", txthjje.Text)                         '合计金额
        ' The uppercase amount comes from the parsed total, so the two printed totals stay in step
        ' with txthjje.
        Str_Je_Dx = RMB_DX(OC_DbFiledVal_Ret_DecimalVal(txthjje.Text))
        Dt_Add_ColAndVal_Str(Dtb_ZB, "合计金额大写", (Str_Je_Dx))                       '合计金额大写
        Dt_Add_ColAndVal_Str(Dtb_ZB, "已付金额", (txtyfje.Text))                       '已付金额
        Dt_Add_ColAndVal_Str(Dtb_ZB, "去零金额", ((txtqlje.Text)))                     '去零金额
        Dt_Add_ColAndVal_Str(Dtb_ZB, "应付金额", (txtyfzk.Text))                      '应付金额
        '= = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = 
        Prn_Fill_Dgv_To_DataTable(Dtb_MX, DGV)       ' dgv 里的数值保存到数据表中
        '= = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = 
        Dim frmprndj As frmprndj
        '使用代码显示报表后，不会弹出“打印设置”对话框。可以通过设置Report对象的PrintSettings.ShowDialog属性为false
        '这种解决方法的前提是已经通过“打印设置”弹出窗口设置了默认打印机。一旦设置了默认打印机，会自动选定打印机。

        Using Report1 As New Report                                                         '创建打印报表
        ' All four tables must be filled before the DataSet is registered, because the report
        ' binds to the tables it finds at this point.
        Report1.RegisterData(Dst_Prn_target)                                            '关联数据集
        Report1.PrintSettings.ShowDialog = False                                             '屏蔽打印设置对话框
        '= = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = 
        If _Edit_Flag = True Then                                                           '编辑模式
            Report1.Load(_FrxFilename)
            Report1.Design()                                                                '调用fastreport设计器
        Else                                                                                '预览或者直接打印模式
            ' The template depends on the current type and the return flag: Jh_cjtzd uses
            ' LOC_Str_PrnFile_jhtk whatever TH_Flag is; otherwise TH_Flag False uses
            ' LOC_Str_PrnFile_jh and True uses LOC_Str_PrnFile_jhth.
            Report1.Load(System.Windows.Forms.Application.StartupPath & "\" &
                         IIf(Cur_Dj_Type = YwDj_Type.Jh_cjtzd, LOC_Str_PrnFile_jhtk, IIf(TH_Flag = False, LOC_Str_PrnFile_jh, LOC_Str_PrnFile_jhth)))   '载入报表文件
            Report1.PrintSettings.ShowDialog = False                                             '屏蔽打印设置对话框
            '= = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = 
            If _PrinterName = "" Then
                '没有设置打印机，弹出打印设置窗口
                frmprndj = New frmprndj(DGV, IIf(Cur_Dj_Type = YwDj_Type.Jh_cjtzd, LOC_Str_PrnFile_jhtk, IIf(TH_Flag = True, LOC_Str_PrnFile_jhth, LOC_Str_PrnFile_jh)), Cur_Dj_Type)       '创建设置窗口
                ' Cancelling leaves without printing. The Using block still disposes the report.
                If frmprndj.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub      '显示“打印设置窗口”
                Report1.PrintSettings.Printer = frmprndj.CmbPrinter.Text
                Report1.PrintSettings.Copies = frmprndj.NUDcopierNum.Value                     '获取报表打印份数
                If frmprndj.Pre_Flag = True Then
                    ' Preview shows the report modally and returns, so preview and print never
                    ' both happen in one call.
                    Report1.Show(True)                                                        '选择预览功能时显示报表
                    Exit Sub
                End If
            Else
                Report1.PrintSettings.Printer = _PrinterName                                   '已设置过打印机了，直接设定使用该打印机。
            End If

            ' Reached only with a printer chosen, either from the dialog without preview or from
            ' _PrinterName.
            Report1.Print()                                                                '将报表数据发送到当前的打印设备
        End If
        End Using
    End Sub

    '记忆价格
    Private Function jhdj_Add() As Boolean
        Try

            ' The array is resized to the row count, so zero rows gives an empty array. A cell
            ' with no value makes the reads below throw, which the Catch reports.
            ReDim Sp.Jhdj(DGV.Rows.Count - 1)
            For Lop = 0 To DGV.Rows.Count - 1
                Sp.Jhdj(Lop).Spbh = DGV.Rows(Lop).Cells("商品编号").Value.ToString
                Sp.Jhdj(Lop).Gysbh = Uc_Gys1.GetBh()
                Sp.Jhdj(Lop).Sl = DGV.Rows(Lop).Cells("数量").Value
                ' A price is remembered only when cmbJgType reads "记忆价格". Any other choice stores
                ' 0.
                If cmbJgType.Text = "记忆价格" Then
                    Sp.Jhdj(Lop).Dj = DGV.Rows(Lop).Cells("单价").Value
                Else
                    Sp.Jhdj(Lop).Dj = 0
                End If
                Sp.Jhdj(Lop).Rq_Str = DTPrq.Value.ToString(OC_format_DateTime)
                ' Returns store negative quantities, so a return of 5 pieces is saved as -5.
                If TH_Flag = True Then
                    Sp.Jhdj(Lop).Sl = Sp.Jhdj(Lop).Sl * (-1)
                End If
            Next
            If Not Sp.Gysdj_Save(Sp.Jhdj) Then Return False
            Return True
        Catch ex As Exception
            MsgBox("更新供应商记忆单价时失败！" & ControlChars.CrLf & ControlChars.CrLf &
                 ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Voids receipt djbh. The steps are: confirm, test stock, start a transaction, read the
    ''' header, mark it void, add a negating payment record, adjust the supplier balance, and
    ''' reverse the detail lines' cost, stock and supply quantities. It then records the history and
    ''' commits. Any step that fails rolls the whole transaction back and returns False.
    ''' </summary>
    Public Function Dj_ZF(ByVal djbh As String) As Boolean
        If MsgBox("您确认要对单据:" & djbh & " 进行作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return False
        End If

        '检测是否会导致 负库存。
        If Check_kc(djbh, "作废") = False Then
            Return False
        End If

        Dim rdr As OleDb.OleDbDataReader = Nothing
        Dim OBJ_sp As New Class_SP
        Dim Ck As String = ""
        Dim Gysbh As String
        Dim Sl As Decimal = 0
        Dim DJ As Decimal = 0
        Dim BcQlje As Decimal
        Dim BcZqje As Decimal
        Dim BcFkje As Decimal
        Dim SkDate As Date = Now
        Dim Dt_Zb As New DataTable

        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()

        Try
            SqlStr = New StringBuilder
            SqlStr.Append("select 单据编号,日期,业务类型,[供应商编号],[作废],[退货],[仓库],合计金额,已付款,去零,门店名称,结算方式 from [进货总表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, rdr)
            ' A missing receipt undoes the transaction opened just above before returning.
            If rdr.HasRows = False Then
                Me.Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据不存在，不能作废！")
                Return False
            End If

            Dt_Zb = New DataTable
            Dt_Zb.Load(rdr)
            If Not IsNothing(rdr) Then rdr.Close()
            ' A header already marked "作废" is refused, so the same receipt cannot be reversed
            ' twice.
            If Dt_Zb.Rows(0)("作废") = "作废" Then
                Me.Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据已经是作废状态，不能再次作废！")
                Return False
            End If

            '获取单据信息
            TH_Flag = IIf(Dt_Zb.Rows(0)("退货") = "退货", True, False)
            SkDate = Dt_Zb.Rows(0)("日期")
            Ck = Dt_Zb.Rows(0)("仓库")
            Gysbh = Dt_Zb.Rows(0)("供应商编号")
            Cur_Dj_Type = Dt_Zb.Rows(0)("业务类型")
            '金额取负数
            BcZqje = OC_DbFiledVal_Ret_DecimalVal(Dt_Zb.Rows(0)("合计金额"))
            BcFkje = OC_DbFiledVal_Ret_DecimalVal(Dt_Zb.Rows(0)("已付款"))
            BcQlje = OC_DbFiledVal_Ret_DecimalVal(Dt_Zb.Rows(0)("去零"))
            ' All three amounts are negated. For example, a total of 1000, a paid amount of 600
            ' and a rounding of 10 become -1000, -600 and -10.
            BcZqje = BcZqje * (-1)
            BcFkje = BcFkje * (-1)
            BcQlje = BcQlje * (-1)
            ' kcdtb_del is always passed Jh_zsd, whatever type the header stores.
            If OBJ_sp.kcdtb_del(djbh, YwDj_Type.Jh_zsd) = False Then GoTo UndoJhzsd
            '设置单据的作废标记
            SqlStr = New StringBuilder
            SqlStr.Append("update [进货总表] set [作废]='" & YwDj_Zt.ZFDJ & "'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)

            Dim Fkd_Zb As New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Fkd_ZB
            Dim Fkd_Ys As New MyDJ.Mdl_金额_收款单_付款单._DJStruct_Fkd_mx
            Dim Fkd_Mx() As MyDJ.Mdl_金额_收款单_付款单._DJStruct_Fkd_mx

            Fkd_Zb.djbh = ""
            Fkd_Zb.Bz = "作废单据"
            Fkd_Zb.DjType = Cur_Dj_Type
            Fkd_Zb.DjType_djbh = Dt_Zb.Rows(0)("单据编号").ToString
            Fkd_Zb.DwType = YwDj_DwType.Gys
            Fkd_Zb.DwType_Dwbh = Dt_Zb.Rows(0)("供应商编号").ToString
            Fkd_Zb.DjJe = BcZqje
            Fkd_Zb.Fkje = BcFkje
            Fkd_Zb.Qlje = BcQlje
            Fkd_Zb.Dec_YFkje = 0
            Fkd_Zb.StoreName = Dt_Zb.Rows(0)("门店名称").ToString
            Fkd_Zb.Jsfs = Dt_Zb.Rows(0)("结算方式").ToString
            Fkd_Zb.Rq = DTPrq.Value
            Fkd_Zb.Jqbh = OC_Curr_jqbh                                      '记录机器编号
            Fkd_Ys.djbh = ""
            Fkd_Ys.Xh = 1
            Fkd_Ys.Rq = Fkd_Zb.Rq
            Fkd_Ys.Fkqx = ""
            Fkd_Ys.Zje = Fkd_Zb.DjJe
            Fkd_Ys.Sou_Qkje = Fkd_Zb.DjJe                                   '备份
            Fkd_Ys.BcFkje = Fkd_Zb.Fkje
            Fkd_Ys.BcQlje = Fkd_Zb.Qlje
            ' With the amounts above, the new outstanding amount is -1000 - (-600) - (-10) = -390,
            ' which cancels the original 390 still owed.
            Fkd_Ys.New_Qkje = Fkd_Ys.Zje - Fkd_Ys.BcFkje - Fkd_Ys.BcQlje
            Fkd_Ys.Ywlx = Fkd_Zb.DjType
            Fkd_Ys.Ywlx_djbh = Fkd_Zb.DjType_djbh
            ReDim Fkd_Mx(0)
            Fkd_Mx(0) = Fkd_Ys
            ' Fkd_Add returns an empty string on failure, and that case jumps to the rollback
            ' label.
            Dim R = MyDJ.Mdl_金额_收款单_付款单.Fkd_Add(Fkd_Zb, Fkd_Mx)            '提交付款单必要信息
            If R = "" Then GoTo UndoJhzsd

            ' The supplier balance receives the negated total, payment and rounding, with 0 in the
            ' fourth argument.
            If GYS.Gys_Je_Chg(Dt_Zb.Rows(0)("供应商编号").ToString, BcZqje, BcFkje, 0,
                              BcQlje) = False Then
                GoTo UndoJhzsd
            End If
            '抹掉原单据的供货数量
            If Cur_Dj_Type <> YwDj_Type.Jh_cjtzd Then
                SqlStr = New StringBuilder
                SqlStr.Append("select [商品编号],颜色,尺码,[数量],[折后单价]  from [进货明细表] ")
                SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, rdr)
                Dt_Zb = New DataTable
                Dt_Zb.Load(rdr)
                If Not IsNothing(rdr) Then rdr.Close()
                For Lop = 0 To Dt_Zb.Rows.Count - 1
                    Sl = OC_DbFiledVal_Ret_DecimalVal(Dt_Zb.Rows(Lop)("数量"))
                    DJ = OC_DbFiledVal_Ret_DecimalVal(Dt_Zb.Rows(Lop)("折后单价"))
                    '作废时，数量取负
                    Sl = Sl * (-1)
                    ' The cost update uses the line's discounted unit price with the negative
                    ' quantity.
                    If OBJ_sp.SP_Chg_CBJ(Dt_Zb.Rows(Lop)("商品编号").ToString, Sl, DJ, False) = False Then
                        GoTo UndoJhzsd
                    End If
                    ' Stock is changed for each product, colour and size combination in the
                    ' warehouse read from the header.
                    If OBJ_sp.SPKC_Add(Dt_Zb.Rows(Lop)("商品编号"), Dt_Zb.Rows(Lop)("颜色"),
                           Dt_Zb.Rows(Lop)("尺码"), Ck, Sl) =
                            False Then
                        GoTo UndoJhzsd
                    End If
                    '作废时调整供应商供货表的数量 
                    ReDim OBJ_sp.Jhdj(0)
                    OBJ_sp.Jhdj(0).Spbh = Dt_Zb.Rows(Lop)("商品编号")
                    OBJ_sp.Jhdj(0).Gysbh = Gysbh
                    OBJ_sp.Jhdj(0).Sl = Sl
                    If OBJ_sp.Gysdj_Chg_SL(OBJ_sp.Jhdj) = False Then GoTo UndoJhzsd
                Next
            End If
            ' The history entry is written inside the transaction, so it is committed or rolled
            ' back together with the reversal.
            If Dj_Operation_History_Add(YwDj_Type.Jh_zsd, djbh, "单据作废", "") = False Then GoTo UndoJhzsd
            CNmain.Commit()
            MsgBox("作废操作成功！")
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据作废操作失败！" & ControlChars.CrLf & ControlChars.CrLf &
                           ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(rdr) Then rdr.Close()
        End Try
' Every GoTo from inside the Try lands here after the Finally block has already restored the
' cursor and closed the reader. Only then is the transaction rolled back.
UndoJhzsd:
        CNmain.Rollback()
        If Not IsNothing(rdr) Then rdr.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function

    ''' <summary>
    ''' Loads the receipt's warehouse and detail lines into the shared Check_Kcsl_* arrays and
    ''' passes them to SPKC_Check_FKC. It returns True only when that check passes or the receipt is
    ''' a price adjustment.
    ''' </summary>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        Dim Ck As String = ""
        Dim rdr As OleDb.OleDbDataReader = Nothing
        Dim Lop As Integer = 0
        '采购暂估单提交时，是属于买方提供的，需要收货后才会做采购收货单。不管是退货还是采购。都有库存。
        Try
            SqlStr = New StringBuilder
            SqlStr.Append("select [仓库],[退货],[业务类型] from [进货总表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, rdr)
            If rdr.HasRows = False Then
                MsgBox("单据不存在！")
                Return False
            End If
            rdr.Read()
            ' A price-adjustment receipt moves no stock, so its stored type skips the check.
            If rdr("业务类型") = YwDj_Type.Jh_cjtzd Then Return True
            TH_Flag = IIf(rdr("退货") = "退货", True, False)
            Ck = rdr("仓库")
            ' The header reader must be closed before RunSql reuses rdr for the detail query.
            rdr.Close()
            SqlStr = New StringBuilder
            SqlStr.Append("select [商品编号],[数量],颜色,尺码  from [进货明细表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, rdr)
            ' The arrays start with one slot and are then regrown per row. Three detail rows leave
            ' Lop at 3 with indices 0 to 2, while zero rows leave Lop at 0 and one default slot.
            ReDim Check_Kcsl_SPBH(0)
            ReDim Check_Kcsl_Ys(0)
            ReDim Check_Kcsl_Cm(0)
            ReDim Check_Kcsl_SL(0)
            Do While rdr.Read
                ReDim Preserve Check_Kcsl_SPBH(Lop)
                ReDim Preserve Check_Kcsl_Ys(Lop)
                ReDim Preserve Check_Kcsl_Cm(Lop)
                ReDim Preserve Check_Kcsl_SL(Lop)
                Check_Kcsl_SPBH(Lop) = rdr("商品编号")
                Check_Kcsl_Ys(Lop) = rdr("颜色")
                Check_Kcsl_Cm(Lop) = rdr("尺码")
                Check_Kcsl_SL(Lop) = rdr("数量")
                Lop = Lop + 1
            Loop
            ' Voiding negates every quantity, so a received 8 is tested as -8 against current
            ' stock. Other work types test the stored sign unchanged.
            If Work_Type = "作废" Then
                'count=0,跳过此步骤
                '存储过程中，使用（商品编号，颜色，尺码）三个值的组合定位一个唯一的单位。
                For Lip = 0 To Lop - 1
                    Check_Kcsl_SL(Lip) = Check_Kcsl_SL(Lip) * (-1)
                Next
            End If
            Dim OBJ_sp As New Class_SP
            ' The check is keyed by product, colour and size together with the header's warehouse.
            If OBJ_sp.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, Ck) = False Then Return False
            Return True
        Catch ex As Exception
            MsgBox("单据检测负库存失败！" & ControlChars.CrLf & ControlChars.CrLf &
                           ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(rdr) Then rdr.Close()
        End Try
    End Function

End Class
