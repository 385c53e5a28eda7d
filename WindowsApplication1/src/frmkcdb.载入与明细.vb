' Loads stock-transfer documents into the grid and keeps the total labels and a temp-save record
' in step with every grid edit. Load_TempSave_Dj rebuilds rows from the temporary table and
' Load_Dj from the confirmed or pending transfer tables; both pass each row to Add_row. Cell
' validation, bulk quantity change, deletion, clearing and sorting all go through JE_Row_Chg,
' which adjusts the totals by difference and mirrors the change into the temp-save module under
' the key TempSave_Djbh_Rq. The totals live only in the label text, so each change must supply the
' row's old quantity and amount. Option Compare Text makes string tests such as the "调出" and
' sort-state checks case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Text
Imports WindowsApplication1.MyCombox_val
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.Mdl_填充
Imports WindowsApplication1.Mdl_数据库相关
Imports WindowsApplication1.myclass
Imports WindowsApplication1.Mdl_单据打开_删除
Imports WindowsApplication1.MyVal

Partial Public Class frmkcdb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Djbh is matched against the 生成日期 column, not a document number, with single quotes doubled.
    ''' Header values come from the first row only. Operator number and store name are taken from
    ''' the current session globals because temporary rows do not store them. Returns False on no
    ''' rows or any exception; the Finally block restores the cursor and closes the reader in every
    ''' case.
    ''' </summary>
    Public Function Load_TempSave_Dj(ByVal Djbh As String) As Boolean
        SqlStr = New StringBuilder
        SqlStr.Append("select * from 临时单据 where 生成日期='" + Replace(Djbh, "'", "''") + "'")
        Me.Cursor = Cursors.WaitCursor
        Dim InputValtemp As _Ret_Input_Val
        Dim CN_T As OleDb.OleDbDataReader = Nothing
        Dim NOT_Read_Gh As Boolean
        Try
            ' Sql语句

            CNsys.RunSql(SqlStr.ToString, CN_T)

            ' An empty result returns early, but Finally still runs and closes the reader.
            If CN_T.HasRows = False Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            NOT_Read_Gh = False
            While CN_T.Read
                '从临时单据读取已不再存储工号和门店编号
                If NOT_Read_Gh = False Then
                    ' The warehouse is applied only if the combo already lists it; otherwise the
                    ' combo keeps its current text.
                    If Check_CMB_Val_Exist(cmbck, CN_T.Item("仓库")) = True Then cmbck.Text = CN_T.Item("仓库")
                    txtgh.Text = OC_Curr_Gh
                    txtStoreName.Text = OC_Curr_StoreName
                    ZF_Flag = False
                    NOT_Read_Gh = True
                End If

                InputValtemp.spbh = CN_T.Item("商品编号")
                InputValtemp.Ys = CN_T.Item("颜色")
                InputValtemp.Cm = CN_T.Item("尺码")
                InputValtemp.sl = CN_T.Item("数量")
                ' The unit price is not read from the saved row but looked up per product through
                ' SP.Get_Sp_Dj with "成本单价", so it reflects the price at reload time.
                InputValtemp.Dj = SP.Get_Sp_Dj(InputValtemp.spbh, "成本单价")
                InputValtemp.Bz = ""
                Add_row(InputValtemp, True)

            End While
            Return True
        Catch ex As Exception
            MsgBox("读取临时保存单据失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(CN_T) = False Then CN_T.Close()
        End Try
    End Function

    ''' <summary>
    ''' Dj_Type picks the table: Db_zsd reads 调拨单 and Db_ydd reads 调拨待审核单. Header fields fill from
    ''' the first row, and every row becomes a grid line through Add_row. The Finally block applies
    ''' read-only locking even when loading fails.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String, ByVal Dj_Type As String) As Boolean
        SqlStr = New StringBuilder
        SqlStr.Append("select * from ")
        Select Case Dj_Type
            Case YwDj_Type.Db_zsd
                SqlStr.Append(" [调拨单] ")
            Case YwDj_Type.Db_ydd
                SqlStr.Append(" [调拨待审核单] ")
        End Select
        ' Ordering by id returns the lines in the order they were stored, so the grid rows and
        ' their numbering follow that order.
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'").Append(" order by [id]")
        Me.Cursor = Cursors.WaitCursor
        Dim InputValtemp As _Ret_Input_Val = Nothing
        Dim CN_T As OleDb.OleDbDataReader = Nothing
        Dim Kh As New Class_Kh

        Try
            ' Sql语句
            CNmain.RunSql(SqlStr.ToString, CN_T)
            If CN_T.HasRows = False Then
                If Not IsNothing(CN_T) Then CN_T.Close()
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If

            Dim FLAG_First As Boolean = False
            While CN_T.Read
                If FLAG_First = False Then
                    CmbDrDc.Text = CN_T.Item("调拨方向")
                    Uc_kh1.SetBh(CN_T.Item("客户编号"))
                    Txtdjbh.Text = CN_T.Item("单据编号")
                    Sou_djbh = Txtdjbh.Text
                    Sou_Dj_Type = Dj_Type
                    txtgh.Text = CN_T.Item("工号")
                    txtStoreName.Text = CN_T.Item("门店名称")
                    txtjqbh.Text = CN_T.Item("机器编号")
                    ' The stored warehouse is added to the combo list before its text is set, so a
                    ' warehouse missing from the list can still be shown.
                    Fill_CMB_NOSampVal(cmbck, CN_T.Item("仓库"))
                    cmbck.Text = CN_T.Item("仓库")
                    cmbdjbz.Text = CN_T.Item("单据备注")

                    ' A pending document takes the current time as its date, while a confirmed
                    ' transfer keeps its stored 日期.
                    Select Case Dj_Type
                        Case YwDj_Type.Db_ydd
                            DTPrq.Value = Now
                        Case Else
                            DTPrq.Value = CN_T.Item("日期")
                    End Select

                    FLAG_First = True
                End If

                InputValtemp.spbh = CN_T.Item("商品编号")
                InputValtemp.Ys = CN_T.Item("颜色")
                InputValtemp.Cm = CN_T.Item("尺码")
                InputValtemp.Dj = CN_T.Item("成本单价")
                InputValtemp.sl = CN_T.Item("调拨数量")
                InputValtemp.Bz = CN_T.Item("备注")

                ' For the 调出 direction the stored quantity is negated. For example, a stored 5
                ' appears as -5, and its amount is then computed from the negative value.
                If CmbDrDc.Text = "调出" Then InputValtemp.sl = InputValtemp.sl * -1

                Add_row(InputValtemp, True)
            End While


            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(CN_T) = False Then CN_T.Close()

            ' A confirmed transfer is always locked. A pending one is locked, and the reason label
            ' shown, only when Check_djbh_StoreName returns False for this document number.
            Select Case Dj_Type
                Case YwDj_Type.Db_zsd
                    Lock_All()
                Case YwDj_Type.Db_ydd
                    If Check_djbh_StoreName(Dj_Type, New String() {Djbh}) = False Then
                        Lock_All()
                        lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据!"
                        lblock_readme.Visible = True
                    End If
            End Select

        End Try

    End Function

    ''' <summary>
    ''' Nothing is validated when the grid is read-only. For 调拨数量 the value is written, the amount
    ''' is recomputed as quantity × 成本单价, and the totals are adjusted by difference. Example: old
    ''' quantity 2 at 10 gives 20; entering 5 gives 50, so the totals rise by 3 and 30.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly = True Then Exit Sub
        Dim Row As Integer
        Dim Col As String
        Row = e.RowIndex
        Col = DGV.Columns(e.ColumnIndex).Name.ToString

        Select Case Col
            Case "调拨数量"
                Try
                    ' IsNumeric returns a Boolean; comparing it with 0 is true when the text is
                    ' not numeric.
                    If IsNumeric(e.FormattedValue.ToString) = 0 Then
                        e.Cancel = True
                        MsgBox("要求录入数字！", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    '不允许输入超出范围的数值
                    '重新计算金额
                    Dim Old_Jehj As Decimal = 0
                    ' The old quantity and amount are read before the cell is overwritten, because
                    ' JE_Row_Chg subtracts them from the totals.
                    Dim Old_Slhj As Decimal = 0
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("调拨金额").Value) Then
                        Old_Jehj = DGV.Rows(e.RowIndex).Cells("调拨金额").Value
                    End If
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("调拨数量").Value) Then
                        Old_Slhj = DGV.Rows(e.RowIndex).Cells("调拨数量").Value
                    End If

                    Dim Cb_dj, Dbsl, Dbje As Decimal
                    ' Only an upper bound is checked, so negative quantities, which 调出 rows carry,
                    ' pass validation.
                    If CDec(e.FormattedValue.ToString) > MyVal.Mdl_全局常量.OC_Max_Val Then
                        MsgBox("您录入的数值过大，请检查！")
                        e.Cancel = True
                        Exit Sub
                    End If

                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
                    Cb_dj = DGV.Rows(e.RowIndex).Cells("成本单价").Value
                    Dbsl = DGV.Rows(e.RowIndex).Cells("调拨数量").Value
                    Dbje = Dbsl * Cb_dj
                    DGV.Rows(e.RowIndex).Cells("调拨金额").Value = Dbje

                    JE_Row_Chg(3, DGV.Rows(e.RowIndex), Old_Slhj, Old_Jehj)

                Catch ex As Exception
                    ' Any failure while parsing or writing cancels the edit and keeps focus in the
                    ' cell.
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                End Try

            Case "备注"
                ' The remark is stored exactly as typed, with no further checks.
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End Select


    End Sub

    Private Sub 调整数量ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Chg_SL()
    End Sub
    ''' <summary>
    ''' The dialog supplies a value and a mode: replace, add to the current quantity, or multiply
    ''' it. The rows are either all rows or the selected ones, falling back to the current row.
    ''' Example with 3 and a row quantity of 4: replace gives 3, add gives 7, multiply gives 12.
    ''' </summary>
    Private Sub Chg_SL()
        Using FrmChgSl As New Frminput_Chg_SL
        If Not (IsNothing(FrmChgSl) = False AndAlso FrmChgSl.IsDisposed = False) Then Exit Sub

        If FrmChgSl.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim ArrSelIdx() As Integer
        ReDim ArrSelIdx(-1)
        Dim I_ArrSelIdx As Integer = -1
        Dim Selrow As Boolean = False
        Dim ave As Decimal
        Dim avx, ChgSl, souSl, souJE As Decimal

        ' Row indices are collected from the last row to the first, so the rows are processed
        ' bottom-up.
        For i = DGV.Rows.Count - 1 To 0 Step -1
            If FrmChgSl.OptRow_All.Checked Then
                I_ArrSelIdx += 1
                ReDim Preserve ArrSelIdx(I_ArrSelIdx)
                ArrSelIdx(I_ArrSelIdx) = i
                Selrow = True

            ElseIf DGV.Rows(i).Selected Then
                I_ArrSelIdx += 1
                ReDim Preserve ArrSelIdx(I_ArrSelIdx)
                ArrSelIdx(I_ArrSelIdx) = i
                Selrow = True

            End If
        Next
        ''若未全选择，且未选择多行，则只对当前单元格的所在行进行操作
        If Selrow = False Then
            ' With no selection the current row is used; if there is none either, the array stays
            ' empty and no row changes.
            If Not DGV.CurrentRow Is Nothing Then
                I_ArrSelIdx += 1
                ReDim Preserve ArrSelIdx(I_ArrSelIdx)
                ArrSelIdx(I_ArrSelIdx) = DGV.CurrentRow.Index
                Selrow = True
            End If
        End If


        Dim ObjectRow As DataGridViewRow
        For i = 0 To ArrSelIdx.GetUpperBound(0)
            ObjectRow = DGV.Rows(ArrSelIdx(i))
            ' The old values are captured before the change so that JE_Row_Chg can take them out
            ' of the totals.
            souSl = ObjectRow.Cells("调拨数量").Value
            souJE = ObjectRow.Cells("调拨金额").Value

            If FrmChgSl.OptSL_New.Checked Then ave = CDec(FrmChgSl.TxtSL.Text)
            If FrmChgSl.OptSL_Add.Checked Then ave = CDec(FrmChgSl.TxtSL.Text) + ObjectRow.Cells("调拨数量").Value
            If FrmChgSl.OptSL_x.Checked Then ave = CDec(FrmChgSl.TxtSL.Text) * ObjectRow.Cells("调拨数量").Value
            ' A result at or above OC_Max_Val stops the loop; rows already processed keep their
            ' new quantities and totals.
            If ave < MyVal.Mdl_全局常量.OC_Max_Val Then

                ObjectRow.Cells("调拨数量").Value = ave
            Else
                MessageBox.Show("第 " & ObjectRow.Index + 1 & " 行的调拨数量过大，修改失败！")
                Exit Sub
            End If
            ObjectRow.Cells("调拨金额").Value = ObjectRow.Cells("调拨数量").Value * ObjectRow.Cells("成本单价").Value
            '------------------------------------处理合计信息
            JE_Row_Chg(3, ObjectRow, souSl, souJE)
        Next
        ' The count is the upper bound plus one, so an empty array reports 0 rows.
        MessageBox.Show("已对 " & ArrSelIdx.GetUpperBound(0) + 1 & " 行的商品做了调拨数量修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using

    End Sub

    ''' <summary>
    ''' Row_Proc selects the action: 1 adds a row, 2 removes it, 3 changes it, 4 resets everything,
    ''' and 5 does nothing. The running totals are parsed back from Lbhjje and LBhjsl, with
    ''' non-numeric text counting as 0. Cbdj holds the row quantity here, not a price.
    ''' </summary>
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal)
        ' The row is recoloured from its 调拨数量 before the totals are updated.
        Class_Dgv.DgvRow_Row_Set_Color(dr, "调拨数量")

        Dim Je, Cbdj, dbsl As Decimal
        Dim TotalSl_Huizong, TotalJE_Huizong As Decimal

        Cbdj = 0
        Je = 0
        TotalSl_Huizong = 0
        TotalJE_Huizong = 0


        If IsNumeric(Lbhjje.Text) Then TotalJE_Huizong = CDec(Lbhjje.Text)
        If IsNumeric(LBhjsl.Text) Then TotalSl_Huizong = CDec(LBhjsl.Text)

        Select Case Row_Proc
            ' Each new row is added to the temp store under its 序号 with a discount of 1, and its
            ' values are added to the totals.
            Case 1
                '待处理数据记录
                MyTempSave.Mdl_临时文件.Add_Rec(New MyTempSave._TempSave With {.Djbh_RQ = TempSave_Djbh_Rq, .dwmc = "", .Ywlx = YwDj_Type.Db_zsd, _
                                                               .Ck = cmbck.Text, .TH_Flag = False, .RowNum = dr.Cells("序号").Value, .Spbh = dr.Cells("商品编号").Value, _
                                                               .Ys = dr.Cells("颜色").Value, .Cm = dr.Cells("尺码").Value, .Dj = dr.Cells("成本单价").Value, .SL = dr.Cells("调拨数量").Value, .ZK = 1})
                Je = dr.Cells("调拨金额").Value
                Cbdj = dr.Cells("调拨数量").Value

                Lbhjje.Text = (TotalJE_Huizong + Je).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (TotalSl_Huizong + Cbdj).ToString(OC_format_Num)
            ' The old values are subtracted and the new ones added. Example: total amount 100, row
            ' amount from 20 to 50, new total 130.
            Case 3
                '临时文件的数量修改
                MyTempSave.Mdl_临时文件.Chg_SL_DJ_ZK(TempSave_Djbh_Rq, _
                                      dr.Cells("序号").Value, _
                                     dr.Cells("调拨数量").Value, _
                                      dr.Cells("成本单价").Value, _
                                      1)
                Je = dr.Cells("调拨金额").Value
                Cbdj = dr.Cells("调拨数量").Value

                Lbhjje.Text = (TotalJE_Huizong - Souje + Je).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (TotalSl_Huizong - Sousl + Cbdj).ToString(OC_format_Num)

            ' The temp record is removed by the row's 序号, and the row's values are subtracted
            ' while the row still exists.
            Case 2
                MyTempSave.Mdl_临时文件.Del_Rec(TempSave_Djbh_Rq, dr.Cells("序号").Value)
                Je = dr.Cells("调拨金额").Value
                Cbdj = dr.Cells("调拨数量").Value

                Lbhjje.Text = (TotalJE_Huizong - Je).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (TotalSl_Huizong - Cbdj).ToString(OC_format_Num)

            ' Both totals are zeroed. If a temp key exists, all its records are deleted; otherwise
            ' a new key is made from the current time.
            Case 4
                Lbhjje.Text = (0).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (0).ToString(OC_format_Num)
                If TempSave_Djbh_Rq <> "" Then MyTempSave.Mdl_临时文件.Del_ALL(TempSave_Djbh_Rq) Else TempSave_Djbh_Rq = Now.ToString("yyyy-MM-dd HH:mm:ss")
            Case 5

        End Select


    End Sub
    Private Sub Btncls_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btncls.Click
        Clear_val(True)
    End Sub

    ''' <summary>
    ''' The new DataTable is replaced at once by the grid's DataSource, which must be a DataTable.
    ''' Its rows are cleared, and case 4 resets the totals and the temp records.
    ''' </summary>
    Private Sub Clear_DGV()
        Dt = New DataTable
        Dt = DGV.DataSource
        Dt.Clear()
        DGV.DataSource = Dt
        JE_Row_Chg(4, Nothing, 0, 0)


    End Sub

    Private Sub Btndelrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btndelrow.Click
        Del_Row()
    End Sub
    ''' <summary>
    ''' The loop runs backwards so that RemoveAt does not shift rows still to be visited. The totals
    ''' and temp record are updated before each removal, while the cells can still be read. The 序号
    ''' values are renumbered only after all deletions.
    ''' </summary>
    Private Sub Del_Row()
        If MessageBox.Show("您确认要删除吗？", "删除行", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim FLAG_Sel As Boolean = False
        For i = DGV.Rows.Count - 1 To 0 Step -1


            If DGV.Rows.Item(i).Selected Then
                '计算新金额
                JE_Row_Chg(2, DGV.Rows(i), DGV.Rows(i).Cells("调拨数量").Value, DGV.Rows(i).Cells("调拨金额").Value)
                DGV.Rows.RemoveAt(i)
                FLAG_Sel = True
            End If
        Next

        If FLAG_Sel = False Then
            If Not DGV.CurrentRow Is Nothing Then
                '计算新金额
                JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("调拨数量").Value, DGV.CurrentRow.Cells("调拨金额").Value)

                DGV.Rows.Remove(DGV.CurrentRow)
                FLAG_Sel = True
            End If
        End If
        If FLAG_Sel = True Then
            Class_Dgv.OC_Dgv_XH_rewrite()

        Else
            ' The warning appears only when neither a selected row nor a current row was found.
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If
    End Sub


    ''' <summary>
    ''' DGVCOL_Sort stores the next direction per column: an empty or "asc" entry sorts ascending
    ''' now and stores "desc". The sorted view is copied into a new table and rebound, 序号 is
    ''' renumbered, and the temp records are rebuilt from the grid because their row numbers have
    ''' changed.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick

        Dim Dv As DataView = Dt.DefaultView
        Dim SortStr As String
        '存储DGV 字段的排序次数，用于正序与倒序换算
        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            SortStr = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            SortStr = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If
        ' The column name is put into the sort expression without brackets.
        Dv.Sort = DGV.Columns(e.ColumnIndex).Name & " " & SortStr
        Dt = Dv.ToTable
        DGV.DataSource = Dt
        Class_Dgv.OC_Dgv_XH_rewrite()
        MyTempSave.Mdl_临时文件.Re_Creat_ALL(TempSave_Djbh_Rq, "", cmbck.Text, YwDj_Type.Db_zsd, False, DGV)
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim Frm As New frmDgvMenu(Me, DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
        Dim frmDGVmENU_o As frmDgvMenu
        frmDGVmENU_o = Frm
        ' The column-settings dialog opens modally at the mouse position and is disposed on close;
        ' Check_Qx runs only after that.
        With frmDGVmENU_o
            .Left = Control.MousePosition.X
            .Top = Control.MousePosition.Y
            .ShowDialog()
            .Dispose()
        End With

        Check_Qx()

    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' When the save button is both enabled and visible, the document is printed as pending
        ' (Db_ydd); otherwise it is printed as a confirmed transfer (Db_zsd).
        If BtnSave.Enabled = True And BtnSave.Visible = True Then
            Prn_Dj(YwDj_Type.Db_ydd, "", False, "")
        Else
            Prn_Dj(YwDj_Type.Db_zsd, "", False, "")
        End If
    End Sub

End Class
