' Handles side tasks of the wholesale slip form: writing a customer's opening balance as a sale
' slip plus a matching receipt record, printing or designing the current slip through FastReport
' from the form's controls and grid, saving grid prices as the customer's remembered prices, and
' voiding a stored slip. Voiding runs in one CNmain transaction. It deletes the slip's stock
' records, marks the header void, posts a negated receipt, reverses customer totals, returns
' detail quantities to stock and to the remembered-price counts, and logs the operation. Dj_ZF
' overwrites the form-level TH_Flag and Cur_Dj_Type from the stored header, and Prn_Dj reads both
' to pick its template.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.Fastreport_Prn
Imports WindowsApplication1.MyProg.Mdl_DataGridView
Imports FastReport
Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

#Region "检验期初金额"
    ''' <summary>
    ''' Rebuilds a customer's opening balance: removes the record kept under the old number, sets
    ''' the customer's total, then, if je is non-zero, writes a sale header numbered "QCJZ_" plus
    ''' the new number and a one-line receipt for the full amount. Returns False on any failed step
    ''' or exception.
    ''' </summary>
    Public Function Save_QC_DJ(ByVal Soukhbh As String, ByVal khbh As String, ByVal je As Decimal) As Boolean
        Try
            Dim QCJZ_djbh As String = "QCJZ_" & Soukhbh
            ' The delete uses Soukhbh while the new header uses khbh, so a renumbered customer
            ' keeps only one opening record.
            CNmain.RunSql("delete * from 批发总表 where 单据编号='" & Replace(QCJZ_djbh, "'", "''") & "'")
            Skd_Del(YwDj_Type.Pf_zsd, QCJZ_djbh)
            ' The total is written before the zero check, so je = 0 still sets 总金额 to 0 after the
            ' old records are removed.
            CNmain.RunSql("update 客户信息 set 总金额=" & je & " where 客户编号='" & Replace(khbh, "'", "''") & "'")
            If je = 0 Then Return True
            Dim PfdZb As _DJStruct_Pfd_ZB
            PfdZb.djbh = "QCJZ_" & khbh
            PfdZb.Dj_Type = YwDj_Type.Pf_zsd
            PfdZb.khbh = khbh
            PfdZb.khlsh = 0
            PfdZb.drlsh = 0
            PfdZb.hjsl = 0
            PfdZb.hjje = je
            PfdZb.hjysje = 0
            PfdZb.hjql = 0
            PfdZb.hjyszk = je
            ' Payment is due one year after today.
            PfdZb.skqx_date = Today.AddDays(365)
            PfdZb.rq = Now
            PfdZb.gh = OC_Curr_Gh
            PfdZb.StoreName = OC_Curr_StoreName
            PfdZb.djbz = "期初建账"
            PfdZb.th = "销售"
            PfdZb.zf = "有效"
            PfdZb.jsfs = "现金"
            PfdZb.ck = ""
            PfdZb.ywy = ""
            PfdZb.hjcbje = 0
            PfdZb.hjfdje = 0
            PfdZb.JgType = "记忆价格"
            PfdZb.Jqbh = OC_Curr_jqbh
            ' The header has to exist before the receipt below, which points at PfdZb.djbh.
            If PFD_ADD_ZB(PfdZb, YwDj_Type.Pf_zsd) = False Then Return False

            Dim XsjsdBh As String = ""
            Dim NewZb_Skd As _DJStruct_Skd_ZB
            NewZb_Skd.djbh = ""
            NewZb_Skd.Bz = "期初建帐"
            NewZb_Skd.DjType = YwDj_Type.Pf_zsd
            NewZb_Skd.DjType_djbh = PfdZb.djbh
            NewZb_Skd.DwType = YwDj_DwType.Kh
            NewZb_Skd.DwType_Dwbh = khbh
            NewZb_Skd.DjJe = je
            NewZb_Skd.Skje = 0
            NewZb_Skd.Qlje = 0
            NewZb_Skd.Dec_YSkje = 0
            NewZb_Skd.StoreName = OC_Curr_StoreName
            NewZb_Skd.Jsr = OC_Curr_Gh
            NewZb_Skd.Jsfs = "现金"
            NewZb_Skd.Rq = Now
            NewZb_Skd.Jqbh = OC_Curr_jqbh

            Dim NewMx_Skd As New _DJStruct_Skd_mx
            NewMx_Skd.djbh = ""
            NewMx_Skd.Xh = 1
            NewMx_Skd.Rq = NewZb_Skd.Rq
            NewMx_Skd.Skqx = ""
            NewMx_Skd.Zje = NewZb_Skd.DjJe
            NewMx_Skd.Sou_Qkje = NewZb_Skd.DjJe
            NewMx_Skd.Bcskje = 0
            NewMx_Skd.BcQlje = 0
            ' Nothing is received or rounded off, so the whole amount stays outstanding: je 800
            ' gives New_Qkje = 800 - 0 - 0 = 800.
            NewMx_Skd.New_Qkje = NewMx_Skd.Zje - NewMx_Skd.Bcskje - NewMx_Skd.BcQlje
            NewMx_Skd.Ywlx = NewZb_Skd.DjType
            NewMx_Skd.Ywlx_djbh = NewZb_Skd.DjType_djbh
            ' Skd_Add returns the new receipt number, and an empty result means failure. These
            ' steps run without a transaction, so earlier writes remain when this returns False.
            If Skd_Add(NewZb_Skd, {NewMx_Skd}) = "" Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("生成客户的期初金额有误！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
#End Region
#Region "打印单据"
    ''' <summary>
    ''' Builds a DataSet from the form's current state, then opens the FastReport designer on
    ''' _FrxFilename when _Edit_Flag is set, or else prints with the template chosen by slip type
    ''' and return flag.
    ''' </summary>
    Public Sub Prn_Dj(Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")

        ' The four tables are registered with the report under these names.
        Dim ds As New DataSet
        '公司信息表
        Dim Dt_gsxx As New DataTable
        Dt_gsxx.TableName = "公司信息"
        ds.Tables.Add(Dt_gsxx)
        '客户信息表
        Dim Dt_khxx As New DataTable
        Dt_khxx.TableName = "客户信息"
        ds.Tables.Add(Dt_khxx)
        '单据汇总
        Dim Dt_djbz As New DataTable
        Dt_djbz.TableName = "单据汇总"
        ds.Tables.Add(Dt_djbz)
        '明细记录
        Dim Dt_mx As New DataTable
        Dt_mx.TableName = "明细记录"
        ds.Tables.Add(Dt_mx)

        Prn_Fill_Gsxx(Dt_gsxx)

        Prn_Fill_khxx(Dt_khxx, Uc_kh1.GetBh())

        Dt_Add_ColAndVal_Str(Dt_djbz, "业务类型", Cur_Dj_Type)
        ' The slip number is shown only for Pf_zsd or when Sou_djbh is non-empty. The serial
        ' numbers below are shown only for Pf_zsd.
        Dt_Add_ColAndVal_Str(Dt_djbz, "单据编号", IIf(Djtype = YwDj_Type.Pf_zsd Or Sou_djbh <> "", Txtdjbh.Text, ""))
        Dt_Add_ColAndVal_Str(Dt_djbz, "客户流水号", IIf(Djtype = YwDj_Type.Pf_zsd, Txtkhlsh.Text, ""))
        Dt_Add_ColAndVal_Str(Dt_djbz, "当日流水号", IIf(Djtype = YwDj_Type.Pf_zsd, txtdrlsh.Text, ""))
        Dt_Add_ColAndVal_Str(Dt_djbz, "制单工号", txtgh.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "门店名称", txtStoreName.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "机器编号", txtjqbh.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "是否退货", IIf(TH_Flag = False, "", "退货"))
        Dt_Add_ColAndVal_Str(Dt_djbz, "是否作废", IIf(ZF_Flag = False, "", "作废"))
        Dt_Add_ColAndVal_Str(Dt_djbz, "制单日期", DTPrq.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(Dt_djbz, "收款期限", dtpskqx.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(Dt_djbz, "仓库", cmbck.Text)
        Dim CurJsfs As String
        Dim DecYsje As Decimal
        DecYsje = OC_DbFiledVal_Ret_DecimalVal(txtysje.Text)
        ' The settlement method is left blank when nothing was received, for example when 已收金额 is
        ' 0.
        CurJsfs = IIf(DecYsje <> 0, cmbjsfs.Text, "")
        Dt_Add_ColAndVal_Str(Dt_djbz, "结算方式", CurJsfs)
        Dt_Add_ColAndVal_Str(Dt_djbz, "单据备注", cmbdjbz.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "合计数量", txthjsl.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "合计金额", txthjje.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "已收金额", txtysje.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "去零金额", txtqlje.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "应收金额", txtyszk.Text)
        Dt_Add_ColAndVal_Str(Dt_djbz, "合计金额大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(txthjje.Text)))

        Call Prn_Fill_Dgv_To_DataTable(Dt_mx, DGV)

        Dim frx As New FastReport.Report
        frx.RegisterData(ds)
        frx.PrintSettings.ShowDialog = False

        ' Edit mode only opens the designer and never prints.
        If _Edit_Flag = True Then
            frx.Load(_FrxFilename)
            frx.Design()

        Else


            ' pf_cjtzd always uses the pftk template. For other types, TH_Flag picks the return
            ' template over the plain one.
            frx.Load(Application.StartupPath & "\" & IIf(Cur_Dj_Type = YwDj_Type.pf_cjtzd, LOC_Str_PrnFile_pftk, IIf(TH_Flag = False, LOC_Str_PrnFile_pf, LOC_Str_PrnFile_pfth)))
            frx.PrintSettings.ShowDialog = False

            Dim Prn_frm As frmprndj
            ' With no printer given, the user picks a printer and the number of copies. Cancelling
            ' returns without printing, and preview shows the report and returns without calling
            ' Print.
            If _PrinterName = "" Then
                Prn_frm = New frmprndj(DGV, IIf(Cur_Dj_Type = YwDj_Type.pf_cjtzd, LOC_Str_PrnFile_pftk, IIf(TH_Flag = False, LOC_Str_PrnFile_pf, LOC_Str_PrnFile_pfth)), Cur_Dj_Type)
                If Prn_frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                frx.PrintSettings.Printer = Prn_frm.CmbPrinter.Text
                frx.PrintSettings.Copies = Prn_frm.NUDcopierNum.Value
                If Prn_frm.Pre_Flag = True Then
                    frx.Show(True)
                    Exit Sub
                End If
            Else

                ' With an explicit printer, the copy count is left as loaded from the template.
                frx.PrintSettings.Printer = _PrinterName

            End If

            frx.Print()

        End If

    End Sub
#End Region
#Region "将批发单中的单价保存为客户的记忆单价"
    ''' <summary>
    ''' Fills Sp.Pfdj with one entry per grid row and hands the whole array to Khdj_Save. It shows a
    ''' message and returns False on an exception.
    ''' </summary>
    Private Function Pfdj_Add() As Boolean  '将批发单中的单价保存为客户的记忆单价
        Try
            ReDim Sp.Pfdj(DGV.Rows.Count - 1)
            For XH As Integer = 0 To DGV.Rows.Count - 1
                Sp.Pfdj(XH).Spbh = DGV.Rows(XH).Cells("商品编号").Value.ToString()
                Sp.Pfdj(XH).Khbh = Uc_kh1.GetBh()
                Sp.Pfdj(XH).Sl = CDec(DGV.Rows(XH).Cells("数量").Value)
                ' The grid price is stored only under 记忆价格. Any other price type stores 0.
                If cmbJgType.Text = "记忆价格" Then
                    Sp.Pfdj(XH).Dj = DGV.Rows(XH).Cells("单价").Value
                Else
                    Sp.Pfdj(XH).Dj = 0
                End If
                Sp.Pfdj(XH).Rq_Str = DTPrq.Value.ToString(OC_format_DateTime)
                ' Return slips store negated quantities, so 5 becomes -5.
                If TH_Flag = True Then
                    Sp.Pfdj(XH).Sl *= -1
                End If

            Next

            If Sp.Khdj_Save(Sp.Pfdj) = False Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox("更新客户记忆单价时失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function
#End Region
#Region "单据作废（根据客户流水号）"
    ''' <summary>
    ''' Voids a stored wholesale slip and reverses its stock, receipt, customer-total and
    ''' remembered-price effects. It returns True only after commit.
    ''' </summary>
    Public Function Dj_ZF(ByVal djbh As String) As Boolean

        ' Answering No returns before any check or transaction starts.
        If MsgBox("您确认要对单据:" & djbh & " 进行作废吗？", MsgBoxStyle.YesNo) = vbNo Then
            Return False
        End If
        ' Check_kc skips the stock check for price-adjustment slips by their stored type, as the
        ' detail reversal below does.
        If Check_kc(djbh, "作废") = False Then
            Return False
        End If

        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim Sp1 As New Class_SP
        Dim ck As String = ""
        Dim Sl As Decimal = 0
        Dim Dj_date As Date = Now
        Dim khbh As String
        Dim dt As New DataTable
        Dim Jsdbh As String
        Cursor = Cursors.WaitCursor
        ' From here every exit either commits or rolls back: Return paths roll back inline, and
        ' failed steps jump to Smq.
        CNmain.BeginTransaction()
        Try
            SqlStr = New Text.StringBuilder
            SqlStr.Append("select 单据编号,日期,业务类型,[客户编号],[作废],[退货],[仓库],合计金额,已收款,去零,门店名称,结算方式 from [批发总表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, dr)
            If dr.HasRows = False Then  '无数据
                Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据不存在，不能作废！")
                Return False
            Else
                dt = New DataTable
                dt.Load(dr)
                If IsNothing(dr) = False Then dr.Close()
                ' A slip that is already void is left unchanged and the transaction is rolled
                ' back.
                If dt.Rows(0).Item("作废") = "作废" Then
                    Cursor = Cursors.Default
                    CNmain.Rollback()
                    MsgBox("单据已经是作废状态，不能再次作废！")
                    Return False
                Else
                    ' These form-level fields now describe the stored slip instead of the one on
                    ' screen.
                    TH_Flag = IIf(dt.Rows(0).Item("退货") = "退货", True, False)
                    ck = dt.Rows(0).Item("仓库")
                    Dj_date = dt.Rows(0).Item("日期")
                    khbh = dt.Rows(0).Item("客户编号")
                    Cur_Dj_Type = dt.Rows(0).Item("业务类型")
                End If
            End If

            '删除库存
            If Sp1.kcdtb_del(djbh, YwDj_Type.Pf_zsd) = False Then
                GoTo Smq
            End If

            SqlStr = New Text.StringBuilder
            ' The void mark is written inside the transaction, so a later failure undoes it.
            SqlStr.Append("update [批发总表] set [作废]='" & YwDj_Zt.ZFDJ & "'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)

            Dim Sou_je As Decimal
            Dim Sou_Skje As Decimal
            Dim Sou_ql As Decimal


            Sou_je = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0).Item("合计金额"))
            Sou_Skje = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0).Item("已收款"))
            Sou_ql = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0).Item("去零"))

            ' All three amounts are negated so that the receipt and the customer update reverse
            ' the original. Total 1000, received 600 and rounding 5 become -1000, -600 and -5.
            Sou_je *= -1
            Sou_Skje *= -1
            Sou_ql *= -1

            Dim NewZb_Skd As _DJStruct_Skd_ZB
            NewZb_Skd.djbh = ""
            NewZb_Skd.Bz = "作废单据"
            NewZb_Skd.DjType = Cur_Dj_Type
            NewZb_Skd.DjType_djbh = dt.Rows(0).Item("单据编号").ToString
            NewZb_Skd.DwType = YwDj_DwType.Kh
            NewZb_Skd.DwType_Dwbh = dt.Rows(0).Item("客户编号").ToString
            NewZb_Skd.DjJe = Sou_je
            NewZb_Skd.Skje = Sou_Skje
            NewZb_Skd.Qlje = Sou_ql
            NewZb_Skd.Dec_YSkje = 0
            NewZb_Skd.StoreName = dt.Rows(0).Item("门店名称").ToString
            NewZb_Skd.Jsfs = dt.Rows(0).Item("结算方式").ToString
            ' The receipt is dated from the form's date picker, not from the slip's stored date.
            NewZb_Skd.Rq = DTPrq.Value
            NewZb_Skd.Jqbh = OC_Curr_jqbh

            Dim NewMx_Skd As _DJStruct_Skd_mx
            NewMx_Skd.djbh = ""
            NewMx_Skd.Xh = 1
            NewMx_Skd.Rq = NewZb_Skd.Rq
            NewMx_Skd.Skqx = ""
            NewMx_Skd.Zje = NewZb_Skd.DjJe
            NewMx_Skd.Sou_Qkje = NewZb_Skd.DjJe
            NewMx_Skd.Bcskje = NewZb_Skd.Skje
            NewMx_Skd.BcQlje = NewZb_Skd.Qlje
            ' With the figures above, -1000 - (-600) - (-5) = -395, the negative of the 395 that
            ' was still outstanding.
            NewMx_Skd.New_Qkje = NewMx_Skd.Zje - NewMx_Skd.Bcskje - NewMx_Skd.BcQlje
            NewMx_Skd.Ywlx = Cur_Dj_Type
            NewMx_Skd.Ywlx_djbh = NewZb_Skd.DjType_djbh
            Jsdbh = Skd_Add(NewZb_Skd, {NewMx_Skd})
            If Jsdbh = "" Then
                GoTo Smq
            End If


            ' The customer totals move by the same negated amounts, with 0 for the pre-received
            ' part.
            If KH.Kh_Je_Chg(dt.Rows(0).Item("客户编号").ToString, Sou_je, Sou_Skje, 0, Sou_ql) = False Then GoTo Smq

            ' Price-adjustment slips have no quantity reversal.
            If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
                SqlStr = New Text.StringBuilder
                SqlStr.Append("select [商品编号],颜色,尺码,[数量],[折后单价]  from [批发明细表] ")
                SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, dr)
                dt = New DataTable
                dt.Load(dr)
                If IsNothing(dr) = False Then dr.Close()
                For i As Integer = 0 To dt.Rows.Count - 1
                    Sl = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i).Item("数量"))
                    Sl *= -1
                    ' Sl is the negated quantity and is passed as -Sl, so stock gets back the
                    ' stored quantity: a sale of 3 gives Sl = -3, and 3 is added to the warehouse
                    ' read from the header.
                    If Sp1.SPKC_Add(dt.Rows(i).Item("商品编号"), dt.Rows(i).Item("颜色"), dt.Rows(i).Item("尺码"), ck, -Sl) = False Then
                        GoTo Smq
                    End If
                    '更新客户的记忆单价
                    ReDim Sp1.Pfdj(0)
                    Sp1.Pfdj(0).Spbh = dt.Rows(i).Item("商品编号")
                    Sp1.Pfdj(0).Khbh = khbh
                    ' The negated quantity goes to Khdj_Chg_SL, which takes one entry at a time.
                    Sp1.Pfdj(0).Sl = Sl
                    If Sp1.Khdj_Chg_SL(Sp1.Pfdj) = False Then
                        GoTo Smq

                    End If

                Next

            End If


            ' The history entry is logged under Pf_zsd whatever the slip's actual type.
            If Dj_Operation_History_Add(YwDj_Type.Pf_zsd, djbh, "单据作废", "") = False Then
                GoTo Smq
            End If

            CNmain.Commit()
            MsgBox("作废操作成功！")
            Return True

        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Cursor = Cursors.Default
            If IsNothing(dr) = False Then dr.Close()
        End Try
' This is the target for every failed step. The rollback runs after Finally has already reset the
' cursor and closed the reader.
Smq:
        CNmain.Rollback()

        If IsNothing(dr) = False Then dr.Close()

        Cursor = Cursors.Default
        Return False
    End Function
#End Region
End Class
