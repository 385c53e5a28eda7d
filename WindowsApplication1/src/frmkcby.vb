' Runs a form captioned "库存报溢" in which the user picks a warehouse, adds product lines to a grid,
' and saves, voids, restores or prints the document. Lines enter through Add_row, which looks each
' product up, adds a row to the DataTable Dt bound to DGV and passes it to JE_Row_Chg. Edits,
' deletes and clears also go through JE_Row_Chg, which keeps the two total labels and the
' MyTempSave records keyed by TempSave_Djbh_Rq in step with the grid; sorting and merging instead
' rebuild those records with Re_Creat_ALL. Load_Dj sets Sou_djbh and Sou_Dj_Type, which Save_dj
' later reads to pick the document number and decide whether a source document is deleted.
' Save_dj, Dj_ZF and Dj_CXZF each run their writes in one CNmain transaction and roll back when a
' step fails.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.Fastreport_Prn
Imports WindowsApplication1.MyDJ

Public Class frmkcby
    ''' <summary>
    ''' Used only at the end of Dgv_init, to colour the editable columns after the grid is rebuilt.
    ''' </summary>
    Private YwDjTable As New Class_Ywdj_Table
    ''' <summary>
    ''' Key under which this form's lines are mirrored by MyTempSave. It starts empty. The first
    ''' JE_Row_Chg(4), reached from Clear_val during Load, stamps it with the current time as
    ''' "yyyy-MM-dd HH:mm:ss". Later clears keep that key and call Del_ALL instead, and FormClosing
    ''' deletes the records under it.
    ''' </summary>
    Private TempSave_Djbh_Rq As String = ""
    ''' <summary>
    ''' Number and type of the stored document currently loaded. Load_Dj sets both and Clear_val
    ''' resets them to empty. Save_dj reads them to choose between a new number, reusing the number
    ''' and deleting the source afterwards; Prn_Dj prints the number whenever Sou_djbh is non-empty.
    ''' </summary>
    Public Sou_djbh As String = ""
    Public Sou_Dj_Type As String = ""
    ''' <summary>
    ''' Parallel column arrays, indexed by grid column position. Dgv_init fills entries 0 to 37 and
    ''' trims the name, type and display arrays to 38 entries. DGVCOL_Sort is not trimmed and keeps
    ''' its 101 slots, holding the next sort direction of each column for the header click handler.
    ''' </summary>
    Private DGVCOL_name(100) As String
    Private DGVCOL_Type(100) As Type
    Private DGVCOL_DispFlag(100) As Boolean
    Private DGVCOL_Sort(100) As String
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Private SP As New Class_SP
    ''' <summary>
    ''' Rebuilt with New before each query, so no text carries over from an earlier statement.
    ''' </summary>
    Dim SqlStr As New System.Text.StringBuilder
    ''' <summary>
    ''' The grid's bound table. Dgv_init, the header sort (a sorted copy) and Clear_DGV each replace
    ''' it, so code must read it after those calls rather than keep an older reference.
    ''' </summary>
    Private Dt As New DataTable
    Private Item_Type As String = "商品"
    ''' <summary>
    ''' When Check_Qx_Flag is True and the right "库存报溢_查看单据" is refused, Close is requested from
    ''' inside the constructor. Passing False skips the check entirely.
    ''' </summary>
    Public Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        If Check_Qx_Flag = True Then
            If OC_Check_Ygqx("库存报溢_查看单据", True, "") = False Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the array object itself, not a copy, so Class_Dgv and frmDgvMenu work on the same
    ''' array that Dgv_init fills.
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
    ''' The unsaved-rows prompt appears only when Close_Window_Prompt_Flag is set, the form is in
    ''' editable mode (BtnSave enabled and visible) and the grid has rows. Answering No cancels
    ''' before Del_ALL runs, so the temp records survive; on every other path they are deleted under
    ''' TempSave_Djbh_Rq.
    ''' </summary>
    Private Sub frmkcby_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Close_Window_Prompt_Flag = True Then
            If Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True Then
                If Me.DGV.Rows.Count > 0 Then
                    If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
        Del_ALL(TempSave_Djbh_Rq)
    End Sub

    ''' <summary>
    ''' Clear_val(False) builds the grid and, through JE_Row_Chg(4), creates the temp-save key
    ''' without asking the user anything.
    ''' </summary>
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Clear_val(False)
    End Sub
    Private _Zf_Flag As Boolean
    Private Skip_add_row_flag As Boolean = False
    ''' <summary>
    ''' Scratch arrays for the stock check passed to SPKC_Check_FKC. Save_dj sizes them to the
    ''' grid's row count, and Check_kc grows them row by row from a stored document, so their
    ''' contents hold only right after one of those fills.
    ''' </summary>
    Private Check_Kcsl_SPBH() As String
    Private Check_Kcsl_Ys() As String
    Private Check_Kcsl_Cm() As String
    Private Check_Kcsl_SL() As Decimal
    ''' <summary>
    ''' Setting the flag refreshes the caption at once through Set_Text, so Load_TempSave_Dj's reset
    ''' to False and any outside setter also update the title.
    ''' </summary>
    Property ZF_Flag() As Boolean
        Get
            Return _Zf_Flag
        End Get
        Set(ByVal value As Boolean)
            _Zf_Flag = value
            Set_Text()
        End Set
    End Property
    ''' <summary>
    ''' The label's colour and text depend only on ZF_Flag, and the window title copies the label,
    ''' so the two always match.
    ''' </summary>
    Private Sub Set_Text()
        If Me.ZF_Flag = False Then
            Me.LBmain.ForeColor = Color.Black
        Else
            Me.LBmain.ForeColor = Color.LightCoral
        End If
        If Me.ZF_Flag = False Then
            Me.LBmain.Text = "库存报溢"
        Else
            Me.LBmain.Text = "库存报溢【已作废】"
        End If
        Me.Text = Me.LBmain.Text
    End Sub
    ''' <summary>
    ''' Puts the form into view-only mode. Hiding BtnSave also changes behaviour elsewhere, because
    ''' Dgv_init, FormClosing, BtnPrn_Click and the history menu all treat "BtnSave enabled and
    ''' visible" as the test for editable mode.
    ''' </summary>
    Private Sub Lock_All()
        Me.BtnSave.Visible = False
        Me.BtnLook.Visible = False
        Me.Btncls.Visible = False
        Me.Btndelrow.Visible = False
        Me.btnTool.Visible = False
        Me.PanInput_sp.Visible = False
        Me.cmbck.Enabled = False
        Me.DTPrq.Enabled = False
        Me.cmbdjbz.Enabled = False

        Me.DGV.ReadOnly = True
        Me.调整数量ToolStripMenuItem.Visible = False
    End Sub
    ''' <summary>
    ''' Applies the two field-level rights first and then the mode given by the caller. "新增" closes
    ''' the form and returns False when neither save right is held. "更改待审核单" falls back to view-only
    ''' when the edit right is missing, and "查看" always locks. Any other string applies only the
    ''' first two checks. Every path except the refused "新增" returns True.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        If OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") = False Then
            Me.DTPrq.Enabled = False
        End If
        If OC_Check_Ygqx("查看进货价", False, "") = False Then
            Me.Lbhjje.Visible = False
        End If
        Select Case _Work_State_str
            Case "查看"
                Call Lock_All()
            Case "新增"
                If OC_Check_Ygqx("库存报溢_存为待审核单", False, "") = False And OC_Check_Ygqx("库存报溢_存为正式单", False, "") = False Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！")
                    Me.Close()
                    Return False
                End If
            Case "更改待审核单"
                If OC_Check_Ygqx("库存报溢_待审核单_更改", False, "") = False Then
                    Call Lock_All()
                End If
        End Select
        Return True
    End Function
    ''' <summary>
    ''' With Prompt_Flag True, the user is asked to confirm only when the grid is bound and has
    ''' rows; answering No leaves everything untouched. Dgv_init must rebuild the grid before
    ''' JE_Row_Chg(4) resets the totals and temp records. The displayed number comes from
    ''' GetORSet_New_Djbh with its second argument False, whereas Save_dj calls it with True inside
    ''' its transaction.
    ''' </summary>
    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        If Prompt_Flag Then
            If Not IsNothing(Me.DGV.DataSource) Then
                If Me.DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        Call Dgv_init()
        Sou_djbh = ""
        Sou_Dj_Type = ""
        Me.Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.By_zsd, False, True)
        Call Fill_Ywdjbz(Me.cmbdjbz)
        Call Fill_Ck(Me.cmbck, YwDj_Type.By_zsd, False, True, True)
        Me.DTPrq.Value = Now()
        Me.cmbdjbz.Text = ""
        Call JE_Row_Chg(4, Nothing, 0, 0)
        Me.txtStoreName.Text = OC_Curr_StoreName
        Me.txtgh.Text = OC_Curr_Gh
        Me.txtjqbh.Text = OC_Curr_jqbh
        Me.cmbck.Focus()
    End Sub
    ''' <summary>
    ''' Defines 38 columns, indexes 0 to 37. The first 19, up to "其它属性", are shown and the last 19
    ''' are hidden. These names must match the strings used elsewhere in this form, such as "报溢数量",
    ''' "成本单价" and "序号", and the columns that filed_SP_DR_ADD fills.
    ''' </summary>
    Private Sub Dgv_init()
        Dim icount As Integer = 0

        DGVCOL_name(icount) = "序号" : DGVCOL_Type(icount) = GetType(Integer) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "商品编号" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "条形码" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "商品名称" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "颜色" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "尺码" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "单位" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "成本单价" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "报溢数量" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "报溢金额" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "当前仓库库存" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "备注" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""

        icount = icount + 1 : DGVCOL_name(icount) = "款式编码" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "类别" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "货架号" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "季节" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "产地" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "品牌" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "其它属性" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = True : DGVCOL_Sort(icount) = ""

        icount = icount + 1 : DGVCOL_name(icount) = "总库存数" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "库存下限" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "吊牌价" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "零售价" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "零售折扣" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "最低零售折扣" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "会员价" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "批发价" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "进货价" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "最后进货价" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "返点商品" : DGVCOL_Type(icount) = GetType(Boolean) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "返点率" : DGVCOL_Type(icount) = GetType(Decimal) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "积分商品" : DGVCOL_Type(icount) = GetType(Boolean) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "特价商品" : DGVCOL_Type(icount) = GetType(Boolean) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""

        icount = icount + 1 : DGVCOL_name(icount) = "建档时间" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "最后变更时间" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "最后进货时间" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "商品简介" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""
        icount = icount + 1 : DGVCOL_name(icount) = "图片路径" : DGVCOL_Type(icount) = GetType(String) : DGVCOL_DispFlag(icount) = False : DGVCOL_Sort(icount) = ""

        ' icount is 37 here, so each trimmed array ends with upper bound 37 and the loop below
        ' adds exactly 38 DataTable columns in the same order.
        ReDim Preserve DGVCOL_name(icount)
        ReDim Preserve DGVCOL_Type(icount)
        ReDim Preserve DGVCOL_DispFlag(icount)
        Dt = New DataTable
        For i As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(i), DGVCOL_Type(i))
        Next

        ' Every Class_Dgv setting, including the display flags and the table name built from the
        ' form and grid names, is assigned before OC_Dt_To_Dgv runs.
        Class_Dgv.T_Add_NO = True
        Class_Dgv.T_Dgv = Me.DGV
        Class_Dgv.T_Dt = Dt
        Class_Dgv.T_RowHeadersVisible = True
        Class_Dgv.T_SQLreader = Nothing
        Class_Dgv.T_Sumcol_hjcols = {}
        Class_Dgv.T_Sumcol_Text = ""
        Class_Dgv.T_table_Name = Me.Name & "." & Me.DGV.Name
        Class_Dgv.T_DGVCOL_name = Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag
        Class_Dgv.OC_Dt_To_Dgv()

        ' Built-in sorting is turned off for every column. Header clicks are handled by
        ' DGV_ColumnHeaderMouseClick, which sorts through a DataView and renumbers the rows.
        Me.DGV.ReadOnly = False
        For i As Integer = 0 To Me.DGV.Columns.Count - 1
            Me.DGV.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' In editable mode only "报溢数量" and "备注" accept typing, and DGV_CellValidating handles
        ' exactly those two columns; otherwise the whole grid becomes read-only.
        If Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True Then
            For i As Integer = 0 To Me.DGV.Columns.Count - 1
                Select Case Me.DGV.Columns(i).Name
                    Case "报溢数量", "备注"
                        Me.DGV.Columns(i).ReadOnly = False
                    Case Else
                        Me.DGV.Columns(i).ReadOnly = True
                End Select
            Next
        Else
            Me.DGV.ReadOnly = True
        End If

        Call Check_Qx()
        Call YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(Me.DGV) '必须放后
    End Sub
    ''' <summary>
    ''' Passes the grid and two column lists to Set_DGV_YgQx. It also hides the amount-total label
    ''' when the "查看进货价" right is refused, while JE_Row_Chg keeps updating that label's text.
    ''' </summary>
    Private Sub Check_Qx()
        Call Set_DGV_YgQx(Me.DGV, {"报溢金额", "进货价", "最后进货价", "成本单价"}, {"当前仓库库存", "总库存数"})
        If OC_Check_Ygqx("查看进货价", False, "") = False Then
            Me.Lbhjje.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Each shortcut first checks that its button or box is visible, so after Lock_All hides them,
    ''' F3, F4 and F7 do nothing.
    ''' </summary>
    Private Sub frmkcby_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If Me.BtnSelect_spbh.Visible = True Then
                    Call BtnSelect_spbh_Click(Me, Nothing)
                End If
            Case Keys.F1
                If Me.TxtSpbh.Visible = True And Me.TxtSpbh.Enabled = True Then
                    Me.TxtSpbh.Focus()
                End If
            Case Keys.F4
                If Me.Btncls.Visible = True Then
                    Call Clear_val(True)
                End If
            Case Keys.F7
                If Me.Btndelrow.Visible = True Then
                    Call Del_Row()
                End If
            Case Keys.F5
                If Me.btnFind_dj.Visible = True And Me.btnFind_dj.Enabled = True Then
                    Call btnFind_dj_Click(Me, Nothing)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Searches from the last row upward and stops at the first row whose "商品编号", "颜色" and "尺码" all
    ''' match the input ignoring case, so only the highest-indexed match is offered. The dialog
    ''' receives the 1-based row number, so a match at index 2 is shown as row 3. After the loop r
    ''' still holds the matching index for Add_SL or Replae_SL. When nothing matches, r ends at -1
    ''' but chk_val stays 0, so neither is called.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        '单据中已有相同的商品，合并不问？对话框咨询合并方式
        'chk_val = 0 无相同
        'chk_val = 1 有相同，且选择了追加
        'chk_val = 2 有相同，且选择了覆盖
        'chk_val = 3 有相同，但点返回重输
        'chk_val = 4 有相同，但点取消
        'chk_val = -2 没有加载主窗体
        Dim chk_val As Integer = 0
        Dim r As Integer
        For r = Me.DGV.Rows.Count - 1 To 0 Step -1
            If Me.DGV.Rows(r).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And _
            Me.DGV.Rows(r).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And _
            Me.DGV.Rows(r).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper Then
                Dim Frm_input_samp_sp As New frminput_samp_sp_proc(r + 1, Me.DGV.Rows(r).Cells("报溢数量").Value, Add_Row_Field.spbh, Add_Row_Field.sl, True)
                If Frm_input_samp_sp Is Nothing OrElse Frm_input_samp_sp.IsDisposed Then
                    Return -2
                End If
                ' Maps the dialog result: OK gives 1 (add), Yes gives 2 (replace), Abort gives 3
                ' and Cancel gives 4. Any other result leaves 0.
                Select Case Frm_input_samp_sp.ShowDialog()
                    Case DialogResult.OK
                        chk_val = 1
                    Case DialogResult.Yes
                        chk_val = 2
                    Case DialogResult.Abort
                        chk_val = 3
                    Case DialogResult.Cancel
                        chk_val = 4
                End Select
                Frm_input_samp_sp.Dispose()
                Exit For
            End If
        Next
        '上面已结束执行，下面开始执行后续操作
        Select Case chk_val
            Case 3
            Case 1
                Call Add_SL(r, Add_Row_Field.sl)
            Case 2
                Call Replae_SL(r, Add_Row_Field.sl)
        End Select
        Return chk_val
    End Function
    ''' <summary>
    ''' Reads the old quantity and amount before the overwrite so JE_Row_Chg(3) can swap them out of
    ''' the totals. Example: a quantity of 2 at cost 10 (amount 20) is replaced by 5, giving amount
    ''' 50, so a total of 100 becomes 100 - 20 + 50 = 130.
    ''' </summary>
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal)
        Dim old_sl As Decimal = Me.DGV.Rows(r).Cells("报溢数量").Value
        Dim old_je As Decimal
        old_je = Me.DGV.Rows(r).Cells("报溢金额").Value
        Me.DGV.Rows(r).Cells("报溢数量").Value = New_SL
        Me.DGV.Rows(r).Cells("报溢金额").Value = Me.DGV.Rows(r).Cells("报溢数量").Value * Me.DGV.Rows(r).Cells("成本单价").Value
        Call JE_Row_Chg(3, Me.DGV.Rows(r), old_sl, old_je)
    End Sub
    ''' <summary>
    ''' Adds to the existing quantity rather than replacing it: 2 plus an input of 3 gives 5. The
    ''' amount is recomputed from "成本单价", and the totals move by the difference, as in Replae_SL.
    ''' </summary>
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        Dim old_sl As Decimal = Me.DGV.Rows(r).Cells("报溢数量").Value
        Dim old_je As Decimal
        old_je = Me.DGV.Rows(r).Cells("报溢金额").Value
        Me.DGV.Rows(r).Cells("报溢数量").Value += Add_SL
        Me.DGV.Rows(r).Cells("报溢金额").Value = Me.DGV.Rows(r).Cells("报溢数量").Value * Me.DGV.Rows(r).Cells("成本单价").Value
        Call JE_Row_Chg(3, Me.DGV.Rows(r), old_sl, old_je)
    End Sub
    ''' <summary>
    ''' Returns True when a row was added or merged into an existing one. Returns False when there
    ''' is no product code, the quantity is above OC_Max_Val, the lookup finds nothing, the user
    ''' cancels or an exception occurs. The lookup uses exact "=" matching on code, colour and size
    ''' for the selected warehouse. With Load_Dj_Flag True the duplicate dialog is skipped, so
    ''' repeated loaded lines stay separate, and the stored cost price overrides what
    ''' filed_SP_DR_ADD filled.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Load_Dj_Flag As Boolean) As Boolean
        'Load_Dj_Flag 是否正在打开单据
        If Add_Row_Field.spbh Is Nothing Then
            Return False
        End If
        If Add_Row_Field.sl > OC_Max_Val Then
            MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!")
            Return False
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim SP As New Class_SP
        Dim Sp_Dr As OleDbDataReader = Nothing
        ' Every Return inside this Try still runs the Finally block, which restores the cursor and
        ' closes the reader.
        Try
            CNmain.RunSql(filed_SP_Get_SQLSTR(YwDj_Type.By_zsd, Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", Me.cmbck.Text, ""), Sp_Dr)
            If Sp_Dr.HasRows = False Then
                If IsNothing(Sp_Dr) = False Then Sp_Dr.Close()
                Me.Cursor = Cursors.Default
                Return False
            End If

            If Load_Dj_Flag = False Then
                '检测是否已有相同商品存在
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2
                        Return True
                    Case 3
                    Case 4
                        Return False
                    Case 0
                End Select
            End If

            ' The reader is moved to its first row only here, after the duplicate check, so only
            ' the first matching product row is used.
            Sp_Dr.Read()

            ' The row number is one more than the current row count, so the fourth line gets "序号"
            ' 4. JE_Row_Chg stores this number as the temp record's RowNum.
            Dim dr As DataRow = Dt.NewRow
            filed_SP_DR_ADD(dr, Sp_Dr, Dt.Rows.Count + 1, Me.cmbck.Text, False)
            If Load_Dj_Flag = True Then
                dr("成本单价") = Add_Row_Field.Dj
            End If
            dr("颜色") = Add_Row_Field.Ys
            dr("尺码") = Add_Row_Field.Cm
            dr("报溢数量") = Add_Row_Field.sl
            ' The amount is cost price times quantity, e.g. 12.5 × 4 = 50.
            dr("报溢金额") = dr("成本单价") * dr("报溢数量")
            dr("备注") = Add_Row_Field.Bz
            Dt.Rows.Add(dr)
            ' Rebinding after each add leaves the new row as the last grid row, which both
            ' JE_Row_Chg(1) and the selection below rely on.
            Me.DGV.DataSource = Dt
            Call JE_Row_Chg(1, Me.DGV.Rows(Me.DGV.Rows.Count - 1), 0, 0)
            If Me.DGV.RowCount > 0 Then '选中最新增的行
                Me.DGV.CurrentCell = Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells(0)
            End If
            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(Sp_Dr) = False Then Sp_Dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Restores lines from the 临时单据 table of CNsys whose 生成日期 equals the given key. The first row
    ''' sets the warehouse only when that value exists in cmbck, then resets the header fields and
    ''' the void flag. Each line is added with Load_Dj_Flag True and takes its cost price from
    ''' SP.Get_Sp_Dj by product code. Add_row's result is ignored, so rejected lines are dropped
    ''' silently. The re-added lines are mirrored under this form's current TempSave_Djbh_Rq, not
    ''' under the key passed in.
    ''' </summary>
    Public Function Load_TempSave_Dj(ByVal Djbh As String) As Boolean
        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from 临时单据 where 生成日期='" & Replace(Djbh, "'", "''") & "'")

        Me.Cursor = Cursors.WaitCursor
        Dim Add_Row_Field As New _Ret_Input_Val
        Dim reader As OleDbDataReader = Nothing
        Try
            CNsys.RunSql(SqlStr.ToString, reader)
            If reader.HasRows = False Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            Dim ckx As Boolean = False
            While reader.Read
                If ckx = False Then
                    If Check_CMB_Val_Exist(Me.cmbck, reader("仓库")) = True Then
                        Me.cmbck.Text = reader("仓库")
                    End If
                    Me.txtgh.Text = OC_Curr_Gh
                    Me.txtStoreName.Text = OC_Curr_StoreName
                    Me.ZF_Flag = False
                    ckx = True
                End If

                Add_Row_Field.spbh = reader("商品编号")
                Add_Row_Field.Ys = reader("颜色")
                Add_Row_Field.Cm = reader("尺码")
                Add_Row_Field.sl = reader("数量")
                Add_Row_Field.Dj = SP.Get_Sp_Dj(Add_Row_Field.spbh, "成本单价")
                Add_Row_Field.Bz = ""
                Call Add_row(Add_Row_Field, True)
            End While
            Return True
        Catch ex As Exception
            MsgBox("读取临时保存单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(reader) = False Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reads the document lines in "id" order, from [报溢单] for By_zsd or [报溢待审核单] for By_ydd. Header
    ''' fields come only from the first row. A pending document gets the current date and time,
    ''' while a formal one keeps its stored "日期". Sou_djbh and Sou_Dj_Type are set here so a later
    ''' Save_dj knows the source.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String, ByVal Dj_Type As String) As Boolean
        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from ")
        Select Case Dj_Type
            Case YwDj_Type.By_zsd
                SqlStr.Append(" [报溢单] ")
            Case YwDj_Type.By_ydd
                SqlStr.Append(" [报溢待审核单] ")
        End Select
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'").Append(" order by [id]")

        Me.Cursor = Cursors.WaitCursor
        Dim Add_Row_Field As New _Ret_Input_Val
        Dim reader As OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString, reader)
            If reader.HasRows = False Then
                If IsNothing(reader) = False Then reader.Close()
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            Dim ckx As Boolean = False
            While reader.Read
                If ckx = False Then
                    Me.Txtdjbh.Text = reader("单据编号")
                    Me.Sou_djbh = Me.Txtdjbh.Text
                    Me.Sou_Dj_Type = Dj_Type
                    Me.txtgh.Text = reader("工号")
                    Me.txtStoreName.Text = reader("门店名称")
                    Me.txtjqbh.Text = reader("机器编号")
                    Call Fill_CMB_NOSampVal(Me.cmbck, reader("仓库"))
                    Me.cmbck.Text = reader("仓库")
                    Me.cmbdjbz.Text = reader("单据备注")
                    Select Case Dj_Type
                        Case YwDj_Type.By_ydd
                            Me.DTPrq.Value = Now()
                        Case Else
                            Me.DTPrq.Value = reader("日期")
                    End Select
                    ckx = True
                End If

                Add_Row_Field.spbh = reader("商品编号")
                Add_Row_Field.Ys = reader("颜色")
                Add_Row_Field.Cm = reader("尺码")
                Add_Row_Field.Dj = reader("成本单价")
                Add_Row_Field.sl = reader("报溢数量")
                Add_Row_Field.Bz = reader("备注")
                ' Load_Dj_Flag True keeps the stored cost price and skips the duplicate-merge
                ' dialog.
                Call Add_row(Add_Row_Field, True) '加载明细记录
            End While
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(reader) = False Then reader.Close()
            ' The Finally block locks the form on every By_zsd load, even a failed one, so a
            ' formal document can only be viewed here. A By_ydd document is locked only when
            ' Check_djbh_StoreName refuses it, and the notice label then explains why.
            Select Case Dj_Type
                Case YwDj_Type.By_zsd
                    Call Lock_All()
                Case YwDj_Type.By_ydd
                    If Check_djbh_StoreName(Dj_Type, {Djbh}) = False Then
                        Call Lock_All()
                        Me.lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据!"
                        Me.lblock_readme.Visible = True
                    End If
            End Select
        End Try
    End Function
    ''' <summary>
    ''' Runs whenever a cell in an editable grid loses focus, even when its value did not change;
    ''' old and new values are then equal, and JE_Row_Chg(3) leaves the totals as they were.
    ''' Cancelling keeps the cell in edit mode until the entry is corrected.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If Me.DGV.ReadOnly = True Then Exit Sub

        Dim Row = e.RowIndex
        Select Case Me.DGV.Columns(e.ColumnIndex).Name.ToString
            Case "报溢数量"
                Try
                    ' e.FormattedValue is the text being committed, so this check runs before the
                    ' cell's own value changes.
                    If IsNumeric(e.FormattedValue.ToString) = False Then
                        e.Cancel = True
                        MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Else
                        ' Old quantity and amount default to 0 when the cells are empty or
                        ' non-numeric, so the totals are not reduced by anything in that case.
                        Dim old_je, old_sl As Decimal
                        old_je = 0
                        old_sl = 0
                        If IsNumeric(Me.DGV.Rows(e.RowIndex).Cells("报溢金额").Value) = True Then
                            old_je = Me.DGV.Rows(e.RowIndex).Cells("报溢金额").Value
                        End If
                        If IsNumeric(Me.DGV.Rows(e.RowIndex).Cells("报溢数量").Value) = True Then
                            old_sl = Me.DGV.Rows(e.RowIndex).Cells("报溢数量").Value
                        End If

                        If CDec(e.FormattedValue.ToString) > OC_Max_Val Then
                            MsgBox("您录入的数值过大，请检查！")
                            e.Cancel = True
                        Else
                            ' The value is written here instead of waiting for the grid to commit
                            ' it, so the amount and totals below see the new quantity. Example:
                            ' changing quantity 4 to 6 at cost 2.5 moves the amount from 10 to 15,
                            ' adding 5 to the amount total and 2 to the quantity total.
                            Me.DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)
                            Dim old_dj, sl As Decimal
                            old_dj = Me.DGV.Rows(e.RowIndex).Cells("成本单价").Value
                            sl = Me.DGV.Rows(e.RowIndex).Cells("报溢数量").Value
                            Me.DGV.Rows(e.RowIndex).Cells("报溢金额").Value = sl * old_dj
                            Call JE_Row_Chg(3, Me.DGV.Rows(e.RowIndex), old_sl, old_je)
                        End If
                    End If
                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                    Exit Sub
                End Try
            Case "备注"
                Me.DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End Select

    End Sub
    Private Sub 调整数量ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Call Chg_SL()
    End Sub
    ''' <summary>
    ''' Goes on only when the dialog returns 1 (DialogResult.OK). Rows are collected from the bottom
    ''' up: all rows when OptRow_All is checked, otherwise the selected ones, and the current row
    ''' when nothing is selected. Each row's new quantity is the entered value itself, the value
    ''' plus the old quantity, or the value times the old quantity; factor 2 on quantity 3 gives 6.
    ''' </summary>
    Private Sub Chg_SL()
        Using Frm_input As New Frminput_Chg_SL
        If Frm_input Is Nothing OrElse Frm_input.IsDisposed Then
            Exit Sub
        End If
        If Frm_input.ShowDialog() <> 1 Then Exit Sub
        Dim SelRowS_ind() As Integer = {}
        Dim r_count As Integer = -1
        Dim SelRowFlag As Boolean = False
        Dim old_sl As Decimal = 0
        Dim Old_dj As Decimal = 0
        For click_rind As Integer = Me.DGV.Rows.Count - 1 To 0 Step -1 '必须倒序
            If Frm_input.OptRow_All.Checked = True Then
                r_count = r_count + 1
                ReDim Preserve SelRowS_ind(r_count)
                SelRowS_ind(r_count) = click_rind
                SelRowFlag = True
            Else
                If Me.DGV.Rows(click_rind).Selected = True Then
                    r_count = r_count + 1
                    ReDim Preserve SelRowS_ind(r_count)
                    SelRowS_ind(r_count) = click_rind
                    SelRowFlag = True
                End If
            End If
        Next
        If SelRowFlag = False Then
            If IsNothing(Me.DGV.CurrentRow) = False Then
                r_count = r_count + 1
                ReDim Preserve SelRowS_ind(r_count)
                SelRowS_ind(r_count) = Me.DGV.CurrentRow.Index
                SelRowFlag = True
            End If
        End If
        Dim old_je As Decimal
        Dim new_sl As Decimal
        For i As Integer = 0 To SelRowS_ind.GetUpperBound(0)
            With Me.DGV.Rows(SelRowS_ind(i))
                old_sl = .Cells("报溢数量").Value
                old_je = .Cells("报溢金额").Value
                If Frm_input.OptSL_New.Checked = True Then new_sl = CDec(Frm_input.TxtSL.Text)
                If Frm_input.OptSL_Add.Checked = True Then new_sl = CDec(Frm_input.TxtSL.Text) + .Cells("报溢数量").Value
                If Frm_input.OptSL_x.Checked = True Then new_sl = CDec(Frm_input.TxtSL.Text) * .Cells("报溢数量").Value
                ' A value at or above OC_Max_Val stops the whole loop. Rows processed before it
                ' keep their new quantities and totals, and the completion message is not shown.
                If new_sl < OC_Max_Val Then
                    .Cells("报溢数量").Value = new_sl
                Else
                    MessageBox.Show("第 " & (.Index + 1).ToString & " 行的报溢数量过大，修改失败！")
                    Exit Sub
                End If
                .Cells("报溢金额").Value = .Cells("报溢数量").Value * .Cells("成本单价").Value
                Call JE_Row_Chg(3, Me.DGV.Rows(SelRowS_ind(i)), old_sl, old_je)
            End With
        Next
        ' When no row was collected the array is empty and its upper bound is -1, so the loop runs
        ' zero times and the message reports -1 + 1 = 0 rows.
        MessageBox.Show("已对 " & SelRowS_ind.GetUpperBound(0) + 1 & " 行的商品做了报溢数量修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Using
    End Sub
    ''' <summary>
    ''' Central bookkeeping after a grid change. Row_Proc 1 adds, 2 removes, 3 changes and 4 clears;
    ''' 5 and other values do nothing beyond the DgvRow_Row_Set_Color call. Running totals are read
    ''' back from the two labels' text (0 when not numeric), adjusted and reformatted, so the labels
    ''' themselves hold the state. Sousl and Souje are the row's previous quantity and amount and
    ''' matter only for code 3. Example: with totals of 130 and 13, deleting a row of 50 and 5
    ''' leaves 80 and 8.
    ''' </summary>
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal)
        Call Class_Dgv.DgvRow_Row_Set_Color(dr, "报溢数量")
        Dim _Sp_Je, _Sp_Sl, _JE_Hj, _Sl_Hj As Decimal
        _Sp_Je = 0 : _Sp_Sl = 0 : _JE_Hj = 0 : _Sl_Hj = 0
        If IsNumeric(Me.Lbhjje.Text) = True Then _JE_Hj = Me.Lbhjje.Text
        If IsNumeric(Me.LBhjsl.Text) = True Then _Sl_Hj = Me.LBhjsl.Text
        Select Case Row_Proc
            ' Adds a temp record keyed by TempSave_Djbh_Rq and the row's "序号", with fixed values:
            ' an empty unit name, TH_Flag False and ZK 1.
            Case 1 '表格增加一行
                Call MyTempSave.Add_Rec(New MyTempSave._TempSave With {.Djbh_RQ = TempSave_Djbh_Rq, _
                                                                                                          .dwmc = "", _
                                                                                                          .Ywlx = YwDj_Type.By_zsd, _
                                                                                                          .Ck = Me.cmbck.Text, _
                                                                                                          .TH_Flag = False, _
                                                                                                          .RowNum = dr.Cells("序号").Value, _
                                                                                                          .Spbh = dr.Cells("商品编号").Value, _
                                                                                                          .Ys = dr.Cells("颜色").Value, _
                                                                                                          .Cm = dr.Cells("尺码").Value, _
                                                                                                          .Dj = dr.Cells("成本单价").Value, _
                                                                                                          .SL = dr.Cells("报溢数量").Value, _
                                                                                                          .ZK = 1})
                _Sp_Je = dr.Cells("报溢金额").Value
                _Sp_Sl = dr.Cells("报溢数量").Value
                Me.Lbhjje.Text = (_JE_Hj + _Sp_Je).ToString(LOA_Str_dj_xsd)
                Me.LBhjsl.Text = (_Sl_Hj + _Sp_Sl).ToString(OC_format_Num)
            Case 3
                ' The temp record is found by "序号", so row numbers must match the RowNum stored
                ' when the row was added. Sorting and merging therefore rebuild the records with
                ' Re_Creat_ALL after renumbering.
                Call MyTempSave.Chg_SL_DJ_ZK(TempSave_Djbh_Rq, dr.Cells("序号").Value, dr.Cells("报溢数量").Value, dr.Cells("成本单价").Value, 1)
                _Sp_Je = dr.Cells("报溢金额").Value
                _Sp_Sl = dr.Cells("报溢数量").Value
                Me.Lbhjje.Text = (_JE_Hj - Souje + _Sp_Je).ToString(LOA_Str_dj_xsd)
                Me.LBhjsl.Text = (_Sl_Hj - Sousl + _Sp_Sl).ToString(OC_format_Num)
            Case 2
                Call MyTempSave.Del_Rec(TempSave_Djbh_Rq, dr.Cells("序号").Value)
                _Sp_Je = dr.Cells("报溢金额").Value
                _Sp_Sl = dr.Cells("报溢数量").Value
                Me.Lbhjje.Text = (_JE_Hj - _Sp_Je).ToString(LOA_Str_dj_xsd)
                Me.LBhjsl.Text = (_Sl_Hj - _Sp_Sl).ToString(OC_format_Num)
            ' The first clear has no key yet and creates one from the current time. Later clears
            ' delete all records under the existing key and keep it.
            Case 4 '清空表格
                Me.Lbhjje.Text = 0.ToString(LOA_Str_dj_xsd)
                Me.LBhjsl.Text = 0.ToString(OC_format_Num)
                If TempSave_Djbh_Rq <> "" Then
                    Call MyTempSave.Del_ALL(TempSave_Djbh_Rq)
                Else
                    TempSave_Djbh_Rq = Now.ToString("yyyy-MM-dd HH:mm:ss")
                End If
            Case 5
        End Select
    End Sub
    Private Sub Btncls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btncls.Click
        Call Clear_val(True)
    End Sub
    ''' <summary>
    ''' Dt ends up as the grid's current bound table with its rows removed, and JE_Row_Chg(4) resets
    ''' the totals and temp records.
    ''' </summary>
    Private Sub Clear_DGV()
        Dt = New DataTable
        Dt = Me.DGV.DataSource
        Dt.Clear()
        Me.DGV.DataSource = Dt
        Call JE_Row_Chg(4, Nothing, 0, 0)
    End Sub
    Private Sub Btndelrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btndelrow.Click
        Call Del_Row()
    End Sub
    ''' <summary>
    ''' Walks from the last row to the first, so removing a row never shifts the index of a row
    ''' still to be visited. Totals are reduced before each removal because JE_Row_Chg(2) reads the
    ''' row's cells. With no selection the current row is deleted, and "序号" is renumbered
    ''' afterwards.
    ''' </summary>
    Private Sub Del_Row()
        If MessageBox.Show("您确认要删除吗？", "删除行", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim Delfgl As Boolean = False
        For i As Integer = Me.DGV.Rows.Count - 1 To 0 Step -1
            If Me.DGV.Rows(i).Selected = True Then
                Call JE_Row_Chg(2, Me.DGV.Rows(i), Me.DGV.Rows(i).Cells("报溢数量").Value, Me.DGV.Rows(i).Cells("报溢金额").Value)
                Me.DGV.Rows.RemoveAt(i)
                Delfgl = True
            End If
        Next
        If Delfgl = False Then
            If IsNothing(Me.DGV.CurrentRow) = False Then
                Call JE_Row_Chg(2, Me.DGV.CurrentRow, Me.DGV.CurrentRow.Cells("报溢数量").Value, Me.DGV.CurrentRow.Cells("报溢金额").Value)
                Me.DGV.Rows.Remove(Me.DGV.CurrentRow)
                Delfgl = True
            End If
        End If

        If Delfgl = True Then
            Call Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If
    End Sub
    ''' <summary>
    ''' Each column alternates direction. The first click sorts ascending and stores "desc" for the
    ''' next click; the next click sorts descending and stores "asc". The sorted view is copied into
    ''' a new Dt and rebound. The rows are then renumbered, and the temp records are rebuilt from
    ''' the grid so their row numbers match again.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Dim dv As DataView = Dt.DefaultView
        Dim Sort_val As String
        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            Sort_val = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            Sort_val = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If
        ' The sort expression is the column name followed by the direction, e.g. "报溢数量 asc".
        dv.Sort = Me.DGV.Columns(e.ColumnIndex).Name & " " & Sort_val
        Dt = dv.ToTable
        Me.DGV.DataSource = Dt
        Call Class_Dgv.OC_Dgv_XH_rewrite()
        Call Re_Creat_ALL(Me.TempSave_Djbh_Rq, "", Me.cmbck.Text, YwDj_Type.By_zsd, False, Me.DGV)
    End Sub
    ''' <summary>
    ''' The settings dialog opens at the mouse position and receives the same column name and
    ''' display arrays; Check_Qx runs again after the dialog closes.
    ''' </summary>
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim frmmenu As New frmDgvMenu(Me, Me.DGV, "", DGVCOL_name, Get_DGVCOL_DispFlag)
        With frmmenu
            .Left = Control.MousePosition.X
            .Top = Control.MousePosition.Y
            .ShowDialog()
            .Dispose()
        End With
        Call Check_Qx() '必须放后
    End Sub

    ''' <summary>
    ''' Editable mode prints as By_ydd and view mode as By_zsd. In Prn_Dj a By_ydd print shows the
    ''' number only when Sou_djbh is set, so a new unsaved document prints with an empty number.
    ''' </summary>
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        If Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True Then
            Call Prn_Dj(YwDj_Type.By_ydd)
        Else
            Call Prn_Dj(YwDj_Type.By_zsd)
        End If
    End Sub
    ''' <summary>
    ''' Builds a DataSet of three tables named "公司信息", "单据汇总" and "明细记录" and registers them with
    ''' FastReport under these names. With _Edit_Flag the given .frx file opens in the designer.
    ''' Otherwise the template named by LOC_Str_PrnFile_by is loaded from the startup folder. An
    ''' empty printer name shows frmprndj, which supplies the printer, the copy count and a preview
    ''' choice. Preview or a cancelled dialog exits without Print, and Using still disposes the
    ''' report.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim Prn_Dt As New DataSet
        Dim _Dt_Gsxx As New DataTable
        _Dt_Gsxx.TableName = "公司信息"
        Prn_Dt.Tables.Add(_Dt_Gsxx)
        Dim _Dt_Dj As New DataTable
        _Dt_Dj.TableName = "单据汇总"
        Prn_Dt.Tables.Add(_Dt_Dj)
        Dim _Dt_Dj_View As New DataTable
        _Dt_Dj_View.TableName = "明细记录"
        Prn_Dt.Tables.Add(_Dt_Dj_View)
        '-----------------------------
        Prn_Fill_Gsxx(_Dt_Gsxx)
        Dt_Add_ColAndVal_Str(_Dt_Dj, "单据编号", IIf(Djtype = YwDj_Type.By_zsd Or Sou_djbh <> "", Me.Txtdjbh.Text, ""))
        Dt_Add_ColAndVal_Str(_Dt_Dj, "制单工号", Me.txtgh.Text)
        Dt_Add_ColAndVal_Str(_Dt_Dj, "门店名称", Me.txtStoreName.Text)
        Dt_Add_ColAndVal_Str(_Dt_Dj, "机器编号", Me.txtjqbh.Text)
        Dt_Add_ColAndVal_Str(_Dt_Dj, "是否作废", IIf(Me.ZF_Flag = False, "", "作废"))
        Dt_Add_ColAndVal_Str(_Dt_Dj, "制单日期", Me.DTPrq.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(_Dt_Dj, "仓库", Me.cmbck.Text)
        Dt_Add_ColAndVal_Str(_Dt_Dj, "单据备注", Me.cmbdjbz.Text)
        Dt_Add_ColAndVal_Str(_Dt_Dj, "数量合计", Me.LBhjsl.Text)
        Dt_Add_ColAndVal_Str(_Dt_Dj, "金额合计", Me.Lbhjje.Text)
        Call Prn_Fill_Dgv_To_DataTable(_Dt_Dj_View, Me.DGV)

        Using Rep = New FastReport.Report
        Rep.RegisterData(Prn_Dt)
        Rep.PrintSettings.ShowDialog = False
        If _Edit_Flag = True Then
            Rep.Load(_FrxFilename)
            Rep.Design()
        Else
            Rep.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_by)
            Rep.PrintSettings.ShowDialog = False
            If _PrinterName = "" Then
                Using frm As New frmprndj(Me.DGV, LOC_Str_PrnFile_by, YwDj_Type.By_zsd)
                If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                Rep.PrintSettings.Printer = frm.CmbPrinter.Text
                Rep.PrintSettings.Copies = frm.NUDcopierNum.Value '设置打印的份数
                If frm.Pre_Flag = True Then
                    Rep.Show(True)
                    Exit Sub
                End If
                End Using
            Else
                Rep.PrintSettings.Printer = _PrinterName
            End If
            Rep.Print()
        End If
        End Using
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter moves focus along the tab order. On the remark box it then jumps straight to the
    ''' product-code box when that box is visible. sender.name is late-bound, so the same handler
    ''' works for all three controls.
    ''' </summary>
    Private Sub cmbck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbck.KeyDown, DTPrq.KeyDown, cmbdjbz.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            If sender.name = Me.cmbdjbz.Name Then
                If Me.TxtSpbh.Visible = True Then
                    Me.TxtSpbh.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the warehouse refreshes "当前仓库库存" on every row from Get_SP_KCSL with the new
    ''' warehouse and moves the temp records to it. With an empty grid nothing is done.
    ''' </summary>
    Private Sub cmbck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        If Me.DGV.Rows.Count > 0 Then
            Dim SP As New Class_SP
            For i As Integer = 0 To Me.DGV.Rows.Count - 1
                Me.DGV.Rows(i).Cells("当前仓库库存").Value = SP.Get_SP_KCSL(Me.DGV.Rows(i).Cells("商品编号").Value.ToString, Me.DGV.Rows(i).Cells("颜色").Value.ToString, Me.DGV.Rows(i).Cells("尺码").Value.ToString, Me.cmbck.Text)
            Next
            Call MyTempSave.Chg_CK(TempSave_Djbh_Rq, Me.cmbck.Text)
        End If
    End Sub
    ''' <summary>
    ''' The button is disabled while saving so a second click cannot start another save. A non-empty
    ''' number means success, and the form is then cleared without a prompt. Finally re-enables the
    ''' button on every path.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            If Me.BtnSave.Enabled = False Then Exit Sub
            Me.BtnSave.Enabled = False
            Dim djbh As String = Save_dj(False)
            Me.BtnSave.Enabled = True
            If djbh <> "" Then
                Clear_val(False)
            End If
        Catch ex As Exception
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.BtnSave.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when a warehouse has been chosen, and shows a message otherwise.
    ''' </summary>
    Private Function Check_Start_Input_Condition()
        If Me.cmbck.Text = "" Then
            MsgBox("请先选择您要报溢的仓库！")
            Return False
        End If
        Return True
    End Function

    '审核单据时    
    Public Function Djsh(ByVal djbh As String) As String
        ' Approval path. With Djsh_Flag True, Save_dj skips the save-type dialog, always saves as
        ' By_zsd, moves the operation history from Sou_djbh and deletes that source document after
        ' commit. Load_Dj must therefore have set the source first.
        Return Save_dj(True)
    End Function
    ''' <summary>
    ''' Returns the saved number, or "" when a precondition fails, the user cancels the type dialog
    ''' or a step inside the transaction fails. Checks run in this order: warehouse, rows, END_QCJZ,
    ''' Check_JZ_Date. None of them runs inside the transaction, so they need no rollback.
    ''' </summary>
    Private Function Save_dj(ByVal Djsh_Flag As Boolean) As String
        If Me.cmbck.Text = "" Then
            MsgBox("报溢的仓库名称不能为空！")
            Return ""
        End If

        If Me.DGV.Rows.Count = 0 Then
            MsgBox("您还没有录入，不能保存！")
            Return ""
        End If

        If END_QCJZ(False) = False Then '检测是否已期结
            Return ""
        End If

        If Check_JZ_Date(Me.DTPrq.Value) = False Then
            Return ""
        End If
        Dim Dj_Type As String = ""
        If Djsh_Flag = False Then
            Dim Frm_DjSaveType_Select As New Frmdjsavetype_select(YwDj_Type.By_zsd)
            If Frm_DjSaveType_Select Is Nothing OrElse Frm_DjSaveType_Select.IsDisposed Then
                Return ""
            End If
            ' Yes saves a formal By_zsd document and No a pending By_ydd one; closing the dialog
            ' any other way cancels the save.
            Dim Dlg_Ret As DialogResult = Frm_DjSaveType_Select.ShowDialog()
            Frm_DjSaveType_Select.Dispose()
            Select Case Dlg_Ret
                Case DialogResult.Yes
                    Dj_Type = YwDj_Type.By_zsd
                Case DialogResult.No
                    Dj_Type = YwDj_Type.By_ydd
                Case Else
                    Return ""
            End Select
        Else
            Dj_Type = YwDj_Type.By_zsd
        End If

        If Dj_Type = YwDj_Type.By_zsd Then '只有在保存数据库中的正是单的时才检测库存数量
            ' The check arrays get one slot per grid row, so 4 rows give indexes 0 to 3. A False
            ' result from SPKC_Check_FKC stops the save before any write. Pending saves skip this
            ' check.
            ReDim Check_Kcsl_SPBH(Me.DGV.Rows.Count - 1)
            ReDim Check_Kcsl_Ys(Me.DGV.Rows.Count - 1)
            ReDim Check_Kcsl_Cm(Me.DGV.Rows.Count - 1)
            ReDim Check_Kcsl_SL(Me.DGV.Rows.Count - 1)
            For i As Integer = 0 To Me.DGV.Rows.Count - 1
                Check_Kcsl_SPBH(i) = Me.DGV.Rows(i).Cells("商品编号").Value
                Check_Kcsl_Ys(i) = Me.DGV.Rows(i).Cells("颜色").Value
                Check_Kcsl_Cm(i) = Me.DGV.Rows(i).Cells("尺码").Value
                Check_Kcsl_SL(i) = Me.DGV.Rows(i).Cells("报溢数量").Value
            Next
            Dim Class_SP_Chk As New Class_SP
            If Class_SP_Chk.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, Me.cmbck.Text) = False Then '检测是否负库存
                Return ""
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim Commit_Flag As Boolean = False
        Dim Class_SP As New Class_SP
        Dim SP_Dr As OleDbDataReader = Nothing

        CNmain.BeginTransaction()
        Try
            Dim Djzt As String = ""
            ' Number rules: a formal save from a loaded source gets a new number. A pending save
            ' from a loaded source deletes the old pending document inside the transaction and
            ' reuses its number. A save without a source gets a new number. An empty number rolls
            ' back.
            If Sou_djbh <> "" Then
                Me.Txtdjbh.Text = Sou_djbh
                If Dj_Type = YwDj_Type.By_zsd Then
                    Me.Txtdjbh.Text = GetORSet_New_Djbh(Dj_Type, True, True)
                Else
                    If Del_YWDJ(Sou_Dj_Type, {Me.Txtdjbh.Text}, False, False) = False Then
                        GoTo err_label
                    End If
                End If
            Else
                Me.Txtdjbh.Text = GetORSet_New_Djbh(Dj_Type, True, True)
            End If
            If Me.Txtdjbh.Text = "" Then
                GoTo err_label
            End If

            ' The date part comes from DTPrq and the time part from the clock at save time. They
            ' are joined as text and converted back to Date, and every line of this save gets the
            ' same value.
            Dim dj_rq As Date = Me.DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time)
            Dim _djmx As _DJStruct_BYD
            ' Header fields such as Hjsl and Hjje are repeated on every line record and are taken
            ' from the totals labels' text.
            For i As Integer = 0 To Me.DGV.Rows.Count - 1
                With _djmx
                    .djbh = Me.Txtdjbh.Text
                    .Djzt = YwDj_Zt.YXDJ
                    .Rq = dj_rq
                    .Ck = Me.cmbck.Text
                    .Gh = OC_Curr_Gh
                    .StoreName = OC_Curr_StoreName
                    .Hjsl = Me.LBhjsl.Text
                    .Hjje = Me.Lbhjje.Text
                    .DjBz = Me.cmbdjbz.Text
                    .Spbh = Me.DGV.Rows(i).Cells("商品编号").Value.ToString
                    .Ys = Me.DGV.Rows(i).Cells("颜色").Value.ToString
                    .Cm = Me.DGV.Rows(i).Cells("尺码").Value.ToString
                    .sl = Me.DGV.Rows(i).Cells("报溢数量").Value
                    .Cbdj = Me.DGV.Rows(i).Cells("成本单价").Value
                    .je = Me.DGV.Rows(i).Cells("报溢金额").Value
                    .bz = Me.DGV.Rows(i).Cells("备注").Value.ToString
                    .Jqbh = OC_Curr_jqbh
                End With
                ' Every line is written by KCBYD_ADD. For formal documents SPKC_Add is also called
                ' with the row's quantity and a matching Kcdtb record is added. Any False result
                ' jumps to err_label.
                If KCBYD_ADD(_djmx, Dj_Type) = False Then
                    GoTo err_label
                End If

                If Dj_Type = YwDj_Type.By_zsd Then
                    If Class_SP.SPKC_Add(Me.DGV.Rows(i).Cells("商品编号").Value.ToString, _
                                          Me.DGV.Rows(i).Cells("颜色").Value.ToString, _
                                          Me.DGV.Rows(i).Cells("尺码").Value.ToString, _
                                         Me.cmbck.Text, _
                                          Me.DGV.Rows(i).Cells("报溢数量").Value) = False Then
                        GoTo err_label
                    End If
                    ' In the Kcdtb record, price and cost price both come from "成本单价", and amount
                    ' and cost amount both come from the row amount. Unit fields and ywy are
                    ' empty, both fdl and fdje are 0, and the date is formatted with
                    ' OC_format_DateTime.
                    With Class_SP.Kcdtb
                        .djbh = _djmx.djbh
                        .dwbh = ""
                        .dwmc = ""
                        .rq = _djmx.Rq.ToString(OC_format_DateTime)
                        .ywlx = YwDj_Type.By_zsd
                        .ck = _djmx.Ck
                        .spbh = _djmx.Spbh
                        .Ys = _djmx.Ys
                        .Cm = _djmx.Cm
                        .sl = _djmx.sl
                        .dj = _djmx.Cbdj
                        .je = _djmx.je
                        .cbdj = _djmx.Cbdj
                        .cbje = _djmx.je
                        .gh = _djmx.Gh
                        .ywy = ""
                        .fdl = 0
                        .fdje = 0
                        .StoreName = _djmx.StoreName
                        .Jqbh = _djmx.Jqbh
                    End With
                    If Class_SP.kcdtb_add(Class_SP.Kcdtb) = False Then
                        GoTo err_label
                    End If
                End If
            Next
            ' A normal save adds a "保存单据" history entry. The approval path instead moves the
            ' history from the pending number to the new formal number.
            If Djsh_Flag = False Then

                If Dj_Operation_History_Add(Dj_Type, Me.Txtdjbh.Text, "保存单据", "") = False Then '加入操作历史记录
                    GoTo err_label
                End If
            Else
                If Dj_Operation_History_Chg(YwDj_Type.By_ydd, Sou_djbh, YwDj_Type.By_zsd, Me.Txtdjbh.Text) = False Then
                    GoTo err_label
                End If
            End If


            ' After Commit, Commit_Flag tells the Catch block that the data is already stored, so
            ' later failures in messages, deletion or printing do not roll back.
            CNmain.Commit()
            Commit_Flag = True
            Me.Cursor = Cursors.Default

            If Djsh_Flag = False Then
                If Sou_djbh <> "" And Sou_Dj_Type = YwDj_Type.By_ydd And Dj_Type = YwDj_Type.By_zsd Then
                    ' When LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd is 0 the user is asked whether to delete
                    ' the source pending document; any other value deletes it automatically. This
                    ' deletion runs after the transaction has committed.
                    If LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
                        If MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text & vbCrLf & vbCrLf & "是否要删除这张待审核单？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
                        End If
                    Else
                        Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
                        MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text & vbCrLf & vbCrLf & "原待审核单据【" & Sou_djbh & "】已自动删除")
                    End If
                Else
                    MsgBox("保存操作完成！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text)
                End If
                If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Sou_djbh is set to the new number first so that Prn_Dj prints it even when
                    ' Dj_Type is By_ydd.
                    Sou_djbh = Me.Txtdjbh.Text
                    Prn_Dj(Dj_Type)
                End If
            Else
                Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
            End If
            Return Me.Txtdjbh.Text
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' An exception after commit is reported, but the number is still returned because the
            ' document exists.
            If Commit_Flag = True Then
                MsgBox("单据已保存！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return Me.Txtdjbh.Text
            End If
            CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If IsNothing(SP_Dr) = False Then SP_Dr.Close()
        End Try
        Exit Function

' Reached by GoTo from inside the Try. Leaving the Try runs Finally first; then the transaction is
' rolled back and "" is returned.
err_label:
        CNmain.Rollback()
        If IsNothing(SP_Dr) = False Then SP_Dr.Close()
        Me.Cursor = Cursors.Default
        Return ""
    End Function
    ''' <summary>
    ''' Voids a formal document. Check_kc first tests the negated quantities. Then, in one
    ''' transaction, each line's quantity is passed negated to SPKC_Add (a line of 5 becomes -5),
    ''' the Kcdtb records for the number are deleted, "作废" is set to YwDj_Zt.ZFDJ and a history
    ''' entry is added. A line already voided rolls back and returns False.
    ''' </summary>
    Public Function Dj_ZF(ByVal djbh As String) As Boolean
        If MsgBox("您确认要对单据:" & djbh & " 进行作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
        If Check_kc(djbh, "作废") = False Then
            Return False
        End If
        Dim SP_Dr As OleDbDataReader = Nothing
        Dim Class_SP As New Class_SP
        Dim DT_byd As New DataTable

        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        Try

            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 商品编号,颜色,尺码,仓库,报溢数量,作废 from [报溢单] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, SP_Dr)
            DT_byd = New DataTable
            ' Loading into a DataTable reads the reader to its end, so the reader can be closed
            ' right away and the loop works on the table.
            DT_byd.Load(SP_Dr)
            If IsNothing(SP_Dr) = False Then SP_Dr.Close()

            For i As Integer = 0 To DT_byd.Rows.Count - 1 Step 1
                If DT_byd.Rows(i)("作废") = YwDj_Zt.ZFDJ Then
                    Me.Cursor = Cursors.Default
                    CNmain.Rollback()
                    MsgBox("单据已经是作废状态，不能再次作废！")
                    Return False '已作废过
                End If

                If Class_SP.SPKC_Add(DT_byd.Rows(i)("商品编号"), DT_byd.Rows(i)("颜色"), DT_byd.Rows(i)("尺码"), DT_byd.Rows(i)("仓库"), CDec(-1) * OC_DbFiledVal_Ret_DecimalVal(DT_byd.Rows(i)("报溢数量"))) = False Then
                    GoTo err_label
                End If
            Next

            If Class_SP.kcdtb_del(djbh, YwDj_Type.By_zsd) = False Then
                GoTo err_label
            End If

            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("update [报溢单] set [作废]='").Append(YwDj_Zt.ZFDJ).Append("'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)

            If Dj_Operation_History_Add(YwDj_Type.By_zsd, djbh, "单据作废", "") = False Then
                GoTo err_label
            End If

            CNmain.Commit()

            MsgBox("作废操作成功！")
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(SP_Dr) = False Then SP_Dr.Close()
        End Try
        Exit Function

err_label:
        CNmain.Rollback()
        If IsNothing(SP_Dr) = False Then SP_Dr.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function
    ''' <summary>
    ''' Reverses a void in one transaction. It rejects documents already marked YwDj_Zt.YXDJ and
    ''' passes each stored quantity unchanged to SPKC_Add. It rebuilds a Kcdtb record per line from
    ''' the stored date, cost price, cost amount and "工号", sets the flag back to YXDJ and logs
    ''' "撤消作废". StoreName comes from the form's text box and Jqbh from the current machine, not from
    ''' the stored document.
    ''' </summary>
    Public Function Dj_CXZF(ByVal djbh As String) As Boolean
        If MsgBox("您确认要对单据:" & djbh & " 进行撤消作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
        If Check_kc(djbh, "撤消作废") = False Then
            Return False
        End If
        Dim SP_Dr As OleDbDataReader = Nothing
        Dim Class_SP As New Class_SP
        Dim DT_byd As New DataTable

        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        Try

            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 商品编号,颜色,尺码,仓库,报溢数量,作废,日期,成本单价,成本金额,工号 from [报溢单] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, SP_Dr)
            DT_byd = New DataTable
            DT_byd.Load(SP_Dr)
            If IsNothing(SP_Dr) = False Then SP_Dr.Close()

            For i As Integer = 0 To DT_byd.Rows.Count - 1 Step 1
                If DT_byd.Rows(i)("作废") = YwDj_Zt.YXDJ Then
                    Me.Cursor = Cursors.Default
                    CNmain.Rollback()
                    MsgBox("单据已经是有效状态，不能再次撤消作废！")
                    Return False
                End If

                If Class_SP.SPKC_Add(DT_byd.Rows(i)("商品编号"), DT_byd.Rows(i)("颜色"), DT_byd.Rows(i)("尺码"), DT_byd.Rows(i)("仓库"), OC_DbFiledVal_Ret_DecimalVal(DT_byd.Rows(i)("报溢数量"))) = False Then
                    GoTo err_label
                End If

                With Class_SP.Kcdtb
                    .djbh = djbh
                    .dwbh = ""
                    .dwmc = ""
                    .rq = DT_byd.Rows(i)("日期")
                    .ywlx = YwDj_Type.By_zsd
                    .ck = DT_byd.Rows(i)("仓库").ToString
                    .spbh = DT_byd.Rows(i)("商品编号").ToString
                    .Ys = DT_byd.Rows(i)("颜色").ToString
                    .Cm = DT_byd.Rows(i)("尺码").ToString
                    .sl = OC_DbFiledVal_Ret_DecimalVal(DT_byd.Rows(i)("报溢数量"))
                    .dj = OC_DbFiledVal_Ret_DecimalVal(DT_byd.Rows(i)("成本单价"))
                    .je = OC_DbFiledVal_Ret_DecimalVal(DT_byd.Rows(i)("成本金额"))
                    .cbdj = OC_DbFiledVal_Ret_DecimalVal(DT_byd.Rows(i)("成本单价"))
                    .cbje = OC_DbFiledVal_Ret_DecimalVal(DT_byd.Rows(i)("成本金额"))
                    .gh = DT_byd.Rows(i)("工号")
                    .ywy = ""
                    .fdl = 0
                    .fdje = 0
                    .StoreName = Me.txtStoreName.Text
                    .Jqbh = OC_Curr_jqbh
                End With
                If Class_SP.kcdtb_add(Class_SP.Kcdtb) = False Then
                    GoTo err_label
                End If
            Next

            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("update [报溢单] set [作废]='").Append(YwDj_Zt.YXDJ).Append("'")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString)

            If Dj_Operation_History_Add(YwDj_Type.By_zsd, djbh, "撤消作废", "") = False Then
                GoTo err_label
            End If

            CNmain.Commit()
            MsgBox("撤消作废操作成功！")
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据撤消作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(SP_Dr) = False Then SP_Dr.Close()
        End Try
        Exit Function

err_label:
        CNmain.Rollback()
        If IsNothing(SP_Dr) = False Then SP_Dr.Close()
        Me.Cursor = Cursors.Default
        Return False
    End Function
    ''' <summary>
    ''' Loads the stored lines into the Check_Kcsl arrays, growing them by one slot per row. Ck
    ''' keeps the warehouse of the last row read, and that warehouse is passed to SPKC_Check_FKC.
    ''' For "作废" the quantities are negated, so 2, 4 and 1 become -2, -4 and -1; any other Work_Type
    ''' passes them as stored. A missing document returns False.
    ''' </summary>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        Dim SP_Dr As OleDbDataReader = Nothing
        Dim Ck As String = ""
        Dim Sum_c As Integer = 0

        Try
            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 商品编号,仓库,报溢数量,作废,颜色,尺码  from [报溢单] ")
            SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, SP_Dr)
            If SP_Dr.HasRows = False Then
                MsgBox("单据不存在！")
                Return False
            End If
            ' Reset to one slot so no entries from an earlier check remain; the first ReDim
            ' Preserve in the loop keeps that size.
            ReDim Check_Kcsl_SPBH(0)
            ReDim Check_Kcsl_Ys(0)
            ReDim Check_Kcsl_Cm(0)
            ReDim Check_Kcsl_SL(0)
            Sum_c = 0
            While SP_Dr.Read
                Ck = SP_Dr("仓库")
                ReDim Preserve Check_Kcsl_SPBH(Sum_c)
                ReDim Preserve Check_Kcsl_Ys(Sum_c)
                ReDim Preserve Check_Kcsl_Cm(Sum_c)
                ReDim Preserve Check_Kcsl_SL(Sum_c)
                Check_Kcsl_SPBH(Sum_c) = SP_Dr("商品编号")
                Check_Kcsl_Ys(Sum_c) = SP_Dr("颜色")
                Check_Kcsl_Cm(Sum_c) = SP_Dr("尺码")
                Check_Kcsl_SL(Sum_c) = SP_Dr("报溢数量")
                Sum_c = Sum_c + 1
            End While

            If Work_Type = "作废" Then
                For i As Integer = 0 To Sum_c - 1
                    Check_Kcsl_SL(i) = Check_Kcsl_SL(i) * -1
                Next
            End If

            Dim Class_SP As New Class_SP
            If Class_SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, Ck) = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("单据检测负库存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(SP_Dr) = False Then SP_Dr.Close()
        End Try
    End Function
    Private Sub BtnLook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook.Click
        Me.ContextMenuStrip_Look.Show(Control.MousePosition.X, Control.MousePosition.Y)
    End Sub
    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看本单的操作记录ToolStripMenuItem.Click
        ' Editable mode looks up the history under By_ydd and view mode under By_zsd, using the
        ' number in Txtdjbh.
        Call Look_Dj_Operation_History(IIf(Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True, YwDj_Type.By_ydd, YwDj_Type.By_zsd), Me.Txtdjbh.Text)
    End Sub
    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Call Show_Help("仓库管理")
    End Sub

    Private Sub btnTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTool.Click
        Me.ContextMenuStrip_tool.Show(Control.MousePosition.X, Control.MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Pairwise merge. For each row i and every later row j with equal code, colour and size, j's
    ''' quantity and amount are added into i, and j's code is overwritten with the marker "已合并". A
    ''' marked row's code no longer equals a real code, so no row is merged twice. Example: three
    ''' equal rows A, A, A leave row 0 holding rows 1 and 2, with SL at 2. The totals labels stay
    ''' correct because the sums do not change.
    ''' </summary>
    Private Sub 相同商品进行合并ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim SL As Integer = 0
        For i As Integer = 0 To Me.DGV.Rows.Count - 2
            For j As Integer = i + 1 To Me.DGV.Rows.Count - 1
                ' These are late-bound Object comparisons, and under Option Compare Text they
                ' ignore letter case, unlike an ordinal match.
                If Me.DGV.Rows(i).Cells("商品编号").Value = Me.DGV.Rows(j).Cells("商品编号").Value And _
                Me.DGV.Rows(i).Cells("颜色").Value = Me.DGV.Rows(j).Cells("颜色").Value And _
                Me.DGV.Rows(i).Cells("尺码").Value = Me.DGV.Rows(j).Cells("尺码").Value Then
                    ' When row i is itself marked, its only matches are other marked rows, which
                    ' are skipped here.
                    If Me.DGV.Rows(i).Cells("商品编号").Value.ToString = "已合并" Then Continue For
                    Me.DGV.Rows(i).Cells("报溢数量").Value += Me.DGV.Rows(j).Cells("报溢数量").Value
                    Me.DGV.Rows(i).Cells("报溢金额").Value += Me.DGV.Rows(j).Cells("报溢金额").Value
                    Me.DGV.Rows(j).Cells("商品编号").Value = "已合并"
                    SL = SL + 1
                End If
            Next
        Next

        ' Marked rows are removed from the bottom up. Only when something was merged is "序号"
        ' renumbered and the temp records rebuilt to match.
        For i As Integer = Me.DGV.Rows.Count - 1 To 0 Step -1
            If Me.DGV.Rows(i).Cells("商品编号").Value = "已合并" Then
                Me.DGV.Rows.RemoveAt(i)
            End If
        Next
        If SL > 0 Then
            Call Class_Dgv.OC_Dgv_XH_rewrite()
            Call Re_Creat_ALL(Me.TempSave_Djbh_Rq, "", Me.cmbck.Text, YwDj_Type.By_zsd, False, Me.DGV)
        End If
        MessageBox.Show("合并操作完成，共将 " & SL & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' A right-click anywhere on the grid opens the product menu at the mouse position.
    ''' </summary>
    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then '右键
            Me.ContextMenuStrip_sp.Show(Control.MousePosition.X, Control.MousePosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves four menu items; the sender's name is mapped to the action text passed to
    ''' DGV_Mouse_Right.
    ''' </summary>
    Private Sub 复制商品编号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 复制商品名称ToolStripMenuItem.Click, 查看商品ToolStripMenuItem.Click
        Dim Proc As String = ""
        Select Case DirectCast(sender, ToolStripMenuItem).Name
            Case 查看商品ToolStripMenuItem.Name
                Proc = "查看商品"
            Case 复制商品编号ToolStripMenuItem.Name
                Proc = "复制商品编号"
            Case 复制商品名称ToolStripMenuItem.Name
                Proc = "复制商品名称"
            Case 复制条形码ToolStripMenuItem.Name
                Proc = "复制条形码"
        End Select
        Call DGV_Mouse_Right(Me.DGV, Proc)
    End Sub

    Private Sub 查看上一张单据ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看上一张单据ToolStripMenuItem.Click
        ' Moves to the neighbouring formal document relative to the number in Txtdjbh, using "up"
        ' here and "down" in the next handler.
        Call Look_dj_UpORDown(YwDj_Type.By_zsd, Me.Txtdjbh.Text, "up")
    End Sub

    Private Sub 查看下一张单据ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看下一张单据ToolStripMenuItem.Click
        Call Look_dj_UpORDown(YwDj_Type.By_zsd, Me.Txtdjbh.Text, "down")
    End Sub

    Private Sub btnFind_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind_dj.Click
        ' The find form is shown modeless, so this form stays usable while it is open.
        Dim frm As New frmkcby_Find
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        With frm
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Only Enter with a non-empty box starts a lookup. Spbh_TxtKeyDown uses "like" matching in the
    ''' selected warehouse and returns Nothing or an array of inputs; each input is added with the
    ''' duplicate check. The box is cleared and refocused either way.
    ''' </summary>
    Private Sub TxtSpbh_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSpbh.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If Me.TxtSpbh.Text = "" Then
            Exit Sub
        End If

        Dim InputR_Ret() As _Ret_Input_Val = Spbh_TxtKeyDown(YwDj_Type.By_zsd, "", "表格", "多选", "增加", "like", Me.TxtSpbh.Text, Me.cmbck.Text, False, False, True, True, False)
        If IsNothing(InputR_Ret) = False Then
            For i As Integer = 0 To InputR_Ret.GetUpperBound(0)
                Call Add_row(InputR_Ret(i), False)
            Next
        End If
        Me.TxtSpbh.Text = ""
        Me.TxtSpbh.Focus()
    End Sub

    Private Sub BtnSelect_spbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_spbh.Click
        ' Same flow as pressing Enter, but through the selection dialog, which receives the box
        ' text without a match operator.
        Dim InputR_Ret() As _Ret_Input_Val = Spbh_BtnSelect(YwDj_Type.By_zsd, "", "表格", "多选", "增加", Me.TxtSpbh.Text, Me.cmbck.Text, False, False, True, True, False)
        If IsNothing(InputR_Ret) = False Then
            For i As Integer = 0 To InputR_Ret.GetUpperBound(0)
                Call Add_row(InputR_Ret(i), False)
            Next
        End If
        Me.TxtSpbh.Text = ""
        Me.TxtSpbh.Focus()
    End Sub
End Class
