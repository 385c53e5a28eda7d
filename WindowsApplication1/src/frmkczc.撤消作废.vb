' Reverses the voiding of a stock-transfer document and provides this form's menu, navigation,
' row-merge and product-entry handlers. The reversal loads every line of the document into a table
' and then opens one transaction. For each line it takes stock out of the source warehouse and
' adds it to the destination, and writes a matching ledger entry for each side. It then marks the
' whole document valid and records the operation in the history, committing only when every step
' succeeds. With Option Compare Text, string comparisons here, such as the "已合并" marker checks,
' ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyTempSave

Partial Public Class frmkczc
    Inherits System.Windows.Forms.Form

#Region "单据撤消作废"
    '撤消作废逻辑不同于过去的删除逻辑,过去的删除逻辑是真正意义的删除
    ',包括库存记录及删除和单据记录的删除
    '现在的作废是逻辑删除,只改变库存和单据的作废状态,并不真正删除,
    '默认单据为有效状态
    Public Function Dj_CXZF(ByVal djbh As String) As Boolean
        '转仓单有转入仓　和　转出仓库，所以要对应两个仓库进行库存加减操作
        If MsgBox("您确认要对单据:" & djbh & " 进行撤消作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False

        ' Declared outside Try so that Finally and the Error_Insert block can both close it.
        Dim reader As OleDbDataReader = Nothing
        Dim cls_SP As Class_SP = New Class_SP
        Dim dt As DataTable = New DataTable
        Me.Cursor = Cursors.WaitCursor
        SqlStr = New Text.StringBuilder

        SqlStr.Append("select 商品编号,颜色,尺码,转出仓库,转入仓库,数量,作废,日期, 成本单价, 成本金额,工号 from [转仓单] ")

        ' Single quotes in the document number are doubled so the value stays inside the SQL
        ' literal.
        SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
        CNmain.RunSql(SqlStr.ToString, reader)
        ' The rows are copied into dt, so the reader can be closed before the transaction starts.
        dt.Load(reader)
        If Not IsNothing(reader) Then reader.Close()

        ' One transaction covers the stock changes, ledger rows, status update and history entry,
        ' so a failure at any step undoes them all.
        CNmain.BeginTransaction()
        Try

            For I As Integer = 0 To dt.Rows.Count - 1
                ' A line that is already valid rolls back the stock changes that earlier lines in
                ' this loop have already made, so the document is left untouched.
                If dt.Rows(I)("作废") = YwDj_Zt.YXDJ Then
                    CNmain.Rollback()
                    Me.Cursor = Cursors.Default
                    MsgBox("单据已经是有效状态，不能再次撤消作废！")
                    Return False
                End If
                ' Re-applies the transfer. For example, a 数量 of 5 gives -5 in 转出仓库 and +5 in 转入仓库.
                If cls_SP.SPKC_Add(dt.Rows(I)("商品编号"), dt.Rows(I)("颜色"), dt.Rows(I)("尺码"), dt.Rows(I)("转出仓库"), -1 * OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("数量"))) = False Then GoTo Error_Insert
                If cls_SP.SPKC_Add(dt.Rows(I)("商品编号"), dt.Rows(I)("颜色"), dt.Rows(I)("尺码"), dt.Rows(I)("转入仓库"), OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("数量"))) = False Then GoTo Error_Insert

                ' The shared Kcdtb record is reused for every entry, so each field is reassigned
                ' before each kcdtb_add. This stops values from the previous entry carrying over.
                cls_SP.Kcdtb.djbh = djbh
                cls_SP.Kcdtb.dwbh = ""
                cls_SP.Kcdtb.dwmc = ""
                cls_SP.Kcdtb.rq = dt.Rows(I)("日期")
                cls_SP.Kcdtb.ywlx = YwDj_Type.Zc_zsd
                cls_SP.Kcdtb.ck = dt.Rows(I)("转出仓库").ToString
                cls_SP.Kcdtb.spbh = dt.Rows(I)("商品编号").ToString
                cls_SP.Kcdtb.Ys = dt.Rows(I)("颜色").ToString
                cls_SP.Kcdtb.Cm = dt.Rows(I)("尺码").ToString
                ' The outgoing entry negates the quantity and both amounts but keeps the unit
                ' prices positive. For example, 数量 5 and 成本金额 50 give sl -5, je -50 and cbje -50.
                cls_SP.Kcdtb.sl = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("数量")) * -1
                cls_SP.Kcdtb.dj = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("成本单价"))
                cls_SP.Kcdtb.je = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("成本金额")) * -1
                cls_SP.Kcdtb.cbdj = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("成本单价"))
                cls_SP.Kcdtb.cbje = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("成本金额")) * -1
                cls_SP.Kcdtb.gh = dt.Rows(I)("工号")
                cls_SP.Kcdtb.ywy = ""
                cls_SP.Kcdtb.fdl = 0
                cls_SP.Kcdtb.fdje = 0
                cls_SP.Kcdtb.StoreName = txtStoreName.Text
                cls_SP.Kcdtb.Jqbh = OC_Curr_jqbh
                If cls_SP.kcdtb_add(cls_SP.Kcdtb) = False Then GoTo Error_Insert

                ' The incoming entry mirrors the outgoing one for 转入仓库, with positive quantity and
                ' amounts.
                cls_SP.Kcdtb.djbh = djbh
                cls_SP.Kcdtb.dwbh = ""
                cls_SP.Kcdtb.dwmc = ""
                cls_SP.Kcdtb.rq = dt.Rows(I)("日期")
                cls_SP.Kcdtb.ywlx = YwDj_Type.Zc_zsd
                cls_SP.Kcdtb.ck = dt.Rows(I)("转入仓库").ToString
                cls_SP.Kcdtb.spbh = dt.Rows(I)("商品编号").ToString
                cls_SP.Kcdtb.Ys = dt.Rows(I)("颜色").ToString
                cls_SP.Kcdtb.Cm = dt.Rows(I)("尺码").ToString
                cls_SP.Kcdtb.sl = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("数量"))
                cls_SP.Kcdtb.dj = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("成本单价"))
                cls_SP.Kcdtb.je = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("成本金额"))
                cls_SP.Kcdtb.cbdj = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("成本单价"))
                cls_SP.Kcdtb.cbje = OC_DbFiledVal_Ret_DecimalVal(dt.Rows(I)("成本金额"))
                cls_SP.Kcdtb.gh = dt.Rows(I)("工号")
                cls_SP.Kcdtb.ywy = ""
                cls_SP.Kcdtb.fdl = 0
                cls_SP.Kcdtb.fdje = 0
                cls_SP.Kcdtb.StoreName = txtStoreName.Text
                cls_SP.Kcdtb.Jqbh = OC_Curr_jqbh
                If cls_SP.kcdtb_add(cls_SP.Kcdtb) = False Then GoTo Error_Insert

            Next

            SqlStr = New Text.StringBuilder
            ' After the loop, one update sets the valid status on all lines of the document at
            ' once.
            SqlStr.Append("update [转仓单] set [作废]='").Append(YwDj_Zt.YXDJ).Append("'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.runsql(SqlStr.ToString)

            ' The operation is logged under the stock-transfer type. A False result here also
            ' rolls everything back.
            If Dj_Operation_History_Add(YwDj_Type.Zc_zsd, djbh, "撤消作废", "") = False Then GoTo Error_Insert

            CNmain.Commit()
            MsgBox("撤消作废操作成功！")
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据撤消作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(reader) Then reader.Close()
        End Try
' Reached only by GoTo from inside the Try, once a stock, ledger or history helper has returned
' False. Finally has already run, and this block rolls back the open transaction.
Error_Insert:
        CNmain.Rollback()
        If Not IsNothing(reader) Then reader.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function
#End Region

    Private Sub BtnLook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook.Click
        ContextMenuStrip_Look.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看本单的操作记录ToolStripMenuItem.Click
        ' While Save is both enabled and visible, the history is looked up under Zc_ydd; otherwise
        ' it uses Zc_zsd.
        Look_Dj_Operation_History(IIf(BtnSave.Enabled And BtnSave.Visible, YwDj_Type.Zc_ydd, YwDj_Type.Zc_zsd), Txtdjbh.Text)
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Show_Help("仓库管理")
    End Sub

    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        ContextMenuStrip_tool.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 相同商品进行合并ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        ' Each row is compared with every later row. A later row with the same product, color and
        ' size adds its quantity and amount to the earlier row, and its product code is set to the
        ' marker "已合并". Rows already marked are never used as a target. For example, two rows of
        ' one item with quantities 2 and 3 become a single row with 5.
        Dim i%, j%, cc%

        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        cc = 0
        For I = 0 To DGV.Rows.Count - 2

            For j = I + 1 To DGV.Rows.Count - 1
                If DGV.Rows(I).Cells("商品编号").Value = DGV.Rows(j).Cells("商品编号").Value And _
                   DGV.Rows(I).Cells("颜色").Value = DGV.Rows(j).Cells("颜色").Value And _
                   DGV.Rows(I).Cells("尺码").Value = DGV.Rows(j).Cells("尺码").Value AndAlso _
                   DGV.Rows(I).Cells("商品编号").Value.ToString <> "已合并" Then

                    DGV.Rows(I).Cells("数量").Value += DGV.Rows(j).Cells("数量").Value
                    DGV.Rows(I).Cells("金额").Value += DGV.Rows(j).Cells("金额").Value
                    DGV.Rows(j).Cells("商品编号").Value = "已合并"
                    cc += 1
                End If
            Next
        Next

        ' Removes rows from the end backwards, so each RemoveAt does not shift the rows still to
        ' be checked.
        For i = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value = "已合并" Then
                Me.DGV.Rows.RemoveAt(i)
            End If
        Next

        ' Row numbers and the temporary save are rebuilt only when at least one row was merged
        ' away.
        If cc > 0 Then
            Class_Dgv.OC_Dgv_XH_rewrite()
            Call Re_Creat_ALL(TempSave_Djbh_Rq, "", cmbckout.Text, YwDj_Type.Zc_zsd, False, DGV)
        End If

        ' cc counts the rows that were absorbed into others, not the groups that were formed.
        MessageBox.Show("合并操作完成，共将 " & cc & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 复制商品编号ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看商品ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 复制商品名称ToolStripMenuItem.Click
        Dim flg$ = ""
        ' Maps the clicked menu item to an action name for DGV_Mouse_Right. All four handled items
        ' have a case here.
        Select Case DirectCast(sender, ToolStripMenuItem).Name
            Case 查看商品ToolStripMenuItem.Name
                flg = "查看商品"
            Case 复制商品编号ToolStripMenuItem.Name
                flg = "复制商品编号"
            Case 复制商品名称ToolStripMenuItem.Name
                flg = "复制商品名称"
            Case 复制条形码ToolStripMenuItem.Name
                flg = "复制条形码"
        End Select

        DGV_Mouse_Right(DGV, flg)
    End Sub

    Private Sub 查看上一张单据ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看上一张单据ToolStripMenuItem.Click
        ' The up/down direction string chooses the previous or next stock-transfer document
        ' relative to the one shown.
        Look_dj_UpORDown(YwDj_Type.Zc_zsd, Txtdjbh.Text, "up")
    End Sub

    Private Sub 查看下一张单据ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看下一张单据ToolStripMenuItem.Click
        Look_dj_UpORDown(YwDj_Type.Zc_zsd, Txtdjbh.Text, "down")
    End Sub

    Private Sub btnFind_dj_Click(sender As Object, e As EventArgs) Handles btnFind_dj.Click
        Dim Form As frmkczc_find
        ' Each click creates a new find window, which is shown without blocking this form.
        Form = New frmkczc_find

        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then
            Form.Show()
            Exit Sub
        End If
    End Sub

#Region "商品选择相关代码"

    Private Sub TxtSpbh_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSpbh.KeyDown
        ' A lookup runs only when Enter is pressed with non-empty text.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TxtSpbh.Text = "" Then
            Exit Sub
        End If

        ' The lookup uses the outgoing warehouse in cmbckout. Each item it returns is added as a
        ' grid row, and a Nothing result adds none.
        Dim RetValdetail() As _Ret_Input_Val = Spbh_TxtKeyDown(YwDj_Type.Zc_zsd, "", "表格", "多选", "增加", "like", TxtSpbh.Text, cmbckout.Text, False, False, True, True, False)

        If Not IsNothing(RetValdetail) Then
            For i = 0 To RetValdetail.GetUpperBound(0)
                Add_row(RetValdetail(i), False)
            Next
        End If

        ' Clearing the box and refocusing it readies it for the next product code.
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub

    Private Sub BtnSelect_spbh_Click(sender As Object, e As EventArgs) Handles BtnSelect_spbh.Click
        ' Same flow as the Enter-key lookup, but started from the select button with the current
        ' text as the filter.
        Dim RetValdetail() As _Ret_Input_Val = Spbh_BtnSelect(YwDj_Type.Zc_zsd, "", "表格", "多选", "增加", TxtSpbh.Text, cmbckout.Text, False, False, True, True, False)

        If Not IsNothing(RetValdetail) Then
            For i = 0 To RetValdetail.GetUpperBound(0)
                Add_row(RetValdetail(i), False)
            Next
        End If

        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub

#End Region
End Class
