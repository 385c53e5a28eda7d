' Searches the document tables and shows the results in DGV in one of four display modes, chosen
' by the Optdispmode_ radio buttons. optdjtype_zsd decides whether the query reads [批发总表]/[批发明细表]
' or [批发待审核单总表]/[批发待审核单明细表]. Find_sp checks the conditions and then hands off to one Find_sp_XXX
' method. That method rebuilds the shared SqlStr, runs it through CNmain.RunSql into an OleDb
' reader, and gives the reader, a fresh DataTable and the grid to CLass_Dgv, which fills, totals,
' binds and colours them. The Cur_Find_DJ_TYPE setter and Set_Window_Work_State decide which
' action buttons are visible and enabled; in "单选" mode the form becomes a picker that returns
' Select_djbh with DialogResult OK. Option Compare Text makes every = and <> on strings here, such
' as the cmbqk cases and "单选", a text comparison rather than a binary one.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmpf_find
    ''' <summary>
    ''' One helper instance serves every query. Each Find_sp_XXX assigns all of its T_ properties
    ''' again before filling, so settings left over from the previous display mode are overwritten.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Shared query buffer. Each Find_sp_XXX replaces it with a new StringBuilder before appending.
    ''' Find_sp_tjsp and Find_sp_tjyscm then embed its text as the inner grouped subquery of
    ''' SqlStr_2.
    ''' </summary>
    Dim SqlStr As New Text.StringBuilder
    ''' <summary>
    ''' Replaced by a new DataTable on every query before it is handed to CLass_Dgv.T_Dt.
    ''' disp_sp_ys_cm_kcsl declares its own local Dt and works on the grid's DataSource instead.
    ''' </summary>
    Dim Dt As New DataTable   '即是用于主界面的DatagridView的数据源，也是用于打印的源数据
    Dim Item_Type As String = "商品"     '这些用于在查询时对“查询条件”的说明

    ''' <summary>
    ''' Ret_djbh sets this to exactly one element: the current row's 单据编号, or "" when the pick
    ''' fails. A caller of the picker reads element 0 after the dialog returns OK.
    ''' </summary>
    Public Select_djbh() As String '用在显示单据后，进行单击后选择单据
    ''' <summary>
    ''' Paired with Select_djbh(0) and assigned only when Ret_djbh gets past the date check. The
    ''' void and remark handlers pass it to Check_JZ_Date before changing a document.
    ''' </summary>
    Private Select_rq() As Date
    ''' <summary>
    ''' Backing field for Cur_Find_DJ_TYPE. Read it through the property; assigning the property
    ''' also refreshes the buttons.
    ''' </summary>
    Private _Cur_Find_DJ_TYPE As String


    ''' <summary>
    ''' 由 Set_Window_Work_State 函数设置正常还是单选窗口状态
    ''' </summary>
    ''' <remarks></remarks>
    Dim Work_State_str As String = ""
    ''' <summary>
    ''' True while the product filter control is shown. Every query reads Get_SQLstr and the
    ''' Cmbys/cmbcm boxes only when this is True, so values left in a hidden control have no effect
    ''' on results.
    ''' </summary>
    Private Find_SP_Window_FLag As Boolean = False


    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

        SetIcon(Me)

        ' If the employee lacks the "批发销售_查看单据" permission, Close is called and the constructor
        ' returns before any further setup.
        If Not OC_Check_Ygqx("批发销售_查看单据", True, "") Then
            Close()
            Exit Sub
        End If
    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Assigning the property rather than the field runs its setter, so button visibility and
        ' permission-based enabling match Pf_zsd before the first search.
        Cur_Find_DJ_TYPE = Mdl_全局变量.YwDj_Type.Pf_zsd

        '起始日期为上月的第一天
        DTPrq1.Value = Get_UpMonth_First_Date000000()
        '终止日期为今天的最后时刻
        DTPrq2.Value = Get_CurToday_DateAndTime235959()


        Fill_Ck(cmbck, Mdl_全局变量.YwDj_Type.Pf_zsd, True, True, True)

        Fill_Yggh(cmbywy)

        Fill_Ywdjbz(cmbdjbz)

        Uc_kh1.Fill_Val(False, DTPrq1)

        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1.Panyscm.Visible = True

        ' These four strings are matched word for word by the Select Case on cmbqk.Text in every
        ' Find_sp_XXX. Renaming an item here without changing those cases means that choice adds
        ' no balance condition at all.
        cmbqk.Items.Clear()
        cmbqk.Items.Add("所有")
        cmbqk.Items.Add("已结清")
        cmbqk.Items.Add("未结清")
        cmbqk.Items.Add("未结清且超出了欠款期限")
        ' "所有" is the case that appends nothing to the WHERE clause.
        cmbqk.Text = "所有"

        '填充门店名称下拉选择列表
        Fill_StoreName(cmbStoreName, True, True, True)

    End Sub

    Private Sub me_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' Assigning through the property, even with the unchanged value, runs Find_SP_Windows_Disp
        ' once after the form is shown, so the button text, control visibility and Pan_find height
        ' agree with the flag.
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub btnfind_sp_Click(sender As System.Object, e As System.EventArgs) Handles btnfind_sp.Click
        ' Each click flips the flag, and the setter immediately re-lays out the panel.
        Find_SP_Window_FLag_SetAndRet = Not (Find_SP_Window_FLag)
    End Sub

    ''' <summary>
    ''' 显示商品查询UserControl
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal value As Boolean)
            ' The setter re-runs the layout on every assignment, even when the value is the same.
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property

    ''' <summary>
    ''' 由 A_Find_windows1上控件 UC_find_windows resize事件 来设置pan_find的高度
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UC_find_windows_sp1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps Pan_find tall enough to show the whole product control when it changes size while shown.
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub

    ''' <summary>
    ''' 根据 Find_SP_Window_FLag的状态是true还是false来设置查询窗口的UC_find_windows_sp的显示或者隐藏
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Find_SP_Windows_Disp()
        ' Hidden: Pan_find collapses to Pandj's height. Shown: it extends to the bottom edge of
        ' the product control; for example, Top 40 plus Height 200 gives a panel height of 240.
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            UC_find_windows_sp1.Visible = False
            Pan_find.Height = Pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            UC_find_windows_sp1.Visible = True
            Pan_find.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
        End If
    End Sub

    ''' <summary>
    ''' The setter applies the button rules for the chosen type. Pf_zsd shows the void and
    ''' cancel-void buttons; any other value shows delete and review. Each enabled state comes from
    ''' a separate OC_Check_Ygqx permission key.
    ''' </summary>
    Public Property Cur_Find_DJ_TYPE As String
        '单据的类型      属性
        '主要是用在单据修改后，保存的时候用到
        Get
            Return _Cur_Find_DJ_TYPE
        End Get
        Set(value As String)
            _Cur_Find_DJ_TYPE = value
            ' Under Option Compare Text this comparison ignores case. Any value other than Pf_zsd,
            ' including Pf_ydd, takes the Else branch.
            If _Cur_Find_DJ_TYPE = Mdl_全局变量.YwDj_Type.Pf_zsd Then
                btndelydd.Visible = False
                BtnDjsh.Visible = False
                btndj_cxzf.Visible = True
                btndj_zf.Visible = True
                ' Void and cancel-void are both governed by the same "批发销售_正式单_作废" permission.
                btndj_cxzf.Enabled = OC_Check_Ygqx("批发销售_正式单_作废", False, "")
                btndj_zf.Enabled = OC_Check_Ygqx("批发销售_正式单_作废", False, "")
                btnchgbz.Enabled = OC_Check_Ygqx("批发销售_正式单_修改备注", False, "")
            Else
                btndelydd.Visible = True
                BtnDjsh.Visible = True
                BtnDjsh.Enabled = OC_Check_Ygqx("批发销售_存为正式单", False, "")
                btndelydd.Enabled = OC_Check_Ygqx("批发销售_待审核单_删除", False, "")
                btndj_cxzf.Visible = False
                btndj_zf.Visible = False
                btnchgbz.Enabled = OC_Check_Ygqx("批发销售_待审核单_更改", False, "")
            End If
            ' This runs after the type branch so that, in picker mode, it overrides the Visible =
            ' True set just above. btnlook, btndelydd, btndj_cxzf, btndj_zf and btnchgbz end up
            ' hidden whatever the type is.
            If Work_State_str = "单选" Then
                btnlook.Visible = False
                btndelydd.Visible = False
                btndj_cxzf.Visible = False
                btndj_zf.Visible = False
                btnchgbz.Visible = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' 主要是用在查询状态下控制新开窗体，是普通的查询窗体，还是单选的窗体
    ''' </summary>
    ''' <param name="_Work_State_str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        ' The mode is stored before Cur_Find_DJ_TYPE is assigned below, because that setter reads
        ' Work_State_str to decide what to hide. The function always returns True.
        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "单选"
                BtnSelect_djbh.Visible = True
                ' Full-row selection makes a single click pick the whole row, whose 单据编号 and 日期
                ' cells Ret_djbh then reads.
                DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Case Else
                BtnSelect_djbh.Visible = False
        End Select
        ' Forces the type back to Pf_zsd, which also re-runs the setter so the picker-mode hiding
        ' takes effect.
        Cur_Find_DJ_TYPE = Mdl_全局变量.YwDj_Type.Pf_zsd
        Return True
    End Function

    ''' <summary>
    ''' Handles both the select button and a double-click on the grid. In picker mode a successful
    ''' Ret_djbh sets DialogResult OK, which closes a form shown with ShowDialog. Otherwise the
    ''' double-click behaves like the view button. Check_Btn_Allow stops both paths in the grouped
    ''' modes.
    ''' </summary>
    Private Sub BtnSelect_djbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_djbh.Click, DGV.DoubleClick
        If Check_Btn_Allow() = False Then Exit Sub
        If BtnSelect_djbh.Visible = True Then
            If Ret_djbh() Then Me.DialogResult = Windows.Forms.DialogResult.OK
        Else        '否则为双击DataGridView的这一行的时候相当于单击查看按钮
            btnlook_Click(DGV, e)
        End If
    End Sub

    Private Sub DGV_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Enter acts only in picker mode, where it behaves exactly like the select button; in
        ' normal mode the key is ignored here.
        If e.KeyCode = Keys.Enter Then
            If BtnSelect_djbh.Visible = True Then
                If Check_Btn_Allow() = False Then Exit Sub
                If Ret_djbh() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Function Ret_djbh() As Boolean
        ' Clears any earlier pick first, so a failure below leaves Select_djbh(0) = "" rather than
        ' a stale document number.
        ReDim Select_djbh(0)
        Select_djbh(0) = ""
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information) : Return False
        End If
        ' Rows whose 日期 cell is not a date are rejected without any message, so the caller simply
        ' gets False.
        If Not IsDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value) Then
            Return False
        End If
        ReDim Select_djbh(0)
        ReDim Select_rq(0)
        ' A DBNull cell becomes "" through ToString, which leads to the "please select" message
        ' below instead of an exception.
        Select_djbh(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("单据编号").Value.ToString
        Select_rq(0) = CDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value)
        If Select_djbh(0) = "" Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information) : Return False
        Else
            Return True
        End If
    End Function

#Region "使用DataGridView控件显示查询结果，填充DataGridView"
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The print dialog receives the grid, the current layout key from Get_Tab_Dgv_Name, a
        ' title and the two date pickers' texts as a caption.
        Dim F As New frmprndgv(DGV, Get_Tab_Dgv_Name(), "批发单", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.ShowDialog()
        F.Dispose()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        ' "sql" tells the Find_sp_XXX methods to take product conditions from the form's own
        ' product control.
        Find_sp("sql")
    End Sub

#Region "使用DataGridView控件显示查询结果，填充DataGridView"
    ''' <summary>
    ''' Find_Type is compared after ToLower. With "outform_in_sqlstr", the caller's
    ''' Outform_in_Sqlstr replaces the product control's condition, which lets another form run a
    ''' search here. The display-mode radio buttons are exclusive, so only one Find_sp_XXX runs.
    ''' </summary>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")

        ' Only Find_sp_mx and Find_sp_tjyscm make the button visible again, because
        ' disp_sp_ys_cm_kcsl needs the 颜色 and 尺码 columns that only those modes return.
        btndisp_kcsl.Visible = False        '任何时候，一开始都要设置显示库存按钮不可见

        If Check_Start_Find_Condition() = False Then Exit Sub
        If Optdispmode_dj.Checked Then Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_mx.Checked Then Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_tjsp.Checked Then Find_sp_tjsp(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_tjyscm.Checked Then Find_sp_tjyscm(Find_Type, Outform_in_Sqlstr)
    End Sub

    ''' <summary>
    ''' Requires at least one of 有效/作废 and at least one of 销售/退货, and a non-blank warehouse. Because
    ''' of this, the status blocks in each query always append at most one condition per pair.
    ''' </summary>
    Private Function Check_Start_Find_Condition() As Boolean
        If chkzt_YXDJ.Checked = False And chkzt_ZFDJ.Checked = False Then
            MessageBox.Show("至少需要选择一个单据状态！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information) : Return False
        End If
        If chkzt_XS.Checked = False And chkzt_TH.Checked = False Then
            MessageBox.Show("至少需要选择一个单据状态！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information) : Return False
        End If
        If cmbck.Text = "" Then
            MessageBox.Show("请先选择一个仓库！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information) : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 将文本中的单引号转义，用于拼接到SQL语句的字符串常量中
    ''' </summary>
    Private Function Sql_Text(ByVal Str As String) As String
        ' Doubles embedded single quotes so the text fits inside a '...' SQL literal; for example,
        ' a'b becomes a''b, and Nothing becomes "".
        If Str Is Nothing Then Return ""
        Return Str.Replace("'", "''")
    End Function


    ''' <summary>
    ''' Detail mode returns one grid row per document line. Line rows joined to product info,
    ''' filtered by product conditions, form the djmx subquery; headers joined to customers form dj;
    ''' the two are joined on 单据编号. Header filters then apply to dj columns in the outer WHERE.
    ''' </summary>
    Private Sub Find_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        '对商品进行查询，将符合查询条件的记录填充到DataGridView控件来进行显示
        btndisp_kcsl.Visible = True         '如果是按商品明细进行的显示，则可以允许显示出商品的库存数量
        ' Column passed to CLass_Dgv as T_Sumcol_Text. The hz mode uses 客户 instead, because its
        ' rows have no 商品名称.
        Dim SumCol_txt As String = "商品名称"
        Dim SumCol_hjcols() As String = {"数量", "金额", "返点金额", "成本金额", "毛利金额"}     '合计列的列表，还可包括金额和未收款，后面有用于判断
        Dim Where_sqlstr As String = ""
        Dim Gd_str As String, Sp_Str As String
        Dim SQLreader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Gd_str = ""        '清空过度变量，避免遗留值的影响
            Sp_Str = ""
            ' The formal-document option selects the formal tables; otherwise both the header and
            ' the line table come from the pending-review pair.
            If optdjtype_zsd.Checked Then
                Gd_str = "[批发总表]"      '得到单头表的表名
                Sp_Str = "[批发明细表]"
            Else
                Gd_str = "[批发待审核单总表]"      '得到单头表的表名
                Sp_Str = "[批发待审核单明细表]"
            End If

            '得到两个最严格的基本 的SQL查询语句
            Dim SP_BASE_SQLSTR As String
            Dim DJ_BASE_SQLSTR As String
            ' Header subquery. The left join keeps a header even when its 客户编号 has no row in
            ' [客户信息], in which case 客户 is null.
            DJ_BASE_SQLSTR = "select [zb].*,[kh].[客户] from " & Gd_str & " zb left join [客户信息] kh on zb.客户编号=kh.客户编号"
            SP_BASE_SQLSTR = "select [mx].*,[新商品信息].[条形码],[新商品信息].[商品名称],[新商品信息].[类别],[新商品信息].[单位] from " & Sp_Str _
            & " mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            Select Case Find_Type.ToLower
                Case "sql"              '针对窗体上的查询条件进行筛选
                    ' Product conditions apply only while the product control is shown.
                    If Find_SP_Window_FLag Then Where_sqlstr = Me.UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)               '获得商品查询条件！！！
                Case "outform_in_sqlstr"
                    Where_sqlstr = Outform_in_Sqlstr
            End Select
            ' The condition is wrapped in parentheses so that any OR inside it cannot combine with
            ' the colour and size terms appended after it.
            If Where_sqlstr <> "" Then SP_BASE_SQLSTR &= " where (" & Where_sqlstr & ")"
            ' The colour and size boxes are read only while the product panel is shown.
            If Find_SP_Window_FLag AndAlso (Me.UC_find_windows_sp1.Cmbys.Text <> "" Or Me.UC_find_windows_sp1.cmbcm.Text <> "") Then
                ' Continues an existing WHERE with " and", or starts one. For example, with no
                ' product condition, colour X and size Y, the subquery ends in " where mx.颜色 ='X'
                ' and mx.尺码='Y'".
                If Where_sqlstr <> "" Then
                    SP_BASE_SQLSTR &= " and"
                Else
                    SP_BASE_SQLSTR &= " where"
                End If
                If Me.UC_find_windows_sp1.Cmbys.Text <> "" And Me.UC_find_windows_sp1.cmbcm.Text <> "" Then
                    SP_BASE_SQLSTR &= " mx.颜色 ='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "' and mx.尺码='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'"
                Else
                    If Me.UC_find_windows_sp1.Cmbys.Text <> "" Then SP_BASE_SQLSTR &= " mx.颜色 ='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "'"
                    If Me.UC_find_windows_sp1.cmbcm.Text <> "" Then SP_BASE_SQLSTR &= " mx.尺码='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'"
                End If
            End If

            '在每个Find_sp_XXX()子过程的开始都进行了  SqlStr = New Text.StringBuilder  清空过去的SqlStr中的SqlStr内容
            SqlStr = New Text.StringBuilder

            '--------按照显示明细或者汇总来定制生成SqlStr   共用的 SQL语句对象变量
            SqlStr.Append("select ").Append("djmx.单据编号,").Append("dj.业务类型,").Append("dj.日期,").Append("dj.客户,").Append("dj.仓库,").Append("dj.退货,").Append("dj.作废,") _
            .Append("djmx.[商品编号],").Append("djmx.[条形码],").Append("djmx.[商品名称],") _
            .Append("djmx.[颜色],").Append("djmx.[尺码],") _
            .Append("djmx.[类别],").Append("djmx.[单位],").Append("djmx.数量,djmx.单价,djmx.折扣,").Append("djmx.折后单价,").Append("djmx.金额,djmx.备注,") _
            .Append("djmx.返点率,djmx.返点金额,") _
            .Append("djmx.成本单价,djmx.成本金额,") _
            .Append("djmx.毛利金额,djmx.毛利率")

            ' djmx is the left side, so a line whose header is missing gets a null dj.日期 and is
            ' then dropped by the date range below.
            SqlStr.Append(" from (" & SP_BASE_SQLSTR & ") djmx left join (" & DJ_BASE_SQLSTR & ") dj on [djmx].[单据编号]=[dj].[单据编号]")

            ' BETWEEN includes both ends, so rows dated exactly at DTPrq1 or DTPrq2 are returned.
            ' Both values are formatted with OC_format_DateTime.
            SqlStr.Append(" where dj.[日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###")

            '------------ 开始判断记录过滤条件       '进行具体数据的过滤！！！！！！！！
            If Txtdjbh.Text <> "" Then SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Txtdjbh.Text)).Append("%'")
            ' "所有仓库" means no warehouse filter; a blank warehouse was already rejected by
            ' Check_Start_Find_Condition.
            If cmbck.Text <> "所有仓库" Then SqlStr.Append(" and dj.[仓库]='").Append(Sql_Text(cmbck.Text)).Append("'")
            If cmbywy.Text <> "" Then SqlStr.Append(" and dj.[业务员]='").Append(Sql_Text(cmbywy.Text)).Append("'")
            If cmbdjbz.Text <> "" Then SqlStr.Append(" and dj.[单据备注] like '%").Append(Sql_Text(cmbdjbz.Text)).Append("%'")
            ' The detail and header modes match the customer by name (Getmc). The two grouped
            ' modes match dj.[客户编号] by number (GetBh) instead, because their header side is not
            ' joined to [客户信息].
            If Uc_kh1.Getmc() <> "" Then SqlStr.Append(" and [客户]='").Append(Sql_Text(Uc_kh1.Getmc())).Append("'")
            ' Skipped both for a blank store and for "所有门店".
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr.Append(" and  门店名称 = '" & Sql_Text(cmbStoreName.Text) & "'")
            ' Any text not among the four items adds no balance condition.
            Select Case cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(" and  应收款=0")
                Case "未结清"
                    SqlStr.Append(" and 应收款<>0")
                Case "未结清且超出了欠款期限"
                    ' Overdue means the payment deadline is earlier than the current time and the
                    ' receivable balance is nonzero.
                    SqlStr.Append(" and dj.收款期限<###" & Now.ToString(Mdl_全局变量.OC_format_DateTime) & "### and 应收款<>0")
            End Select

            If ChkYwlx_tk.Checked = False And ChkYwlx_xsth.Checked = False Then
                ' Exit Sub inside Try still runs Finally, so the cursor is reset and the prompt
                ' closed even though no query ran.
                MessageBox.Show("至少需要选择一种业务类型！") : Exit Sub
            Else
                ' With both boxes checked no business-type condition is added; with one checked,
                ' one equality is added.
                If ChkYwlx_tk.Checked = True And ChkYwlx_xsth.Checked = True Then       '这两种情况一样
                Else
                    If ChkYwlx_xsth.Checked Then SqlStr.Append(" and dj.[业务类型]='").Append(Mdl_全局变量.YwDj_Type.Pf_zsd).Append("'")
                    If ChkYwlx_tk.Checked Then SqlStr.Append(" and dj.[业务类型]='").Append(Mdl_全局变量.YwDj_Type.pf_cjtzd).Append("'")
                End If
            End If

            ' At least one status box is guaranteed checked, so when they are not both checked
            ' exactly one 作废 equality is appended.
            If chkzt_YXDJ.Checked = False Or chkzt_ZFDJ.Checked = False Then
                If chkzt_YXDJ.Checked Then SqlStr.Append(" and dj.[作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'")
                If chkzt_ZFDJ.Checked Then SqlStr.Append(" and dj.[作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'")
            End If
            ' Same rule for 销售/退货: both checked means no filter.
            If chkzt_XS.Checked = False Or chkzt_TH.Checked = False Then
                If chkzt_XS.Checked Then SqlStr.Append(" and dj.[退货]='销售'")
                If chkzt_TH.Checked Then SqlStr.Append(" and dj.[退货]='退货'")
            End If

            ' Ordering by [id] within each document keeps its lines in stored order.
            SqlStr.Append(" order by [djmx].[单据编号],[djmx].[id] ")       '不同的DataGridView执行不同的排序！！！！！

            '---------------------------------------------------------------------------

            '提示查询等待！
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            '调用函数进行数据库搜索
            CNmain.RunSql(SqlStr.ToString, SQLreader)
            ' A fresh table for every query, since each display mode returns a different column
            ' set.
            Dt = New DataTable          '这是必须的！
            DGV.DataSource = Nothing

            ' These properties are assigned for every query before the OC_ calls below, so the
            ' fill, totals and binding work on this query's reader, table and grid.
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQLreader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_txt
            CLass_Dgv.T_Sumcol_hjcols = SumCol_hjcols        '要求出合计的列，dataTable.compute() 
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            ' The key for saved column layouts depends on the display mode, so each mode keeps its
            ' own grid settings.
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()    '用于个性化保存DataGridView的列信息，以后可以应用到其他的窗体的DataGridView列信息个性化保存！！！

            ' 数据添加                    
            '－1、添加序列号
            '－2、添加合计行：一、这里包含了对记录的退货、作废、等被排除合计的行的赋值计算。二、也包含了对删除退货金额计算和赋值

            CLass_Dgv.OC_SQLreader_fill_DT()

            CLass_Dgv.OC_DT_Add_SumRow({"作废"}, {"作废"}, "", "")
            ' The header mode makes the same call but names 合计数量, because header rows carry that
            ' column instead of 数量.
            CLass_Dgv.OC_DT_SumRow_DecColVal("业务类型", Mdl_全局变量.YwDj_Type.pf_cjtzd, "数量")

            CLass_Dgv.OC_Dt_To_Dgv()

            ' Colouring relies on the 退货 and 作废 columns. The two grouped modes skip it because
            ' their rows have no such columns.
            CLass_Dgv.Set_Dgv_djzt_ThDJ_Color("退货")
            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")

            ' Runs after binding so the permission-restricted cost and profit columns already
            ' exist when they are hidden.
            Check_Qx()

        Catch ex As Exception
            ' Any failure from building, running or filling is reported here. Finally still closes
            ' the reader and restores the UI.
            MsgBox("查找批发单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' Finally runs on every exit path, including the early Exit Sub calls above, so an
            ' opened reader is always closed.
            If Not (IsNothing(SQLreader)) Then      '如果窗体关闭会出错
                SQLreader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>
    ''' Header mode returns one row per document. Product, colour and size conditions cannot be
    ''' applied to header columns, so they become IN subqueries that keep only documents having at
    ''' least one matching line.
    ''' </summary>
    Private Sub Find_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        '对商品进行查询，将符合查询条件的记录填充到DataGridView控件来进行显示
        Dim SumCol_txt As String = "客户"
        Dim SumCol_hjcols() As String = {"合计数量", "合计金额", "已收款", "去零", "应收款", "合计返点金额", "合计成本金额", "合计毛利金额"}     '合计列的列表，还可包括金额和未收款，后面有用于判断
        ' hhh holds intermediate subquery text for the product and colour/size conditions.
        Dim Where_sqlstr As String = "", hhh As String
        Dim Gd_str As String, Sp_Str As String
        Dim SQLreader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Gd_str = ""        '清空过度变量，避免遗留值的影响
            Sp_Str = ""
            If optdjtype_zsd.Checked Then
                Gd_str = "[批发总表]"      '得到单头表的表名
                Sp_Str = "[批发明细表]"
            Else
                Gd_str = "[批发待审核单总表]"      '得到单头表的表名
                Sp_Str = "[批发待审核单明细表]"
            End If

            SqlStr = New Text.StringBuilder
            ' Only some columns carry a table prefix. Header columns and kh.客户 come from a single
            ' join, so unprefixed names resolve without ambiguity in this query.
            SqlStr.Append("select  单据编号,业务类型, 日期,kh.客户,zb.客户流水号,当日流水号, 仓库")
            SqlStr.Append(" ,zb.合计数量,zb.合计金额,zb.已收款,zb.去零,zb.应收款,zb.收款期限,退货,作废,业务员,单据备注,工号,zb.门店名称,机器编号,合计成本金额,合计毛利金额,合计毛利率,合计返点金额 ")

            SqlStr.Append(" from ").Append(Gd_str).Append(" [zb] left join [客户信息]  kh on zb.客户编号=kh.客户编号")

            SqlStr.Append(" where [日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###")


            If Txtdjbh.Text <> "" Then SqlStr.Append(" and [单据编号] like '%").Append(Sql_Text(Txtdjbh.Text)).Append("%'")
            If cmbck.Text <> "所有仓库" Then SqlStr.Append(" and [仓库]='").Append(Sql_Text(cmbck.Text)).Append("'")
            If cmbywy.Text <> "" Then SqlStr.Append(" and [业务员]='").Append(Sql_Text(cmbywy.Text)).Append("'")
            If cmbdjbz.Text <> "" Then SqlStr.Append(" and [单据备注] like '%").Append(Sql_Text(cmbdjbz.Text)).Append("%'")
            If Uc_kh1.Getmc() <> "" Then SqlStr.Append(" and [客户]='").Append(Sql_Text(Uc_kh1.Getmc())).Append("'")
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr.Append(" and  zb.门店名称 = '" & Sql_Text(cmbStoreName.Text) & "'")
            Select Case cmbqk.Text
                Case "所有"

                Case "已结清"
                    SqlStr.Append(" and  应收款=0")
                Case "未结清"
                    SqlStr.Append(" and 应收款<>0")
                Case "未结清且超出了欠款期限"
                    SqlStr.Append(" and 收款期限<###" & Now.ToString(Mdl_全局变量.OC_format_DateTime) & "### and 应收款<>0")
            End Select
            ' Both boxes checked adds no 作废 condition; otherwise one equality is added per checked
            ' box.
            If chkzt_YXDJ.Checked = True And chkzt_ZFDJ.Checked = True Then
            Else
                If chkzt_YXDJ.Checked Then SqlStr.Append(" and [作废]='").Append(Mdl_全局变量.YwDj_Zt.YXDJ).Append("'")
                If chkzt_ZFDJ.Checked Then SqlStr.Append(" and [作废]='").Append(Mdl_全局变量.YwDj_Zt.ZFDJ).Append("'")
            End If
            If ChkYwlx_tk.Checked = False And ChkYwlx_xsth.Checked = False Then
                MessageBox.Show("至少需要选择一种业务类型！") : Exit Sub
            Else
                If ChkYwlx_tk.Checked = True And ChkYwlx_xsth.Checked = True Then       '这两种情况一样
                Else
                    If ChkYwlx_xsth.Checked Then SqlStr.Append(" and [业务类型]='").Append(Mdl_全局变量.YwDj_Type.Pf_zsd).Append("'")
                    If ChkYwlx_tk.Checked Then SqlStr.Append(" and [业务类型]='").Append(Mdl_全局变量.YwDj_Type.pf_cjtzd).Append("'")
                End If
            End If


            ' Unlike the other modes, this method checks the 销售/退货 pair itself before adding its
            ' condition.
            If chkzt_XS.Checked = False And chkzt_TH.Checked = False Then
                MsgBox("至少需要选择一个单据状态！") : Exit Sub
            Else
                If chkzt_XS.Checked = True And chkzt_TH.Checked = True Then

                Else
                    If chkzt_XS.Checked Then SqlStr.Append(" and [退货]='").Append("销售").Append("'")
                    If chkzt_TH.Checked Then SqlStr.Append(" and [退货]='").Append("退货").Append("'")
                End If
            End If
            Select Case Find_Type.ToLower
                Case "sql"              '针对窗体上的查询条件进行筛选
                    If Find_SP_Window_FLag Then Where_sqlstr = Me.UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)               '获得商品查询条件！！！

                Case "outform_in_sqlstr"
                    Where_sqlstr = Outform_in_Sqlstr
            End Select
            If Where_sqlstr <> "" Then
                ' Builds nested subqueries: document numbers whose lines use a product number
                ' selected from [新商品信息] by the condition. For example, the condition X gives
                ' [单据编号] in (select [单据编号] from lines where [商品编号] in (select [商品编号] from [新商品信息]
                ' where X)).
                hhh = "select [商品编号] from [新商品信息] where " & Where_sqlstr
                Where_sqlstr = "select [单据编号] from " & Sp_Str & " where [商品编号] in (" & hhh & ")"
                SqlStr.Append(" and [单据编号] in (" & Where_sqlstr & ")")
            End If
            ' Colour and size are tested against the line table, and each matching line
            ' contributes its document number to the IN list.
            If Find_SP_Window_FLag AndAlso (Me.UC_find_windows_sp1.Cmbys.Text <> "" Or Me.UC_find_windows_sp1.cmbcm.Text <> "") Then
                hhh = "select [单据编号] from " & Sp_Str
                If Me.UC_find_windows_sp1.Cmbys.Text <> "" And Me.UC_find_windows_sp1.cmbcm.Text <> "" Then
                    hhh = hhh & " where 颜色 ='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "' and 尺码='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'"
                Else
                    If Me.UC_find_windows_sp1.Cmbys.Text <> "" Then hhh = hhh & " where 颜色 ='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "'"
                    If Me.UC_find_windows_sp1.cmbcm.Text <> "" Then hhh = hhh & " where 尺码='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'"
                End If
                SqlStr.Append(" and [单据编号] in (" & hhh & ")")
            End If
            ' Header rows are ordered by document number only.
            SqlStr.Append(" order by [单据编号]")

            '提示查询等待！
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            '调用函数进行数据库搜索
            CNmain.RunSql(SqlStr.ToString, SQLreader)
            Dt = New DataTable          '这是必须的！
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQLreader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_txt
            CLass_Dgv.T_Sumcol_hjcols = SumCol_hjcols        '要求出合计的列，dataTable.compute() 
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()    '用于个性化保存DataGridView的列信息，以后可以应用到其他的窗体的DataGridView列信息个性化保存！！！

            ' 数据添加                    
            '－1、添加序列号
            '－2、添加合计行：一、这里包含了对记录的退货、作废、等被排除合计的行的赋值计算。二、也包含了对删除退货金额计算和赋值

            CLass_Dgv.OC_SQLreader_fill_DT()

            CLass_Dgv.OC_DT_Add_SumRow({"作废"}, {"作废"}, "", "")
            CLass_Dgv.OC_DT_SumRow_DecColVal("业务类型", Mdl_全局变量.YwDj_Type.pf_cjtzd, "合计数量")

            CLass_Dgv.OC_Dt_To_Dgv()

            CLass_Dgv.Set_Dgv_djzt_ThDJ_Color("退货")
            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")

            Check_Qx()
        Catch ex As Exception
            MsgBox("查找批发单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not (IsNothing(SQLreader)) Then      '如果窗体关闭会出错
                SQLreader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub


    ''' <summary>
    ''' Product-total mode groups line rows by 商品编号 in the inner query and filters them through the
    ''' left-joined header. The outer SqlStr_2 adds product details and applies the product
    ''' condition to the already-grouped rows, where [新商品信息] columns are in scope.
    ''' </summary>
    Private Sub Find_sp_tjsp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        '对商品进行查询，将符合查询条件的记录填充到DataGridView控件来进行显示
        Dim SumCol_txt As String = "商品名称"
        Dim SumCol_hjcols() As String = {"数量", "金额", "成本金额", "毛利金额"}     '合计列的列表，还可包括金额和未收款，后面有用于判断
        Dim Where_sqlstr As String = ""
        Dim Gd_str As String, Sp_Str As String
        Dim SQLreader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Gd_str = ""        '清空过度变量，避免遗留值的影响
            Sp_Str = ""
            If optdjtype_zsd.Checked Then
                Gd_str = "[批发总表]"      '得到单头表的表名
                Sp_Str = "[批发明细表]"
            Else
                Gd_str = "[批发待审核单总表]"      '得到单头表的表名
                Sp_Str = "[批发待审核单明细表]"
            End If


            SqlStr = New Text.StringBuilder
            ' The sum of 统计用数量 is exposed as 数量, so the names in SumCol_hjcols match the result
            ' columns.
            SqlStr.Append("select djmx.商品编号,SUM(djmx.统计用数量) AS 数量,SUM(djmx.金额) AS 金额,SUM(djmx.成本金额) AS 成本金额,SUM(djmx.毛利金额) AS 毛利金额  ")

            SqlStr.Append(" from  ").Append(Sp_Str).Append("  djmx left join ").Append(Gd_str).Append(" dj on [djmx].[单据编号]=[dj].[单据编号]")

            SqlStr.Append(" where dj.[日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###")

            '------------ 开始判断记录过滤条件       '进行具体数据的过滤！！！！！！！！
            If Txtdjbh.Text <> "" Then SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Txtdjbh.Text)).Append("%'")
            If cmbck.Text <> "所有仓库" Then SqlStr.Append(" and dj.[仓库]='").Append(Sql_Text(cmbck.Text)).Append("'")
            If cmbywy.Text <> "" Then SqlStr.Append(" and dj.[业务员]='").Append(Sql_Text(cmbywy.Text)).Append("'")
            If cmbdjbz.Text <> "" Then SqlStr.Append(" and dj.[单据备注] like '%").Append(Sql_Text(cmbdjbz.Text)).Append("%'")
            If Uc_kh1.GetBh() <> "" Then SqlStr.Append(" and dj.[客户编号]='").Append(Sql_Text(Uc_kh1.GetBh())).Append("'")
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr.Append(" and  门店名称 = '" & Sql_Text(cmbStoreName.Text) & "'")
            ' Colour and size filter individual line rows before grouping, so the totals cover
            ' only the matching variants.
            If Find_SP_Window_FLag AndAlso (Me.UC_find_windows_sp1.Cmbys.Text <> "" Or Me.UC_find_windows_sp1.cmbcm.Text <> "") Then
                If Me.UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr.Append(" and djmx.颜色 ='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "'")
                If Me.UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr.Append(" and djmx.尺码 ='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'")
            End If
            Select Case cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(" and  应收款=0")
                Case "未结清"
                    SqlStr.Append(" and 应收款<>0")
                Case "未结清且超出了欠款期限"
                    SqlStr.Append(" and dj.收款期限<###" & Now.ToString(Mdl_全局变量.OC_format_DateTime) & "### and 应收款<>0")
            End Select
            If ChkYwlx_tk.Checked = False And ChkYwlx_xsth.Checked = False Then
                MessageBox.Show("至少需要选择一种业务类型！") : Exit Sub
            Else
                If ChkYwlx_tk.Checked = True And ChkYwlx_xsth.Checked = True Then       '这两种情况一样
                Else
                    If ChkYwlx_xsth.Checked Then SqlStr.Append(" and dj.[业务类型]='").Append(Mdl_全局变量.YwDj_Type.Pf_zsd).Append("'")
                    If ChkYwlx_tk.Checked Then SqlStr.Append(" and dj.[业务类型]='").Append(Mdl_全局变量.YwDj_Type.pf_cjtzd).Append("'")
                End If
            End If

            If chkzt_YXDJ.Checked = False Or chkzt_ZFDJ.Checked = False Then
                If chkzt_YXDJ.Checked Then SqlStr.Append(" and dj.[作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'")
                If chkzt_ZFDJ.Checked Then SqlStr.Append(" and dj.[作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'")
            End If
            If chkzt_XS.Checked = False Or chkzt_TH.Checked = False Then
                If chkzt_XS.Checked Then SqlStr.Append(" and dj.[退货]='销售'")
                If chkzt_TH.Checked Then SqlStr.Append(" and dj.[退货]='退货'")
            End If

            ' Exactly one row per product number reaches the outer query.
            SqlStr.Append(" GROUP by [djmx].[商品编号]  ")

            ' The grouped query becomes derived table mx. Its totals are joined to [新商品信息] for
            ' barcode, name, category and unit.
            Dim SqlStr_2 As String = "select mx.商品编号,新商品信息.[条形码],新商品信息.[商品名称],新商品信息.[类别],新商品信息.[单位],mx.数量,mx.金额,mx.成本金额,mx.毛利金额  from (" & SqlStr.ToString & ")   mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            Select Case Find_Type.ToLower
                Case "sql"              '针对窗体上的查询条件进行筛选
                    If Find_SP_Window_FLag Then Where_sqlstr = Me.UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)               '获得商品查询条件！！！

                Case "outform_in_sqlstr"
                    Where_sqlstr = Outform_in_Sqlstr
            End Select
            ' The product condition goes into the outer WHERE, so it can only remove whole product
            ' rows, never individual lines from a total.
            If Where_sqlstr <> "" Then SqlStr_2 &= " where (" & Where_sqlstr & ")"
            SqlStr_2 &= " order by mx.[商品编号]"
            '调用函数进行数据库搜索

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(SqlStr_2, SQLreader)

            DGV.DataSource = Nothing
            Dt = New DataTable          '这是必须的！
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQLreader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_txt
            CLass_Dgv.T_Sumcol_hjcols = SumCol_hjcols        '要求出合计的列，dataTable.compute() 
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()    '用于个性化保存DataGridView的列信息，以后可以应用到其他的窗体的DataGridView列信息个性化保存！！！

            ' 数据添加                    
            '－1、添加序列号
            '－2、添加合计行：一、这里包含了对记录的退货、作废、等被排除合计的行的赋值计算。二、也包含了对删除退货金额计算和赋值

            CLass_Dgv.OC_SQLreader_fill_DT()
            ' No column names are passed here, and no colouring or sum-row adjustment follows,
            ' because grouped rows have no 作废, 退货 or 业务类型 columns.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not (IsNothing(SQLreader)) Then      '如果窗体关闭会出错
                SQLreader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as the product-total mode, but grouped by product, colour and size, giving one row per
    ''' variant. Because of that, the stock button can look up stock per variant.
    ''' </summary>
    Private Sub Find_sp_tjyscm(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        btndisp_kcsl.Visible = True         '如果是按颜色尺码汇总进行的显示，则可以允许显示出商品的库存数量
        '对商品进行查询，将符合查询条件的记录填充到DataGridView控件来进行显示
        Dim SumCol_txt As String = "商品名称"
        Dim SumCol_hjcols() As String = {"数量", "金额", "成本金额", "毛利金额"}     '合计列的列表，还可包括金额和未收款，后面有用于判断
        Dim Where_sqlstr As String = ""
        Dim Gd_str As String, Sp_Str As String
        Dim SQLreader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Gd_str = ""        '清空过度变量，避免遗留值的影响
            Sp_Str = ""
            If optdjtype_zsd.Checked Then
                Gd_str = "[批发总表]"      '得到单头表的表名
                Sp_Str = "[批发明细表]"
            Else
                Gd_str = "[批发待审核单总表]"      '得到单头表的表名
                Sp_Str = "[批发待审核单明细表]"
            End If


            SqlStr = New Text.StringBuilder
            SqlStr.Append("select djmx.商品编号,颜色,尺码,SUM(djmx.统计用数量) AS 数量,SUM(djmx.金额) AS 金额,SUM(djmx.成本金额) AS 成本金额,SUM(djmx.毛利金额) AS 毛利金额  ")

            SqlStr.Append(" from  ").Append(Sp_Str).Append("  djmx left join ").Append(Gd_str).Append(" dj on [djmx].[单据编号]=[dj].[单据编号]")

            SqlStr.Append(" where dj.[日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###")

            '------------ 开始判断记录过滤条件       '进行具体数据的过滤！！！！！！！！
            If Txtdjbh.Text <> "" Then SqlStr.Append(" and djmx.[单据编号] like '%").Append(Sql_Text(Txtdjbh.Text)).Append("%'")
            If cmbck.Text <> "所有仓库" Then SqlStr.Append(" and dj.[仓库]='").Append(Sql_Text(cmbck.Text)).Append("'")
            If cmbywy.Text <> "" Then SqlStr.Append(" and dj.[业务员]='").Append(Sql_Text(cmbywy.Text)).Append("'")
            If cmbdjbz.Text <> "" Then SqlStr.Append(" and dj.[单据备注] like '%").Append(Sql_Text(cmbdjbz.Text)).Append("%'")
            If Uc_kh1.GetBh() <> "" Then SqlStr.Append(" and dj.[客户编号]='").Append(Sql_Text(Uc_kh1.GetBh())).Append("'")
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr.Append(" and  门店名称 = '" & Sql_Text(cmbStoreName.Text) & "'")
            If Find_SP_Window_FLag AndAlso (Me.UC_find_windows_sp1.Cmbys.Text <> "" Or Me.UC_find_windows_sp1.cmbcm.Text <> "") Then
                If Me.UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr.Append(" and djmx.颜色 ='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "'")
                If Me.UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr.Append(" and djmx.尺码 ='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'")
            End If
            Select Case cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(" and  应收款=0")
                Case "未结清"
                    SqlStr.Append(" and 应收款<>0")
                Case "未结清且超出了欠款期限"
                    SqlStr.Append(" and dj.收款期限<###" & Now.ToString(Mdl_全局变量.OC_format_DateTime) & "### and 应收款<>0")
            End Select

            If ChkYwlx_tk.Checked = False And ChkYwlx_xsth.Checked = False Then
                MessageBox.Show("至少需要选择一种业务类型！") : Exit Sub
            Else
                If ChkYwlx_tk.Checked = True And ChkYwlx_xsth.Checked = True Then       '这两种情况一样
                Else
                    If ChkYwlx_xsth.Checked Then SqlStr.Append(" and dj.[业务类型]='").Append(Mdl_全局变量.YwDj_Type.Pf_zsd).Append("'")
                    If ChkYwlx_tk.Checked Then SqlStr.Append(" and dj.[业务类型]='").Append(Mdl_全局变量.YwDj_Type.pf_cjtzd).Append("'")
                End If
            End If


            If chkzt_YXDJ.Checked = False Or chkzt_ZFDJ.Checked = False Then
                If chkzt_YXDJ.Checked Then SqlStr.Append(" and dj.[作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'")
                If chkzt_ZFDJ.Checked Then SqlStr.Append(" and dj.[作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'")
            End If
            If chkzt_XS.Checked = False Or chkzt_TH.Checked = False Then
                If chkzt_XS.Checked Then SqlStr.Append(" and dj.[退货]='销售'")
                If chkzt_TH.Checked Then SqlStr.Append(" and dj.[退货]='退货'")
            End If

            ' Colour and size join the product number in the grouping key, so each variant is
            ' totalled separately.
            SqlStr.Append(" GROUP by [djmx].[商品编号],[djmx].颜色,[djmx].尺码  ")

            ' 颜色 and 尺码 are passed through to the outer result, which is what disp_sp_ys_cm_kcsl
            ' reads.
            Dim SqlStr_2 As String = "select mx.商品编号,新商品信息.[条形码],新商品信息.[商品名称],新商品信息.[类别],新商品信息.[单位],mx.颜色,mx.尺码,mx.数量,mx.金额,mx.成本金额,mx.毛利金额  from (" & SqlStr.ToString & ")   mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            Select Case Find_Type.ToLower
                Case "sql"              '针对窗体上的查询条件进行筛选
                    If Find_SP_Window_FLag Then Where_sqlstr = Me.UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)               '获得商品查询条件！！！

                Case "outform_in_sqlstr"
                    Where_sqlstr = Outform_in_Sqlstr
            End Select
            If Where_sqlstr <> "" Then SqlStr_2 &= " where (" & Where_sqlstr & ")"
            SqlStr_2 &= " order by mx.[商品编号]"
            '调用函数进行数据库搜索

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(SqlStr_2, SQLreader)

            DGV.DataSource = Nothing
            Dt = New DataTable          '这是必须的！
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQLreader
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_txt
            CLass_Dgv.T_Sumcol_hjcols = SumCol_hjcols        '要求出合计的列，dataTable.compute() 
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()    '用于个性化保存DataGridView的列信息，以后可以应用到其他的窗体的DataGridView列信息个性化保存！！！

            ' 数据添加                    
            '－1、添加序列号
            '－2、添加合计行：一、这里包含了对记录的退货、作废、等被排除合计的行的赋值计算。二、也包含了对删除退货金额计算和赋值

            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not (IsNothing(SQLreader)) Then      '如果窗体关闭会出错
                SQLreader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' The list names both line-level and header-level cost and profit columns, so the same call
    ''' covers every display mode. Exceplist is empty.
    ''' </summary>
    Private Sub Check_Qx()
        '根据员工权限隐藏成本、毛利相关的列
        Dim Ygqxlist() As String = {"成本单价", "成本金额", "毛利金额", "毛利率", "合计成本金额", "合计毛利金额", "合计毛利率"}, Exceplist() As String = {}
        Call Set_DGV_YgQx(DGV, Ygqxlist, Exceplist)
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Header clicks are passed to CLass_Dgv by column index.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub


    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        ' The column-settings menu uses the same mode-dependent key as the queries, so changes
        ' apply to the current display mode only.
        Dim Dgvmenu_win As New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name(), Nothing, Nothing)


        With Dgvmenu_win
            ' The menu opens at the screen position of the mouse pointer, then is shown modally
            ' and disposed.
            .Left = Control.MousePosition.X
            .Top = Control.MousePosition.Y

            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook.Click
        ' Also reached from a grid double-click outside picker mode. Grouped modes are stopped by
        ' Check_Btn_Allow.
        If Check_Btn_Allow() = False Then Exit Sub
        Dim a As String = ""
        If IsNothing(DGV.CurrentRow) Then       '此页面使用双击事件，如果不加以判断会出错！！！
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If

        a = DGV.CurrentRow.Cells("单据编号").Value.ToString
        ' Opens the document whose number is in the current row, using the current document type.
        Look_YWDJ(Cur_Find_DJ_TYPE, a, False, False)
    End Sub

    Private Sub btncopydj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncopydj.Click
        If Check_Btn_Allow() = False Then Exit Sub
        Dim a As String = ""
        If IsNothing(DGV.CurrentRow) Then       '此页面使用双击事件，如果不加以判断会出错！！！
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If

        a = DGV.CurrentRow.Cells("单据编号").Value.ToString
        ' Same call as the view button, except the last argument is True.
        Look_YWDJ(Cur_Find_DJ_TYPE, a, False, True)
    End Sub

    Private Sub optdjtype_zsd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_zsd.CheckedChanged
        ' Both radio handlers compute the type from optdjtype_zsd. When the choice switches,
        ' CheckedChanged fires on the button losing the check and on the one gaining it, and the
        ' Checked test lets only the latter query.
        Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked, Mdl_全局变量.YwDj_Type.Pf_zsd, Mdl_全局变量.YwDj_Type.Pf_ydd)
        '只有当这个mdi子窗体的visible为true才执行.fin ,否则会重复执行两次find_sp过程！
        If Me.Visible And optdjtype_zsd.Checked Then Find_sp("sql")
    End Sub

    Private Sub optdjtype_ydd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_ydd.CheckedChanged
        Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked, Mdl_全局变量.YwDj_Type.Pf_zsd, Mdl_全局变量.YwDj_Type.Pf_ydd)
        '只有当这个mdi子窗体的visible为true才执行.fin ,否则会重复执行两次find_sp过程！
        If Me.Visible And optdjtype_ydd.Checked Then Find_sp("sql")
    End Sub

    Private Sub Optdispmode_dj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_dj.CheckedChanged
        ' Each display-mode handler queries only when its button becomes checked, so one switch
        ' gives one query.
        If Me.Visible And Optdispmode_dj.Checked Then Find_sp("sql")
    End Sub

    Private Sub Optdispmode_mx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible And Optdispmode_mx.Checked Then Find_sp("sql")
    End Sub

    Private Sub Optdispmode_tjsp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_tjsp.CheckedChanged
        If Me.Visible And Optdispmode_tjsp.Checked Then Find_sp("sql")
    End Sub

    Private Sub Optdispmode_tjyscm_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_tjyscm.CheckedChanged
        If Me.Visible And Optdispmode_tjyscm.Checked Then Find_sp("sql")
    End Sub

    Private Sub btndelydd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelydd.Click
        If Check_Btn_Allow() = False Then Exit Sub
        ' Anything other than No, which is only Yes with this style, continues to the deletion.
        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim DelSuccess As Boolean = False  '标记是否删除成功
        Dim A() As String
        ReDim A(-1)

        ' Del_YWDJ always receives Pf_ydd, because this button is visible only when the current
        ' type is not Pf_zsd.
        If Select_Dgv_Rows(DGV, "单据编号", A, False, False, True, False) Then     '单选还是多选！！！
            Call Del_YWDJ(YwDj_Type.Pf_ydd, A, True, True)
            ' Sequence numbers are rewritten, and then the whole result is queried again so
            ' deleted documents disappear.
            CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Find_sp("sql")
        Else
            MsgBox("您还没有选中单据，请点击表格进行选择") : Exit Sub
        End If
    End Sub

    Private Sub btndj_cxzf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_cxzf.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        ' The document date stored by Ret_djbh must pass Check_JZ_Date, or nothing changes.
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        ' frmpf is created with ("", True) only so its Dj_CXZF method can be called. It is never
        ' shown and is disposed afterwards.
        Dim F As New frmpf("", True)
        If F.Dj_CXZF(Select_djbh(0)) Then
            ' The list is refreshed only when the operation reports success.
            Find_sp("sql")
        End If
        F.Dispose()
    End Sub

    Private Sub btndj_zf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_zf.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        Dim F As New frmpf("", True)
        ' Same sequence as cancel-void, calling Dj_ZF; the list is re-queried only on True.
        If F.Dj_ZF(Select_djbh(0)) Then
            Find_sp("sql")
        End If
        F.Dispose()
    End Sub

#Region "用于个性化DataGridView的不同的查询模式的名称"
    ''' <summary>
    ''' The key is form name, grid name and a mode suffix, such as Me.Name &amp; ".DGV.明细" in detail
    ''' mode; any other mode returns "". Queries, printing and the column menu all use it.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        '这是个性化保存DataGridView的列信息的名称的生成过程，再不同的窗体可能需要定制！！！！
        '这是运用从“窗体名称”+“DataGridView名称”+“显示方式”
        '即只要凡是多个不同的具体模式下，而DataGridView的设置又是不同的，就应该用此中方式！！！！
        If Optdispmode_dj.Checked Then
            Return Me.Name & "." & DGV.Name & ".单据"
        ElseIf Optdispmode_mx.Checked Then
            Return Me.Name & "." & DGV.Name & ".明细"
        ElseIf Optdispmode_tjsp.Checked Then
            Return Me.Name & "." & DGV.Name & ".汇总"
        Else
            Return ""
        End If
    End Function

    Private Function Check_Btn_Allow() As Boolean
        '根据当前的显示方式 来判断一些按钮是否可以使用，否则会弹出：当前处于XX显示方式，不可以进行此项操作的提示！
        If Optdispmode_tjsp.Checked Or Optdispmode_tjyscm.Checked Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return False
        Else
            Return True
        End If
    End Function
#End Region

    Private Sub btnprn_mult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn_mult.Click
        ' Opens the multi-print window modally and disposes it afterwards.
        Dim F As New Frmprndj_mult
        F.ShowDialog()
        F.Dispose()
    End Sub


    Private Sub btnchgbz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgbz.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        Dim F As New frminput_chg_bz
        ' If the remark cannot be loaded for this number and type, the dialog is disposed without
        ' being shown.
        If F.Load_dj_bz(Select_djbh(0), Cur_Find_DJ_TYPE) = False Then
            F.Dispose()
            Exit Sub
        End If
        ' Re-queries only when the remark dialog returns OK.
        If F.ShowDialog = Windows.Forms.DialogResult.OK Then
            Find_sp("sql")
        End If
        F.Dispose()
    End Sub

    Private Sub BtnDjsh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDjsh.Click
        If Check_Btn_Allow() = False Then Exit Sub

        Dim DelSuccess As Boolean = False  '标记是否删除成功
        Dim A() As String
        ReDim A(-1)
        ' Review works on the grid's selected rows; the type passed to Frmdjsh is always Pf_zsd.
        If Select_Dgv_Rows(DGV, "单据编号", A, False, False, True, False) Then     '单选还是多选！！！
            Dim P As New Frmdjsh(YwDj_Type.Pf_zsd, A)
            ' Results are re-queried only when the review dialog returns OK.
            If P.ShowDialog = Windows.Forms.DialogResult.OK Then
                Find_sp("sql")
            End If
        Else
            MsgBox("您还没有选中单据，请点击表格选择单据") : Exit Sub
        End If
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Only the right button opens the row menu, placed at the current screen position of
            ' the mouse pointer.
            proc_dgv_mouse_right(sender, e, Control.MousePosition, "")
        End If
    End Sub
    Private Sub 查看商品ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看商品ToolStripMenuItem.Click
        Look_Doc()
    End Sub

    Private Sub Look_Doc()
        Dim Cls_SP As New Class_SP
        If DGV.CurrentRow Is Nothing Then MsgBox("请先在表格中选中要查看的行！", MsgBoxStyle.Information) : Exit Sub
        ' Reads the 商品编号 cell of the current row and opens that product's view window.
        Cls_SP.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)
    End Sub

    Private Sub 查看客户ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看客户ToolStripMenuItem.Click
        Look_Kh()
    End Sub
    Private Sub Look_Kh()
        Dim Class_KH As New Class_Kh

        If DGV.CurrentRow Is Nothing Then MsgBox("请先在表格中选中要查看的行！", MsgBoxStyle.Information) : Exit Sub
        ' The grid holds the customer name, so Get_kh_BH converts it to a customer number before
        ' the view window opens.
        Class_KH.OPEN_window_KH_Look(Class_KH.Get_kh_BH(DGV.Rows(DGV.CurrentRow.Index).Cells("客户").Value.ToString))
    End Sub

    Private Sub btndisp_kcsl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndisp_kcsl.Click
        disp_sp_ys_cm_kcsl()
    End Sub
    ''' <summary>
    ''' 用于显示查询结果后，在结果上再查询出指定仓库中对应的商品款色码的库存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub disp_sp_ys_cm_kcsl()
        Dim Cls_SP As New Class_SP
        Dim Dt As New DataTable
        Dim Store_name As String
        Dim row As DataRow
        Dim ys, cm As String, kcsl As Decimal
        ' The local Dt shadows the field and now points at the table bound to DGV, so the column
        ' added below appears in the shown results.
        Dt = DGV.DataSource

        ' Exits if 库存 already exists; adding a second column with the same name to a
        ' DataColumnCollection would throw.
        If Check_Dt_ColName_Exist_Flag(Dt, "库存") Then Exit Sub

        ' Every row, including any appended totals row, gets a stock value computed from its own
        ' 商品编号, 颜色 and 尺码 cells.
        Dt.Columns.Add("库存", GetType(Decimal))
        For Each row In Dt.Rows
            Store_name = row.Item("商品编号").ToString
            ys = row.Item("颜色").ToString
            cm = row.Item("尺码").ToString
            ' Stock is looked up for the warehouse named in cmbck at the time of the click, which
            ' may differ from the one used by the last query.
            kcsl = Cls_SP.Get_SP_KCSL(Store_name, ys, cm, cmbck.Text)
            row.Item("库存") = kcsl
        Next
        ' Rebinding makes the grid generate the new column, which must exist before it is
        ' formatted below.
        DGV.DataSource = Dt
        DGV.Columns("库存").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("库存").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV.Columns("库存").Width = 80
    End Sub
End Class
