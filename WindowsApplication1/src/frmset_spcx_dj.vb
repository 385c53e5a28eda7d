' Edits one promotion document (促销单). Its header holds a date, a validity window, a note, an
' active flag, a member-only flag and the participating stores; its grid holds product rows with
' quantity, unit price, discount, amount and already-sold quantity. Rows enter through Add_row,
' either from the product lookup helpers or from Load_Dj reading stored detail rows. Every edit
' path (cell validation, replace or add on a duplicate, discount change, delete, clear) keeps the
' footer totals in step through JE_Row_Chg, which applies changes incrementally rather than
' re-summing the grid. Save_dj writes the document in one transaction, deleting and rewriting it
' when Sou_djbh holds an existing number. Option Compare Text makes every string comparison in
' this file case-insensitive.
Option Compare Text
Imports System.Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.Mdl_填充
Imports WindowsApplication1.MyDJBH.Mdl_单据编号
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.Mdl_数据库相关
Imports WindowsApplication1.Mdl_业务单据表格
Public Class frmset_spcx_dj
    ''' <summary>
    ''' Number of the document being edited. Load_Dj sets it when not copying. When it is non-empty,
    ''' Save_dj deletes and rewrites the document under this number and BtnSave_Click closes the
    ''' form afterwards. When it is empty, Save_dj takes a fresh number and the form is reset for
    ''' the next entry.
    ''' </summary>
    Public Sou_djbh As String = ""
    Public Sou_Dj_Type As String = ""
    ''' <summary>
    ''' Parallel per-column arrays: index i gives the name, type, display flag and next sort
    ''' direction of grid column i. Each starts with 101 slots, and Dgv_init trims all but
    ''' DGVCOL_Sort to the real column count.
    ''' </summary>
    Dim DGVCOL_name(100) As String
    Dim DGVCOL_Type(100) As Type
    Dim DGVCOL_DispFlag(100) As Boolean
    Dim DGVCOL_Sort(100) As String
    ''' <summary>
    ''' Helper that binds Dt to DGV, colours rows and renumbers 序号. Dgv_init sets all of its T_
    ''' properties before calling OC_Dt_To_Dgv.
    ''' </summary>
    Dim Class_Dgv As New Class_SQLRD_DT_DGV
    Dim SqlStr As New StringBuilder
    ''' <summary>
    ''' The table behind DGV. Dgv_init and the header-click sort replace it with a new instance, so
    ''' code must read Dt at the time of use rather than keep an older reference.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Sp As New Class_SP
    Dim Item_Type As String = "商品"
    Dim _Th_Flag As Boolean
    Dim _Zf_Flag As Boolean
    ''' <summary>
    ''' Parallel arrays of product number, colour, size and quantity, filled by Save_dj and Check_kc
    ''' and handed together to SPKC_Check_FKC. Index i in each array describes the same line.
    ''' </summary>
    Dim Check_Kcsl_SPBH() As String
    Dim Check_Kcsl_Ys() As String
    Dim Check_Kcsl_Cm() As String
    Dim Check_Kcsl_SL() As Decimal
    Dim CONST_Fsl_Color As Color = Color.Coral
    Dim CONST_Zsl_Color As Color = Color.White
    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
        '检查用户权限
        If OC_Check_Ygqx("商品促销_查看", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
        Clear_val()
    End Sub
    ''' <summary>
    ''' Both properties return the live arrays, not copies, so Class_Dgv and frmDgvMenu work on the
    ''' same instances the form uses.
    ''' </summary>
    Public ReadOnly Property Get_DGVCOL_Name() As String()
        Get
            Return DGVCOL_name
        End Get
    End Property
    Public ReadOnly Property Get_DGVCOL_DispFlag() As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get
    End Property
    ''' <summary>
    ''' Adjusts the form for a work state. It returns False only for 增加 or 更改 when the user lacks
    ''' 商品促销_管理, after closing the form. 查看 locks every input. Any other string leaves the form
    ''' editable and returns True. The document date picker is disabled first, in every state, when
    ''' the user may not change it.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        If OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") = False Then DTPrq.Enabled = False
        Select Case _Work_State_str
            Case "查看"
                Lock_All()
            Case "增加", "更改"
                If OC_Check_Ygqx("商品促销_管理", True, "") = False Then
                    Me.Close()
                    Return False
                End If
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Read-only mode: it hides the save, clear, delete-row and tool buttons and the product input
    ''' panel, disables the header controls, and makes the grid read-only. The F4 and F7 shortcuts
    ''' also stop working because they test the visibility of these buttons.
    ''' </summary>
    Private Sub Lock_All()
        BtnSave.Visible = False
        chkUse.Enabled = False
        Btncls.Visible = False
        Btndelrow.Visible = False
        btnTool.Visible = False
        PanInput_sp.Visible = False

        DTPrq.Enabled = False
        dtprq_start.Enabled = False
        dtprq_end.Enabled = False
        cmbdjbz.Enabled = False
        optcx_1_AllStoreName.Enabled = False
        optcx_1_StoreName.Enabled = False
        DgvStoreName.Enabled = False

        DGV.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Resets the form to a blank new document. The number shown here comes from GetORSet_New_Djbh
    ''' with False as its second argument. Save_dj calls it again with True for a new document and
    ''' overwrites this text, so the saved number can differ from the one displayed.
    ''' </summary>
    Private Sub Clear_val()
        chkUse.Checked = True
        Dgv_init()

        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Cxd, False, True)
        Fill_Ywdjbz(cmbdjbz)
        DTPrq.Value = Now
        dtprq_start.Value = Get_CurToday_DateAndTime000000()
        dtprq_end.Value = Get_CurToday_DateAndTime235959()
        cmbdjbz.Text = ""
        ' Row_Proc 4 zeroes all footer totals for the empty grid.
        JE_Row_Chg(4, Nothing, 0, 0, 0)

        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh
        ' Rebuilds the store grid with every 参于 cell set to □ and selects the all-stores option.
        ' Load_StoreName relies on these rows already existing.
        AllStoreName_Fill_DgvStoreName()
    End Sub
    Private Sub DgvStoreName_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvStoreName.CellClick
        optcx_1_StoreName.Checked = True
        ' Any click in the store grid switches to specific-store mode. A click in the 参于 column
        ' toggles between □ and √. A header click has no cell and stops after the switch.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If DgvStoreName.Columns(e.ColumnIndex).Name.ToString = "参于" Then
            ' ToString on the cell value relies on every row having been created with □ by
            ' AllStoreName_Fill_DgvStoreName. The grid itself is read-only, so this handler is the
            ' only way to tick a store.
            If DgvStoreName.Rows(e.RowIndex).Cells("参于").Value.ToString = "□" Then
                DgvStoreName.Rows(e.RowIndex).Cells("参于").Value = "√"
            Else
                DgvStoreName.Rows(e.RowIndex).Cells("参于").Value = "□"
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Restores store selection from the stored string, in which each name is wrapped in colons and
    ''' the names are concatenated, with :所有门店: meaning every store. Searching for the name with its
    ''' colons keeps a name from matching inside a longer one. Example: stored :北店::南店: ticks 南店 and
    ''' leaves a store named 店 as □.
    ''' </summary>
    Private Sub Load_StoreName(ByVal HdStoreName As String)
        If HdStoreName.IndexOf(":所有门店:") < 0 Then
            optcx_1_StoreName.Checked = True
        Else
            optcx_1_AllStoreName.Checked = True
        End If

        For i As Integer = 0 To DgvStoreName.RowCount - 1
            If HdStoreName.IndexOf(":" & DgvStoreName.Rows(i).Cells("门店名称").Value.ToString & ":") < 0 Then
                DgvStoreName.Rows(i).Cells("参于").Value = "□"
            Else
                DgvStoreName.Rows(i).Cells("参于").Value = "√"
            End If
        Next
        DgvStoreName.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub
    ''' <summary>
    ''' Builds a two-column table (门店名称, 参于) with one row per entry in SysVal_Store_name, all marked
    ''' □.
    ''' </summary>
    Private Sub AllStoreName_Fill_DgvStoreName()
        optcx_1_AllStoreName.Checked = True
        Dim Dt1 As New DataTable
        Dim r As DataRow
        Dt1.Columns.Add("门店名称", GetType(String))
        Dt1.Columns.Add("参于", GetType(String))
        For i As Integer = 0 To SysVal_Store_name.GetUpperBound(0)
            r = Dt1.NewRow
            r("门店名称") = SysVal_Store_name(i)
            r("参于") = "□"
            Dt1.Rows.Add(r)
        Next
        Try
            DgvStoreName.DataSource = Dt1
            DgvStoreName.Columns("门店名称").Width = 180
            DgvStoreName.Columns("参于").Width = 70
            DgvStoreName.Columns("参于").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Read-only so that the 参于 toggle happens only through DgvStoreName_CellClick.
            DgvStoreName.ReadOnly = True
        Catch ex As Exception
            MsgBox("初始化表格失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control in tab order, wrapping at the end, so the header can
    ''' be filled from the keyboard.
    ''' </summary>
    Private Sub focusmove_KeyDown(sender As Object, e As KeyEventArgs) Handles DTPrq.KeyDown, cmbdjbz.KeyDown, dtprq_end.KeyDown, dtprq_start.KeyDown, chkUse.KeyDown, optcx_1_StoreName.KeyDown, optcx_1_AllStoreName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Declares the grid columns in a fixed order. That order is both the DataTable column order
    ''' and the index into the DGVCOL arrays, which the header-click sort relies on. Columns from
    ''' 总库存数 onward are created hidden.
    ''' </summary>
    Private Sub Dgv_init()
        Dim idx As Integer = 0
        DGVCOL_name(idx) = "序号"
        DGVCOL_Type(idx) = GetType(Integer)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "商品编号"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "条形码"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "商品名称"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "颜色"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "尺码"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "单位"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        idx += 1
        DGVCOL_name(idx) = "数量"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "单价"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "折扣"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "金额"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""

        idx += 1
        DGVCOL_name(idx) = "已销售数量"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""

        idx += 1
        DGVCOL_name(idx) = "备注"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "当前仓库库存"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "款式编码"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "类别"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "货架号"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "季节"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "产地"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "品牌"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "其它属性"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = True
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "总库存数"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "库存下限"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "吊牌价"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "零售价"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "零售折扣"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "最低零售折扣"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "会员价"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "批发价"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "进货价"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "最后进货价"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "成本单价"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "返点商品"
        DGVCOL_Type(idx) = GetType(Boolean)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "返点率"
        DGVCOL_Type(idx) = GetType(Decimal)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "积分商品"
        DGVCOL_Type(idx) = GetType(Boolean)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "特价商品"
        DGVCOL_Type(idx) = GetType(Boolean)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "建档时间"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "最后变更时间"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "最后进货时间"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "商品简介"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""
        idx += 1
        DGVCOL_name(idx) = "图片路径"
        DGVCOL_Type(idx) = GetType(String)
        DGVCOL_DispFlag(idx) = False
        DGVCOL_Sort(idx) = ""

        ' Trims the arrays to idx+1 entries so loops over GetUpperBound cover only the defined
        ' columns. DGVCOL_Sort keeps all 101 slots, which is enough because it is indexed by
        ' column index.
        ReDim Preserve DGVCOL_name(idx)
        ReDim Preserve DGVCOL_Type(idx)
        ReDim Preserve DGVCOL_DispFlag(idx)

        Dt = New DataTable
        For i As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(i), DGVCOL_Type(i))
        Next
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

        ' Built-in sorting is turned off. Sorting goes through DGV_ColumnHeaderMouseClick, which
        ' re-sorts Dt and renumbers the rows.
        DGV.ReadOnly = False
        For i As Integer = 0 To DGV.Columns.Count - 1
            DGV.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Only 数量, 单价, 折扣, 备注 and 已销售数量 are editable, and only while BtnSave is enabled. Lock_All
        ' later makes the whole grid read-only in 查看 mode.
        If BtnSave.Enabled = True Then
            For i As Integer = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(i).Name
                    Case "数量", "单价", "折扣", "备注", "已销售数量"
                        DGV.Columns(i).ReadOnly = False
                    Case Else
                        DGV.Columns(i).ReadOnly = True
                End Select
            Next
        Else
            DGV.ReadOnly = True
        End If
        ' Runs after every rebuild so that Set_DGV_YgQx is applied to the freshly created columns.
        Check_Qx()
    End Sub
    ''' <summary>
    ''' Hands two column groups, purchase and cost prices and stock figures, to Set_DGV_YgQx.
    ''' </summary>
    Private Sub Check_Qx()
        Dim Cols() As String = {"进货价", "最后进货价", "成本单价"}
        Dim Cols_1() As String = {"当前仓库库存", "总库存数"}
        Set_DGV_YgQx(DGV, Cols, Cols_1)
    End Sub
    ''' <summary>
    ''' Asks before closing only when the global prompt flag is set, the save button is usable and
    ''' the grid has rows. BtnSave_Click clears the flag around its own Close to skip this prompt
    ''' after a successful save.
    ''' </summary>
    Private Sub frmset_spcx_dj_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Close_Window_Prompt_Flag = True Then
            If BtnSave.Enabled And BtnSave.Visible = True And DGV.Rows.Count > 0 Then
                If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts: F3 opens product selection, F1 focuses product entry, F4 clears the grid
    ''' and F7 deletes rows. Each acts only when its control is visible.
    ''' </summary>
    Private Sub frmkcpd_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If BtnSelect_spbh.Visible = True Then BtnSelect_spbh_Click(Me, Nothing)
            Case Keys.F1
                If TxtSpbh.Visible = True And TxtSpbh.Enabled = True Then TxtSpbh.Focus()
            Case Keys.F4
                If Btncls.Visible Then Clear_DGV()
            Case Keys.F7
                If Btndelrow.Visible Then Del_Row()
        End Select
    End Sub
    ''' <summary>
    ''' Finds an existing row with the same product, colour and size, scanning from the bottom and
    ''' comparing case-insensitively. If one exists it asks the user how to handle the duplicate.
    ''' Results: 1 = OK, quantities added; 2 = Yes, quantities replaced; 3 = Abort; 4 = Cancel; 0 =
    ''' no matching row or any other dialog result; -2 = the dialog could not be shown. Only the
    ''' first match from the bottom is handled.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        Dim Ret_Str As Integer = 0
        Dim i As Integer

        For i = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And DGV.Rows(i).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And DGV.Rows(i).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper Then
                ' The dialog receives the 1-based row number, that row's current quantity, the
                ' product number, the new quantity and True.
                Dim frmSamp_sp As frminput_samp_sp_proc = New frminput_samp_sp_proc(i + 1, DGV.Rows(i).Cells("数量").Value, Add_Row_Field.spbh, Add_Row_Field.sl, True)
                If frmSamp_sp Is Nothing OrElse frmSamp_sp.IsDisposed Then
                    Return -2
                End If
                Select Case frmSamp_sp.ShowDialog
                    Case Windows.Forms.DialogResult.OK
                        Ret_Str = 1
                    Case Windows.Forms.DialogResult.Yes
                        Ret_Str = 2
                    Case Windows.Forms.DialogResult.Abort
                        Ret_Str = 3
                    Case Windows.Forms.DialogResult.Cancel
                        Ret_Str = 4
                End Select
                frmSamp_sp.Dispose()
                ' Jumping out before Next keeps i on the matched row, which Add_SL and Replae_SL
                ' need. With no match the loop ends at i = -1, Ret_Str stays 0 and neither of them
                ' is called.
                GoTo check_samp_sp_END
            Else
                GoTo next_Cgd_Row
            End If
next_Cgd_Row:
        Next
check_samp_sp_END:
        Select Case Ret_Str
            Case 1
                Add_SL(i, Add_Row_Field.sl, Add_Row_Field.Already_Sale_Num)
            Case 2
                Replae_SL(i, Add_Row_Field.sl, Add_Row_Field.Already_Sale_Num)
            Case 3

        End Select
        Return Ret_Str
    End Function
    ''' <summary>
    ''' Overwrites quantity and sold quantity on row r and recomputes the amount as quantity × price
    ''' × discount. The old values are read first so JE_Row_Chg can apply the difference. Example:
    ''' quantity 2 at price 50 and discount 0.8 gives amount 80; replacing with 5 gives 200, so the
    ''' totals rise by 3 in quantity and 120 in amount.
    ''' </summary>
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal, ByVal New_Already_Sale_Num As Decimal)
        Dim Sousl As Decimal = DGV.Rows(r).Cells("数量").Value
        Dim Souje As Decimal = DGV.Rows(r).Cells("金额").Value
        Dim Souyxsxsl As Decimal = DGV.Rows(r).Cells("已销售数量").Value
        DGV.Rows(r).Cells("数量").Value = New_SL
        DGV.Rows(r).Cells("已销售数量").Value = New_Already_Sale_Num
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value
        JE_Row_Chg(3, DGV.Rows(r), Sousl, Souje, Souyxsxsl)
    End Sub
    ''' <summary>
    ''' Adds to the quantity and sold quantity of row r, then recomputes the amount and updates the
    ''' totals by the difference. Example: quantity 2 plus 3 gives 5; at price 50 and discount 0.8
    ''' the amount goes from 80 to 200.
    ''' </summary>
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal, ByVal Add_Already_Sale_Num As Decimal)
        Dim Sousl As Decimal = DGV.Rows(r).Cells("数量").Value
        Dim Souje As Decimal = DGV.Rows(r).Cells("金额").Value
        Dim Souyxsxsl As Decimal = DGV.Rows(r).Cells("已销售数量").Value
        DGV.Rows(r).Cells("数量").Value = DGV.Rows(r).Cells("数量").Value + Add_SL
        DGV.Rows(r).Cells("已销售数量").Value = DGV.Rows(r).Cells("已销售数量").Value + Add_Already_Sale_Num
        DGV.Rows(r).Cells("金额").Value = DGV.Rows(r).Cells("数量").Value * DGV.Rows(r).Cells("单价").Value * DGV.Rows(r).Cells("折扣").Value
        JE_Row_Chg(3, DGV.Rows(r), Sousl, Souje, Souyxsxsl)
    End Sub
    ''' <summary>
    ''' Adds one product line. It returns False when spbh is Nothing, the product lookup finds
    ''' nothing, the user cancels the duplicate dialog, or an exception occurs. It returns True when
    ''' the line is merged into an existing row or appended. With Load_Dj_Flag True the duplicate
    ''' check and the total update are skipped, because Load_Dj takes the totals from the stored
    ''' header.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Load_Dj_Flag As Boolean) As Boolean
        If Add_Row_Field.spbh Is Nothing Then Return False

        Me.Cursor = Cursors.WaitCursor

        Dim Sp As New Class_SP
        Dim gsReader As OleDb.OleDbDataReader = Nothing
        Try
            ' The lookup matches product number, colour and size with "=". Only the first record
            ' returned is used.
            CNmain.RunSql(filed_SP_Get_SQLSTR("", Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", "", ""), gsReader)
            If gsReader.HasRows = False Then
                If Not IsNothing(gsReader) Then gsReader.Close()
                Me.Cursor = Cursors.Default
                Return False
            End If

            If Load_Dj_Flag = False Then
                ' Results 3 (Abort), 0 (no match) and -2 (dialog not shown) fall through and
                ' append a new row, even when an identical row already exists.
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2
                        Return True
                    Case 3

                    Case 4
                        Return False
                End Select
            End If

            gsReader.Read()
            Dim dr As DataRow = Dt.NewRow
            ' Fills the product master columns from the reader. Dt.Rows.Count + 1 becomes the new
            ' row's 序号.
            filed_SP_DR_ADD(dr, gsReader, Dt.Rows.Count + 1, "", False)

            ' Document-specific values then overwrite whatever the master fill put in these
            ' columns. The amount is quantity × price × discount, for example 3 × 40 × 0.5 = 60.
            dr("数量") = Add_Row_Field.sl
            dr("颜色") = Add_Row_Field.Ys
            dr("尺码") = Add_Row_Field.Cm
            dr("单价") = Add_Row_Field.Dj
            dr("折扣") = Add_Row_Field.Zk
            dr("金额") = Add_Row_Field.sl * Add_Row_Field.Dj * Add_Row_Field.Zk
            dr("备注") = Add_Row_Field.Bz
            ' A non-numeric already-sold value or the Con_NotVal marker is stored as 0.
            If Not (IsNumeric(Add_Row_Field.Already_Sale_Num)) Then Add_Row_Field.Already_Sale_Num = 0
            If Add_Row_Field.Already_Sale_Num = Con_NotVal Then Add_Row_Field.Already_Sale_Num = 0
            dr("已销售数量") = Add_Row_Field.Already_Sale_Num
            Dt.Rows.Add(dr)
            DGV.DataSource = Dt
            ' Loaded rows leave the totals untouched, while interactive additions add this row's
            ' amount, quantity and sold quantity.
            If Load_Dj_Flag = False Then JE_Row_Chg(1, DGV.Rows(DGV.Rows.Count - 1), 0, 0, 0)
            Class_Dgv.DgvRow_Row_Set_Color(DGV.Rows(DGV.Rows.Count - 1), "数量")
            ' Moves the current cell to the new last row so it is in view.
            If DGV.RowCount > 0 Then
                DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)
            End If
            Return True

        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(gsReader) Then gsReader.Close()
        End Try
    End Function
#Region "读取单据"
    ''' <summary>
    ''' Reads a stored document: header first, then details in id order. With Copy_Flag False it
    ''' keeps the stored number, user and store and sets Sou_djbh, so saving overwrites the
    ''' document. With Copy_Flag True it loads the content under a new number with the current user
    ''' and store and leaves Sou_djbh alone, so saving creates a new document. It returns False when
    ''' the number is not found or reading fails.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String, ByVal Copy_Flag As Boolean) As Boolean
        SqlStr = New StringBuilder
        ' Doubling single quotes lets the number sit inside the SQL string literal even when it
        ' contains a quote.
        SqlStr.Append("select * from   [商品促销单总表]   where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")

        Me.Cursor = Cursors.WaitCursor
        Dim zb_rowStruct As _Ret_Input_Val
        zb_rowStruct = Nothing

        Dim Khjz_Class As New Class_Kh
        Dim dbReader As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString, dbReader)
            If dbReader.HasRows = False Then
                If Not IsNothing(dbReader) Then dbReader.Close()
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            dbReader.Read()

            cmbdjbz.Text = dbReader("单据备注")
            DTPrq.Value = dbReader("日期")
            dtprq_start.Value = dbReader("起始时间")
            dtprq_end.Value = dbReader("终止时间")
            chkUse.Checked = dbReader("有效")
            ChkOnly_Hy_Use.Checked = dbReader("只限会员参加")
            If Copy_Flag = False Then
                Txtdjbh.Text = dbReader("单据编号")
                txtgh.Text = dbReader("工号")
                txtStoreName.Text = dbReader("门店名称")
                Sou_djbh = Txtdjbh.Text
                Txtdjbh.Text = dbReader("单据编号")
                txtgh.Text = dbReader("工号")
                txtStoreName.Text = dbReader("门店名称")
                Sou_djbh = Txtdjbh.Text
            Else
                Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Cxd, False, True)
                txtgh.Text = OC_Curr_Gh
                txtStoreName.Text = OC_Curr_StoreName
            End If
            ' Footer totals come from the stored header, not from the rows, because Add_row does
            ' not update totals during loading.
            txthjsl.Text = CDec(dbReader("合计数量")).ToString(OC_format_Num)
            txthjalready_sale_num.Text = CDec(dbReader("合计已销售数量")).ToString(OC_format_Num)
            ' Unsold = total quantity − total sold, for example 10 − 4 = 6.
            txthjNo_sale_num.Text = CDec(dbReader("合计数量") - dbReader("合计已销售数量")).ToString(OC_format_Num)
            txthjje.Text = CDec(dbReader("合计金额")).ToString(LOA_Str_dj_xsd)
            ' The store grid must already hold every store (filled in Clear_val), because
            ' Load_StoreName only ticks existing rows.
            Load_StoreName(dbReader("促销门店"))
            ' Closed before the same variable is reused for the detail query.
            dbReader.Close()

            SqlStr = New StringBuilder
            SqlStr.Append("select * from   [商品促销单明细表]   where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("' order by [id]")
            CNmain.RunSql(SqlStr.ToString, dbReader)
            While dbReader.Read
                With zb_rowStruct
                    .spbh = dbReader("商品编号")
                    .Ys = dbReader("颜色")
                    .Cm = dbReader("尺码")
                    .sl = dbReader("数量")
                    .Dj = dbReader("单价")
                    .Zk = dbReader("折扣")

                    .Bz = dbReader("备注")
                    .Already_Sale_Num = dbReader("已销售数量")
                End With
                ' The result of Add_row is not checked. A detail row whose product lookup returns
                ' nothing is not added, and the load still returns True.
                Add_row(zb_rowStruct, True)
            End While
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(dbReader) Then dbReader.Close()
        End Try
    End Function
#End Region
#Region "单元格内容验证事件"
    ''' <summary>
    ''' Validates an edited numeric cell, writes the parsed value straight into the cell, recomputes
    ''' the row amount, and shifts the totals by the change. Old amount, quantity and sold quantity
    ''' are captured before any write so JE_Row_Chg receives the before values.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim sourceZk, db_dj, sourceDj, db_sl, souje, souSL As Decimal
        Dim rowIndex As Integer = e.RowIndex
        Dim HdColName As String

        ' A read-only grid skips all validation.
        If DGV.ReadOnly = True Then Exit Sub
        HdColName = DGV.Columns(e.ColumnIndex).Name.ToString
        Select Case HdColName
            Case "数量", "单价", "折扣", "已销售数量"
                Try
                    If Not IsNumeric(e.FormattedValue.ToString) Then
                        e.Cancel = True
                        MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    End If

                    souje = 0
                    souSL = 0
                    sourceZk = 0
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("金额").Value) Then souje = DGV.Rows(e.RowIndex).Cells("金额").Value
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("数量").Value) Then souSL = DGV.Rows(e.RowIndex).Cells("数量").Value
                    ' sourceZk holds the old 已销售数量 here, not a discount.
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("已销售数量").Value) Then sourceZk = DGV.Rows(e.RowIndex).Cells("已销售数量").Value

                    Select Case DGV.Columns(e.ColumnIndex).Name.ToString
                        Case "数量", "单价", "已销售数量"
                            ' Quantity, price and sold quantity above OC_Max_Val are rejected and
                            ' the cell stays in edit.
                            If CDec(e.FormattedValue.ToString) > OC_Max_Val Then
                                MsgBox("您录入的数值过大，请检查！")
                                e.Cancel = True
                                Exit Sub
                            End If
                            DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
                        Case "折扣"
                            ' sourceDj is reused here to hold the new discount, which
                            ' Check_Zk_validate_Flag must accept.
                            sourceDj = CDec(e.FormattedValue.ToString)
                            If Check_Zk_validate_Flag(sourceDj) = False Then
                                e.Cancel = True
                                Exit Sub
                            End If
                            DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sourceDj
                    End Select

                    sourceDj = DGV.Rows(e.RowIndex).Cells("折扣").Value
                    db_dj = DGV.Rows(e.RowIndex).Cells("单价").Value
                    db_sl = DGV.Rows(e.RowIndex).Cells("数量").Value
                    ' Amount = discount × quantity × price, using the value just written. Example:
                    ' quantity 4, price 25, discount 0.9 gives 90.
                    DGV.Rows(e.RowIndex).Cells("金额").Value = sourceDj * db_sl * db_dj
                    JE_Row_Chg(3, DGV.Rows(e.RowIndex), souSL, souje, sourceZk)
                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                End Try
            ' 备注 is copied as plain text with no checks.
            Case "备注"
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the footer totals in step with one row change. Row_Proc 1 adds the row's amount,
    ''' quantity and sold quantity; 2 subtracts them (deletion); 3 replaces the old values passed in
    ''' with the row's current ones; 4 zeroes everything. Current totals are parsed from the text
    ''' boxes, and non-numeric text counts as 0. Example for 3: total 500, old amount 80, new amount
    ''' 200 gives 620.
    ''' </summary>
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal, ByVal SouAlready_Sale_num As Decimal)
        Class_Dgv.DgvRow_Row_Set_Color(dr, "数量")
        Dim je As Decimal = 0
        Dim sl As Decimal = 0
        Dim Already_sale_num As Decimal = 0

        Dim hjje As Decimal = 0
        Dim hjsl As Decimal = 0
        Dim hjAlready_sale_num As Decimal

        If IsNumeric(txthjje.Text) Then hjje = CDec(txthjje.Text)
        If IsNumeric(txthjsl.Text) Then hjsl = CDec(txthjsl.Text)
        If IsNumeric(txthjalready_sale_num.Text) Then hjAlready_sale_num = CDec(txthjalready_sale_num.Text)

        Select Case Row_Proc
            Case 1
                je = dr.Cells("金额").Value
                sl = dr.Cells("数量").Value
                Already_sale_num = dr.Cells("已销售数量").Value
                txthjje.Text = (hjje + je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (hjsl + sl).ToString(OC_format_Num)
                txthjalready_sale_num.Text = (hjAlready_sale_num + Already_sale_num).ToString(OC_format_Num)
            Case 3
                je = dr.Cells("金额").Value
                sl = dr.Cells("数量").Value
                Already_sale_num = dr.Cells("已销售数量").Value
                txthjje.Text = (hjje - Souje + je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (hjsl - Sousl + sl).ToString(OC_format_Num)
                txthjalready_sale_num.Text = (hjAlready_sale_num - SouAlready_Sale_num + Already_sale_num).ToString(OC_format_Num)
            Case 2
                je = dr.Cells("金额").Value
                sl = dr.Cells("数量").Value
                Already_sale_num = dr.Cells("已销售数量").Value
                txthjje.Text = (hjje - je).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (hjsl - sl).ToString(OC_format_Num)
                txthjalready_sale_num.Text = (hjAlready_sale_num - Already_sale_num).ToString(OC_format_Num)
            Case 4
                txthjje.Text = 0.ToString(LOA_Str_dj_xsd)
                txthjsl.Text = 0.ToString(OC_format_Num)
                txthjalready_sale_num.Text = 0.ToString(OC_format_Num)
        End Select
        ' Unsold is always recomputed from the two formatted boxes, so OC_format_Num output must
        ' be parseable by CDec.
        txthjNo_sale_num.Text = (CDec(txthjsl.Text) - CDec(txthjalready_sale_num.Text)).ToString(OC_format_Num)
    End Sub
#End Region
#Region "删除行"
    Private Sub Btncls_Click(sender As Object, e As EventArgs) Handles Btncls.Click
        Clear_DGV()
    End Sub
    ''' <summary>
    ''' Empties the grid's bound table in place, rebinds it, and zeroes the totals. Dt ends up
    ''' referring to the same table the grid shows.
    ''' </summary>
    Private Sub Clear_DGV()
        Dt = New DataTable
        Dt = DGV.DataSource
        Dt.Clear()
        DGV.DataSource = Dt
        JE_Row_Chg(4, Nothing, 0, 0, 0)
    End Sub
    Private Sub Btndelrow_Click(sender As Object, e As EventArgs) Handles Btndelrow.Click
        Del_Row()
    End Sub
    ''' <summary>
    ''' Deletes the selected rows or, if none are selected, the current row, subtracting each from
    ''' the totals before removal. It walks bottom-up so removing a row does not shift the indexes
    ''' still to be visited. 序号 is renumbered afterwards.
    ''' </summary>
    Private Sub Del_Row()
        Dim Del_Bz As Boolean = False
        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Selected = True Then
                JE_Row_Chg(2, DGV.Rows(i), DGV.Rows(i).Cells("数量").Value, DGV.Rows(i).Cells("金额").Value, DGV.Rows(i).Cells("已销售数量").Value)
                DGV.Rows.RemoveAt(i)
                Del_Bz = True
            End If
        Next
        If Del_Bz = False Then
            If Not DGV.CurrentRow Is Nothing Then
                JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("数量").Value, DGV.CurrentRow.Cells("金额").Value, DGV.CurrentRow.Cells("已销售数量").Value)
                DGV.Rows.Remove(DGV.CurrentRow)
                Del_Bz = True
            End If
        End If
        If Del_Bz = True Then
            Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
            Exit Sub
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Sorts by the clicked column, alternating direction: the first click sorts ascending, the
    ''' next descending. ToTable creates a new table, so Dt and the DataSource are both replaced and
    ''' 序号 is renumbered to the new order. The per-column direction lives in DGVCOL_Sort at the
    ''' column's index.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Dim D_View As DataView
        Dim S_px As String = ""
        D_View = Dt.DefaultView
        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            S_px = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            S_px = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If
        D_View.Sort = DGV.Columns(e.ColumnIndex).Name & " " & S_px
        Dt = D_View.ToTable
        DGV.DataSource = Dt
        Class_Dgv.OC_Dgv_XH_rewrite()
    End Sub
    ''' <summary>
    ''' Opens the column menu at the mouse position with the shared name and display-flag arrays.
    ''' Check_Qx runs again when it closes so Set_DGV_YgQx is applied after any changes from the
    ''' menu.
    ''' </summary>
    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        Dim f As New frmDgvMenu(Me, DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
        f.Left = MousePosition.X
        f.Top = MousePosition.Y
        f.ShowDialog()
        f.Dispose()
        Check_Qx()
    End Sub
    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        ' The layout key matches T_table_Name set in Dgv_init, and the header carries the document
        ' number.
        Dim Frm As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "促销单", "单号:" & Txtdjbh.Text)
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub
    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' After a successful save, editing an existing document closes the form without the close
    ''' prompt, while a new document resets the form for the next entry.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim dj As String = Save_dj()
        If dj <> "" Then
            If Sou_djbh <> "" Then
                Close_Window_Prompt_Flag = False
                Me.Close()
                Close_Window_Prompt_Flag = True
            Else
                Clear_val()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True in every case, so Check_Save's only effective rule is that the grid has rows.
    ''' </summary>
    Private Function Check_Start_Input_Condition()
        Return True
    End Function
    Private Function Check_Save() As Boolean
        If Check_Start_Input_Condition() = False Then Return False
        If DGV.Rows.Count = 0 Then
            MsgBox("您还没有录入商品，不能保存！")
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Returns the saved number, or "" when a check fails, the user declines, or any step fails.
    ''' Inside one transaction it deletes the old document (when editing), inserts every detail row,
    ''' inserts the header, and commits. Every failure path rolls back.
    ''' </summary>
    Private Function Save_dj() As String
        If Check_Save() = False Then
            Return ""
        End If
        Dim Djbh_Type As String = ""
        If MessageBox.Show("您确认要保存这个促销单吗？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return ""
        Djbh_Type = YwDj_Type.Cxd

        ' This stock check runs only when Djbh_Type equals YwDj_Type.Pf_zsd. It sends each row's
        ' product, colour, size and quantity to SPKC_Check_FKC and abandons the save when that
        ' returns False.
        If Djbh_Type = YwDj_Type.Pf_zsd Then
            ReDim Check_Kcsl_SPBH(DGV.Rows.Count - 1), Check_Kcsl_Ys(DGV.Rows.Count - 1), Check_Kcsl_Cm(DGV.Rows.Count - 1), Check_Kcsl_SL(DGV.Rows.Count - 1)
            For i As Integer = 0 To DGV.Rows.Count - 1
                Check_Kcsl_SPBH(i) = DGV.Rows(i).Cells("商品编号").Value
                Check_Kcsl_Ys(i) = DGV.Rows(i).Cells("颜色").Value
                Check_Kcsl_Cm(i) = DGV.Rows(i).Cells("尺码").Value
                Check_Kcsl_SL(i) = DGV.Rows(i).Cells("数量").Value
            Next
            Dim Class_SP As New Class_SP
            If Class_SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, "") = False Then
                Return ""
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim Sp As New Class_SP
        Dim dbReader As OleDb.OleDbDataReader = Nothing
        CNmain.BeginTransaction()
        Try
            ' Editing keeps the original number and deletes the old rows inside the transaction,
            ' so a later rollback restores them.
            If Sou_djbh <> "" Then
                Txtdjbh.Text = Sou_djbh
                If Del_dj(Txtdjbh.Text) = False Then GoTo Save_Err
            Else
                ' A new document gets its number here, with True as the second argument.
                Txtdjbh.Text = GetORSet_New_Djbh(Djbh_Type, True, True)
            End If

            ' An empty number aborts the save and rolls back.
            If Txtdjbh.Text = "" Then
                GoTo Save_Err
            End If
            ' Header quantity and amount totals come from the footer boxes, while the sold total
            ' is summed from the rows in the loop below.
            Dim hjjsl As Decimal = 0, hjje As Decimal = 0
            Dim hjAlready_sale_num As Decimal = 0
            If IsNumeric(txthjsl.Text) = True Then
                hjjsl = CDec(txthjsl.Text)
            End If
            If IsNumeric(txthjje.Text) = True Then
                hjje = CDec(txthjje.Text)
            End If
            For i As Integer = 0 To DGV.Rows.Count - 1
                Dim DJStruct_CXD_MX As _DJStruct_CXD_MX
                DJStruct_CXD_MX = Nothing
                DJStruct_CXD_MX.djbh = Txtdjbh.Text
                DJStruct_CXD_MX.spbh = DGV.Rows(i).Cells("商品编号").Value
                DJStruct_CXD_MX.Ys = DGV.Rows(i).Cells("颜色").Value
                DJStruct_CXD_MX.Cm = DGV.Rows(i).Cells("尺码").Value
                DJStruct_CXD_MX.sl = DGV.Rows(i).Cells("数量").Value
                DJStruct_CXD_MX.dj = DGV.Rows(i).Cells("单价").Value
                DJStruct_CXD_MX.zk = DGV.Rows(i).Cells("折扣").Value
                ' Discounted unit price = price × discount, for example 50 × 0.8 = 40.
                DJStruct_CXD_MX.zkdj = DJStruct_CXD_MX.dj * DJStruct_CXD_MX.zk
                DJStruct_CXD_MX.je = DGV.Rows(i).Cells("金额").Value
                DJStruct_CXD_MX.bz = DGV.Rows(i).Cells("备注").Value.ToString
                DJStruct_CXD_MX.Already_Sale_Num = DGV.Rows(i).Cells("已销售数量").Value

                hjAlready_sale_num += DJStruct_CXD_MX.Already_Sale_Num

                If CXD_ADD_MX(DJStruct_CXD_MX) = False Then
                    GoTo Save_Err
                End If
            Next

            ' Builds the same store string Load_StoreName reads: :所有门店: for all stores, otherwise
            ' each ticked name wrapped in colons. With no store ticked the string is empty.
            Dim Cx_StoreName As String = ""
            If optcx_1_AllStoreName.Checked = True Then
                Cx_StoreName &= ":所有门店:"
            Else
                For i As Integer = 0 To DgvStoreName.RowCount - 1
                    If DgvStoreName.Rows(i).Cells("参于").Value.ToString = "√" Then
                        Cx_StoreName &= ":" & DgvStoreName.Rows(i).Cells("门店名称").Value.ToString & ":"
                    End If
                Next
            End If

            Dim DJStruct_CXD_ZB As _DJStruct_CXD_ZB
            DJStruct_CXD_ZB = Nothing
            DJStruct_CXD_ZB.djbh = Txtdjbh.Text
            DJStruct_CXD_ZB.rq = DTPrq.Value
            DJStruct_CXD_ZB.Rq_Start = dtprq_start.Value
            DJStruct_CXD_ZB.Rq_End = dtprq_end.Value
            ' spzl is the number of detail rows.
            DJStruct_CXD_ZB.spzl = DGV.Rows.Count
            DJStruct_CXD_ZB.hjsl = hjjsl
            DJStruct_CXD_ZB.hjje = hjje
            DJStruct_CXD_ZB.djbz = cmbdjbz.Text
            ' The header records the current user's number, not the value shown in txtgh.
            DJStruct_CXD_ZB.gh = OC_Curr_Gh
            DJStruct_CXD_ZB.Cx_StoreName = Cx_StoreName
            DJStruct_CXD_ZB.djzt_Flag = chkUse.Checked
            DJStruct_CXD_ZB.Hj_Already_Sale_SL = hjAlready_sale_num
            DJStruct_CXD_ZB.StoreName = txtStoreName.Text
            DJStruct_CXD_ZB.Jqbh = OC_Curr_jqbh
            DJStruct_CXD_ZB.Only_Hy_Flag = ChkOnly_Hy_Use.Checked

            If CXD_ADD_ZB(DJStruct_CXD_ZB) = False Then GoTo Save_Err

            CNmain.Commit()
            Me.Cursor = Cursors.Default
            MsgBox("保存操作完成！" & vbCrLf & vbCrLf & "单据编号:" & Txtdjbh.Text)
            Return (Txtdjbh.Text)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(dbReader) Then dbReader.Close()
        End Try
' Reached by GoTo from inside Try. The Finally block has already run on leaving it; this rolls
' back and returns "".
Save_Err:
        CNmain.Rollback()
        If Not IsNothing(dbReader) Then dbReader.Close()
        Me.Cursor = Cursors.Default
        Return ""
    End Function
    Private Sub Prn_Dj()

    End Sub
    ''' <summary>
    ''' Loads a stored document's product, colour, size and quantity into the Check_Kcsl arrays,
    ''' negates every quantity, and passes the arrays to SPKC_Check_FKC. It returns False when that
    ''' check fails or reading fails. Example: a stored quantity of 3 is checked as -3.
    ''' </summary>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        Dim dbReader As OleDb.OleDbDataReader = Nothing
        Dim s As Integer = 0
        Try
            SqlStr = New StringBuilder
            SqlStr.Append("select [商品编号],颜色,尺码,[数量]  from [商品促销单明细表] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, dbReader)
            ' The arrays start with one slot and grow one slot per record. With no records they
            ' keep a single empty slot while s stays 0.
            ReDim Check_Kcsl_SPBH(0), Check_Kcsl_Ys(0), Check_Kcsl_Cm(0), Check_Kcsl_SL(0)
            s = 0
            While dbReader.Read
                ReDim Preserve Check_Kcsl_SPBH(s), Check_Kcsl_Ys(s), Check_Kcsl_Cm(s), Check_Kcsl_SL(s)
                Check_Kcsl_SPBH(s) = dbReader("商品编号")
                Check_Kcsl_Ys(s) = dbReader("颜色")
                Check_Kcsl_Cm(s) = dbReader("尺码")
                Check_Kcsl_SL(s) = dbReader("数量")
                s += 1
            End While
            For i As Integer = 0 To s - 1
                Check_Kcsl_SL(i) *= -1
            Next
            Dim Class_SP As New Class_SP
            If Class_SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, "") = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("检测负库存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(dbReader) Then dbReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the header and then the details for one number. Inside Save_dj this runs within the
    ''' open transaction. Any exception returns False, which makes Save_dj roll back.
    ''' </summary>
    Private Function Del_dj(ByVal djbh As String) As Boolean
        Try
            SqlStr = New StringBuilder
            SqlStr.Append("delete * from [商品促销单总表]   where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)

            SqlStr = New StringBuilder
            SqlStr.Append("delete * from [商品促销单明细表]  where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shows the tool menu (merge, adjust discount, zero sold quantity) at the mouse position.
    ''' </summary>
    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        ContextMenuStrip_tool.Show(MousePosition.X, MousePosition.Y)
    End Sub
    ''' <summary>
    ''' Merges rows that share product, colour, size, price and discount. Each pair i &lt; j is
    ''' compared. When they match, row j's values go into row i and row j's product number becomes
    ''' 已合并, which keeps it out of later matches. Marked rows are removed bottom-up afterwards.
    ''' Example: three identical rows leave one row holding the sums, and hbs is 2.
    ''' </summary>
    Private Sub 相同商品进行合并ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim hbs As Integer = 0
        For i As Integer = 0 To DGV.Rows.Count - 2
            For j As Integer = i + 1 To DGV.Rows.Count - 1
                If DGV.Rows(i).Cells("商品编号").Value = DGV.Rows(j).Cells("商品编号").Value And DGV.Rows(i).Cells("颜色").Value = DGV.Rows(j).Cells("颜色").Value And DGV.Rows(i).Cells("尺码").Value = DGV.Rows(j).Cells("尺码").Value AndAlso Not DGV.Rows(i).Cells("商品编号").Value.ToString = "已合并" Then
                    If DGV.Rows(i).Cells("单价").Value = DGV.Rows(j).Cells("单价").Value Then
                        If DGV.Rows(i).Cells("折扣").Value = DGV.Rows(j).Cells("折扣").Value Then
                            ' 数量, 金额 and 已销售数量 are summed into the kept row. The totals are
                            ' unchanged by a merge, so they are not recalculated.
                            DGV.Rows(i).Cells("数量").Value += DGV.Rows(j).Cells("数量").Value
                            DGV.Rows(i).Cells("金额").Value += DGV.Rows(j).Cells("金额").Value
                            DGV.Rows(i).Cells("已销售数量").Value += DGV.Rows(j).Cells("已销售数量").Value
                            DGV.Rows(j).Cells("商品编号").Value = "已合并"
                            hbs += 1
                        Else
                            GoTo Next_J
                        End If
                    Else
                        GoTo Next_J
                    End If
                Else
                    GoTo Next_J
                End If
Next_J:
            Next
        Next

        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value = "已合并" Then
                DGV.Rows.RemoveAt(i)
            End If
        Next

        ' 序号 is renumbered only when at least one row was removed.
        If hbs > 0 Then
            Class_Dgv.OC_Dgv_XH_rewrite()
        End If
        MessageBox.Show("合并操作完成，共将 " & hbs & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub 调整折扣ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 调整折扣ToolStripMenuItem.Click
        Chg_Zk()
    End Sub
    ''' <summary>
    ''' Changes the discount on all rows or only the selected ones, as chosen in Frminput_Chg_Zk.
    ''' The new discount replaces the old one, is added to it, or multiplies it; for example 0.9
    ''' multiplied by 0.9 gives 0.81. Each affected row's amount is recomputed and the totals shift
    ''' by the difference. Row indexes are collected bottom-up; with no rows chosen the update loop
    ''' does nothing and the message reports 0 rows.
    ''' </summary>
    Private Sub Chg_Zk()
        Dim f As New Frminput_Chg_Zk()
        If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim Row_List() As Integer = {}
        Dim x As Integer = -1

        Dim sl As Decimal = 0, Already_Sale_num As Decimal = 0, je As Decimal = 0, zk As Decimal
        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If f.OptRow_All.Checked = True Then
                x += 1
                ReDim Preserve Row_List(x)
                Row_List(x) = i
                Continue For
            End If

            If DGV.Rows(i).Selected = True Then
                x += 1
                ReDim Preserve Row_List(x)
                Row_List(x) = i
                Continue For
            End If
        Next

        For i As Integer = 0 To Row_List.GetUpperBound(0)
            Dim dr As DataGridViewRow = DGV.Rows(Row_List(i))
            sl = dr.Cells("数量").Value
            Already_Sale_num = dr.Cells("已销售数量").Value
            je = dr.Cells("金额").Value
            If f.OptZk_New.Checked = True Then zk = CDec(f.Txtzk.Text)
            If f.OptZk_Add.Checked = True Then zk = CDec(f.Txtzk.Text) + dr.Cells("折扣").Value
            If f.OptZk_x.Checked = True Then zk = CDec(f.Txtzk.Text) * dr.Cells("折扣").Value

            dr.Cells("折扣").Value = zk
            dr.Cells("金额").Value = dr.Cells("数量").Value * dr.Cells("单价").Value * dr.Cells("折扣").Value
            JE_Row_Chg(3, dr, sl, je, Already_Sale_num)
        Next

        MessageBox.Show("已对 " & Row_List.GetUpperBound(0) + 1 & " 行的商品做了折扣修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Sets 已销售数量 to 0 on every row and writes "0" into the two footer boxes directly, without
    ''' JE_Row_Chg. The next JE_Row_Chg call recomputes the unsold box from the quantity and sold
    ''' totals.
    ''' </summary>
    Private Sub 已销售数量置为0ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 已销售数量置为0ToolStripMenuItem.Click
        For Each dr As DataGridViewRow In DGV.Rows
            dr.Cells("已销售数量").Value = 0
        Next
        txthjalready_sale_num.Text = "0"
        txthjNo_sale_num.Text = "0"
    End Sub
    ''' <summary>
    ''' Enter with non-empty text runs a like-match product lookup and adds each returned line
    ''' through Add_row, with the duplicate check. The box is then cleared and refocused for the
    ''' next entry.
    ''' </summary>
    Private Sub TxtSpbh_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSpbh.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TxtSpbh.Text = "" Then Exit Sub
        Dim Add_Row_Field() As _Ret_Input_Val = Spbh_TxtKeyDown(YwDj_Type.Cxd, "", "表格", "多选", "减少", "like", TxtSpbh.Text, "", False, False, True, True, False)
        If Not IsNothing(Add_Row_Field) Then
            For i As Integer = 0 To Add_Row_Field.GetUpperBound(0)
                Add_row(Add_Row_Field(i), False)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub
    ''' <summary>
    ''' Same flow as TxtSpbh_KeyDown, but products are chosen through the selection dialog, with the
    ''' typed text passed along as a starting filter.
    ''' </summary>
    Private Sub BtnSelect_spbh_Click(sender As Object, e As EventArgs) Handles BtnSelect_spbh.Click
        Dim Add_Row_Field() As _Ret_Input_Val = Spbh_BtnSelect(YwDj_Type.Cxd, "", "表格", "多选", "减少", TxtSpbh.Text, "", False, False, True, True, False)
        If Not IsNothing(Add_Row_Field) Then
            For i As Integer = 0 To Add_Row_Field.GetUpperBound(0)
                Add_row(Add_Row_Field(i), False)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub
End Class
