' Provides a search window for stocktake documents, either formal ones or ones pending approval,
' from a chosen table. It shows the results in one grid in one of three modes: one row per
' document, one row per document line, or quantities totalled per product. Every query builds a
' SQL string from the form's filters and runs it through CNmain.RunSql. The reader is passed to
' the shared CLass_Dgv helper, which fills a new DataTable, adds a sum row and binds it, and then
' Check_Qx re-applies the column permissions. Set_Window_Work_State switches the form into
' single-select mode, where a chosen document number is returned to the caller in Select_djbh. The
' Cur_Find_DJ_TYPE setter decides which document actions are visible. With Option Compare Text,
' string tests such as Work_State_str = "单选" or cmbck.Text <> "所有仓库" ignore case.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class FrmKcpd_Find
    ' Class_SQLRD_DT_DGV 对象
    Private CLass_Dgv As New Class_SQLRD_DT_DGV

    ''' <summary>
    ''' Shared by all three query builders and overwritten by each query.
    ''' </summary>
    Private SqlStr As String
    Private Dt As New DataTable
    Private Item_Type As String = "商品"  ' 商品,配件
    ''' <summary>
    ''' Result for the caller in single-select mode. Ret_djbh always resets it to one element, which
    ''' is "" unless a valid row was chosen.
    ''' </summary>
    Public Select_djbh() As String
    ''' <summary>
    ''' Date of the row chosen by Ret_djbh. The void, cancel-void and remark buttons pass it to
    ''' Check_JZ_Date.
    ''' </summary>
    Private Select_rq() As DateTime

    Private _Cur_Find_DJ_TYPE As String
    ''' <summary>
    ''' Must be set through Set_Window_Work_State before Cur_Find_DJ_TYPE is assigned, because that
    ''' setter reads it to hide buttons.
    ''' </summary>
    Private Work_State_str As String = "" '窗体多功能调用时，窗体工作状态,单选:结果返回至单个主窗体变量，无显示功能。或多选：结果返回至表格中。

    ''' <summary>
    ''' Backing field for Find_SP_Window_FLag_SetAndRet. The query builders read it directly, and
    ''' they add the filter control's conditions only while it is True.
    ''' </summary>
    Private Find_SP_Window_FLag As Boolean = False '商品筛选条件窗口

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' The constructor checks the view permission after the controls exist. On failure it
        ' closes the form and skips the rest. Callers that open forms in this way check IsDisposed
        ' before use.
        SetIcon(Me)  '在窗体初始化时就加入运行图标
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Not OC_Check_Ygqx("库存盘点_查看单据", True, "") Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub frmpf_find_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' Assigning the flag to itself still runs the property setter, which re-applies the panel
        ' layout each time the form is activated.
        Me.Find_SP_Window_FLag_SetAndRet = Me.Find_SP_Window_FLag
    End Sub
    Private Sub btnfind_sp_Click(sender As System.Object, e As System.EventArgs) Handles btnfind_sp.Click
        ' Toggles the filter panel. The setter applies the new button text, visibility and panel
        ' height at once.
        Me.Find_SP_Window_FLag_SetAndRet = Not Me.Find_SP_Window_FLag
    End Sub
    '是否显示商品筛选条件窗口
    Public Property Find_SP_Window_FLag_SetAndRet As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal Value As Boolean)
            Find_SP_Window_FLag = Value
            ' Every assignment, even one with an unchanged value, refreshes the layout.
            Call Find_SP_Windows_Disp()
        End Set
    End Property
    '重置主窗体大小 
    Private Sub UC_find_windows_sp1_Resize(sender As System.Object, e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' The search panel grows to the filter control's bottom edge whenever that control changes
        ' size while it is shown.
        If Me.Find_SP_Window_FLag Then Me.Pan_find.Height = Me.UC_find_windows_sp1.Height + Me.UC_find_windows_sp1.Top
    End Sub


    '显示或隐藏商品筛选条件
    Private Sub Find_SP_Windows_Disp()
        ' When hidden, the search panel shrinks to the height of Pandj. When shown, it extends to
        ' the filter control's bottom edge. For example, Top 40 plus Height 120 gives a panel
        ' height of 160.
        If Me.Find_SP_Window_FLag = False Then
            Me.btnfind_sp.Text = "增加商品筛选条件▼"
            Me.UC_find_windows_sp1.Visible = False
            Me.Pan_find.Height = Me.Pandj.Height
        Else
            Me.btnfind_sp.Text = "隐藏商品筛选条件▲"
            Me.UC_find_windows_sp1.Visible = True
            Me.Pan_find.Height = Me.UC_find_windows_sp1.Top + Me.UC_find_windows_sp1.Height
        End If
    End Sub


    Public Property Cur_Find_DJ_TYPE() As String
        '当前准备查询的单据类型
        Get
            Return _Cur_Find_DJ_TYPE
        End Get
        Set(ByVal value As String)
            ' The type branch runs first and single-select mode runs second. In single-select mode
            ' the listed buttons therefore end up hidden whatever the type.
            _Cur_Find_DJ_TYPE = value
            '根据选择不同的单据类型，启用或禁用相关按钮
            If _Cur_Find_DJ_TYPE = YwDj_Type.Pd_zsd Then
                btndelydd.Visible = False
                BtnDjsh.Visible = False
                btndj_cxzf.Visible = True
                btndj_zf.Visible = True
                ' The cancel-void and void buttons share one permission check.
                btndj_cxzf.Enabled = OC_Check_Ygqx("库存盘点_正式单_作废", False, "")
                btndj_zf.Enabled = OC_Check_Ygqx("库存盘点_正式单_作废", False, "")
                btnchgbz.Enabled = OC_Check_Ygqx("库存盘点_正式单_修改备注", False, "")
            Else '待审核单
                btndelydd.Visible = True
                BtnDjsh.Visible = True
                ' Approval is offered only for pending documents, and BtnDjsh is not touched by
                ' the single-select block below.
                BtnDjsh.Enabled = OC_Check_Ygqx("库存盘点_存为正式单", False, "")
                btndelydd.Enabled = OC_Check_Ygqx("库存盘点_待审核单_删除", False, "")
                btndj_cxzf.Visible = False
                btndj_zf.Visible = False
                btnchgbz.Enabled = OC_Check_Ygqx("库存盘点_待审核单_更改", False, "")
            End If
            '如果是单选作业，则不能做其他作业
            If Work_State_str = "单选" Then
                btnlook.Visible = False '查看单据
                btndelydd.Visible = False '删除待审核单、删除单据
                btndj_cxzf.Visible = False '撤消单据
                btndj_zf.Visible = False '作废单据
                btnchgbz.Visible = False '更改单据备注
            End If
        End Set
    End Property
    '设定窗体调用时工作状态（单选方式：查询后，用户选择后返回。多选方式:查询后，将选择结果返回至窗体相应主体中）
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        ' Stored before the type is reassigned below, so that the setter sees the new state.
        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "单选"
                Me.BtnSelect_djbh.Visible = True
                ' Full-row selection lets a click or a double-click pick a whole document row for
                ' return.
                DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Case Else
                Me.BtnSelect_djbh.Visible = False
        End Select
        '根据选择不同的单据类型，启用或禁用相关按钮
        Me.Cur_Find_DJ_TYPE = YwDj_Type.Pd_zsd
        Return True
    End Function

    Private Sub my_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Assigned here as well so the buttons are set up even when Set_Window_Work_State was
        ' never called.
        Cur_Find_DJ_TYPE = YwDj_Type.Pd_zsd '初始化单据类型

        ' The default range runs from the first day of the previous month at 00:00:00 to today at
        ' 23:59:59. The queries use between, which includes both ends.
        DTPrq1.Value = Get_UpMonth_First_Date000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()
        '填充仓库下拉列表
        Fill_Ck(cmbck, YwDj_Type.Pd_zsd, True, True, True)
        '填充商品多条件图形化查找窗体
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        ' The Panyscm panel of the filter control is made visible explicitly after filling.
        UC_find_windows_sp1.Panyscm.Visible = True

        Call Fill_StoreName(Me.cmbStoreName, True, True, True)
    End Sub

    ''' <summary>
    ''' Shared by the select button and a grid double-click. In single-select mode it returns the
    ''' current row and closes with OK. Otherwise the double-click opens the document viewer. Both
    ''' paths are blocked in the per-product mode.
    ''' </summary>
    Private Sub BtnSelect_djbh_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect_djbh.Click, DGV.DoubleClick
        If Me.Check_Btn_Allow = False Then Exit Sub
        If BtnSelect_djbh.Visible = True Then
            If Me.Ret_djbh() Then Me.DialogResult = DialogResult.OK
        Else
            btnlook_Click(DGV, e)
        End If
    End Sub

    Private Sub DGV_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Enter confirms the selection only in single-select mode. In other modes the key gets no
        ' special handling here.
        If e.KeyCode = Keys.Enter Then
            If BtnSelect_djbh.Visible = True Then
                If Me.Check_Btn_Allow() AndAlso Me.Ret_djbh() Then
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End If
    End Sub

    '返回单号
    Private Function Ret_djbh() As Boolean
        ' Reset first so that every failure path leaves Select_djbh(0) as "".
        ReDim Select_djbh(0)
        Select_djbh(0) = ""
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        ElseIf Not IsDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value) Then
            Return False
        Else
            ReDim Select_djbh(0)
            Select_djbh(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("单据编号").Value.ToString
            ReDim Select_rq(0)
            Select_rq(0) = CDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value)
            If Select_djbh(0) = "" Then
                MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
                Return False
            Else
                Return True
            End If
        End If
    End Function

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        ' The date range text is passed as the printout's header lines. Get_Tab_Dgv_Name ties the
        ' print layout to the current display mode.
        Dim frm As frmprndgv = New frmprndgv(DGV, Get_Tab_Dgv_Name, "盘点单", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub BtnFind_Click(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        ' "sql" means the product conditions come from this form's filter control.
        Find_sp("sql")
    End Sub
    ''' <summary>
    ''' A public entry point, so another form can run the search with its own product condition by
    ''' passing "outform_in_sqlstr" and the WHERE fragment. Find_Type is compared in lower case. Any
    ''' other value adds no product condition. Only the checked display-mode option decides which
    ''' builder runs.
    ''' </summary>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        If Not Check_Start_Find_Condition() Then Exit Sub
        If Optdispmode_dj.Checked Then Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_mx.Checked Then Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_tj.Checked Then Find_sp_tj(Find_Type, Outform_in_Sqlstr)
    End Sub


    Private Function Check_Start_Find_Condition() As Boolean
        ' Both status boxes unchecked would give an empty result. The builders depend on at least
        ' one being checked, because with both checked they add no 作废 condition.
        If Not Me.chkzt_YXDJ.Checked And Not Me.chkzt_ZFDJ.Checked Then
            MessageBox.Show("至少需要选择一个单据状态！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        ' An empty warehouse box stops the search. The text "所有仓库" is accepted and drops the
        ' warehouse filter in the builders.
        If Me.cmbck.Text = "" Then
            MessageBox.Show("请先选择一个仓库！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Return True
    End Function


#Region "查看 盘点单 详情"
    '查看 盘点单 详情
    Private Sub Find_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' The sum row puts its label in 商品名称 and totals the six quantity and amount columns listed
        ' next.
        Dim Sumcol_Text As String = "商品名称"
        Dim Sumcol_hjcols() As String = {"盘点数量", "盘点金额", "盘点前数量", "盘点前金额", "盈亏数量", "盈亏金额"}
        Dim SP_Query_STR As String = ""
        Dim rd As OleDb.OleDbDataReader = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim table_name As String = ""
            ' optdjtype_zsd selects the [盘点单] table. Otherwise the [盘点待审核单] table is queried.
            If optdjtype_zsd.Checked Then
                table_name = "[盘点单]"
            Else
                table_name = "[盘点待审核单]"
            End If
            SqlStr = "select 单据编号, 日期, 仓库, 盘点方式,作废"
            ' 商品编号 and 成本单价 are qualified with the document table because the join below also
            ' brings in [新商品信息], which has a 商品编号 column.
            SqlStr = SqlStr & "," & table_name & ".[商品编号],[条形码],[商品名称],[颜色],[尺码],[类别],[单位]"
            SqlStr = SqlStr & "," & table_name & ".成本单价, 盘点数量, 盘点金额,盘点前数量,盘点前金额,盈亏数量,盈亏金额,备注,工号,门店名称"
            SqlStr = SqlStr & ",[货架号],[产地]"
            SqlStr = SqlStr & " from " & table_name
            SqlStr = SqlStr & " left join [新商品信息] on " & table_name & ".[商品编号]=[新商品信息].[商品编号] "
            ' Dates are formatted with OC_format_DateTime before being placed into the SQL text.
            ' Every text value added afterwards has its single quotes doubled.
            Me.SqlStr = SqlStr & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Replace(Txtdjbh.Text, "'", "''") & "%'"
            If cmbck.Text <> "所有仓库" Then SqlStr = SqlStr & " and [仓库]='" & Replace(cmbck.Text, "'", "''") & "'"
            ' In this line mode the profit-or-loss filter works per line, so only lines with a
            ' non-zero 盈亏数量 remain.
            If chkDisp_Have_yk.Checked = True Then SqlStr = SqlStr & " and 盈亏数量<>0"
            ' A blank store box and "所有门店" both mean no store filter.
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr = SqlStr & " and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'"


            '检查单据是否作废
            If chkzt_YXDJ.Checked And chkzt_ZFDJ.Checked Then
            ElseIf chkzt_YXDJ.Checked Then
                SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.YXDJ & "'"
            ElseIf chkzt_ZFDJ.Checked Then
                SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.ZFDJ & "'"
            End If

            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag Then
                        ' The filter control's condition is read only while its panel is shown. A
                        ' hidden panel contributes nothing even if fields were filled earlier.
                        SP_Query_STR = Me.UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbck.Text) '获取用户在查询窗口中的查询条件
                    End If
                Case "outform_in_sqlstr" ' 在外面窗体中生成SQL查询语句
                    SP_Query_STR = Outform_in_Sqlstr
            End Select
            ' Because [新商品信息] is joined in this mode, the product condition is added directly in
            ' parentheses. The summary and per-product modes must use a 商品编号 subquery instead.
            If SP_Query_STR <> "" Then SqlStr = SqlStr & " and (" & SP_Query_STR & ")"
            '检查类型      
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr = SqlStr & " and 颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr = SqlStr & " and 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"

            ' Ordering by document number and then by the table's id keeps each document's lines
            ' together in id order.
            SqlStr = SqlStr & " order by [单据编号]," & table_name & ".[id] "
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' The reader is passed on to CLass_Dgv below and closed in Finally, whether the query
            ' succeeds or fails.
            CNmain.RunSql(SqlStr.ToString, rd)
            ' A new DataTable per query, so rows from the previous mode or filter are not carried
            ' over.
            Dt = New DataTable

            Me.DGV.DataSource = Nothing '清空表格的数据源
            ' All T_ settings are assigned before the OC_ calls that use them. The sequence is
            ' fill, add the sum row, bind, then colour.
            Me.CLass_Dgv.T_Dt = Dt
            Me.CLass_Dgv.T_SQLreader = rd
            Me.CLass_Dgv.T_Dgv = Me.DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()

            CLass_Dgv.OC_SQLreader_fill_DT()
            ' 作废 is passed for both column arguments here and in the summary mode. The per-product
            ' mode, which has no 作废 column, passes Nothing.
            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废") '将作废的单据标红
            ' Re-applied after each bind, because rebinding produces a new set of grid columns.
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找盘点单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            ' Exit Sub inside Catch still runs Finally, so the cursor and the progress prompt are
            ' restored on errors too.
            Exit Sub
        Finally
            If Not IsNothing(rd) Then rd.Close()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    '查看 盘点单 汇总
    Private Sub Find_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' In this mode the sum row label goes in 盘点方式, and the document-level 合计 columns are
        ' totalled.
        Dim Sumcol_Text As String = "盘点方式" '合计列标题所在列
        Dim Sumcol_hjcols() As String = {"合计盘点数量", "合计盘点金额", "合计盈亏数量", "合计盈亏金额"}
        Dim SP_Query_STR As String = ""
        Dim rd As OleDb.OleDbDataReader = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim table_name As String = ""
            If optdjtype_zsd.Checked Then
                table_name = "[盘点单]"
            Else
                table_name = "[盘点待审核单]"
            End If

            ' The header columns repeat on every line of a document, so distinct reduces the
            ' result to one row per document.
            SqlStr = "select distinct  单据编号, 日期, 仓库, 盘点方式,作废"
            SqlStr = SqlStr & " ,合计盘点数量,合计盘点金额,合计盈亏数量,合计盈亏金额,单据备注,工号,门店名称,机器编号"
            SqlStr = SqlStr & " from " & table_name
            Me.SqlStr = SqlStr & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Replace(Txtdjbh.Text, "'", "''") & "%'"
            If cmbck.Text <> "所有仓库" Then SqlStr = SqlStr & " and [仓库]='" & Replace(cmbck.Text, "'", "''") & "'"
            ' Here the profit-or-loss filter uses the document total 合计盈亏数量, unlike the line mode.
            If chkDisp_Have_yk.Checked = True Then SqlStr = SqlStr & " and 合计盈亏数量<>0"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr = SqlStr & " and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'"


            '检查单据是否作废
            If chkzt_YXDJ.Checked And chkzt_ZFDJ.Checked Then
            ElseIf chkzt_YXDJ.Checked Then
                SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.YXDJ & "'"
            ElseIf chkzt_ZFDJ.Checked Then
                SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.ZFDJ & "'"
            End If

            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag Then
                        SP_Query_STR = Me.UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbck.Text) '获取用户在查询窗口中的查询条件
                    End If
                Case "outform_in_sqlstr" ' 在外面窗体中生成SQL查询语句
                    SP_Query_STR = Outform_in_Sqlstr
            End Select
            ' The summary query has no product join, so the product condition is applied through a
            ' 商品编号 subquery on [新商品信息].
            If SP_Query_STR <> "" Then SqlStr = SqlStr & " and [商品编号] in (select [商品编号] from [新商品信息] where " & SP_Query_STR & ")"
            '检查类型      
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr = SqlStr & " and 颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr = SqlStr & " and 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"

            SqlStr = SqlStr & " order by [单据编号]  "
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, rd)
            Dt = New DataTable
            Me.DGV.DataSource = Nothing '清空表格的数据源
            Me.CLass_Dgv.T_Dt = Dt
            Me.CLass_Dgv.T_SQLreader = rd
            Me.CLass_Dgv.T_Dgv = Me.DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()


            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废") '将作废的单据标红
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找盘点单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(rd) Then rd.Close()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub


    '查看 盘点单 商品数量汇总
    Private Sub Find_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        ' The sum row label goes in 商品名称 and the six summed quantity and amount columns are
        ' totalled again.
        Dim Sumcol_Text As String = "商品名称" '合计列标题所在列
        Dim Sumcol_hjcols() As String = {"盘点数量", "盘点金额", "盘点前数量", "盘点前金额", "盈亏数量", "盈亏金额"}
        Dim SP_Query_STR As String = ""
        Dim rd As OleDb.OleDbDataReader = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim table_name As String = ""
            If optdjtype_zsd.Checked Then
                table_name = "[盘点单]"
            Else
                table_name = "[盘点待审核单]"
            End If

            ' The inner query groups the document lines by 商品编号 and totals each quantity and
            ' amount. All document filters act on lines before grouping.
            SqlStr = "select 商品编号,sum(盘点数量) as 盘点数量,sum(盘点金额) as 盘点金额,sum(盘点前数量) as 盘点前数量,sum(盘点前金额) as 盘点前金额,sum(盈亏数量) as 盈亏数量,sum(盈亏金额) as 盈亏金额 from " & table_name
            Me.SqlStr = SqlStr & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Replace(Txtdjbh.Text, "'", "''") & "%'"
            If cmbck.Text <> "所有仓库" Then SqlStr = SqlStr & " and [仓库]='" & Replace(cmbck.Text, "'", "''") & "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr = SqlStr & " and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'"

            '检查单据是否作废
            If chkzt_YXDJ.Checked And chkzt_ZFDJ.Checked Then
            ElseIf chkzt_YXDJ.Checked Then
                SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.YXDJ & "'"
            ElseIf chkzt_ZFDJ.Checked Then
                SqlStr = SqlStr & " and [作废]='" & YwDj_Zt.ZFDJ & "'"
            End If

            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag Then
                        SP_Query_STR = Me.UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbck.Text) '获取用户在查询窗口中的查询条件
                    End If
                Case "outform_in_sqlstr" ' 在外面窗体中生成SQL查询语句
                    SP_Query_STR = Outform_in_Sqlstr
            End Select
            ' The product condition limits which 商品编号 values are grouped.
            If SP_Query_STR <> "" Then SqlStr = SqlStr & " and 商品编号 in ( select 商品编号 from 新商品信息 where " & SP_Query_STR & ")"
            '检查类型
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr = SqlStr & " and 颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"

            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr = SqlStr & " and 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"

            '按商品编号分组
            SqlStr = SqlStr & " group by 商品编号"
            ' The outer query adds the product descriptions by joining the grouped totals to
            ' 新商品信息. A product code with no match still appears, with empty description columns.
            Dim Show_sql As String = ""
            Show_sql = "Select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,dj.盘点数量,dj.盘点金额,盘点前数量,盘点前金额,盈亏数量,盈亏金额 "
            Show_sql = Show_sql & " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号"
            ' The profit-or-loss filter is applied after grouping. For example, lines of +3 and -3
            ' for one product net to 0, so that product is hidden even though each line had a loss
            ' or gain.
            If chkDisp_Have_yk.Checked = True Then Show_sql = Show_sql & " where dj.盈亏数量<>0"
            Show_sql = Show_sql & " order by dj.商品编号 "
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(Show_sql.ToString, rd)
            Dt = New DataTable
            Me.DGV.DataSource = Nothing '清空表格的数据源
            Me.CLass_Dgv.T_Dt = Dt
            Me.CLass_Dgv.T_SQLreader = rd
            Me.CLass_Dgv.T_Dgv = Me.DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' No 作废 column exists in this mode, so Nothing is passed and no void colouring is
            ' applied afterwards.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找盘点单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(rd) Then rd.Close()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub


#End Region


#Region "权限处理 "

    Private Sub Check_Qx()
        ' The list holds cost and money columns from all three modes, since any one of them may be
        ' on screen. No second list is given.
        Call Set_DGV_YgQx(DGV, New String() {"成本单价", "盘点金额", "盘点前金额", "盈亏金额", "合计盘点金额", "合计盈亏金额"}, New String() {})
    End Sub

#End Region

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting is left to the helper, which holds the current table.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        ' The grid settings menu opens at the mouse position and is keyed by the current mode's
        ' name.
        Dim Fmd As frmDgvMenu = New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name, Nothing, Nothing)
        With Fmd
            .Left = MousePosition.X
            .Top = MousePosition.Y
            .ShowDialog()
            .Dispose()
        End With
        ' The menu can change the columns, so permissions are applied again afterwards.
        Check_Qx()
    End Sub

    ''' <summary>
    ''' Opens the current row's document as a view. Cur_Find_DJ_TYPE tells Look_YWDJ whether it is a
    ''' formal or a pending document.
    ''' </summary>
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles btnlook.Click
        '查看单据
        If Me.Check_Btn_Allow = False Then Exit Sub
        Dim djbh As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        Else
            djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString
            Look_YWDJ(Cur_Find_DJ_TYPE, djbh, False, False)
        End If
    End Sub

    Private Sub optdjtype_zsd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optdjtype_zsd.CheckedChanged
        ' Both type options share this formula, which reads only optdjtype_zsd. Either handler
        ' therefore sets the same type.
        Me.Cur_Find_DJ_TYPE = CStr(IIf(optdjtype_zsd.Checked, YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd))
        ' Switching fires CheckedChanged on both options. Only the newly checked one runs the
        ' query, and only once the form is visible, so loading does not query.
        If Me.Visible = True And optdjtype_zsd.Checked = True Then Me.Find_sp("sql")

    End Sub
    Private Sub optdjtype_ydd_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optdjtype_ydd.CheckedChanged
        Me.Cur_Find_DJ_TYPE = CStr(IIf(optdjtype_zsd.Checked, YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd))
        If Me.Visible = True And optdjtype_ydd.Checked = True Then Me.Find_sp("sql")

    End Sub

    Private Sub Optdispmode_dj_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Optdispmode_dj.CheckedChanged
        ' The same checked-and-visible rule applies to the display modes, so each switch runs
        ' exactly one query.
        If Me.Visible = True And Optdispmode_dj.Checked = True Then Me.Find_sp("sql")
    End Sub
    Private Sub Optdispmode_mx_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible = True And Optdispmode_mx.Checked = True Then Me.Find_sp("sql")
    End Sub
    Private Sub Optdispmode_tj_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Optdispmode_tj.CheckedChanged
        If Me.Visible = True And Optdispmode_tj.Checked = True Then Me.Find_sp("sql")
    End Sub

    Private Sub btndelydd_Click(sender As System.Object, e As System.EventArgs) Handles btndelydd.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim _Select_Dgv_Row_Value() As String = {} '返回选中的行号在表格中对应值
        ' Collects the 单据编号 of the selected grid rows. The deletion always targets the pending
        ' type Pd_ydd, which matches the button being visible only for pending documents.
        If Select_Dgv_Rows(DGV, "单据编号", _Select_Dgv_Row_Value, False, False, True, False) Then '设置返回所选择行的值
            Call Del_YWDJ(YwDj_Type.Pd_ydd, _Select_Dgv_Row_Value, True, True)
            ' Row numbers are rewritten before the requery that follows.
            CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Me.Find_sp("sql")
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品")
        End If
    End Sub

    Private Sub btndj_cxzf_Click(sender As System.Object, e As System.EventArgs) Handles btndj_cxzf.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        If Me.Ret_djbh() = False Then Exit Sub
        ' A document dated inside a period refused by Check_JZ_Date cannot be changed.
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        Dim Fmd As frmkcpd = New frmkcpd(True)
        ' Guards against a form that closed itself during construction.
        If Fmd Is Nothing OrElse Fmd.IsDisposed Then
            Exit Sub
        End If
        ' The grid is refreshed only when the operation reports success. The helper form is
        ' disposed either way.
        If Fmd.Dj_CXZF(Select_djbh(0)) Then Me.Find_sp("sql")
        Fmd.Dispose()
    End Sub

    Private Sub btndj_zf_Click(sender As System.Object, e As System.EventArgs) Handles btndj_zf.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        If Me.Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        Dim Fmd As frmkcpd = New frmkcpd(True)
        If Fmd Is Nothing OrElse Fmd.IsDisposed Then
            Exit Sub
        End If
        If Fmd.Dj_ZF(Select_djbh(0)) Then Me.Find_sp("sql")
        Fmd.Dispose()
    End Sub


    ''' <summary>
    ''' Gives a per-mode key such as "&lt;form name&gt;.&lt;grid name&gt;.明细". Print and grid
    ''' settings therefore keep separate layouts for the document, line and product views. If no
    ''' mode is checked, the key is "".
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        If Optdispmode_dj.Checked Then
            Get_Tab_Dgv_Name = Me.Name & "." & Me.DGV.Name & ".单据"
        ElseIf Optdispmode_mx.Checked Then
            Get_Tab_Dgv_Name = Me.Name & "." & Me.DGV.Name & ".明细"
        ElseIf Optdispmode_tj.Checked Then
            Get_Tab_Dgv_Name = Me.Name & "." & Me.DGV.Name & ".汇总"
        Else
            Get_Tab_Dgv_Name = ""
        End If
    End Function

    Private Function Check_Btn_Allow() As Boolean
        ' In the per-product mode a row is a product total rather than a document, so every
        ' document action is refused with a message.
        If Optdispmode_tj.Checked Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return False
        End If
        Return True
    End Function

    Private Sub btnprn_mult_Click(sender As System.Object, e As System.EventArgs) Handles btnprn_mult.Click
        Dim Fmd As Frmprndj_mult = New Frmprndj_mult()
        Fmd.ShowDialog()
        Fmd.Dispose()
    End Sub

    Private Sub btnchgbz_Click(sender As System.Object, e As System.EventArgs) Handles btnchgbz.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        If Me.Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        Dim Fmd As frminput_chg_bz = New frminput_chg_bz
        ' If the remarks cannot be loaded for the chosen document and type, the dialog is disposed
        ' without being shown.
        If Not Fmd.Load_dj_bz(Me.Select_djbh(0), Me.Cur_Find_DJ_TYPE) Then
            Fmd.Dispose()
            Exit Sub
        End If
        If Fmd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Find_sp("sql")
        End If
        Fmd.Dispose()
    End Sub

    Private Sub BtnDjsh_Click(sender As System.Object, e As System.EventArgs) Handles BtnDjsh.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        Dim _Select_Dgv_Row_Value() As String = {} '返回选中的行号在表格中对应值
        If Select_Dgv_Rows(DGV, "单据编号", _Select_Dgv_Row_Value, False, False, True, False) Then '设置返回所选择行的值
            ' The selected pending documents are handed to the approval dialog with Pd_zsd as the
            ' target type. The list is refreshed only when it returns OK.
            Dim Fmd As Frmdjsh = New Frmdjsh(YwDj_Type.Pd_zsd, _Select_Dgv_Row_Value)
            If Fmd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.Find_sp("sql")
            End If
            Fmd.Dispose()
        Else
            MsgBox("您还没有选中单据，请点击表格选择单据")
        End If
    End Sub

    Private Sub me_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' Runs the flag through the setter once the form is first shown, so that the panel height
        ' matches the controls' final layout.
        Me.Find_SP_Window_FLag_SetAndRet = Me.Find_SP_Window_FLag
    End Sub


End Class
