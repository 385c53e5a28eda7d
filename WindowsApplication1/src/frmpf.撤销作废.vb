' Undoes the void on a wholesale document and handles some grid and menu actions of the wholesale
' form. Dj_CXZF asks for confirmation and runs Check_kc to test stock for the document's lines,
' signed as an outgoing sale. Inside one CNmain transaction it then marks the header valid again,
' adds a Skd record and a customer balance change, reverses stock and ledger rows line by line,
' and logs the operation. Check_kc fills the form-level Check_Kcsl_* arrays and sets TH_Flag,
' which Dj_CXZF sets as well. Option Compare Text makes every string comparison here, such as the
' "作废" tests and the merge matching, a text comparison rather than a binary one.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports System.Text
Imports WindowsApplication1.MyUserView
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyTempSave
Imports NPOI
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True when the lines pass SPKC_Check_FKC for the header's warehouse, or at once for
    ''' pf_cjtzd documents. A missing document or any exception shows a message and returns False.
    ''' Finally closes the reader on every path, including the early returns.
    ''' </summary>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        '检查库存
        Dim SqlDr As OleDb.OleDbDataReader = Nothing, Cur_ck As String, i As Integer
        Cur_ck = "" : i = 0
        Try
            SqlStr = New StringBuilder
            SqlStr.Append("select [仓库],[退货],[业务类型] from [批发总表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, SqlDr)
            If SqlDr.HasRows = False Then
                MsgBox("单据不存在！")
                Return False
            Else
                SqlDr.Read()
                ' Documents of type pf_cjtzd never move stock, so the stored type skips the
                ' negative-stock check.
                If SqlDr.Item("业务类型") = YwDj_Type.pf_cjtzd Then Return True
                ' TH_Flag is form-level state, set here from the header before the line check, so
                ' it changes even if the check later fails.
                TH_Flag = IIf(SqlDr.Item("退货") = "退货", True, False)
                Cur_ck = SqlDr.Item("仓库")
                ' The reader must be closed here because SqlDr is reused for the detail query.
                SqlDr.Close()
            End If
            SqlStr = New StringBuilder
            SqlStr.Append("select [商品编号],颜色,尺码,[数量]  from [批发明细表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, SqlDr)
            ' The four arrays are parallel, so index j describes one detail line. They start at
            ' one element and grow with ReDim Preserve per row, so with rows they end exactly as
            ' long as the row count; with no rows they keep one default element.
            ReDim Me.Check_Kcsl_SPBH(0), Me.Check_Kcsl_Ys(0), Me.Check_Kcsl_Cm(0), Me.Check_Kcsl_SL(0)
            i = 0
            While SqlDr.Read()
                ReDim Preserve Me.Check_Kcsl_SPBH(i), Me.Check_Kcsl_Ys(i), Me.Check_Kcsl_Cm(i), Me.Check_Kcsl_SL(i)
                Me.Check_Kcsl_SPBH(i) = SqlDr.Item("商品编号")
                Me.Check_Kcsl_Ys(i) = SqlDr.Item("颜色")
                Me.Check_Kcsl_Cm(i) = SqlDr.Item("尺码")
                Me.Check_Kcsl_SL(i) = SqlDr.Item("数量")
                i += 1
            End While
            ' For any work type other than "作废" the quantities are negated, matching the sl * -1
            ' that Dj_CXZF passes to SPKC_Add. A line of 5 is checked as -5 when undoing a void,
            ' and as +5 when voiding.
            If Work_Type <> "作废" Then
                For j As Integer = 0 To i - 1
                    Me.Check_Kcsl_SL(j) = Check_Kcsl_SL(j) * -1
                Next
            End If
            Dim SpClss As New Class_SP
            If SpClss.SPKC_Check_FKC(Me.Check_Kcsl_SPBH, Me.Check_Kcsl_Ys, Me.Check_Kcsl_Cm, Me.Check_Kcsl_SL, Cur_ck) = False Then
                Return False
            End If
        Catch ex As Exception
            MsgBox("单据检测负库存失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        Finally
            If IsNothing(SqlDr) = False Then SqlDr.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Declining the prompt or failing Check_kc returns False before any transaction starts. Inside
    ''' the transaction, failures roll back either in place, in the Catch, or by jumping to
    ''' mycheck001. True is returned only after Commit.
    ''' </summary>
    Public Function Dj_CXZF(ByVal djbh As String) As Boolean
        If MsgBox("您确认要对单据:" & djbh & " 进行撤消作废吗？", vbYesNo) = vbNo Then Return False
        If Check_kc(djbh, "撤消作废") = False Then
            Return False
        End If
        Dim SqlDr As OleDb.OleDbDataReader = Nothing, KHbh As String = "", KHmc As String = "", KCSP As New Class_SP, gh As String = "", YWY As String = ""
        Dim dje As Decimal = 0, cbje As Decimal = 0, sl As Decimal = 0, dj As Decimal = 0, cbdj As Decimal = 0, fdl As Decimal = 0, fddj As Decimal = 0
        Dim Ck As String = "", ywrq As Date
        Dim DTM As DataTable = New DataTable
        Me.Cursor = Cursors.WaitCursor
        ' Every later exit must end this transaction with Rollback or Commit.
        CNmain.BeginTransaction()
        Try
            SqlStr = New StringBuilder
            SqlStr.Append("select 单据编号,业务类型,[客户编号],[作废],[退货],[仓库],[日期],[工号],[业务员],合计金额,已收款,去零,门店名称,结算方式 from [批发总表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, SqlDr)
            If SqlDr.HasRows = False Then
                Me.Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据不存在，不能撤消作废！")
                Return False
            End If
            DTM = New DataTable : DTM.Load(SqlDr)
            If IsNothing(SqlDr) = False Then SqlDr.Close()
            ' Only the exact text "作废" (compared as text) counts as voided. Any other value means
            ' the document is already valid, and continuing would apply its stock and balance
            ' changes a second time.
            If DTM.Rows(0).Item("作废") <> "作废" Then
                Me.Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据已经是有效状态，不能再次撤消作废！")
                Return False
            End If
            TH_Flag = IIf(DTM.Rows(0).Item("退货") = "退货", True, False)
            Ck = DTM.Rows(0).Item("仓库")
            ' This header date goes to the ledger rows, while the Skd record below takes its date
            ' from the DTPrq picker.
            ywrq = OC_DbFiledVal_Ret_DateVal(DTM.Rows(0).Item("日期"))
            KHbh = DTM.Rows(0).Item("客户编号")
            KHmc = KH.KH_Read_Val(KHbh, "", "客户")
            gh = DTM.Rows(0).Item("工号")
            YWY = DTM.Rows(0).Item("业务员")
            Cur_Dj_Type = DTM.Rows(0).Item("业务类型")
            SqlStr = New StringBuilder
            ' The status is changed first. If a later step fails, the rollback undoes this update
            ' together with the rest.
            SqlStr.Append("update [批发总表] set [作废]='" & YwDj_Zt.YXDJ & "'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)
            ' dje holds the header total only until Kh_Je_Chg. The line loop then reuses it for
            ' each line amount.
            dje = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(0).Item("合计金额"))
            Dim DJye As Decimal = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(0).Item("已收款"))
            Dim DJQlje As Decimal = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(0).Item("去零"))
            Dim add_skd As MyDJ._DJStruct_Skd_ZB, mx As MyDJ._DJStruct_Skd_mx, mesage1 As String = ""
            add_skd = New MyDJ._DJStruct_Skd_ZB
            add_skd.djbh = ""
            add_skd.Bz = "撤消作废单据"
            add_skd.DjType = Cur_Dj_Type
            add_skd.DjType_djbh = DTM.Rows(0).Item("单据编号").ToString
            add_skd.DwType = YwDj_DwType.Kh
            add_skd.DwType_Dwbh = DTM.Rows(0).Item("客户编号").ToString
            add_skd.Skje = DJye
            add_skd.Dec_YSkje = 0
            add_skd.StoreName = DTM.Rows(0).Item("门店名称").ToString
            add_skd.Jsfs = DTM.Rows(0).Item("结算方式").ToString
            add_skd.Qlje = DJQlje
            add_skd.DjJe = dje
            add_skd.Rq = DTPrq.Value
            add_skd.Jqbh = OC_Curr_jqbh
            mx.djbh = "" : mx.Xh = 1 : mx.Rq = add_skd.Rq : mx.Skqx = "" : mx.Zje = add_skd.DjJe : mx.Sou_Qkje = add_skd.DjJe : mx.Bcskje = add_skd.Skje
            ' Outstanding after this entry is total minus received minus the rounding amount: 1000
            ' - 600 - 5 leaves 395.
            mx.BcQlje = add_skd.Qlje : mx.New_Qkje = mx.Zje - mx.Bcskje - mx.BcQlje : mx.Ywlx = Cur_Dj_Type : mx.Ywlx_djbh = add_skd.DjType_djbh

            mesage1 = Skd_Add(add_skd, New MyDJ._DJStruct_Skd_mx() {mx})
            ' Skd_Add reports through its string result. An empty string is treated as failure,
            ' and any other text lets the undo continue.
            If mesage1 = "" Then GoTo mycheck001  '事  务
            ' The customer balance change gets the header total, the received amount, zero, and
            ' the rounding amount.
            If KH.Kh_Je_Chg(DTM.Rows(0).Item("客户编号").ToString, dje, DJye, 0, DJQlje) = False Then GoTo mycheck001    '事  务
            ReDim KCSP.Pfdj(0)
            SqlStr = New StringBuilder
            SqlStr.Append("select [商品编号],颜色,尺码,[数量],[折后单价],[金额],[成本单价],[成本金额],返点率,返点金额 from [批发明细表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, SqlDr)
            DTM = New DataTable : DTM.Load(SqlDr)
            If IsNothing(SqlDr) = False Then SqlDr.Close()
            For i As Integer = 0 To DTM.Rows.Count - 1
                sl = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(i).Item("数量"))
                dj = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(i).Item("折后单价"))
                dje = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(i).Item("金额"))
                cbdj = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(i).Item("成本单价"))
                cbje = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(i).Item("成本金额"))
                fdl = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(i).Item("返点率"))
                fddj = OC_DbFiledVal_Ret_DecimalVal(DTM.Rows(i).Item("返点金额"))
                ' pf_cjtzd lines skip the stock change but still get a ledger row, with zero
                ' quantity, cost and rebate. The sale amount je is negated for every type.
                If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
                    ' Passing the negative quantity takes the stock out of the header's warehouse
                    ' again, as the original sale did.
                    If KCSP.SPKC_Add(DTM.Rows(i).Item("商品编号"), DTM.Rows(i).Item("颜色"), DTM.Rows(i).Item("尺码"), Ck, sl * -1) = False Then GoTo mycheck001   '事  务
                End If
                'kcdtb
                KCSP.Kcdtb.djbh = djbh : KCSP.Kcdtb.dwbh = KHbh : KCSP.Kcdtb.dwmc = KHmc : KCSP.Kcdtb.rq = ywrq : KCSP.Kcdtb.ywlx = Cur_Dj_Type : KCSP.Kcdtb.ck = Ck
                KCSP.Kcdtb.spbh = DTM.Rows(i).Item("商品编号").ToString : KCSP.Kcdtb.Ys = DTM.Rows(i).Item("颜色").ToString : KCSP.Kcdtb.Cm = DTM.Rows(i).Item("尺码").ToString
                KCSP.Kcdtb.sl = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, sl * -1, 0)
                KCSP.Kcdtb.dj = dj : KCSP.Kcdtb.je = dje * -1 : KCSP.Kcdtb.cbdj = cbdj : KCSP.Kcdtb.cbje = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, cbje * -1, 0) : KCSP.Kcdtb.gh = gh : KCSP.Kcdtb.ywy = YWY
                ' StoreName here comes from the form's text box, not from the header's 门店名称, which
                ' fed the Skd record.
                KCSP.Kcdtb.fdl = fdl : KCSP.Kcdtb.fdje = IIf(Cur_Dj_Type <> YwDj_Type.pf_cjtzd, fddj * -1, 0) : KCSP.Kcdtb.StoreName = txtStoreName.Text : KCSP.Kcdtb.Jqbh = OC_Curr_jqbh
                If KCSP.kcdtb_add(KCSP.Kcdtb) = False Then GoTo mycheck001   '事  务
                If Cur_Dj_Type <> YwDj_Type.pf_cjtzd Then
                    ' Pfdj is rebuilt as a one-element array for each line, so Khdj_Chg_SL sees
                    ' only this product and its positive quantity.
                    ReDim KCSP.Pfdj(0)
                    KCSP.Pfdj(0).Spbh = DTM.Rows(i).Item("商品编号")
                    KCSP.Pfdj(0).Khbh = KHbh
                    KCSP.Pfdj(0).Sl = sl
                    If KCSP.Khdj_Chg_SL(KCSP.Pfdj) = False Then GoTo mycheck001   '事  务
                End If
            Next

            ' The history is logged under Pf_zsd whatever the document's stored type is.
            If Dj_Operation_History_Add(YwDj_Type.Pf_zsd, djbh, "撤消作废", "") = False Then GoTo mycheck001   '事  务

            CNmain.Commit()
            MsgBox("撤消作废操作成功！")
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据撤消作废操作失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(SqlDr) Then SqlDr.Close()
        End Try
' Failed steps jump here out of the Try. Finally has already reset the cursor and closed the
' reader, and the rollback then discards the status update and the other CNmain writes of this
' attempt.
mycheck001: CNmain.Rollback()
        If Not IsNothing(SqlDr) Then SqlDr.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function
    '--------------------------------------------------------------------

    Private Sub BtnLook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook.Click
        ' Opens the menu at the cursor's screen position.
        ContextMenuStrip_Look.Show(Control.MousePosition.X, Control.MousePosition.Y)
    End Sub

    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看本单的操作记录ToolStripMenuItem.Click
        ' History type Pf_ydd is used when the save button is enabled and visible, otherwise
        ' Pf_zsd. Because = binds tighter than And, the test reads Enabled And (Visible = True).
        Look_Dj_Operation_History(IIf(BtnSave.Enabled And BtnSave.Visible = True, YwDj_Type.Pf_ydd, YwDj_Type.Pf_zsd), Txtdjbh.Text)
    End Sub
    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Show_Help("批发销售")
    End Sub

    Private Sub btnTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTool.Click
        ContextMenuStrip_tool.Show(Control.MousePosition.X, Control.MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Folds rows with the same product code, colour, size, price and discount into the first such
    ''' row. Cells are compared with = under Option Compare Text.
    ''' </summary>
    Private Sub 相同商品进行合并ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim i As Integer, Cl_Count As Integer = 0
        For i = 0 To DGV.Rows.Count - 2
            For m As Integer = i + 1 To DGV.Rows.Count - 1
                ' Rows already marked "已合并" are never used as the target. A marked row m cannot
                ' match either, because its code no longer equals a real product code.
                If DGV.Rows(i).Cells("商品编号").Value = DGV.Rows(m).Cells("商品编号").Value And DGV.Rows(i).Cells("颜色").Value = DGV.Rows(m).Cells("颜色").Value And DGV.Rows(i).Cells("尺码").Value = DGV.Rows(m).Cells("尺码").Value _
                    AndAlso DGV.Rows(i).Cells("商品编号").Value.ToString <> "已合并" Then
                    '款号-颜色-尺码   相应数相同
                    If DGV.Rows(i).Cells("单价").Value = DGV.Rows(m).Cells("单价").Value Then
                        '单价相同
                        If DGV.Rows(i).Cells("折扣").Value = DGV.Rows(m).Cells("折扣").Value Then
                            '折扣相同
                            DGV.Rows(i).Cells("数量").Value += DGV.Rows(m).Cells("数量").Value
                            ' Two rows A/red/M of qty 2 and qty 3 at the same price and discount
                            ' become one row of qty 5. The second row is marked and Cl_Count
                            ' becomes 1.
                            DGV.Rows(i).Cells("金额").Value += DGV.Rows(m).Cells("金额").Value
                            DGV.Rows(m).Cells("商品编号").Value = "已合并"
                            Cl_Count += 1
                        End If
                    End If
                End If
            Next
        Next
        ' Removing from the end keeps the remaining indices valid while rows are deleted.
        For i = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value = "已合并" Then DGV.Rows.RemoveAt(i)
        Next
        ' Cl_Count counts absorbed rows. Renumbering and Re_Creat_ALL run only when at least one
        ' row was merged.
        If Cl_Count > 0 Then
            Class_Dgv.OC_Dgv_XH_rewrite()
            Re_Creat_ALL(TempSave_Djbh_Rq, Uc_kh1.Getmc, cmbck.Text, YwDj_Type.Pf_zsd, TH_Flag, DGV)
        End If
        MessageBox.Show("合并操作完成，共将 " & Cl_Count & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub 调整折扣ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 调整折扣ToolStripMenuItem.Click
        Chg_Zk()
    End Sub
End Class
