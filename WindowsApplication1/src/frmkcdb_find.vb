' Searches the records of the [调拨单] table, or of [调拨待审核单] when optdjtype_zsd is not checked, and
' shows them in DGV in one of three modes: one row per document (Find_sp_hz), one row per line
' item (Find_sp_mx), or one total per product (Find_sp_tj). Each search builds its SQL from the
' date range, warehouse, customer, store, 调拨方向 and 作废 check boxes and the optional product filter
' panel, runs it through CNmain.RunSql, and passes the reader, a new DataTable and DGV to
' CLass_Dgv to fill the grid. The buttons then act on the selected rows: view, delete, void, undo
' void, change the remark, or review. In "单选" mode the form instead returns the chosen document
' number through Select_djbh. Option Compare Text makes every "=" string test here ignore case.
Option Compare Text
Public Class frmkcdb_find
    ''' <summary>
    ''' One helper serves every search and every display mode. Each search rebinds its table,
    ''' reader, grid and total settings, and column-header clicks and row renumbering also go
    ''' through it.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Shared by the three query builders. Each one overwrites it from scratch, so it only ever
    ''' holds the SQL of the last search.
    ''' </summary>
    Dim SqlStr As String
    ''' <summary>
    ''' Replaced by a new DataTable at the start of every search before it is passed to CLass_Dgv.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Item_Type As String = "商品"
    ''' <summary>
    ''' Filled by Ret_djbh with exactly one element. A caller using "单选" mode reads element 0 after
    ''' the form returns DialogResult.OK.
    ''' </summary>
    Public Select_djbh() As String
    ''' <summary>
    ''' Parallel to Select_djbh: the date of the chosen row, which Check_JZ_Date checks before a
    ''' void, an undo of a void or a remark change.
    ''' </summary>
    Dim Select_rq() As Date
    Dim _Cur_Find_DJ_TYPE As String
    ''' <summary>
    ''' Set only by Set_Window_Work_State. The Cur_Find_DJ_TYPE setter reads it to hide the action
    ''' buttons when the value is "单选".
    ''' </summary>
    Dim Work_State_str As String = ""
#Region "设置窗体打开时的各项功能"
    ''' <summary>
    ''' Backing field for whether the product filter panel is shown. Change it through
    ''' Find_SP_Window_FLag_SetAndRet so the layout follows.
    ''' </summary>
    Private Find_SP_Window_FLag As Boolean = False

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        ' 设置窗体的图标
        SetIcon(Me)
        ' When the check returns False the constructor calls Close; otherwise it does nothing
        ' more.
        If OC_Check_Ygqx("调拨单_查看单据", True, "") = False Then
            Me.Close()
        Else

        End If
    End Sub

    Private Sub me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Assigns the current value back through the property so that the button text, the panel's
        ' visibility and Pan_find's height are applied once the form is on screen.
        Me.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub
    Private Sub btnfind_sp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfind_sp.Click
        ' Each click flips the panel between shown and hidden.
        Me.Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub
    ''' <summary>
    ''' The setter stores the flag and then redraws the layout. That is why every change goes
    ''' through this property rather than the field.
    ''' </summary>
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property
    Private Sub UC_find_windows_sp1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps the search area ending exactly at the product filter's bottom edge whenever the
        ' filter changes size while it is shown.
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
    ''' <summary>
    ''' Hidden: Pan_find shrinks to Pandj's height, so the filter panel's area disappears. Shown:
    ''' Pan_find grows to the filter panel's bottom edge (Top + Height).
    ''' </summary>
    Private Sub Find_SP_Windows_Disp()
        If Me.Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            UC_find_windows_sp1.Visible = False
            Me.Pan_find.Height = Me.Pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            UC_find_windows_sp1.Visible = True
            Me.Pan_find.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
        End If
    End Sub
    ''' <summary>
    ''' The setter chooses which buttons are visible and enabled for the document type, using
    ''' permission checks. The "单选" block comes last, so in selection mode it hides buttons even
    ''' where the type branch made them visible.
    ''' </summary>
    Public Property Cur_Find_DJ_TYPE() As String '表示当前查找的单据类型
        Get
            Return _Cur_Find_DJ_TYPE
        End Get
        Set(ByVal value As String)
            _Cur_Find_DJ_TYPE = value
            '设置单据类型为正式单
            If _Cur_Find_DJ_TYPE = YwDj_Type.Db_zsd Then
                Me.btndelydd.Visible = False
                Me.BtnDjsh.Visible = False

                Me.btndj_cxzf.Visible = True
                Me.btndj_zf.Visible = True
                Me.btndj_cxzf.Enabled = OC_Check_Ygqx("调拨单_正式单_作废", False, "")
                Me.btndj_zf.Enabled = OC_Check_Ygqx("调拨单_正式单_作废", False, "")
                Me.btnchgbz.Enabled = OC_Check_Ygqx("调拨单_正式单_修改备注", False, "")
            Else
                Me.btndelydd.Visible = True
                Me.BtnDjsh.Visible = True
                Me.BtnDjsh.Enabled = OC_Check_Ygqx("调拨单_存为正式单", False, "")
                Me.btndelydd.Enabled = OC_Check_Ygqx("调拨单_待审核单_删除", False, "")
                Me.btndj_cxzf.Visible = False
                Me.btndj_zf.Visible = False
                Me.btnchgbz.Enabled = OC_Check_Ygqx("调拨单_待审核单_更改", False, "")
            End If
            ' Because the setter checks Work_State_str, that field must be set before this
            ' property is assigned, or selection mode will not hide the buttons.
            If Me.Work_State_str = "单选" Then
                btnlook.Visible = False
                btndelydd.Visible = False
                btndj_cxzf.Visible = False
                btndj_zf.Visible = False
                btnchgbz.Visible = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Always returns True. Whatever state is passed, it ends by resetting the type to Db_zsd so
    ''' the button layout is recalculated for the new state.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Work_State_str = _Work_State_str
        ' Only "单选" (compared without regard to case) shows the select button and switches the
        ' grid to whole-row selection; any other value hides the select button.
        Select Case _Work_State_str
            Case "单选"
                BtnSelect_djbh.Visible = True
                DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Case Else
                BtnSelect_djbh.Visible = False
        End Select
        ' Assigned after Work_State_str so that the setter's "单选" branch sees the new state.
        Me.Cur_Find_DJ_TYPE = YwDj_Type.Db_zsd
        Return True
    End Function

#End Region


    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' VB names ignore case, so this is the Cur_Find_DJ_TYPE property and runs the same setter
        ' logic.
        cur_find_dj_type = YwDj_Type.Db_zsd
        DTPrq1.Value = Get_UpMonth_First_Date000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()
        ' The warehouse list is filled before Uc_kh1, because Uc_kh1.Fill_Val is given cmbck.
        Fill_Ck(Me.cmbck, YwDj_Type.Db_zsd, True, True, True)
        Uc_kh1.Fill_Val(False, Me.cmbck)
        Fill_Uc_Find_windows_Sp(Me.UC_find_windows_sp1)
        Me.UC_find_windows_sp1.Panyscm.Visible = True
        Fill_StoreName(Me.cmbStoreName, True, True, True)

    End Sub

    ''' <summary>
    ''' Handles both the select button and a double-click on the grid. When the select button is
    ''' visible (selection mode), it returns the current row and closes the dialog with OK;
    ''' otherwise it opens the document viewer.
    ''' </summary>
    Private Sub BtnSelect_djbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_djbh.Click, DGV.DoubleClick
        ' Blocked in product-total mode, whose rows have no 单据编号 column.
        If Check_Btn_Allow() = False Then Exit Sub
        If BtnSelect_djbh.Visible = True Then
            If Ret_djbh() = True Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Else
            ' Passes the grid as sender; btnlook_Click ignores both arguments.
            btnlook_Click(DGV, e)
        End If
    End Sub
    Private Sub DGV_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Enter only acts in selection mode. In other modes the key is left to the grid's default
        ' behaviour.
        If e.KeyCode = Keys.Enter Then
            If BtnSelect_djbh.Visible = True Then
                If Check_Btn_Allow() = False Then Exit Sub
                If Ret_djbh() = True Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets Select_djbh to a single empty element first, so a failed call never leaves an earlier
    ''' number behind. Returns True only when the current row has a date in 日期 and a non-empty 单据编号.
    ''' </summary>
    Private Function Ret_djbh() As Boolean
        '得到选择的单据编号
        ReDim Select_djbh(0)
        Select_djbh(0) = ""
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If
        ' A row whose 日期 is not a date is rejected without a message, and Select_rq is left as it
        ' was.
        If IsDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value) = False Then Return False

        ReDim Select_djbh(0)
        ' ToString is called on the cell value, so an empty number is caught by the "" test below.
        Select_djbh(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("单据编号").Value.ToString
        ReDim Select_rq(0)
        Select_rq(0) = CDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value)
        If Select_djbh(0) = "" Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If
        Return True
    End Function

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' Prints the grid as currently shown, with the layout key of the current display mode, and
        ' the two date pickers' text as header lines.
        Dim _Rpt As New frmprndgv(Me.DGV, Get_Tab_Dgv_Name, "调拨单", "起始时间:" & Me.DTPrq1.Text & vbCrLf & "终止时间:" & Me.DTPrq2.Text)
        If _Rpt Is Nothing OrElse _Rpt.IsDisposed = True Then Exit Sub
        _Rpt.ShowDialog()
        _Rpt.Dispose()
    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        ' "sql" makes the product condition come from the filter panel rather than from a
        ' caller-supplied string.
        Find_sp("sql")
    End Sub
    ''' <summary>
    ''' Entry point for every search, including calls from outside the form. Find_Type "sql" (any
    ''' case) takes the product condition from the filter panel. "outform_in_sqlstr" uses
    ''' Outform_in_Sqlstr as the condition. Any other value adds no product condition.
    ''' </summary>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        If Check_Start_Find_Condition() = False Then Exit Sub
        ' The display modes are radio buttons, so normally only one of the three branches runs.
        If Optdispmode_dj.Checked = True Then
            Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_mx.Checked = True Then
            Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_tj.Checked = True Then
            Find_sp_tj(Find_Type, Outform_in_Sqlstr)
        End If
    End Sub
    ''' <summary>
    ''' Rejects a search that could match nothing: neither 作废 state ticked, no warehouse text, or
    ''' neither direction ticked. Because of this, the builders below always add at most one
    ''' condition per check-box pair.
    ''' </summary>
    Private Function Check_Start_Find_Condition() As Boolean
        If (chkzt_YXDJ.Checked = False And chkzt_ZFDJ.Checked = False) Then
            MessageBox.Show("至少需要选择一个作废！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        If cmbck.Text = "" Then
            MessageBox.Show("请先选择一个仓库！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        If (chkdbfx_dc.Checked = False And chkdbfx_dr.Checked = False) Then
            MessageBox.Show("至少需要选择一个调出方向！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function
    '单引号转义，用于拼接SQL字符串值
    Private Function Sql_Str(ByVal Str As String) As String
        Return Replace(Str, "'", "''")
    End Function
    ''' <summary>
    ''' Line-item mode uses two query levels. The inner query joins the document rows to [新商品信息] and
    ''' applies every filter. The outer query wraps it as djmx, joins [客户信息] to add 客户, and sorts by
    ''' document number, then by row id.
    ''' </summary>
    Private Sub Find_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim _Sumcol_Text As String = "商品名称"
        Dim _Sumcol_hjcols() As String = New String() {"调拨数量", "调拨金额"}
        Dim Sqlheader As String = ""
        Dim SqlFind As String = ""
        Dim sqlreader As OleDb.OleDbDataReader = Nothing
        '设置鼠标的状态
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim TableName As String = ""
            If optdjtype_zsd.Checked = True Then
                TableName = "[调拨单]"
            Else
                TableName = "[调拨待审核单]"
            End If
            ' The inner query selects 客户编号 and id only so the outer query can join on the one and
            ' sort by the other.
            SqlStr = "select 单据编号,客户编号,调拨方向, 日期, 仓库, 作废"
            SqlStr = SqlStr & "," & TableName & ".[商品编号],[条形码],[商品名称],[颜色],[尺码],[类别],[单位]"
            SqlStr = SqlStr & "," & TableName & ".成本单价, 调拨数量, 成本金额 as 调拨金额,备注,工号,门店名称," & TableName & ".[id]"
            SqlStr = SqlStr & ",[货架号],[产地]"
            SqlStr = SqlStr & " from " & TableName
            SqlStr = SqlStr & " left join [新商品信息] on " & TableName & ".[商品编号]=[新商品信息].[商品编号] "
            ' BETWEEN includes both ends, so the range runs from DTPrq1's value to DTPrq2's value
            ' inclusive.
            SqlStr = SqlStr & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If Me.Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Sql_Str(Me.Txtdjbh.Text) & "%'"
            ' "所有仓库" means no warehouse condition. An empty warehouse never gets this far, because
            ' Check_Start_Find_Condition rejects it.
            If Me.cmbck.Text <> "所有仓库" Then SqlStr = SqlStr & " and [仓库]='" & Sql_Str(cmbck.Text) & "'"
            ' Line-item and product-total modes filter by customer code (GetBh); document mode
            ' filters by customer name (Getmc).
            If Me.Uc_kh1.GetBh <> "" Then SqlStr = SqlStr & " and [客户编号]='" & Sql_Str(Me.Uc_kh1.GetBh) & "'"
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then SqlStr = SqlStr & " and  门店名称 = '" & Sql_Str(Me.cmbStoreName.Text) & "'"
            ' Both ticked means no direction condition. Otherwise exactly one is ticked, since at
            ' least one is guaranteed.
            If chkdbfx_dc.Checked = True And chkdbfx_dr.Checked = True Then
            Else
                If chkdbfx_dc.Checked = True Then SqlStr = SqlStr & " and [调拨方向]='调出'"
                If chkdbfx_dr.Checked = True Then SqlStr = SqlStr & " and [调拨方向]='调入'"
            End If

            ' The same pattern applies to the 作废 state.
            If chkzt_YXDJ.Checked = True And chkzt_ZFDJ.Checked = True Then
            Else
                If chkzt_YXDJ.Checked = True Then SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.YXDJ & "'"
                If chkzt_ZFDJ.Checked = True Then SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.ZFDJ & "'"
            End If
            ' ToLower makes the Find_Type test ignore case.
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag = True Then SqlFind = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                Case "outform_in_sqlstr"
                    SqlFind = Outform_in_Sqlstr
            End Select
            ' The condition is wrapped in parentheses so any OR inside it stays inside this AND.
            ' In this mode it applies directly to the joined [新商品信息] columns; the other modes use
            ' an IN subquery.
            If SqlFind <> "" Then SqlStr = SqlStr & " and (" & SqlFind & ")"
            ' Colour and size are only applied while the filter panel is shown, whatever Find_Type
            ' is.
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr = SqlStr & " and 颜色 ='" & Sql_Str(UC_find_windows_sp1.Cmbys.Text) & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr = SqlStr & " and 尺码='" & Sql_Str(UC_find_windows_sp1.cmbcm.Text) & "'"
            Sqlheader = SqlStr
            '将上面的再详细一些
            SqlStr = "select 单据编号,客户,调拨方向, 日期, 仓库, 作废"
            SqlStr = SqlStr & ",[商品编号],[条形码],[商品名称],[颜色],[尺码],djmx.[类别],[单位]"
            SqlStr = SqlStr & ",成本单价, 调拨数量, 调拨金额,djmx.备注,工号,djmx.门店名称"
            SqlStr = SqlStr & ",[货架号],[产地]"
            SqlStr = SqlStr & " from (" & Sqlheader & ") djmx "
            SqlStr = SqlStr & " left join [客户信息] kh on djmx.[客户编号]=kh.[客户编号] "
            SqlStr = SqlStr & " order by djmx.[单据编号],djmx.[id] "
            ' The progress prompt is closed in Finally, so it also closes when the query fails.
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            '执行sql语句
            CNmain.RunSql(SqlStr.ToString, sqlreader)
            '表格数据加载处理
            Dt = New DataTable
            ' The grid is unbound before the new table is attached, so the old rows are not shown
            ' while the new ones load.
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = sqlreader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = _Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = _Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            ' The layout key depends on the display mode, so each mode keeps its own column
            ' settings.
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            '作废的背景色设置为灰色
            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")
            ' Runs after binding, because the cost columns only exist once the grid has been
            ' filled.
            Check_Qx()
        Catch ex As Exception
            MsgBox("查找调拨单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closes the reader whether the search succeeded or threw; it stays Nothing if RunSql
            ' never set it.
            If IsNothing(sqlreader) = False Then sqlreader.Close()
            '设置鼠标的状态
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' Product-total mode. The inner query groups the filtered rows by 商品编号, summing 调拨数量 and 成本金额
    ''' (as 调拨金额); the outer query joins [新商品信息] for the descriptive columns. Example: two matching
    ''' rows of one product with quantities 3 and 5 give a single row with 8.
    ''' </summary>
    Private Sub Find_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim _Sumcol_Text As String = "商品名称"
        Dim _Sumcol_hjcols() As String = New String() {"调拨数量", "调拨金额"}
        Dim SqlFind As String = ""
        Dim sqlreader As OleDb.OleDbDataReader = Nothing
        '设置鼠标的状态
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim TableName As String = ""
            If optdjtype_zsd.Checked = True Then
                TableName = "[调拨单]"
            Else
                TableName = "[调拨待审核单]"
            End If
            SqlStr = "select 商品编号,sum(调拨数量) as 调拨数量,sum(成本金额) as 调拨金额  from " & TableName
            SqlStr = SqlStr & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If Me.Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Sql_Str(Me.Txtdjbh.Text) & "%'"
            If Me.cmbck.Text <> "所有仓库" Then SqlStr = SqlStr & " and [仓库]='" & Sql_Str(cmbck.Text) & "'"
            If Me.Uc_kh1.GetBh <> "" Then SqlStr = SqlStr & " and [客户编号]='" & Sql_Str(Me.Uc_kh1.GetBh) & "'"
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then SqlStr = SqlStr & " and  门店名称 = '" & Sql_Str(Me.cmbStoreName.Text) & "'"

            If chkdbfx_dc.Checked = True And chkdbfx_dr.Checked = True Then
            Else
                If chkdbfx_dc.Checked = True Then SqlStr = SqlStr & " and [调拨方向]='调出'"
                If chkdbfx_dr.Checked = True Then SqlStr = SqlStr & " and [调拨方向]='调入'"
            End If

            If chkzt_YXDJ.Checked = True And chkzt_ZFDJ.Checked = True Then
            Else
                If chkzt_YXDJ.Checked = True Then SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.YXDJ & "'"
                If chkzt_ZFDJ.Checked = True Then SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.ZFDJ & "'"
            End If
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag = True Then SqlFind = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                Case "outform_in_sqlstr"
                    SqlFind = Outform_in_Sqlstr
            End Select
            ' The grouped inner query does not join [新商品信息], so the product condition is applied
            ' through an IN subquery on 商品编号.
            If SqlFind <> "" Then SqlStr = SqlStr & " and 商品编号 in ( select 商品编号 from 新商品信息 where " & SqlFind & ")"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr = SqlStr & " and 颜色 ='" & Sql_Str(UC_find_windows_sp1.Cmbys.Text) & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr = SqlStr & " and 尺码='" & Sql_Str(UC_find_windows_sp1.cmbcm.Text) & "'"
            ' GROUP BY follows every WHERE condition, so the totals only cover rows that pass all
            ' the filters.
            SqlStr = SqlStr & " group by 商品编号"
            Dim Sqlheader As String = ""
            Sqlheader = ""
            Sqlheader = "Select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,dj.调拨数量,dj.调拨金额 "
            Sqlheader = Sqlheader & " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号"
            Sqlheader = Sqlheader & " order by dj.商品编号 "
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            '执行sql语句
            CNmain.RunSql(Sqlheader, sqlreader)
            '表格数据加载处理
            Dt = New DataTable
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = sqlreader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = _Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = _Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' No column names are passed here, and there is no void colouring afterwards; the
            ' grouped result has no 作废 column.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()
        Catch ex As Exception
            MsgBox("查找调拨单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(sqlreader) = False Then sqlreader.Close()
            '设置鼠标的状态
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>
    ''' Passes the three cost-related column names to Set_DGV_YgQx. It runs after every grid rebuild
    ''' and after the column-settings dialog, so the settings cannot undo it.
    ''' </summary>
    Private Sub Check_Qx()
        Dim _hs_Cols() As String = New String() {"成本单价", "调拨金额", "合计金额"}
        Dim _Visual_Cols() As String = New String() {}
        Set_DGV_YgQx(Me.DGV, _hs_Cols, _Visual_Cols)
    End Sub
    ''' <summary>
    ''' Document mode. 商品编号, 颜色 and 尺码 can be filtered on the same table that holds the document
    ''' totals. DISTINCT over the document-level columns therefore collapses the several rows of one
    ''' document into one row, as long as those values match.
    ''' </summary>
    Private Sub Find_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim _Sumcol_Text As String = "作废"
        Dim _Sumcol_hjcols() As String = New String() {"合计数量", "合计金额"}
        Dim SqlFind As String = ""
        Dim sqlreader As OleDb.OleDbDataReader = Nothing
        '设置鼠标的状态
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim TableName As String = ""
            If optdjtype_zsd.Checked = True Then
                TableName = "[调拨单]"
            Else
                TableName = "[调拨待审核单]"
            End If
            SqlStr = "select distinct 单据编号,客户,调拨方向, 日期, 仓库, 作废"
            SqlStr = SqlStr & " ,合计数量,合计金额,单据备注,工号,zb.门店名称,机器编号"
            SqlStr = SqlStr & " from " & TableName & " as zb left join 客户信息 as kh  on zb.客户编号=kh.客户编号 "
            SqlStr = SqlStr & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If Me.Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Sql_Str(Me.Txtdjbh.Text) & "%'"
            If Me.cmbck.Text <> "所有仓库" Then SqlStr = SqlStr & " and [仓库]='" & Sql_Str(cmbck.Text) & "'"
            ' Filters by customer name here, because this query's customer column is 客户 from the
            ' join.
            If Me.Uc_kh1.Getmc <> "" Then SqlStr = SqlStr & " and [客户]='" & Sql_Str(Me.Uc_kh1.Getmc) & "'"
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then SqlStr = SqlStr & " and  zb.门店名称 = '" & Sql_Str(Me.cmbStoreName.Text) & "'"
            If chkdbfx_dc.Checked = True And chkdbfx_dr.Checked = True Then
            Else
                If chkdbfx_dc.Checked = True Then SqlStr = SqlStr & " and [调拨方向]='调出'"
                If chkdbfx_dr.Checked = True Then SqlStr = SqlStr & " and [调拨方向]='调入'"
            End If

            If chkzt_YXDJ.Checked = True And chkzt_ZFDJ.Checked = True Then
            Else
                If chkzt_YXDJ.Checked = True Then SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.YXDJ & "'"
                If chkzt_ZFDJ.Checked = True Then SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.ZFDJ & "'"
            End If
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag = True Then SqlFind = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                Case "outform_in_sqlstr"
                    SqlFind = Outform_in_Sqlstr
            End Select
            ' Product conditions keep the documents that have at least one matching 商品编号 row.
            If SqlFind <> "" Then SqlStr = SqlStr & " and [商品编号] in (select [商品编号] from [新商品信息] where " & SqlFind & ")"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr = SqlStr & " and 颜色 ='" & Sql_Str(UC_find_windows_sp1.Cmbys.Text) & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr = SqlStr & " and 尺码='" & Sql_Str(UC_find_windows_sp1.cmbcm.Text) & "'"
            ' Sorting by 单据编号 keeps the order stable between searches.
            SqlStr = SqlStr & " order by [单据编号]"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            '执行sql语句
            CNmain.RunSql(SqlStr.ToString, sqlreader)
            '表格数据加载处理
            Dt = New DataTable
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = sqlreader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = _Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = _Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            '作废的背景色设置为灰色
            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找调拨单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(sqlreader) = False Then sqlreader.Close()
            '设置鼠标的状态
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting and other header behaviour is delegated to the shared grid helper.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        ' The dialog appears at the mouse pointer and edits the layout stored under the current
        ' mode's key.
        Dim _frmmenu As frmDgvMenu = New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name(), Nothing, Nothing)
        _frmmenu.Left = MousePosition.X
        _frmmenu.Top = MousePosition.Y
        _frmmenu.ShowDialog()
        _frmmenu.Dispose()
        ' Reapplied because the dialog may have changed the columns.
        Check_Qx()
    End Sub

    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook.Click
        If Check_Btn_Allow() = False Then Exit Sub
        Dim Bh As String = ""
        If IsNothing(Me.DGV.CurrentRow) = True Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        ' The grid's current row is used, not every selected row.
        Bh = DGV.CurrentRow.Cells("单据编号").Value.ToString

        ' Uses the current document type, so the viewer opens the same kind of document the grid
        ' shows.
        Look_YWDJ(cur_find_dj_type, Bh, False, False)
    End Sub
    ''' <summary>
    ''' Both radio handlers compute the type from optdjtype_zsd, so each agrees whichever fires
    ''' first. Only the handler whose button became checked searches, which gives one search per
    ''' switch.
    ''' </summary>
    Private Sub optdjtype_zsd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optdjtype_zsd.CheckedChanged

        ' The Visible test below stops searches while the form is still being set up.
        Me.Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked, YwDj_Type.Db_zsd, YwDj_Type.Db_ydd)
        If Me.Visible = True And optdjtype_zsd.Checked = True Then
            Me.Find_sp("sql")
        End If
    End Sub
    Private Sub optdjtype_ydd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optdjtype_ydd.CheckedChanged
        Me.Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked, YwDj_Type.Db_zsd, YwDj_Type.Db_ydd)
        If Me.Visible = True And optdjtype_ydd.Checked = True Then
            Me.Find_sp("sql")
        End If
    End Sub

    ''' <summary>
    ''' The three display-mode handlers follow the same pattern: search only when visible and only
    ''' from the newly checked button.
    ''' </summary>
    Private Sub Optdispmode_dj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_dj.CheckedChanged
        If Me.Visible = True And Optdispmode_dj.Checked = True Then
            Me.Find_sp("sql")
        End If
    End Sub

    Private Sub Optdispmode_mx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible = True And Optdispmode_mx.Checked = True Then
            Me.Find_sp("sql")
        End If
    End Sub

    Private Sub Optdispmode_tj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_tj.CheckedChanged
        If Me.Visible = True And Optdispmode_tj.Checked = True Then
            Me.Find_sp("sql")
        End If
    End Sub

    ''' <summary>
    ''' Collects the 单据编号 of the selected rows and always deletes as Db_ydd. The button is only
    ''' visible when the type is not Db_zsd.
    ''' </summary>
    Private Sub btndelydd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelydd.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim Id_Select() As String = New String() {}
        If Select_Dgv_Rows(DGV, "单据编号", Id_Select, False, False, True, False) = True Then
            Del_YWDJ(YwDj_Type.Db_ydd, Id_Select, True, True)
            ' Renumbers the grid's row numbers before the list is searched again.
            CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Me.Find_sp("sql")
        Else
            MsgBox("您还没有选中单据，请点击表格进行选择")
        End If

    End Sub

    ''' <summary>
    ''' Undoes the void of the current row's document. The row's date must pass Check_JZ_Date. A
    ''' frmkcdb created with True does the work, and the list is refreshed only if Dj_CXZF returns
    ''' True.
    ''' </summary>
    Private Sub btndj_cxzf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_cxzf.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Me.Select_rq(0)) = False Then Exit Sub
        Dim _frm As New frmkcdb(True)
        If _frm Is Nothing OrElse _frm.IsDisposed = True Then Exit Sub
        If _frm.Dj_CXZF(Me.Select_djbh(0)) = True Then
            Me.Find_sp("sql")
        End If
        _frm.Dispose()
    End Sub

    ''' <summary>
    ''' Voids the current row's document by the same path as the undo above, through Dj_ZF.
    ''' </summary>
    Private Sub btndj_zf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_zf.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Me.Select_rq(0)) = False Then Exit Sub
        Dim _frm As New frmkcdb(True)
        If _frm Is Nothing OrElse _frm.IsDisposed = True Then Exit Sub
        If _frm.Dj_ZF(Me.Select_djbh(0)) = True Then
            Me.Find_sp("sql")
        End If
        _frm.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the layout key from the form name, the grid name and the mode. For example, a form
    ''' named frmkcdb_find with grid DGV in line-item mode gives "frmkcdb_find.DGV.明细". Returns ""
    ''' if no mode is checked.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        If Optdispmode_dj.Checked = True Then Return Me.Name & "." & Me.DGV.Name & ".单据"
        If Optdispmode_mx.Checked = True Then Return Me.Name & "." & Me.DGV.Name & ".明细"
        If Optdispmode_tj.Checked = True Then Return Me.Name & "." & Me.DGV.Name & ".汇总"
        Return ""
    End Function
    ''' <summary>
    ''' Document actions need a 单据编号, which product-total rows do not have. Every action button
    ''' therefore checks this first.
    ''' </summary>
    Private Function Check_Btn_Allow() As Boolean
        If Me.Optdispmode_tj.Checked = True Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return False
        End If
        Return True
    End Function


    Private Sub btnprn_mult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnprn_mult.Click
        ' Opens the multi-document print dialog on its own; the grid selection is not passed to
        ' it.
        Dim _frm As New Frmprndj_mult
        _frm.ShowDialog()
        _frm.Dispose()
    End Sub

    Private Sub btnchgbz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgbz.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Me.Select_rq(0)) = False Then Exit Sub
        ' Using disposes the dialog even when Load_dj_bz fails and the method exits early.
        Using _frm As New frminput_chg_bz
        ' The remark is loaded for the current document type, so it comes from the same table the
        ' grid was searched in.
        If _frm.Load_dj_bz(Me.Select_djbh(0), Cur_Find_DJ_TYPE) = False Then Exit Sub
        If _frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.Find_sp("sql")
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Sends the 单据编号 of every selected row to Frmdjsh with target type Db_zsd, and searches again
    ''' only when that dialog returns OK.
    ''' </summary>
    Private Sub BtnDjsh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDjsh.Click
        If Check_Btn_Allow() = False Then Exit Sub
        Dim Bhs() As String = New String() {}
        If Select_Dgv_Rows(DGV, "单据编号", Bhs, False, False, True, False) = True Then
            Dim _Frmdjsh As New Frmdjsh(YwDj_Type.Db_zsd, Bhs)
            If _Frmdjsh.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Me.Find_sp("sql")
            End If
            _Frmdjsh.Dispose()
        Else
            MsgBox("您还没有选中单据，请点击表格选择单据")
        End If

    End Sub
End Class
