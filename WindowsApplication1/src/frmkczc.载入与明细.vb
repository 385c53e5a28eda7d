' Loads stock-transfer documents into the grid and keeps the total labels and the temporary-save
' records in step with every row change. Load_Dj reads a saved or pending transfer from the main
' database, and Load_TempSave_Dj reads a temporarily saved one from the system database. Both fill
' the header from the first record and pass each record to Add_row, which appends a row to the
' shared table Dt. JE_Row_Chg is the one place where the totals and the temp-save store, keyed by
' TempSave_Djbh_Rq, are updated, for adds, edits, deletes and clears. Option Compare Text makes
' this file's string comparisons, such as the sort flags and the void status, ignore case.
Option Compare Text

Partial Public Class frmkczc
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one grid row for a product, colour and size, using details queried for the outgoing
    ''' warehouse. It returns False when there is no product code, no matching product or an error.
    ''' When Load_Dj_Flag is False, check_samp_sp decides the outcome: 1 or 2 return True without
    ''' adding a row, 4 returns False, and 0 or 3 go on to add the row.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Load_Dj_Flag As Boolean) As Boolean
        If IsNothing(Add_Row_Field.spbh) Then Return False

        Me.Cursor = Cursors.WaitCursor
        Dim Select_Sp_Name As Class_SP = New Class_SP
        Dim dr As DataRow

        Dim dr1 As OleDb.OleDbDataReader

        dr1 = Nothing

        Try
            CNmain.RunSql(filed_SP_Get_SQLSTR(YwDj_Type.Zc_zsd, Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", cmbckout.Text, ""), dr1)
            If dr1.HasRows = False Then
                If Not IsNothing(dr1) Then dr1.Close()
                Me.Cursor = Cursors.Default
                Return False
            End If

            If Load_Dj_Flag = False Then
                ' The early returns here still pass through Finally, so the cursor is reset and
                ' the reader is closed.
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2
                        Return True
                    Case 3

                    Case 4
                        Return False
                    Case 0
                End Select
            End If

            dr1.Read()
            dr = Dt.NewRow
            ' Dt.Rows.Count + 1 gives the one-based row number; with 3 rows already present the
            ' new row gets 4.
            filed_SP_DR_ADD(dr, dr1, Dt.Rows.Count + 1, cmbckout.Text, False)
            ' When a document is being loaded, its stored unit price replaces the cost price that
            ' filed_SP_DR_ADD filled in.
            If Load_Dj_Flag = True Then dr("成本单价") = Add_Row_Field.Dj
            dr("颜色") = Add_Row_Field.Ys
            dr("尺码") = Add_Row_Field.Cm

            dr("数量") = Add_Row_Field.sl
            ' The amount is unit price times quantity, for example 12.5 × 4 = 50.
            dr("金额") = dr("成本单价") * dr("数量")
            dr("备注") = Add_Row_Field.Bz
            ' Both warehouse stock figures are looked up for the same colour and size, so the user
            ' can compare outgoing and incoming stock.
            dr("转出仓库库存") = Select_Sp_Name.Get_SP_KCSL(dr1.Item("商品编号"), Add_Row_Field.Ys, Add_Row_Field.Cm, cmbckout.Text)
            dr("转入仓库库存") = Select_Sp_Name.Get_SP_KCSL(dr1.Item("商品编号"), Add_Row_Field.Ys, Add_Row_Field.Cm, cmbckin.Text)

            Dt.Rows.Add(dr)
            DGV.DataSource = Dt
            ' Mode 1 adds the new row's amount and quantity to the totals and writes the row into
            ' the temp-save store.
            JE_Row_Chg(1, DGV.Rows(DGV.Rows.Count - 1), 0, 0)

            If DGV.RowCount > 0 Then DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)
            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(dr1) Then dr1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Restores a temporarily saved transfer whose generation-date text equals Djbh. The header
    ''' takes the current operator and store, not stored values. Each unit price is looked up again
    ''' from the product's cost price. Add_row results are ignored, so rejected lines are skipped
    ''' without notice.
    ''' </summary>
    Public Function Load_TempSave_Dj(ByVal Djbh As String) As Boolean
        SqlStr = New System.Text.StringBuilder
        ' Single quotes are doubled so the value stays inside the SQL string literal.
        SqlStr.Append("select * from 临时单据 where 生成日期='" & Replace(Djbh, "'", "''") & "'")

        Me.Cursor = Cursors.WaitCursor
        Dim Add_Row_Field = New _Ret_Input_Val
        Dim dr1 As OleDb.OleDbDataReader

        dr1 = Nothing

        Try
            CNsys.RunSql(SqlStr.ToString, dr1)
            If dr1.HasRows = False Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            Dim i_Load_Dj = False
            Do While dr1.Read()
                If i_Load_Dj = False Then
                    '加载单据信息
                    If Check_CMB_Val_Exist(cmbckout, dr1("仓库")) = True Then cmbckout.Text = dr1("仓库")
                    txtgh.Text = OC_Curr_Gh
                    txtStoreName.Text = OC_Curr_StoreName
                    ZF_Flag = False
                    i_Load_Dj = True
                End If

                Add_Row_Field.spbh = dr1("商品编号")
                Add_Row_Field.Ys = dr1("颜色")
                Add_Row_Field.Cm = dr1("尺码")
                Add_Row_Field.sl = dr1("数量")
                Add_Row_Field.Dj = SP.Get_Sp_Dj(Add_Row_Field.spbh, "成本单价")
                Add_Row_Field.Bz = ""
                Add_row(Add_Row_Field, True)
            Loop
            Return True
        Catch ex As Exception
            MsgBox("读取临时保存单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(dr1) Then dr1.Close()
        End Try

    End Function


    ''' <summary>
    ''' Loads a transfer by document number from the confirmed or the pending table, chosen by
    ''' Dj_Type. Lines are read in id order. Any other Dj_Type leaves the table name out of the
    ''' query.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String, Dj_Type As String) As Boolean

        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from ")
        Select Case Dj_Type
            Case YwDj_Type.Zc_zsd
                SqlStr.Append(" [转仓单] ")
            Case YwDj_Type.Zc_ydd
                SqlStr.Append(" [转仓待审核单] ")
        End Select
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'").Append(" order by [id]")

        Me.Cursor = Cursors.WaitCursor
        Dim Add_Row_Field = New _Ret_Input_Val
        Dim dr1 As OleDb.OleDbDataReader

        dr1 = Nothing

        Try
            CNmain.RunSql(SqlStr.ToString, dr1)
            If dr1.HasRows = False Then
                If Not IsNothing(dr1) Then dr1.Close()
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            Dim i_Load_Dj = False
            Do While dr1.Read()
                If i_Load_Dj = False Then
                    '加载单据信息
                    Txtdjbh.Text = dr1("单据编号")
                    ' Sou_djbh and Sou_Dj_Type record which document and table the form was loaded
                    ' from.
                    Sou_djbh = Txtdjbh.Text
                    Sou_Dj_Type = Dj_Type
                    txtgh.Text = dr1("工号")
                    txtStoreName.Text = dr1("门店名称")
                    txtjqbh.Text = dr1("机器编号")

                    ' The combo is filled with the stored warehouse before its Text is set to that
                    ' value.
                    Fill_CMB_NOSampVal(cmbckout, dr1("转出仓库"))
                    cmbckout.Text = dr1("转出仓库")
                    Fill_CMB_NOSampVal(cmbckin, dr1("转入仓库"))
                    cmbckin.Text = dr1("转入仓库")
                    cmbdjbz.Text = dr1("单据备注")
                    Select Case Dj_Type
                        Case YwDj_Type.Zc_ydd
                            ' Pending documents take today's date, while confirmed ones keep their
                            ' stored date.
                            DTPrq.Value = Now()
                        Case Else
                            DTPrq.Value = dr1("日期")
                    End Select
                    ' Any status other than 有效 marks the document as void.
                    ZF_Flag = IIf(dr1("作废") = "有效", False, True)
                    i_Load_Dj = True
                End If

                Add_Row_Field.spbh = dr1("商品编号")
                Add_Row_Field.Ys = dr1("颜色")
                Add_Row_Field.Cm = dr1("尺码")
                Add_Row_Field.Dj = dr1("成本单价")
                Add_Row_Field.sl = dr1("数量")
                Add_Row_Field.Bz = dr1("备注")
                ' Passing True skips the duplicate check, so repeated product lines in the
                ' document each get their own row.
                Add_row(Add_Row_Field, True)
            Loop
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(dr1) Then dr1.Close()

            ' This runs even after a failed load. Confirmed transfers are always locked. Pending
            ' ones are locked only when the store check fails, and then the notice is shown.
            Select Case Dj_Type
                Case YwDj_Type.Zc_zsd
                    Lock_All()
                Case YwDj_Type.Zc_ydd
                    If Check_djbh_StoreName(Dj_Type, {Djbh}) = False Then
                        Lock_All()
                        lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据!"
                        lblock_readme.Visible = True
                    End If
            End Select
        End Try

    End Function


    ''' <summary>
    ''' Validates a quantity edit before it is committed. Input that is not numeric or is above
    ''' OC_Max_Val cancels the edit and keeps the user in the cell. Example: price 10, old quantity
    ''' 2 and amount 20, new quantity 5; the amount becomes 50 and the totals rise by 3 and 30.
    ''' </summary>
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly = True Then Exit Sub

        Dim iRow As Integer
        Dim colName As String
        iRow = e.RowIndex
        colName = DGV.Columns(e.ColumnIndex).Name.ToString
        If colName = "数量" Then
            Try
                If Not IsNumeric(e.FormattedValue.ToString) Then
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    Dim sou_JE As Decimal = 0
                    Dim sou_sl As Decimal = 0
                    ' The old amount and quantity are read before the cell is overwritten, because
                    ' JE_Row_Chg mode 3 subtracts them. Non-numeric old values count as 0.
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("金额").Value) Then sou_JE = DGV.Rows(e.RowIndex).Cells("金额").Value
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("数量").Value) Then sou_sl = DGV.Rows(e.RowIndex).Cells("数量").Value

                    If CDec(e.FormattedValue.ToString) > MyVal.Mdl_全局常量.OC_Max_Val Then
                        MsgBox("您录入的数值过大，请检查！")
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' The new value is written during validation so the amount can be recalculated
                    ' straight away.
                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
                    Dim dj As Decimal = DGV.Rows(e.RowIndex).Cells("成本单价").Value
                    Dim sl As Decimal = DGV.Rows(e.RowIndex).Cells("数量").Value
                    DGV.Rows(e.RowIndex).Cells("金额").Value = sl * dj
                    JE_Row_Chg(3, DGV.Rows(e.RowIndex), sou_sl, sou_JE)
                End If
            Catch ex As Exception
                e.Cancel = True
                MsgBox("要求录入数字！", MsgBoxStyle.Information)
            End Try
        ElseIf colName = "备注" Then
            ' The remark is written directly as the formatted text, with no checking.
            DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End If
    End Sub
    ''' <summary>
    ''' Applies one row change to the running totals stored in the two labels; non-numeric label
    ''' text counts as 0. Row_Proc 1 adds, 3 replaces old values with new ones, 2 subtracts, 4
    ''' resets to zero and 5 does nothing. Modes 1–3 also mirror the change into the temp-save store
    ''' by row number.
    ''' </summary>
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal)
        Class_Dgv.DgvRow_Row_Set_Color(dr, "数量")
        Dim dj As Decimal = 0
        Dim sl As Decimal = 0
        Dim Jehj As Decimal = 0
        Dim slhj As Decimal = 0

        If IsNumeric(Lbhjje.Text) Then Jehj = Lbhjje.Text
        If IsNumeric(LBhjsl.Text) Then slhj = LBhjsl.Text
        Select Case Row_Proc
            Case 1 '添加后JY运算
                ' Every temp-save record is stored with discount 1 and marked as a transfer from
                ' the outgoing warehouse.
                MyTempSave.Mdl_临时文件.Add_Rec(New MyTempSave._TempSave With {.Djbh_RQ = TempSave_Djbh_Rq, .dwmc = "", .Ywlx = YwDj_Type.Zc_zsd, .Ck = cmbckout.Text, .TH_Flag = False, .RowNum = dr.Cells("序号").Value, .Spbh = dr.Cells("商品编号").Value, .Ys = dr.Cells("颜色").Value, .Cm = dr.Cells("尺码").Value, .Dj = dr.Cells("成本单价").Value, .SL = dr.Cells("数量").Value, .ZK = 1})
                dj = dr.Cells("金额").Value
                sl = dr.Cells("数量").Value
                Lbhjje.Text = (Jehj + dj).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (slhj + sl).ToString(OC_format_Num)

            Case 3
                MyTempSave.Mdl_临时文件.Chg_SL_DJ_ZK(TempSave_Djbh_Rq, dr.Cells("序号").Value, dr.Cells("数量").Value, dr.Cells("成本单价").Value, 1)
                dj = dr.Cells("金额").Value
                sl = dr.Cells("数量").Value
                Lbhjje.Text = (Jehj - Souje + dj).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (slhj - Sousl + sl).ToString(OC_format_Num)

            Case 2
                MyTempSave.Mdl_临时文件.Del_Rec(TempSave_Djbh_Rq, dr.Cells("序号").Value)
                dj = dr.Cells("金额").Value
                sl = dr.Cells("数量").Value
                Lbhjje.Text = (Jehj - dj).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (slhj - sl).ToString(OC_format_Num)
            Case 4 '清空所有行
                Lbhjje.Text = (0).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (0).ToString(OC_format_Num)
                ' If no temp-save key exists yet, a new one is made from the current time;
                ' otherwise every record under the existing key is deleted and the key is kept.
                If TempSave_Djbh_Rq <> "" Then
                    MyTempSave.Mdl_临时文件.Del_ALL(TempSave_Djbh_Rq)
                Else
                    TempSave_Djbh_Rq = Now.ToString("yyyy-MM-dd HH:mm:ss")
                End If
            Case 5
        End Select
    End Sub

    Private Sub Btncls_Click(sender As Object, e As EventArgs) Handles Btncls.Click
        Clear_val(True)
    End Sub
    ''' <summary>
    ''' Empties the table that is bound to the grid in place and resets the totals and the temp-save
    ''' store through mode 4.
    ''' </summary>
    Private Sub Clear_DGV()
        Dt = New DataTable
        Dt = DGV.DataSource
        Dt.Clear()
        DGV.DataSource = Dt
        JE_Row_Chg(4, Nothing, 0, 0)

    End Sub
    Private Sub Btndelrow_Click(sender As Object, e As EventArgs) Handles Btndelrow.Click
        Del_Row()
    End Sub
    ''' <summary>
    ''' Deletes the selected rows after the user confirms, or the current row when none are
    ''' selected. Each row is passed to JE_Row_Chg mode 2 before removal, then row numbers are
    ''' rewritten.
    ''' </summary>
    Private Sub Del_Row()
        If MessageBox.Show("您确认要删除吗？", "删除行", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
            Exit Sub
        End If
        Dim RowSel_Flag = False
        ' The loop runs from the bottom so RemoveAt does not shift the indexes of rows still to be
        ' checked.
        For i = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Selected = True Then
                JE_Row_Chg(2, DGV.Rows(i), DGV.Rows(i).Cells("数量").Value, DGV.Rows(i).Cells("金额").Value)
                DGV.Rows.RemoveAt(i)
                RowSel_Flag = True
            End If
        Next
        If RowSel_Flag = False Then
            If DGV.CurrentRow IsNot Nothing Then
                JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("数量").Value, DGV.CurrentRow.Cells("金额").Value)
                DGV.Rows.Remove(DGV.CurrentRow)
                RowSel_Flag = True
            End If
        End If
        If RowSel_Flag = True Then
            Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If
    End Sub

    ''' <summary>
    ''' Each column switches between ascending and descending sort, starting with ascending.
    ''' DGVCOL_Sort holds the next direction. The sorted view is copied into a new Dt, renumbered,
    ''' and the temp-save store is rebuilt from the grid so its row numbers match.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Dim dataView As DataView
        dataView = Dt.DefaultView
        Dim Sortstr As String
        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            Sortstr = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            Sortstr = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If
        dataView.Sort = DGV.Columns(e.ColumnIndex).Name & " " & Sortstr
        Dt = dataView.ToTable()
        DGV.DataSource = Dt
        Class_Dgv.OC_Dgv_XH_rewrite()
        MyTempSave.Mdl_临时文件.Re_Creat_ALL(TempSave_Djbh_Rq, "", cmbckout.Text, YwDj_Type.Zc_zsd, False, DGV)
    End Sub

    ''' <summary>
    ''' Opens the column settings dialog at the mouse position, then calls Check_Qx again after it
    ''' closes.
    ''' </summary>
    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        Dim frm As frmDgvMenu = New frmDgvMenu(Me, DGV, "", DGVCOL_name, Me.Get_DGVCOL_DispFlag)
        frm.Left = MousePosition.X
        frm.Top = MousePosition.Y
        frm.ShowDialog()
        frm.Dispose()
        Check_Qx()
    End Sub

    ''' <summary>
    ''' While the save button is enabled and visible, printing is allowed only when
    ''' LOA_Int_dj_nosave_prn is non-zero, and the document prints as a pending transfer. Otherwise
    ''' it prints as a confirmed transfer.
    ''' </summary>
    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        If BtnSave.Enabled = True And BtnSave.Visible = True Then
            If LOA_Int_dj_nosave_prn = 0 Then
                MessageBox.Show("请先保存单据，再进行打印！")
                Exit Sub
            End If
            Prn_Dj(YwDj_Type.Zc_ydd, "", False, "")
        Else
            Prn_Dj(YwDj_Type.Zc_zsd, "", False, "")
        End If
    End Sub
End Class
