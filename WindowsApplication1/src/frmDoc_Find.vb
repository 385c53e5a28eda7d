Option Compare Text
Imports System.Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Public Class frmDoc_Find
    ''' <summary>
    ''' Shared grid helper: Find_sp loads it with the reader, the table, the grid and the
    ''' summary-row settings before each display, BtnDel_Click uses it to renumber rows, and
    ''' column-header clicks use it to sort.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    '名称：商品信息查询
    '说明：根据输入的条件查询相应的商品信息

    '查询结果表
    Dim SqlStr As New StringBuilder
    ''' <summary>
    ''' Holds the rows returned by the latest query; Find_sp replaces it on every run, then adds the
    ''' 供应商 and 差价利润% columns to it before the grid is bound.
    ''' </summary>
    Dim Dt As New DataTable

    ''' <summary>
    ''' Category kind passed to OC_Treeview_Load_lb and OC_Get_lb_Son, so the tree and the category
    ''' filter read the same branch of categories.
    ''' </summary>
    Private Item_Type As String = "商品" '类型，"商品","往来单位"，"消费单位","供应商"
    ''' <summary>
    ''' Result array that the calling form reads after this dialog closes with OK: Ret_sp fills one
    ''' code, and BtnSelect_Sp_2_Click fills every checked code.
    ''' </summary>
    Public Select_SP_2() As String
    ''' <summary>
    ''' Passed to CLass_Dgv as T_Sumcol_Text together with the summary-row settings.
    ''' </summary>
    Dim Sumcol_Text = "商品名称"
    ''' <summary>
    ''' Passed to CLass_Dgv as T_Sumcol_hjcols, the list of columns handed over for the summary row.
    ''' </summary>
    Dim Sumcol_hjcols() As String = {"库存数"}

    ''' <summary>
    ''' Remembers which path built the current grid ("sql", "tvlb" or "outform_in_sqlstr"), so
    ''' Chg_SL can run the same search again after a stock change.
    ''' </summary>
    Dim Cur_Find_Type As String = "sql"
    ''' <summary>
    ''' The condition last received by Set_Window_Findsql, kept so Chg_SL can pass it back to
    ''' Find_sp.
    ''' </summary>
    Private Cur_Outform_in_Sqlstr As String = ""
    ''' <summary>
    ''' Set by the grid's GotFocus and cleared by its LostFocus; the digit hotkeys in
    ''' frmDoc_Find_KeyDown act only while it is True.
    ''' </summary>
    Private Dgv_Select_Focust_Flag As Boolean = False
    '加载窗体
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Dim setf As Form = Me
        SetIcon(setf)

        ' Import and export menu items follow the user's 导入商品 and 导出商品 permissions, checked once
        ' when the form is built.
        Me.从excel文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("导入商品", False, "")
        Me.导出为excel文件ToolStripMenuItem.Enabled = OC_Check_Ygqx("导出商品", False, "")

        cmbdisp_mode.Items.Clear()
        cmbdisp_mode.Items.Add("详细模式")
        cmbdisp_mode.Items.Add("简洁模式")

        ' Default is the compact mode; Find_sp reads this text to decide whether the extra column
        ' blocks are selected, and Get_Tab_Dgv_Name puts it in the grid layout key.
        cmbdisp_mode.Text = "简洁模式"
        ' Listed here as well, since callers may search (Set_Window_Findsql) before the window loads.
        UC_Select_Ck1.Init_Val("", True)
    End Sub
    ''' <summary>
    ''' Fills the filter control, category tree, store list and supplier picker; the warehouse
    ''' selector is initialised again here after the constructor.
    ''' </summary>
    Private Sub frmadd_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Fill_Uc_Find_windows_Sp(Me.UC_find_windows_sp1)
        UC_find_windows_sp1.lbf1.Visible = True
        OC_Treeview_Load_lb(TVLB, Item_Type)

        UC_Select_Ck1.Init_Val("", True)

        Fill_StoreName(Me.CmbStoreName, True, False, True)
        ' The resize handler is called directly so Pan_find fits the filter control before the
        ' first display, even if no resize event has fired yet.
        UC_find_windows_sp1_Resize(Me, Nothing)

        Me.Uc_Gys1.Fill_Val(False, Me.BtnFind)
    End Sub
    ''' <summary>
    ''' DGV获得了焦点
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_GotFocus(sender As Object, e As EventArgs) Handles DGV.GotFocus
        Dgv_Select_Focust_Flag = True
    End Sub
    ''' <summary>
    '''  DGV失去了焦点
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_LostFocus(sender As Object, e As EventArgs) Handles DGV.LostFocus
        Dgv_Select_Focust_Flag = False
    End Sub

    ''' <summary>
    ''' Function keys are forwarded to a button's click handler only when that button is visible and
    ''' enabled, so buttons hidden by Set_Window_Work_State cannot be triggered from the keyboard.
    ''' </summary>
    Private Sub frmDoc_Find_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles Me.KeyDown
        Dim Select_Row_Index As Integer = 0
        Select Case e.KeyCode
            Case Keys.F1 'F1 条码录入
                If UC_find_windows_sp1.Enabled And UC_find_windows_sp1.Visible Then
                    UC_find_windows_sp1.Txtspbh.Focus()
                End If
            Case Keys.F2 'f2 单选商品
                If BtnSelect_Sp_1.Visible And BtnSelect_Sp_1.Enabled Then
                    BtnSelect_Sp_1_Click(sender, e)
                End If
            Case Keys.F3 'F3 多选商品
                If BtnSelect_Sp_2.Visible And BtnSelect_Sp_2.Enabled Then
                    BtnSelect_Sp_2_Click(sender, e)
                End If

            Case Keys.F5 'F5 查询
                If BtnFind.Visible And BtnFind.Enabled Then
                    BtnFind_Click(sender, e)
                End If
            Case Keys.F6 'F6 查看
                If BtnLook.Visible And BtnLook.Enabled Then
                    BtnLook_Click(sender, e)
                End If
            Case Keys.F7 'F7 增加
                If BtnAdd.Visible And BtnAdd.Enabled Then
                    BtnAdd_Click(sender, e)
                End If
            Case Keys.F8 'F8 删除
                If BtnDel.Visible And BtnDel.Enabled Then
                    BtnDel_Click(sender, e)
                End If

            Case Keys.F9 '更改商品数量！
                If btnchgsl.Visible And btnchgsl.Enabled Then
                    btnchgsl_Click(sender, e)
                End If

        End Select
        ' Digit keys below pick a row only while the grid has focus, so typing digits into the
        ' filter boxes is not taken as a row pick.
        If Dgv_Select_Focust_Flag = False Then Exit Sub


        Select Case e.KeyCode
            Case Keys.D1, Keys.NumPad1
                Select_Row_Index = 1
            Case Keys.D2, Keys.NumPad2
                Select_Row_Index = 2
            Case Keys.D3, Keys.NumPad3
                Select_Row_Index = 3
            Case Keys.D4, Keys.NumPad4
                Select_Row_Index = 4
            Case Keys.D5, Keys.NumPad5
                Select_Row_Index = 5
            Case Keys.D6, Keys.NumPad6
                Select_Row_Index = 6
            Case Keys.D7, Keys.NumPad7
                Select_Row_Index = 7
            Case Keys.D8, Keys.NumPad8
                Select_Row_Index = 8
            Case Keys.D9, Keys.NumPad9
                Select_Row_Index = 9


        End Select
        If Select_Row_Index = 0 Then Exit Sub
        ' Count - 1 leaves out the last row, which holds the summary; e.g. 5 products plus the
        ' summary give 6 rows, so key 6 is ignored (5 < 6) and key 5 selects Rows(4).
        If Me.DGV.Rows.Count - 1 < Select_Row_Index Then Exit Sub
        Me.DGV.CurrentCell = Me.DGV.Rows(Select_Row_Index - 1).Cells(0)
        Me.Ret_sp()
    End Sub

    ''' <summary>
    ''' Any key raised by the filter control runs a fresh SQL search; more than one row means at
    ''' least one product above the summary row, so focus moves to the grid, otherwise it goes back
    ''' to the filter field that had it.
    ''' </summary>
    Private Sub UC_find_windows_sp1_KeyDown(sender As Object, e As KeyEventArgs) Handles UC_find_windows_sp1.KeyDown
        Cur_Find_Type = "sql"
        Find_sp(Cur_Find_Type)
        If Me.DGV.DataSource IsNot Nothing Then
            If Me.DGV.Rows.Count > 1 Then
                Me.DGV.Focus()
                Exit Sub
            End If
        End If
        Try
            If Not IsNothing(UC_find_windows_sp1.Cur_Focus_Object) Then
                UC_find_windows_sp1.Cur_Focus_Object.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 设置窗体显示
    ''' </summary>
    ''' <param name="_Work_State_str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean

        Select Case _Work_State_str
            Case "单选"
                Me.BtnAdd.Visible = True
                Me.BtnDel.Visible = False
                Me.btnchgsl.Visible = False
                Me.DGV.MultiSelect = False
                显示两种单价的差价利润ToolStripMenuItem.Visible = False

                Me.BtnSelect_Sp_1.Visible = True
                Me.BtnSelect_Sp_2.Visible = False
                lbselect_readme.Visible = True

                Me.btntool.Visible = False
                Me.btnhelp.Visible = False
                PanTv.Visible = False
                Me.Splitter1.Width = 0
                Me.Width = Me.Width - PanTv.Width / 2

            Case "多选"
                Me.BtnAdd.Visible = True
                Me.BtnDel.Visible = False
                Me.btnchgsl.Visible = False
                Me.DGV.MultiSelect = True
                显示两种单价的差价利润ToolStripMenuItem.Visible = False
                Me.BtnSelect_Sp_1.Visible = False
                Me.BtnSelect_Sp_2.Visible = True
                lbselect_readme.Visible = True
                Me.btntool.Visible = False
                Me.btnhelp.Visible = False
            Case Else
                Me.BtnAdd.Visible = True
                Me.BtnDel.Visible = True
                Me.btnchgsl.Visible = True
                Me.BtnSelect_Sp_1.Visible = False
                Me.BtnSelect_Sp_2.Visible = False
                lbselect_readme.Visible = False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' 从外部通过指定的查询语句显示
    ''' </summary>
    ''' <param name="Outform_in_Sqlstr">外部传入的查询语句——要求是一个字段的多个值</param>
    ''' <remarks></remarks>
    Public Sub Set_Window_Findsql(ByVal Outform_in_Sqlstr As String, ByVal Find_btn_Hide_Flag As Boolean)
        If Find_btn_Hide_Flag Then
            Me.BtnFind.Visible = False
            Me.Pan_find.Visible = False
            Me.PanTv.Visible = False
            Me.Splitter1.Visible = False
            Me.DGV.Left = 0
            Me.DGV.Dock = DockStyle.Fill
        End If

        Cur_Find_Type = "outform_in_sqlstr"
        Cur_Outform_in_Sqlstr = Outform_in_Sqlstr
        Find_sp(Cur_Find_Type, Outform_in_Sqlstr)
    End Sub
    ''' <summary>
    ''' 打印信息
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        ' The print form gets the grid and a layout key; its Excel button follows the 导出商品
        ' permission.
        Dim frm0 As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name, "商品信息", "")
        If frm0 Is Nothing OrElse frm0.IsDisposed Then Return

        frm0.btnoutxls.Enabled = OC_Check_Ygqx("导出商品", False, "")
        frm0.ShowDialog()
        frm0.Dispose()
    End Sub

    ''' <summary>
    ''' 选择Treeview,双击进入子窗体
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TVLB_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TVLB.DoubleClick
        ' A tree search filters by the selected category and all its sub-categories.
        Cur_Find_Type = "tvlb"
        Find_sp(Cur_Find_Type)
    End Sub
    Private Sub TVLB_KeyDown(sender As Object, e As KeyEventArgs) Handles TVLB.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.TVLB.SelectedNode Is Nothing Then Exit Sub
            ' Enter on a selected tree node runs the same search as a double-click; with no node
            ' selected nothing happens.
            TVLB_DoubleClick(Me, Nothing)
        End If
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Try
            ' The button is disabled while the search runs so a second click cannot start a second
            ' query; exceptions are swallowed here, and Find_sp shows its own errors for the
            ' execution step.
            BtnFind.Enabled = False
            Cur_Find_Type = "sql"
            Find_sp(Cur_Find_Type)
        Catch ex As Exception
        Finally
            BtnFind.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' 检索商品
    ''' </summary>
    ''' <param name="Find_Type">检索类型：sql、tvlb、outform_in_sqlstr</param>
    ''' <param name="Outform_in_Sqlstr">外部输入的查询语句</param>
    ''' <remarks></remarks>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")

        Set_Btnpan_find_Text()
        ' Despite its name, this flag tracks whether the statement already has a WHERE, so each
        ' later condition is joined with " and " instead of " where ".
        Dim SqlStoreFld As Boolean = False
        Dim myreader As OleDb.OleDbDataReader = Nothing
        Dim Where_str = ""
        SqlStr = New StringBuilder()

        ' The warehouse string is placed inside "in (...)", so it is either a list of quoted names
        ' or the literal 所有仓库; an empty selection stops the search.
        Dim CK_select As String = UC_Select_Ck1.Get_Select_Ck_To_Str
        If CK_select = "" Then
            MessageBox.Show("请先选择一个仓库！")
            Exit Sub
        End If

        '有建立门店信息，查询指定门店的价格信息
        If LOA_Int_FDJG_Use = 0 Or Me.CmbStoreName.Text = "所有门店" Or Me.CmbStoreName.Text = "" Then
            '合并所有仓库的数量
            If CK_select = "所有仓库" Then
                ' With all warehouses, stock comes straight from the 数量 column of 新商品信息.
                SqlStr.Append("select [商品编号],[拼音编号],[条形码],[商品名称],[类别],[单位],[数量] as [库存数],吊牌价,[零售价],[零售折扣]")

                SqlStr.Append(",[最低零售折扣] as [最低零售折扣%], [会员价],[批发价] ,[进货价],[最后进货价],[成本单价],[货架号],[产地],[品牌],季节")
                If cmbdisp_mode.Text = "详细模式" Then
                    SqlStr.Append(",[库存下限],[返点商品],[返点率], [积分商品], [特价商品] ,[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
                End If

                If cmbdisp_mode.Text = "详细模式" Then SqlStr.Append(",[其它属性] ,[商品简介],[图片路径],[停用]  ")
                SqlStr.Append(" from [新商品信息] ")
            Else
                SqlStr.Append("select 新商品信息.[商品编号],[拼音编号],[条形码],[商品名称],[类别],[单位],ck.[数量] as [库存数],吊牌价,[零售价],[零售折扣]")
                SqlStr.Append(",[最低零售折扣] as [最低零售折扣%],[会员价],[批发价] ,[进货价],[最后进货价], [成本单价],[货架号],[产地],[品牌],季节")

                If cmbdisp_mode.Text = "详细模式" Then
                    SqlStr.Append(",[库存下限] ,[返点商品],[返点率]  ,[积分商品], [特价商品] ,[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
                End If

                If cmbdisp_mode.Text = "详细模式" Then SqlStr.Append(",[其它属性] ,[商品简介],[图片路径],[停用]  ")

                Dim ck_sqlstr As String = ""
                ' For selected warehouses, stock is summed per product from spyscmb; the left join
                ' keeps products with no stock rows in those warehouses, and their 库存数 comes back
                ' null.
                ck_sqlstr = "select 商品编号,sum(数量) as 数量  from spyscmb where 仓库 in (" & CK_select & ") group by 商品编号"
                SqlStr.Append(" from [新商品信息] left join (" & ck_sqlstr & ")   ck on 新商品信息.商品编号=ck.商品编号  ")
            End If

            ' The plain query has no WHERE yet, so the first filter will start one.
            SqlStoreFld = False '查询结果没有包含分店价格
        Else
            '获得分店指定的商品信息
            If CK_select = "所有仓库" Then
                ' The inner store query always selects the full column list; the outer query below
                ' picks the columns for the display mode.
                SqlStr.Append("select [商品编号],[条形码],[商品名称],[类别],[单位],[数量] as [库存数],  [库存下限],吊牌价,[零售价],[零售折扣]")
                SqlStr.Append(",[最低零售折扣] as [最低零售折扣%],[会员价],[批发价] ,[进货价],[最后进货价],  [成本单价] ,[返点商品],[返点率] ,[积分商品], [特价商品]")
                SqlStr.Append(" ,[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
                SqlStr.Append(",[货架号],[产地],[品牌],季节,[其它属性] ,[商品简介],[图片路径],[停用]  ")
                SqlStr.Append(",[拼音编号],删除")

                SqlStr.Append(" from [新商品信息] ")
            Else
                SqlStr.Append("select 新商品信息.[商品编号],[条形码],[商品名称],[类别],[单位],ck.[数量] as [库存数],  [库存下限],吊牌价,[零售价],[零售折扣]")
                SqlStr.Append(",[最低零售折扣] as [最低零售折扣%],[会员价],[批发价] ,[进货价],[最后进货价],  [成本单价] ,[返点商品],[返点率]  ,[积分商品], [特价商品]")
                SqlStr.Append(" ,[建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
                SqlStr.Append(",[货架号],[产地],[品牌],季节,[其它属性] ,[商品简介],[图片路径],[停用] ")
                SqlStr.Append(",[拼音编号],删除")

                Dim ck_sqlstr As String = ""
                ck_sqlstr = "select 商品编号,sum(数量) as 数量 from spyscmb where 仓库 in (" & CK_select & ") group by 商品编号"
                SqlStr.Append(" from [新商品信息] left join (" & ck_sqlstr & ") as ck on 新商品信息.商品编号=ck.商品编号  ")
            End If

            ' Wraps the inner query as 新商品信息 and takes retail price, discount, member price and
            ' shelf number from 分店价格表 for the chosen store. 门店名称 exists only on the price table,
            ' so products without a price row for that store are left out.
            Dim Str As New StringBuilder
            Str.Append("select 新商品信息.[商品编号],[拼音编号],[条形码],[商品名称],[类别],[单位],[库存数],吊牌价,ckjg.[零售价],ckjg.[零售折扣]")
            Str.Append(", [最低零售折扣%],ckjg.[会员价],[批发价] ,[进货价],[最后进货价],[成本单价],ckjg.[货架号],[产地],[品牌],季节")

            If cmbdisp_mode.Text = "详细模式" Then
                Str.Append(",[库存下限] ,[返点商品],[返点率] ,[积分商品], [特价商品], [建档时间],[最后变更时间],[最后进货时间],[最后销售时间]")
            End If

            If cmbdisp_mode.Text = "详细模式" Then
                Str.Append(",[其它属性] ,[商品简介],[图片路径], 停用  ")
            End If
            ' Single quotes in the store name are doubled so the name stays inside its string
            ' literal.
            Str.Append(" from (" & SqlStr.ToString & ") as  新商品信息  left join 分店价格表 ckjg on 新商品信息.商品编号=ckjg.商品编号 where 门店名称='" & Me.CmbStoreName.Text.Replace("'", "''") & "'")
            SqlStr = Str

            ' The outer query already ends in a WHERE on the store, so later filters must join
            ' with " and ".
            SqlStoreFld = True
        End If
        Select Case Find_Type.ToLower
            Case "sql"
                'sql语句：执行生成的条件
                Where_str = UC_find_windows_sp1.Get_SQLstr(Me.CmbStoreName.Text, CK_select)

                '检查是否选择 “显示停用商品 ”
                If UC_find_windows_sp1.Pan_state.Visible = False Then
                    Where_str = Where_str & " and [新商品信息].[停用] = false"
                End If

                If Where_str <> "" Then
                    ' The condition is wrapped as a sub-select on 商品编号, so it is run against the
                    ' base table and not against the renamed outer query. Example: 类别='A' becomes
                    ' [新商品信息].[商品编号] in (select 商品编号 from 新商品信息 where 类别='A').
                    Where_str = "select 商品编号 from 新商品信息 where " & Where_str
                    SqlStr.Append(IIf(SqlStoreFld, " and ", " where ") & "[新商品信息].[商品编号] in (" & Where_str & ")")
                    SqlStoreFld = True
                End If

            Case "outform_in_sqlstr"
                ' The external condition is appended as given, without the sub-select wrapping.
                Where_str = Outform_in_Sqlstr
                If Where_str <> "" Then
                    SqlStr.Append(IIf(SqlStoreFld, " and ", " where ") & Where_str)
                    SqlStoreFld = True
                End If
            Case Else
                ' With no node selected, the tree search adds no filter and returns all products.
                If TVLB.SelectedNode Is Nothing Then
                    Where_str = ""
                Else
                    Where_str = " [新商品信息].[类别] in (" & OC_Get_lb_Son(TVLB.SelectedNode.Text, Item_Type) & ")"

                    Where_str = Where_str & " and [新商品信息].[停用] = false"
                End If
                If Where_str <> "" Then
                    SqlStr.Append(IIf(SqlStoreFld, " and ", " where ") & Where_str)
                    SqlStoreFld = True
                End If
        End Select

        ' The supplier filter applies only when the filter control reports Disp_State_Flag and a
        ' supplier is chosen. It keeps products that have a row for that supplier in wj进货单价.
        If (Me.UC_find_windows_sp1.Disp_State_Flag) And (Me.Uc_Gys1.GetBh <> "") Then
            Dim sqlstr1 = "select [商品编号] from [wj进货单价] where 供应商编号='" & Me.Uc_Gys1.GetBh.Replace("'", "''") & "'"
            SqlStr.Append(IIf(SqlStoreFld, " and ", " where ") & " [新商品信息].[商品编号] in (" & sqlstr1 & ") ")
            SqlStoreFld = True
        End If
        ' Sort fields come from saved settings. 库存数 is an alias of the result, so it is not
        ' prefixed with the table name. The direction applies to both keys. Example: main 商品名称,
        ' second 库存数, 从大到小 gives "order by [新商品信息].[商品名称] desc , [库存数] desc".
        If (LOC_Str_default_DOC_FIND_Sort_Main <> "") And (LOC_Str_default_DOC_FIND_Sort_Sec <> "") Then
            Select Case LOC_Str_default_DOC_FIND_Sort_Main
                Case "库存数"
                    SqlStr.Append(" order by [" & LOC_Str_default_DOC_FIND_Sort_Main & "] ")
                Case Else
                    SqlStr.Append(" order by [新商品信息].[" & LOC_Str_default_DOC_FIND_Sort_Main & "] ")
            End Select

            If LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小" Then SqlStr.Append(" desc")
            Select Case LOC_Str_default_DOC_FIND_Sort_Sec
                Case "库存数"
                    SqlStr.Append(" , [" & LOC_Str_default_DOC_FIND_Sort_Sec & "] ")
                Case Else
                    SqlStr.Append(" , [新商品信息].[" & LOC_Str_default_DOC_FIND_Sort_Sec & "] ")
            End Select

            If LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小" Then SqlStr.Append(" desc")
        Else
            ' In this branch at most one of the two sort keys is set, so only one "order by" is
            ' written.
            If LOC_Str_default_DOC_FIND_Sort_Main <> "" Then
                Select Case LOC_Str_default_DOC_FIND_Sort_Main
                    Case "库存数"
                        SqlStr.Append(" order by [" & LOC_Str_default_DOC_FIND_Sort_Main & "] ")
                    Case Else
                        SqlStr.Append(" order by [新商品信息].[" & LOC_Str_default_DOC_FIND_Sort_Main & "] ")
                End Select
                If LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小" Then SqlStr.Append(" desc")
            End If
            If LOC_Str_default_DOC_FIND_Sort_Sec <> "" Then
                Select Case LOC_Str_default_DOC_FIND_Sort_Sec
                    Case "库存数"
                        SqlStr.Append(" order by [" & LOC_Str_default_DOC_FIND_Sort_Sec & "] ")
                    Case Else
                        SqlStr.Append(" order by [新商品信息].[" & LOC_Str_default_DOC_FIND_Sort_Sec & "] ")
                End Select
                If LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小" Then SqlStr.Append(" desc")
            End If
        End If

        myreader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try

            ' The progress prompt is skipped for the external-condition path; for the others
            ' DoEvents lets the prompt paint before the query blocks the UI thread.
            Select Case Find_Type.ToLower
                Case "outform_in_sqlstr"
                Case Else
                    Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                    Application.DoEvents()
            End Select
            Dim Sqlstr_gotoexcel As String
            ' Only the first ",[拼音编号]" in the text is removed, so the outermost select list no
            ' longer returns that column.
            Sqlstr_gotoexcel = Replace(SqlStr.ToString.ToString, ",[拼音编号]", "", 1, 1)
            CNmain.RunSql(Sqlstr_gotoexcel, myreader)
            Console.WriteLine("Sql exec end:" & Now.ToString(OC_format_DateTime))


            Dim Xyb_Dt As New DataTable
            ' A new table is created for every run, so helper columns from the last run are not
            ' present.
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = myreader
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' When 不清空 is checked, the previous results are kept: the last row of the bound table
            ' (the old summary row) is dropped, the new rows are merged in, and a single summary
            ' row is rebuilt below.
            If ChkNo_Clear_Dgv.Checked Then

                If Me.DGV.DataSource IsNot Nothing Then
                    Xyb_Dt = DGV.DataSource
                    Xyb_Dt.Rows.RemoveAt(Xyb_Dt.Rows.Count - 1)

                    Xyb_Dt.Merge(CLass_Dgv.T_Dt)

                    CLass_Dgv.T_Dt = Xyb_Dt
                End If
            End If


            CLass_Dgv.T_Dgv = Me.DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()

            ''''''''''''2018-2-7增加，显示供应商信息！
            If Check_Dt_ColName_Exist_Flag(Dt, "供应商") = False Then
                Dt.Columns.Add("供应商", GetType(String))
                Dt.Columns.Add("差价利润%", GetType(Decimal))
            End If
            For i = 0 To Dt.Rows.Count - 1
                If Dt.Rows(i).RowState = DataRowState.Deleted Then
                    Continue For
                End If
                Dt.Rows(i).Item("供应商") = ""
                Dt.Rows(i).Item("差价利润%") = 0
            Next
            ' Row numbers, the 选取 column and the summary row are added, in this order, before the
            ' table is bound to the grid.
            CLass_Dgv.OC_Dt_Add_No()
            CLass_Dgv.T_Add_Select = True
            CLass_Dgv.OC_Dt_Add_Select()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            ' Column permissions are applied again after every rebind because binding creates
            ' fresh columns.
            Check_Qx()
            Console.WriteLine("dgv disp end:" & Now.ToString(OC_format_DateTime))
            If Me.DGV.Rows.Count > 0 Then Me.DGV.Focus()
            ' The check column is shown only in multi-select mode.
            Me.DGV.Columns("选取").Visible = DGV.MultiSelect

            DGVHeight_Add()
        Catch ex As Exception
            ' A failed query shows the message and returns; Finally still closes the prompt and
            ' the reader and restores the cursor.
            MsgBox("查询失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return
        Finally
            Prompt_Proc_Close()
            If Not IsNothing(myreader) Then myreader.Close()
            Me.Cursor = Cursors.Default
        End Try


    End Sub
    ''' <summary>
    ''' Passes the purchase and cost price columns and the stock column to Set_DGV_YgQx. Without
    ''' 查看进货价 the margin and supplier menus are disabled; nothing here enables them again.
    ''' </summary>
    Private Sub Check_Qx()
        Set_DGV_YgQx(Me.DGV, {"进货价", "最后进货价", "成本单价"}, {"库存数"})
        If OC_Check_Ygqx("查看进货价", False, "") = False Then
            Me.显示两种单价的差价利润ToolStripMenuItem.Enabled = False
            Me.显示与商品发生过采购业务的供应商ToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 关闭
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' 新增
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' Opens the add window; the grid is not searched again afterwards.
        Dim Class_SP0 As New Class_SP
        '以单表新增
        Class_SP0.OPEN_window_SP_Add(False, "")

    End Sub
    Private Sub BtnLook_Click(sender As Object, e As EventArgs) Handles BtnLook.Click
        Look_Doc()
    End Sub
    ''' <summary>
    ''' With no current row, the view window is opened with an empty product code.
    ''' </summary>
    Private Sub Look_Doc()
        If Me.DGV.CurrentRow Is Nothing Then
            Dim Class_SP0 As New Class_SP
            Class_SP0.OPEN_window_SP_Look("")
        Else
            Dim Class_SP0 As New Class_SP
            Class_SP0.OPEN_window_SP_Look(Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)

        End If
    End Sub
    ''' <summary>
    ''' 选择商品按钮
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSelect_Sp_2_Click(sender As Object, e As EventArgs) Handles BtnSelect_Sp_2.Click

        ' Collects the codes of all checked rows and grows the array by one per hit, so it ends
        ' with exactly as many entries as codes found. Rows with an empty code, such as the
        ' summary row, are skipped. Setting DialogResult closes the modal form for the caller.
        Dim Arr_counts = 0
        Dim Spbh As String = ""
        For i = 0 To Me.DGV.Rows.Count - 1
            Spbh = Me.DGV.Rows(i).Cells("商品编号").Value.ToString
            If Spbh = "" Then Continue For

            If Me.DGV.Rows(i).Cells("选取").Value = True Then
                ReDim Preserve Select_SP_2(Arr_counts)
                Select_SP_2(Arr_counts) = Spbh
                Arr_counts += 1
            End If

        Next
        If Arr_counts = 0 Then
            MsgBox("请先选择表格中的商品！", MsgBoxStyle.Information)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
    Private Sub Ret_sp()
        '选中商品，返回选中的商品编号
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的商品！", MsgBoxStyle.Information)
            Return
        End If
        ' The array is reset to one element before the code check, so choosing the summary row
        ' leaves one empty entry and the dialog stays open.
        ReDim Select_SP_2(0)
        If Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品编号").Value.ToString = "" Then
            Return
        End If
        Select_SP_2(0) = Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品编号").Value.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' 删除商品
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        ' Needs the 删除商品 permission and a Yes answer before anything is removed.
        If OC_Check_Ygqx("删除商品", True, "") = False Then Exit Sub
        If MsgBox("您确认要删除这些选中的商品吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Class_SP0 As New Class_SP

        Dim OK_Flag As Boolean = False
        ' Starts as an empty array and grows by one per product to delete.
        Dim Del_Sp(-1) As String
        Dim Kh_array_counts As Integer = -1
        ' The loop starts one row above the end to skip the summary row, and runs backwards so
        ' removing a row does not shift the rows not yet visited.
        For i = DGV.Rows.Count - 2 To 0 Step -1
            '表格最后一行为汇总行，不能参与删除操作
            If Me.DGV.Rows(i).Cells("选取").Value = True Then
                Kh_array_counts += 1
                ReDim Preserve Del_Sp(Kh_array_counts)
                Del_Sp(Kh_array_counts) = Me.DGV.Rows(i).Cells("商品编号").Value.ToString
                Me.DGV.Rows.RemoveAt(i)
                OK_Flag = True
            End If
        Next
        ' With no checked rows, the current row alone is deleted.
        If OK_Flag = False Then
            If Not Me.DGV.CurrentRow Is Nothing Then
                Kh_array_counts += 1
                ReDim Preserve Del_Sp(Kh_array_counts)
                Del_Sp(Kh_array_counts) = Me.DGV.CurrentRow.Cells("商品编号").Value.ToString
                Me.DGV.Rows.Remove(Me.DGV.CurrentRow)
                OK_Flag = True
            End If
        End If


        Me.Cursor = Cursors.WaitCursor
        ' Removed codes are passed to SP_Del and the remaining rows are renumbered.
        Class_SP0.SP_Del(Del_Sp)
        CLass_Dgv.OC_Dgv_XH_rewrite()

        Me.Cursor = Cursors.Default
        If OK_Flag Then
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品", MsgBoxStyle.OkOnly)
        End If
    End Sub
    ''' <summary>
    ''' The layout key includes the display mode, so each mode keeps its own column settings, e.g.
    ''' "frmDoc_Find.DGV.简洁模式".
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        Return Me.Name & "." & Me.DGV.Name & "." & Me.cmbdisp_mode.Text
    End Function

    ''' <summary>
    ''' 设置表格
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        ' After the grid settings dialog closes, the column permissions are applied again.
        Dim frm0 As New frmDgvMenu(Me, Me.DGV, Get_Tab_Dgv_Name, Nothing, Nothing)
        If frm0 Is Nothing OrElse frm0.IsDisposed Then Return

        frm0.Left = MousePosition.X
        frm0.Top = MousePosition.Y
        frm0.ShowDialog()
        frm0.Dispose()

        Check_Qx()
    End Sub

    ''' <summary>
    ''' 其它功能工具按钮
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btntool_Click(sender As Object, e As EventArgs) Handles btntool.Click
        Me.ContextMenuStripTool.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' 提示选择商品
    ''' </summary>
    ''' <returns>
    ''' 1 表示所有商品
    ''' 2 表示选中的商品
    ''' </returns>
    ''' <remarks></remarks>
    Private Function Select_Sp_Proc(ByVal Prompt_Flag As Boolean) As Integer
        If Me.DGV.Rows Is Nothing Then
            If Prompt_Flag Then MessageBox.Show("请先在表格中查询出商品!")
            Return -1
        End If
        If Me.DGV.Rows.Count = 0 Then
            If Prompt_Flag Then MessageBox.Show("请先在表格中查询出商品!")
            Return -1
        End If
        Dim frm0 As New Frmselect_window
        frm0.btnall.Text = "所有商品"
        frm0.btnselect.Text = "选中的商品"
        Dim Ret As Integer = frm0.ShowDialog()
        frm0.Dispose()
        Return Ret
    End Function

    ''' <summary>
    ''' 导出到excel
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 导出为excel文件ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 导出为excel文件ToolStripMenuItem.Click
        BtnPrn_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' 从excel中导入商品
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 从excel文件导入ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 从excel文件导入ToolStripMenuItem.Click
        Dim Class_SP0 As New Class_SP
        If Class_SP0.从文件导入商品(False) <> -1 Then Re_Read_splb()
    End Sub
    ''' <summary>
    ''' 重新读入商品系统类别信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Re_Read_splb()
        ' Reloads the product system values and refills the category list and tree, restoring the
        ' prior category text and tree node when they still exist.
        SysVal_read("商品")
        Dim His_Cmb_Text As String
        His_Cmb_Text = UC_find_windows_sp1.CmbLb.Text
        Fill_Splb(Me.UC_find_windows_sp1.CmbLb)

        If Mdl_公共子程序.Check_arr_samp_strval(SysVal_Splb_name, His_Cmb_Text) Then
            Me.UC_find_windows_sp1.CmbLb.Text = His_Cmb_Text
        End If

        Dim text1 As String
        If Me.TVLB.SelectedNode Is Nothing Then
            text1 = ""
        Else
            text1 = Me.TVLB.SelectedNode.Text
        End If
        Mdl_公共子程序.OC_Treeview_Load_lb(Me.TVLB, "商品")
        Mdl_公共子程序.OC_Treeview_Select_Text(Me.TVLB, text1)
    End Sub

    ''' <summary>
    ''' 窗体大小发生变化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' The panel height is the bottom edge of the filter control, but never less than the
        ' warehouse selector plus 20. Example: top 5 and height 60 give 65; a selector 80 high
        ' raises it to 100.
        Me.Pan_find.Height = Me.UC_find_windows_sp1.Height + Me.UC_find_windows_sp1.Top
        If Me.Pan_find.Height < Me.UC_Select_Ck1.Height + 20 Then Me.Pan_find.Height = Me.UC_Select_Ck1.Height + 20
    End Sub
    ''' <summary>
    ''' 打印标价签
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 打印标价签ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打印标价签ToolStripMenuItem.Click
        ' New_Doc_Tool may trim the grid first; the codes of all remaining rows are then passed to
        ' the label tool.
        If New_Doc_Tool() = False Then Exit Sub
        Dim frm0 As New frmDOC_Tool("打印标价签")
        If frm0 Is Nothing OrElse frm0.IsDisposed Then Exit Sub

        frm0.Show()
        Dim Select_Splist() As String = Nothing
        Dim Select_Splist_counts As Integer = -1
        For i = 0 To DGV.Rows.Count - 1
            Select_Splist_counts += 1
            ReDim Preserve Select_Splist(Select_Splist_counts)
            Select_Splist(Select_Splist_counts) = DGV.Rows(i).Cells("商品编号").Value.ToString
        Next
        If Select_Splist_counts = -1 Then
            MessageBox.Show("没有选中的商品可以打印！")
            Exit Sub
        End If

        frm0.批量增加行(Select_Splist)
    End Sub
    ''' <summary>
    ''' 快速批量更改单据
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 批量更改ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 批量更改ToolStripMenuItem.Click
        ' The batch change form works on the grid as trimmed by New_Doc_Tool.
        If New_Doc_Tool() = False Then Exit Sub
        Dim frm0 As New FrmDoc_Tool_Chg(DGV)
        If frm0 Is Nothing OrElse frm0.IsDisposed Then Exit Sub

        frm0.ShowDialog()
        frm0.Dispose()
    End Sub

    ''' <summary>
    ''' 检查最后是否为合计行
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Check_Dgv_Last_Row_Is_SumRow_FLag() As Boolean
        Try
            If Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells("商品编号").Value Is Nothing Then Return True
            If Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells("商品编号").Value.ToString = "" Then Return True

            Return False
        Catch ex As Exception
            MessageBox.Show("检查最后是否为合计行，失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Needs bound data. A chooser result of 2 stops the tool. Otherwise the summary row is
    ''' removed; result 1 keeps every row, and any other result drops unchecked rows and renumbers
    ''' 序号. The grid is trimmed in place, so a new search is needed to see the full list again.
    ''' </summary>
    Private Function New_Doc_Tool() As Boolean
        If Me.DGV.DataSource Is Nothing Then
            MessageBox.Show("请先在表格中筛选出需要更改的商品清单！")
            Return False
        End If
        Dim Select_flag = Select_Sp_Proc(False) '提示选择商品
        If Select_flag = 2 Then Return False '不选择表格中的，使用全部
        If Check_Dgv_Last_Row_Is_SumRow_FLag() Then
            Me.DGV.Rows.RemoveAt(Me.DGV.Rows.Count - 1)
        End If
        If Select_flag = 1 Then Return True '删除未选择的

        For i = DGV.Rows.Count - 1 To 0 Step -1
            '删除没有选中的行商品目录
            If DGV.Rows(i).Cells("选取").Value = False Then DGV.Rows.RemoveAt(i)
        Next
        ' 序号 is made writable only while the numbers are rewritten, from 1 upward.
        Me.DGV.Columns("序号").ReadOnly = False
        For i = 0 To Me.DGV.Rows.Count - 1
            Me.DGV.Rows(i).Cells("序号").Value = (i + 1).ToString
        Next
        Me.DGV.Columns("序号").ReadOnly = True
        Return True
    End Function


    ''' <summary>
    ''' 鼠标选择商品操作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        '显示右键菜单！
        If e.Button = MouseButtons.Right Then
            ' The product context menu opens at the cursor on a right-button release.
            Me.ContextMenuStrip_sp.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub
    ''' <summary>
    ''' 列标题点击，排序
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' 在表格中点击选择商品
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.CellMouseClick
        ' When chkDisp_Ys_Cm is checked, a click on any data row calls Disp_Doc_YsCm with the
        ' row's code and the first selected warehouse, its single quotes trimmed.
        If Me.chkDisp_Ys_Cm.Checked AndAlso e.RowIndex >= 0 Then Disp_Doc_YsCm(DGV.Rows(e.RowIndex).Cells("商品编号").Value.ToString, UC_Select_Ck1.Get_Select_Ck_To_Arr(0).Trim("'"c))

        If e.ColumnIndex = -1 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        ' Only clicks on the 选取 column change the check state.
        If (DGV.Columns(e.ColumnIndex).Name <> "选取") Then Exit Sub

        ' A DBNull cell becomes checked; otherwise the state is flipped. A click on the last row,
        ' the summary row, copies its new state to every row and acts as select-all.
        If IsDBNull(DGV.Rows(e.RowIndex).Cells("选取").Value) Then
            DGV.Rows(e.RowIndex).Cells("选取").Value = True
        Else
            DGV.Rows(e.RowIndex).Cells("选取").Value = Not DGV.Rows(e.RowIndex).Cells("选取").Value
        End If

        Dim Selfl As Boolean = DGV.Rows(e.RowIndex).Cells("选取").Value
        If e.RowIndex = DGV.Rows.Count - 1 Then
            For r = 0 To DGV.Rows.Count - 1
                DGV.Rows(r).Cells("选取").Value = Selfl
            Next
        End If
    End Sub
    ''' <summary>
    ''' 按键选择商品
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        Select Case e.KeyCode
            ' Enter behaves like the select button: it returns the product in picker modes and
            ' opens the view window otherwise.
            Case Keys.Enter

                BtnSelect_Sp_1_Click(Me, Nothing)

            Case Keys.Space
                If DGV.CurrentRow Is Nothing Then Exit Sub
                ' Space flips the check of the current row, but leaves DBNull cells unchanged.
                If DGV.CurrentRow.Cells("选取").Value Is System.DBNull.Value Then Exit Sub
                DGV.CurrentRow.Cells("选取").Value = Not DGV.CurrentRow.Cells("选取").Value
        End Select
    End Sub

    ''' <summary>
    ''' Also handles a double-click on the grid: picker modes return the current product, and
    ''' maintenance mode opens it for viewing.
    ''' </summary>
    Private Sub BtnSelect_Sp_1_Click(sender As Object, e As EventArgs) Handles BtnSelect_Sp_1.Click, DGV.DoubleClick
        If BtnSelect_Sp_1.Visible Or BtnSelect_Sp_2.Visible Then
            Ret_sp() '选取时返回
        End If
        If (Not BtnSelect_Sp_1.Visible) And (Not BtnSelect_Sp_2.Visible) Then
            Look_Doc() '查看时查看
        End If

    End Sub

    ''' <summary>
    ''' Menu visibility follows MultiSelect as set by Set_Window_Work_State. If a search already
    ''' filled the grid before showing, for example through Set_Window_Findsql, the grid gets focus;
    ''' otherwise the filter control does.
    ''' </summary>
    Private Sub frmDoc_Find_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        选取所有行ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        反向选取ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        取消所有选取ToolStripMenuItem.Visible = Me.DGV.MultiSelect
        DGVHeight_Add()
        If Not IsNothing(DGV.DataSource) Then
            If Me.DGV.Rows.Count > 0 Then
                Me.DGV.Focus()
                Exit Sub
            End If
        End If
        If UC_find_windows_sp1.Visible Then UC_find_windows_sp1.Focus()

        Set_Btnpan_find_Text()
    End Sub
    ''' <summary>
    ''' 增加DGV的行高
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DGVHeight_Add()
        If Me.PanTv.Visible = False Then
            Dim Scale As Decimal = 1.5
            If Check_Is_TouchScreen_LS_Windows() Then Scale = 2.5
            For i = 0 To Me.DGV.Rows.Count - 1
                Me.DGV.Rows(i).Height = CInt(Me.DGV.Rows(i).Height * Scale)
            Next
        End If
    End Sub

    Private Sub 选取所有行ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 选取所有行ToolStripMenuItem.Click, 选取所有行ToolStripMenuItem1.Click
        For r = 0 To DGV.Rows.Count - 1
            DGV.Rows(r).Cells("选取").Value = True
        Next
    End Sub

    Private Sub 反向选取ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 反向选取ToolStripMenuItem.Click, 反向选取所有行ToolStripMenuItem.Click
        For r = 0 To DGV.Rows.Count - 1
            ' Empty or DBNull cells count as unchecked and become checked.
            If DGV.Rows(r).Cells("选取").Value Is Nothing Or DGV.Rows(r).Cells("选取").Value Is DBNull.Value Then
                DGV.Rows(r).Cells("选取").Value = True
            Else
                DGV.Rows(r).Cells("选取").Value = Not DGV.Rows(r).Cells("选取").Value
            End If
        Next
    End Sub

    Private Sub 取消所有选取ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 取消所有选取ToolStripMenuItem.Click, 取消所有行的选取ToolStripMenuItem.Click
        For r = 0 To DGV.Rows.Count - 1
            DGV.Rows(r).Cells("选取").Value = False
        Next
    End Sub

    '''''''''''''''''''''''''右键菜单
    Private Sub 复制商品编号ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 复制商品名称ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click, 查看商品ToolStripMenuItem.Click
        ' Maps the clicked menu item to the action name understood by DGV_Mouse_Right.
        Dim Menu_name As String = ""
        Select Case CType(sender, ToolStripMenuItem).Name
            Case 查看商品ToolStripMenuItem.Name
                Menu_name = "查看商品"
            Case 复制商品编号ToolStripMenuItem.Name
                Menu_name = "复制商品编号"
            Case 复制商品名称ToolStripMenuItem.Name
                Menu_name = "复制商品名称"
            Case 复制条形码ToolStripMenuItem.Name
                Menu_name = "复制条形码"
        End Select
        Mdl_公共子程序.DGV_Mouse_Right(Me.DGV, Menu_name)
    End Sub

    Private Sub 设置查询结果显示顺序ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 设置查询结果显示顺序ToolStripMenuItem.Click
        ' Find_sp reads the saved sort settings on every run.
        Dim frm0 As New frmset_qtyw("排序")
        frm0.ShowDialog()
    End Sub

    Private Sub btnhelp_Click(sender As Object, e As EventArgs) Handles btnhelp.Click
        Mdl_公共子程序.Show_Help("商品选取说明")
    End Sub
    ''' <summary>
    ''' 增加──显示差价利润
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 显示两种单价的差价利润ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 显示两种单价的差价利润ToolStripMenuItem.Click
        ' Uses the two price columns chosen in the dialog. Margin = (sell - cost) / cost, so sell
        ' 15 and cost 10 give 0.5. A cost of 0 gives 1, a sell price of 0 gives 0, and unreadable
        ' cells count as 0. The summary row is left out.
        Dim frm0 As New frmDoc_Find_jc()
        If frm0 Is Nothing OrElse frm0.IsDisposed Then Return

        If frm0.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim Xsj As String = frm0.Cmbxsj.Text
            Dim Cbj As String = frm0.Cmbcbj.Text

            Dim End_row_index As Integer
            If Check_Dgv_Last_Row_Is_SumRow_FLag() Then
                End_row_index = Me.DGV.Rows.Count - 2
            Else
                End_row_index = Me.DGV.Rows.Count - 1
            End If

            For R = 0 To End_row_index
                Dim Xsj_vALUE As Decimal
                Try
                    Xsj_vALUE = Me.DGV.Rows(R).Cells(Xsj).Value
                Catch ex As Exception
                    Xsj_vALUE = 0
                End Try

                Dim Cbj_vALUE As Decimal

                Try
                    Cbj_vALUE = Me.DGV.Rows(R).Cells(Cbj).Value
                Catch ex As Exception
                    Cbj_vALUE = 0
                End Try

                If Cbj_vALUE = 0 Then
                    Me.DGV.Rows(R).Cells("差价利润%").Value = 1
                ElseIf Xsj_vALUE = 0 Then
                    Me.DGV.Rows(R).Cells("差价利润%").Value = 0
                Else
                    Me.DGV.Rows(R).Cells("差价利润%").Value = (Xsj_vALUE - Cbj_vALUE) / Cbj_vALUE
                End If
            Next
        End If
        frm0.Dispose()
    End Sub
    ''' <summary>
    ''' 显示与商品发生过采购业务的供应商信息
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 显示与商品发生过采购业务的供应商ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 显示与商品发生过采购业务的供应商ToolStripMenuItem.Click
        ' Asks first, then writes the supplier-and-price text for every grid row. Errors are
        ' swallowed, and Exit Sub inside Try still runs Finally, so the cursor is restored.
        Me.Cursor = Cursors.WaitCursor
        Try
            If MessageBox.Show("此操作会在表格的【供应商】列显示与商品发生过采购业务的【供应商名称与价格】,您确认要继续吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub

            Dim Class_SP0 As New Class_SP
            For Each dgr As DataGridViewRow In DGV.Rows
                dgr.Cells("供应商").Value = Class_SP0.Get_SpJh_ALLGys_Mc_Jhj_Text(OC_DbFiledVal_Ret_StrVal(dgr.Cells("商品编号").Value))
            Next


        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '标记选取商品行
    Private Sub 将当前选中行置为选取状态ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 将当前选中行置为选取状态ToolStripMenuItem.Click
        ' Checks 选取 on every row highlighted in the grid.
        If DGV.SelectedRows Is Nothing Then Exit Sub

        For Each dgr As DataGridViewRow In DGV.SelectedRows
            dgr.Cells("选取").Value = True
        Next
    End Sub
    '取消标记选取商品行
    Private Sub 取消当前选中行的选取状态ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 取消当前选中行的选取状态ToolStripMenuItem.Click
        If DGV.SelectedRows Is Nothing Then Exit Sub

        For Each dgr As DataGridViewRow In DGV.SelectedRows
            dgr.Cells("选取").Value = False
        Next
    End Sub

    '显示筛选面板
    Private Sub btnpan_find_disp_Click(sender As Object, e As EventArgs) Handles btnpan_find_disp.Click
        ' Shows or hides the filter panel and search button together, flips the tree and splitter
        ' separately, and then updates the button caption.
        Me.Pan_find.Visible = Not Me.Pan_find.Visible
        Me.BtnFind.Visible = Me.Pan_find.Visible
        Me.PanTv.Visible = Not PanTv.Visible
        Me.Splitter1.Visible = Not Me.Splitter1.Visible
        Set_Btnpan_find_Text()

    End Sub
    '设置筛选面板文字
    Private Sub Set_Btnpan_find_Text()
        ' Only swaps 显示 and 隐藏 in the caption's existing text, so the rest of the caption is kept.
        If Me.Pan_find.Visible Then
            Me.btnpan_find_disp.Text = Me.btnpan_find_disp.Text.Replace("显示", "隐藏")
        Else
            Me.btnpan_find_disp.Text = Me.btnpan_find_disp.Text.Replace("隐藏", "显示")
        End If
    End Sub

    Private Sub btnchgsl_Click(sender As Object, e As EventArgs) Handles btnchgsl.Click
        Chg_SL()
    End Sub
    ''' <summary>
    ''' Opens the stock-quantity form for the current product; on OK the last search is repeated
    ''' with the stored type and external condition so the grid shows the new stock.
    ''' </summary>
    Private Sub Chg_SL()
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Return
        End If
        Dim spBh = Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品编号").Value.ToString
        If spBh = "" Then Return

        Dim frm0 As New frmDoc_Chgkcsl(spBh, "")
        If frm0.ShowDialog = Windows.Forms.DialogResult.OK Then Call Find_sp(Cur_Find_Type, Cur_Outform_in_Sqlstr)
        frm0.Dispose()

    End Sub

End Class
