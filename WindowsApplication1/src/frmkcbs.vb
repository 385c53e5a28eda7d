' Runs the stock write-off (报损) document screen. Products are looked up into a DataTable bound to
' DGV, quantities are edited in the grid, and JE_Row_Chg keeps the quantity and amount totals in
' two labels while mirroring each row into a temporary-save store keyed by TempSave_Djbh_Rq.
' Save_dj writes the rows inside one CNmain transaction as a formal (Bs_zsd) or pending (Bs_ydd)
' document; a formal one also posts negated quantities to stock and to the stock ledger. Dj_ZF and
' Dj_CXZF void and un-void a saved formal document by reversing those postings after Check_kc.
' Load and Clear_val must build the grid and the temp key before any row is added. Option Compare
' Text makes the string = comparisons and string Select Case in this file ignore case.
Option Compare Text
Public Class frmkcbs
    ''' <summary>
    ''' Used only by Dgv_init, to colour the background of the columns the user may edit.
    ''' </summary>
    Dim YwDjTable As New Class_Ywdj_Table
  
    ''' <summary>
    ''' Key under which every grid row is mirrored to the temporary-save store. It stays empty until
    ''' JE_Row_Chg case 4 stamps it with the current time (for example "2024-05-01 09:30:15"). Later
    ''' clears keep the stamp and delete its records instead. FormClosing deletes everything stored
    ''' under it.
    ''' </summary>
    Dim TempSave_Djbh_Rq As String = ""

    ''' <summary>
    ''' Number and type of the document read by Load_Dj; both are empty for a new document. Save_dj
    ''' treats a non-empty Sou_djbh as a re-save of a loaded document, and Clear_val resets both.
    ''' </summary>
    Public Sou_djbh As String = ""
    Public Sou_Dj_Type As String = ""
#Region "参数定义"
    ''' <summary>
    ''' Parallel per-column arrays, indexed by column position. Dgv_init fills the first 38 entries
    ''' and then trims name, type and display flag to that length. DGVCOL_Sort is not trimmed; it
    ''' keeps each column's next sort direction for DGV_ColumnHeaderMouseClick.
    ''' </summary>
    Dim DGVCOL_name(100) As String
    Dim DGVCOL_Type(100) As Type
    Dim DGVCOL_DispFlag(100) As Boolean
    Dim DGVCOL_Sort(100) As String

    ''' <summary>
    ''' Helper that binds Dt to DGV, colours rows and rewrites the 序号 column after rows are deleted,
    ''' merged or re-sorted.
    ''' </summary>
    Dim Class_Dgv As New Class_SQLRD_DT_DGV

    ''' <summary>
    ''' Form-level instance, used by Load_TempSave_Dj for the current cost price; Add_row, Save_dj
    ''' and cmbck_SelectedIndexChanged declare their own local SP, which hides this one inside them.
    ''' </summary>
    Dim SP As New Class_SP

    Dim SqlStr As New System.Text.StringBuilder
    Dim Dt As New DataTable
    Dim Item_Type As String = "商品"
    Private _Zf_Flag As Boolean
    Dim Skip_add_row_flag As Boolean = False
    ''' <summary>
    ''' Four parallel arrays, one entry per document line, filled by Save_dj or Check_kc and handed
    ''' together to SPKC_Check_FKC with a warehouse. The quantities are signed: a negative entry is
    ''' the amount a save would take out of stock.
    ''' </summary>
    Private Check_Kcsl_SPBH() As String
    Private Check_Kcsl_Ys() As String
    Private Check_Kcsl_Cm() As String
    Private Check_Kcsl_SL() As Decimal
#End Region
    ''' <summary>
    ''' When Check_Qx_Flag is True, the caller must hold the "库存报损_查看单据" permission, or the form is
    ''' closed straight after the designer setup; passing False skips the check completely.
    ''' </summary>
    Public Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        MyProg.Mdl_公共子程序.SetIcon(Me)
        If Check_Qx_Flag = True Then
            If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存报损_查看单据", True, "") = False Then
                Me.Close()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Both properties hand out the field arrays themselves rather than copies, so Class_Dgv and
    ''' frmDgvMenu work on the same arrays that Dgv_init fills.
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
    ''' Asks before closing only when the global prompt flag is on, the form is still editable (save
    ''' button enabled and visible) and the grid has rows. Cancelling keeps the temp records; any
    ''' close that goes ahead deletes every temp record under the current stamp.
    ''' </summary>
    Private Sub frmkcbs_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Close_Window_Prompt_Flag = True Then
            If BtnSave.Enabled = True And BtnSave.Visible = True Then
                If DGV.Rows.Count > 0 Then
                    If MsgBox("表格里已录入了记录，您确认要关闭吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If

        End If
        MyTempSave.Mdl_临时文件.Del_ALL(TempSave_Djbh_Rq)
    End Sub

    ''' <summary>
    ''' Starts a blank document without prompting. This builds the columns, a new preview number and
    ''' the temp-save stamp before anything can add rows.
    ''' </summary>
    Private Sub my_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Clear_val(False)
    End Sub

    ''' <summary>
    ''' Setting the flag also repaints the caption through Set_Text, so callers only need to assign
    ''' ZF_Flag after loading a voided document.
    ''' </summary>
    Public Property ZF_Flag() As Boolean
        Get
            Return _Zf_Flag
        End Get
        Set(ByVal value As Boolean)
            _Zf_Flag = value
            ''标题栏
            Set_Text()
        End Set
    End Property

    Private Sub Set_Text()

        '仅在打开待审核单时显示;标题
        If ZF_Flag = False Then
            Me.LBmain.ForeColor = Color.Black
            Me.LBmain.Text = "库存报损"
        Else
            Me.LBmain.ForeColor = Color.LightCoral
            Me.LBmain.Text = "库存报损【已作废】"

        End If
        Me.Text = LBmain.Text
    End Sub

    ''' <summary>
    ''' Turns the form into a viewer: every editing button, the product input panel and the header
    ''' inputs are hidden or disabled, and the grid becomes read-only. It is used for the 查看 state,
    ''' for every loaded formal document and for pending documents the user may not change.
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
    ''' The two permission checks for date editing and cost visibility apply in every state. Only
    ''' "新增" without either save permission closes the form and returns False. "更改待审核单" without edit
    ''' permission locks the form but still returns True, and any other state string changes
    ''' nothing.
    ''' </summary>
    Public Function Set_Window_Work_State(_Work_State_str As String) As Boolean
        '根据状态，改变界面
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") = False Then
            Me.DTPrq.Enabled = False
        End If
        '查看总金额
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") = False Then
            Me.Lbhjje.Visible = False
        End If
        Select Case _Work_State_str
            Case "查看"
                Call Lock_All()
            Case "新增"
                If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存报损_存为待审核单", False, "") = False And MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存报损_存为正式单", False, "") = False Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！")
                    Me.Close()
                    Return False
                End If
            Case "更改待审核单"
                If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存报损_待审核单_更改", False, "") = False Then
                    Call Lock_All()
                End If
        End Select
        Return True
    End Function
    ''' <summary>
    ''' With Prompt_Flag True, the user is asked only when a bound grid already has rows. The order
    ''' matters: Dgv_init replaces Dt first, the Sou fields are reset so the next save creates a new
    ''' document, and JE_Row_Chg case 4 then zeroes the totals and clears or creates the temp-save
    ''' stamp.
    ''' </summary>
    Private Sub Clear_val(ByVal Prompt_Flag As Boolean)
        If Prompt_Flag = True Then
            If Not IsNothing(DGV.DataSource) Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        ''----初始化表格
        Call Dgv_init()
        Sou_djbh = ""
        Sou_Dj_Type = ""
        ''设置单据编号
        Me.Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Bs_zsd, False, True)

        ''仓库,单据备注
        Call Fill_Ywdjbz(Me.cmbdjbz)
        Call Fill_Ck(Me.cmbck, YwDj_Type.Bs_zsd, False, True, True)
        Me.DTPrq.Value = Now
        Me.cmbdjbz.Text = ""
       
        ''总成本
        Call JE_Row_Chg(4, Nothing, 0, 0)

        Me.txtStoreName.Text = OC_Curr_StoreName
       
        Me.txtgh.Text = OC_Curr_Gh
        Me.txtjqbh.Text = OC_Curr_jqbh
        Me.cmbck.Focus()
    End Sub

    ''' <summary>
    ''' Defines 38 columns (index 0 to 37). Indexes 0 to 18 are shown, and 19 onward (stock totals,
    ''' the various prices, flags, dates, description, picture path) are hidden by default. Indx and
    ''' indx are one variable, because VB names ignore case. Other methods find cells by these
    ''' names, so a renamed column breaks them.
    ''' </summary>
    Private Sub Dgv_init()
        Dim Indx As Integer = 0


        DGVCOL_name(Indx) = "序号"
        DGVCOL_Type(Indx) = GetType(Integer)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "商品编号"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "条形码"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "商品名称"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "颜色"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "尺码"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "单位"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "成本单价"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "报损数量"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "报损金额"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "当前仓库库存"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""


        indx += 1
        DGVCOL_name(Indx) = "备注"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "款式编码"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""


        indx += 1
        DGVCOL_name(Indx) = "类别"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "货架号"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "季节"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""
        indx += 1
        DGVCOL_name(Indx) = "产地"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""


        indx += 1
        DGVCOL_name(Indx) = "品牌"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "其它属性"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = True
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "总库存数"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "库存下限"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "吊牌价"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""


        indx += 1
        DGVCOL_name(Indx) = "零售价"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "零售折扣"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "最低零售折扣"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "会员价"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""


        indx += 1
        DGVCOL_name(Indx) = "批发价"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "进货价"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""


        Indx += 1
        DGVCOL_name(Indx) = "最后进货价"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""
        ''-------------------------------
        indx += 1
        DGVCOL_name(Indx) = "返点商品"
        DGVCOL_Type(Indx) = GetType(Boolean)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "返点率"
        DGVCOL_Type(Indx) = GetType(Decimal)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""


        indx += 1
        DGVCOL_name(Indx) = "积分商品"
        DGVCOL_Type(Indx) = GetType(Boolean)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "特价商品"
        DGVCOL_Type(Indx) = GetType(Boolean)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "建档时间"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "最后变更时间"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "最后进货时间"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "商品简介"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        indx += 1
        DGVCOL_name(Indx) = "图片路径"
        DGVCOL_Type(Indx) = GetType(String)
        DGVCOL_DispFlag(indx) = False
        DGVCOL_Sort(indx) = ""

        ' Cuts the arrays from 101 slots to the 38 used, so GetUpperBound(0) is 37 and the
        ' DataTable loop below adds exactly 38 columns.
        ReDim Preserve DGVCOL_name(Indx)
        ReDim Preserve DGVCOL_Type(Indx)
        ReDim Preserve DGVCOL_DispFlag(indx)

        ''如果是刷新表格,清空数据集
        Dt = New DataTable
        ''给数据集添加字列
        For i As Integer = 0 To DGVCOL_name.GetUpperBound(0)
            Dt.Columns.Add(DGVCOL_name(i), DGVCOL_Type(i))
        Next

        ' The helper needs every setting below in place before OC_Dt_To_Dgv runs; it gets the live
        ' name and flag arrays through the two properties.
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
        DGV.ReadOnly = False
        ''不可以用标题栏排序
        For j As Integer = 0 To DGV.Columns.Count - 1
            DGV.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ''不可修改的量不能选中
        If (Me.BtnSave.Enabled = True) And (Me.BtnSave.Visible = True) Then
            For i As Integer = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(i).Name
                    Case "报损数量", "备注"
                        DGV.Columns(i).ReadOnly = False
                    Case Else
                        DGV.Columns(i).ReadOnly = True
                End Select
            Next
        Else
            DGV.ReadOnly = True
        End If
        Call Check_Qx()
        Call YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub
    ''' <summary>
    ''' Passes the price and amount columns, and separately the stock-quantity columns, to the
    ''' shared permission routine; the total-amount label is hidden without the 查看进货价 right.
    ''' BtnDgvSet_Click runs this again after the column menu closes.
    ''' </summary>
    Private Sub Check_Qx()
        Dim QxDgv_Name() As String = {"报损金额", "进货价", "最后进货价", "成本单价"}
        Dim QxDgv_Name_KCSL() As String = {"当前仓库库存", "总库存数"}

        Call MyProg.Mdl_公共子程序.Set_DGV_YgQx(Me.DGV, QxDgv_Name, QxDgv_Name_KCSL)
        ''总进货价
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") = False Then
            Me.Lbhjje.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Each shortcut checks that its button or box is visible (F1 and F5 also need it enabled), so
    ''' after Lock_All hides them the keys do nothing. F4 clears with a prompt, F3 opens the picker,
    ''' F1 focuses the code box, F7 deletes rows and F5 opens the search.
    ''' </summary>
    Private Sub frmkcpd_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F4
                If Me.Btncls.Visible = True Then
                    Call Clear_val(True)
                End If
            Case Keys.F3
                If Me.BtnSelect_spbh.Visible = True Then
                    Call BtnSelect_spbh_Click(Me, Nothing)
                End If

            Case Keys.F1
                If Me.TxtSpbh.Visible = True And Me.TxtSpbh.Enabled = True Then
                    Me.TxtSpbh.Focus()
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
    ''' 检查链表是否有相同商品
    ''' </summary>
    ''' <param name="Add_Row_Field"></param>
    ''' <returns> 0:无相同商品
    '''-2:创建窗体失败,
    ''' 1:数量累加,
    ''' 2:数量替换,
    ''' 3:另增一行,
    ''' 4:取消增加
    ''' </returns>
    ''' <remarks></remarks>
    Private Function check_samp_sp(ByVal Add_Row_Field As _Ret_Input_Val) As Integer
        ' Stays 0 when no row matches, and also when the dialog closes with a result not listed
        ' below.
        Dim dialog_Res As Integer = 0
        Dim i As Integer

        ' Scans from the bottom up and stops at the first match, so the last row with the same
        ' code, colour and size is the one offered. Comparisons use ToUpper on both sides. After a
        ' match, Exit For leaves i at that row for the Add_SL and Replae_SL calls below.
        For i = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value.ToString.ToUpper = Add_Row_Field.spbh.ToUpper And
                DGV.Rows(i).Cells("颜色").Value.ToString.ToUpper = Add_Row_Field.Ys.ToUpper And
                DGV.Rows(i).Cells("尺码").Value.ToString.ToUpper = Add_Row_Field.Cm.ToUpper Then
                '存在相同商品
                Dim Frm_samp_sp_proc As New frminput_samp_sp_proc(i + 1, DGV.Rows(i).Cells("报损数量").Value, Add_Row_Field.spbh, Add_Row_Field.sl, True)
                If Frm_samp_sp_proc Is Nothing OrElse Frm_samp_sp_proc.IsDisposed = True Then
                    Return -2
                End If
                Select Case Frm_samp_sp_proc.ShowDialog()
                    Case Windows.Forms.DialogResult.OK
                        dialog_Res = 1
                    Case Windows.Forms.DialogResult.Yes
                        dialog_Res = 2
                    Case Windows.Forms.DialogResult.Abort
                        dialog_Res = 3
                    Case Windows.Forms.DialogResult.Cancel
                        dialog_Res = 4
                End Select
                Frm_samp_sp_proc.Dispose()
                Exit For
            End If
            
        Next
        ' Only results 1 and 2 change the grid here: for example, existing row index 2 holds 2 and
        ' 3 more are entered, so OK makes it 5 and Yes makes it 3. Results 3, 4, 0 and -2 leave
        ' the grid to Add_row.
        Select Case dialog_Res
            Case 3
                Exit Select
            Case 1
                Call Add_SL(i, Add_Row_Field.sl)

            Case 2
                Call Replae_SL(i, Add_Row_Field.sl)

        End Select
        Return dialog_Res
    End Function

    ''' <summary>
    ''' 修改某行的数量
    ''' </summary>
    ''' <param name="r"></param>
    ''' <param name="New_SL"></param>
    ''' <remarks></remarks>
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal)
        ' Old quantity and amount are read before the overwrite, so JE_Row_Chg can move the totals
        ' by the difference. For example, 2 at 10 (amount 20) replaced by 5 gives amount 50, and
        ' the totals rise by 3 and 30.
        Dim Sousl As Decimal = DGV.Rows(r).Cells("报损数量").Value
        Dim Souje As Decimal = DGV.Rows(r).Cells("报损金额").Value
        DGV.Rows(r).Cells("报损数量").Value = New_SL
        DGV.Rows(r).Cells("报损金额").Value = DGV.Rows(r).Cells("报损数量").Value * DGV.Rows(r).Cells("成本单价").Value
        Call JE_Row_Chg(3, DGV.Rows(r), Sousl, Souje)
    End Sub
    ''' <summary>
    '''  某行数量相加
    ''' </summary>
    ''' <param name="r"></param>
    ''' <param name="Add_SL"></param>
    ''' <remarks></remarks>
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        ' Same pattern as Replae_SL but additive: 2 plus 3 gives 5, and at price 10 the amount
        ' goes from 20 to 50.
        Dim Sousl As Decimal = DGV.Rows(r).Cells("报损数量").Value
        Dim Souje As Decimal = DGV.Rows(r).Cells("报损金额").Value
        DGV.Rows(r).Cells("报损数量").Value = DGV.Rows(r).Cells("报损数量").Value + Add_SL
        DGV.Rows(r).Cells("报损金额").Value = DGV.Rows(r).Cells("报损数量").Value * DGV.Rows(r).Cells("成本单价").Value
        Call JE_Row_Chg(3, DGV.Rows(r), Sousl, Souje)
    End Sub

    ''' <summary>
    ''' 新增数据到表格
    ''' </summary>
    ''' <param name="Add_Row_Field"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Add_row(ByVal Add_Row_Field As _Ret_Input_Val, ByVal Load_Dj_Flag As Boolean) As Boolean

        ' Adds one product line. It returns False for a missing code, a quantity over OC_Max_Val,
        ' a product the query cannot find, a cancelled duplicate or an exception, and True when a
        ' row was added or an existing row was changed. Load_Dj_Flag True skips the duplicate
        ' dialog and keeps the caller's cost price.
        If IsNothing(Add_Row_Field.spbh) Then
            Return False
        End If
        ''--------------------------
        If Add_Row_Field.sl > MyVal.Mdl_全局常量.OC_Max_Val Then
            MessageBox.Show("录入的数量:【" & Add_Row_Field.sl.ToString & "】值太大!")
            Return False
        End If
     
        Me.Cursor = Cursors.WaitCursor
       
        Dim SP As New Class_SP

        Dim Reader As OleDb.OleDbDataReader = Nothing

        Try
            ' The product is looked up with exact matching ("=") in the chosen warehouse before
            ' any duplicate dialog, so an unknown code never opens it.
            CNmain.RunSql(filed_SP_Get_SQLSTR(YwDj_Type.Bs_zsd, Add_Row_Field.spbh, Add_Row_Field.Ys, Add_Row_Field.Cm, "=", cmbck.Text, ""), Reader)
            If Reader.HasRows = False Then
                If Not IsNothing(Reader) Then
                    Reader.Close()
                End If
                Me.Cursor = Cursors.Default
                Return False
            End If

            ''判断DGV里有没有这个商品,如果有则累加,如果没有则增加行
            If Load_Dj_Flag = False Then
                ' Cases 1 and 2 already changed the matching row, so no new row is needed. Case 3
                ' (add another line) and case 0 fall through to add a row, and so does -2, which
                ' matches no case.
                Select Case check_samp_sp(Add_Row_Field)
                    Case 1, 2
                        Return True
                    Case 3
                        Exit Select
                    Case 4
                        Return False
                    Case 0
                        Exit Select
                End Select

            End If
            ' Only the first result row is used to fill the new line.
            Reader.Read()

            Dim dr As DataRow = Me.Dt.NewRow
            ' The new line's number is the current row count plus one: with 3 rows, the new line
            ' gets 4.
            filed_SP_DR_ADD(dr, Reader, Dt.Rows.Count + 1, cmbck.Text, False)


            ' A loaded document keeps its saved price. A new entry keeps the price that
            ' filed_SP_DR_ADD read from the product data.
            If Load_Dj_Flag = True Then
                dr("成本单价") = Add_Row_Field.Dj
            End If
            dr("颜色") = Add_Row_Field.Ys
            dr("尺码") = Add_Row_Field.Cm

            ''数量
            dr("报损数量") = Add_Row_Field.sl
            ' For example, price 12.5 and quantity 4 give an amount of 50.
            dr("报损金额") = dr("成本单价") * dr("报损数量")
            ''备注
            dr("备注") = Add_Row_Field.Bz
            Me.Dt.Rows.Add(dr)
            DGV.DataSource = Me.Dt
            ''成本
            Call JE_Row_Chg(1, DGV.Rows(DGV.Rows.Count - 1), 0, 0)
            If Me.DGV.RowCount > 0 Then
                Me.DGV.CurrentCell = Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells(0)
            End If
            Return True
        Catch ex As Exception
            MsgBox("表格增加新记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Runs after the early Returns as well, so the cursor is restored and the reader
            ' closed on every path.
            Me.Cursor = Cursors.Default
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
           
        End Try

    End Function

    ''' <summary>
    ''' 载入临时保存的单据
    ''' </summary>
    ''' <param name="Djbh"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Load_TempSave_Dj(ByVal Djbh As String) As Boolean
        ''读取临时单据
        Me.SqlStr = New System.Text.StringBuilder
        ' Reads the temporary-save records whose 生成日期 equals the given stamp, from CNsys rather
        ' than CNmain; doubling single quotes keeps a value like O'K inside the SQL literal as
        ' O''K.
        Me.SqlStr.Append("select * from 临时单据 where 生成日期='" & Replace(Djbh, "'", "''") & "'")
        Me.Cursor = Cursors.WaitCursor
        Dim Add_Row_Field As New _Ret_Input_Val

        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim bHead_Load_Flag As Boolean
        Try
            CNsys.RunSql(Me.SqlStr.ToString, Reader)
            If Reader.HasRows = False Then
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            bHead_Load_Flag = False

            ' The header is filled from the first row only. The stored warehouse is used only if
            ' the combo already lists it, and the operator and store are always the current ones.
            While Reader.Read
                ''单据头
                If bHead_Load_Flag = False Then
                    If Check_CMB_Val_Exist(Me.cmbck, Reader("仓库")) = True Then
                        Me.cmbck.Text = Reader("仓库")
                    End If
                    Me.txtgh.Text = OC_Curr_Gh
                    Me.txtStoreName.Text = OC_Curr_StoreName
                   
                    ''------------------------------------------------
                    Me.ZF_Flag = False
                    bHead_Load_Flag = True
                End If

                Add_Row_Field.spbh = Reader("商品编号")
                Add_Row_Field.Ys = Reader("颜色")
                Add_Row_Field.Cm = Reader("尺码")
                Add_Row_Field.sl = Reader("数量")
                ' The price is the product's current cost price rather than a stored one, and the
                ' note is blank; Add_row(…, True) then keeps this price and skips the duplicate
                ' dialog.
                Add_Row_Field.Dj = SP.Get_Sp_Dj(Add_Row_Field.spbh, "成本单价")
                Add_Row_Field.Bz = ""
               
                Call Add_row(Add_Row_Field, True)

            End While
            ' Returns True once the records were read, even if Add_row rejected some of them.
            Return True
        Catch ex As Exception
            MsgBox("读取临时保存单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="Djbh">单据编号</param>
    ''' <param name="Dj_Type">单据类型</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Load_Dj(ByVal Djbh As String, ByVal Dj_Type As String) As Boolean
        ''读取单据
        Me.SqlStr = New System.Text.StringBuilder
        ' The table comes from Dj_Type: Bs_zsd reads 报损单 and Bs_ydd reads 报损待审核单. Ordering by id
        ' keeps the lines in their saved order, so the renumbered 序号 follow it.
        Me.SqlStr.Append("select * from ")
        Select Case Dj_Type
            Case YwDj_Type.Bs_zsd
                ''报损单
                Me.SqlStr.Append(" [报损单] ")
            Case YwDj_Type.Bs_ydd
                ''报损待审核单
                Me.SqlStr.Append(" [报损待审核单] ")
        End Select
        Me.SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'").Append(" order by [id]")
        Me.Cursor = Cursors.WaitCursor
        Dim Add_Row_Field As New _Ret_Input_Val

        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim bHead_Load_Flag As Boolean
        Try
            CNmain.RunSql(Me.SqlStr.ToString, Reader)
            If Reader.HasRows = False Then
                If Not IsNothing(Reader) Then
                    Reader.Close()
                End If
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            bHead_Load_Flag = False

            While Reader.Read
                ''单据头
                If bHead_Load_Flag = False Then
                    ' Filling Sou_djbh and Sou_Dj_Type here is what makes a later Save_dj treat
                    ' the work as a re-save of this document.
                    Me.Txtdjbh.Text = Reader("单据编号")
                    Sou_djbh = Me.Txtdjbh.Text
                    Sou_Dj_Type = Dj_Type
                    Me.txtgh.Text = Reader("工号")
                    Me.txtStoreName.Text = Reader("门店名称")
                    Me.txtjqbh.Text = Reader("机器编号")
                    Call Fill_CMB_NOSampVal(Me.cmbck, Reader("仓库"))
                    Me.cmbck.Text = Reader("仓库")
                    Me.cmbdjbz.Text = Reader("单据备注")
                    ' A pending document is given today's date, because Save_dj stamps rows with
                    ' the picker date; a formal one shows its recorded date.
                    Select Case Dj_Type
                        Case YwDj_Type.Bs_ydd
                            ''当前日期
                            Me.DTPrq.Value = Now()
                        Case Else
                            Me.DTPrq.Value = Reader("日期")
                    End Select
                   
                    ''------------------------------------------------
                    bHead_Load_Flag = True
                End If

                Add_Row_Field.spbh = Reader("商品编号")
                Add_Row_Field.Ys = Reader("颜色")
                Add_Row_Field.Cm = Reader("尺码")

                Add_Row_Field.Dj = Reader("成本单价")
                Add_Row_Field.sl = Reader("报损数量")
                Add_Row_Field.Bz = Reader("备注")
              
                Call Add_row(Add_Row_Field, True)

            End While
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
            ' Runs even when loading failed. Every formal document becomes read-only, and a
            ' pending one is locked, with an explanation label, when Check_djbh_StoreName rejects
            ' the current operator's store.
            Select Case Dj_Type
                Case YwDj_Type.Bs_zsd
                    Call Lock_All()
                Case YwDj_Type.Bs_ydd
                    ''根据当前工号的权限判断是否允许修改和删除待审核单
                    If Check_djbh_StoreName(Dj_Type, {Djbh}) = False Then
                        Call Lock_All()
                        Me.lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据!"
                        lblock_readme.Visible = True
                    End If

            End Select

        End Try
    End Function

    ''' <summary>
    ''' 修改数量合成本时,判断是否允许
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim r As Integer
        ' The grid is read-only whenever Lock_All ran or saving is unavailable, so nothing is
        ' checked or recalculated then.
        If DGV.ReadOnly = True Then
            Exit Sub
        End If
        Dim fildname As String
        r = e.RowIndex
        fildname = DGV.Columns(e.ColumnIndex).Name.ToString
        Select Case fildname
            Case "报损数量"
                ' Validating fires whenever the cell loses focus, even when unchanged. Because the
                ' totals move by old-to-new difference, an unchanged value leaves them the same
                ' but still rewrites the temp record.
                Try
                    ''报损数量列要求录入数字
                    If Not IsNumeric(e.FormattedValue.ToString) Then
                        e.Cancel = True
                        MsgBox("要求录入数字！", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' Old values default to 0 when the cell is empty or not numeric, so the
                    ' difference stays valid for a freshly added row.
                    Dim Souje As Decimal = 0
                    Dim Sousl As Decimal = 0

                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("报损金额").Value) Then
                        Souje = DGV.Rows(e.RowIndex).Cells("报损金额").Value
                    End If
                    If IsNumeric(DGV.Rows(e.RowIndex).Cells("报损数量").Value) Then
                        Sousl = DGV.Rows(e.RowIndex).Cells("报损数量").Value
                    End If

                    If CDec(e.FormattedValue.ToString) > MyVal.Mdl_全局常量.OC_Max_Val Then
                        MsgBox("您录入的数值过大，请检查！")
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' The edited value is written into the cell during validation so the amount
                    ' below is computed from the new quantity: quantity 6 at price 8 gives 48.
                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = CDec(e.FormattedValue.ToString)

                    Dim CBDJ As Decimal = DGV.Rows(e.RowIndex).Cells("成本单价").Value
                    Dim sl As Decimal = DGV.Rows(e.RowIndex).Cells("报损数量").Value
                    DGV.Rows(e.RowIndex).Cells("报损金额").Value = sl * CBDJ
                    Call JE_Row_Chg(3, DGV.Rows(e.RowIndex), Sousl, Souje)
                Catch ex As Exception
                    e.Cancel = True
                    MsgBox("要求录入数字！", MsgBoxStyle.Information)
                End Try

            Case "备注"
                ' Notes are written back directly and need no total update.
                DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString

        End Select
    End Sub

    ''' <summary>
    ''' 按数量-调整数量
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 调整数量ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 调整数量ToolStripMenuItem.Click
        Call Chg_SL()
    End Sub
    ''' <summary>
    ''' Options chosen in Frminput_Chg_SL pick the rows (all, or the selected ones, or the current
    ''' row when none is selected) and the rule: set to the entered value, add it, or multiply by
    ''' it. For example, entry 2 with the multiply option turns quantity 3 into 6.
    ''' </summary>
    Private Sub Chg_SL()

        Using Frm_Chg_SL As New Frminput_Chg_SL

        If Frm_Chg_SL Is Nothing OrElse Frm_Chg_SL.IsDisposed = True Then
            Return
        End If


        Dim Chg_SL_Res As Decimal
        Dim Select_IDX_Arr() As Integer
        Dim dr As DataGridViewRow

        If Not Frm_Chg_SL.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return
        End If
        ' Starts as an empty array (upper bound -1), so with no rows and no current row the update
        ' loop runs zero times and the message reports 0 rows.
        ReDim Select_IDX_Arr(-1)
        Dim Sel_Index As Integer = -1
        Dim Sel_Flg As Boolean = False

        Dim Sousl As Decimal = 0
        Dim Souje As Decimal = 0

        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If Frm_Chg_SL.OptRow_All.Checked = True Then
                Sel_Index += 1
                ReDim Preserve Select_IDX_Arr(Sel_Index)
                Select_IDX_Arr(Sel_Index) = i
                Sel_Flg = True
            Else
                If DGV.Rows(i).Selected = True Then
                    Sel_Index += 1
                    ReDim Preserve Select_IDX_Arr(Sel_Index)
                    Select_IDX_Arr(Sel_Index) = i
                    Sel_Flg = True
                End If

            End If
        Next
        If Sel_Flg = False Then
            '无选定商品, ActiveCell
            If Not DGV.CurrentRow Is Nothing Then
                Sel_Index += 1
                ReDim Preserve Select_IDX_Arr(Sel_Index)
                Select_IDX_Arr(Sel_Index) = DGV.CurrentRow.Index
                Sel_Flg = True
            End If
        End If
        For i As Integer = 0 To Select_IDX_Arr.GetUpperBound(0)
            dr = DGV.Rows(Select_IDX_Arr(i))
            Sousl = dr.Cells("报损数量").Value
            Souje = dr.Cells("报损金额").Value
            If Frm_Chg_SL.OptSL_New.Checked = True Then
                Chg_SL_Res = CDec(Frm_Chg_SL.TxtSL.Text)
            End If
            If Frm_Chg_SL.OptSL_Add.Checked = True Then
                Chg_SL_Res = CDec(Frm_Chg_SL.TxtSL.Text) + dr.Cells("报损数量").Value
            End If
            If Frm_Chg_SL.OptSL_x.Checked = True Then
                Chg_SL_Res = CDec(Frm_Chg_SL.TxtSL.Text) * dr.Cells("报损数量").Value
            End If
            ' The limit is strict. The first row at or over OC_Max_Val stops the loop; rows
            ' already processed keep their new values and totals, and the final message is not
            ' shown.
            If Chg_SL_Res < MyVal.Mdl_全局常量.OC_Max_Val Then
                dr.Cells("报损数量").Value = Chg_SL_Res
            Else
                MessageBox.Show("第 " & dr.Index + 1 & " 行的报损数量过大，修改失败！")
                Exit Sub
            End If
            dr.Cells("报损金额").Value = dr.Cells("报损数量").Value * dr.Cells("成本单价").Value
            Call JE_Row_Chg(3, dr, Sousl, Souje)
        Next
        ''------------------------------------------------
        MessageBox.Show("已对 " & Select_IDX_Arr.GetUpperBound(0) + 1 & " 行的商品做了报损数量修改。", "操作完成", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Using

    End Sub
    ''' <summary>
    ''' 明细合改后成本的改变
    ''' </summary>
    ''' <param name="Row_Proc">1:添加行,2:删除行,3:修改数量和成本, 4:清空</param>
    ''' <param name="dr">涉及的行</param>
    ''' <param name="Sousl">原数量</param>
    ''' <param name="Souje">原金额</param>
    ''' <remarks></remarks>
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Sousl As Decimal, ByVal Souje As Decimal)
        Class_Dgv.DgvRow_Row_Set_Color(dr, "报损数量")
        ''计算合计
        ''报损金额
        Dim e_je As Decimal = 0
        ''报损数量
        Dim sl As Decimal = 0
        '成本总金额
        Dim hjje As Decimal = 0
        ''总数量
        Dim hjsl As Decimal = 0
        If IsNumeric(Lbhjje.Text) Then
            hjje = Lbhjje.Text
        End If
        If IsNumeric(LBhjsl.Text) Then
            hjsl = LBhjsl.Text
        End If
        Select Case Row_Proc
            Case 1
                ''加行
                Call MyTempSave.Mdl_临时文件.Add_Rec(New MyTempSave._TempSave With {.Djbh_RQ = TempSave_Djbh_Rq, _
                                                                                 .dwmc = "", _
                                                                                 .Ywlx = YwDj_Type.Bs_zsd, _
                                                                                 .Ck = cmbck.Text, _
                                                                                 .TH_Flag = False, _
                                                                                 .RowNum = dr.Cells("序号").Value, _
                                                                                 .Spbh = dr.Cells("商品编号").Value, _
                                                                                 .Ys = dr.Cells("颜色").Value, _
                                                                                 .Cm = dr.Cells("尺码").Value, _
                                                                                 .Dj = dr.Cells("成本单价").Value, _
                                                                                 .SL = dr.Cells("报损数量").Value, _
                                                                                 .ZK = 1})
                '报损金额
                e_je = dr.Cells("报损金额").Value

                sl = dr.Cells("报损数量").Value

                ''报损单只有汇总里的成本金额
                Lbhjje.Text = (hjje + e_je).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (hjsl + sl).ToString(OC_format_Num)


            Case 3
                ''修改数量和成本后
                Call MyTempSave.Mdl_临时文件.Chg_SL_DJ_ZK(TempSave_Djbh_Rq, dr.Cells("序号").Value, dr.Cells("报损数量").Value, dr.Cells("成本单价").Value, 1)

                e_je = dr.Cells("报损金额").Value

                sl = dr.Cells("报损数量").Value
                ' For example, total amount 100 with an old row amount 20 and a new amount 50
                ' becomes 130; the quantity total moves the same way.
                Lbhjje.Text = (hjje - Souje + e_je).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (hjsl - Sousl + sl).ToString(OC_format_Num)

            Case 2
                ''删除行
                Call MyTempSave.Mdl_临时文件.Del_Rec(TempSave_Djbh_Rq, dr.Cells("序号").Value)

                e_je = dr.Cells("报损金额").Value

                sl = dr.Cells("报损数量").Value
                Lbhjje.Text = (hjje - e_je).ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = (hjsl - sl).ToString(OC_format_Num)

            Case 4
                Lbhjje.Text = 0.ToString(LOA_Str_dj_xsd)
                LBhjsl.Text = 0.ToString(OC_format_Num)

                ' The first clear creates the stamp, and later clears reuse it after deleting its
                ' records, so one form instance keeps a single temp key.
                If TempSave_Djbh_Rq <> "" Then
                    Call MyTempSave.Mdl_临时文件.Del_ALL(TempSave_Djbh_Rq)
                Else
                    TempSave_Djbh_Rq = Now.ToString("yyyy-MM-dd HH:mm:ss")
                End If
            Case 5
                Exit Select
        End Select

    End Sub
    ''' <summary>
    ''' 清空
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btncls_Click(sender As System.Object, e As System.EventArgs) Handles Btncls.Click
        Call Clear_val(True)
    End Sub
    ''' <summary>
    ''' 清空表格
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Clear_DGV()
        ''清空datagridview，
        Me.Dt = New DataTable
        ' The grid's own table replaces the new one, and Clear removes only rows, so the columns
        ' built by Dgv_init remain.
        Me.Dt = Me.DGV.DataSource
        Me.Dt.Clear()
        Me.DGV.DataSource = Me.Dt
        Call JE_Row_Chg(4, Nothing, 0, 0)
    End Sub
    ''' <summary>
    ''' 删除行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btndelrow_Click(sender As System.Object, e As System.EventArgs) Handles Btndelrow.Click
        Call Del_Row()
    End Sub
    ''' <summary>
    ''' After confirmation, selected rows are removed bottom-up so RemoveAt does not shift rows
    ''' still to be checked. Each row's totals and temp record are dropped while its values can
    ''' still be read. With nothing selected, the current row is removed; the row numbers are
    ''' rewritten afterwards.
    ''' </summary>
    Private Sub Del_Row()
        ''判断是否有选中，没有选中，则不删除给出提示
        If MessageBox.Show("您确认要删除吗？", "删除行", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ''多选行
        Dim Del_flag As Boolean = False

        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1

            If DGV.Rows(i).Selected = True Then
                Call JE_Row_Chg(2, DGV.Rows(i), DGV.Rows(i).Cells("报损数量").Value, DGV.Rows(i).Cells("报损金额").Value)
                DGV.Rows.RemoveAt(i)
                Del_flag = True
            End If
        Next
        If Del_flag = False Then
            ''没有多选行,删除单行
            If Not DGV.CurrentRow Is Nothing Then
                Call JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("报损数量").Value, DGV.CurrentRow.Cells("报损金额").Value)
                DGV.Rows.Remove(DGV.CurrentRow)
                Del_flag = True
            End If
        End If
        If Del_flag = True Then
            Call Class_Dgv.OC_Dgv_XH_rewrite()
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品", MsgBoxStyle.OkOnly)
        End If
    End Sub
    ''' <summary>
    ''' 按列排序
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Dim asc As String
        Dim myview As DataView
        myview = Dt.DefaultView

        ' Each header alternates: the first click on a column sorts ascending and stores "desc"
        ' for next time, and the second sorts descending.
        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then
            asc = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            asc = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If
        ' Sorting goes through the default view into a new table that replaces Dt, so the grid
        ' shows the sorted copy; row numbers are rewritten and all temp records are rebuilt from
        ' the grid to match the new order.
        myview.Sort = Me.DGV.Columns(e.ColumnIndex).Name & " " & asc
        Dt = myview.ToTable
        DGV.DataSource = Dt

        ''序号重新播放
        Call Class_Dgv.OC_Dgv_XH_rewrite()
        Call MyTempSave.Mdl_临时文件.Re_Creat_ALL(TempSave_Djbh_Rq, "", Me.cmbck.Text, YwDj_Type.Bs_zsd, False, Me.DGV)

    End Sub

    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        ' The menu receives the same name and display-flag arrays the form uses; the column
        ' permissions are applied again afterwards in case the menu re-showed a restricted column.
        Dim Dgv_Menu As New frmDgvMenu(Me, DGV, "", DGVCOL_name, Me.Get_DGVCOL_DispFlag)
        Dim Men_Dgv As frmDgvMenu = Dgv_Menu
        Men_Dgv.Left = MousePosition.X
        Men_Dgv.Top = MousePosition.Y
        Men_Dgv.ShowDialog()
        Men_Dgv.Dispose()
        Call Check_Qx()
    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        ' An editable form prints as the pending type, and a locked one as the formal type.
        If Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True Then
            Call Prn_Dj(YwDj_Type.Bs_ydd)
        Else
            Call Prn_Dj(YwDj_Type.Bs_zsd)
        End If
    End Sub
    ''' <summary>
    ''' Builds the three tables the report reads (公司信息, 单据汇总, 明细记录) from the form header, the total
    ''' labels and the grid rows. With _Edit_Flag, the given report file opens in the designer
    ''' instead of printing. With no printer name, a dialog chooses printer, copies or preview;
    ''' Using disposes the report on every exit.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim ds As New DataSet
        Dim dt_Gsxx As New DataTable
        dt_Gsxx.TableName = "公司信息"
        ds.Tables.Add(dt_Gsxx)

        Dim dt_dj As New DataTable
        dt_dj.TableName = "单据汇总"
        ds.Tables.Add(dt_dj)

        Dim dt_mx As New DataTable
        dt_mx.TableName = "明细记录"
        ds.Tables.Add(dt_mx)
        ''------------------------------------------------------------------
        Call Fastreport_Prn.Mdl_prn.Prn_Fill_Gsxx(dt_Gsxx)
        ''单据汇总
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "单据编号", IIf(Djtype = YwDj_Type.Bs_zsd Or Sou_djbh <> "", Txtdjbh.Text, ""))
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "制单工号", Me.txtgh.Text)
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "门店名称", Me.txtStoreName.Text)
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "机器编号", Me.txtjqbh.Text)
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "是否作废", IIf(Me.ZF_Flag = False, "", "作废"))
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "制单日期", Me.DTPrq.Value.ToString(OC_format_Date))
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "仓库", Me.cmbck.Text)
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "单据备注", Me.cmbdjbz.Text)
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "数量合计", Me.LBhjsl.Text)
        Call Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(dt_dj, "金额合计", Me.Lbhjje.Text)
        ''明细------从表格获取
        Call Fastreport_Prn.Mdl_prn.Prn_Fill_Dgv_To_DataTable(dt_mx, Me.DGV)
        ''--------------------------------------------------------------
        Using frp As New FastReport.Report
        frp.RegisterData(ds)
        frp.PrintSettings.ShowDialog = False
        If _Edit_Flag = True Then
            frp.Load(_FrxFilename)
            frp.Design()
            Return
        Else
            frp.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_bs)
            frp.PrintSettings.ShowDialog = False
            If _PrinterName = "" Then

                Using frmPrn As New frmprndj(Me.DGV, LOC_Str_PrnFile_bs, YwDj_Type.Bs_zsd)
                If frmPrn.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                frp.PrintSettings.Printer = frmPrn.CmbPrinter.Text
                frp.PrintSettings.Copies = Convert.ToInt32(frmPrn.NUDcopierNum.Value)
                ' Preview shows the report and ends without printing.
                If frmPrn.Pre_Flag = True Then
                    frp.Show(True)
                    Exit Sub
                End If
                End Using
            Else
                frp.PrintSettings.Printer = _PrinterName
            End If
            frp.Print()
        End If
        End Using

    End Sub
    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Enter moves focus to the next control; on leaving 单据备注 it jumps straight to the product code
    ''' box when that is visible.
    ''' </summary>
    Private Sub cmbck_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DTPrq.KeyDown, cmbck.KeyDown, cmbdjbz.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            If sender.name = Me.cmbdjbz.Name Then
                If Me.TxtSpbh.Visible = True Then
                    Me.TxtSpbh.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' After a warehouse change, each row's stock figure is refetched for the new warehouse and the
    ''' temp records take the new warehouse name.
    ''' </summary>
    Private Sub cmbck_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        ''检查DGV是否有内容
        If DGV.Rows.Count > 0 Then
            ''查询选定仓库里的库存量
            Dim SP As New Class_SP
            For i As Integer = 0 To DGV.Rows.Count - 1
                DGV.Rows(i).Cells("当前仓库库存").Value = SP.Get_SP_KCSL(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, cmbck.Text)
            Next
            Call MyTempSave.Mdl_临时文件.Chg_CK(TempSave_Djbh_Rq, cmbck.Text)
        End If
    End Sub
    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        Try
            ' Disabling the button while saving ignores a second click during the dialogs; Finally
            ' re-enables it even after an exception.
            If Me.BtnSave.Enabled = False Then
                Exit Sub
            End If

            Me.BtnSave.Enabled = False
            Dim Saved_Djbh As String = Save_dj(False)

            Me.BtnSave.Enabled = True
            ' A non-empty number means the save went through, so the form starts a new blank
            ' document without asking.
            If Saved_Djbh <> "" Then
                Call Clear_val(False)
                ''-------------------------------------------------
            End If
        Catch ex As Exception
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.BtnSave.Enabled = True
        End Try
    End Sub
    Private Function Check_Start_Input_Condition()
        If Me.cmbck.Text = "" Then
            MsgBox("请先选择您要报损的仓库！")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Approval path: the form's current content is saved as a formal document with no type dialog,
    ''' and the result is the new number or "" on failure.
    ''' </summary>
    Public Function Djsh(ByVal djbh As String) As String
        Return Save_dj(True)
    End Function
    ''' <summary>
    ''' Returns the saved number or "". It checks the warehouse, rows and the two date/system
    ''' guards, asks for formal or pending (Djsh_Flag forces formal), and for formal checks stock.
    ''' Then, inside one CNmain transaction, it writes every line and, for formal, posts stock and
    ''' ledger entries before recording history and committing.
    ''' </summary>
    Private Function Save_dj(ByVal Djsh_Flag As Boolean) As String
        ''判断,文本框不能为空
        If Me.cmbck.Text = "" Then
            MsgBox("报损的仓库名称不能为空！")
            Return ""
        End If
        ''表格不能为空
        If DGV.Rows.Count = 0 Then
            MsgBox("您还没有录入，不能保存！")
            Return ""
        End If

        If Not MyProg.Mdl_公共子程序.END_QCJZ(False) Then
            Return ""
        End If

        ''系统参数测试
        If MyProg.Mdl_公共子程序.Check_JZ_Date(DTPrq.Value) = False Then
            Return ""
        End If
        Dim Djlx As String = ""
        If Djsh_Flag = False Then
            Dim Select_DjType As New Frmdjsavetype_select(YwDj_Type.Bs_zsd)
            If Select_DjType Is Nothing OrElse Select_DjType.IsDisposed = True Then
                Return ""
            End If
            ' Yes saves as formal and No as pending; any other result cancels the save without
            ' touching the database.
            Select Case Select_DjType.ShowDialog()
                Case Windows.Forms.DialogResult.Yes

                    Djlx = YwDj_Type.Bs_zsd
                Case Windows.Forms.DialogResult.No
                    Djlx = YwDj_Type.Bs_ydd

                Case Else
                    Select_DjType.Dispose()
                    Return ""
            End Select
            Select_DjType.Dispose()
        Else
            Djlx = YwDj_Type.Bs_zsd
        End If
      
        ''----------------------------------------------
        ''正式报损单,检测仓库商品总库存是否充足
        If Djlx = YwDj_Type.Bs_zsd Then
            ' Each line's quantity is negated before the check: a line of 3 is tested as -3
            ' against stock in the chosen warehouse, and a failed check stops the save before the
            ' transaction starts.
            ReDim Check_Kcsl_SPBH(DGV.Rows.Count - 1)
            ReDim Check_Kcsl_Ys(DGV.Rows.Count - 1)
            ReDim Check_Kcsl_Cm(DGV.Rows.Count - 1)
            ReDim Check_Kcsl_SL(DGV.Rows.Count - 1)
            For i As Integer = 0 To DGV.Rows.Count - 1
                Check_Kcsl_SPBH(i) = DGV.Rows(i).Cells("商品编号").Value
                Check_Kcsl_Ys(i) = DGV.Rows(i).Cells("颜色").Value
                Check_Kcsl_Cm(i) = DGV.Rows(i).Cells("尺码").Value
                Check_Kcsl_SL(i) = DGV.Rows(i).Cells("报损数量").Value
                Check_Kcsl_SL(i) = Check_Kcsl_SL(i) * -1
            Next

            ''检测是否有负库存
            Dim Check_SP As New Class_SP
            If Check_SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, Me.cmbck.Text) = False Then
                Return ""
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
       
        ''--------------
        Dim SP As New Class_SP
        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim Commit_Flag As Boolean = False
        CNmain.BeginTransaction()

        ''保存到表单据资金帐
        Try
            '' 有单据编号，则是待审核单改单保，需要删除以前的单据汇总,更新单据资金帐
            If Sou_djbh <> "" Then
                Me.Txtdjbh.Text = Sou_djbh
                If Djlx = YwDj_Type.Bs_zsd Then
                    Me.Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(Djlx, True, True)
                Else
                    If Del_YWDJ(Sou_Dj_Type, {Me.Txtdjbh.Text}, False, False) = False Then
                        GoTo Save_err
                    End If
                End If

            Else
                ''获取单据编号
                Me.Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(Djlx, True, True)
            End If
            If Me.Txtdjbh.Text = "" Then
                GoTo Save_err
            End If
            ''单据保存时间和SP list的时间要一致
            Dim save_dt_rq As Date = Me.DTPrq.Value.ToString(OC_format_Date) & " " & Now.ToString(OC_format_Time)
            Dim Pos_Dj_Val As MyDJ._DJStruct_BSD
            For i As Integer = 0 To DGV.Rows.Count - 1

                'djbh,Djzt,Rq,Ck,gh,hjje,hjsl,DjBz
                ''一次性保存所有报损单
                Pos_Dj_Val.djbh = Me.Txtdjbh.Text
                Pos_Dj_Val.Djzt = YwDj_Zt.YXDJ
                Pos_Dj_Val.Rq = save_dt_rq
                Pos_Dj_Val.Ck = Me.cmbck.Text
                Pos_Dj_Val.Gh = OC_Curr_Gh
                Pos_Dj_Val.StoreName = OC_Curr_StoreName
                Pos_Dj_Val.Hjsl = Me.LBhjsl.Text
                Pos_Dj_Val.Hjje = Me.Lbhjje.Text
                Pos_Dj_Val.DjBz = Me.cmbdjbz.Text

                Pos_Dj_Val.Jqbh = OC_Curr_jqbh

                Pos_Dj_Val.Spbh = DGV.Rows(i).Cells("商品编号").Value.ToString
                Pos_Dj_Val.Ys = DGV.Rows(i).Cells("颜色").Value.ToString
                Pos_Dj_Val.Cm = DGV.Rows(i).Cells("尺码").Value.ToString
                Pos_Dj_Val.sl = DGV.Rows(i).Cells("报损数量").Value
                Pos_Dj_Val.Cbdj = DGV.Rows(i).Cells("成本单价").Value
                Pos_Dj_Val.je = DGV.Rows(i).Cells("报损金额").Value

                Pos_Dj_Val.bz = DGV.Rows(i).Cells("备注").Value.ToString
                If MyDJ.Mdl_金额_收款单_付款单.KCBSD_ADD(Pos_Dj_Val, Djlx) = False Then
                    GoTo Save_err
                End If
                ''更新商品汇总
                ''------------------------------------------------------------------------
                ''减少商品的库存数量
                If Djlx = YwDj_Type.Bs_zsd Then
                    ' Stock is changed by the negated quantity: a line of 3 passes -3.
                    If SP.SPKC_Add(DGV.Rows(i).Cells("商品编号").Value.ToString, DGV.Rows(i).Cells("颜色").Value.ToString, DGV.Rows(i).Cells("尺码").Value.ToString, Me.cmbck.Text, -1 * CDec(DGV.Rows(i).Cells("报损数量").Value)) = False Then
                        GoTo Save_err
                    End If
                    '添加库存帐
                    SP.Kcdtb.djbh = Pos_Dj_Val.djbh
                    SP.Kcdtb.dwbh = ""
                    SP.Kcdtb.dwmc = ""
                    SP.Kcdtb.rq = Pos_Dj_Val.Rq.ToString(OC_format_DateTime)
                    SP.Kcdtb.ywlx = YwDj_Type.Bs_zsd
                    SP.Kcdtb.ck = Pos_Dj_Val.Ck
                    SP.Kcdtb.spbh = Pos_Dj_Val.Spbh
                    SP.Kcdtb.Ys = Pos_Dj_Val.Ys
                    SP.Kcdtb.Cm = Pos_Dj_Val.Cm
                    ' Ledger quantity and amounts are stored negative, while both unit prices stay
                    ' positive.
                    SP.Kcdtb.sl = Pos_Dj_Val.sl * -1
                    SP.Kcdtb.dj = Pos_Dj_Val.Cbdj
                    SP.Kcdtb.je = Pos_Dj_Val.je * -1
                    SP.Kcdtb.cbdj = Pos_Dj_Val.Cbdj
                    SP.Kcdtb.cbje = Pos_Dj_Val.je * -1
                    SP.Kcdtb.gh = Pos_Dj_Val.Gh
                    SP.Kcdtb.ywy = ""
                    SP.Kcdtb.fdl = 0
                    SP.Kcdtb.fdje = 0
                    SP.Kcdtb.StoreName = Pos_Dj_Val.StoreName
                    SP.Kcdtb.Jqbh = Pos_Dj_Val.Jqbh
                    If SP.kcdtb_add(SP.Kcdtb) = False Then
                        GoTo Save_err
                    End If
                End If

            Next i
            ' A normal save adds a "保存单据" history entry; the approval path instead moves the
            ' history from the pending number to the new formal number.
            If Djsh_Flag = False Then
                If MyProg.Mdl_公共子程序.Dj_Operation_History_Add(Djlx, Me.Txtdjbh.Text, "保存单据", "") = False Then
                    GoTo Save_err
                End If
            Else
                If MyProg.Mdl_公共子程序.Dj_Operation_History_Chg(YwDj_Type.Bs_ydd, Sou_djbh, YwDj_Type.Bs_zsd, Me.Txtdjbh.Text) = False Then
                    GoTo Save_err
                End If
            End If
            CNmain.Commit()
            ' Set right after the commit, so an exception in the dialogs or printing that follow
            ' reports the document as saved and returns its number instead of rolling back.
            Commit_Flag = True
            Me.Cursor = Cursors.Default
            ''是否打印
            If Djsh_Flag = False Then
                ' When a loaded pending document has been saved as formal, the pending copy is
                ' removed after the commit: LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd 0 asks first, and any
                ' other value deletes it automatically.
                If Sou_djbh <> "" And Sou_Dj_Type = YwDj_Type.Bs_ydd And Djlx = YwDj_Type.Bs_zsd Then
                    If LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
                        If MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text & vbCrLf & vbCrLf & "是否要删除这张待审核单？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Call Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
                        End If
                    Else
                        Call Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
                        MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text & vbCrLf & vbCrLf & "原待审核单据【" & Sou_djbh & "】已自动删除")
                    End If
                Else
                    ''提示是否打印
                    MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text)
                End If
                If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Setting Sou_djbh first makes Prn_Dj print the number even when the new
                    ' document is pending.
                    Sou_djbh = Me.Txtdjbh.Text

                    Call Prn_Dj(Djlx)
                End If
            Else
                Call Del_YWDJ(Sou_Dj_Type, {Sou_djbh}, True, False)
            End If
            Return Me.Txtdjbh.Text
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If Commit_Flag = True Then
                MsgBox("单据已保存！" & vbCrLf & vbCrLf & "单据编号:" & Me.Txtdjbh.Text & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return Me.Txtdjbh.Text
            End If
            CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
        End Try
' Reached only by GoTo from inside the Try after a failed step; Finally has already run, and the
' whole transaction is undone.
Save_err:
        CNmain.Rollback()
        If Not IsNothing(Reader) Then
            Reader.Close()
        End If
        Me.Cursor = Cursors.Default
        Return ""
    End Function
    ''' <summary>
    ''' 单据作废
    ''' </summary>
    ''' <param name="djbh"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Dj_ZF(ByVal djbh As String) As Boolean

        ' Voids a formal document. After confirmation and the stock check, it reads the lines and
        ' refuses if any is already voided. Inside one transaction it adds each saved quantity
        ' back to stock, deletes the document's ledger entries, sets every line's 作废 to ZFDJ and
        ' records history.
        If MsgBox("您确认要对单据:" & djbh & " 进行作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return False
        End If
        ''库存检测
        If Check_kc(djbh, "作废") = False Then
            Return False
        End If
      
        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim Bs_SP As New Class_SP
        Dim Dt_Bs As New DataTable
     
        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        Try
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("select 商品编号,颜色,尺码,仓库,报损数量,作废 from [报损单] ")
            Me.SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")

            
            CNmain.RunSql(Me.SqlStr.ToString, Reader)
            Dt_Bs = New DataTable
            ' Lines are copied into a DataTable and the reader closed, so no reader is open while
            ' the stock, ledger and update commands run on CNmain.
            Dt_Bs.Load(Reader)

            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
            ''二次检测
            For i As Integer = 0 To Dt_Bs.Rows.Count - 1
                '作废
                If Dt_Bs.Rows(i).Item("作废") = YwDj_Zt.ZFDJ Then
                    Me.Cursor = Cursors.Default
                    CNmain.Rollback()
                    MsgBox("单据已经是作废状态，不能再次作废！")
                    Return False
                End If
                ' The stored quantity is added back unchanged: a line saved as 3 passes +3,
                ' undoing the -3 posted by Save_dj.
                If Bs_SP.SPKC_Add(Dt_Bs.Rows(i).Item("商品编号"), Dt_Bs.Rows(i).Item("颜色"), Dt_Bs.Rows(i).Item("尺码"), Dt_Bs.Rows(i).Item("仓库"), MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Dt_Bs.Rows(i).Item("报损数量"))) = False Then
                    GoTo Zf_Err
                End If
            Next
            If Bs_SP.kcdtb_del(djbh, YwDj_Type.Bs_zsd) = False Then
                GoTo Zf_Err
            End If
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("update [报损单] set [作废]='").Append(YwDj_Zt.ZFDJ).Append("'")
            Me.SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
          
            CNmain.RunSql(Me.SqlStr.ToString)

            If MyProg.Mdl_公共子程序.Dj_Operation_History_Add(YwDj_Type.Bs_zsd, djbh, "单据作废", "") = False Then
                GoTo Zf_Err
            End If
            ''------------------------------------------------
            CNmain.Commit()
            MsgBox("作废操作成功！")
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据作废操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
        End Try
Zf_Err:
        CNmain.Rollback()
        If Not IsNothing(Reader) Then
            Reader.Close()
        End If
        Me.Cursor = Cursors.Default
        Return False
    End Function
    ''' <summary>
    ''' 单据撤消作废
    ''' </summary>
    ''' <param name="djbh"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Dj_CXZF(ByVal djbh As String) As Boolean
        ''提示
        If MsgBox("您确认要对单据:" & djbh & " 进行撤消作废吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return False
        End If
        ''库存检测
        If Check_kc(djbh, "撤消作废") = False Then
            Return False
        End If
     
        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim Bs_SP As New Class_SP
        Dim Dt_Bs As New DataTable
   
        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        Try
            ''单据汇总
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("select 商品编号,颜色,尺码,仓库,报损数量,作废,日期,成本单价,成本金额,工号 from [报损单] ")
            Me.SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString, Reader)
            Dt_Bs = New DataTable
            Dt_Bs.Load(Reader)

            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
            For i As Integer = 0 To Dt_Bs.Rows.Count - 1
                ''进行撤消作废
                If Dt_Bs.Rows(i).Item("作废") = YwDj_Zt.YXDJ Then
                    Me.Cursor = Cursors.Default
                    CNmain.Rollback()
                    MsgBox("单据已经是有效状态，不能再次撤消作废！")
                    Return False
                End If
                '减少库存--  撤消作废
                If Bs_SP.SPKC_Add(Dt_Bs.Rows(i).Item("商品编号"), Dt_Bs.Rows(i).Item("颜色"), Dt_Bs.Rows(i).Item("尺码"), Dt_Bs.Rows(i).Item("仓库"), -MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Dt_Bs.Rows(i).Item("报损数量"))) = False Then
                    GoTo Zf_Err
                End If
                Bs_SP.Kcdtb.djbh = djbh
                Bs_SP.Kcdtb.dwbh = ""
                Bs_SP.Kcdtb.dwmc = ""
                Bs_SP.Kcdtb.rq = Dt_Bs.Rows(i).Item("日期")
                Bs_SP.Kcdtb.ywlx = YwDj_Type.Bs_zsd
                Bs_SP.Kcdtb.ck = Dt_Bs.Rows(i).Item("仓库").ToString
                Bs_SP.Kcdtb.spbh = Dt_Bs.Rows(i).Item("商品编号").ToString
                Bs_SP.Kcdtb.Ys = Dt_Bs.Rows(i).Item("颜色").ToString
                Bs_SP.Kcdtb.Cm = Dt_Bs.Rows(i).Item("尺码").ToString
                ' Same signs as Save_dj: quantity and amounts negative, prices positive.
                Bs_SP.Kcdtb.sl = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Dt_Bs.Rows(i).Item("报损数量")) * -1
                Bs_SP.Kcdtb.dj = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Dt_Bs.Rows(i).Item("成本单价"))
                Bs_SP.Kcdtb.je = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Dt_Bs.Rows(i).Item("成本金额")) * -1
                Bs_SP.Kcdtb.cbdj = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Dt_Bs.Rows(i).Item("成本单价"))
                Bs_SP.Kcdtb.cbje = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Dt_Bs.Rows(i).Item("成本金额")) * -1
                Bs_SP.Kcdtb.gh = Dt_Bs.Rows(i).Item("工号")
                Bs_SP.Kcdtb.ywy = ""
                Bs_SP.Kcdtb.fdl = 0
                Bs_SP.Kcdtb.fdje = 0
                Bs_SP.Kcdtb.StoreName = txtStoreName.Text
                Bs_SP.Kcdtb.Jqbh = OC_Curr_jqbh
                If Bs_SP.kcdtb_add(Bs_SP.Kcdtb) = False Then
                    GoTo Zf_Err
                End If

            Next

            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("update [报损单] set [作废]='").Append(YwDj_Zt.YXDJ).Append("'")
            Me.SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")
            CNmain.RunSql(Me.SqlStr.ToString)

            If MyProg.Mdl_公共子程序.Dj_Operation_History_Add(YwDj_Type.Bs_zsd, djbh, "撤消作废", "") = False Then
                GoTo Zf_Err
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
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
        End Try
Zf_Err:
        CNmain.Rollback()
        If Not IsNothing(Reader) Then
            Reader.Close()
        End If
        Me.Cursor = Cursors.Default
        Return False
    End Function
    ''' <summary>
    ''' 防止负库存
    ''' </summary>
    ''' <param name="djbh"></param>
    ''' <param name="Work_Type">操作类型,对已撤消的单据进行撤消作废时才会用到为 “撤消作废”</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Check_kc(ByVal djbh As String, ByVal Work_Type As String) As Boolean
        Dim Reader As OleDb.OleDbDataReader = Nothing
        Dim ck As String = ""
        Dim i As Integer = 0

        Try
            Me.SqlStr = New System.Text.StringBuilder
            Me.SqlStr.Append("select 商品编号,颜色,尺码,仓库,报损数量,作废  from [报损单] ")
            Me.SqlStr.Append(" where [单据编号]='").Append(Replace(djbh, "'", "''")).Append("'")

            CNmain.RunSql(Me.SqlStr.ToString, Reader)
            If Reader.HasRows = False Then
                MsgBox("单据不存在！")
                Return False
            End If

            ' Arrays start at one slot and grow with ReDim Preserve as each line is read.
            ReDim Check_Kcsl_SPBH(0)
            ReDim Check_Kcsl_Ys(0)
            ReDim Check_Kcsl_Cm(0)
            ReDim Check_Kcsl_SL(0)
            Dim ii As Integer = 0
            i = 0
            While Reader.Read
                ck = Reader("仓库")
                ReDim Preserve Check_Kcsl_SPBH(i)
                ReDim Preserve Check_Kcsl_Ys(i)
                ReDim Preserve Check_Kcsl_Cm(i)
                ReDim Preserve Check_Kcsl_SL(i)

                Check_Kcsl_SPBH(i) = Reader("商品编号")
                Check_Kcsl_Ys(i) = Reader("颜色")
                Check_Kcsl_Cm(i) = Reader("尺码")
                Check_Kcsl_SL(i) = Reader("报损数量")
                Check_Kcsl_SL(i) = Check_Kcsl_SL(i) * -1
                i += 1
            End While
            If Work_Type = "作废" Then
                ''若是作废,则再减    已做
                For ii = 0 To i - 1
                    Check_Kcsl_SL(ii) = Check_Kcsl_SL(ii) * -1
                Next
            End If
            ''检测是否有负库存
            Dim SP As New Class_SP
            If SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, ck) = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("单据检测负库存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(Reader) Then
                Reader.Close()
            End If
        End Try
    End Function

    Private Sub BtnLook_Click(sender As System.Object, e As System.EventArgs) Handles BtnLook.Click
        ContextMenuStrip_Look.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 查看本单的操作记录ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看本单的操作记录ToolStripMenuItem.Click
        ' The history is looked up as pending while the form is editable, and as formal otherwise.
        Call Look_Dj_Operation_History(IIf(Me.BtnSave.Enabled = True And Me.BtnSave.Visible = True, YwDj_Type.Bs_ydd, YwDj_Type.Bs_zsd), Me.Txtdjbh.Text)
    End Sub

    Private Sub BtnHelp_Click(sender As System.Object, e As System.EventArgs) Handles BtnHelp.Click
        Call MyProg.Mdl_公共子程序.Show_Help("仓库管理")
    End Sub
    Private Sub btnTool_Click(sender As System.Object, e As System.EventArgs) Handles btnTool.Click
        ContextMenuStrip_tool.Show(MousePosition.X, MousePosition.Y)
    End Sub


    ''' <summary>
    ''' Compares every pair of rows. Later rows with the same code, colour and size are added into
    ''' the earlier one (quantity and amount) and marked "已合并", and marked rows are then removed
    ''' bottom-up. Totals need no change because the sums stay the same. For example, A(2), B(1),
    ''' A(3) becomes A(5), B(1), with one merge reported.
    ''' </summary>
    Private Sub 相同商品进行合并ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 相同商品进行合并ToolStripMenuItem.Click
        If MessageBox.Show("您确认要对相同的商品合并为一行吗？", "合并", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim Hb_RowCount As Integer = 0
        For i As Integer = 0 To DGV.Rows.Count - 2
            For iy As Integer = i + 1 To DGV.Rows.Count - 1
                ' The check on row i's own code keeps an already merged row from absorbing others
                ' when the outer loop reaches it.
                If DGV.Rows(i).Cells("商品编号").Value = DGV.Rows(iy).Cells("商品编号").Value And DGV.Rows(i).Cells("颜色").Value = DGV.Rows(iy).Cells("颜色").Value And DGV.Rows(i).Cells("尺码").Value = DGV.Rows(iy).Cells("尺码").Value AndAlso
                    DGV.Rows(i).Cells("商品编号").Value.ToString <> "已合并" Then
                    ''相同商品进行合并
                    ''数量，成本，金额相加，删除记录
                    ''合并到前一条，把后一条标记为已删除，表格扫描时就删除这条记录
                    DGV.Rows(i).Cells("报损数量").Value += DGV.Rows(iy).Cells("报损数量").Value
                    DGV.Rows(i).Cells("报损金额").Value += DGV.Rows(iy).Cells("报损金额").Value
                    DGV.Rows(iy).Cells("商品编号").Value = "已合并"
                    Hb_RowCount += 1
                End If
            Next
        Next
        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value = "已合并" Then
                DGV.Rows.RemoveAt(i)
            End If
        Next
        ' Row numbers and the temp records are rebuilt only when something merged.
        If Hb_RowCount > 0 Then
            ''重新对单号
            Call Class_Dgv.OC_Dgv_XH_rewrite()
            Call MyTempSave.Mdl_临时文件.Re_Creat_ALL(TempSave_Djbh_Rq, "", Me.cmbck.Text, YwDj_Type.Bs_zsd, False, Me.DGV)
        End If
        MessageBox.Show("合并操作完成，共将 " & Hb_RowCount & " 行记录进行了合并", "相同合并", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves four menu items; the clicked item's name picks the action string passed
    ''' to DGV_Mouse_Right.
    ''' </summary>
    Private Sub 复制商品编号ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click,
         复制商品名称ToolStripMenuItem.Click, 查看商品ToolStripMenuItem.Click
        Dim KindName As String = ""
        Select Case CType(sender, ToolStripMenuItem).Name
            Case 查看商品ToolStripMenuItem.Name
                KindName = "查看商品"
            Case 复制商品编号ToolStripMenuItem.Name
                KindName = "复制商品编号"
            Case 复制商品名称ToolStripMenuItem.Name
                KindName = "复制商品名称"
            Case 复制条形码ToolStripMenuItem.Name
                KindName = "复制条形码"

        End Select
        MyProg.Mdl_公共子程序.DGV_Mouse_Right(DGV, KindName)
    End Sub

    Private Sub 查看上一张单据ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看上一张单据ToolStripMenuItem.Click
        ' Moves relative to the number shown, always searching the formal type.
        Look_dj_UpORDown(YwDj_Type.Bs_zsd, Me.Txtdjbh.Text, "up")
    End Sub

    Private Sub 查看下一张单据ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看下一张单据ToolStripMenuItem.Click
        Look_dj_UpORDown(YwDj_Type.Bs_zsd, Me.Txtdjbh.Text, "down")
    End Sub
    Private Sub btnFind_dj_Click(sender As System.Object, e As System.EventArgs) Handles btnFind_dj.Click
        Dim frmfind As New frmkcbs_Find
        If frmfind Is Nothing OrElse frmfind.IsDisposed = True Then
            Return
        End If
        ' Opened modeless, so the write-off form stays usable while searching.
        frmfind.Show()
    End Sub

    Private Sub TxtSpbh_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtSpbh.KeyDown
        Dim Add_Row_Field() As _Ret_Input_Val

        '回车
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If
        If TxtSpbh.Text = "" Then
            Exit Sub
        End If

        ' Enter in the code box runs a "like" lookup in the chosen warehouse; each returned item
        ' goes through Add_row with the duplicate dialog. The box is cleared and refocused either
        ' way.
        Add_Row_Field = Spbh_TxtKeyDown(YwDj_Type.Bs_zsd, "", "表格", "多选", "减少", "like", TxtSpbh.Text, cmbck.Text, False, False, True, True, False)
        If Not IsNothing(Add_Row_Field) Then
            For i As Integer = 0 To Add_Row_Field.GetUpperBound(0)
                Call Add_row(Add_Row_Field(i), False)
            Next
        End If
        '------------------------------------------------------------------
        Me.TxtSpbh.Text = ""
        Me.TxtSpbh.Focus()
    End Sub

    Private Sub BtnSelect_spbh_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect_spbh.Click

        Dim Add_Row_Field() As _Ret_Input_Val
        ' Same flow as the code box, but through the picker dialog; F3 also ends up here.
        Add_Row_Field = Spbh_BtnSelect(YwDj_Type.Bs_zsd, "", "表格", "多选", "减少", TxtSpbh.Text, cmbck.Text, False, False, True, True, False)
        If Not IsNothing(Add_Row_Field) Then
            For i As Integer = 0 To Add_Row_Field.GetUpperBound(0)
                Call Add_row(Add_Row_Field(i), False)
            Next
        End If
        Me.TxtSpbh.Text = ""
        Me.TxtSpbh.Focus()
    End Sub
End Class
