' Sets up and tears down the frmqt sales window. The constructor picks the touch-screen layout and
' checks the "零售登录" permission. Load fills header labels from the current store, clerk and machine
' globals. Clear_Val resets the entry area, rebuilding the item grid through Dgv_Init and
' refilling the combos. FormClosing runs a chain of permission and confirmation dialogs, then
' either closes this window, exits the program or shuts the computer down. Dgv_Init fills parallel
' column arrays that the header-click sort and the Get_ properties read later. Option Compare Text
' makes string comparisons case-insensitive, so a sort state of "ASC" matches "asc".
Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyQTLS.Mdl_QTLS
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyDevice.Mdl_硬件接口
Imports WindowsApplication1.OffLineSale.Mdl_断网销售
Imports WindowsApplication1.MyDJBH.Mdl_单据编号

Partial Public Class frmqt

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passing False skips the permission check, for callers that have already checked it. If the
    ''' check fails, Close is called and the constructor stops before any further setup.
    ''' </summary>
    Public Sub New(Optional ByVal Check_Qx_Flag As Boolean = True)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' The same touch-screen check drives both the checkbox and the layout. Panel2 of
        ' SplitContainer_Sp is shown only in touch-screen mode.
        chkTouchScreen.Checked = Check_Is_TouchScreen_LS_Windows()
        If Check_Is_TouchScreen_LS_Windows() Then
            SplitContainer_Sp.Panel2Collapsed = False
        Else
            SplitContainer_Sp.Panel2Collapsed = True
        End If

        ' Both strings are emptied so each new window starts without any uploaded-document or
        ' suspended-sale text.
        Str_Up_Dj_Info = ""
        Str_Jygq_Num = ""
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Check_Qx_Flag Then
            If Not OC_Check_Ygqx("零售登录", True, "") Then
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pd_close runs first, so the serial port is released even when a later dialog cancels the
    ''' close.
    ''' </summary>
    Private Sub frmqt_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '关闭打开的串口
        Pd_close()

        ' When Close_Window_Prompt_Flag is False, every prompt below is skipped. The window exits
        ' and is logged at once.
        If (Not Close_Window_Prompt_Flag) Then
            Soft_Exit()
            Sysrec_Add(Now, OC_Curr_Gh, "前台零售-关闭零售")
            Exit Sub
        End If


        ' Without the exit permission, a frmenter dialog keyed to the same permission name must
        ' return OK. Any other result cancels the close.
        If Not OC_Check_Ygqx("零售_退出零售窗口", False, "") Then
            Dim FP As New frmenter("零售_退出零售窗口")
            If FP.ShowDialog <> Windows.Forms.DialogResult.OK Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        '表格中的是否要保存

        If DGV.Rows.Count > 0 Then
            ' Grid rows still present mean an unfinished sale. Answering No keeps the window open.
            If MessageBox.Show("表格中已有商品录入，您确认要退出吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' The suspended-sale warning appears only when JYGQ_TotalNum is above zero and the setting
        ' equals exactly 1. With 3 suspended sales and the setting at 0, the close goes ahead
        ' silently.
        If JYGQ_TotalNum > 0 And LOC_Int_QTLS_jygq_exit_prompt = 1 Then
            If MessageBox.Show("有 " & JYGQ_TotalNum & " 笔挂起的记录，您确认要退出吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' The dialog's result picks the exit path. Cancel keeps the form open. OK closes only this
        ' window. Abort leaves the program after the shift report. No shuts down the computer.
        Dim Frmct As New Frmqt_close(Check_Is_LS_Windows() Or Check_Is_TouchScreen_LS_Windows())
        Select Case Frmct.ShowDialog()
            Case Windows.Forms.DialogResult.Cancel
                '取消
                e.Cancel = True
            Case Windows.Forms.DialogResult.OK
                '关闭零售
                '关闭副屏
                If Not IsNothing(Screen2.MdlScreen2.Fscreen2) Then
                    ' The second-screen form is closed only if it exists, which avoids a call on
                    ' Nothing.
                    Screen2.MdlScreen2.Fscreen2.Close()
                End If
                '关闭触屏模窗口"frmqt_TouchScreen_findSp"
                Dim Obj_frmTouchScreen_findSp = Check_WinForm_Open("frmqt_TouchScreen_findSp")
                If Not IsNothing(Obj_frmTouchScreen_findSp) Then
                    ' An open frmqt_TouchScreen_findSp window would otherwise outlive the sales
                    ' window, so it is closed here.
                    DirectCast(Obj_frmTouchScreen_findSp, frmqt_TouchScreen_findSp).Close()
                End If

                Soft_Exit()
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-关闭零售")
            Case Windows.Forms.DialogResult.Abort
                ' The clerk sees the shift totals and signs off first; closing the report without it keeps retail open.
                Dim Jbbb_Frm As New frmreport_jbbb(False)
                ' The report is configured before ShowDialog, so this call must stay ahead of it.
                Jbbb_Frm.Set_ExitLS_DZ()
                If Jbbb_Frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then e.Cancel = True : Exit Sub
                ' If Exit_Soft_Proc returns False, the close is cancelled even after the shift
                ' report was accepted.
                If Not Exit_Soft_Proc() Then
                    e.Cancel = True
                    Exit Sub
                End If
                Soft_Exit()
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-退出系统")
                ' Both connections are closed before End. End stops the process at once, and no
                ' later cleanup runs.
                CNmain.Close()
                CNsys.Close()
                End
            Case Windows.Forms.DialogResult.No
                ' Shutdown goes through the same Exit_Soft_Proc gate as leaving the program, but
                ' skips the shift report.
                If Not Exit_Soft_Proc() Then
                    e.Cancel = True
                    Exit Sub
                End If
                Soft_Exit()
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-关机")
                CNmain.Close()
                CNsys.Close()
                ' Computer_Close runs last, after the log entry is written and both connections
                ' are closed.
                Computer_Close()
        End Select
    End Sub

    ''' <summary>
    ''' Each optional panel is shown only when its setting equals 1. Any other value hides it.
    ''' </summary>
    Private Sub frmqt_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        read_gsxx()
        lbjqbh.Text = OC_Curr_jqbh
        ' IIf returns Object, so the result is converted back to Boolean on assignment. The
        ' comparison alone gives the same value.
        PanCk.Visible = IIf(LOC_Int_QTLS_chck = 1, True, False)
        PanYwy.Visible = IIf(LOA_Int_QTLS_useywy = 1, True, False)
        PanBz.Visible = IIf(LOA_Int_Disp_DJBZ = 1, True, False)

        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh

        PanHeader3.Visible = IIf(LOA_Int_Disp_GGXX = 1, True, False)
        lbggxx.Text = LOA_Str_GGXX
        ' Called after txtStoreName is filled, using the current store name and True.
        Get_StoreName_All_Gh(OC_Curr_StoreName, True)
    End Sub

    ''' <summary>
    ''' Resets the sale area for a new document. When Clear_Default_Val_Flag is True, the return
    ''' option's permission and the print checkbox are also reset from settings.
    ''' </summary>
    Private Sub Clear_Val(ByVal Clear_Default_Val_Flag As Boolean)
        '清空商品表格
        Dgv_Init()
        Fill_Ywdjbz(cmbdjbz)
        cmbdjbz.Text = ""

        ' The default discount is shown using the OC_format_ZK_Xsd format string.
        txtjyzk.Text = LOC_Sng_mrlszk.ToString(OC_format_ZK_Xsd)
        Fill_Yggh_Only_StoreName(cmbywy, OC_Curr_StoreName)
        cmbywy.Text = ""
        ' A new document number of type YwDj_Type.Lsd is requested for each cleared sale.
        txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Lsd, False, True)
        txtgh.Text = OC_Curr_Gh
        txtStoreName.Text = OC_Curr_StoreName
        lbjqbh.Text = OC_Curr_jqbh
        Fill_Ck(cmbck, YwDj_Type.Lsd, False, True, True)

        '默认是，可以用来做为程序的缺省值
        If Clear_Default_Val_Flag Then
            ' The return option's permission is re-evaluated only on a full reset. A partial reset
            ' keeps its previous Enabled state.
            optth.Enabled = OC_Check_Ygqx("零售退货", False, "")
            ' Any nonzero print setting ticks chkprn. Only 0 clears it.
            If LOC_Int_prn_lsdj <> 0 Then
                chkprn.Checked = True
            Else
                chkprn.Checked = False
            End If
        End If

        '退货默认为零售 单
        If LOC_Int_QTLS_TH_LSD = 1 Then
            ' This runs after the permission check, so setting 1 disables returns even for users
            ' who hold the permission.
            optth.Enabled = False
        End If

        lbhykh.Text = ""
        lbhy_info.Text = ""
        txtbhtm.Text = ""
        lbjqbh.Text = OC_Curr_jqbh
        ' Going through the TH_Flag property also recolors Panywlx through Set_Text.
        If LOA_Int_QTLS_thtoxs = 1 Then
            optxs.Checked = True
            TH_Flag = False
        End If

        ' JE_Row_Chg runs before Pd_Disp, so the display receives txthjje.Text as left by this
        ' call.
        JE_Row_Chg(4, Nothing, 0, 0)

        ' The stock label needs both the permission and the setting equal to 1. Either one alone
        ' hides it.
        If OC_Check_Ygqx("查看商品库存", False, "") And LOC_Int_QTLS_Disp_Kcsl = 1 Then
            lbkcsl.Visible = True
        Else
            lbkcsl.Visible = False
        End If

        Set_Color_Style(False)
        Pd_Disp("总计", "", 0, txthjje.Text, 0)
    End Sub

    ''' <summary>
    ''' Any exception while showing the product picture is swallowed. Finally still returns focus to
    ''' txtbhtm, so entry can continue after a click.
    ''' </summary>
    Private Sub DGV_Click(sender As System.Object, e As System.EventArgs) Handles DGV.Click
        Try
            If DGV.CurrentRow Is Nothing Then
                Exit Sub
            End If
            Disppic(DGV.CurrentRow.Cells("商品编号").Value)
        Catch ex As Exception

        Finally
            Me.txtbhtm.Focus()
        End Try


    End Sub
    ''' <summary>
    ''' The setter always calls Set_Text, so every assignment, even of the same value, refreshes the
    ''' panel color. The value lives in _Th_Flag.
    ''' </summary>
    Public Property TH_Flag As Boolean
        Set(ByVal value As Boolean)
            _Th_Flag = value
            Set_Text()
        End Set
        Get
            Return _Th_Flag
        End Get
    End Property
    ''' <summary>
    ''' In sale mode the panel is black when LOC_Int_QtLS_Color_Black is 1, otherwise light gray.
    ''' Return mode is always pink, whatever that setting is.
    ''' </summary>
    Private Sub Set_Text()
        If Not TH_Flag Then '消售
            If LOC_Int_QtLS_Color_Black = 1 Then
                Panywlx.BackColor = Color.Black
            Else
                Panywlx.BackColor = Color.LightGray
            End If

        Else '退货
            Panywlx.BackColor = Color.Pink
        End If
    End Sub

    ''' <summary>
    ''' Builds 41 column definitions, indices 0 to 40. Indices 0–20 (序号 through 其它属性) are displayed
    ''' and 21–40 are hidden. The DataTable, DGV and the sort handler all rely on array index
    ''' matching grid column index.
    ''' </summary>
    Private Sub Dgv_Init()

        Dim i, j As Integer
        Dim Col_Name As String
        Try

            ' The grid is hidden while it is rebuilt. Finally shows it again even if a step
            ' throws, and the exception itself is swallowed.
            DGV.Visible = False
            i = 0
            DGVCOL_name(i) = "序号"
            DGVCOL_Type(i) = GetType(Integer)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "商品编号"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "商品名称"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "颜色"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "尺码"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "单位"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "数量"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "单价"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "折扣"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "金额"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "条形码"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "活动名称"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""
            i = i + 1
            DGVCOL_name(i) = "活动类型"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "当前仓库库存"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "款式编码"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "类别"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "货架号"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "季节"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "产地"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "品牌"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "其它属性"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = True
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "总库存数"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "库存下限"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "吊牌价"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "零售价"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "零售折扣"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "最低零售折扣"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "会员价"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "批发价"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "进货价"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "最后进货价"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "成本单价"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "返点商品"
            DGVCOL_Type(i) = GetType(Boolean)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "返点率"
            DGVCOL_Type(i) = GetType(Decimal)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "积分商品"
            DGVCOL_Type(i) = GetType(Boolean)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "特价商品"
            DGVCOL_Type(i) = GetType(Boolean)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "建档时间"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "最后变更时间"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""
            i = i + 1
            DGVCOL_name(i) = "最后进货时间"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""
            i = i + 1
            DGVCOL_name(i) = "商品简介"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            i = i + 1
            DGVCOL_name(i) = "图片路径"
            DGVCOL_Type(i) = GetType(String)
            DGVCOL_DispFlag(i) = False
            DGVCOL_Sort(i) = ""

            ' The arrays are trimmed to i + 1 elements (41 here). This makes GetUpperBound(0)
            ' equal the last defined column.
            ReDim Preserve DGVCOL_name(i)
            ReDim Preserve DGVCOL_Type(i)
            ReDim Preserve DGVCOL_DispFlag(i)


            Dt = New DataTable
            ' DataTable columns are added in array order, which fixes each column's position in
            ' the grid.
            For j = 0 To DGVCOL_name.GetUpperBound(0)
                Dt.Columns.Add(DGVCOL_name(j), DGVCOL_Type(j))
            Next
            ' Class_Dgv receives the grid, table, table name and column arrays before OC_Dt_To_Dgv
            ' binds them. All of these assignments must stay ahead of that call.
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
            DGV.ReadOnly = False
            ' Turning off the grid's own sorting leaves header clicks to
            ' DGV_ColumnHeaderMouseClick, which keeps the per-column sort state.
            For j = 0 To DGV.Columns.Count - 1
                DGV.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Every column is made read-only individually, even though the grid itself is left
            ' editable.
            For j = 0 To DGV.Columns.Count - 1
                Col_Name = DGV.Columns(j).Name
                DGV.Columns(j).ReadOnly = True
            Next
            ' Runs after binding so the named columns already exist in DGV.
            Check_Qx()

        Catch ex As Exception

        Finally
            DGV.Visible = True
        End Try
    End Sub
    ''' <summary>
    ''' Each click alternates a column's order. The first click on 单价 sorts ascending and stores
    ''' "desc"; the second sorts descending and stores "asc". e.ColumnIndex is used directly as an
    ''' index into DGVCOL_Sort.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Dim Dvi As DataView = Dt.DefaultView
        Dim Sort As String

        If DGVCOL_Sort(e.ColumnIndex) = "" Or DGVCOL_Sort(e.ColumnIndex) = "asc" Then '原先为空，或为升序
            Sort = "asc"
            DGVCOL_Sort(e.ColumnIndex) = "desc"
        Else
            Sort = "desc"
            DGVCOL_Sort(e.ColumnIndex) = "asc"
        End If

        Dvi.Sort = DGV.Columns(e.ColumnIndex).Name & " " & Sort
        ' ToTable returns a new sorted table. Dt is replaced and rebound so later code works on
        ' rows in the displayed order.
        Dt = Dvi.ToTable()
        DGV.DataSource = Dt
        ' Called after rebinding, since the row order has just changed.
        Class_Dgv.OC_Dgv_XH_rewrite()

    End Sub
    ''' <summary>
    ''' Returns the array itself, not a copy, so changes made by a caller affect this form's column
    ''' definitions.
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
    ''' Passes the cost-price column names and the stock column names to Set_DGV_YgQx. These names
    ''' must match those defined in Dgv_Init exactly.
    ''' </summary>
    Private Sub Check_Qx()

        Dim Cols() As String = {"进货价", "最后进货价", "成本单价"}
        Dim Kcsl_Cols() As String = {"当前仓库库存", "总库存数"}
        Set_DGV_YgQx(DGV, Cols, Kcsl_Cols)
    End Sub


End Class
