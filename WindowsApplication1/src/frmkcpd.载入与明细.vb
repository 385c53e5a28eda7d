' Loads stock-count documents into the form's grid and edits their rows. Cread_New_dj_ToChgSL,
' Load_TempSave_Dj and Load_Dj each pass item records to Add_row. Add_row queries the product in
' the selected warehouse and appends a row to the shared table Dt, which is bound to DGV. It then
' computes the pre-count amount and the gain/loss quantity and calls JE_Row_Chg and
' Set_PdFlag_Color. The warehouse combo must be set before Add_row runs, because the product query
' and the stock lookups both use cmbck.Text. Quantity edits, whether typed into a cell or applied
' in bulk by Chg_SL, pass the row's old quantity and amount to JE_Row_Chg.
Option Compare Text
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyDJ.DJFACTORY
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyVal.Mdl_全局变量

Imports System.Data.OleDb
Partial Public Class frmkcpd
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds a one-line count document for a single item in the given warehouse and saves it with
    ''' the remark 更改数量, returning Save_dj's result. An empty string means the row could not be
    ''' added or an exception occurred.
    ''' </summary>
    Public Function Cread_New_dj_ToChgSL(CkName As String, Spbh As String, ys As String, cm As String, SL As Decimal) As String

        Try

            cmbck.Items.Add(CkName)
            cmbck.Text = CkName
            PD_MODE = "盘点"
            Dim Lcf As _Ret_Input_Val
            Lcf = Nothing
            With Lcf
                .spbh = Spbh
                .Ys = ys
                .Cm = cm
                .sl = SL
            End With

            ' Passing False makes Add_row run the duplicate check and take the current stock as
            ' the pre-count quantity.
            If Add_row(Lcf, False) = False Then Return ""

            cmbdjbz.Text = "更改数量"
            Cread_New_dj_ToChgSL = Save_dj(True, False)
            Exit Function

        Catch ex As Exception
            MessageBox.Show("建立更改数量的单据失败！" & vbCrLf & ex.Message)
        End Try

        Return ""

    End Function
    ''' <summary>
    ''' Appends one item row to Dt and returns whether the call succeeded. When Load_Dj_Flag is
    ''' True, the caller's cost price and pre-count quantity are kept; otherwise the duplicate check
    ''' runs and the pre-count quantity comes from current stock.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, Load_Dj_Flag As Boolean) As Boolean

        If Add_Row_Field.spbh Is Nothing Then Return False
        ' Quantities above OC_Max_Val are rejected before any query runs.
        If Add_Row_Field.sl > OC_Max_Val Then MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!") : Return False

        Me.Cursor = Cursors.WaitCursor

        Dim spClass As New Class_SP
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            ' If no product matches the item code, color and size in the current warehouse, no row
            ' is added.
            CNmain.RunSql(filed_SP_Get_SQLSTR(YwDj_Type.Pd_zsd, Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", cmbck.Text, ""), dr)
            If dr.HasRows = False Then
                If Not IsNothing(dr) Then dr.Close()
                Me.Cursor = Cursors.Default
                Return False
            End If


            If Load_Dj_Flag = False Then
                ' A check_samp_sp result of 1 or 2 counts as handled, so True is returned without
                ' a new row; 4 aborts, and any other value falls through to add a row. Loading
                ' skips this check so saved lines go in as stored.
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2
                        Return True
                    Case 4
                        Return False
                    Case Else
                End Select
            End If

            dr.Read()

            Dim row As DataRow
            row = Dt.NewRow
            ' The row number passed is one past the current row count, so rows are numbered from 1
            ' in insertion order.
            filed_SP_DR_ADD(row, dr, Dt.Rows.Count + 1, cmbck.Text, False)

            row.Item("盘点数量") = Add_Row_Field.sl
            row.Item("颜色") = Add_Row_Field.Ys
            row.Item("尺码") = Add_Row_Field.Cm
            If Load_Dj_Flag = True Then
                row.Item("成本单价") = Add_Row_Field.Dj
                row.Item("盘点前数量") = Add_Row_Field.PdqSL
            Else
                row.Item("盘点前数量") = spClass.Get_SP_KCSL(row.Item("商品编号"), row.Item("颜色"), row.Item("尺码"), cmbck.Text)
            End If
            row.Item("备注") = Add_Row_Field.Bz
            ' For example, cost 5 and a pre-count quantity of 10 give a pre-count amount of 50;
            ' counting 8 then gives a gain/loss of 8 - 10 = -2.
            row.Item("盘点前金额") = row.Item("成本单价") * row.Item("盘点前数量")
            row.Item("盈亏数量") = row.Item("盘点数量") - row.Item("盘点前数量")

            row.Item("已盘点") = IIf(SP_Pdflag_Check_already_Pdflag(row.Item("商品编号"), row.Item("颜色"), row.Item("尺码"), cmbck.Text) = True, "是", "否")

            Dt.Rows.Add(row)

            ' JE_Row_Chg and the new current cell both work on the last grid row, which is the row
            ' just added.
            DGV.DataSource = Dt
            JE_Row_Chg(1, DGV.Rows(DGV.Rows.Count - 1), 0, 0)
            Set_PdFlag_Color()
            If DGV.RowCount > 0 Then DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)

            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            ' The Finally block also runs for the early returns inside the Try, so the reader is
            ' closed on every path and the cursor is restored.
            If Not IsNothing(dr) Then dr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reloads a temporarily saved count from 临时单据, matched on the 生成日期 column. Quotes in the key
    ''' are doubled before it goes into the SQL.
    ''' </summary>
    Public Function Load_TempSave_Dj(Djbh As String) As Boolean

        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from 临时单据 where 生成日期='" & Replace(Djbh, "'", "''") & "'")

        Me.Cursor = Cursors.WaitCursor

        Dim Lcf As _Ret_Input_Val
        Lcf = Nothing
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try

            CNsys.RunSql(SqlStr.ToString, dr)
            If dr.HasRows = False Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If

            Dim flag_read As Boolean = False
            Do While dr.Read()
                If flag_read = False Then
                    ' Header fields are set only from the first record. The warehouse is taken
                    ' only if the combo already lists it, and the staff number and store come from
                    ' the current session values, not from the saved rows.
                    If Check_CMB_Val_Exist(cmbck, dr.Item("仓库")) = True Then cmbck.Text = dr.Item("仓库")
                    txtgh.Text = OC_Curr_Gh
                    txtStoreName.Text = OC_Curr_StoreName
                    ZF_Flag = False
                    flag_read = True
                End If
                Lcf.spbh = dr.Item("商品编号")
                Lcf.Ys = dr.Item("颜色")
                Lcf.Cm = dr.Item("尺码")
                Lcf.Ys = dr.Item("颜色")
                Lcf.Cm = dr.Item("尺码")
                Lcf.sl = dr.Item("数量")
                ' The pre-count quantity and cost price are looked up fresh, because only item,
                ' color, size and quantity are read from the saved rows. Add_row's return value is
                ' ignored, so an item that cannot be found is skipped without a message.
                Lcf.PdqSL = SP.Get_SP_KCSL(Lcf.spbh, Lcf.Ys, Lcf.Cm, cmbck.Text)
                Lcf.Dj = SP.Get_Sp_Dj(Lcf.spbh, "成本单价")
                Lcf.Bz = ""
                Add_row(Lcf, True)
            Loop

            Return True
        Catch ex As Exception
            MsgBox("读取临时保存单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(dr) Then dr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Opens a saved count document by number; Dj_Type selects the finished table (Pd_zsd) or the
    ''' pending-review table (Pd_ydd). Rows are read in id order so the grid keeps the original line
    ''' order.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String, ByVal Dj_Type As String) As Boolean

        ' LOC_Int_pfjh_tempfile is set to zero while a finished document loads and is restored
        ' from the 批发进货创建临时文件 parameter in Finally.
        If Dj_Type = YwDj_Type.Pd_zsd Then LOC_Int_pfjh_tempfile = 0

        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from ")
        Select Case Dj_Type
            Case YwDj_Type.Pd_zsd
                SqlStr.Append(" [盘点单] ")
            Case YwDj_Type.Pd_ydd
                SqlStr.Append(" [盘点待审核单] ")
        End Select

        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'").Append(" order by [id]")

        Me.Cursor = Cursors.WaitCursor
        Dim Lcf As _Ret_Input_Val
        Lcf = Nothing

        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString, dr)
            If dr.HasRows = False Then
                If Not IsNothing(dr) Then dr.Close()
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If

            Dim flag_read As Boolean = False
            Do While dr.Read()
                If flag_read = False Then
                    Txtdjbh.Text = dr.Item("单据编号")
                    Sou_djbh = Txtdjbh.Text
                    Sou_Dj_Type = Dj_Type
                    txtgh.Text = dr.Item("工号")
                    txtStoreName.Text = dr.Item("门店名称")
                    txtjqbh.Text = dr.Item("机器编号")
                    Fill_CMB_NOSampVal(cmbck, dr.Item("仓库"))
                    cmbck.Text = dr.Item("仓库")
                    cmbdjbz.Text = dr.Item("单据备注")
                    Select Case Dj_Type
                        Case YwDj_Type.Pd_ydd
                            ' A pending document gets today's date, while a finished one keeps its
                            ' stored date.
                            DTPrq.Value = Now()
                        Case Else
                            DTPrq.Value = dr.Item("日期")
                    End Select
                    ' Any value of 作废 other than 有效 marks the document as voided.
                    ZF_Flag = IIf(dr("作废") = "有效", False, True)
                    flag_read = True
                End If
                Lcf.spbh = dr.Item("商品编号")
                Lcf.Ys = dr.Item("颜色")
                Lcf.Cm = dr.Item("尺码")
                Lcf.sl = dr.Item("盘点数量")
                Lcf.PdqSL = dr.Item("盘点前数量")
                Lcf.Bz = dr.Item("备注")
                Lcf.Dj = dr.Item("成本单价")
                ' Load mode keeps the stored pre-count quantity and cost price instead of
                ' recalculating them.
                Add_row(Lcf, True)
            Loop

            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(dr) Then dr.Close()
            LOC_Int_pfjh_tempfile = IIf(Read_gsxx_simp_para("批发进货创建临时文件") <> "0", 1, 0)

            ' This runs even when loading failed. A finished document is always locked; a pending
            ' one is locked only when Check_djbh_StoreName rejects it for the current user's
            ' store, and the reason is then shown.
            Select Case Dj_Type
                Case YwDj_Type.Pd_zsd
                    Lock_All()
                Case YwDj_Type.Pd_ydd
                    If Check_djbh_StoreName(Dj_Type, {Djbh}) = False Then
                        Lock_All()
                        lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据!"
                        lblock_readme.Visible = True
                    End If
            End Select
        End Try

    End Function

    ''' <summary>
    ''' Colors only the last grid row, which is the row Add_row has just appended before calling
    ''' this. Rows already counted (已盘点 = 是) get a light red background.
    ''' </summary>
    Private Sub Set_PdFlag_Color()

        If DGV.Rows.Count < 1 Then Exit Sub

        Dim i As Integer = DGV.Rows.Count - 1
        If IsNothing(DGV.Rows(i).Cells("已盘点")) Then Exit Sub
        If DGV.Rows(i).Cells("已盘点").Value.ToString = "是" Then DGV.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(255, 192, 192)

    End Sub

    ''' <summary>
    ''' Validates typed values before they are committed. For 盘点数量, the old quantity and amount are
    ''' read before the new value is written, so JE_Row_Chg(3, ...) receives the previous figures.
    ''' Non-numeric or over-limit input cancels the edit and keeps focus in the cell.
    ''' </summary>
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating

        If DGV.ReadOnly Then Exit Sub

        Select Case DGV.Columns(e.ColumnIndex).Name.ToString
            Case "盘点数量"
                Try
                    If Not IsNumeric(e.FormattedValue.ToString) Then
                        e.Cancel = True
                        MsgBox("要求录入数字！", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    Dim OldJe As Decimal = 0
                    Dim OldSl As Decimal = 0
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("盘点金额").Value) Then OldJe = CDec(DGV.Rows(e.RowIndex).Cells("盘点金额").Value)
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("盘点数量").Value) Then OldSl = CDec(DGV.Rows(e.RowIndex).Cells("盘点数量").Value)

                    Select Case DGV.Columns(e.ColumnIndex).Name.ToString
                        Case "盘点数量"
                            If CDec(e.FormattedValue.ToString) > OC_Max_Val Then
                                MsgBox("您录入的数值过大，请检查！")
                                e.Cancel = True
                                Exit Sub
                            End If
                            DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
                    End Select

                    JE_Row_Chg(3, DGV.Rows(e.RowIndex), OldSl, OldJe)
                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                End Try
            ' Text typed into 备注 is written straight to the cell without checks.
            Case "备注"
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End Select

    End Sub

    Private Sub 调整数量ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Chg_SL()
    End Sub

    ''' <summary>
    ''' Applies a bulk quantity change from the Frminput_Chg_SL dialog to all rows, or to the
    ''' selected rows, or, if neither applies, to the current row.
    ''' </summary>
    Private Sub Chg_SL()

        Dim NewSL As Decimal
        Using frm As New Frminput_Chg_SL
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub

        If frm.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim SelRows() As Integer = {}
        Dim Idx As Integer = -1
        Dim Has_Row As Boolean = False
        Dim OldSl As Decimal = 0
        Dim OldJe As Decimal = 0

        ' Scanning from the bottom up fills SelRows in descending row-index order.
        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If frm.OptRow_All.Checked Then
                Idx += 1
                ReDim Preserve SelRows(Idx)
                SelRows(Idx) = i
                Has_Row = True
            ElseIf DGV.Rows(i).Selected Then
                Idx += 1
                ReDim Preserve SelRows(Idx)
                SelRows(Idx) = i
                Has_Row = True
            End If
        Next

        If Has_Row = False Then
            If DGV.CurrentRow IsNot Nothing Then
                Idx += 1
                ReDim Preserve SelRows(Idx)
                SelRows(Idx) = DGV.CurrentRow.Index
                Has_Row = True
            End If
        End If

        Dim row As DataGridViewRow
        ' If no row was collected, SelRows stays empty and GetUpperBound(0) is -1. The loop then
        ' does not run and the final message reports 0 rows.
        For j As Integer = 0 To SelRows.GetUpperBound(0)
            row = DGV.Rows(SelRows(j))
            OldSl = CDec(row.Cells("盘点数量").Value)
            OldJe = CDec(row.Cells("盘点金额").Value)

            ' Example with a current quantity of 10 and input 3: replace gives 3, add gives 13,
            ' and multiply gives 30.
            If frm.OptSL_New.Checked Then NewSL = CDec(frm.TxtSL.Text)
            If frm.OptSL_Add.Checked Then NewSL = CDec(frm.TxtSL.Text) + row.Cells("盘点数量").Value
            If frm.OptSL_x.Checked Then NewSL = CDec(frm.TxtSL.Text) * row.Cells("盘点数量").Value

            ' On an oversized result the loop stops, and rows changed earlier in the loop keep
            ' their new values.
            If NewSL < OC_Max_Val Then
                row.Cells("盘点数量").Value = NewSL
            Else
                MessageBox.Show("第 " & (row.Index + 1).ToString & " 行的盘点数量过大，修改失败！")
                Exit Sub
            End If

            ' The amount is recalculated as quantity × cost price before JE_Row_Chg receives the
            ' old quantity and amount.
            row.Cells("盘点金额").Value = row.Cells("盘点数量").Value * row.Cells("成本单价").Value
            JE_Row_Chg(3, row, OldSl, OldJe)
        Next

        MessageBox.Show("已对 " & (SelRows.GetUpperBound(0) + 1) & " 行的商品做了盘点数量修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Using

    End Sub

End Class
