' Undoes the voiding of a transfer document. After the user confirms and the negative-stock check
' passes, Dj_CXZF reads every row of the document inside one transaction. For each row it adds the
' quantity back to stock and writes a stock-detail record. It then marks the document valid and
' logs the operation, committing only when every step succeeded. Check_kc fills the shared
' Check_Kcsl arrays from the same rows for that check, and the remaining handlers drive the
' transfer form's menus, duplicate-row merging and product entry. Option Compare Text makes string
' comparisons such as "作废" and "已合并" case-insensitive.
Option Compare Text

Imports System.Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyTempSave

Partial Public Class frmkcdb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after Commit. Every failure path, whether the user says No, the stock
    ''' check fails, a row is already valid, a helper returns False or an exception occurs, returns
    ''' False with no changes kept.
    ''' </summary>
    Public Function Dj_CXZF(ByVal djbh As String) As Boolean

        '功能：单据撤消作废，检查、更新库存

        If MsgBox("您确认要对单据:" & djbh & " 进行撤消作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False

        ' Runs before the transaction opens. "撤消作废" is not "作废", so Check_kc keeps the stored
        ' quantities positive when checking.
        If Not Check_kc(djbh, "撤消作废") Then Return False

        Dim rd As OleDbDataReader = Nothing

        Dim SP As Class_SP = New Class_SP
        Dim Kh As Class_Kh = New Class_Kh

        Dim dtsource As DataTable = New DataTable

        Me.Cursor = Cursors.WaitCursor
        ' Every exit after this point must roll back or commit, which is why each early return
        ' below calls Rollback or jumps to h0.
        CNmain.BeginTransaction()
        Dim i As Integer
        Try
            '查询单据的所有单据行记录:
            SqlStr = New StringBuilder

            SqlStr.Append("select 商品编号,颜色,尺码,客户编号,仓库,调拨数量,作废,日期,成本单价,成本金额,工号 from [调拨单] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")

            CNmain.RunSql(SqlStr.ToString, rd)

            dtsource = New DataTable
            ' Copying the rows into a DataTable lets the reader be closed before the loop runs
            ' further commands on the same connection.
            dtsource.Load(rd)


            If Not IsNothing(rd) Then rd.Close()


            For i = 0 To dtsource.Rows.Count - 1

                ' One row already marked valid aborts the whole document, and the rollback also
                ' undoes stock changes made for earlier rows.
                If dtsource.Rows(i).Item("作废") = YwDj_Zt.YXDJ Then

                    Me.Cursor = Cursors.Default

                    CNmain.Rollback()

                    MsgBox("单据已经是有效状态，不能再次撤消作废！")

                    Return False

                End If

                ' Adds the row's transfer quantity back to that product, colour, size and
                ' warehouse stock; a False result skips the detail record and jumps to h0.
                If Not SP.SPKC_Add(dtsource.Rows(i).Item("商品编号"), dtsource.Rows(i).Item("颜色"), dtsource.Rows(i).Item("尺码"), dtsource.Rows(i).Item("仓库"), OC_DbFiledVal_Ret_DecimalVal(dtsource.Rows(i).Item("调拨数量"))) Then GoTo h0

                ' The same Kcdtb object is reused for every row, so each field assigned here is
                ' overwritten per row before kcdtb_add stores it.
                SP.Kcdtb.djbh = djbh
                SP.Kcdtb.dwbh = dtsource.Rows(i).Item("客户编号")
                SP.Kcdtb.dwmc = Kh.KH_Read_Val(dtsource.Rows(i).Item("客户编号"), "", "客户")
                SP.Kcdtb.rq = dtsource.Rows(i).Item("日期")
                SP.Kcdtb.ywlx = YwDj_Type.Db_zsd
                SP.Kcdtb.ck = dtsource.Rows(i).Item("仓库").ToString
                SP.Kcdtb.spbh = dtsource.Rows(i).Item("商品编号").ToString
                SP.Kcdtb.Ys = dtsource.Rows(i).Item("颜色").ToString
                SP.Kcdtb.Cm = dtsource.Rows(i).Item("尺码").ToString
                SP.Kcdtb.sl = OC_DbFiledVal_Ret_DecimalVal(dtsource.Rows(i).Item("调拨数量"))
                ' The stored cost price and cost amount fill both the price/amount and the cost
                ' fields; the fields fdl and fdje are zeroed.
                SP.Kcdtb.dj = OC_DbFiledVal_Ret_DecimalVal(dtsource.Rows(i).Item("成本单价"))
                SP.Kcdtb.je = OC_DbFiledVal_Ret_DecimalVal(dtsource.Rows(i).Item("成本金额"))
                SP.Kcdtb.cbdj = OC_DbFiledVal_Ret_DecimalVal(dtsource.Rows(i).Item("成本单价"))
                SP.Kcdtb.cbje = OC_DbFiledVal_Ret_DecimalVal(dtsource.Rows(i).Item("成本金额"))
                SP.Kcdtb.gh = dtsource.Rows(i).Item("工号")
                SP.Kcdtb.ywy = "" '调拨不会有业务员（不产生业务关系）
                SP.Kcdtb.fdl = 0
                SP.Kcdtb.fdje = 0
                SP.Kcdtb.StoreName = txtStoreName.Text
                SP.Kcdtb.Jqbh = OC_Curr_jqbh

                If Not SP.kcdtb_add(SP.Kcdtb) Then GoTo h0
            Next i

            '标记为有效的单据
            SqlStr = New StringBuilder
            ' Marks all rows of the document valid in one statement, only after every row's stock
            ' update succeeded.
            SqlStr.Append("update [调拨单] set [作废]='").Append(YwDj_Zt.YXDJ).Append("'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)


            ' Logged inside the same transaction, so a failed history write also discards the
            ' stock changes.
            If Not Dj_Operation_History_Add(YwDj_Type.Db_zsd, djbh, "撤消作废", "") Then GoTo h0


            CNmain.Commit()

            MsgBox("撤消作废操作成功！")

            Return True
        Catch ex As Exception

            CNmain.Rollback()

            MsgBox("单据撤消作废操作失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)

            Return False

        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(rd) Then rd.Close()
        End Try

' Reached by GoTo from inside the Try, after Finally has already reset the cursor and closed the
' reader. It rolls back without showing a message of its own.
h0:
        CNmain.Rollback()
        If Not IsNothing(rd) Then rd.Close()
        Me.Cursor = Cursors.Default
        Return False

    End Function

    ''' <summary>
    ''' Returns False when the document has no rows, on any exception, or when SPKC_Check_FKC
    ''' rejects the quantities. It returns True only when the check passes.
    ''' </summary>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        '检查库存的可行性

        Dim rd As OleDbDataReader = Nothing

        Dim ck As String = ""

        Dim i As Integer = 0

        Try

            SqlStr = New StringBuilder

            SqlStr.Append("select 调拨方向,商品编号,颜色,尺码,仓库,调拨数量,作废  from [调拨单] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")

            CNmain.RunSql(SqlStr.ToString, rd)

            ' Stops before the shared arrays are touched, so an unknown document number leaves
            ' them as they were.
            If Not rd.HasRows Then
                MsgBox("单据不存在！")
                Return False
            End If


            ' Resetting to one element clears data from a previous check. Each row then grows the
            ' arrays to index i; three rows give indices 0 to 2 and i = 3.
            ReDim Check_Kcsl_SPBH(0)
            ReDim Check_Kcsl_Ys(0)
            ReDim Check_Kcsl_Cm(0)
            ReDim Check_Kcsl_SL(0)

            i = 0

            Do While rd.Read

                ' Overwritten per row, so only the last row's warehouse is passed to the stock
                ' check.
                ck = rd.Item("仓库")

                ReDim Preserve Check_Kcsl_SPBH(i)
                ReDim Preserve Check_Kcsl_Ys(i)
                ReDim Preserve Check_Kcsl_Cm(i)
                ReDim Preserve Check_Kcsl_SL(i)

                Check_Kcsl_SPBH(i) = rd.Item("商品编号")
                Check_Kcsl_Ys(i) = rd.Item("颜色")
                Check_Kcsl_Cm(i) = rd.Item("尺码")
                Check_Kcsl_SL(i) = rd.Item("调拨数量")

                i = i + 1

            Loop

            ' Voiding removes stock, so quantities are negated; a stored 5 is checked as -5.
            If Work_Type = "作废" Then '数量负向
                For j As Integer = 0 To i - 1
                    Check_Kcsl_SL(j) = Check_Kcsl_SL(j) * -1
                Next
            End If


            Dim SP As New Class_SP

            If Not SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, ck) Then Return False


            Return True

        Catch ex As Exception

            MsgBox("单据检测负库存失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False

        Finally
            If Not IsNothing(rd) Then rd.Close()
        End Try

    End Function

    Private Sub BtnLook_Click(sender As Object, e As EventArgs) Handles BtnLook.Click
        ContextMenuStrip_Look.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看本单的操作记录ToolStripMenuItem.Click
        ' Chooses the document type for the history lookup by whether the save button is both
        ' enabled and visible.
        Look_Dj_Operation_History(IIf(BtnSave.Enabled And BtnSave.Visible, YwDj_Type.Db_ydd, YwDj_Type.Db_zsd), Txtdjbh.Text)
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        Show_Help("仓库管理")
    End Sub

    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        ContextMenuStrip_tool.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Combines grid rows with the same product code, colour and size into the first such row and
    ''' removes the others.
    ''' </summary>
    Private Sub 相同商品进行合并ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        '遍历表格的所有行
        '将相同的商品编号，颜色，尺码的记录集中到第一行，删除相同的其他行
        Dim Count As Integer = 0
        Dim k As Integer
        ' Stops at the second-to-last row because the last row has no later row to compare
        ' against.
        For k = 0 To DGV.Rows.Count - 2
            For n = k + 1 To DGV.Rows.Count - 1
                If DGV.Rows(k).Cells("商品编号").Value = DGV.Rows(n).Cells("商品编号").Value And DGV.Rows(k).Cells("颜色").Value = DGV.Rows(n).Cells("颜色").Value And DGV.Rows(k).Cells("尺码").Value = DGV.Rows(n).Cells("尺码").Value Then
                    ' Rows already absorbed carry the marker text, so two marked rows would match
                    ' each other and must be skipped. With rows A, B, A, row 0 takes row 2's
                    ' quantity and amount, and row 2 is then skipped.
                    If DGV.Rows(k).Cells("商品编号").Value.ToString = "已合并" Then '第一行已经合并过了，判断下一行:
                        Continue For
                    End If
                    DGV.Rows(k).Cells("调拨数量").Value += DGV.Rows(n).Cells("调拨数量").Value
                    DGV.Rows(k).Cells("调拨金额").Value += DGV.Rows(n).Cells("调拨金额").Value
                    DGV.Rows(n).Cells("商品编号").Value = "已合并" '这里借用商品编号来进行标记已经合并的行，下面的过程将删除该标记的行
                    Count += 1
                End If
            Next
        Next

        ' Deleting from the bottom up keeps the indices of rows not yet visited unchanged.
        For i = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value = "已合并" Then DGV.Rows.RemoveAt(i)
        Next
        ' Renumbers the grid and rebuilds the temporary save only when at least one row was
        ' merged.
        If Count > 0 Then
            Class_Dgv.OC_Dgv_XH_rewrite()
            Re_Creat_ALL(TempSave_Djbh_Rq, "", cmbck.Text, YwDj_Type.Db_zsd, False, DGV)
        End If
        MessageBox.Show("合并操作完成，共将 " & Count & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub CmbDrDc_KeyDown(sender As Object, e As KeyEventArgs) Handles DTPrq.KeyDown, cmbck.KeyDown, CmbDrDc.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Enter moves focus forward; from the date picker it jumps straight to the product code
        ' box when that box is shown.
        Me.SelectNextControl(sender, True, True, True, True)
        If sender.name = DTPrq.Name Then
            If TxtSpbh.Visible Then TxtSpbh.Focus()
        End If
    End Sub

    Private Sub CmbDrDc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbDrDc.SelectedIndexChanged
        ' Only "调出" turns the panel red; "调入" and an empty direction both use silver.
        Select Case CmbDrDc.Text
            Case "调出"
                Pan_btn.BackColor = Color.Red
                lbreadme.Text = "调货给客户，库存减少"

            Case "调入"
                Pan_btn.BackColor = Color.Silver
                lbreadme.Text = "向客户调货，库存增加"
            Case "" '仓库之间调拨
                Pan_btn.BackColor = Color.Silver
                lbreadme.Text = "调拨单不会与客户发生往来款，" & vbCrLf & "只进行统计商品的调拨数量"
        End Select
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
    End Sub
    Private Sub 复制商品编号ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看商品ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 复制商品名称ToolStripMenuItem.Click
        ' Stays empty if the sender matches none of the four menu items, and is passed to
        ' DGV_Mouse_Right as-is.
        Dim v = ""
        Dim Name As String = CType(sender, ToolStripMenuItem).Name
        Select Case Name
            Case 查看商品ToolStripMenuItem.Name
                v = "查看商品"
            Case 复制商品编号ToolStripMenuItem.Name
                v = "复制商品编号"
            Case 复制商品名称ToolStripMenuItem.Name
                v = "复制商品名称"
            Case 复制条形码ToolStripMenuItem.Name
                v = "复制条形码"
        End Select

        DGV_Mouse_Right(DGV, v)
    End Sub


    Private Sub 查看上一张单据ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看上一张单据ToolStripMenuItem.Click
        Look_dj_UpORDown(YwDj_Type.Db_zsd, Txtdjbh.Text, "up")
    End Sub

    Private Sub 查看下一张单据ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看下一张单据ToolStripMenuItem.Click
        Look_dj_UpORDown(YwDj_Type.Db_zsd, Txtdjbh.Text, "down")
    End Sub

    Private Sub btnFind_dj_Click(sender As Object, e As EventArgs) Handles btnFind_dj.Click
        Dim frmO = New frmkcdb_find
        If frmO Is Nothing OrElse frmO.IsDisposed Then
            Exit Sub
        End If

        ' Shown non-modally, so the transfer form stays usable while the search form is open.
        frmO.Show()

    End Sub
    Private Sub TxtSpbh_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSpbh.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Enter with a code does a "like" search for products. The direction picks "减少" for "调出"
        ' and "增加" otherwise, and each selected result is added as a grid row.
        If TxtSpbh.Text = "" Then
            '如果是空回车，就跳出
            Exit Sub
        End If
        '商品名称：
        Dim v() = Spbh_TxtKeyDown(YwDj_Type.Db_zsd, "", "表格", "多选", IIf(CmbDrDc.Text = "调出", "减少", "增加"), "like", TxtSpbh.Text, cmbck.Text, False, False, True, True, False)

        If Not IsNothing(v) Then
            For i = 0 To v.GetUpperBound(0)
                Add_row(v(i), False)
            Next
        End If
        ' Clearing and refocusing lets the next code be typed immediately.
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub


    Private Sub BtnSelect_spbh_Click(sender As Object, e As EventArgs) Handles BtnSelect_spbh.Click
        ' Same multi-select and row-adding flow as pressing Enter in the code box, but opened from
        ' the button and without the "like" argument.
        Dim v() = Spbh_BtnSelect(YwDj_Type.Db_zsd, "", "表格", "多选", IIf(CmbDrDc.Text = "调出", "减少", "增加"), TxtSpbh.Text, cmbck.Text, False, False, True, True, False)
        If Not IsNothing(v) Then
            For i = 0 To v.GetUpperBound(0)
                Add_row(v(i), False)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub


End Class
