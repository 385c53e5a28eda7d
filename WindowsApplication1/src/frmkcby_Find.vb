' Searches the inventory overage documents, either the formal table [报溢单] or the pending table
' [报溢待审核单], and shows the results in one grid. The grid has three layouts: one row per document,
' one row per document line, or totals per product. The form runs in two ways. In "单选" mode a
' caller reads the picked document number from Select_djbh. Otherwise it offers viewing, voiding,
' un-voiding, deleting, approving and remark editing. Each search rebuilds SqlStr from the filter
' controls, fills a new DataTable through CLass_Dgv and then reapplies column restrictions. Option
' Compare Text makes the plain string comparisons in this file text-based.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmkcby_Find

    '此类用于存储 DGV 相关内容
    Private CLass_Dgv As New Class_SQLRD_DT_DGV

    ''' <summary>
    ''' The most recent query text. Every search overwrites it, and the product-totals search wraps
    ''' it as a subquery.
    ''' </summary>
    Private SqlStr As String            '查询语句
    ''' <summary>
    ''' Each search replaces this with a new table, which is handed to CLass_Dgv before the reader
    ''' is read into it.
    ''' </summary>
    Private Dt As New DataTable

    '商品、物料
    Private Item_Type As String = "商品"
    ''' <summary>
    ''' Result for a caller in "单选" mode. It holds at most one document number, and Ret_djbh resets
    ''' it to {""} before validating the current row, so a failed pick leaves an empty entry rather
    ''' than a stale number.
    ''' </summary>
    Public Select_djbh() As String
    ''' <summary>
    ''' Parallel to Select_djbh. It holds the picked row's 日期 so the void and remark actions can
    ''' pass it to Check_JZ_Date.
    ''' </summary>
    Private Select_rq() As Date

    ''' <summary>
    ''' 当前的单据类型： 正式单、暂存单
    ''' </summary>
    ''' <remarks></remarks>
    Private _Cur_Find_DJ_TYPE As String
    ''' <summary>
    ''' Only "单选" has a meaning here. The Cur_Find_DJ_TYPE setter reads it, so it must be assigned
    ''' before that setter runs for the pick-mode button hiding to take effect.
    ''' </summary>
    Private Work_State_str As String = ""               '窗体现在处于什么状态（查找 还是  单选）
    ''' <summary>
    ''' True while the product filter panel is expanded. Only then does a "sql" search use the
    ''' panel's criteria and its 颜色/尺码 boxes.
    ''' </summary>
    Private Find_SP_Window_FLag As Boolean = False

    ''' <summary>
    ''' The form runs its permission check for viewing documents immediately after
    ''' InitializeComponent and closes itself if the check fails.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        SetIcon(Me)

        '没有查看权限则关闭窗体
        If OC_Check_Ygqx("库存报溢_查看单据", True, "") = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Stores the mode first and then assigns Cur_Find_DJ_TYPE, because that setter reads
    ''' Work_State_str when it hides the action buttons. In "单选" mode FullRowSelect is set so the
    ''' current row identifies one document. The function returns True in every case.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "单选"
                BtnSelect_djbh.Visible = True
                '修改多选设置
                DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            Case Else
                BtnSelect_djbh.Visible = False

        End Select

        Cur_Find_DJ_TYPE = YwDj_Type.By_zsd
        Return True
    End Function


    ''' <summary>
    ''' Load resets the type to formal documents and fills the date pickers and the warehouse, store
    ''' and product filter controls. It does not search; the CheckedChanged handlers skip searching
    ''' until the form is visible.
    ''' </summary>
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cur_Find_DJ_TYPE = YwDj_Type.By_zsd

        DTPrq1.Value = Get_UpMonth_First_Date000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()

        Fill_Ck(cmbck, YwDj_Type.By_zsd, True, True, True)
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1.Panyscm.Visible = True

        Fill_StoreName(Me.cmbStoreName, True, True, True)


    End Sub

    ''' <summary>
    ''' A grid double-click shares this handler. In "单选" mode it returns the current row's document
    ''' number and closes a modal form with OK. In other modes it opens the document through
    ''' btnlook_Click.
    ''' </summary>
    Private Sub BtnSelect_djbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_djbh.Click, DGV.DoubleClick
        If Check_Btn_Allow() = False Then Exit Sub

        If BtnSelect_djbh.Visible Then
            If Ret_djbh() Then DialogResult = DialogResult.OK
        Else
            btnlook_Click(DGV, e)

        End If
    End Sub

#Region "设置选定单号"
    ''' <summary>
    ''' Enter only acts in "单选" mode, where it behaves like the select button. In every other mode
    ''' the key is ignored.
    ''' </summary>
    Private Sub DGV_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then
            If BtnSelect_djbh.Visible Then
                If Check_Btn_Allow() = False Then Exit Sub
                If Ret_djbh() Then DialogResult = DialogResult.OK

            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Validates the current grid row and copies its 单据编号 and 日期 into the one-element arrays. It
    ''' returns False with a message when there is no current row or the number is empty. It returns
    ''' False silently when the 日期 cell does not hold a date.
    ''' </summary>
    Private Function Ret_djbh() As Boolean
        ReDim Select_djbh(0)
        Select_djbh(0) = ""

        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Ret_djbh = False
            Exit Function
        End If

        '判断是否是空值，如果是空值则不可以删除
        Dim T_I_Row As Integer = DGV.CurrentRow.Index
        ' Rows without a real date are rejected here before any cell is read as a document number.
        If IsDate(DGV.Rows(T_I_Row).Cells("日期").Value) = False Then Ret_djbh = False : Exit Function

        With DGV

            ReDim Select_djbh(0)
            Select_djbh(0) = .Rows(.CurrentRow.Index).Cells("单据编号").Value.ToString
            ReDim Select_rq(0)
            Select_rq(0) = .Rows(.CurrentRow.Index).Cells("日期").Value
            If Select_djbh(0) = "" Then
                MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
                Return False
            End If
        End With
        Ret_djbh = True
    End Function
#End Region

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The print header has two lines, the start time and the end time, joined by CR LF. The
        ' grid name passed in selects the print settings for the current display mode.
        Dim T_inputform As New frmprndgv(Me.DGV, Get_Tab_Dgv_Name, "报溢单", "起始时间:" & DTPrq1.Text & Chr(13) & Chr(10) & _
                                                                            "终止时间:" & Me.DTPrq2.Text)
        If IsNothing(T_inputform) OrElse T_inputform.IsDisposed Then Exit Sub

        T_inputform.ShowDialog()
        T_inputform.Dispose()
    End Sub

    '开始查询
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp("sql")
    End Sub

#Region "查询入口"

    ''' <summary>
    ''' Find_Type "sql" takes product criteria from the panel, and "outform_in_sqlstr" takes a
    ''' ready-made condition supplied by the caller. The comparison is case-insensitive through
    ''' ToLower, and any other value adds no product condition. Each checked display mode runs its
    ''' own query, and any one that errors shows a message instead of throwing.
    ''' </summary>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' A search stops before touching the grid when neither status box is ticked or no
        ' warehouse is chosen.
        If Check_Start_Find_Condition() = False Then Exit Sub

        If Optdispmode_dj.Checked Then Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_mx.Checked Then Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_tj.Checked Then Find_sp_tj(Find_Type, Outform_in_Sqlstr)
    End Sub

    ''' <summary>
    ''' Setting this property also re-lays out the search panel, so use it rather than the field
    ''' when the panel must follow the flag.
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

    Private Sub btnfind_sp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfind_sp.Click
        Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub
    ''' <summary>
    ''' This keeps the search panel tall enough to show the product criteria control whenever that
    ''' control changes size while the product filter is shown.
    ''' </summary>
    Private Sub UC_find_windows_sp1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
    ''' <summary>
    ''' Collapsed, the search panel is as tall as Pandj. Expanded, it reaches the bottom of the
    ''' product filter control.
    ''' </summary>
    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            '隐藏高级查询功能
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
    ''' The setter switches the action buttons by document type. Formal documents show void and
    ''' un-void, which are enabled by one permission, and hide delete and approve. Pending documents
    ''' show delete and approve under their own permissions. Remark editing is enabled by a
    ''' type-specific permission. Pick mode then hides view, delete, void, un-void and remarks, but
    ''' leaves approve as the type rule set it.
    ''' </summary>
    Public Property Cur_Find_DJ_TYPE() As String
        Get
            Return _Cur_Find_DJ_TYPE
        End Get
        Set(ByVal value As String)
            _Cur_Find_DJ_TYPE = value

            If _Cur_Find_DJ_TYPE = YwDj_Type.By_zsd Then
                btndelydd.Visible = False
                BtnDjsh.Visible = False
                btndj_cxzf.Visible = True
                btndj_zf.Visible = True
                btndj_cxzf.Enabled = OC_Check_Ygqx("库存报溢_正式单_作废", False, "")
                btndj_zf.Enabled = OC_Check_Ygqx("库存报溢_正式单_作废", False, "")

                btnchgbz.Enabled = OC_Check_Ygqx("库存报溢_正式单_修改备注", False, "")
            Else
                btndelydd.Visible = True
                BtnDjsh.Visible = True
                BtnDjsh.Enabled = OC_Check_Ygqx("库存报溢_存为正式单", False, "")
                btndelydd.Enabled = OC_Check_Ygqx("库存报溢_待审核单_删除", False, "")
                btndj_cxzf.Visible = False
                btndj_zf.Visible = False

                btnchgbz.Enabled = OC_Check_Ygqx("库存报溢_待审核单_更改", False, "")
            End If

            If Work_State_str = "单选" Then
                btnlook.Visible = False
                btndelydd.Visible = False
                btndj_cxzf.Visible = False
                btndj_zf.Visible = False
                btnchgbz.Visible = False

            End If

        End Set
    End Property


#End Region

#Region "明细"
    ''' <summary>
    ''' Detail search, one row per document line. The totals row sums 报溢数量 and 报溢金额 and puts its
    ''' label in the 商品名称 column.
    ''' </summary>
    Private Sub Find_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim sumcol_hjcols() As String = {"报溢数量", "报溢金额"}
        Dim sumcol_Text As String = "商品名称"
        Dim DGV_T_SumRow_CB_IN_col() As String = {"作废"}
        Dim DGV_T_SumRow_CB_IN_Value() As String = {"作废"}

        Dim sp_sql_str As String = ""
        Dim SQLRDR As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor
        Try
            '------------------------------------------------------
            Dim table_name As String = ""
            ' The optdjtype_zsd box chooses between the formal table and the pending table. The
            ' same choice is made in all three searches.
            If Me.optdjtype_zsd.Checked Then
                table_name = "[报溢单]"

            Else
                table_name = "[报溢待审核单]"

            End If

            SqlStr = "select 单据编号, 日期, 仓库, 作废"
            SqlStr &= "," & table_name & ".[商品编号],[条形码],[商品名称],[颜色],[尺码],[类别],[单位]"
            SqlStr &= "," & table_name & ".成本单价, 报溢数量, 成本金额 as 报溢金额,备注,工号,门店名称"
            SqlStr &= ",[货架号],[产地]"
            SqlStr &= " from " & table_name
            ' The left join keeps lines whose product code has no match in 新商品信息; their product
            ' columns come back empty.
            SqlStr &= " left join [新商品信息] on " & table_name & ".[商品编号]=[新商品信息].[商品编号] "

            ' Both bounds are inclusive. They are formatted with OC_format_DateTime and wrapped in
            ' the delimiters written here.
            SqlStr &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & _
                        "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            ' The number filter is a substring match. Single quotes in user text are doubled
            ' before being embedded. "所有仓库" and an empty or "所有门店" store mean no filter.
            If Me.Txtdjbh.Text <> "" Then SqlStr &= " and [单据编号] like '%" & Replace(Txtdjbh.Text, "'", "''") & "%'"
            If Me.cmbck.Text <> "所有仓库" Then SqlStr &= " and [仓库]='" & Replace(cmbck.Text, "'", "''") & "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr &= " and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'"


            ' With both status boxes ticked, no 作废 condition is added. With one ticked, only that
            ' status is kept.
            If Me.chkzt_YXDJ.Checked = True And Me.chkzt_ZFDJ.Checked = True Then
            Else
                If Me.chkzt_YXDJ.Checked = True Then SqlStr &= " and [作废]='" & YwDj_Zt.YXDJ & "'"

                If Me.chkzt_ZFDJ.Checked = True Then SqlStr &= " and [作废]='" & YwDj_Zt.ZFDJ & "'"

            End If

            '开始增加筛选条件
            Select Case Find_Type.ToLower
                ' Panel criteria count only while the panel is expanded, so a collapsed panel
                ' never narrows the search even if it still holds values.
                Case "sql"
                    If Find_SP_Window_FLag Then
                        sp_sql_str = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If

                Case "outform_in_sqlstr"
                    sp_sql_str = Outform_in_Sqlstr

            End Select
            ' The detail query joins 新商品信息 directly, so the product condition is appended as is.
            ' The other two modes need a 商品编号 subquery for the same condition.
            If sp_sql_str <> "" Then SqlStr &= " and (" & sp_sql_str & ")"

            '-------------------------------------------------------------------------------------
            '上面的是高级查询通用的部分，下面的是个人添加的查询
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr &= " and 颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr &= " and 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"

            ' Lines are grouped by document and then ordered by the table's id within each
            ' document.
            SqlStr &= " order by [单据编号]," & table_name & ".[id] "

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, SQLRDR)

            ' Clearing DataSource before the new table is bound detaches the grid from the
            ' previous result while CLass_Dgv rebuilds it.
            Dt = New DataTable
            Me.DGV.DataSource = Nothing

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQLRDR
            CLass_Dgv.T_Dgv = Me.DGV

            CLass_Dgv.T_Sumcol_Text = sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = sumcol_hjcols

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name

            ' The steps run in a fixed order. The reader fills Dt, the totals row is appended, and
            ' then the table is bound to DGV. The voided-row colouring and Check_Qx run only after
            ' the grid has its columns.
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(DGV_T_SumRow_CB_IN_col, DGV_T_SumRow_CB_IN_Value, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")

            Check_Qx()

        Catch ex As Exception
            MsgBox("查找报溢单出错！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)

        Finally
            ' The Finally block closes the reader and restores the cursor and progress prompt on
            ' success and on error alike.
            If Not IsNothing(SQLRDR) Then SQLRDR.Close()

            Me.Cursor = Cursors.Default
            Call Prompt_Proc_Close()
        End Try

    End Sub

#End Region

#Region "汇总"
    ''' <summary>
    ''' Product totals. The inner query groups the filtered lines by 商品编号. For example, two lines of
    ''' one product with 报溢数量 3 and 2 and 成本金额 30 and 20 become one row with 报溢数量 5 and 报溢金额 50. The
    ''' result has no 单据编号, 日期 or 作废 column, so Check_Btn_Allow blocks document actions here and no
    ''' voided colouring is applied.
    ''' </summary>
    Private Sub Find_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim sumcol_hjcols() As String = {"报溢数量", "报溢金额"}
        Dim sumcol_Text As String = "商品名称"

        Dim sp_sql_str As String = ""
        Dim SQLRDR As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor
        Try
            '------------------------------------------------------
            Dim table_name As String = ""
            If Me.optdjtype_zsd.Checked Then
                table_name = "[报溢单]"

            Else
                table_name = "[报溢待审核单]"

            End If

            SqlStr = "select 商品编号,sum(报溢数量) as 报溢数量,sum(成本金额) as 报溢金额  from " & table_name
            SqlStr &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & _
                        "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Me.Txtdjbh.Text <> "" Then SqlStr &= " and [单据编号] like '%" & Replace(Txtdjbh.Text, "'", "''") & "%'"
            If Me.cmbck.Text <> "所有仓库" Then SqlStr &= " and [仓库]='" & Replace(cmbck.Text, "'", "''") & "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr &= " and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'"

            If Me.chkzt_YXDJ.Checked = True And Me.chkzt_ZFDJ.Checked = True Then
            Else
                If Me.chkzt_YXDJ.Checked = True Then SqlStr &= " and [作废]='" & YwDj_Zt.YXDJ & "'"

                If Me.chkzt_ZFDJ.Checked = True Then SqlStr &= " and [作废]='" & YwDj_Zt.ZFDJ & "'"

            End If

            '开始增加筛选条件
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag Then
                        sp_sql_str = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If

                Case "outform_in_sqlstr"
                    sp_sql_str = Outform_in_Sqlstr

            End Select
            ' The product condition is phrased against 新商品信息 as a subquery, because this inner
            ' query has no join.
            If sp_sql_str <> "" Then SqlStr &= " and 商品编号 in ( select 商品编号 from 新商品信息 where " & sp_sql_str & ")"

            '-------------------------------------------------------------------------------------
            '上面的是高级查询通用的部分，下面的是个人添加的查询
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr &= " and 颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr &= " and 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"

            SqlStr &= " group by 商品编号"

            '-----------------
            Dim T_SqlStr As String = ""
            ' The outer query left-joins product details onto the grouped totals, so a product
            ' missing from 新商品信息 still shows its totals.
            T_SqlStr = "Select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,dj.报溢数量,dj.报溢金额 "
            T_SqlStr &= " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号"

            T_SqlStr &= " order by dj.商品编号 "

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(T_SqlStr, SQLRDR)

            Dt = New DataTable
            Me.DGV.DataSource = Nothing

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQLRDR
            CLass_Dgv.T_Dgv = Me.DGV

            CLass_Dgv.T_Sumcol_Text = sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = sumcol_hjcols

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()

            CLass_Dgv.OC_SQLreader_fill_DT()
            ' Nothing is passed for the status arguments because this result has no 作废 column.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            Check_Qx()

        Catch ex As Exception
            MsgBox("查找报溢单出错！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)

        Finally
            If Not IsNothing(SQLRDR) Then SQLRDR.Close()

            Me.Cursor = Cursors.Default
            Call Prompt_Proc_Close()
        End Try

    End Sub
#End Region

#Region "单据"

    ''' <summary>
    ''' Runs after every grid fill and after the grid settings dialog. Both can rebuild or restyle
    ''' the columns, so Set_DGV_YgQx must be reapplied to the cost price and amount columns each
    ''' time.
    ''' </summary>
    Private Sub Check_Qx()
        Dim YgQx_ColName() As String = {"成本单价", "报溢金额", "合计金额"}
        Dim VisibleCol_Name() As String = {}

        Call Set_DGV_YgQx(Me.DGV, YgQx_ColName, VisibleCol_Name)
    End Sub

    ''' <summary>
    ''' Document search, one row per document. The totals row sums 合计数量 and 合计金额 and puts its label
    ''' in the 作废 column.
    ''' </summary>
    Private Sub Find_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")

        Dim sumcol_hjcols() As String = {"合计数量", "合计金额"}
        Dim sumcol_Text As String = "作废"

        Dim sp_sql_str As String = ""
        Dim SQLRDR As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor
        Try
            '------------------------------------------------------
            Dim table_name As String = ""
            If Me.optdjtype_zsd.Checked Then
                table_name = "[报溢单]"

            Else
                table_name = "[报溢待审核单]"

            End If

            ' The table repeats the header columns on every line, so DISTINCT collapses a
            ' document's lines into one row. A document with three lines gives one row.
            SqlStr = "select distinct 单据编号, 日期, 仓库, 作废"

            SqlStr &= " ,合计数量,合计金额,单据备注,工号,门店名称,机器编号"
            SqlStr &= " from " & table_name


            SqlStr &= " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & _
                        "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Me.Txtdjbh.Text <> "" Then SqlStr &= " and [单据编号] like '%" & Replace(Txtdjbh.Text, "'", "''") & "%'"
            If Me.cmbck.Text <> "所有仓库" Then SqlStr &= " and [仓库]='" & Replace(cmbck.Text, "'", "''") & "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr &= " and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'"


            If Me.chkzt_YXDJ.Checked = True And Me.chkzt_ZFDJ.Checked = True Then
            Else
                If Me.chkzt_YXDJ.Checked = True Then SqlStr &= " and [作废]='" & YwDj_Zt.YXDJ & "'"

                If Me.chkzt_ZFDJ.Checked = True Then SqlStr &= " and [作废]='" & YwDj_Zt.ZFDJ & "'"

            End If

            '开始增加筛选条件
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag Then
                        sp_sql_str = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If

                Case "outform_in_sqlstr"
                    sp_sql_str = Outform_in_Sqlstr

            End Select
            ' A document is kept when at least one of its lines' 商品编号 matches the product
            ' condition.
            If sp_sql_str <> "" Then SqlStr &= " and [商品编号] in (select [商品编号] from [新商品信息] where " & sp_sql_str & ")"

            '-------------------------------------------------------------------------------------
            '上面的是高级查询通用的部分，下面的是个人添加的查询
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr &= " and 颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr &= " and 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"

            SqlStr &= " order by [单据编号]"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, SQLRDR)

            Dt = New DataTable
            Me.DGV.DataSource = Nothing

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQLRDR
            CLass_Dgv.T_Dgv = Me.DGV

            CLass_Dgv.T_Sumcol_Text = sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = sumcol_hjcols

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name

            CLass_Dgv.OC_SQLreader_fill_DT()

            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")

            CLass_Dgv.OC_Dt_To_Dgv()

            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")

            Check_Qx()

        Catch ex As Exception
            MsgBox("查找报溢单出错！" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & ex.Message, MsgBoxStyle.Critical)

        Finally
            If Not IsNothing(SQLRDR) Then SQLRDR.Close()

            Me.Cursor = Cursors.Default
            Call Prompt_Proc_Close()
        End Try
    End Sub
#End Region

#Region "查询公用"
    ''' <summary>
    ''' Builds the key under which print and grid settings are stored, separately per display mode.
    ''' If the form's Name is frmkcby_Find, detail mode gives "frmkcby_Find.DGV.明细". The key is
    ''' empty when no mode is checked.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        If Me.Optdispmode_dj.Checked Then
            Return Me.Name & "." & Me.DGV.Name & ".单据"
        ElseIf Me.Optdispmode_mx.Checked Then
            Return Me.Name & "." & Me.DGV.Name & ".明细"
        ElseIf Me.Optdispmode_tj.Checked Then
            Return Me.Name & "." & Me.DGV.Name & ".汇总"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Validation runs before any query is built. An empty warehouse box is rejected, while "所有仓库"
    ''' passes and means no warehouse filter.
    ''' </summary>
    Private Function Check_Start_Find_Condition() As Boolean
        If Me.chkzt_YXDJ.Checked = False And Me.chkzt_ZFDJ.Checked = False Then
            MessageBox.Show("至少需要选择一个作废！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        If Me.cmbck.Text = "" Then
            MessageBox.Show("请先选择一个仓库！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Return True
    End Function
#End Region

#Region "按钮是否禁用"
    Private Sub btnprn_mult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn_mult.Click
        Dim Frm_prn_mult As New Frmprndj_mult
        Frm_prn_mult.ShowDialog()
        Frm_prn_mult.Dispose()
    End Sub


#End Region

#Region "Dgv设置"
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim _frmdgvemnu As frmDgvMenu

        '利用frmdgvmenu 可以在显示窗体的时候就修改表格的样式，关闭窗体后会自动保存设置信息
        _frmdgvemnu = New frmDgvMenu(Me, Me.DGV, Get_Tab_Dgv_Name, Nothing, Nothing)
        ' The settings dialog opens at the mouse position and saves its own changes. Check_Qx runs
        ' afterwards because the dialog may have changed column visibility.
        _frmdgvemnu.Left = MousePosition.X
        _frmdgvemnu.Top = MousePosition.Y
        _frmdgvemnu.ShowDialog()
        _frmdgvemnu.Dispose()

        Check_Qx()

    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting is delegated to CLass_Dgv, which holds the table bound by the last search.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
#End Region

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Call Me.Close()

    End Sub

#Region "查看数据"
    ''' <summary>
    ''' Opens the current row's document with the document type currently selected, so it has to
    ''' follow optdjtype_zsd.
    ''' </summary>
    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook.Click
        If Check_Btn_Allow() = False Then Exit Sub

        Dim T_djbh As String = ""
        '修改为查看、修改单据内容

        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If

        T_djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString

        Call Look_YWDJ(Cur_Find_DJ_TYPE, T_djbh, False, False)

    End Sub
#End Region

    '暂存单和正式单的触发时间
    Private Sub optdjtype_zsd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_zsd.CheckedChanged
        ' Both type handlers compute the type from optdjtype_zsd, so the result is the same
        ' whichever box fires. Only the handler whose box became checked searches, so one switch
        ' runs one query, and never while the form is still hidden during load.
        Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked = True, YwDj_Type.By_zsd, YwDj_Type.By_ydd)
        If Me.Visible And optdjtype_zsd.Checked Then Call Find_sp("sql")
    End Sub

    Private Sub optdjtype_ydd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_ydd.CheckedChanged
        Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked = True, YwDj_Type.By_zsd, YwDj_Type.By_ydd)
        If Me.Visible And optdjtype_ydd.Checked Then Call Find_sp("sql")
    End Sub

    ''' <summary>
    ''' Switching the display mode re-runs the search in the new layout once the form is visible.
    ''' </summary>
    Private Sub Optdispmode_dj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_dj.CheckedChanged
        If Me.Visible And Optdispmode_dj.Checked Then Call Find_sp("sql")
    End Sub

    Private Sub Optdispmode_mx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible And Optdispmode_mx.Checked Then Call Find_sp("sql")
    End Sub

    Private Sub Optdispmode_tj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_tj.CheckedChanged
        If Me.Visible And Optdispmode_tj.Checked Then Call Find_sp("sql")
    End Sub

    ''' <summary>
    ''' Asks for confirmation before collecting the selection. After deleting, it renumbers the grid
    ''' and then re-queries, so rows that were removed disappear.
    ''' </summary>
    Private Sub btndelydd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelydd.Click
        If Check_Btn_Allow() = False Then Exit Sub

        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' This local array shadows the Select_djbh field, so a multi-row selection here never
        ' changes what a pick-mode caller reads.
        Dim Select_djbh() As String = {}

        If Select_Dgv_Rows(Me.DGV, "单据编号", Select_djbh, False, False, True, False) Then
            Call Del_YWDJ(YwDj_Type.By_ydd, Select_djbh, True, True)

            Call CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)

            Call Find_sp("sql")
        Else
            MsgBox("您还没有选中单据，请点击表格进行选择", MsgBoxStyle.OkOnly)
        End If

    End Sub

    ''' <summary>
    ''' Acts on one document, the current row. Check_JZ_Date must accept that document's date first.
    ''' The frmkcby instance is never shown; it only performs the operation, and the grid is
    ''' re-queried only when the operation reports success.
    ''' </summary>
    Private Sub btndj_cxzf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_cxzf.Click
        If Check_Btn_Allow() = False Then Exit Sub

        If Ret_djbh() = False Then Exit Sub

        If Check_JZ_Date(Select_rq(0)) = False Then
            Exit Sub
        End If

        Dim _frmkcby As New frmkcby(True)

        If IsNothing(_frmkcby) OrElse _frmkcby.IsDisposed Then Exit Sub

        If _frmkcby.Dj_CXZF(Select_djbh(0)) Then Call Find_sp("sql")

        _frmkcby.Dispose()

    End Sub

    ''' <summary>
    ''' Same sequence as un-voiding: the current row, then the date check, then a hidden frmkcby
    ''' instance. It re-queries only on success.
    ''' </summary>
    Private Sub btndj_zf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_zf.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Select_rq(0)) = False Then
            Exit Sub
        End If

        Dim _frmkcby As New frmkcby(True)
        If IsNothing(_frmkcby) OrElse _frmkcby.IsDisposed Then Exit Sub
        If _frmkcby.Dj_ZF(Select_djbh(0)) Then Call Find_sp("sql")
        _frmkcby.Dispose()
    End Sub

    Private Sub btnchgbz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgbz.Click
        If Check_Btn_Allow() = False Then Exit Sub          '如果执行条件不满足，直接退出

        If Ret_djbh() = False Then Exit Sub

        If Check_JZ_Date(Select_rq(0)) = False Then
            Exit Sub
        End If

        Dim _Frm As New frminput_chg_bz
        ' Load_dj_bz receives the current document type so it reads the right table. If loading
        ' fails, the dialog is disposed without being shown.
        If _Frm.Load_dj_bz(Select_djbh(0), Cur_Find_DJ_TYPE) = False Then
            _Frm.Dispose()
            Exit Sub
        End If
        If _Frm.ShowDialog = DialogResult.OK Then
            Call Find_sp("sql")
        End If
        _Frm.Dispose()
    End Sub

    Private Sub BtnDjsh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDjsh.Click
        If Check_Btn_Allow() = False Then Exit Sub          '如果执行条件不满足，直接退出

        Dim Select_djbh() As String = {}

        ' Approval works on every selected row, and its target type is the formal document type.
        ' The grid refreshes only when the approval dialog returns OK.
        If Select_Dgv_Rows(Me.DGV, "单据编号", Select_djbh, False, False, True, False) Then
            Dim _frmdjsh As New Frmdjsh(YwDj_Type.By_zsd, Select_djbh)

            '审核完单据，重新select，以刷新数据
            If _frmdjsh.ShowDialog = Windows.Forms.DialogResult.OK Then

                Call Find_sp("sql")
            End If
            _frmdjsh.Dispose()
        Else
            MsgBox("您还没有选中单据，请点击表格选择单据", MsgBoxStyle.OkOnly)
        End If

    End Sub

    ''' <summary>
    ''' Document actions need 单据编号 and 日期 in each row, which only the document and detail layouts
    ''' provide, so the product-totals layout refuses them.
    ''' </summary>
    Private Function Check_Btn_Allow() As Boolean
        If Optdispmode_tj.Checked Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Re-assigning the flag to itself runs Find_SP_Windows_Disp once the form is first shown,
        ' so the panel height matches the flag's initial state.
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

End Class
