' Restores a voided purchase receipt and handles editing tools for the receipt grid on this
' purchase form. Dj_CXZF does all its database work inside one CNmain transaction. It reads the
' header, books a payment record and a supplier balance change, and marks the receipt valid. It
' then replays each detail line into cost price, stock, the stock ledger and supplier quantities,
' logs the action and commits. Any failed step rolls everything back. The grid handlers merge
' duplicate rows, bulk-change discount or quantity through dialogs and normalise the rounding and
' paid boxes, and each grid change goes through JE_Row_Chg so the totals follow.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.MyVal

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the commit. Declining the prompt or failing Check_kc returns False
    ''' before any transaction is opened, so nothing needs rolling back in those cases.
    ''' </summary>
    Public Function Dj_CXZF(ByVal djbh As String) As Boolean
        If MsgBox("您确认要对单据:" & djbh & " 进行撤消作废吗？", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then Return False

        ' Check_kc skips the stock check for price-adjustment receipts by their stored 业务类型.
        If Not Check_kc(djbh, "撤消作废") Then Return False

        ' One reader serves both the header query and the detail query. It is closed after each
        ' load, in Finally, and again at L2.
        Dim rst As System.Data.OleDb.OleDbDataReader = Nothing
        Dim SPinf As New Class_SP

        Dim CK As String = ""
        Dim Sp_sl As Decimal = 0

        Dim SP_CBJ As Decimal = 0
        Dim SP_cbje As Decimal = 0

        Dim DwBh As String = ""
        Dim DwMc As String = ""

        Dim GH As String = ""
        Dim dt As New DataTable
        Dim dj_rq As Date
        Me.Cursor = Cursors.WaitCursor

        ' Everything from here to Commit is one unit. Each Return inside the Try still runs
        ' Finally, which resets the cursor and closes the reader.
        CNmain.BeginTransaction()

        Try

            SqlStr = New Text.StringBuilder()

            SqlStr.Append("select 单据编号,业务类型,[供应商编号],门店名称,结算方式,[作废],[退货],[仓库],[日期],[工号],合计金额,已付款,去零")
            SqlStr.Append(" from [进货总表] ")
            ' Single quotes in the receipt number are doubled so the value stays inside the SQL
            ' string literal.
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")

            Mdl_数据库相关.CNmain.RunSql(SqlStr.ToString, rst)

            If Not rst.HasRows Then
                Me.Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据不存在，不能撤消作废！")
                Return False
            End If

            dt = New DataTable
            dt.Load(rst)

            If Not IsNothing(rst) Then rst.Close()

            ' Only a receipt whose 作废 column holds exactly "作废" can be restored. Any other value
            ' means it is already active, so the transaction is rolled back untouched.
            If dt.Rows(0)("作废") <> "作废" Then
                Me.Cursor = Cursors.Default
                CNmain.Rollback()
                MsgBox("单据已经是有效状态，不能再次撤消作废！")
                Return False
            End If

            ' TH_Flag and Cur_Dj_Type are form-level state, not locals. Setting them here changes
            ' what later code on the form sees, for example Re_Creat_ALL in the merge handler.
            TH_Flag = IIf(dt.Rows(0)("退货") = "退货", True, False)

            CK = dt.Rows(0)("仓库")

            dj_rq = OC_DbFiledVal_Ret_DateVal(dt.Rows(0)("日期"))

            DwBh = dt.Rows(0)("供应商编号")
            DwMc = GYS.Gys_Read_Val(DwBh, "", "供应商")

            GH = dt.Rows(0)("工号")

            ' Cur_Dj_Type decides below whether detail lines move stock and supplier quantities,
            ' or only record prices for the price-adjustment type Jh_cjtzd.
            Cur_Dj_Type = dt.Rows(0)("业务类型")

            '*********************************************
            Dim Dj_Je As Decimal = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0)("合计金额"))
            Dim YFK_je As Decimal = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0)("已付款"))
            Dim Dj_Qlje As Decimal = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(0)("去零"))

            Dim Fkd_Djbh As String = ""
            Dim FKD_ZB As Mdl_金额_收款单_付款单._DJStruct_Fkd_ZB = Nothing

            ' djbh is left empty for Fkd_Add to fill. The number it returns is the only success
            ' signal checked, and an empty string sends control to L2.
            FKD_ZB.djbh = ""

            FKD_ZB.Bz = "撤消作废单据"

            FKD_ZB.DjType = Cur_Dj_Type
            FKD_ZB.DjType_djbh = dt.Rows(0)("单据编号").ToString

            FKD_ZB.DwType = YwDj_DwType.Gys
            FKD_ZB.DwType_Dwbh = dt.Rows(0)("供应商编号").ToString

            FKD_ZB.DjJe = Dj_Je
            FKD_ZB.Fkje = YFK_je
            FKD_ZB.Qlje = Dj_Qlje
            FKD_ZB.Dec_YFkje = 0

            FKD_ZB.StoreName = dt.Rows(0)("门店名称").ToString

            FKD_ZB.Jsfs = dt.Rows(0)("结算方式").ToString
            ' The payment record is dated from the form's date picker. The stock ledger rows below
            ' use the receipt's own stored date, dj_rq.
            FKD_ZB.Rq = Me.DTPrq.Value
            FKD_ZB.Jqbh = OC_Curr_jqbh
            Dim Djmx As New Mdl_金额_收款单_付款单._DJStruct_Fkd_mx

            Djmx.djbh = ""
            Djmx.Xh = 1
            Djmx.Rq = FKD_ZB.Rq
            Djmx.Fkqx = ""
            Djmx.Zje = FKD_ZB.DjJe
            Djmx.Sou_Qkje = FKD_ZB.DjJe
            Djmx.BcFkje = FKD_ZB.Fkje
            Djmx.BcQlje = FKD_ZB.Qlje
            ' The outstanding amount is the total minus paid minus rounding. For example 1000 −
            ' 300 − 5 leaves 695 owed on this single detail line.
            Djmx.New_Qkje = Djmx.Zje - Djmx.BcFkje - Djmx.BcQlje
            Djmx.Ywlx = FKD_ZB.DjType
            Djmx.Ywlx_djbh = FKD_ZB.DjType_djbh
            Fkd_Djbh = Mdl_金额_收款单_付款单.Fkd_Add(FKD_ZB, {Djmx})
            If Fkd_Djbh = "" Then GoTo L2

            ' Puts the receipt's total, paid and rounding amounts back onto the supplier's
            ' balance. A False result abandons the whole restore.
            If Not GYS.Gys_Je_Chg(dt.Rows(0)("供应商编号").ToString, Dj_Je, YFK_je, 0, Dj_Qlje) Then GoTo L2
            '******************************************************************

            SqlStr = New Text.StringBuilder()

            ' The status flips before the details are processed. If a later step fails, the
            ' rollback restores the voided status as well.
            SqlStr.Append("update [进货总表] set [作废]='" & YwDj_Zt.YXDJ & "'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")

            Mdl_数据库相关.CNmain.RunSql(SqlStr.ToString)

            SqlStr = New Text.StringBuilder()

            SqlStr.Append("select [商品编号],颜色,尺码,[数量],[折后单价],[金额] ")
            SqlStr.Append(" from [进货明细表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")

            Mdl_数据库相关.CNmain.RunSql(SqlStr.ToString, rst)

            dt = New DataTable
            dt.Load(rst)

            If Not IsNothing(rst) Then rst.Close()

            ' Each detail row is applied in turn. Any helper returning False jumps to L2, which
            ' discards every row already applied.
            For i As Integer = 0 To dt.Rows.Count - 1
                Sp_sl = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("数量"))
                SP_CBJ = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("折后单价"))
                SP_cbje = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(i)("金额"))
                '!!!!!!!!!!!!!!!!!如果是调价单，作废以后调整单价，调整库存，但是不做其他的库存单和供应商单价调整
                If Cur_Dj_Type <> YwDj_Type.Jh_cjtzd Then

                    ' For normal receipts the product cost price is recalculated from this line's
                    ' quantity and discounted unit price, and then the quantity is added back to
                    ' warehouse CK.
                    If Not SPinf.SP_Chg_CBJ(dt.Rows(i)("商品编号").ToString, Sp_sl, SP_CBJ, False) Then GoTo L2

                    If Not SPinf.SPKC_Add(dt.Rows(i)("商品编号"), dt.Rows(i)("颜色"), dt.Rows(i)("尺码"), CK, Sp_sl) Then GoTo L2
                End If

                ' Kcdtb is a single structure on SPinf that is reused for every row. All of its
                ' fields are reassigned each pass, so nothing from the previous row carries into
                ' the ledger entry.
                SPinf.Kcdtb.djbh = djbh
                SPinf.Kcdtb.dwbh = DwBh
                SPinf.Kcdtb.dwmc = DwMc
                SPinf.Kcdtb.rq = dj_rq
                SPinf.Kcdtb.ywlx = Cur_Dj_Type
                SPinf.Kcdtb.ck = CK

                SPinf.Kcdtb.spbh = dt.Rows(i)("商品编号").ToString
                SPinf.Kcdtb.Ys = dt.Rows(i)("颜色").ToString
                SPinf.Kcdtb.Cm = dt.Rows(i)("尺码").ToString

                ' Price-adjustment receipts write quantity 0 and cost amount 0 but keep the unit
                ' price. A line of 5 at 20 therefore records sl 0, dj 20, cbje 0, and stock does
                ' not move.
                SPinf.Kcdtb.sl = IIf(Cur_Dj_Type <> YwDj_Type.Jh_cjtzd, Sp_sl, 0)

                SPinf.Kcdtb.dj = SP_CBJ
                SPinf.Kcdtb.je = SP_cbje

                SPinf.Kcdtb.cbdj = SP_CBJ
                SPinf.Kcdtb.cbje = IIf(Cur_Dj_Type <> YwDj_Type.Jh_cjtzd, SP_cbje, 0)

                SPinf.Kcdtb.gh = GH
                SPinf.Kcdtb.ywy = ""

                SPinf.Kcdtb.fdl = 0
                SPinf.Kcdtb.fdje = 0
                ' The ledger store name comes from the form's text box, not from the header's
                ' 门店名称, which went only into the payment record.
                SPinf.Kcdtb.StoreName = txtStoreName.Text
                SPinf.Kcdtb.Jqbh = OC_Curr_jqbh

                If Not SPinf.kcdtb_add(SPinf.Kcdtb) Then GoTo L2

                If Cur_Dj_Type <> YwDj_Type.Jh_cjtzd Then
                    ' Jhdj is reset to a single element per row, so Gysdj_Chg_SL updates one
                    ' product and supplier pair at a time.
                    ReDim SPinf.Jhdj(0)
                    SPinf.Jhdj(0).Spbh = dt.Rows(i)("商品编号")
                    SPinf.Jhdj(0).Gysbh = DwBh
                    SPinf.Jhdj(0).Sl = Sp_sl

                    If Not SPinf.Gysdj_Chg_SL(SPinf.Jhdj) Then GoTo L2
                End If
            Next
            '*************************************************************************************
            If Not Dj_Operation_History_Add(YwDj_Type.Jh_zsd, djbh, "撤消作废", "") Then GoTo L2

            CNmain.Commit()
            MsgBox("撤消作废操作成功！")
            Return True

        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据撤消作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Nothing)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(rst) Then rst.Close()
        End Try

' Shared failure exit for helpers that return False. The GoTo leaves the Try block, so the whole
' transaction is rolled back and the form returns False without a message.
L2:
        CNmain.Rollback()
        If Not IsNothing(rst) Then rst.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function

    '***********************************************************
    Private Sub BtnLook_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLook.Click
        ' The menu opens at the current screen mouse position rather than under the button.
        ContextMenuStrip_Look.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)
    End Sub

    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看本单的操作记录ToolStripMenuItem.Click
        ' The history type depends on the save button. If it is enabled and visible the history is
        ' read as Jh_ydd, otherwise as Jh_zsd.
        Look_Dj_Operation_History(IIf(Me.BtnSave.Enabled And Me.BtnSave.Visible, YwDj_Type.Jh_ydd, YwDj_Type.Jh_zsd), Me.Txtdjbh.Text)
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Call Show_Help("采购业务")
    End Sub

    Private Sub btnTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTool.Click
        ContextMenuStrip_tool.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)
    End Sub

    Private Sub 相同商品进行合并ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        Dim cnt As Integer = 0

        ' Each row is compared with every later row. A pair merges only when code, colour, size,
        ' unit price and discount all match. The later row's quantity and amount are added to the
        ' earlier row, and the later row is tagged "已合并" so it is neither matched again nor kept.
        For i = 0 To DGV.Rows.Count - 2
            For j = i + 1 To DGV.Rows.Count - 1
                If DGV.Rows(i).Cells("商品编号").Value = DGV.Rows(j).Cells("商品编号").Value And _
                    DGV.Rows(i).Cells("颜色").Value = DGV.Rows(j).Cells("颜色").Value And _
                    DGV.Rows(i).Cells("尺码").Value = DGV.Rows(j).Cells("尺码").Value AndAlso _
                    DGV.Rows(i).Cells("商品编号").Value.ToString <> "已合并" Then
                    '合并相同的商品行建议：如果单价不同，就不做合并，否则会把单价情况丢失掉
                    If DGV.Rows(i).Cells("单价").Value = DGV.Rows(j).Cells("单价").Value Then
                        If DGV.Rows(i).Cells("折扣").Value = DGV.Rows(j).Cells("折扣").Value Then
                            DGV.Rows(i).Cells("数量").Value += DGV.Rows(j).Cells("数量").Value
                            DGV.Rows(i).Cells("金额").Value += DGV.Rows(j).Cells("金额").Value
                            DGV.Rows(j).Cells("商品编号").Value = "已合并"
                            cnt += 1
                        End If
                    End If
                End If
            Next
        Next

        ' Rows are removed from the bottom up so that removing a row does not shift the indexes
        ' still to be checked.
        For i = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value = "已合并" Then
                DGV.Rows.RemoveAt(i)
            End If
        Next

        ' Row numbers are rewritten and the temporary save rebuilt only when at least one merge
        ' happened.
        If cnt > 0 Then
            Class_Dgv.OC_Dgv_XH_rewrite()

            Re_Creat_ALL(TempSave_Djbh_Rq, Uc_Gys1.Getmc, cmbck.Text, YwDj_Type.Jh_zsd, TH_Flag, DGV)
        End If


        MessageBox.Show("合并操作完成，共将 " & cnt & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '**************************************************************************************
    '调整折扣
    '**************************************************************************************
    Private Sub 调整折扣ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 调整折扣ToolStripMenuItem.Click
        Chg_Zk()
    End Sub

    ''' <summary>
    ''' Target rows are all rows when "all" is chosen, otherwise the selected rows, otherwise the
    ''' current row. Indexes are gathered bottom-up. New discount modes are replace, add or
    ''' multiply: with discount 0.9 and input 0.5, add gives 1.4 and multiply gives 0.45.
    ''' </summary>
    Private Sub Chg_Zk()
        Using FRM_inputjh As New Frminput_Chg_Zk

        ' The If expression yields 1 or 0, which is converted to Boolean, so the method exits when
        ' the dialog object is missing or disposed.
        If If(FRM_inputjh Is Nothing OrElse FRM_inputjh.IsDisposed, 1, 0) Then Exit Sub

        If FRM_inputjh.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        '**************************************************************
        '下面的方法获取被选择行的行号，可以执行单行或多行的数量变化
        Dim irow_Index() As Integer = {}
        Dim i As Integer = -1
        Dim Flag_IsSelect As Boolean = False

        Dim j As Integer = -1, JE_OLD As Decimal, sl_old As Decimal

        For i = DGV.Rows.Count - 1 To 0 Step -1
            If FRM_inputjh.OptRow_All.Checked = True Then
                j = j + 1
                ReDim Preserve irow_Index(j)
                irow_Index(j) = i
                Flag_IsSelect = True
            ElseIf DGV.Rows(i).Selected = True Then
                j = j + 1
                ReDim Preserve irow_Index(j)
                irow_Index(j) = i
                Flag_IsSelect = True
            End If
        Next

        If Flag_IsSelect = False Then
            If Not DGV.CurrentRow Is Nothing Then
                j = j + 1
                ReDim Preserve irow_Index(j)
                irow_Index(j) = DGV.CurrentRow.Index
                Flag_IsSelect = True
            End If
        End If

        Dim Cur_Row As System.Windows.Forms.DataGridViewRow
        Dim zk As Decimal

        ' With no rows and no current row, the upper bound is −1, so the loop is skipped and the
        ' message reports 0 rows.
        For i = 0 To irow_Index.GetUpperBound(0)
            Cur_Row = DGV.Rows(irow_Index(i))

            sl_old = CDec(Cur_Row.Cells("数量").Value)
            JE_OLD = CDec(Cur_Row.Cells("金额").Value)

            If FRM_inputjh.OptZk_New.Checked = True Then zk = CDec(FRM_inputjh.Txtzk.Text)
            If FRM_inputjh.OptZk_Add.Checked = True Then zk = CDec(FRM_inputjh.Txtzk.Text) + Cur_Row.Cells("折扣").Value
            If FRM_inputjh.OptZk_x.Checked = True Then zk = CDec(FRM_inputjh.Txtzk.Text) * Cur_Row.Cells("折扣").Value

            Cur_Row.Cells("折扣").Value = zk
            ' The amount is rebuilt as quantity × price × discount. The old quantity and amount
            ' are passed to JE_Row_Chg with mode 3 so the receipt totals can be adjusted for this
            ' row.
            Cur_Row.Cells("金额").Value = Cur_Row.Cells("数量").Value * Cur_Row.Cells("单价").Value * Cur_Row.Cells("折扣").Value

            JE_Row_Chg(3, Cur_Row, sl_old, JE_OLD)
        Next

        MessageBox.Show("已对 " & irow_Index.GetUpperBound(0) + 1 & " 行的商品做了折扣修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using
    End Sub
    '**************************************************************************************
    Private Sub 调整数量ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Chg_SL()
    End Sub

    ''' <summary>
    ''' Uses the same row selection as Chg_Zk but for quantity. With quantity 10 and input 3,
    ''' replace gives 3, add gives 13 and multiply gives 30.
    ''' </summary>
    Private Sub Chg_SL()
        Using FRM_inputjh As New Frminput_Chg_SL

        If If(FRM_inputjh Is Nothing OrElse FRM_inputjh.IsDisposed, 1, 0) Then Exit Sub

        If FRM_inputjh.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        '**************************************************************
        '下面的方法获取被选择行的行号，可以执行单行或多行的数量变化
        Dim irow_Index() As Integer = {}
        Dim i As Integer = -1
        Dim Flag_IsSelect As Boolean = False

        Dim j As Integer = -1, Sl_New As Decimal, JE_OLD As Decimal, sl_old As Decimal

        For i = DGV.Rows.Count - 1 To 0 Step -1
            If FRM_inputjh.OptRow_All.Checked = True Then
                j = j + 1
                ReDim Preserve irow_Index(j)
                irow_Index(j) = i
                Flag_IsSelect = True
            ElseIf DGV.Rows(i).Selected = True Then
                j = j + 1
                ReDim Preserve irow_Index(j)
                irow_Index(j) = i
                Flag_IsSelect = True
            End If
        Next

        If Flag_IsSelect = False Then
            If Not DGV.CurrentRow Is Nothing Then
                j = j + 1
                ReDim Preserve irow_Index(j)
                irow_Index(j) = DGV.CurrentRow.Index
                Flag_IsSelect = True
            End If
        End If

        Dim Cur_Row As System.Windows.Forms.DataGridViewRow

        For i = 0 To irow_Index.GetUpperBound(0)
            Cur_Row = DGV.Rows(irow_Index(i))

            sl_old = CDec(Cur_Row.Cells("数量").Value)
            JE_OLD = CDec(Cur_Row.Cells("金额").Value)

            If FRM_inputjh.OptSL_New.Checked = True Then Sl_New = CDec(FRM_inputjh.TxtSL.Text)
            If FRM_inputjh.OptSL_Add.Checked = True Then Sl_New = CDec(FRM_inputjh.TxtSL.Text) + Cur_Row.Cells("数量").Value
            If FRM_inputjh.OptSL_x.Checked = True Then Sl_New = CDec(FRM_inputjh.TxtSL.Text) * Cur_Row.Cells("数量").Value

            ' A result at or above OC_Max_Val stops the whole loop. Rows already handled keep
            ' their new quantity and totals, and no summary message is shown.
            If Sl_New < OC_Max_Val Then
                Cur_Row.Cells("数量").Value = Sl_New
            Else
                MessageBox.Show("第 " & Cur_Row.Index + 1 & " 行的数量过大，修改失败！")
                Exit Sub
            End If

            Cur_Row.Cells("金额").Value = Cur_Row.Cells("数量").Value * Cur_Row.Cells("单价").Value * Cur_Row.Cells("折扣").Value

            JE_Row_Chg(3, Cur_Row, sl_old, JE_OLD)

        Next
        MessageBox.Show("已对 " & irow_Index.GetUpperBound(0) + 1 & " 行的商品做了数量修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using
    End Sub

    ''' <summary>
    ''' Both the rounding box and the paid box trigger this handler, and each time both are
    ''' reformatted with LOA_Str_dj_xsd. Non-numeric text becomes a formatted 0. JE_Row_Chg mode 5,
    ''' called with no row, then recomputes the totals.
    ''' </summary>
    Private Sub txtqlje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqlje.LostFocus, txtyfje.LostFocus
        If IsNumeric(txtqlje.Text) Then
            txtqlje.Text = CDec(txtqlje.Text).ToString(LOA_Str_dj_xsd)
        Else
            txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        End If

        If IsNumeric(txtyfje.Text) Then
            txtyfje.Text = CDec(txtyfje.Text).ToString(LOA_Str_dj_xsd)
        Else
            txtyfje.Text = 0.ToString(LOA_Str_dj_xsd)
        End If

        JE_Row_Chg(5, Nothing, 0, 0)
    End Sub

    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        ' Only the right button opens the product context menu, placed at the mouse position.
        If e.Button = MouseButtons.Right Then
            ContextMenuStrip_sp.Show(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)
        End If
    End Sub


End Class
