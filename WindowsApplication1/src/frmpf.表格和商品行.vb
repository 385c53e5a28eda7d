' Builds and runs the goods-line grid of a document form. Dgv_init fills parallel column arrays,
' builds the typed DataTable Dt from them, hands Dt and DGV to Class_Dgv, then decides which
' columns can be edited. Add_row looks up one product for the current warehouse and, when a
' matching line already exists, lets check_samp_sp merge it through Add_SL or Replae_SL; otherwise
' it appends a new DataRow. Every added or changed line passes through JE_Row_Chg, and rows are
' recolored by how far the discounted price sits above cost. Load_TempSave_Dj sets the header from
' a saved document and replays each of its lines through Add_row. Option Compare Text makes string
' comparisons and Select Case on column names case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Column order here sets column positions in Dt and the grid. There are 40 columns with
    ''' indices 0 to 39. The first 20, from 序号 to 其它属性, are shown; the last 20 are hidden but still
    ''' hold product data, such as 成本单价, which Check_DjLowCbj_Color reads.
    ''' </summary>
    Private Sub Dgv_init()
        Dim iNdex As Integer
        iNdex = 0
        DGVCOL_name(iNdex) = "序号" : DGVCOL_Type(iNdex) = GetType(Integer) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "商品编号" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "条形码" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "商品名称" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "颜色" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "尺码" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "单位" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "数量" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "单价" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "折扣" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "金额" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "备注" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "当前仓库库存" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""

        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "款式编码" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "类别" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "货架号" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "季节" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "产地" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "品牌" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "其它属性" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = True : DGVCOL_Sort(iNdex) = ""


        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "总库存数" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "库存下限" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""


        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "吊牌价" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "零售价" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "零售折扣" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "最低零售折扣" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "会员价" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "批发价" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "进货价" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "最后进货价" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "成本单价" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""


        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "返点商品" : DGVCOL_Type(iNdex) = GetType(Boolean) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "返点率" : DGVCOL_Type(iNdex) = GetType(Decimal) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""

        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "积分商品" : DGVCOL_Type(iNdex) = GetType(Boolean) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""

        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "特价商品" : DGVCOL_Type(iNdex) = GetType(Boolean) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""


        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "建档时间" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "最后变更时间" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "最后进货时间" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "商品简介" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""
        iNdex = iNdex + 1
        DGVCOL_name(iNdex) = "图片路径" : DGVCOL_Type(iNdex) = GetType(String) : DGVCOL_DispFlag(iNdex) = False : DGVCOL_Sort(iNdex) = ""

        ' Trims the arrays to the last filled index, 39, so the loop below sees an upper bound of
        ' 39 and adds exactly 40 columns.
        ReDim Preserve DGVCOL_name(iNdex)
        ReDim Preserve DGVCOL_Type(iNdex)
        ReDim Preserve DGVCOL_DispFlag(iNdex)


        ' Each column gets the type from DGVCOL_Type, so 数量, 单价, 折扣 and 金额 hold Decimal values and
        ' the amount products later in this class work on numbers.
        Dt = New DataTable
        Dim Column_Index As Integer
        Column_Index = 0
        While Column_Index <= DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(Column_Index), DGVCOL_Type(Column_Index))
            Column_Index = Column_Index + 1
        End While


        ' Class_Dgv is configured through its T_ properties first; OC_Dt_To_Dgv is called only
        ' after all of them, including the name and display-flag lists, have been set.
        Class_Dgv.T_Add_NO = True
        Class_Dgv.T_Dgv = DGV
        Class_Dgv.T_Dt = Dt
        Class_Dgv.T_RowHeadersVisible = True
        Class_Dgv.T_SQLreader = Nothing
        Class_Dgv.T_Sumcol_hjcols = {}
        Class_Dgv.T_Sumcol_Text = ""
        Class_Dgv.T_table_Name = Me.Name & "." & DGV.Name
        Class_Dgv.T_DGVCOL_name = Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag
        Class_Dgv.OC_Dt_To_Dgv()

        DGV.ReadOnly = False

        ' Turns off header-click sorting so rows stay in the order they were added.
        Dim Col_Index As Integer = 0
        While Col_Index <= DGV.Columns.Count - 1
            DGV.Columns(Col_Index).SortMode = DataGridViewColumnSortMode.NotSortable
            Col_Index = Col_Index + 1
        End While

        ' Lines can be edited only while the save button is both enabled and visible. Then only
        ' 数量, 单价, 折扣 and 备注 accept input; otherwise the whole grid is read-only.
        If Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True Then

            Dim O_Int_Col_Index As Integer = 0
            While O_Int_Col_Index <= DGV.Columns.Count - 1

                Select Case DGV.Columns(O_Int_Col_Index).Name
                    Case "数量", "单价", "折扣"
                        DGV.Columns(O_Int_Col_Index).ReadOnly = False
                    Case "备注"
                        DGV.Columns(O_Int_Col_Index).ReadOnly = False
                    Case Else
                        DGV.Columns(O_Int_Col_Index).ReadOnly = True
                End Select
                O_Int_Col_Index = O_Int_Col_Index + 1
            End While
        Else
            DGV.ReadOnly = True
        End If

        ' Runs after the ReadOnly flags above are final.
        Check_Qx()
        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub

    Private Sub Check_Qx()
        ' Passes the three purchase and cost price columns and the two stock columns to
        ' Set_DGV_YgQx as separate groups.
        Set_DGV_YgQx(DGV, {"进货价", "最后进货价", "成本单价"}, {"当前仓库库存", "总库存数"})
    End Sub

    ''' <summary>
    ''' Each function key acts only when its target control is visible, and for F1, F2, F5, F10 and
    ''' F11 also enabled, so hidden features cannot be reached from the keyboard.
    ''' </summary>
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                If Uc_kh1.Enabled Then Uc_kh1.cmbkh.SetBh(KH.Select_Bh())
            Case Keys.F3
                If BtnSelect_spbh.Visible Then BtnSelect_spbh_Click(Me, Nothing)
            Case Keys.F1
                If TxtSpbh.Visible And TxtSpbh.Enabled Then TxtSpbh.Focus()
            Case Keys.F4
                If Btncls.Visible Then
                    Clear_val(True)
                End If
            Case Keys.F7
                If Btndelrow.Visible Then Del_Row()
            Case Keys.F5
                If btnFind_dj.Visible And btnFind_dj.Enabled Then btnFind_dj_Click(Me, Nothing)
            Case Keys.F10
                If btnupdj.Visible And btnupdj.Enabled Then btnupdj_Click(Me, Nothing)
            Case Keys.F11
                If btnnextdj.Visible And btnnextdj.Enabled Then btnnextdj_Click(Me, Nothing)
        End Select
    End Sub
    ''' <summary>
    ''' Scans the grid from the bottom up for a line with the same product code, colour and size,
    ''' compared in upper case. The first match opens a dialog showing its 1-based row number,
    ''' current quantity and the new quantity. Result codes: 0 means no match, or a dialog result
    ''' not listed; 1 (OK) adds the quantity; 2 (Yes) replaces it; 3 is Abort; 4 is Cancel; -2 means
    ''' the dialog could not be shown.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        check_samp_sp = 0
        Dim Cur_row_S_index As Integer
        Cur_row_S_index = DGV.Rows.Count - 1
        While Cur_row_S_index >= 0
            If DGV.Rows(Cur_row_S_index).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And DGV.Rows(Cur_row_S_index).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And DGV.Rows(Cur_row_S_index).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper Then
                '-----当前的表格和该商品名相同
                Dim Frm As frminput_samp_sp_proc = New frminput_samp_sp_proc(Cur_row_S_index + 1, DGV.Rows(Cur_row_S_index).Cells("数量").Value, Add_Row_Field.spbh, Add_Row_Field.sl, True)

                If Frm Is Nothing OrElse Frm.IsDisposed Then
                    Return -2
                End If
                Select Case Frm.ShowDialog()
                    Case Windows.Forms.DialogResult.OK
                        check_samp_sp = 1
                    Case Windows.Forms.DialogResult.Yes
                        check_samp_sp = 2
                    Case Windows.Forms.DialogResult.Abort
                        check_samp_sp = 3
                    Case Windows.Forms.DialogResult.Cancel
                        check_samp_sp = 4
                End Select
                Frm.Dispose()
                ' Jumps past the reset to 0 below, keeping both the result code and
                ' Cur_row_S_index, which the Select below uses as the matched row.
                GoTo DisP
            End If
            Cur_row_S_index = Cur_row_S_index - 1
        End While
        ' Reached only when no row matched, so the result is 0 and no row is touched.
        check_samp_sp = 0
DisP:
        ' Only codes 1 and 2 change an existing row; code 3 changes nothing here, so Add_row goes
        ' on to add a separate line.
        Select Case check_samp_sp
            Case 1  '
                Add_SL(Cur_row_S_index, Add_Row_Field.sl)
            Case 3
            Case 2  '
                Replae_SL(Cur_row_S_index, Add_Row_Field.sl)
            Case Else '--不做处理！
        End Select
    End Function

    ''' <summary>
    ''' Old quantity and amount are read before they are overwritten, because JE_Row_Chg needs the
    ''' previous values. Example: replacing with 5 at price 20 and discount 0.9 gives an amount of 5
    ''' × 20 × 0.9 = 90.
    ''' </summary>
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal)
        Dim CurrSL As Decimal = DGV.Rows(r).Cells("数量").Value
        Dim Curr_Je As Decimal = DGV.Rows(r).Cells("金额").Value
        DGV.Rows(r).Cells("数量").Value = New_SL
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value
        JE_Row_Chg(3, DGV.Rows(r), CurrSL, Curr_Je)
    End Sub
    ''' <summary>
    ''' Adds to the existing quantity and recomputes the amount. Example: 3 + 2 = 5 at price 20 and
    ''' discount 0.9 gives 90. The old values are captured first for JE_Row_Chg.
    ''' </summary>
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        Dim CurrSL As Decimal = DGV.Rows(r).Cells("数量").Value
        Dim Curr_Je As Decimal = DGV.Rows(r).Cells("金额").Value
        DGV.Rows(r).Cells("数量").Value = DGV.Rows(r).Cells("数量").Value + Add_SL
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value
        JE_Row_Chg(3, DGV.Rows(r), CurrSL, Curr_Je)
    End Sub

    ''' <summary>
    ''' Returns True when a line was added or merged into an existing one. It returns False when the
    ''' code is missing, the quantity exceeds OC_Max_Val, the product is not found for the current
    ''' warehouse, the user cancels the merge, or an error occurs. Load_Dj_Flag skips the duplicate
    ''' check; Disp_xsjr_Flag loads Dgvxsjr for the product afterwards.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As Mdl_全局变量._Ret_Input_Val, ByVal Load_Dj_Flag As Boolean, ByVal Disp_xsjr_Flag As Boolean) As Boolean
        If Add_Row_Field.spbh Is Nothing Then Return False
        If Add_Row_Field.sl > OC_Max_Val Then
            MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!")
            Return False
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim SP_K As Class_SP = New Class_SP
        Dim Reader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            ' The lookup is filtered by cmbck.Text, so the warehouse must be chosen before lines
            ' are added.
            CNmain.RunSql(Mdl_业务单据表格.filed_SP_Get_SQLSTR(YwDj_Type.Pf_zsd, Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", cmbck.Text, ""), Reader)
            ' No matching product returns False without a message.
            If Reader.HasRows = False Then
                If Not IsNothing(Reader) Then Reader.Close()
                Me.Cursor = Cursors.Default
                Return False
            End If
            ' When loading a saved document, the duplicate dialog is skipped, so repeated lines
            ' stay as separate rows. Returning inside Try still runs Finally, which closes the
            ' reader and restores the cursor.
            If Load_Dj_Flag = False Then
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2
                        Return True
                    ' Abort and any unlisted code fall through, and a new row is added next to the
                    ' existing one.
                    Case 3
                    Case 4
                        Return False
                    Case Else
                End Select
            End If
            ' Only the first returned record is used.
            Reader.Read()
            Dim NewRow As DataRow = Dt.NewRow
            ' Fills the row from the product record, with the sequence number set to the current
            ' row count plus 1.
            filed_SP_DR_ADD(NewRow, Reader, Dt.Rows.Count + 1, Me.cmbck.Text, False)
            '---需要手动加的字段
            NewRow("颜色") = Add_Row_Field.Ys
            NewRow("尺码") = Add_Row_Field.Cm
            NewRow("数量") = Add_Row_Field.sl
            NewRow("单价") = Add_Row_Field.Dj
            NewRow("折扣") = Add_Row_Field.Zk
            NewRow("金额") = Add_Row_Field.sl * Add_Row_Field.Dj * Add_Row_Field.Zk
            NewRow("备注") = Add_Row_Field.Bz
            Dt.Rows.Add(NewRow)
            Dgv.DataSource = Dt
            ' Passes zeros as the previous quantity and amount because the line is new.
            JE_Row_Chg(1, Dgv.Rows(Dgv.Rows.Count - 1), 0, 0)
            Class_Dgv.DgvRow_Row_Set_Color(Dgv.Rows(Dgv.Rows.Count - 1), "数量")
            If Dgv.RowCount > 0 Then
                DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)
            End If
            ' -1 recolors every row, not just the new one.
            Check_DjLowCbj_Color(-1)
            If Disp_xsjr_Flag = True Then Dgvxsjr_Load(Add_Row_Field.spbh)
            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(Reader) Then Reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' RowNum -1 means all rows; any other value means that single row. The margin is (单价 × 折扣 −
    ''' 成本单价) / 成本单价 × 100. Example: 20 × 0.9 = 18 against a cost of 20 gives −10.
    ''' </summary>
    Private Sub Check_DjLowCbj_Color(ByVal RowNum As Integer)
        Dim S, E As Integer
        S = 0
        E = DGV.Rows.Count - 1
        If RowNum <> -1 Then
            S = RowNum
            E = RowNum
        End If
        Dim i As Integer
        For i = S To E
            With DGV.Rows(i)
                ' Resets the colour first so a row whose margin has improved does not keep an old
                ' warning colour.
                .DefaultCellStyle.BackColor = Color.White
                Dim DjPrice As Decimal = .Cells("单价").Value * .Cells("折扣").Value
                Dim Cbj As Decimal = .Cells("成本单价").Value
                ' Rows with no positive cost stay white; this also avoids dividing by zero below.
                If Cbj <= 0 Then Continue For
                Dim Db, DbTmpl As Decimal
                DbTmpl = DjPrice - Cbj
                Db = DbTmpl / Cbj * 100
                ' Red is checked first and ends the row with Continue For, so red always wins over
                ' yellow. Each colour applies only when its prompt setting is 1 and the margin is
                ' at or below its threshold.
                If LOA_Int_Pf_DjLowCbj_Red_Prompt = 1 Then
                    If Db <= LOA_Sng_Pf_DjLowCbj_Red_val Then
                        .DefaultCellStyle.BackColor = Color.Red
                        Continue For
                    End If
                End If
                If LOA_Int_Pf_DjLowCbj_Yelow_Prompt = 1 Then
                    If Db <= LOA_Sng_Pf_DjLowCbj_Yelow_val Then
                        .DefaultCellStyle.BackColor = Color.Yellow
                    Else

                    End If
                Else

                End If
            End With
        Next
    End Sub
    ''' <summary>
    ''' Djbh is matched against 生成日期, with single quotes doubled before it goes into the SQL text.
    ''' Returns False with a message when there are no records.
    ''' </summary>
    Public Function Load_TempSave_Dj(ByVal Djbh As String) As Boolean
        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from 临时单据 where 生成日期='" & Replace(Djbh, "'", "''") & "'")
        Me.Cursor = Cursors.WaitCursor
        Dim Zb_Row As _Ret_Input_Val
        Zb_Row = Nothing
        Dim Reader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            CNsys.RunSql(SqlStr.ToString, Reader)
            If Reader.HasRows = False Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            Dim Firstrow As Boolean = False
            While Reader.Read
                ' The header fields are taken from the first record only. The customer is set
                ' before Get_New_KhLsh reads its code, and the warehouse is set before any Add_row
                ' call, because the product lookup filters on cmbck.Text. If the saved warehouse
                ' is not in the list, cmbck keeps its current text.
                If Firstrow = False Then
                    Uc_kh1.SetMc(Reader("单位名称"))
                    If Check_CMB_Val_Exist(Me.cmbck, Reader("仓库")) Then Me.cmbck.Text = Reader("仓库")
                    TH_Flag = Reader("退货")
                    '--作废标记：
                    ZF_Flag = False
                    Cur_Dj_Type = Reader("业务类型")
                    Me.txtgh.Text = OC_Curr_Gh
                    Me.txtStoreName.Text = OC_Curr_StoreName
                    Me.Txtkhlsh.Text = KH.Get_New_KhLsh(Uc_kh1.GetBh)
                    Firstrow = True
                End If
                ' Zb_Row is reused for every record, and each field is reassigned before the call.
                ' The note is always blank.
                Zb_Row.spbh = Reader("商品编号")
                Zb_Row.Ys = Reader("颜色")
                Zb_Row.Cm = Reader("尺码")
                Zb_Row.sl = Reader("数量")
                Zb_Row.Dj = Reader("单价")
                Zb_Row.Zk = Reader("折扣")
                Zb_Row.Bz = ""

                ' Load_Dj_Flag True adds each saved line as its own row. The return value is not
                ' checked, so a line whose product is not found for the warehouse is left out
                ' while loading continues.
                Add_row(Zb_Row, True, False)
            End While
            Return True
        Catch ex As Exception
            MsgBox("读取临时保存单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(Reader) Then Reader.Close()
        End Try
    End Function
End Class
