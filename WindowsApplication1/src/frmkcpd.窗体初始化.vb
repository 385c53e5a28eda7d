' Sets up the form that records a stock count: the constructor checks the viewing permission, and
' Load calls Clear_val, which rebuilds the 43-column grid through Dgv_init and resets the header
' fields. Set_Window_Work_State then locks the form or keeps it editable, depending on the work
' state and the user's permissions. Dgv_init fills the parallel DGVCOL arrays, builds Dt from them
' and hands both to Class_Dgv. It then leaves only 盘点数量 and 备注 editable, and only while BtnSave is
' enabled and visible. When an item already in the grid is entered again, check_samp_sp asks
' whether to add to or replace its counted quantity, and Add_SL or Replae_SL pass the old quantity
' and amount to JE_Row_Chg.
Option Compare Text
Option Strict Off
Option Explicit On

Imports WindowsApplication1.Mdl_全局变量

Partial Public Class frmkcpd
    Inherits System.Windows.Forms.Form

#Region "窗体_变量定义"
    Private YwDjTable As New Class_Ywdj_Table()
    Private TempSave_Djbh_Rq As String = ""
    Private Sou_djbh As String = ""
    Private Sou_Dj_Type As String = ""
    ''' <summary>
    ''' The DGVCOL arrays are parallel: index i in each describes grid column i. They start with 101
    ''' slots, and Dgv_init trims them to the exact column count.
    ''' </summary>
    Private DGVCOL_name(100) As String
    Private DGVCOL_Type(100) As System.Type
    Private DGVCOL_DispFlag(100) As Boolean
    Private DGVCOL_Sort(100) As String
    Private PD_MODE As String = "盘点"
    Private Class_Dgv As New Class_SQLRD_DT_DGV()
    Private SP As New Class_SP()
    Private SqlStr As New System.Text.StringBuilder()
    Private Dt As New DataTable()
    Private CONST_Pd_State_Color_true As Color = Color.Coral
    Private CONST_Pd_State_Color_False As Color = Color.White
    Private Item_Type As String = "商品"
#End Region

#Region "窗体_设计"
    ''' <summary>
    ''' Passing False skips the 库存盘点_查看单据 permission check. When the check fails, Close is called
    ''' straight after the controls are built.
    ''' </summary>
    Public Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)
        InitializeComponent()
        MyProg.Mdl_公共子程序.SetIcon(Me)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存盘点_查看单据", True, "") Then
                Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the array reference itself, not a copy. Dgv_init reads this only after the ReDim
    ''' Preserve, so Class_Dgv receives the trimmed array.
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
    ''' Runs Clear_val without a prompt, so the grid and header are built before any work state is
    ''' applied.
    ''' </summary>
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clear_val(False)
    End Sub

    ''' <summary>
    ''' The setter calls Set_Text on every assignment, so the title label and caption follow the
    ''' flag even when the value is unchanged.
    ''' </summary>
    Public Property ZF_Flag() As Boolean
        Get
            Return _Zf_Flag
        End Get
        Set(ByVal value As Boolean)
            _Zf_Flag = value
            Set_Text()
        End Set
    End Property

    ''' <summary>
    ''' When the flag is set, the label turns LightCoral and gets the 【已作废】 suffix; otherwise it is
    ''' black with the plain title. The form caption copies the label text in both cases.
    ''' </summary>
    Private Sub Set_Text()
        If Not ZF_Flag Then
            LBmain.ForeColor = Color.Black
        Else
            LBmain.ForeColor = Color.LightCoral
        End If
        If Not ZF_Flag Then
            LBmain.Text = "库存盘点"
        Else
            LBmain.Text = "库存盘点【已作废】"
        End If
        Text = LBmain.Text
    End Sub

    ''' <summary>
    ''' Hides or disables every editing control and makes the whole grid read-only. Btncls and
    ''' Btndelrow are hidden here, so their F4 and F7 shortcuts in frmkcpd_KeyDown do nothing
    ''' afterwards.
    ''' </summary>
    Private Sub Lock_All()
        BtnSave.Visible = False
        BtnLook.Visible = False
        Btncls.Visible = False
        Btndelrow.Visible = False
        btnTool.Visible = False
        PanInput_sp.Visible = False
        cmbck.Enabled = False
        DTPrq.Enabled = False
        cmbdjbz.Enabled = False
        DGV.ReadOnly = True
        调整数量ToolStripMenuItem.Visible = False
    End Sub

    ''' <summary>
    ''' The date picker is disabled in every state when the 录入单据时制单日期允许更改 permission is missing. An
    ''' unknown state string changes nothing else and returns True.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then
            DTPrq.Enabled = False
        End If
        Select Case _Work_State_str
            Case "查看"
                Lock_All()
            Case "新增"
                ' Uses And, not AndAlso, so both permissions are always queried. The form is
                ' closed and False returned only when the user holds neither of them.
                If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存盘点_存为待审核单", False, "") And Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存盘点_存为正式单", False, "") Then
                    MsgBox("权限不够:您没有【保存为待审核单、正式单】的权限！", MsgBoxStyle.OkOnly)
                    Close()
                    Return False
                End If
            Case "更改待审核单"
                ' A pending document stays editable only with the change permission; without it
                ' the form becomes view-only, the same as 查看.
                If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("库存盘点_待审核单_更改", False, "") Then
                    Lock_All()
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Even with Prompt_Flag set, the user is asked only when the grid has a data source and at
    ''' least one row. Answering No leaves everything untouched.
    ''' </summary>
    Private Sub Clear_val(Optional ByVal Prompt_Flag As Boolean = False)
        If Prompt_Flag Then
            If Not IsNothing(DGV.DataSource) Then
                If DGV.Rows.Count > 0 Then
                    If MessageBox.Show("您确认要将当前窗口录入的内容清空吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The grid is rebuilt first so that the JE_Row_Chg call below runs against the new, empty
        ' table.
        Dgv_init()
        Sou_djbh = ""
        Sou_Dj_Type = ""
        ' Takes a fresh document number of type Pd_zsd, which discards any number already shown.
        Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(Mdl_全局变量.YwDj_Type.Pd_zsd, False, True)
        Mdl_填充.Fill_Ywdjbz(cmbdjbz)
        Mdl_填充.Fill_Ck(cmbck, Mdl_全局变量.YwDj_Type.Pd_zsd, False, True, True)
        DTPrq.Value = Now
        cmbdjbz.Text = ""
        ' Called with mode 4, no row and zero old quantity and amount, after every row has gone.
        JE_Row_Chg(4, Nothing, 0D, 0D)
        txtStoreName.Text = Mdl_全局变量.OC_Curr_StoreName
        txtgh.Text = Mdl_全局变量.OC_Curr_Gh
        txtjqbh.Text = Mdl_全局变量.OC_Curr_jqbh
        cmbck.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every clear. Each call refills the same 43 entries at indices 0 to 42, so after the
    ''' first trim the list must not grow, or the writes would overrun the arrays.
    ''' </summary>
    Private Sub Dgv_init()
        Dim n As Integer = 0
        DGVCOL_name(n) = "序号"
        DGVCOL_Type(n) = GetType(Integer)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "商品编号"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "条形码"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "商品名称"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "颜色"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "尺码"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "单位"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "成本单价"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "盘点数量"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "盘点金额"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "盘点前数量"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "盘点前金额"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "盈亏数量"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "盈亏金额"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "备注"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "已盘点"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "款式编码"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "类别"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "货架号"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "季节"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "产地"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "品牌"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "其它属性"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "当前仓库库存"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = True
        DGVCOL_Sort(n) = ""
        n += 1
        ' Indices 0 to 23 are shown; from this column to the end (19 columns) DispFlag is False,
        ' so they stay hidden.
        DGVCOL_name(n) = "总库存数"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "库存下限"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "吊牌价"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "零售价"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "零售折扣"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "最低零售折扣"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "会员价"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "批发价"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "进货价"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "最后进货价"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "返点商品"
        DGVCOL_Type(n) = GetType(Boolean)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "返点率"
        DGVCOL_Type(n) = GetType(Decimal)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "积分商品"
        DGVCOL_Type(n) = GetType(Boolean)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "特价商品"
        DGVCOL_Type(n) = GetType(Boolean)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "建档时间"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "最后变更时间"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "最后进货时间"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "商品简介"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        n += 1
        DGVCOL_name(n) = "图片路径"
        DGVCOL_Type(n) = GetType(String)
        DGVCOL_DispFlag(n) = False
        DGVCOL_Sort(n) = ""
        ' Trims the arrays so that GetUpperBound(0) is 42 and the DataTable gets exactly 43
        ' columns.
        ReDim Preserve DGVCOL_name(n)
        ReDim Preserve DGVCOL_Type(n)
        ReDim Preserve DGVCOL_DispFlag(n)

        ' A new table is created on each call, and Class_Dgv is pointed at it below before
        ' OC_Dt_To_Dgv binds it.
        Dt = New DataTable()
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
        ' The name combines the form and grid names, for example frmkcpd.DGV.
        Class_Dgv.T_table_Name = Me.Name & "." & DGV.Name
        Class_Dgv.T_DGVCOL_name = Get_DGVCOL_Name
        Class_Dgv.T_DGVCOL_DispFlag = Get_DGVCOL_DispFlag
        Class_Dgv.OC_Dt_To_Dgv()

        DGV.ReadOnly = False
        ' Sorting is turned off on every column, so row order only changes when rows are added or
        ' removed.
        For i As Integer = 0 To DGV.Columns.Count - 1
            DGV.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Editability depends on BtnSave at the moment this runs. Lock_All later hides BtnSave and
        ' also sets DGV.ReadOnly itself.
        If BtnSave.Enabled And BtnSave.Visible Then
            For i As Integer = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(i).Name
                    Case "盘点数量", "备注"
                        DGV.Columns(i).ReadOnly = False
                    Case Else
                        DGV.Columns(i).ReadOnly = True
                End Select
            Next
        Else
            DGV.ReadOnly = True
        End If
        ' The permission column rules and the editable-column back colour are applied after the
        ' read-only settings, because both depend on the columns that were just created.
        Check_Qx()
        YwDjTable.Dgv_Set_Allow_Edit_Col_BackColor(DGV)
    End Sub

    Private Sub Check_Qx()
        ' Passes two column lists to Set_DGV_YgQx: the amount and price columns, and 总库存数 on its
        ' own.
        MyProg.Mdl_公共子程序.Set_DGV_YgQx(DGV, New String() {"盘点金额", "盘点前金额", "盈亏金额", "进货价", "最后进货价", "成本单价"}, New String() {"总库存数"})
        ' Without 查看进货价, the three total-amount labels are hidden as well.
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") Then
            LBhjje.Visible = False
            LBpdqhjje.Visible = False
            Lbykhjje.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each shortcut works only while its control is visible, and for F1 and F5 also enabled, so a
    ''' locked form ignores them.
    ''' </summary>
    Private Sub frmkcpd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                If BtnSelect_spbh.Visible Then BtnSelect_spbh_Click(Me, Nothing)
            Case Keys.F1
                If TxtSpbh.Visible And TxtSpbh.Enabled Then TxtSpbh.Focus()
            Case Keys.F4
                If Btncls.Visible Then Clear_val(True)
            Case Keys.F7
                If Btndelrow.Visible Then Del_Row()
            Case Keys.F5
                If btnFind_dj.Visible And btnFind_dj.Enabled Then btnFind_dj_Click(Me, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' Scans from the last row upward and acts only on the first row whose 商品编号, 颜色 and 尺码 all
    ''' match, ignoring case. It returns 0 when nothing matches, -2 if the dialog is already
    ''' disposed, and 1, 2 or 4 for OK, Yes or Cancel. Any other dialog result also returns 0.
    ''' </summary>
    Private Function check_samp_sp(ByVal Add_Row_Field As Mdl_全局变量._Ret_Input_Val) As Integer
        Dim ret As Integer = 0
        For i As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If DGV.Rows(i).Cells("商品编号").Value.ToString().ToUpper() = Add_Row_Field.spbh.ToUpper() And DGV.Rows(i).Cells("颜色").Value.ToString().ToUpper() = Add_Row_Field.Ys.ToUpper() And DGV.Rows(i).Cells("尺码").Value.ToString().ToUpper() = Add_Row_Field.Cm.ToUpper() Then
                ' The dialog gets the 1-based row number, the row's current 盘点数量, the item number
                ' and the new quantity.
                Dim frm As New frminput_samp_sp_proc(i + 1, CDec(DGV.Rows(i).Cells("盘点数量").Value), Add_Row_Field.spbh, Add_Row_Field.sl, True)
                frm.Hide_AddNew_Btn()
                If frm Is Nothing OrElse frm.IsDisposed Then Return -2
                Select Case frm.ShowDialog()
                    Case DialogResult.OK
                        ret = 1
                    Case DialogResult.Yes
                        ret = 2
                    Case DialogResult.Cancel
                        ret = 4
                End Select
                frm.Dispose()
                ' Example: the row holds 5 and 3 is entered. OK (1) gives 8 and Yes (2) gives 3;
                ' Cancel (4) or no match leaves 5 unchanged.
                Select Case ret
                    Case 1
                        Add_SL(i, Add_Row_Field.sl)
                    Case 2
                        Replae_SL(i, Add_Row_Field.sl)
                End Select
                Return ret
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' The old quantity and amount are read before the overwrite so JE_Row_Chg (mode 3) receives
    ''' the values from before the change.
    ''' </summary>
    Private Sub Replae_SL(ByVal r As Integer, ByVal New_SL As Decimal)
        Dim old_sl As Decimal = CDec(DGV.Rows(r).Cells("盘点数量").Value)
        Dim old_je As Decimal = CDec(DGV.Rows(r).Cells("盘点金额").Value)
        DGV.Rows(r).Cells("盘点数量").Value = New_SL
        JE_Row_Chg(3, DGV.Rows(r), old_sl, old_je)
    End Sub

    ''' <summary>
    ''' Like Replae_SL, except the entered quantity is added to the current cell value instead of
    ''' replacing it.
    ''' </summary>
    Private Sub Add_SL(ByVal r As Integer, ByVal Add_SL As Decimal)
        Dim old_sl As Decimal = CDec(DGV.Rows(r).Cells("盘点数量").Value)
        Dim old_je As Decimal = CDec(DGV.Rows(r).Cells("盘点金额").Value)
        DGV.Rows(r).Cells("盘点数量").Value = DGV.Rows(r).Cells("盘点数量").Value + Add_SL
        JE_Row_Chg(3, DGV.Rows(r), old_sl, old_je)
    End Sub
#End Region

End Class
