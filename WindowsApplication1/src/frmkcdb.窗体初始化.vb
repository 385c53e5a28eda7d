' Builds and runs the stock-transfer entry window titled "调拨单". The constructor checks the viewing
' permission, and Load calls Clear_val, which gives a fresh document number, refills the header
' lists and rebuilds the grid through Dgv_init. Dgv_init turns the parallel DGVCOL_* arrays into a
' new DataTable Dt and binds it to DGV through Class_Dgv. Set_Window_Work_State and Lock_All
' decide what can be edited. Add_row looks up a product by code, colour and size, lets
' check_samp_sp merge it into an existing line, or appends a new line and updates totals through
' JE_Row_Chg.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyVal
Partial Public Class frmkcdb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used in this file only to colour the editable grid columns at the end of Dgv_init.
    ''' </summary>
    Dim YwDjTable As New Class_Ywdj_Table
    ''' <summary>
    ''' Passed to Del_ALL whenever the form actually closes; it starts as an empty string.
    ''' </summary>
    Dim TempSave_Djbh_Rq As String = ""

    ''' <summary>
    ''' Both source-document fields are reset to empty by Clear_val.
    ''' </summary>
    Public Sou_djbh As String = ""
    Public Sou_Dj_Type As String = ""
    ''' <summary>
    ''' Passing False skips the "调拨单_查看单据" permission check; when the check fails, Close is called
    ''' and construction stops right after InitializeComponent and SetIcon.
    ''' </summary>
    Public Sub New(Optional Check_Qx_Flag As Boolean = True)
        InitializeComponent()
        SetIcon(Me) '获取窗体左上角Icon

        If Check_Qx_Flag Then
            If OC_Check_Ygqx("调拨单_查看单据", True, "") = False Then
                Me.Close()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' These four arrays are parallel and indexed by grid column position; each holds 101 slots
    ''' until Dgv_init fills them.
    ''' </summary>
    Private DGVCOL_name(100) As String
    Private DGVCOL_Type(100) As Type
    Private DGVCOL_DispFlag(100) As Boolean
    Private DGVCOL_Sort(100) As String
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Private SP As New Class_SP
    Private SqlStr As New Text.StringBuilder
    ''' <summary>
    ''' Replaced with a new table on every Dgv_init, so rows held here are lost when the form is
    ''' cleared.
    ''' </summary>
    Private Dt As New Data.DataTable
    Private Item_Type As String = "商品"
    Private KH As New Class_Kh

    ''' <summary>
    ''' Returns the field array itself, so Class_Dgv sees the same array after Dgv_init trims it
    ''' with ReDim Preserve.
    ''' </summary>
    Public ReadOnly Property Get_DGVCOL_Name As String()
        Get
            Return DGVCOL_name
        End Get
    End Property

    Public ReadOnly Property Get_DGVCOL_DispFlag As Boolean()
        Get
            Return DGVCOL_DispFlag
        End Get
    End Property
    ''' <summary>
    ''' The confirmation only appears when the global prompt flag is set, saving is possible and the
    ''' grid has rows; answering No cancels the close before Del_ALL runs.
    ''' </summary>
    Private Sub frmkcdb_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Close_Window_Prompt_Flag Then
            If BtnSave.Enabled And BtnSave.Visible Then
                If DGV.Rows.Count > 0 Then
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
    ''' The form starts with a reset that does not ask for confirmation.
    ''' </summary>
    Private Sub my_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Clear_val(False)
    End Sub

    ''' <summary>
    ''' Setting the value stores it in _Zf_Flag and immediately refreshes the caption through
    ''' Set_Text.
    ''' </summary>
    Public Property ZF_Flag As Boolean
        'True 表示 作废单据 
        'False 表示未作废单据
        Get
            Return _Zf_Flag
        End Get
        Set(value As Boolean)
            _Zf_Flag = value
            Set_Text()
        End Set
    End Property
    ''' <summary>
    ''' Sets the label colour and text from ZF_Flag and copies the label text to the window title.
    ''' </summary>
    Private Sub Set_Text()
        If Me.ZF_Flag = False Then
            Me.LBmain.ForeColor = Color.Black

        Else
            Me.LBmain.ForeColor = Color.LightCoral
        End If
        If Me.ZF_Flag = False Then
            Me.LBmain.Text = "调拨单"
        Else
            Me.LBmain.Text = "调拨单【已作废】"
        End If


        Me.Text = Me.LBmain.Text
    End Sub
    ''' <summary>
    ''' Hides or disables every editing control and makes the grid read-only. Because BtnSave
    ''' becomes invisible, a later Dgv_init also leaves the whole grid read-only.
    ''' </summary>
    Private Sub Lock_All()
        Me.Uc_kh1.LockAll()
        Me.BtnSave.Visible = False
        Me.BtnLook.Visible = False
        Me.CmbDrDc.Enabled = False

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
    ''' The date and purchase-price checks apply in every state, and unknown state strings get only
    ''' those two checks. The function returns False only in "新增" without either save permission,
    ''' after closing the form.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        If OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") = False Then Me.DTPrq.Enabled = False
        If OC_Check_Ygqx("查看进货价", False, "") = False Then Me.Lbhjje.Visible = False
        Select Case _Work_State_str
            Case "查看"

                Lock_All()

            Case "新增"
                ' The And operator evaluates both permission checks; the form closes only when
                ' both fail.
                If OC_Check_Ygqx("调拨单_存为待审核单", False, "") = False And OC_Check_Ygqx("调拨单_存为正式单", False, "") = False Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！")
                    Me.Close()
                    Return False
                End If

            Case "更改待审核单"
                If OC_Check_Ygqx("调拨单_待审核单_更改", False, "") = False Then
                    Lock_All()
                End If

        End Select
        Return True
    End Function
    ''' <summary>
    ''' With Prompt_Flag True and a bound grid that has rows, answering No leaves everything
    ''' unchanged. Otherwise the grid, number, lists, date, totals, staff fields and direction list
    ''' are all reset.
    ''' </summary>
    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        If Prompt_Flag Then
            If IsNothing(Me.DGV.DataSource) = False Then
                If Me.DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        Dgv_init()
        Sou_djbh = ""
        Sou_Dj_Type = ""
        Txtdjbh.Text = GetORSet_New_Djbh(Mdl_全局变量.YwDj_Type.Db_zsd, False, True)

        Fill_Ywdjbz(cmbdjbz)


        Fill_Ck(cmbck, Mdl_全局变量.YwDj_Type.Db_zsd, False, True, True)

        DTPrq.Value = Now
        cmbdjbz.Text = ""
        ' Mode 4 with no row follows the grid rebuild here. Elsewhere in this file, mode 1 follows
        ' an appended row and mode 3 a changed row together with its previous quantity and amount.
        JE_Row_Chg(4, Nothing, Decimal.Zero, Decimal.Zero)

        txtStoreName.Text = OC_Curr_StoreName

        txtgh.Text = OC_Curr_Gh

        Uc_kh1.Fill_Val(True, TxtSpbh)
        ' The direction list holds a blank entry plus "调入" and "调出"; it starts blank and receives
        ' focus.
        CmbDrDc.Items.Clear()
        CmbDrDc.Items.Add("")

        CmbDrDc.Items.Add("调入")
        CmbDrDc.Items.Add("调出")
        CmbDrDc.Text = ""
        txtjqbh.Text = Mdl_全局变量.OC_Curr_jqbh
        CmbDrDc.Focus()
    End Sub


    ''' <summary>
    ''' Enter behaves like Tab for these three inputs; the last argument wraps focus from the last
    ''' tab stop back to the first.
    ''' </summary>
    Private Sub focusmove_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbdjbz.KeyDown, cmbck.KeyDown, DTPrq.KeyDown

        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Columns are defined in display order, with f as the running index. The last column "图片路径"
    ''' ends at f = 37, which gives 38 columns.
    ''' </summary>
    Private Sub Dgv_init()

        Dim f As Integer = 0


        ' Columns 0 to 18, "序号" through "其它属性", are displayed.
        DGVCOL_name(f) = "序号"
        DGVCOL_Type(f) = GetType(Integer)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "商品编号"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "条形码"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "商品名称"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1


        DGVCOL_name(f) = "颜色"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "尺码"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1


        DGVCOL_name(f) = "单位"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "成本单价"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1


        DGVCOL_name(f) = "调拨数量"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "调拨金额"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1


        DGVCOL_name(f) = "当前仓库库存"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "备注"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "款式编码"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "类别"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "货架号"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "季节"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "产地"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "品牌"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1

        DGVCOL_name(f) = "其它属性"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = True
        DGVCOL_Sort(f) = ""

        f = f + 1


        ' From "总库存数" onward, every column has DispFlag False and is hidden.
        DGVCOL_name(f) = "总库存数"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1


        DGVCOL_name(f) = "库存下限"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1


        DGVCOL_name(f) = "吊牌价"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "零售价"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "零售折扣"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "最低零售折扣"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "会员价"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "批发价"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "进货价"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "最后进货价"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "返点商品"
        DGVCOL_Type(f) = GetType(Boolean)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "返点率"
        DGVCOL_Type(f) = GetType(Decimal)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "积分商品"
        DGVCOL_Type(f) = GetType(Boolean)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "特价商品"
        DGVCOL_Type(f) = GetType(Boolean)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "建档时间"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "最后变更时间"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "最后进货时间"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "商品简介"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        f = f + 1
        DGVCOL_name(f) = "图片路径"
        DGVCOL_Type(f) = GetType(String)
        DGVCOL_DispFlag(f) = False
        DGVCOL_Sort(f) = ""

        ' Trimming to f keeps the loop below from reading unfilled slots, so Dt gets exactly 38
        ' typed columns.
        ReDim Preserve DGVCOL_name(f)
        ReDim Preserve DGVCOL_Type(f)
        ReDim Preserve DGVCOL_DispFlag(f)
        Dt = New Data.DataTable
        '添加 Dt 列名及数据类型
        For c As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(c), DGVCOL_Type(c))
        Next
        Class_Dgv.T_Add_NO = True
        Class_Dgv.T_Dgv = DGV
        Class_Dgv.T_Dt = Dt
        Class_Dgv.T_RowHeadersVisible = True
        Class_Dgv.T_SQLreader = Nothing
        Class_Dgv.T_Sumcol_hjcols = New String() {}
        Class_Dgv.T_Sumcol_Text = ""
        Class_Dgv.T_table_Name = Me.Name & "." & DGV.Name
        Class_Dgv.T_DGVCOL_name = Me.Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Me.Get_DGVCOL_DispFlag
        ' Binds Dt to DGV using the settings above, including the table name built from the form
        ' and grid names.
        Class_Dgv.OC_Dt_To_Dgv()
        ' The whole grid is made writable first so that the per-column ReadOnly settings below
        ' decide what can be edited.
        DGV.ReadOnly = False
        '设置表格列是否排序
        For c As Integer = 0 To DGV.Columns.Count - 1
            DGV.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' When saving is available, only "调拨数量" and "备注" accept input; otherwise the whole grid is
        ' read-only.
        If BtnSave.Enabled And BtnSave.Visible Then
            For c As Integer = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(c).Name
                    Case "调拨数量", "备注"
                        DGV.Columns(c).ReadOnly = False
                    Case Else
                        DGV.Columns(c).ReadOnly = True
                End Select

            Next
        Else
            DGV.ReadOnly = True
        End If
        ' The permission checks run after editability is set, so they act on the final column
        ' layout.
        Check_Qx()
        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub
    ''' <summary>
    ''' Passes the amount and price columns and the stock columns to Set_DGV_YgQx. It also hides the
    ''' total label Lbhjje without the purchase-price permission.
    ''' </summary>
    Private Sub Check_Qx()
        Dim JE_cols() As String = {"调拨金额", "进货价", "最后进货价", "成本单价"}
        Dim Kc_Cols() As String = {"当前仓库库存", "总库存数"}
        Set_DGV_YgQx(DGV, JE_cols, Kc_Cols)

        If OC_Check_Ygqx("查看进货价", False, "") = False Then Lbhjje.Visible = False
    End Sub


    ''' <summary>
    ''' Each function key acts only if its control is visible (and enabled where tested): F1 focuses
    ''' the code box, F2 fills the customer code, F3 opens the product picker, F4 clears with a
    ''' prompt, F5 finds a document, and F7 deletes a row.
    ''' </summary>
    Private Sub frmkcdb_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If BtnSelect_spbh.Visible Then BtnSelect_spbh_Click(Me, Nothing)
            Case Keys.F1
                If TxtSpbh.Visible And TxtSpbh.Enabled Then TxtSpbh.Focus()
            Case Keys.F4
                If Btncls.Visible Then Clear_val(True)
            Case Keys.F7
                If Btndelrow.Visible Then Del_Row()
            Case Keys.F2
                If Uc_kh1.Enabled Then Uc_kh1.cmbkh.SetBh(KH.Select_Bh())
            Case Keys.F5
                If btnFind_dj.Visible And btnFind_dj.Enabled Then btnFind_dj_Click(Me, Nothing)
        End Select
    End Sub
    Dim Skip_add_row_flag As Boolean = False


    ''' <summary>
    ''' Compares the code, colour and size of each grid row with the input, ignoring case. On the
    ''' first match it shows frminput_samp_sp_proc with the 1-based row number, the current and new
    ''' quantities, and maps the dialog result to 1 to 4.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        ' Return 0 '无相同商品
        'Return 1 '不添加新行
        'Return 2 '直接替换数量

        'Return 3 '添加数量
        Dim ret As Integer = 0
        Dim i As Integer
        ' Scanning runs bottom-up, so the most recently added matching line is offered, and Exit
        ' For leaves i on that row.
        For i = Me.DGV.Rows.Count - 1 To 0 Step -1
            If Me.DGV.Rows(i).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And Me.DGV.Rows(i).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And Me.DGV.Rows(i).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper Then
                Dim rfm As New frminput_samp_sp_proc(i + 1, Me.DGV.Rows(i).Cells("调拨数量").Value, Add_Row_Field.spbh, Add_Row_Field.sl, True)
                ' Returns -2 when the dialog could not be created; the Select Case in Add_row has
                ' no branch for -2, so a new line is appended.
                If IsNothing(rfm) OrElse rfm.IsDisposed Then Return -2
                Select Case rfm.ShowDialog()
                    Case Windows.Forms.DialogResult.OK
                        ret = 1 '不添加新行
                    Case Windows.Forms.DialogResult.Yes
                        ret = 2 '直接替换数量
                    Case Windows.Forms.DialogResult.Abort
                        ret = 3 '添加数量
                    Case Windows.Forms.DialogResult.Cancel
                        ret = 4 '不添加新行并取消录入
                End Select
                rfm.Dispose()
                Exit For
            End If
        Next

        ' By the code, 1 adds to row i and 2 replaces its quantity; 0, 3 and 4 change no row. For
        ' example, an existing quantity of 5 with an input of 3 becomes 8 under 1 and 3 under 2.
        Select Case ret
            Case 3


            Case 1

                Add_SL(i, Add_Row_Field.sl)

            Case 2
                Replae_SL(i, Add_Row_Field.sl)

            Case 4


        End Select
        Return ret
    End Function
    ''' <summary>
    ''' Saves the old quantity and amount before overwriting, then recomputes the amount from
    ''' "成本单价". With a unit cost of 10, changing 5 to 3 moves the amount from 50 to 30, and
    ''' JE_Row_Chg mode 3 receives the old 5 and 50.
    ''' </summary>
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal)
        Dim JZ As Decimal
        Dim JE As Decimal
        JZ = Me.DGV.Rows(r).Cells("调拨数量").Value
        JE = Me.DGV.Rows(r).Cells("调拨金额").Value
        Me.DGV.Rows(r).Cells("调拨数量").Value = New_SL
        Me.DGV.Rows(r).Cells("调拨金额").Value = Me.DGV.Rows(r).Cells("调拨数量").Value * Me.DGV.Rows(r).Cells("成本单价").Value
        JE_Row_Chg(3, Me.DGV.Rows(r), JZ, JE)
    End Sub
    ''' <summary>
    ''' Same flow as Replae_SL but adds to the quantity. With a unit cost of 10, 5 plus 3 gives 8
    ''' and an amount of 80; the old 5 and 50 go to JE_Row_Chg.
    ''' </summary>
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        Dim JZ As Decimal
        Dim JE As Decimal
        JZ = Me.DGV.Rows(r).Cells("调拨数量").Value
        JE = Me.DGV.Rows(r).Cells("调拨金额").Value
        Me.DGV.Rows(r).Cells("调拨数量").Value = Me.DGV.Rows(r).Cells("调拨数量").Value + Add_SL
        Me.DGV.Rows(r).Cells("调拨金额").Value = Me.DGV.Rows(r).Cells("调拨数量").Value * Me.DGV.Rows(r).Cells("成本单价").Value
        JE_Row_Chg(3, Me.DGV.Rows(r), JZ, JE)
    End Sub

    ''' <summary>
    ''' Returns True when a line was appended or an existing line was updated. It returns False for
    ''' a Nothing code, an oversized quantity, no matching product, dialog result 4 or an exception.
    ''' Load_Dj_Flag skips the duplicate check and takes the unit cost from the input.
    ''' </summary>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Load_Dj_Flag As Boolean) As Boolean

        If IsNothing(Add_Row_Field.spbh) = True Then Return False
        ' In a single-line If, both the message and the Return run only when the quantity exceeds
        ' OC_Max_Val.
        If Add_Row_Field.sl > Mdl_全局常量.OC_Max_Val Then MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!") : Return False

        ' The Finally block restores the cursor and closes the reader on every exit path,
        ' including the early Returns inside Try.
        Me.Cursor = Cursors.WaitCursor

        Dim SP As New Class_SP
        Dim dr As Data.OleDb.OleDbDataReader = Nothing
        Dim dr_NewRow As Data.DataRow
        Try
            ' Looks up the product by code, colour and size for the warehouse currently shown in
            ' cmbck; the result arrives in dr.
            CNmain.RunSql(filed_SP_Get_SQLSTR(YwDj_Type.Db_zsd, Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", Me.cmbck.Text, ""), dr)
            If dr.HasRows = False Then
                If IsNothing(dr) = False Then dr.Close()
                Me.Cursor = Cursors.Default
                Return False
            End If
            ' Results 0 and 3 fall through, so both append a new line instead of changing an
            ' existing one.
            If Load_Dj_Flag = False Then
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2
                        Return True
                    Case 3

                    Case 4
                        Return False
                    Case 0
                End Select
            End If
            ' Only the first record from the reader is used.
            dr.Read()
            dr_NewRow = Dt.NewRow
            ' The row number passed is the 1-based position the new line will take, one more than
            ' the current row count.
            filed_SP_DR_ADD(dr_NewRow, dr, Me.Dt.Rows.Count + 1, Me.cmbck.Text, False)
            If Load_Dj_Flag Then
                dr_NewRow("成本单价") = Add_Row_Field.Dj
            End If

            ' The quantity, colour, size and remark come from the input and override whatever
            ' filed_SP_DR_ADD filled in.
            dr_NewRow("调拨数量") = Add_Row_Field.sl
            dr_NewRow("颜色") = Add_Row_Field.Ys
            dr_NewRow("尺码") = Add_Row_Field.Cm
            ' The amount is unit cost times quantity; for example, 12.5 × 4 gives 50.
            dr_NewRow("调拨金额") = dr_NewRow("成本单价") * dr_NewRow("调拨数量")

            dr_NewRow("备注") = Add_Row_Field.Bz
            Me.Dt.Rows.Add(dr_NewRow)
            ' Rebinding the table makes the new row the last grid row, and JE_Row_Chg mode 1 then
            ' adds it to the totals with zero previous values.
            Me.DGV.DataSource = Me.Dt
            JE_Row_Chg(1, Me.DGV.Rows(Me.DGV.Rows.Count - 1), Decimal.Zero, Decimal.Zero)
            ' Moves the current cell to the first cell of the new line.
            If Me.DGV.RowCount > 0 Then Me.DGV.CurrentCell = Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells(0)


            Return True

        Catch ex As Exception
            ' Any failure while reading or adding is shown with its message and reported as False.
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If IsNothing(dr) = False Then dr.Close()
        End Try

    End Function

End Class
