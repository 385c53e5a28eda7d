' Option Compare Text makes every string "=" and Select Case in this file case-insensitive. The
' code builds the purchase form's goods-line grid and adds lines to it. Dgv_init defines the
' columns and creates the shared DataTable Dt, so it must run before Add_row fills Dt. Add_row
' reads the item for the chosen warehouse and rejects disabled items. It then lets check_samp_sp
' merge or replace a duplicate line, or appends a new row. Replae_SL, Add_SL and Add_row each pass
' the row's old and new values to JE_Row_Chg.
Option Compare Text

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    '定义查询条件结构


    Private Sub focusmove_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DTPrq.KeyDown, cmbck.KeyDown, txtqlje.KeyDown, txtyfje.KeyDown, dtpfkqx.KeyDown, cmbjsfs.KeyDown, cmbdjbz.KeyDown
        '模拟回车键到tab键
        If e.KeyCode = Keys.Enter Then
            ' Acts like Tab: the arguments are forward, tab stops only, nested controls, and wrap
            ' to the first control after the last one.
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            If TypeOf (sender) Is ComboBox Then
                Dim tmp As String = CType(sender, ComboBox).Name.ToUpper
            End If
            If TypeOf (sender) Is TextBox Then
                Dim TMP As String = CType(sender, TextBox).Name.ToUpper

                ' TMP is upper-cased but Name may not be; the match still works because Option
                ' Compare Text compares case-insensitively.
                If TMP = txtqlje.Name Then
                    ' Pressing Enter in this field sends focus to Save instead of the next
                    ' control, but only while saving is possible. This overrides the focus set by
                    ' SelectNextControl above.
                    If BtnSave.Enabled And BtnSave.Visible Then
                        BtnSave.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills four parallel arrays (name, type, display flag, sort) that share one index ii. Each
    ''' line adds one column and moves ii on, except the last, so ii ends as the last index.
    ''' </summary>
    Private Sub Dgv_init()
        Dim ii As Integer = 0

        DGVCOL_name(ii) = "序号" : DGVCOL_Type(ii) = GetType(Integer) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "商品编号" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "条形码" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "商品名称" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1

        DGVCOL_name(ii) = "颜色" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "尺码" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "单位" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "数量" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "单价" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "折扣" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "金额" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "备注" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1

        DGVCOL_name(ii) = "当前仓库库存" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1

        DGVCOL_name(ii) = "款式编码" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "类别" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "货架号" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "季节" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "产地" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "品牌" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "其它属性" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = True : DGVCOL_Sort(ii) = "" : ii = ii + 1

        '总库存数，库存下限，吊牌价，零售价，零售折扣，最低零售折扣，会员价，批发价，进货价，成本单价,返点商品，返点率，积分商品,特价商品,建档时间，最后变更时间，最后进货时间 ,商品简介
        DGVCOL_name(ii) = "总库存数" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "库存下限" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "吊牌价" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "零售价" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "零售折扣" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "最低零售折扣" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "会员价" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "批发价" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "进货价" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "最后进货价" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "成本单价" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "返点商品" : DGVCOL_Type(ii) = GetType(Boolean) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "返点率" : DGVCOL_Type(ii) = GetType(Decimal) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "积分商品" : DGVCOL_Type(ii) = GetType(Boolean) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "特价商品" : DGVCOL_Type(ii) = GetType(Boolean) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "建档时间" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "最后变更时间" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "最后进货时间" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "商品简介" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = "" : ii = ii + 1
        DGVCOL_name(ii) = "图片路径" : DGVCOL_Type(ii) = GetType(String) : DGVCOL_DispFlag(ii) = False : DGVCOL_Sort(ii) = ""

        ' Trims the arrays to upper bound ii: 40 entries, indices 0 to 39, which matches the
        ' GetUpperBound loop below.
        ReDim Preserve DGVCOL_name(ii)
        ReDim Preserve DGVCOL_Type(ii)
        ReDim Preserve DGVCOL_DispFlag(ii)

        ' Dt is recreated empty on every call, so rows already added are dropped. Add_row and
        ' filed_SP_DR_ADD fill rows by these column names.
        Dt = New DataTable
        For I As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(I), DGVCOL_Type(I))
        Next

        Class_Dgv.T_Add_NO = True
        Class_Dgv.T_Dgv = Me.DGV
        Class_Dgv.T_Dt = Dt
        Class_Dgv.T_RowHeadersVisible = True
        Class_Dgv.T_SQLreader = Nothing
        Class_Dgv.T_Sumcol_hjcols = New String() {}
        Class_Dgv.T_Sumcol_Text = ""
        ' Gives the grid an identity made of the form name and grid name, e.g. "Frmjh.DGV".
        Class_Dgv.T_table_Name = Me.Name & "." & Me.DGV.Name
        Class_Dgv.T_DGVCOL_name = Me.Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Me.Get_DGVCOL_DispFlag
        Class_Dgv.OC_Dt_To_Dgv()

        ' The grid must be editable as a whole so the per-column ReadOnly settings below take
        ' effect.
        DGV.ReadOnly = False
        'disable sort button
        For I As Integer = 0 To DGV.Columns.Count - 1
            ' Without sorting, grid rows keep Dt order, so Add_row can treat the last grid row as
            ' the one it just added.
            DGV.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        If Me.BtnSave.Enabled And Me.BtnSave.Visible Then
            For I As Integer = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(I).Name
                    ' Only quantity, unit price, discount and remark can be edited. The amount is
                    ' always computed.
                    Case "数量", "单价", "折扣", "备注"
                        DGV.Columns(I).ReadOnly = False
                    Case Else
                        DGV.Columns(I).ReadOnly = True
                End Select
            Next
        Else
            ' With no usable Save button, the whole grid is locked.
            DGV.ReadOnly = True
        End If
        ' Runs after the editability setup, so the permission step sees the final column state.
        Check_Qx()

        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(Me.DGV)
    End Sub
    Private Sub Check_Qx()
        '设置权限
        Dim DGVCOL_name_NoQx_jh() As String = {"单价", "金额", "进货价", "最后进货价", "成本单价"}
        Dim DGVCOL_name_NoQx_ckkc() As String = {"当前仓库库存", "总库存数"}

        Call MyProg.Mdl_公共子程序.Set_DGV_YgQx(DGV, DGVCOL_name_NoQx_jh, DGVCOL_name_NoQx_ckkc)

        ' Without the "查看进货价" right, the four money text boxes show only "*" and the supplier
        ' arrears label is hidden. With the right, both are restored.
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") = False Then
            Me.txthjje.PasswordChar = "*"

            Me.txtyfje.PasswordChar = "*"

            Me.txtqlje.PasswordChar = "*"

            Me.txtyfzk.PasswordChar = "*"
            Me.lbgys_qkxx.Visible = False
        Else

            Me.txthjje.PasswordChar = ""

            Me.txtyfje.PasswordChar = ""

            Me.txtqlje.PasswordChar = ""

            Me.txtyfzk.PasswordChar = ""
            Me.lbgys_qkxx.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Returns 0 for no match, 1 to add the quantities together, 2 to replace the quantity, 3 to
    ''' keep both lines, 4 to stop entry, and -2 if the dialog could not be opened. A dialog result
    ''' outside these four also leaves 0.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        Dim Find_Flag As Integer = 0
        Dim I As Integer
        ' Scans from the bottom, so the most recently added matching line is the one offered.
        For I = DGV.Rows.Count - 1 To 0 Step -1
            ' A line matches when item number, colour and size are all equal, ignoring case.
            If DGV.Rows(I).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And DGV.Rows(I).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And DGV.Rows(I).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper Then
                ' The dialog gets the 1-based line number, the existing quantity, and the new item
                ' and quantity.
                Dim f2 As New frminput_samp_sp_proc(I + 1, CDec(DGV.Rows(I).Cells("数量").Value), Add_Row_Field.spbh, Add_Row_Field.sl, True)
                If f2 Is Nothing OrElse f2.IsDisposed Then Return -2
                Select Case f2.ShowDialog()
                    Case Windows.Forms.DialogResult.OK '累加两条记录
                        Find_Flag = 1
                    Case Windows.Forms.DialogResult.Yes '替换数量
                        Find_Flag = 2
                    Case Windows.Forms.DialogResult.Abort '保留两条记录
                        Find_Flag = 3
                    Case Windows.Forms.DialogResult.Cancel '终止录入
                        Find_Flag = 4
                End Select
                f2.Dispose()
                Exit For
            End If
        Next
        Select Case Find_Flag
            Case 3

            Case 1
                Add_SL(I, Add_Row_Field.sl)
            Case 2
                Replae_SL(I, Add_Row_Field.sl)
        End Select
        Return Find_Flag
    End Function
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal)
        Dim Old_SL, Old_JE As Decimal
        ' The old quantity and amount are saved before the overwrite so JE_Row_Chg gets both
        ' before and after values.
        Old_SL = CDec(DGV.Rows(r).Cells("数量").Value)
        Old_JE = CDec(DGV.Rows(r).Cells("金额").Value)
        DGV.Rows(r).Cells("数量").Value = New_SL
        ' Amount = quantity × price × discount. Example: 3 × 50 × 0.9 = 135.
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value
        Call JE_Row_Chg(3, DGV.Rows(r), Old_SL, Old_JE)
    End Sub
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        Dim Old_SL, Old_JE As Decimal
        Old_SL = CDec(DGV.Rows(r).Cells("数量").Value)
        Old_JE = CDec(DGV.Rows(r).Cells("金额").Value)
        ' Example: existing 2 plus an added 3 gives 5; at price 40 and discount 1, the amount
        ' becomes 200.
        DGV.Rows(r).Cells("数量").Value = DGV.Rows(r).Cells("数量").Value + Add_SL
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value
        Call JE_Row_Chg(3, DGV.Rows(r), Old_SL, Old_JE)
    End Sub
    ''' <summary>
    ''' Load_Dj_Flag True skips both the disabled-item check and the duplicate check, so existing
    ''' lines load as stored. Disp_jhjr_Flag also loads the item's Dgvjhjr grid.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Load_Dj_Flag As Boolean, ByVal Disp_jhjr_Flag As Boolean) As Boolean
        If Add_Row_Field.spbh Is Nothing Then Return False

        ' Quantities above the global maximum are refused before any database work.
        If Add_Row_Field.sl > MyVal.Mdl_全局常量.OC_Max_Val Then
            MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!")
            Return False
        End If

        Cursor = Cursors.WaitCursor
        Dim scClass As New Class_SP
        Dim MyReader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            ' The query selects the item by number, colour and size using "=", for the warehouse
            ' in cmbck.
            CNmain.RunSql( _
                 filed_SP_Get_SQLSTR(YwDj_Type.Jh_zsd, Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", cmbck.Text, ""), _
                 MyReader)

            ' An unknown item returns False with no message. The Finally block still closes the
            ' reader and resets the cursor.
            If MyReader.HasRows = False Then
                Return False
            End If
            ' Only the first returned row is used.
            MyReader.Read()

            If Load_Dj_Flag = False AndAlso MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_BooleanVal(MyReader("停用")) Then
                ' The cursor is reset before the message box so the box is not shown under the
                ' wait cursor.
                Me.Cursor = Cursors.Default
                MessageBox.Show("商品编号:" & Add_Row_Field.spbh & " 已经停用，不可以再录入！")
                Return False
            End If

            If Load_Dj_Flag = False Then
                ' Results 1 and 2 mean the existing line was already updated, and 4 cancels entry.
                ' Result 3, as well as 0 and -2, falls through and appends a new row.
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1
                        Return True
                    Case 2
                        Return True
                    Case 3
                    Case 4
                        Return False
                End Select
            End If

            Dim dr As DataRow = Dt.NewRow

            ' The sequence number is the row count plus one, e.g. the fourth line gets 4.
            Call filed_SP_DR_ADD(dr, MyReader, Dt.Rows.Count + 1, cmbck.Text, False)

            ''特殊处理
            dr("颜色") = Add_Row_Field.Ys : dr("尺码") = Add_Row_Field.Cm
            ' The entered colour, size, quantity, price and discount replace whatever
            ' filed_SP_DR_ADD put in these cells.
            dr("数量") = Add_Row_Field.sl : dr("单价") = Add_Row_Field.Dj : dr("折扣") = Add_Row_Field.Zk
            ' Example: 10 × 12.5 × 0.8 = 100.
            dr("金额") = Add_Row_Field.sl * Add_Row_Field.Dj * Add_Row_Field.Zk
            dr("备注") = Add_Row_Field.Bz
            Dt.Rows.Add(dr)

            Me.DGV.DataSource = Dt

            ' A new line has no previous quantity or amount, so zeros are passed.
            Call JE_Row_Chg(1, DGV.Rows(DGV.Rows.Count - 1), 0, 0)
            Call Class_Dgv.DgvRow_Row_Set_Color(DGV.Rows(DGV.Rows.Count - 1), "数量")
            ' Moves the current cell to the new last row.
            If DGV.RowCount > 0 Then DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)

            If Disp_jhjr_Flag Then
                Call Dgvjhjr_Load(Add_Row_Field.spbh, False)
            End If

            Return True
        Catch ex As Exception
            ' Any failure while building the row is reported and returns False. Finally closes the
            ' reader on every exit path.
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(MyReader) Then MyReader.Close()
        End Try
    End Function
End Class
