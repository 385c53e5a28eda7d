' Bulk discount and quantity edits, totals formatting, a profit summary, product context actions,
' a per-product sales-history side grid, bill navigation and product entry for the item grid DGV.
' Chg_Zk and Chg_SL each follow the same path: a modal dialog is shown, target row indexes are
' gathered, each row is rewritten, and JE_Row_Chg receives the row with its pre-edit quantity and
' amount. Dgvxsjr_Load keeps a static last-loaded product code so repeated clicks on the same
' product skip the query. Option Compare Text makes every string comparison here case-insensitive,
' including the cached code check and the menu Name switch.
Option Compare Text

Imports NPOI.SS.UserModel
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.Mdl_数据库相关
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyTempSave

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

#Region "改变折扣(发生单据变化时 Update_Dj_Yw_State())"
    ''' <summary>
    ''' Only acts when the dialog returns OK. Each target row's discount is set by the chosen mode:
    ''' replace, add or multiply. With an old discount of 0.9 and input 0.5, add gives 1.4 and
    ''' multiply gives 0.45. Amount is then quantity × unit price × discount, so 2 × 10 × 0.45 = 9.
    ''' </summary>
    Private Sub Chg_Zk()
        Dim O_zk As Decimal

        Dim i As Integer, j As Integer, Index As Integer()
        Dim Add_Row As Boolean
        Dim T_Sl As Decimal
        Dim T_Je As Decimal
        Dim DR As DataGridViewRow

        Dim Frm_input As New Frminput_Chg_Zk
        If Frm_input Is Nothing OrElse Frm_input.IsDisposed Then
            Exit Sub
        End If


        If Frm_input.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim IndexCount As Integer = -1
            ReDim Index(-1)
            Add_Row = False
            Dim Qty As Decimal : Qty = 0
            Dim Amt As Decimal : Amt = 0


            ' Indexes are collected from the last row to the first. With the all-rows option every
            ' row is taken, otherwise only selected rows.
            For i = DGV.Rows.Count - 1 To 0 Step -1
                If Frm_input.OptRow_All.Checked Then
                    IndexCount += 1
                    ReDim Preserve Index(IndexCount)
                    Index(IndexCount) = i
                    Add_Row = True
                ElseIf DGV.Rows(i).Selected Then
                    IndexCount += 1
                    ReDim Preserve Index(IndexCount)
                    Index(IndexCount) = i
                    Add_Row = True
                End If
            Next

            ' If nothing was selected, the current row is used instead. With no current row Index
            ' stays empty, GetUpperBound is -1, the loop runs zero times and the message reports 0
            ' rows.
            If Not Add_Row Then
                If DGV.CurrentRow Is Nothing Then

                Else
                    IndexCount += 1
                    ReDim Preserve Index(IndexCount)
                    Index(IndexCount) = DGV.CurrentRow.Index
                    Add_Row = True
                End If

            End If
            For j = 0 To Index.GetUpperBound(0)

                DR = DGV.Rows(Index(j))

                ' The quantity and amount are read before any change, so JE_Row_Chg gets the
                ' pre-edit values together with mode 3 after the cells are rewritten.
                Qty = DR.Cells("数量").Value
                Amt = DR.Cells("金额").Value


                If Frm_input.OptZk_New.Checked Then
                    O_zk = CDec(Frm_input.Txtzk.Text)
                End If

                If Frm_input.OptZk_Add.Checked Then
                    O_zk = CDec(CDec(Frm_input.Txtzk.Text) + DR.Cells("折扣").Value)
                End If

                If Frm_input.OptZk_x.Checked Then
                    O_zk = CDec(CDec(Frm_input.Txtzk.Text) * DR.Cells("折扣").Value)
                End If

                DR.Cells("折扣").Value = O_zk

                ' Amount is rebuilt from the cells, so it reflects the discount just written.
                DR.Cells("金额").Value = DR.Cells("数量").Value * DR.Cells("单价").Value * DR.Cells("折扣").Value

                JE_Row_Chg(3, DR, Qty, Amt)
            Next

            ' Runs once after every target row is updated, with -1 as its argument; the quantity
            ' path below does not call it.
            Check_DjLowCbj_Color(-1)
            MessageBox.Show("已对 " & Index.GetUpperBound(0) + 1 & " 行的商品做了折扣修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Frm_input.Dispose()

    End Sub
    Private Sub 调整数量ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Chg_SL()
    End Sub
    ''' <summary>
    ''' Same row-gathering and replace/add/multiply logic as Chg_Zk, applied to 数量 instead of 折扣.
    ''' With an old quantity of 4 and input 3, add gives 7 and multiply gives 12. Each new quantity
    ''' must stay below OC_Max_Val.
    ''' </summary>
    Private Sub Chg_SL()
        Dim O_SL As Decimal

        Dim i As Integer, j As Integer, Index As Integer()
        Dim Add_Row As Boolean
        Dim T_Sl As Decimal
        Dim T_Je As Decimal
        Dim DR As DataGridViewRow

        Dim Frm_input As New Frminput_Chg_SL
        If Frm_input Is Nothing OrElse Frm_input.IsDisposed Then
            Exit Sub
        End If

        If Frm_input.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim IndexCount As Integer = -1
            ReDim Index(-1)
            Add_Row = False
            Dim Qty As Decimal : Qty = 0
            Dim Amt As Decimal : Amt = 0


            For i = DGV.Rows.Count - 1 To 0 Step -1
                If Frm_input.OptRow_All.Checked Then
                    IndexCount += 1
                    ReDim Preserve Index(IndexCount)
                    Index(IndexCount) = i
                    Add_Row = True
                ElseIf DGV.Rows(i).Selected Then
                    IndexCount += 1
                    ReDim Preserve Index(IndexCount)
                    Index(IndexCount) = i
                    Add_Row = True
                End If
            Next

            If Not Add_Row Then
                If DGV.CurrentRow Is Nothing Then

                Else
                    IndexCount += 1
                    ReDim Preserve Index(IndexCount)
                    Index(IndexCount) = DGV.CurrentRow.Index
                    Add_Row = True
                End If

            End If
            For j = 0 To Index.GetUpperBound(0)
                DR = DGV.Rows(Index(j))
                '原数量
                Qty = DR.Cells("数量").Value
                '原金额
                Amt = DR.Cells("金额").Value

                If Frm_input.OptSL_New.Checked Then
                    O_SL = CDec(Frm_input.TxtSL.Text)
                End If
                If Frm_input.OptSL_Add.Checked Then
                    O_SL = CDec(CDec(Frm_input.TxtSL.Text) + DR.Cells("数量").Value)
                End If
                If Frm_input.OptSL_x.Checked Then
                    O_SL = CDec(CDec(Frm_input.TxtSL.Text) * DR.Cells("数量").Value)
                End If
                '---------------------------------------------------
                If O_SL < OC_Max_Val Then
                    DR.Cells("数量").Value = O_SL
                Else
                    ' Aborts at the first row whose new quantity reaches OC_Max_Val. Rows already
                    ' processed, which are the higher-numbered ones since Index runs bottom-up,
                    ' keep their new values. The completion message is skipped.
                    MessageBox.Show("第 " & (DR.Index + 1).ToString & " 行的数量过大，修改失败！")
                    Frm_input.Dispose()
                    Exit Sub
                End If
                ' Recomputed from the stored quantity, keeping the existing price and discount.
                DR.Cells("金额").Value = DR.Cells("数量").Value * DR.Cells("单价").Value * DR.Cells("折扣").Value
                JE_Row_Chg(3, DR, Qty, Amt)
            Next

            MessageBox.Show("已对 " & Index.GetUpperBound(0) + 1 & " 行的商品做了数量修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Frm_input.Dispose()

    End Sub
#End Region

#Region "单据数值操作"
    ''' <summary>
    ''' Shared by both total boxes, so leaving either one reformats both. Non-numeric text becomes 0
    ''' in the LOA_Str_dj_xsd format. JE_Row_Chg is then called with mode 5 and no row.
    ''' </summary>
    Private Sub txtqlje_LostFocus(sender As Object, e As EventArgs) Handles txtqlje.LostFocus, txtysje.LostFocus
        If IsNumeric(txtqlje.Text) Then txtqlje.Text = CDec(txtqlje.Text).ToString(LOA_Str_dj_xsd) Else txtqlje.Text = 0.ToString(LOA_Str_dj_xsd)
        If IsNumeric(txtysje.Text) Then txtysje.Text = CDec(txtysje.Text).ToString(LOA_Str_dj_xsd) Else txtysje.Text = 0.ToString(LOA_Str_dj_xsd)

        JE_Row_Chg(5, Nothing, 0, 0)

    End Sub
    ''' <summary>
    ''' Requires the 查看进货价 permission. Profit is the bill total minus the sum of quantity × cost
    ''' price over all rows. A total of 100 with cost 80 gives 20, which is held in the variable
    ''' Qty. Cmp_Mll receives the total and the profit, and its result × 100 is shown as a
    ''' percentage. If txthjje is not numeric, the total stays 0.
    ''' </summary>
    Private Sub 查看单据利润ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看单据利润ToolStripMenuItem.Click
        If OC_Check_Ygqx("查看进货价", True, "") = False Then Exit Sub


        Dim Ys_Je As Decimal
        Dim Ys_Cb As Decimal

        If IsNumeric(txthjje.Text) Then Ys_Je = CDec(txthjje.Text)
        Ys_Cb = 0
        Dim i As Integer
        For i = 0 To DGV.Rows.Count - 1
            Ys_Cb += DGV.Rows(i).Cells("数量").Value * DGV.Rows(i).Cells("成本单价").Value
        Next

        Dim Qty As Decimal = Ys_Je - Ys_Cb

        Dim R_Lyl As Decimal
        R_Lyl = Cmp_Mll(Ys_Je, Qty)

        Dim Str As String

        Str = "单据统计:"
        Str &= vbNewLine & "合计金额:" & Ys_Je.ToString(LOA_Str_dj_xsd)
        Str &= vbNewLine & "合计成本:" & Ys_Cb.ToString(LOA_Str_dj_xsd)
        Str &= vbNewLine & "合计利润:" & Qty.ToString(LOA_Str_dj_xsd)
        Str &= vbNewLine & "利 润 率:" & (R_Lyl * 100).ToString(LOA_Str_dj_xsd) & "%"
        MessageBox.Show(Str, "利润", MessageBoxButtons.OK)
    End Sub
    ''' <summary>
    ''' MousePosition is in screen coordinates, so the menu opens at the cursor wherever the
    ''' right-click lands on the grid.
    ''' </summary>
    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = MouseButtons.Right Then
            ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub
    ''' <summary>
    ''' Four menu items share this handler. The clicked item's Name selects the action string handed
    ''' to DGV_Mouse_Right.
    ''' </summary>
    Private Sub 复制商品编号ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看商品ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 复制商品名称ToolStripMenuItem.Click
        Dim Optstr As String = ""
        Select Case CType(sender, ToolStripMenuItem).Name
            Case 查看商品ToolStripMenuItem.Name
                Optstr = "查看商品"

            Case 复制商品编号ToolStripMenuItem.Name
                Optstr = "复制商品编号"

            Case 复制商品名称ToolStripMenuItem.Name
                Optstr = "复制商品名称"


            Case 复制条形码ToolStripMenuItem.Name
                Optstr = "复制条形码"

        End Select
        Mdl_公共子程序.DGV_Mouse_Right(DGV, Optstr)
    End Sub
#End Region

#Region "查看销售记录"
    ''' <summary>
    ''' The static Last_Spbh persists across calls and suppresses reloading for the same code. It is
    ''' reset to empty when the code is blank or the display box is unchecked, so the next call
    ''' queries again. It is only set after a successful load, so a failed load is retried on the
    ''' next click.
    ''' </summary>
    Private Sub Dgvxsjr_Load(ByVal spbh As String)

        Static Last_Spbh As String = ""
        If Last_Spbh = spbh Then Exit Sub

        If spbh = "" Then
            dgvxsjr.DataSource = Nothing
            Last_Spbh = ""
            Exit Sub
        End If

        If chkdisp_xsjr.Checked = False Then dgvxsjr.DataSource = Nothing : Last_Spbh = "" : Exit Sub


        Dim RdSql As OleDb.OleDbDataReader = Nothing

        SqlStr = New System.Text.StringBuilder
        Try
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select kh.[客户],[单价] as [销售价],[数量] as [销售数],[日期] as [最后发生日期]")
            SqlStr.Append(" from [wj批发单价] dj left join [客户信息] kh on dj.客户编号=kh.客户编号")
            ' Single quotes in the code are doubled before being embedded in the SQL literal.
            SqlStr.Append(" where [商品编号]='").Append(spbh.Replace("'", "''")).Append("'")
            SqlStr.Append(" order by dj.[客户编号]")

            CNmain.RunSql(SqlStr.ToString, RdSql)

            ' The reader is turned into a table with a totals row: 客户 is given as the text column
            ' and 销售数 as the summed column. The result is then bound to dgvxsjr.
            Dim C_new As New Class_SQLRD_DT_DGV
            Dim Sumcols As String = "客户"
            Dim hj As String() = {"销售数"}
            Dim DataT As New DataTable
            With C_new
                .T_Dt = New DataTable
                .T_SQLreader = RdSql
                .T_Dgv = dgvxsjr
                .T_Sumcol_Text = Sumcols
                .T_Sumcol_hjcols = hj
                .T_Add_NO = False
                .T_RowHeadersVisible = False
                .T_table_Name = ""
                .OC_SQLreader_fill_DT()
                .OC_DT_Add_SumRow(Nothing, Nothing, "", "")
                .OC_Dt_To_Dgv()
            End With
            dgvxsjr.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            Last_Spbh = spbh

        Catch ex As Exception
            MsgBox("显示价格信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)

            Exit Sub
        Finally
            ' Runs on success and on failure, so the reader is always closed and the cursor
            ' restored.
            If IsNothing(RdSql) = False Then RdSql.Close()
            Me.Cursor = Cursors.Default

        End Try
    End Sub
    Private Sub DGV_Click(sender As Object, e As EventArgs) Handles DGV.Click
        If DGV.CurrentRow Is Nothing Then Exit Sub
        ' The cell value goes through OC_DbFiledVal_Ret_StrVal before being used as the product
        ' code.
        Dgvxsjr_Load(OC_DbFiledVal_Ret_StrVal(DGV.CurrentRow.Cells("商品编号").Value.ToString))
    End Sub
    Private Sub chkdisp_xsjr_CheckedChanged(sender As Object, e As EventArgs) Handles chkdisp_xsjr.CheckedChanged
        ' Only shows or hides the grid. Reloading happens on the next grid click, and while
        ' unchecked Dgvxsjr_Load clears the data instead.
        dgvxsjr.Visible = chkdisp_xsjr.Checked
    End Sub
    Private Sub 查看本单的结算记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看本单的结算记录ToolStripMenuItem.Click
        Look_Dj_Js_History(YwDj_Type.Pf_zsd, Txtdjbh.Text)
    End Sub

#End Region

#Region "up down"

    ''' <summary>
    ''' Same navigation as btnupdj/btnnextdj, using the current bill number and direction "up" or
    ''' "down".
    ''' </summary>
    Private Sub 查看上一张单据ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Look_dj_UpORDown(YwDj_Type.Pf_zsd, Txtdjbh.Text, "up")
    End Sub
    Private Sub 查看下一张单据ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Look_dj_UpORDown(YwDj_Type.Pf_zsd, Txtdjbh.Text, "down")
    End Sub

    Private Sub btnFind_dj_Click(sender As Object, e As EventArgs) Handles btnFind_dj.Click
        ' The find window is shown modeless and is not disposed here.
        Dim Frm_find As New frmpf_find()
        If Frm_find Is Nothing OrElse Frm_find.IsDisposed Then
            Exit Sub
        End If

        Frm_find.Show()

    End Sub

    ''' <summary>
    ''' Refreshes the arrears label and the new customer serial for the selected customer, and
    ''' passes the name to Chg_dwmc. The due date becomes the bill date plus the customer's payment
    ''' term in days, so a 30-day term puts it 30 days after DTPrq.
    ''' </summary>
    Private Sub Uc_kh1_TabIndexChanged(sender As Object, e As EventArgs) Handles Uc_kh1.TabIndexChanged
        lbkh_qkxx.Text = KH.Get_Sqqk(Uc_kh1.GetBh, Txtdjbh.Text)
        Txtkhlsh.Text = KH.Get_New_KhLsh(Uc_kh1.GetBh)
        Chg_dwmc(TempSave_Djbh_Rq, Uc_kh1.Getmc) '发生改变时，先写入临时文件，准备保存
        dtpskqx.Value = DTPrq.Value.AddDays(KH.Kh_Read_Fkqx(Uc_kh1.GetBh))
    End Sub

    Private Sub btnupdj_Click(sender As Object, e As EventArgs) Handles btnupdj.Click
        Look_dj_UpORDown(YwDj_Type.Pf_zsd, Txtdjbh.Text, "up")
    End Sub
    Private Sub btnnextdj_Click(sender As Object, e As EventArgs) Handles btnnextdj.Click
        Look_dj_UpORDown(YwDj_Type.Pf_zsd, Txtdjbh.Text, "down")
    End Sub

#End Region

#Region "输入商品"
    ''' <summary>
    ''' Acts only on Enter with non-empty text. TH_Flag chooses whether "增加" or "减少" is passed.
    ''' Every returned row is appended, and the box is cleared and refocused even when nothing was
    ''' returned.
    ''' </summary>
    Private Sub TxtSpbh_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSpbh.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TxtSpbh.Text = "" Then Exit Sub
        Dim Input_Rows() As _Ret_Input_Val = Spbh_TxtKeyDown(YwDj_Type.Pf_zsd, Uc_kh1.GetBh, "表格", "多选", IIf(TH_Flag = True, "增加", "减少"), "like", TxtSpbh.Text, cmbck.Text, False, False, True, True, TH_Flag)

        If IsNothing(Input_Rows) = False Then

            For i = 0 To Input_Rows.GetUpperBound(0)
                Add_row(Input_Rows(i), False, False)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub
    Private Sub BtnSelect_spbh_Click(sender As Object, e As EventArgs) Handles BtnSelect_spbh.Click

        ' Unlike the Enter path, this runs even when TxtSpbh is empty, passing its text as the
        ' search value.
        Dim Input_Rows() As _Ret_Input_Val = Spbh_BtnSelect(YwDj_Type.Pf_zsd, Uc_kh1.GetBh, "表格", "多选", IIf(TH_Flag = True, "增加", "减少"), TxtSpbh.Text, cmbck.Text, False, False, True, True, TH_Flag)


        If IsNothing(Input_Rows) = False Then

            For i = 0 To Input_Rows.GetUpperBound(0)
                Add_row(Input_Rows(i), False, False)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub
#End Region


End Class
