' Edits one stored retail promotion of four kinds (the LSHD types KBXS, DPZK, RXSPZH and GDZHXS)
' in a form whose grid lists the promotion's products. The constructor fixes which panels show.
' Load_HD resets the form and fills it from the Mdl_零售活动 record. Product lookups from the code box
' or the selector button go through Add_row, which queries each product and appends a DataTable
' row. Grid edits, bulk discount changes and deletions keep the quantity and amount total boxes in
' step through JE_Row_Chg. Saving validates with Check_HD, packs the grid into the type's record
' and replaces any record stored under the loaded name.
Option Compare Text

Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.Mdl_数据库相关
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyHD
Imports WindowsApplication1.MyVal.Mdl_全局常量

Public Class frmqt_hd_input_kbxs

    ''' <summary>
    ''' Name the promotion was loaded under; empty means a new promotion. Each Save_HD_* deletes the
    ''' stored record under this name before adding the edited one, so it must hold the name the
    ''' record is stored under.
    ''' </summary>
    Private Cur_HDName As String = ""
    ''' <summary>
    ''' One of the LSHD type strings. It picks the visible panels, the hidden columns, the
    ''' validation rules and which Save_HD_* runs.
    ''' </summary>
    Private Cur_HDType As String
    Private CONST_Fsl_Color As Color = Color.Coral
    Private CONST_Zsl_Color As Color = Color.White


    ''' <summary>
    ''' Parallel column tables indexed by column position: name, data type, initial visibility, and
    ''' the next sort direction for header clicks. Dgv_init fills them and then trims the name, type
    ''' and flag arrays to the used count; the sort array keeps its full size.
    ''' </summary>
    Private DGVCOL_name(100) As String
    Private DGVCOL_Type(100) As Type
    Private DGVCOL_DispFlag(100) As Boolean
    Private DGVCOL_Sort(100) As String

    ''' <summary>
    ''' Helper that binds Dt to DGV from the column tables and colours rows; Dgv_init configures it.
    ''' </summary>
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New System.Text.StringBuilder
    ''' <summary>
    ''' Rows behind the grid. Grid row index and Dt row index must match, because Del_Row removes
    ''' from Dt by grid index; the header-click sort keeps this true by replacing Dt with its sorted
    ''' copy.
    ''' </summary>
    Private Dt As New DataTable

    Dim Sp As New Class_SP

    Dim Item_Type As String = "商品"

    ''' <summary>
    ''' Passed to the product selectors. Get_Input_State turns both off for RXSPZH and DPZK, whose
    ''' grids hide quantity.
    ''' </summary>
    Dim Allow_Edit_SL As Boolean = True
    Dim Disp_Total_Flag As Boolean = True

    ''' <summary>
    ''' Shows the totals panel for KBXS and GDZHXS, the combination panel for RXSPZH and neither for
    ''' DPZK. Both panels are hidden first so that only the type's own panel ends up visible. Under
    ''' Option Compare Text these Select Case string matches ignore case.
    ''' </summary>
    Public Sub New(ByVal HDtype As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        Cur_HDType = HDtype

        Panrxspzh.Visible = False
        Panhj.Visible = False

        Select Case Cur_HDType
            Case LSHD.KBXS
                Panhj.Visible = True
            Case LSHD.RXSPZH
                Panrxspzh.Visible = True
            Case LSHD.GDZHXS
                Panhj.Visible = True
                ' GDZHXS keeps its number (the record's BH field) in txthdmc, so the label over
                ' that box is changed.
                lbhdmc.Text = "活动编号:"
        End Select
    End Sub

    ''' <summary>
    ''' Records the name and type, resets the form, then runs the type's loader. An empty name loads
    ''' nothing and leaves a blank form for a new promotion. A type outside the four returns True
    ''' after the reset only.
    ''' </summary>
    Public Function Load_HD(ByVal HDtype As String, ByVal HDname As String) As Boolean
        Cur_HDName = HDname
        Cur_HDType = HDtype
        Clear_Val()
        Select Case HDtype
            Case LSHD.KBXS
                Return Load_HD_KBXS(HDname)
            Case LSHD.DPZK
                Return Load_HD_DPZK(HDname)
            Case LSHD.RXSPZH
                Return Load_HD_RXSPZH(HDname)
            Case LSHD.GDZHXS
                Return Load_HD_GDZHXS(HDname)
        End Select
        Return True
    End Function


    ''' <summary>
    ''' These return the arrays themselves, not copies, so Class_Dgv and frmDgvMenu work on this
    ''' form's own tables and any change made through them shows here.
    ''' </summary>
    ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            Get_DGVCOL_Name = DGVCOL_name
        End Get
    End Property
    ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Get_DGVCOL_DispFlag = DGVCOL_DispFlag
        End Get
    End Property


    ''' <summary>
    ''' Resets the header fields to today from 00:00:00 to 23:59:59, selects the no-requirement
    ''' option and the all-stores choice, and rebuilds the grid through Dgv_init, which drops
    ''' earlier rows. It then shows only the current type's label. The total boxes and the RXSPZH
    ''' panel fields are not touched here.
    ''' </summary>
    Private Sub Clear_Val()
        txthdmc.Text = ""
        txthdxq.Text = ""
        DTPrq1.Value = Get_CurToday_DateAndTime000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()
        opthdyq_noyq.Checked = True
        Uc_Select_StoreName1.Init_Val(True, False)
        Uc_Select_StoreName1.DgvStoreName_Set_StoreName_select("所有门店")
        Dgv_init()
        LBmain.Text = Cur_HDType
        Me.Text = Cur_HDType

        lbkbxs.Visible = False
        lbdpzk.Visible = False
        lbrxspzh.Visible = False
        lbgdzhxs.Visible = False

        Select Case Cur_HDType
            Case LSHD.KBXS
                lbkbxs.Visible = True
            Case LSHD.DPZK
                lbdpzk.Visible = True
            Case LSHD.RXSPZH
                lbrxspzh.Visible = True
            Case LSHD.GDZHXS
                lbgdzhxs.Visible = True
        End Select

    End Sub
    '------------------------------------------------------------------------------------
    Private Function Save_StoreName() As String
        ' Returns the store selection as one string. It is saved as HdStoreName and handed back to
        ' Load_StoreName when the promotion is loaded again.
        Dim HdStoreName As String
        HdStoreName = Uc_Select_StoreName1.Get_Select_StoreName_To_Str
        Return HdStoreName
    End Function

    Private Sub Load_StoreName(ByVal HdStoreName As String)
        Uc_Select_StoreName1.DgvStoreName_Set_StoreName_select(HdStoreName)
    End Sub
    '--------------------------------------------------------------------------------------------
    Private Sub focusmove_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthdmc.KeyDown _
        , txthdxq.KeyDown, DTPrq2.KeyDown, DTPrq1.KeyDown


        ' Enter works like Tab in these fields: SelectNextControl moves forward in tab order and
        ' wraps at the end.
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If

    End Sub


    ''' <summary>
    ''' Defines 39 columns, index 0 to 38. The first 19 (up to 其它属性) start visible and the rest
    ''' start hidden. Other code reaches columns by name, so the order here sets display order.
    ''' DGVCOL_Sort is looked up by the clicked column's index.
    ''' </summary>
    Private Sub Dgv_init()
        Dim CxI As Integer


        CxI = 0
        DGVCOL_name(CxI) = "序号"
        DGVCOL_Type(CxI) = GetType(Int32)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "商品编号"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "条形码"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "商品名称"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "颜色"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "尺码"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "单位"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True

        CxI += 1
        DGVCOL_name(CxI) = "数量"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "单价"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "折扣"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "金额"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "当前仓库库存"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "款式编码"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "类别"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "货架号"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "季节"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "产地"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "品牌"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "其它属性"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = True
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "总库存数"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "库存下限"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "吊牌价"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "零售价"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "零售折扣"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "最低零售折扣"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "会员价"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "批发价"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""


        CxI += 1
        DGVCOL_name(CxI) = "进货价"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "最后进货价"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "成本单价"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "返点商品"
        DGVCOL_Type(CxI) = GetType(Boolean)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "返点率"
        DGVCOL_Type(CxI) = GetType(Decimal)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "积分商品"
        DGVCOL_Type(CxI) = GetType(Boolean)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "特价商品"
        DGVCOL_Type(CxI) = GetType(Boolean)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "建档时间"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "最后变更时间"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "最后进货时间"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "商品简介"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""

        CxI += 1
        DGVCOL_name(CxI) = "图片路径"
        DGVCOL_Type(CxI) = GetType(String)
        DGVCOL_DispFlag(CxI) = False
        DGVCOL_Sort(CxI) = ""


        ' Trims to the used count so the loop below adds exactly the defined columns. Clear_Val
        ' calls this on every Load_HD, and after the first trim the arrays hold 39 slots, so later
        ' calls must define no more columns than that.
        ReDim Preserve DGVCOL_name(0 To CxI)
        ReDim Preserve DGVCOL_Type(0 To CxI)
        ReDim Preserve DGVCOL_DispFlag(0 To CxI)

        Dt = New DataTable
        For I = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(I), DGVCOL_Type(I))
        Next

        ' No reader is supplied, so the grid starts with Dt's columns and no rows; rows arrive
        ' later through Add_row. No sum columns are configured.
        Class_Dgv.T_Add_NO = True
        Class_Dgv.T_Dgv = DGV
        Class_Dgv.T_Dt = Dt
        Class_Dgv.T_RowHeadersVisible = True
        Class_Dgv.T_SQLreader = Nothing
        Class_Dgv.T_Sumcol_hjcols = New String() {}
        Class_Dgv.T_Sumcol_Text = ""
        Class_Dgv.T_table_Name = Me.Name & "." & DGV.Name

        Class_Dgv.T_DGVCOL_name = Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag

        Class_Dgv.OC_Dt_To_Dgv()


        ' The grid as a whole is editable, but the loop below locks every column except quantity,
        ' price and discount. DGV_CellValidating recalculates the amount from those three.
        DGV.ReadOnly = False

        ' Built-in sorting is turned off so the grid never reorders rows by itself;
        ' DGV_ColumnHeaderMouseClick sorts Dt instead and rebinds it.
        For I = 0 To DGV.Columns.Count - 1
            '设置表格列为不可排序
            DGV.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        For I = 0 To DGV.Columns.Count - 1
            Select Case DGV.Columns(I).Name
                Case "数量", "单价", "折扣"
                    DGV.Columns(I).ReadOnly = False
                Case Else
                    DGV.Columns(I).ReadOnly = True
            End Select
        Next
        ' Runs last so the permission and type-based hiding overrides the DispFlag visibility set
        ' above.
        Check_Qx()
    End Sub
    ''' <summary>
    ''' Receives two column lists, purchase or cost price columns and stock columns, and then hides
    ''' columns by promotion type. BtnDgvSet_Click calls it again after the column menu closes.
    ''' </summary>
    Private Sub Check_Qx()
        Dim Col_Ygrole_no_View_Cols() As String = { _
            "进货价", _
            "最后进货价", _
            "成本单价"}

        Dim Col_Ygrole_no_Cols() As String = {"当前仓库库存", "总库存数"}

        '隐藏员工不可用的列
        Call Set_DGV_YgQx(DGV, Col_Ygrole_no_View_Cols, Col_Ygrole_no_Cols)

        ' DPZK stores only price and discount per product, so quantity and amount are hidden.
        ' RXSPZH stores only code, colour and size per row, with the count and the price or
        ' discount held in its panel, so all four columns are hidden.
        Select Case Cur_HDType
            Case LSHD.DPZK
                DGV.Columns("数量").Visible = False
                DGV.Columns("金额").Visible = False

            Case LSHD.RXSPZH

                DGV.Columns("数量").Visible = False
                DGV.Columns("单价").Visible = False
                DGV.Columns("折扣").Visible = False
                DGV.Columns("金额").Visible = False

        End Select

    End Sub

    '------------------------------------------------------------------------------------------------------------

    Private Sub frmset_spcx_dj_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        ' Asks only while the save button is usable and the grid has rows. BtnSave_Click detaches
        ' the grid after a successful save, so this finds no rows and the form closes without
        ' asking.
        If BtnSave.Enabled = True And BtnSave.Visible = True Then
            If DGV.Rows.Count > 0 Then
                If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub frmkcpd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Keyboard shortcuts. Each acts only when its control is visible, and F1 also needs the
        ' code box enabled. F3 calls the selector button's handler directly.
        Select Case e.KeyCode
            Case Keys.F3
                If BtnSelect_spbh.Visible = True Then
                    Call BtnSelect_spbh_Click(Me, Nothing)
                End If
            Case Keys.F1
                If TxtSpbh.Visible = True And TxtSpbh.Enabled = True Then
                    TxtSpbh.Focus()
                End If
            Case Keys.F4
                If Btncls.Visible = True Then
                    Call Clear_DGV()
                End If

            Case Keys.F7
                If Btndelrow.Visible = True Then
                    Call Del_Row()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Returns 4 and shows a message when a grid row already has the same product code, colour and
    ''' size, compared in upper case; otherwise returns 0. The scan runs from the bottom, so the
    ''' reported row is the last match. Each of the three cells must hold a value, since ToString is
    ''' called on it.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        Dim I As Integer
        I = 0
        For I = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(I).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And _
                DGV.Rows(I).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And _
                DGV.Rows(I).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper Then
                MessageBox.Show("在表格的第:" & (I + 1).ToString & "行已有相同的商品，不可以重复录入！")
                Return 4
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Looks up the product by exact code, colour and size and builds a Dt row from the reader. It
    ''' then overwrites colour, size, quantity, price and discount with the input and sets amount =
    ''' quantity × price × discount; for example, 2 × 100 × 0.8 = 160. It returns False when the
    ''' code is Nothing, no product matches, the duplicate check fails or an exception occurs.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Load_Dj_Flag As Boolean) As Boolean
        Dim Trow As DataRow
        Dim Dr As OleDb.OleDbDataReader = Nothing

        If Add_Row_Field.spbh Is Nothing Then
            Return False
        End If

        Cursor = Cursors.WaitCursor
        Dim Sp As New Class_SP

        Try
            ' The "=" argument asks for an exact match on code, colour and size; the fuzzy "like"
            ' search happens earlier, in the selector.
            CNmain.RunSql(filed_SP_Get_SQLSTR("", Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", "", ""), Dr)

            If Dr.HasRows = False Then
                If IsNothing(Dr) = False Then
                    Dr.Close()
                End If
                Cursor = Cursors.Default
                Return False
            End If

            ' Load_Dj_Flag True means a saved promotion is being loaded. Its rows are taken as
            ' stored, with no duplicate check. Return value 4 stops here; 0 goes on to add the
            ' row.
            If Load_Dj_Flag = False Then
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2
                        Return True
                    Case 4
                        Return False
                End Select
            End If


            Dr.Read()
            Trow = Dt.NewRow
            ' Fills the product columns from the reader's current record; the assignments below
            ' then replace whatever it put into colour, size, quantity, price, discount and
            ' amount.
            Call filed_SP_DR_ADD(Trow, Dr, Dt.Rows.Count + 1, "", False)
            Trow("颜色") = Add_Row_Field.Ys
            Trow("尺码") = Add_Row_Field.Cm
            Trow("数量") = Add_Row_Field.sl
            Trow("单价") = Add_Row_Field.Dj
            Trow("折扣") = Add_Row_Field.Zk
            Trow("金额") = Add_Row_Field.sl * Add_Row_Field.Dj * Add_Row_Field.Zk
            If IsNumeric(Add_Row_Field.Already_Sale_Num) = False Then
                Add_Row_Field.Already_Sale_Num = 0
            End If
            If Add_Row_Field.Already_Sale_Num = Con_NotVal Then
                Add_Row_Field.Already_Sale_Num = 0
            End If

            Dt.Rows.Add(Trow)
            DGV.DataSource = Dt

            ' Totals are only updated for interactive adds. The KBXS and GDZHXS loaders set the
            ' totals from the stored record, so adding their rows here would count them twice.
            If Load_Dj_Flag = False Then
                Call JE_Row_Chg(1, DGV.Rows(DGV.Rows.Count - 1), 0, 0)
            End If
            ' The new row is addressed as the grid's last row, since Dt.Rows.Add appends at the
            ' end and the grid is bound to Dt.
            Class_Dgv.DgvRow_Row_Set_Color(DGV.Rows(DGV.Rows.Count - 1), "数量")

            If DGV.RowCount > 0 Then
                DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)
            End If

            Return True

        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Cursor = Cursors.Default
            If IsNothing(Dr) = False Then
                Dr.Close()
            End If
        End Try

    End Function
    '------------------------------------------------------------------------------------------------------------
    Public Function Load_HD_KBXS(ByVal hdmc As String) As Boolean

        ' Reads the stored record and copies only element 0 into the controls. HDYQ values 0, 1
        ' and 2 select the three requirement options; any other value keeps Clear_Val's default.
        ' Totals come from the stored HDhjje and HDhjsl. Each stored row goes through Add_row with
        ' Load_Dj_Flag True, and its result is not checked, so a product that no longer matches is
        ' left out without a message. An empty name returns True with nothing loaded.
        Dim HD_KBXS() As Mdl_零售活动._HD_KBXS

        Dim Row_Field As Mdl_全局变量._Ret_Input_Val

        Try
            If hdmc = "" Then
                Return True
            End If

            HD_KBXS = Mdl_零售活动.HD_KBXS_Read_ALL(hdmc)
            If IsNothing(HD_KBXS) Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            Cursor = Cursors.WaitCursor

            txthdmc.Text = HD_KBXS(0).mc
            txthdxq.Text = HD_KBXS(0).bz
            DTPrq1.Value = HD_KBXS(0).StartTime
            DTPrq2.Value = HD_KBXS(0).EndTime

            Select Case HD_KBXS(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select

            Load_StoreName(HD_KBXS(0).HdStoreName)
            txthjje.Text = HD_KBXS(0).HDhjje.ToString(LOA_Str_dj_xsd)
            txthjsl.Text = HD_KBXS(0).HDhjsl.ToString(OC_format_Num)

            Row_Field = Nothing

            ' Stored rows are parallel arrays, one entry per product at the same index, rebuilt
            ' into one input record per row.
            For I = 0 To HD_KBXS(0).HDspbh.GetUpperBound(0)
                Row_Field.spbh = HD_KBXS(0).HDspbh(I)
                Row_Field.Ys = HD_KBXS(0).HDspys(I)
                Row_Field.Cm = HD_KBXS(0).HDspcm(I)
                Row_Field.sl = HD_KBXS(0).HDspsl(I)
                Row_Field.Dj = HD_KBXS(0).HDspdj(I)
                Row_Field.Zk = HD_KBXS(0).HDspzk(I)
                Add_row(Row_Field, True)
            Next
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Cursor = Cursors.Default
        End Try

    End Function
    Public Function Load_HD_GDZHXS(ByVal hdmc As String) As Boolean

        ' Follows the same steps as Load_HD_KBXS, except that the name box is filled from the
        ' record's BH field.
        Dim HD_GDZHXS() As Mdl_零售活动._HD_GDZHXS

        Dim Row_Field As Mdl_全局变量._Ret_Input_Val

        Try
            If hdmc = "" Then
                Return True
            End If

            HD_GDZHXS = Mdl_零售活动.HD_GDZHXS_Read_ALL(hdmc)
            If IsNothing(HD_GDZHXS) Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            Cursor = Cursors.WaitCursor

            txthdmc.Text = HD_GDZHXS(0).BH
            txthdxq.Text = HD_GDZHXS(0).bz
            DTPrq1.Value = HD_GDZHXS(0).StartTime
            DTPrq2.Value = HD_GDZHXS(0).EndTime

            Select Case HD_GDZHXS(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select

            Load_StoreName(HD_GDZHXS(0).HdStoreName)
            txthjje.Text = HD_GDZHXS(0).HDhjje.ToString(LOA_Str_dj_xsd)
            txthjsl.Text = HD_GDZHXS(0).HDhjsl.ToString(OC_format_Num)

            Row_Field = Nothing

            For I = 0 To HD_GDZHXS(0).HDspbh.GetUpperBound(0)
                Row_Field.spbh = HD_GDZHXS(0).HDspbh(I)
                Row_Field.Ys = HD_GDZHXS(0).HDspys(I)
                Row_Field.Cm = HD_GDZHXS(0).HDspcm(I)
                Row_Field.sl = HD_GDZHXS(0).HDspsl(I)
                Row_Field.Dj = HD_GDZHXS(0).HDspdj(I)
                Row_Field.Zk = HD_GDZHXS(0).HDspzk(I)
                Add_row(Row_Field, True)
            Next
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Cursor = Cursors.Default
        End Try

    End Function
    Public Function Load_HD_DPZK(ByVal hdmc As String) As Boolean

        ' Follows the same steps as Load_HD_KBXS, but no totals are read. Stored rows carry price
        ' and discount only, so quantity is set to 1 and each row's amount becomes price ×
        ' discount, for example 50 × 0.9 = 45.
        Dim HD_DPZK() As Mdl_零售活动._HD_DPZK

        Dim Row_Field As Mdl_全局变量._Ret_Input_Val

        Try
            If hdmc = "" Then
                Return True
            End If

            HD_DPZK = Mdl_零售活动.HD_DPZK_Read_ALL(hdmc)
            If IsNothing(HD_DPZK) Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            Cursor = Cursors.WaitCursor

            txthdmc.Text = HD_DPZK(0).mc
            txthdxq.Text = HD_DPZK(0).bz
            DTPrq1.Value = HD_DPZK(0).StartTime
            DTPrq2.Value = HD_DPZK(0).EndTime

            Select Case HD_DPZK(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select

            Load_StoreName(HD_DPZK(0).HdStoreName)

            Row_Field = Nothing

            For I = 0 To HD_DPZK(0).HDspbh.GetUpperBound(0)
                Row_Field.spbh = HD_DPZK(0).HDspbh(I)
                Row_Field.Ys = HD_DPZK(0).HDspys(I)
                Row_Field.Cm = HD_DPZK(0).HDspcm(I)
                Row_Field.sl = 1
                Row_Field.Dj = HD_DPZK(0).HDspdj(I)
                Row_Field.Zk = HD_DPZK(0).HDspzk(I)
                Add_row(Row_Field, True)
            Next
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Cursor = Cursors.Default
        End Try

    End Function
    Public Function Load_HD_RXSPZH(ByVal hdmc As String) As Boolean

        ' Stored rows carry only code, colour and size. Quantity, price and discount are set to 1
        ' just to fill the hidden columns. The shared count and the price or discount go to the
        ' panel fields.
        Dim HD_RXSPZH() As Mdl_零售活动._HD_RXSPZH

        Dim Row_Field As Mdl_全局变量._Ret_Input_Val

        Try
            If hdmc = "" Then
                Return True
            End If

            HD_RXSPZH = Mdl_零售活动.HD_RXSPZH_Read_ALL(hdmc)
            If HD_RXSPZH Is Nothing Then
                MessageBox.Show("读取活动详情失败！")
                Return False
            End If

            Cursor = Cursors.WaitCursor

            txthdmc.Text = HD_RXSPZH(0).mc
            txthdxq.Text = HD_RXSPZH(0).bz
            DTPrq1.Value = HD_RXSPZH(0).StartTime
            DTPrq2.Value = HD_RXSPZH(0).EndTime

            Select Case HD_RXSPZH(0).HDYQ
                Case 0
                    opthdyq_noyq.Checked = True
                Case 1
                    opthdyq_NoSampTypeHd.Checked = True
                Case 2
                    opthdyq_NoAllHd.Checked = True
            End Select
            Load_StoreName(HD_RXSPZH(0).HdStoreName)
            txtrxspzh_hdsl.Text = HD_RXSPZH(0).HDsl.ToString(OC_format_Num)

            ' -1 marks the mode that was not chosen. HDdj = -1 means the discount option was saved
            ' and HDZK = -1 means the price option; Save_HD_RXSPZH sets both to -1 and then fills
            ' only the chosen one.
            If HD_RXSPZH(0).HDdj = -1 Then
                optrxspzh_zk.Checked = True
                txtrxspzh_zk.Text = HD_RXSPZH(0).HDZK.ToString(OC_format_ZK_Xsd)
                txtrxspzh_dj.Text = ""
            End If

            If HD_RXSPZH(0).HDZK = -1 Then
                optrxspzh_dj.Checked = True
                txtrxspzh_dj.Text = HD_RXSPZH(0).HDdj.ToString(LOA_Str_dj_xsd)
                txtrxspzh_zk.Text = ""
            End If

            Row_Field = Nothing

            For I = 0 To HD_RXSPZH(0).HDspbh.GetUpperBound(0)
                Row_Field.spbh = HD_RXSPZH(0).HDspbh(I)
                Row_Field.Ys = HD_RXSPZH(0).HDspys(I)
                Row_Field.Cm = HD_RXSPZH(0).HDspcm(I)
                Row_Field.sl = 1
                Row_Field.Dj = 1
                Row_Field.Zk = 1
                Add_row(Row_Field, True)
            Next
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Cursor = Cursors.Default
        End Try

    End Function

    '------------------------------------------------------------------------------------------------------------

    Private Sub DGV_CellValidating(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating

        ' Checks a typed quantity, price or discount before the edit commits, writes it into the
        ' cell and recalculates the amount and totals. Non-numeric input, values above OC_Max_Val
        ' and discounts refused by Check_Zk_validate_Flag cancel the edit and keep the cell in
        ' edit mode. Nothing is checked while the whole grid is read-only.
        If DGV.ReadOnly = True Then Exit Sub

        Dim RowIndex As Integer
        Dim Col_Name As String
        Dim NewZK, Old_Row_Dj, Row_Dj, Row_Sl, Row_Je As Decimal

        RowIndex = e.RowIndex
        Col_Name = DGV.Columns(e.ColumnIndex).Name.ToString

        Select Case Col_Name
            Case "数量", "单价", "折扣"

                Try
                    If Not IsNumeric(e.FormattedValue.ToString) Then
                        e.Cancel = True
                        MsgBox("要求录入数字！", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' The old amount and quantity are read before the new value is written, so
                    ' that JE_Row_Chg case 3 can take them out of the totals.
                    Row_Je = 0
                    Row_Sl = 0
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("金额").Value) Then
                        Row_Je = DGV.Rows(e.RowIndex).Cells("金额").Value
                    End If
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("数量").Value) Then
                        Row_Sl = DGV.Rows(e.RowIndex).Cells("数量").Value
                    End If

                    Select Case DGV.Columns(e.ColumnIndex).Name.ToString
                        Case "数量", "单价"
                            If CDec(e.FormattedValue.ToString) > OC_Max_Val Then
                                MsgBox("您录入的数值过大，请检查！")
                                e.Cancel = True
                                Exit Sub
                            End If
                            ' Writing the parsed value now makes the amount below use the new
                            ' number, not the cell's previous value.
                            DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
                        Case "折扣"
                            NewZK = CDec(e.FormattedValue.ToString)
                            If Check_Zk_validate_Flag(NewZK) = False Then
                                e.Cancel = True
                                Exit Sub
                            End If
                            DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = NewZK

                    End Select

                    ' Row_Dj holds the quantity here, so the amount is discount × quantity ×
                    ' price. For example, with totals 100 and 10 and a row of 2 × 10 × 1 = 20,
                    ' changing the quantity to 3 gives an amount of 30 and totals of 100 − 20 + 30
                    ' = 110 and 10 − 2 + 3 = 11.
                    NewZK = DGV.Rows(e.RowIndex).Cells("折扣").Value
                    Old_Row_Dj = DGV.Rows(e.RowIndex).Cells("单价").Value
                    Row_Dj = DGV.Rows(e.RowIndex).Cells("数量").Value
                    DGV.Rows(e.RowIndex).Cells("金额").Value = NewZK * Row_Dj * Old_Row_Dj
                    Call JE_Row_Chg(3, DGV.Rows(e.RowIndex), Row_Sl, Row_Je)
                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                End Try
        End Select


    End Sub

    '------------------------------------------------------------------------------------------------------------

    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal _
        , ByVal Souje As Decimal)
        'Row_Proc = 1 :增加行，=2删除行，=3:数量金额改变，=4:清空

        Call Class_Dgv.DgvRow_Row_Set_Color(dr, "数量")

        ' The running totals live only in the two text boxes. Each call parses them back (a
        ' non-numeric box counts as 0), applies the row's change and writes them out in the amount
        ' and number formats. For case 3 the caller must pass the quantity and amount the row had
        ' before the cells were changed.
        Dim Row_fsl, Row_Dj, Row_Zk, Row_Sl, Row_Je As Decimal
        Dim Now_Sl, Now_Je As Decimal

        Row_Dj = 0
        Row_Sl = 0
        Row_Zk = 0
        Row_Je = 0
        Row_fsl = 0

        Now_Je = 0
        Now_Sl = 0
        If IsNumeric(txthjje.Text) Then
            Now_Je = txthjje.Text
        End If
        If IsNumeric(txthjsl.Text) Then
            Now_Sl = txthjsl.Text
        End If

        Select Case Row_Proc
            Case 1  '增加行
                Row_Je = dr.Cells("金额").Value
                Row_Sl = dr.Cells("数量").Value
                txthjje.Text = (Now_Je + Row_Je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (Now_Sl + Row_Sl).ToString(OC_format_Num)
            Case 3
                Row_Je = dr.Cells("金额").Value
                Row_Sl = dr.Cells("数量").Value

                txthjje.Text = (Now_Je - Souje + Row_Je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (Now_Sl - Sousl + Row_Sl).ToString(OC_format_Num)
            Case 2

                Row_Je = dr.Cells("金额").Value
                Row_Sl = dr.Cells("数量").Value

                txthjje.Text = (Now_Je - Row_Je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (Now_Sl - Row_Sl).ToString(OC_format_Num)
            Case 4
                txthjje.Text = 0.ToString(LOA_Str_dj_xsd)
                txthjsl.Text = 0.ToString(OC_format_Num)
        End Select

    End Sub
    '-------------------------------------------------------------------------------------------------------------
    '录入明细
    Private Sub Btncls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles Btncls.Click
        ' F4 reaches the same Clear_DGV call.
        Call Clear_DGV()
    End Sub
    Private Sub Clear_DGV()
        ' Dt is pointed at the grid's current source, so Dt and the grid share one table. Clear
        ' removes rows but keeps the columns, and case 4 then zeroes both totals.
        Dt = New DataTable
        Dt = DGV.DataSource
        Dt.Clear()
        DGV.DataSource = Dt
        Call JE_Row_Chg(4, Nothing, 0, 0)
    End Sub
    Private Sub Btndelrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btndelrow.Click
        Call Del_Row()
    End Sub
    ''' <summary>
    ''' Deletes every selected row, or the current row if none is selected, and takes each row out
    ''' of the totals before it is removed. Walking from the bottom keeps the indexes of rows not
    ''' yet visited valid during removal. Removal goes through Dt by grid index, which relies on Dt
    ''' and the grid staying aligned.
    ''' </summary>
    Private Sub Del_Row()
        Dim Del_Flag As Boolean = False
        For I = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(I).Selected = True Then
                Call JE_Row_Chg(2, DGV.Rows(I), DGV.Rows(I).Cells("数量").Value, DGV.Rows(I).Cells("金额").Value)
                Dt.Rows.RemoveAt(I)
                Del_Flag = True
            End If
        Next

        If Del_Flag = False Then
            If DGV.CurrentRow Is Nothing = False Then
                Call JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("数量").Value, DGV.CurrentRow.Cells("金额").Value)
                Dt.Rows.RemoveAt(DGV.CurrentRow.Index)
                Del_Flag = True
            End If
        End If
        If Del_Flag = True Then
            Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column, alternating per column between ascending and descending, with
    ''' ascending first; an empty entry counts as not yet sorted. Dt is replaced by the sorted copy
    ''' and rebound, so Dt row indexes equal grid row indexes again for Del_Row and later edits.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick

        Dim DVW As DataView = Dt.DefaultView
        Dim sort As String

        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            sort = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            sort = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If
        DVW.Sort = DGV.Columns(e.ColumnIndex).Name & " " & sort
        Dt = DVW.ToTable()
        DGV.DataSource = Dt


        Class_Dgv.OC_Dgv_XH_rewrite()
    End Sub

    ''' <summary>
    ''' Opens the column menu at the mouse position with this form's column tables. Check_Qx is
    ''' applied again afterwards, so the permission and type-based hiding holds whatever the menu
    ''' changed.
    ''' </summary>
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        With New frmDgvMenu(Me, DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
            .Left = MousePosition.X
            .Top = MousePosition.Y
            .ShowDialog()
            .Dispose()
        End With
        Call Check_Qx()

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Btnclose.Click
        Me.Close()
    End Sub
    '------------------------------------------------------------------------------------------------
    Private Function Check_HD() As Boolean
        ' Common checks come first: a name and at least one row. KBXS and GDZHXS then refuse any
        ' row whose quantity is 0. RXSPZH needs a count above 0, one of the price and discount
        ' options, and either a price above 0 or a discount in (0, 1]; so 0.85 passes while 1.2 or
        ' 0 fail. DPZK has no further checks.
        Dim I As Integer

        If txthdmc.Text = "" Then
            MessageBox.Show("请先录入【活动名称】！")
            Return False
        End If

        If DGV.Rows.Count = 0 Then
            MessageBox.Show("请先录入活动的商品！")
            Return False
        End If

        Select Case Cur_HDType
            Case LSHD.KBXS, LSHD.GDZHXS
                For I = 0 To DGV.Rows.Count - 1
                    If DGV.Rows(I).Cells("数量").Value = 0 Then
                        MessageBox.Show("第" & (I + 1).ToString & "行的商品数量为0，保存失败！")
                        Return False
                    End If
                Next

            Case LSHD.RXSPZH

                If IsNumeric(txtrxspzh_hdsl.Text) = False Then
                    MessageBox.Show("请先录入满足活动条件的数量！")
                    txtrxspzh_hdsl.Focus()
                    Return False
                End If
                If CDec(txtrxspzh_hdsl.Text) <= 0 Then
                    MessageBox.Show("满足活动条件的数量要求大于0！")
                    txtrxspzh_hdsl.Focus()
                    Return False
                End If

                If Not optrxspzh_dj.Checked And Not optrxspzh_zk.Checked Then
                    MessageBox.Show("请先择活动的优惠方式:单价、折扣！")
                    Return False
                End If

                If optrxspzh_dj.Checked = True Then
                    If IsNumeric(txtrxspzh_dj.Text) = False Then
                        MessageBox.Show("请先录入活动商品的单价！")
                        txtrxspzh_dj.Focus()
                        Return False
                    End If
                    If CDec(txtrxspzh_dj.Text) <= 0 Then
                        MessageBox.Show("活动商品的单价要求大于0！")
                        txtrxspzh_dj.Focus()
                        Return False
                    End If
                End If
                If optrxspzh_zk.Checked = True Then
                    If IsNumeric(txtrxspzh_zk.Text) = False Then
                        MessageBox.Show("请先录入活动商品的折扣！")
                        txtrxspzh_zk.Focus()
                        Return False
                    End If
                    If CDec(txtrxspzh_zk.Text) <= 0 Or CDec(txtrxspzh_zk.Text) > 1 Then
                        MessageBox.Show("活动商品的折扣，要求大于0，小于等于1 ")
                        txtrxspzh_zk.Focus()
                        Return False
                    End If
                End If

        End Select

        Return True

    End Function

    ''' <summary>
    ''' Runs Check_HD first. It copies the header fields, the totals converted from the text boxes,
    ''' and each row's code, colour, size, quantity, price and discount into parallel arrays of the
    ''' record, then replaces the stored record. Any exception shows one generic failure message and
    ''' returns False.
    ''' </summary>
    Private Function Save_HD_KBXS() As Boolean

        Dim HD_KBXS As Mdl_零售活动._HD_KBXS
        Try

            If Check_HD() = False Then
                Return False
            End If

            HD_KBXS = Nothing
            HD_KBXS.mc = txthdmc.Text
            HD_KBXS.bz = txthdxq.Text
            HD_KBXS.StartTime = DTPrq1.Value
            HD_KBXS.EndTime = DTPrq2.Value
            ' Uses the same 0, 1 and 2 mapping that the loaders read back into the options.
            If opthdyq_noyq.Checked = True Then
                HD_KBXS.HDYQ = 0
            End If
            If opthdyq_NoSampTypeHd.Checked = True Then
                HD_KBXS.HDYQ = 1
            End If
            If opthdyq_NoAllHd.Checked = True Then
                HD_KBXS.HDYQ = 2
            End If

            HD_KBXS.HdStoreName = Save_StoreName()
            HD_KBXS.HDhjje = txthjje.Text

            HD_KBXS.HDhjsl = txthjsl.Text

            ' Arrays run from 0 to Rows.Count − 1; Check_HD has already made sure there is at
            ' least one row.
            ReDim HD_KBXS.HDspbh(0 To DGV.Rows.Count - 1)
            ReDim HD_KBXS.HDspys(0 To DGV.Rows.Count - 1)
            ReDim HD_KBXS.HDspcm(0 To DGV.Rows.Count - 1)
            ReDim HD_KBXS.HDspsl(0 To DGV.Rows.Count - 1)
            ReDim HD_KBXS.HDspdj(0 To DGV.Rows.Count - 1)
            ReDim HD_KBXS.HDspzk(0 To DGV.Rows.Count - 1)

            For I = 0 To DGV.Rows.Count - 1
                HD_KBXS.HDspbh(I) = DGV.Rows(I).Cells("商品编号").Value
                HD_KBXS.HDspys(I) = DGV.Rows(I).Cells("颜色").Value
                HD_KBXS.HDspcm(I) = DGV.Rows(I).Cells("尺码").Value
                HD_KBXS.HDspsl(I) = DGV.Rows(I).Cells("数量").Value
                HD_KBXS.HDspdj(I) = DGV.Rows(I).Cells("单价").Value
                HD_KBXS.HDspzk(I) = DGV.Rows(I).Cells("折扣").Value
            Next

            ' A non-empty Cur_HDName means an existing promotion is being edited. The stored
            ' record under the old name is deleted and the whole promotion is added again, so a
            ' changed name or number replaces the old entry. If the delete fails, nothing is
            ' added; if the add fails, the stored record is added back.
            Dim Old_HD As Mdl_零售活动._HD_KBXS() = Nothing
            If Cur_HDName <> "" Then
                Old_HD = Mdl_零售活动.HD_KBXS_Read_ALL(Cur_HDName)
                If Mdl_零售活动.Del_hdmc(Cur_HDName) = False Then
                    Return False
                End If
            End If
            If Mdl_零售活动.HD_KBXS_Add(HD_KBXS) = False Then
                If Old_HD IsNot Nothing AndAlso Old_HD.Length > 0 Then Mdl_零售活动.HD_KBXS_Add(Old_HD(0))
                Return False
            End If
            Save_HD_KBXS = True
        Catch
            MessageBox.Show("保存活动失败！")
            Save_HD_KBXS = False
        End Try

    End Function
    Private Function Save_HD_GDZHXS() As Boolean

        ' Works like Save_HD_KBXS and uses the same delete-then-add replacement; the name box is
        ' saved into the BH field.
        Dim HD_GDZHXS As Mdl_零售活动._HD_GDZHXS
        Try

            If Check_HD() = False Then
                Return False
            End If

            HD_GDZHXS = Nothing
            HD_GDZHXS.BH = txthdmc.Text
            HD_GDZHXS.bz = txthdxq.Text
            HD_GDZHXS.StartTime = DTPrq1.Value
            HD_GDZHXS.EndTime = DTPrq2.Value

            If opthdyq_noyq.Checked = True Then
                HD_GDZHXS.HDYQ = 0
            End If
            If opthdyq_NoSampTypeHd.Checked = True Then
                HD_GDZHXS.HDYQ = 1
            End If
            If opthdyq_NoAllHd.Checked = True Then
                HD_GDZHXS.HDYQ = 2
            End If

            HD_GDZHXS.HdStoreName = Save_StoreName()
            HD_GDZHXS.HDhjje = txthjje.Text
            HD_GDZHXS.HDhjsl = txthjsl.Text

            ReDim HD_GDZHXS.HDspbh(0 To DGV.Rows.Count - 1)
            ReDim HD_GDZHXS.HDspys(0 To DGV.Rows.Count - 1)
            ReDim HD_GDZHXS.HDspcm(0 To DGV.Rows.Count - 1)
            ReDim HD_GDZHXS.HDspsl(0 To DGV.Rows.Count - 1)
            ReDim HD_GDZHXS.HDspdj(0 To DGV.Rows.Count - 1)
            ReDim HD_GDZHXS.HDspzk(0 To DGV.Rows.Count - 1)

            For I = 0 To DGV.Rows.Count - 1
                HD_GDZHXS.HDspbh(I) = DGV.Rows(I).Cells("商品编号").Value
                HD_GDZHXS.HDspys(I) = DGV.Rows(I).Cells("颜色").Value
                HD_GDZHXS.HDspcm(I) = DGV.Rows(I).Cells("尺码").Value
                HD_GDZHXS.HDspsl(I) = DGV.Rows(I).Cells("数量").Value
                HD_GDZHXS.HDspdj(I) = DGV.Rows(I).Cells("单价").Value
                HD_GDZHXS.HDspzk(I) = DGV.Rows(I).Cells("折扣").Value
            Next

            Dim Old_HD As Mdl_零售活动._HD_GDZHXS() = Nothing
            If Cur_HDName <> "" Then
                Old_HD = Mdl_零售活动.HD_GDZHXS_Read_ALL(Cur_HDName)
                If Mdl_零售活动.Del_hdmc(Cur_HDName) = False Then
                    Return False
                End If
            End If
            If Mdl_零售活动.HD_GDZHXS_Add(HD_GDZHXS) = False Then
                If Old_HD IsNot Nothing AndAlso Old_HD.Length > 0 Then Mdl_零售活动.HD_GDZHXS_Add(Old_HD(0))
                Return False
            End If
            Save_HD_GDZHXS = True
        Catch
            MessageBox.Show("保存活动失败！")
            Save_HD_GDZHXS = False
        End Try

    End Function

    Private Function Save_HD_RXSPZH() As Boolean

        ' Saves the product count (HDspzl, the row count), the shared count from txtrxspzh_hdsl
        ' and, per row, only code, colour and size. HDdj and HDZK both start at -1, and only the
        ' checked option's value replaces its -1; this is how Load_HD_RXSPZH tells the two modes
        ' apart.
        Dim HD_RXSPZH As Mdl_零售活动._HD_RXSPZH
        Try

            If Check_HD() = False Then
                Return False
            End If

            HD_RXSPZH = Nothing
            HD_RXSPZH.mc = txthdmc.Text
            HD_RXSPZH.bz = txthdxq.Text
            HD_RXSPZH.StartTime = DTPrq1.Value
            HD_RXSPZH.EndTime = DTPrq2.Value

            If opthdyq_noyq.Checked = True Then
                HD_RXSPZH.HDYQ = 0
            End If
            If opthdyq_NoSampTypeHd.Checked = True Then
                HD_RXSPZH.HDYQ = 1
            End If
            If opthdyq_NoAllHd.Checked = True Then
                HD_RXSPZH.HDYQ = 2
            End If

            HD_RXSPZH.HDspzl = DGV.Rows.Count
            HD_RXSPZH.HdStoreName = Save_StoreName()
            HD_RXSPZH.HDsl = txtrxspzh_hdsl.Text
            HD_RXSPZH.HDdj = -1
            HD_RXSPZH.HDZK = -1

            If optrxspzh_dj.Checked = True Then
                HD_RXSPZH.HDdj = txtrxspzh_dj.Text
            End If
            If optrxspzh_zk.Checked = True Then
                HD_RXSPZH.HDZK = txtrxspzh_zk.Text
            End If


            ReDim HD_RXSPZH.HDspbh(0 To DGV.Rows.Count - 1)
            ReDim HD_RXSPZH.HDspys(0 To DGV.Rows.Count - 1)
            ReDim HD_RXSPZH.HDspcm(0 To DGV.Rows.Count - 1)

            For I = 0 To DGV.Rows.Count - 1
                HD_RXSPZH.HDspbh(I) = DGV.Rows(I).Cells("商品编号").Value
                HD_RXSPZH.HDspys(I) = DGV.Rows(I).Cells("颜色").Value
                HD_RXSPZH.HDspcm(I) = DGV.Rows(I).Cells("尺码").Value
            Next

            Dim Old_HD As Mdl_零售活动._HD_RXSPZH() = Nothing
            If Cur_HDName <> "" Then
                Old_HD = Mdl_零售活动.HD_RXSPZH_Read_ALL(Cur_HDName)
                If Mdl_零售活动.Del_hdmc(Cur_HDName) = False Then
                    Return False
                End If
            End If
            If Mdl_零售活动.HD_RXSPZH_Add(HD_RXSPZH) = False Then
                If Old_HD IsNot Nothing AndAlso Old_HD.Length > 0 Then Mdl_零售活动.HD_RXSPZH_Add(Old_HD(0))
                Return False
            End If
            Save_HD_RXSPZH = True
        Catch
            MessageBox.Show("保存活动失败！")
            Save_HD_RXSPZH = False
        End Try

    End Function

    Private Function Save_HD_DPZK() As Boolean

        ' Saves the row count in HDspzl and, per row, code, colour, size, price and discount. It
        ' saves no quantities or totals, matching the hidden columns, and uses the same
        ' delete-then-add replacement as Save_HD_KBXS.
        Dim HD_DPZK As Mdl_零售活动._HD_DPZK

        Try
            If Check_HD() = False Then
                Return False
            End If
            HD_DPZK = Nothing
            HD_DPZK.mc = txthdmc.Text
            HD_DPZK.bz = txthdxq.Text
            HD_DPZK.StartTime = DTPrq1.Value
            HD_DPZK.EndTime = DTPrq2.Value

            If opthdyq_noyq.Checked = True Then
                HD_DPZK.HDYQ = 0
            End If
            If opthdyq_NoSampTypeHd.Checked = True Then
                HD_DPZK.HDYQ = 1
            End If
            If opthdyq_NoAllHd.Checked = True Then
                HD_DPZK.HDYQ = 2
            End If

            HD_DPZK.HdStoreName = Save_StoreName()
            HD_DPZK.HDspzl = DGV.Rows.Count

            ReDim HD_DPZK.HDspbh(0 To DGV.Rows.Count - 1)
            ReDim HD_DPZK.HDspys(0 To DGV.Rows.Count - 1)
            ReDim HD_DPZK.HDspcm(0 To DGV.Rows.Count - 1)
            ReDim HD_DPZK.HDspdj(0 To DGV.Rows.Count - 1)
            ReDim HD_DPZK.HDspzk(0 To DGV.Rows.Count - 1)

            For I = 0 To DGV.Rows.Count - 1
                HD_DPZK.HDspbh(I) = DGV.Rows(I).Cells("商品编号").Value
                HD_DPZK.HDspys(I) = DGV.Rows(I).Cells("颜色").Value
                HD_DPZK.HDspcm(I) = DGV.Rows(I).Cells("尺码").Value
                HD_DPZK.HDspdj(I) = DGV.Rows(I).Cells("单价").Value
                HD_DPZK.HDspzk(I) = DGV.Rows(I).Cells("折扣").Value
            Next

            Dim Old_HD As Mdl_零售活动._HD_DPZK() = Nothing
            If Cur_HDName <> "" Then
                Old_HD = Mdl_零售活动.HD_DPZK_Read_ALL(Cur_HDName)
                If Mdl_零售活动.Del_hdmc(Cur_HDName) = False Then
                    Return False
                End If
            End If
            If Mdl_零售活动.HD_DPZK_Add(HD_DPZK) = False Then
                If Old_HD IsNot Nothing AndAlso Old_HD.Length > 0 Then Mdl_零售活动.HD_DPZK_Add(Old_HD(0))
                Return False
            End If
            Save_HD_DPZK = True
        Catch
            MessageBox.Show("保存活动失败！")
            Save_HD_DPZK = False
        End Try

    End Function
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click


        ' On success the grid is detached before DialogResult is set, so FormClosing finds no rows
        ' and does not ask. Setting DialogResult closes a form shown with ShowDialog.
        If Save_HD() = False Then Exit Sub

        DGV.DataSource = Nothing

        Me.DialogResult = DialogResult.OK
    End Sub
    Private Function Save_HD() As Boolean
        ' Chooses the saver by Cur_HDType; a type outside the four returns True without saving
        ' anything.
        Select Case Cur_HDType
            Case LSHD.KBXS
                If Save_HD_KBXS() = False Then
                    Return False
                End If
            Case LSHD.DPZK
                If Save_HD_DPZK() = False Then
                    Return False
                End If
            Case LSHD.RXSPZH
                If Save_HD_RXSPZH() = False Then
                    Return False
                End If
            Case LSHD.GDZHXS
                If Save_HD_GDZHXS() = False Then
                    Return False
                End If
        End Select
        Return True
    End Function

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click

        '-----------------------------------------------------------------------------------------

        With New frmprndgv(DGV, Me.Name & "." & DGV.Name, Cur_HDType, txthdmc.Text)
            ' Passes the grid, the table name used in Dgv_init, the type and the name box. If the
            ' print form disposed itself while it was being built, nothing is shown.
            If .IsDisposed = True Then Exit Sub

            .ShowDialog()
            .Dispose()
        End With

    End Sub
    '-------------------------------------------------------------------------------------------------


    Private Sub Get_Input_State()
        ' For RXSPZH and DPZK, whose grids hide quantity, the selectors are told not to allow
        ' quantity entry or show totals; other types keep the True defaults.
        Select Case Cur_HDType
            Case LSHD.RXSPZH, LSHD.DPZK
                Allow_Edit_SL = False
                Disp_Total_Flag = False
        End Select
    End Sub

    ''' <summary>
    ''' On Enter with text in the box, passes that text to Spbh_TxtKeyDown with "like" matching and
    ''' multi-select. Each returned product goes through Add_row with the duplicate check and the
    ''' totals update. The box is then emptied and refocused for the next code.
    ''' </summary>
    Private Sub TxtSpbh_KeyDown(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSpbh.KeyDown

        Call Get_Input_State()

        Dim Row_Field() As Mdl_全局变量._Ret_Input_Val
        Dim I As Integer

        If e.KeyCode <> Keys.Enter Then Exit Sub

        If TxtSpbh.Text = "" Then Exit Sub

        Row_Field = Spbh_TxtKeyDown(Cur_HDType, "", "表格", "多选", "增加", "like", TxtSpbh.Text, "", False, False, Allow_Edit_SL, Disp_Total_Flag, False)
        If Not IsNothing(Row_Field) Then
            For I = 0 To Row_Field.GetUpperBound(0)
                Call Add_row(Row_Field(I), False)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()

    End Sub
    ''' <summary>
    ''' Works like the Enter path, but opens the selector through Spbh_BtnSelect, starting from the
    ''' current box text; F3 also calls this.
    ''' </summary>
    Private Sub BtnSelect_spbh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelect_spbh.Click
        Dim Row_Field() As Mdl_全局变量._Ret_Input_Val
        Dim I As Integer

        Call Get_Input_State()
        Row_Field = Spbh_BtnSelect(Cur_HDType, "", "表格", "多选", "增加", TxtSpbh.Text, "", False, False, Allow_Edit_SL, Disp_Total_Flag, False)
        If Not IsNothing(Row_Field) Then
            For I = 0 To Row_Field.GetUpperBound(0)
                Call Add_row(Row_Field(I), False)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()

    End Sub

    Private Sub btnchg_zk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnchg_zk.Click
        Call Chg_Zk()
    End Sub
    ''' <summary>
    ''' Applies the discount dialog's value to all rows or to the selected ones, falling back to the
    ''' current row, with indices collected bottom-up. The new value replaces, adds to or multiplies
    ''' each row's discount: with 0.9 and an input of 0.1 these give 0.1, 1.0 and 0.09. Each row's
    ''' amount is recomputed and the totals updated through case 3, using the quantity and amount
    ''' read before the change.
    ''' </summary>
    Private Sub Chg_Zk()
        With New Frminput_Chg_Zk
            If .IsDisposed = True Then Exit Sub

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim Row_I() As Integer = {}
                Dim Row_No As Integer = -1
                Dim Row_Sel As Boolean = False
                Dim Old_Je, Old_Sl As Decimal
                For Chg_I = DGV.Rows.Count - 1 To 0 Step -1
                    If .OptRow_All.Checked = True Then
                        Row_No += 1
                        ReDim Preserve Row_I(0 To Row_No)
                        Row_I(Row_No) = Chg_I
                        Row_Sel = True

                    Else
                        If DGV.Rows(Chg_I).Selected = True Then
                            Row_No += 1
                            ReDim Preserve Row_I(0 To Row_No)
                            Row_I(Row_No) = Chg_I
                            Row_Sel = True
                        End If
                    End If

                Next

                '------------------------------
                If Row_Sel = False Then
                    If DGV.CurrentRow Is Nothing = False Then
                        Row_No += 1
                        ReDim Preserve Row_I(0 To Row_No)
                        Row_I(Row_No) = DGV.CurrentRow.Index
                        Row_Sel = True
                    End If
                End If
                '------------------------------
                Dim DVR As DataGridViewRow
                Dim New_ZK As Decimal
                ' With no selection and no current row the list is empty, GetUpperBound returns
                ' -1, nothing changes and the message reports 0 rows.
                For Chg_I = 0 To Row_I.GetUpperBound(0)

                    DVR = DGV.Rows(Row_I(Chg_I))

                    Old_Sl = DVR.Cells("数量").Value
                    Old_Je = DVR.Cells("金额").Value

                    If .OptZk_New.Checked = True Then
                        New_ZK = .Txtzk.Text
                    End If

                    If .OptZk_Add.Checked = True Then
                        New_ZK = CDec(.Txtzk.Text) + DVR.Cells("折扣").Value
                    End If
                    If .OptZk_x.Checked = True Then
                        New_ZK = CDec(.Txtzk.Text) * DVR.Cells("折扣").Value
                    End If

                    DVR.Cells("折扣").Value = New_ZK
                    DVR.Cells("金额").Value = DVR.Cells("数量").Value * DVR.Cells("单价").Value * DVR.Cells("折扣").Value
                    Call JE_Row_Chg(3, DVR, Old_Sl, Old_Je)
                Next
                MessageBox.Show("已对 " & (Row_I.GetUpperBound(0) + 1) & " 行的商品做了折扣修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            .Dispose()
        End With
    End Sub
    '-----------------------------------------------------------------------------------------------------------



    Private Sub frmqt_hd_input_kbxs_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' The bulk discount button follows the discount column's visibility, which Check_Qx hides
        ' for RXSPZH.
        btnchg_zk.Visible = DGV.Columns("折扣").Visible
    End Sub

End Class
