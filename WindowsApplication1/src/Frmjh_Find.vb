' Searches purchase documents and shows them in one grid, in one of four modes: document headers,
' detail lines, totals per product, or totals per product, colour and size. Find_sp checks the
' filter controls and then sends the request to the builder for the selected mode. Each builder
' picks the confirmed or pending table pair from the document-type option and adds one condition
' for each filled control. It then runs the SQL through CNmain and hands the reader to the shared
' CLass_Dgv helper, which fills the table, adds the sum row and binds the grid. Buttons act on the
' current row or on the selected rows, and refresh the list with a new Find_sp call when the
' action succeeds. Option Compare Text makes every = and Select Case on strings in this file
' ignore case.
Option Compare Text
Imports System.Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Public Class Frmjh_Find
    ''' <summary>
    ''' One helper object serves all four modes; each query sets all of its T_ properties again
    ''' before it fills the grid, so a previous mode's settings are not carried over.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Replaced by a new builder at the start of each query, so text from a previous search is
    ''' never reused.
    ''' </summary>
    Dim SqlStr As New StringBuilder
    Dim Dt As New DataTable
    Dim Item_Type As String = "商品"
    ''' <summary>
    ''' Result of the form when it is used for picking a document: after DialogResult is OK, the
    ''' caller reads element 0, which holds the chosen document number.
    ''' </summary>
    Public Select_djbh() As String
    ''' <summary>
    ''' Date of the same row as Select_djbh(0), filled together with it by Ret_djbh; the void and
    ''' note actions check it with Check_JZ_Date.
    ''' </summary>
    Private Select_rq() As Date
    Private _Cur_Find_DJ_TYPE As String '查询单据的类型
    ''' <summary>
    ''' Set by Set_Window_Work_State; "单选" means the form was opened to pick one document, and the
    ''' Cur_Find_DJ_TYPE setter then hides the action buttons.
    ''' </summary>
    Dim Work_State_str As String = ""
    '查询商品的窗体打开状态：是不是已经打开
    Dim Find_SP_Window_FLag As Boolean = False

    ''' <summary>
    ''' Builds the designer controls, sets the icon, and closes the form if the employee lacks the
    ''' view permission for purchase documents.
    ''' </summary>
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        '检查员工权限
        If OC_Check_Ygqx("采购进货_查看单据", True, "") = False Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The flag starts as False, so setting it again here through the property lays out the panel
    ''' and button text to match before the user sees the form.
    ''' </summary>
    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '显示商品筛选的panel，保持与按钮状态一致
        Me.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub
    ''' <summary>
    ''' Toggles the product filter panel; the property setter does the layout, so the button text
    ''' and the panel height always follow the flag.
    ''' </summary>
    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        '显示商品筛选的panel
        Me.Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub

    ''' <summary>
    ''' Writing this property also redraws the filter area, so code should set it rather than the
    ''' field when the panel has to change on screen.
    ''' </summary>
    Public Property Find_SP_Window_FLag_SetAndRet As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property

    ''' <summary>
    ''' While the product panel is shown, the outer panel follows any change in the control's size,
    ''' so the bottom of the control is never cut off.
    ''' </summary>
    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        '创建条件的panel的大小和uc控件一样大
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
    ''' <summary>
    ''' Hidden: the outer panel shrinks to the height of the document-condition panel. Shown: it
    ''' grows to the bottom edge of the product filter control.
    ''' </summary>
    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            Me.btnfind_sp.Text = "增加商品筛选条件▼"
            Me.UC_find_windows_sp1.Visible = False
            '把pan的height设置成跟显示print的都panel一样大
            Me.Pan_find.Height = Me.Pandj.Height
        Else
            Me.btnfind_sp.Text = "隐藏商品筛选条件▲"
            Me.UC_find_windows_sp1.Visible = True
            '把pan的height设置成uc find控件的高度
            Me.Pan_find.Height = Me.UC_find_windows_sp1.Top + Me.UC_find_windows_sp1.Height
        End If
    End Sub
    ''' <summary>
    ''' Setting the document type decides which buttons are visible and enabled. Enabled states come
    ''' from the employee's permission for that type. Confirmed documents get void and undo-void;
    ''' other types get delete and confirm.
    ''' </summary>
    Public Property Cur_Find_DJ_TYPE() As String
        Get
            Return _Cur_Find_DJ_TYPE
        End Get
        Set(ByVal Value As String)
            _Cur_Find_DJ_TYPE = Value
            'btn的显示状态，只有查看状态和修改状态，这个不再包含创建状态
            If _Cur_Find_DJ_TYPE = YwDj_Type.Jh_zsd Then
                btndelydd.Visible = False
                BtnDjsh.Visible = False
                btndj_cxzf.Visible = True
                btndj_zf.Visible = True

                'btn的查看和可用状态
                btndj_cxzf.Enabled = OC_Check_Ygqx("采购进货_正式单_作废", False, "")
                btndj_zf.Enabled = OC_Check_Ygqx("采购进货_正式单_作废", False, "")
                btnchgbz.Enabled = OC_Check_Ygqx("采购进货_正式单_修改备注", False, "")

            Else
                btndelydd.Visible = True
                BtnDjsh.Visible = True
                BtnDjsh.Enabled = OC_Check_Ygqx("采购进货_存为正式单", False, "")
                btndelydd.Enabled = OC_Check_Ygqx("采购进货_待审核单_删除", False, "")
                btndj_cxzf.Visible = False
                btndj_zf.Visible = False
                btnchgbz.Enabled = OC_Check_Ygqx("采购进货_待审核单_更改", False, "")
            End If
            ' Runs after the type-specific block, so in pick mode it hides these buttons whatever
            ' the type set. BtnDjsh and btncopydj are not covered here.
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
    ''' Switches the form into or out of pick mode; any text other than "单选" counts as normal mode.
    ''' Always returns True.
    ''' </summary>
    Public Function Set_Window_Work_State(_Work_State_str As String) As Boolean
        ' Must be stored before Cur_Find_DJ_TYPE is set below, because that setter reads
        ' Work_State_str to hide the action buttons.
        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "单选"
                BtnSelect_djbh.Visible = True
                DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Case Else
                BtnSelect_djbh.Visible = False
        End Select
        ' Setting the type again reapplies the button rules with the new work state in place.
        Me.Cur_Find_DJ_TYPE = YwDj_Type.Jh_zsd
        Return True

    End Function

    ''' <summary>
    ''' Fills the filter controls and defaults the type to confirmed documents. The date range runs
    ''' from the value of Get_UpMonth_First_Date000000 to the value of
    ''' Get_CurToday_DateAndTime235959.
    ''' </summary>
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cur_Find_DJ_TYPE = YwDj_Type.Jh_zsd
        DTPrq1.Value = Get_UpMonth_First_Date000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()
        Fill_Ck(cmbck, YwDj_Type.Jh_zsd, True, True, True)
        Fill_Ywdjbz(cmbdjbz)
        Uc_Gys1.Fill_Val(False, Txtdjbh)
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)   '填充uc_find中combbox的值
        ' The colour and size panel inside the product filter is switched on for this form, so the
        ' Cmbys and cmbcm filters used by the queries below can be set.
        UC_find_windows_sp1.Panyscm.Visible = True     '　采购方式的进货单才有选择颜色尺码的功能
        cmbqk.Items.Clear()
        cmbqk.Items.Add("所有")
        cmbqk.Items.Add("已结清")
        cmbqk.Items.Add("未结清")
        cmbqk.Items.Add("未结清且超出了欠款期限")
        ' The query builders match these four texts exactly in their Select Case; any other text
        ' adds no payment condition.
        cmbqk.Text = "所有"
        Fill_StoreName(cmbStoreName, True, True, True)

    End Sub


    ''' <summary>
    ''' Also handles double-click on the grid. In pick mode it returns the current row to the
    ''' caller; otherwise it opens that document for viewing. The mode check comes first, so summary
    ''' rows, which carry no document number, are refused with a message.
    ''' </summary>
    Private Sub BtnSelect_djbh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelect_djbh.Click, DGV.DoubleClick
        '针对调用形式的查询窗体，那时候是一个选择单据的按钮
        If Check_Btn_Allow() = False Then Exit Sub
        ' Uses the button's visibility as the pick-mode flag, as set by Set_Window_Work_State.
        If BtnSelect_djbh.Visible = True Then
            If Ret_djbh() = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else

            ' The grid is passed as the sender; btnlook_Click does not read it.
            btnlook_Click(DGV, e)

        End If

    End Sub

    ''' <summary>
    ''' In pick mode, Enter accepts the current row just as the select button does; outside pick
    ''' mode Enter is left to the grid.
    ''' </summary>
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then
            If BtnSelect_djbh.Visible = True Then
                If Check_Btn_Allow() = False Then Exit Sub
                If Ret_djbh() = True Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row's document number and date into Select_djbh and Select_rq. Returns
    ''' False when there is no current row, when the 日期 cell is not a date (an empty cell, for
    ''' example), or when the number is empty. Only the first and last of these show a message; the
    ''' date check fails silently.
    ''' </summary>
    Private Function Ret_djbh() As Boolean
        ' Clears any earlier result first, so a caller reading Select_djbh after a failed call
        ' sees an empty number rather than an old one.
        ReDim Select_djbh(0)
        Select_djbh(0) = ""
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Ret_djbh = False
        Else
            ' Rows whose 日期 cell holds no date, such as a row with that cell empty, are refused
            ' here before any value is copied.
            If IsDate(Me.DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value) = False Then
                Ret_djbh = False
            Else
                ReDim Select_djbh(0)
                ' Needs the 单据编号 and 日期 columns, which exist only in the header and detail modes;
                ' the summary modes are stopped earlier by Check_Btn_Allow.
                Select_djbh(0) = Me.DGV.Rows(DGV.CurrentRow.Index).Cells("单据编号").Value.ToString
                ReDim Select_rq(0)
                Select_rq(0) = CDate(Me.DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value)
                ' Covers a date-bearing row whose number cell is empty.
                If Select_djbh(0) = "" Then
                    MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
                    Ret_djbh = False
                Else
                    Ret_djbh = True
                End If
            End If

        End If
    End Function

    ''' <summary>
    ''' The print form gets the grid, the layout key of the current mode and a header that holds the
    ''' two date texts. The IsDisposed check covers a print form that has already closed itself
    ''' while it was being built.
    ''' </summary>
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim myfrm As New frmprndgv(DGV, Get_Tab_Dgv_Name(), "进货单", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If myfrm Is Nothing OrElse myfrm.IsDisposed = True Then Exit Sub
        myfrm.ShowDialog()
        myfrm.Dispose()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp("sql")
    End Sub
    ''' <summary>
    ''' Entry point for every search. With Find_Type "sql" the product condition comes from the
    ''' filter panel; with "outform_in_sqlstr" it comes from Outform_in_Sqlstr, which lets a calling
    ''' form pass its own product condition. Any other value runs the search with no product
    ''' condition. Find_Type is lower-cased in each builder, so its case does not matter.
    ''' </summary>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")    '查询
        '隐藏显示库存的按钮，单纯的明细方式会显示库存
        btndisp_kcsl.Visible = False
        ' When a condition is missing, nothing is queried and the grid keeps its previous result.
        If Check_Start_Find_Condition() = False Then Exit Sub
        ' Each mode is tested on its own and runs its own builder, so the grid reflects whichever
        ' builder ran last.
        If Optdispmode_dj.Checked = True Then
            Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_mx.Checked = True Then
            Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_tjsp.Checked = True Then
            Find_sp_tjsp(Find_Type, Outform_in_Sqlstr)
        End If
        If Optdispmode_tjyscm.Checked = True Then
            Find_sp_tjyscm(Find_Type, Outform_in_Sqlstr)
        End If

    End Sub
    ''' <summary>
    ''' Refuses a search that could match nothing or that has no warehouse. The status and return
    ''' checks below each need at least one box ticked, and cmbck must hold text.
    ''' </summary>
    Private Function Check_Start_Find_Condition() As Boolean
        ' This guarantee lets the builders treat "one box unticked" as "exactly one status clause
        ' to add".
        If chkzt_YXDJ.Checked = False And chkzt_ZFDJ.Checked = False Then
            MessageBox.Show("至少需要选择一个单据状态！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        ' Same rule for the purchase/return pair: with both unticked, the 退货 filter could not
        ' match any row.
        If Me.chkzt_JH.Checked = False And Me.chkzt_TH.Checked = False Then
            MessageBox.Show("至少需要选择一个单据状态！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        If cmbck.Text = "" Then
            MessageBox.Show("请先选择一个仓库！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Detail mode: one grid row per document line. Lines are filtered by product, colour and size
    ''' in an inner detail query, and by the document conditions through a joined header query. Both
    ''' are derived tables, so the outer WHERE can test fields from either side.
    ''' </summary>
    Private Sub Find_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")    '查询商品
        '隐藏显示库存的按钮，单纯的明细方式会显示库存
        btndisp_kcsl.Visible = True
        Dim jsql As String = "商品名称"
        Dim TJVal As String() = {"数量", "金额"}
        Dim spstr As String = ""
        Dim Dr As OleDbDataReader = Nothing
        '条件中包含的进货总表和明细表
        Dim Jhzb As String = ""
        Dim Jhmx As String = ""
        Dim Jhzbsql As String
        Dim Jhmxsql As String
        Me.Cursor = Cursors.WaitCursor
        Try
            '构建进货表和明细表
            If optdjtype_zsd.Checked = True Then
                ' Confirmed documents use the formal pair of tables; any other document type reads
                ' the pending-review pair. Each builder makes the same choice.
                Jhzb = "[进货总表]"
                Jhmx = "[进货明细表]"
            Else
                Jhzb = "[进货待审核单总表]"
                Jhmx = "[进货待审核单明细表]"
            End If
            '构建只带商品和不带商品(明细方式)的sql语句
            '主数据关联供应商表
            Jhzbsql = "select [zb].*,[gys].[供应商] from " & Jhzb & " zb left join [供应商信息] gys on zb.供应商编号=gys.供应商编号"
            ' The product condition may name product columns such as 条形码 or 类别, so the product
            ' table is joined inside the detail query before that condition is applied.
            Jhmxsql = "select [mx].*,[新商品信息].[条形码],[新商品信息].[商品名称],[新商品信息].[类别],[新商品信息].[单位] from " & Jhmx & " mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"
            ' With Find_Type "sql", the panel's condition is used only while the panel is visible.
            ' A hidden panel adds no product filter even when it still holds selections.
            Select Case Find_Type.ToLower
                Case "sql"
                    '如果在用Window筛选商品，那么如果没有打开筛选商品的window，则不允许查询任何单据
                    If Find_SP_Window_FLag = True Then
                        ' The store and warehouse texts are passed on; how they shape the returned
                        ' condition is up to Get_SQLstr.
                        spstr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    spstr = Outform_in_Sqlstr
                Case Else

            End Select
            'spstr为搜索商品的选项，包括从uc中选择的商品和选择的颜色尺码
            If spstr <> "" Then
                '单独的商品信息数据表太慢，需要和进货单表关联查询，加上颜色和尺码过滤
                Jhmxsql = Jhmxsql & " where (" & spstr & ")"
            End If

            '如果商品uc中color或者size combbox 不为空，则表示需要根据颜色或尺码过滤
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                '必须和前面一个条件之间连接
                If spstr <> "" Then
                    ' Joins the colour and size clause to the product condition when there is one,
                    ' and otherwise opens the WHERE clause. For example, with no product condition
                    ' and colour A alone, the text becomes "… where mx.颜色 ='A'".
                    Jhmxsql = Jhmxsql & " and"
                Else
                    Jhmxsql = Jhmxsql & " where"
                End If
                ' When both values are filled, the two tests are joined with "and". The branch
                ' below adds only one of them, so the two appends there never run together.
                If UC_find_windows_sp1.Cmbys.Text <> "" And UC_find_windows_sp1.cmbcm.Text <> "" Then
                    Jhmxsql = Jhmxsql & " mx.颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "' and mx.尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"

                Else
                    If UC_find_windows_sp1.Cmbys.Text <> "" Then
                        Jhmxsql = Jhmxsql & " mx.颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
                    End If
                    If UC_find_windows_sp1.cmbcm.Text <> "" Then
                        Jhmxsql = Jhmxsql & " mx.尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"
                    End If
                End If
            End If
            ' The outer query names the columns the grid shows; djmx and dj alias the detail and
            ' header derived tables built above.
            SqlStr = New StringBuilder
            SqlStr.Append("select ").Append("djmx.单据编号,").Append("dj.业务类型,").Append("dj.日期,").Append("dj.供应商,").Append("dj.仓库,").Append _
                ("dj.退货,").Append("dj.作废,").Append("djmx.[商品编号],").Append("djmx.[条形码],").Append("djmx.[商品名称],").Append("djmx.[颜色],").Append("djmx.[尺码],").Append("djmx.[类别],").Append("djmx.[单位],").Append("djmx.数量,").Append _
                ("djmx.单价,").Append("djmx.折扣,").Append("djmx.折后单价,").Append("djmx.金额,").Append("djmx.备注")
            ' Left join keeps a line even when its header is missing, but the date test below
            ' needs a header date, so such lines still drop out.
            SqlStr.Append(" from (").Append(Jhmxsql).Append(") djmx left join (").Append(Jhzbsql).Append(") dj on [djmx].[单据编号]=[dj].[单据编号]")
            ' BETWEEN includes both ends. The upper bound is the full date-time from DTPrq2, so
            ' with a time of 23:59:59 the whole last day is included.
            SqlStr.Append(" where dj.[日期] between ###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("### and ###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            ' Partial match on the document number. Single quotes are doubled in every user text,
            ' so a value such as a'b becomes a''b and stays inside the literal.
            If Txtdjbh.Text <> "" Then SqlStr.Append(" and djmx.[单据编号] like '%").Append(Replace(Txtdjbh.Text, "'", "''")).Append("%'")
            ' Thanks to Option Compare Text, any letter case of the "all warehouses" entry also
            ' skips the warehouse filter.
            If cmbck.Text <> "所有仓库" Then SqlStr.Append(" and dj.[仓库]='").Append(Replace(cmbck.Text, "'", "''")).Append("'")
            If cmbdjbz.Text <> "" Then SqlStr.Append(" and dj.[单据备注] like '%").Append(Replace(cmbdjbz.Text, "'", "''")).Append("%'")
            ' The supplier is matched by name here, because the header query joined the supplier
            ' table and exposes its 供应商 column.
            If Uc_Gys1.Getmc() <> "" Then SqlStr.Append(" and [供应商]='").Append(Replace(Uc_Gys1.Getmc, "'", "''")).Append("'")
            ' Both the empty text and "所有门店" mean no store filter.
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr.Append(" and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'")


            ' Payment filter on the amount still owed: zero means settled. The last choice also
            ' needs the due date to lie before the current time, so an unpaid document whose due
            ' date has not yet passed is excluded.
            Select Case cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(" and  应付款=0")
                Case "未结清"
                    SqlStr.Append(" and 应付款<>0")
                Case "未结清且超出了欠款期限"
                    ' Now is read when the query is built, so the overdue test uses the time of
                    ' the click.
                    SqlStr.Append(" and 付款期限<###").Append(Now.ToString(OC_format_DateTime)).Append("### and 应付款<>0")

            End Select
            ' Both ticked means no type filter. When neither is ticked, neither append below runs,
            ' so all types are shown as well.
            If ChkYwlx_tk.Checked = True And ChkYwlx_cgth.Checked = True Then
            Else
                If ChkYwlx_cgth.Checked = True Then


                    SqlStr.Append(" and dj.[业务类型]='").Append(YwDj_Type.Jh_zsd).Append("'")
                End If
                If ChkYwlx_tk.Checked = True Then
                    SqlStr.Append(" and dj.[业务类型]='").Append(YwDj_Type.Jh_cjtzd).Append("'")
                End If
            End If
            ' With both status boxes ticked, no clause is added. Because
            ' Check_Start_Find_Condition requires at least one box, exactly one clause is added
            ' otherwise.
            If chkzt_YXDJ.Checked = False Or chkzt_ZFDJ.Checked = False Then
                If chkzt_YXDJ.Checked = True Then

                    SqlStr.Append(" and dj.[作废]='" & YwDj_Zt.YXDJ & "'")
                End If
                If chkzt_ZFDJ.Checked = True Then

                    SqlStr.Append(" and dj.[作废]='" & YwDj_Zt.ZFDJ & "'")
                End If


            End If

            ' Same pattern for purchase versus return documents.
            If Me.chkzt_JH.Checked = False Or Me.chkzt_TH.Checked = False Then
                If Me.chkzt_JH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='进货'")
                End If
                If chkzt_TH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='退货'")
                End If
            End If
            'dgv的排序保留，在明细之后排序

            SqlStr.Append(" order by [djmx].[单据编号],[djmx].[id] ")
            ' The progress prompt opens just before the query runs; the Finally block always
            ' closes it, even when the query fails.
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            ' Dr is filled by reference; the Finally block closes it whatever happens next.
            CNmain.RunSql(SqlStr.ToString(), Dr)
            ' A fresh table each time, so columns from another mode's result never mix into this
            ' one.
            Dt = New DataTable
            DGV.DataSource = Nothing
            ' The helper needs the table, reader and grid, the column that shows the sum-row
            ' label, and the columns to total before OC_SQLreader_fill_DT runs. Sequence numbers
            ' and the layout key are also set here.
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = jsql
            CLass_Dgv.T_Sumcol_hjcols = TJVal
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            ' Reads the rows from Dr into Dt. The sum row, the quantity adjustment, the binding
            ' and the colouring must follow in this order, because each step works on the table
            ' left by the one before.
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' The "作废" arguments are passed on unchanged; what they do with the totals is decided
            ' inside OC_DT_Add_SumRow.
            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")
            '作废的单据进行数量扣除，作废的本身已经是减去的数量
            CLass_Dgv.OC_DT_SumRow_DecColVal("业务类型", YwDj_Type.Jh_cjtzd, "数量")
            ' The grid is bound only after the table is complete, so it shows the sum row too.
            CLass_Dgv.OC_Dt_To_Dgv()
            CLass_Dgv.Set_Dgv_djzt_ThDJ_Color("退货")
            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")
            ' Applied after every refresh, because rebinding creates the money columns again and
            ' they must be masked again.
            Check_Qx()

        Catch ex As Exception
            ' Any failure while building or running the query shows one message; the grid keeps
            ' whatever it held before the failure.
            MsgBox("查找进货单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Dr stays Nothing when RunSql fails before it opens a reader; closing it releases the
            ' connection for the next query.
            If IsNothing(Dr) = False Then
                Dr.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub
    ''' <summary>
    ''' Header mode: one row per document, with the header totals. Product, colour and size filters
    ''' are turned into document-number subqueries, so a document is listed when at least one of its
    ''' lines matches. The listed totals remain those of the whole document.
    ''' </summary>
    Private Sub Find_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")    '查询商品
        Dim jsql As String = "供应商"
        ' The money and quantity columns that the sum row totals.
        Dim TJVal As String() = {"合计数量", "合计金额", "已付款", "去零", "应付款"}
        Dim spstr As String = ""
        Dim Dr As OleDbDataReader = Nothing
        Dim spfind_Jhzb As String
        Dim spfind_Jhmx As String
        '条件中包含的进货总表和明细表
        Dim Jhzb As String = ""
        Dim Jhmx As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            '构建进货表和明细表
            If optdjtype_zsd.Checked = True Then
                ' The table pair chosen here is used both for the header query and for the detail
                ' subqueries further down.
                Jhzb = "[进货总表]"
                Jhmx = "[进货明细表]"
            Else
                Jhzb = "[进货待审核单总表]"
                Jhmx = "[进货待审核单明细表]"
            End If

            SqlStr = New StringBuilder
            ' Only the supplier name comes from the joined supplier table; the amount columns are
            ' qualified with zb so the names are not ambiguous.
            SqlStr.Append("select  单据编号, 业务类型, 日期,gys.供应商,zb.供应商流水号,当日流水号, 仓库")
            SqlStr.Append(" ,zb.合计数量,zb.合计金额,zb.已付款,zb.去零,zb.应付款,zb.付款期限,退货,作废,单据备注,工号,zb.门店名称,机器编号")
            SqlStr.Append(" from ").Append(Jhzb).Append(" [zb] left join [供应商信息]  gys on zb.供应商编号=gys.供应商编号")

            ' Unqualified names such as 日期 refer to the header table, the only joined table that
            ' has them.
            SqlStr.Append(" where [日期] between ###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("### and ###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            If Txtdjbh.Text <> "" Then SqlStr.Append(" and [单据编号] like '%").Append(Replace(Txtdjbh.Text, "'", "''")).Append("%'")
            If cmbck.Text <> "所有仓库" Then SqlStr.Append(" and [仓库]='").Append(Replace(cmbck.Text, "'", "''")).Append("'")
            If cmbdjbz.Text <> "" Then SqlStr.Append(" and [单据备注] like '%").Append(Replace(cmbdjbz.Text, "'", "''")).Append("%'")
            ' Supplier is matched by name through the joined supplier table, as in detail mode.
            If Uc_Gys1.Getmc() <> "" Then SqlStr.Append(" and [供应商]='").Append(Replace(Uc_Gys1.Getmc, "'", "''")).Append("'")
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr.Append(" and  zb.门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'")


            Select Case cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(" and  应付款=0")
                Case "未结清"
                    SqlStr.Append(" and 应付款<>0")
                Case "未结清且超出了欠款期限"
                    SqlStr.Append(" and zb.付款期限<###").Append(Now.ToString(OC_format_DateTime)).Append("### and 应付款<>0")

            End Select
            ' Both ticked, or neither ticked, leaves the type unfiltered; exactly one ticked
            ' restricts it.
            If ChkYwlx_tk.Checked = True And ChkYwlx_cgth.Checked = True Then
            Else
                If ChkYwlx_cgth.Checked = True Then

                    SqlStr.Append(" and [业务类型]='").Append(YwDj_Type.Jh_zsd).Append("'")
                End If
                If ChkYwlx_tk.Checked = True Then
                    SqlStr.Append(" and [业务类型]='").Append(YwDj_Type.Jh_cjtzd).Append("'")
                End If
            End If
            ' Both ticked means no status filter; Check_Start_Find_Condition guarantees that at
            ' least one is ticked.
            If chkzt_YXDJ.Checked = True And chkzt_ZFDJ.Checked = True Then
            Else
                If chkzt_YXDJ.Checked = True Then

                    SqlStr.Append(" and [作废]='").Append(YwDj_Zt.YXDJ).Append("'")
                End If
                If chkzt_ZFDJ.Checked = True Then

                    SqlStr.Append(" and [作废]='").Append(YwDj_Zt.ZFDJ).Append("'")
                End If
            End If
            ' Same both-or-one pattern for purchase versus return documents.
            If chkzt_JH.Checked = True And chkzt_TH.Checked = True Then
            Else
                If chkzt_JH.Checked = True Then
                    SqlStr.Append(" and [退货]='").Append("进货").Append("'")
                End If
                If chkzt_TH.Checked = True Then
                    SqlStr.Append(" and [退货]='").Append("退货").Append("'")
                End If
            End If

            ' Chosen after the header conditions, but it only feeds the IN subqueries below; the
            ' order does not change the result.
            Select Case Find_Type.ToLower
                Case "sql"
                    '如果在用Window筛选商品，那么如果没有打开筛选商品的window，则不允许查询任何单据
                    If Find_SP_Window_FLag = True Then
                        spstr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    spstr = Outform_in_Sqlstr
                Case Else

            End Select

            ' Three levels: product numbers that match the condition, then the detail lines
            ' holding those products, then headers whose number appears among those lines.
            If spstr <> "" Then
                spfind_Jhzb = "select [商品编号] from [新商品信息] where " & spstr
                spfind_Jhmx = "select [单据编号] from " & Jhmx & " where [商品编号] in (" & spfind_Jhzb & ")"
                SqlStr.Append(" and [单据编号] in (" & spfind_Jhmx & ")")
            End If
            '如果商品uc中color或者size combbox 不为空，则表示需要根据颜色或尺码过滤
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then
                ' A second, separate IN subquery. When a product and a colour are both given, one
                ' line may match the product and another line the colour, and the document is
                ' still listed.
                spfind_Jhmx = "select [单据编号] from " & Jhmx
                ' Both values give one WHERE joined with "and"; the else branch adds only one
                ' WHERE, because only one of the two values is filled there.
                If UC_find_windows_sp1.Cmbys.Text <> "" And UC_find_windows_sp1.cmbcm.Text <> "" Then
                    spfind_Jhmx = spfind_Jhmx & " where 颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "' and 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"
                Else
                    If UC_find_windows_sp1.Cmbys.Text <> "" Then
                        spfind_Jhmx = spfind_Jhmx & " where 颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
                    End If
                    If UC_find_windows_sp1.cmbcm.Text <> "" Then
                        spfind_Jhmx = spfind_Jhmx & " where 尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"
                    End If

                End If
                ' Joined with "and" to the earlier conditions, so the document must pass both
                ' subqueries.
                SqlStr.Append(" and [单据编号] in (" & spfind_Jhmx & ")")

            End If
            ' Sorted by document number only; re-sorting is left to the grid's header clicks.
            SqlStr.Append(" order by [单据编号]")
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")


            ' From here on the steps match detail mode, except that the quantity adjustment
            ' targets 合计数量.
            CNmain.RunSql(SqlStr.ToString(), Dr)
            Dt = New DataTable
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = jsql
            CLass_Dgv.T_Sumcol_hjcols = TJVal
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' Same sum-row setup as detail mode, applied here to the header total columns.
            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")
            '作废的单据进行数量扣除，作废的本身已经是减去的数量
            CLass_Dgv.OC_DT_SumRow_DecColVal("业务类型", YwDj_Type.Jh_cjtzd, "合计数量")
            CLass_Dgv.OC_Dt_To_Dgv()
            CLass_Dgv.Set_Dgv_djzt_ThDJ_Color("退货")
            CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找进货单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(Dr) = False Then
                Dr.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub
    ''' <summary>
    ''' Product summary: detail lines are filtered by the document conditions and grouped per
    ''' product number, and the grouped result is then joined to product data. The product condition
    ''' is applied to the outer query, so it selects whole product groups by their attributes.
    ''' </summary>
    Private Sub Find_sp_tjsp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")    '查询商品
        Dim jsql As String = "商品名称"
        Dim TJVal As String() = {"数量", "金额"}
        Dim spstr As String = ""
        Dim Dr As OleDbDataReader = Nothing
        '条件中包含的进货总表和明细表
        Dim Jhzb As String = ""
        Dim Jhmx As String = ""
        Dim inprocstr As String
        Me.Cursor = Cursors.WaitCursor
        Try
            '构建进货表和明细表
            If optdjtype_zsd.Checked = True Then
                Jhzb = "[进货总表]"
                Jhmx = "[进货明细表]"
            Else
                Jhzb = "[进货待审核单总表]"
                Jhmx = "[进货待审核单明细表]"
            End If

            SqlStr = New StringBuilder
            ' Quantity is summed from 统计用数量 rather than 数量. The outer query keeps the names 数量 and
            ' 金额, so the sum row totals the same column names as in detail mode.
            SqlStr.Append("select djmx.商品编号, sum(djmx.统计用数量) as 数量 , sum(djmx.金额) as 金额  ")
            ' Both tables are joined without derived queries, so the conditions below work
            ' directly on the raw rows before grouping.
            SqlStr.Append(" from  ").Append(Jhmx).Append("  djmx left join ").Append(Jhzb).Append(" dj on [djmx].[单据编号]=[dj].[单据编号]")
            SqlStr.Append(" where dj.[日期] between ###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("### and ###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            If Txtdjbh.Text <> "" Then SqlStr.Append(" and djmx.[单据编号] like '%").Append(Replace(Txtdjbh.Text, "'", "''")).Append("%'")
            If cmbck.Text <> "所有仓库" Then SqlStr.Append(" and dj.[仓库]='").Append(Replace(cmbck.Text, "'", "''")).Append("'")
            If cmbdjbz.Text <> "" Then SqlStr.Append(" and dj.[单据备注] like '%").Append(Replace(cmbdjbz.Text, "'", "''")).Append("%'")
            ' No supplier table is joined here, so the supplier is matched by its number from
            ' Uc_Gys1 instead of by name.
            If Uc_Gys1.GetBh() <> "" Then SqlStr.Append(" and dj.[供应商编号]='").Append(Replace(Uc_Gys1.GetBh, "'", "''")).Append("'")
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr.Append(" and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'")


            ' Colour and size are filtered before grouping, so the totals count only matching
            ' lines. Like the product condition, they apply only while the product panel is shown.
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then

                ' The two values become separate "and" clauses, so there is no both-filled branch
                ' as in the other modes.
                If UC_find_windows_sp1.Cmbys.Text <> "" Then

                    SqlStr.Append(" and djmx.颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'")
                End If
                If UC_find_windows_sp1.cmbcm.Text <> "" Then
                    SqlStr.Append(" and djmx.尺码 ='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'")
                End If

            End If
            ' Payment status lives on the header, so each line takes the status of its document
            ' before grouping.
            Select Case cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(" and  应付款=0")
                Case "未结清"
                    SqlStr.Append(" and 应付款<>0")
                Case "未结清且超出了欠款期限"
                    SqlStr.Append(" and 付款期限<###").Append(Now.ToString(OC_format_DateTime)).Append("### and 应付款<>0")

            End Select
            ' Both-or-neither ticked leaves the type unfiltered, as in the other modes.
            If ChkYwlx_tk.Checked = True And ChkYwlx_cgth.Checked = True Then
            Else
                If ChkYwlx_cgth.Checked = True Then

                    SqlStr.Append(" and dj.[业务类型]='").Append(YwDj_Type.Jh_zsd).Append("'")
                End If
                If ChkYwlx_tk.Checked = True Then
                    SqlStr.Append(" and dj.[业务类型]='").Append(YwDj_Type.Jh_cjtzd).Append("'")
                End If
            End If

            ' Exactly one status clause is added when one box is unticked.
            If chkzt_YXDJ.Checked = False Or chkzt_ZFDJ.Checked = False Then
                If chkzt_YXDJ.Checked = True Then

                    SqlStr.Append(" and dj.[作废]='" & YwDj_Zt.YXDJ & "'")
                End If
                If chkzt_ZFDJ.Checked = True Then

                    SqlStr.Append(" and dj.[作废]='" & YwDj_Zt.ZFDJ & "'")
                End If

            End If
            ' Purchase/return filter; it is applied per line before the totals are formed.
            If Me.chkzt_JH.Checked = False Or Me.chkzt_TH.Checked = False Then
                If Me.chkzt_JH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='进货'")
                End If
                If chkzt_TH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='退货'")
                End If

            End If

            ' Grouping happens before the product data is joined, so products that have no lines
            ' in the range never appear.
            SqlStr.Append("  GROUP by [djmx].[商品编号]  ")
            '查询明细
            inprocstr = "select mx.商品编号,新商品信息.[条形码],新商品信息.[商品名称],新商品信息.[类别],新商品信息.[单位],mx.数量,mx.金额  from (" & SqlStr.ToString & ")   mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            ' Chosen after the grouped query text is complete, because the product condition is
            ' added to the outer query and not to the grouped one.
            Select Case Find_Type.ToLower
                Case "sql"
                    '如果在用Window筛选商品，那么如果没有打开筛选商品的window，则不允许查询任何单据
                    If Find_SP_Window_FLag = True Then
                        spstr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    spstr = Outform_in_Sqlstr
                Case Else

            End Select

            ' The condition must use columns from the outer query, such as the product table's
            ' columns or mx.商品编号. A condition that names detail columns other than 商品编号 would not
            ' find them here.
            If spstr <> "" Then

                inprocstr = inprocstr & " where (" & spstr & ")"
            End If

            ' Sorted by product number, so each product appears once in number order.
            inprocstr = inprocstr & " order by mx.[商品编号]"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            ' This mode runs inprocstr rather than SqlStr; SqlStr only holds the inner grouped
            ' query.
            CNmain.RunSql(inprocstr, Dr)
            DGV.DataSource = Nothing
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = jsql
            CLass_Dgv.T_Sumcol_hjcols = TJVal
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' Nothing is passed for the void columns, because the grouped rows carry no 作废 column.
            ' Unlike the document modes, no void-quantity adjustment or row colouring follows.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(Dr) = False Then
                Dr.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub
    ''' <summary>
    ''' Colour-size summary: the same plan as the product summary, but grouped per product, colour
    ''' and size. Its rows carry 颜色 and 尺码, so the stock button is shown for this mode.
    ''' </summary>
    Private Sub Find_sp_tjyscm(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")    '查询商品
        '隐藏显示库存的按钮，单纯的明细方式会显示库存
        btndisp_kcsl.Visible = True

        Dim jsql As String = "商品名称"
        Dim TJVal As String() = {"数量", "金额"}
        Dim spstr As String = ""
        Dim Dr As OleDbDataReader = Nothing
        '条件中包含的进货总表和明细表
        Dim Jhzb As String = ""
        Dim Jhmx As String = ""
        Dim inprocstr As String
        Me.Cursor = Cursors.WaitCursor
        Try
            '构建进货表和明细表
            If optdjtype_zsd.Checked = True Then
                Jhzb = "[进货总表]"
                Jhmx = "[进货明细表]"
            Else
                Jhzb = "[进货待审核单总表]"
                Jhmx = "[进货待审核单明细表]"
            End If

            SqlStr = New StringBuilder
            ' Colour and size are listed with the product number because they are also grouping
            ' keys; otherwise the query would be invalid.
            SqlStr.Append("select djmx.商品编号,djmx.颜色,djmx.尺码, sum(djmx.统计用数量) as 数量 , sum(djmx.金额) as 金额  ")
            ' Plain join of detail and header tables, so filters act on single lines before they
            ' are summed.
            SqlStr.Append(" from  ").Append(Jhmx).Append("  djmx left join ").Append(Jhzb).Append(" dj on [djmx].[单据编号]=[dj].[单据编号]")

            SqlStr.Append(" where dj.[日期] between ###").Append(DTPrq1.Value.ToString(OC_format_DateTime)).Append("### and ###").Append(DTPrq2.Value.ToString(OC_format_DateTime)).Append("###")
            If Txtdjbh.Text <> "" Then SqlStr.Append(" and djmx.[单据编号] like '%").Append(Replace(Txtdjbh.Text, "'", "''")).Append("%'")
            If cmbck.Text <> "所有仓库" Then SqlStr.Append(" and dj.[仓库]='").Append(Replace(cmbck.Text, "'", "''")).Append("'")
            If cmbdjbz.Text <> "" Then SqlStr.Append(" and dj.[单据备注] like '%").Append(Replace(cmbdjbz.Text, "'", "''")).Append("%'")
            ' The supplier is matched by number, because no supplier table is joined.
            If Uc_Gys1.GetBh() <> "" Then SqlStr.Append(" and dj.[供应商编号]='").Append(Replace(Uc_Gys1.GetBh, "'", "''")).Append("'")
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr.Append(" and  门店名称 = '" & Replace(cmbStoreName.Text, "'", "''") & "'")


            ' Colour and size filters narrow the lines before grouping, so each output row totals
            ' only matching lines.
            If Find_SP_Window_FLag AndAlso (UC_find_windows_sp1.Cmbys.Text <> "" Or UC_find_windows_sp1.cmbcm.Text <> "") Then

                If UC_find_windows_sp1.Cmbys.Text <> "" Then

                    SqlStr.Append(" and djmx.颜色 ='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'")
                End If
                If UC_find_windows_sp1.cmbcm.Text <> "" Then
                    SqlStr.Append(" and djmx.尺码 ='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'")
                End If

            End If
            Select Case cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(" and  应付款=0")
                Case "未结清"
                    SqlStr.Append(" and 应付款<>0")
                Case "未结清且超出了欠款期限"
                    SqlStr.Append(" and 付款期限<###").Append(Now.ToString(OC_format_DateTime)).Append("### and 应付款<>0")

            End Select
            If ChkYwlx_tk.Checked = True And ChkYwlx_cgth.Checked = True Then
            Else
                If ChkYwlx_cgth.Checked = True Then

                    SqlStr.Append(" and dj.[业务类型]='").Append(YwDj_Type.Jh_zsd).Append("'")
                End If
                If ChkYwlx_tk.Checked = True Then
                    SqlStr.Append(" and dj.[业务类型]='").Append(YwDj_Type.Jh_cjtzd).Append("'")
                End If
            End If

            If chkzt_YXDJ.Checked = False Or chkzt_ZFDJ.Checked = False Then
                If chkzt_YXDJ.Checked = True Then

                    SqlStr.Append(" and dj.[作废]='" & YwDj_Zt.YXDJ & "'")
                End If
                If chkzt_ZFDJ.Checked = True Then

                    SqlStr.Append(" and dj.[作废]='" & YwDj_Zt.ZFDJ & "'")
                End If

            End If
            If Me.chkzt_JH.Checked = False Or Me.chkzt_TH.Checked = False Then
                If Me.chkzt_JH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='进货'")
                End If
                If chkzt_TH.Checked = True Then
                    SqlStr.Append(" and dj.[退货]='退货'")
                End If

            End If

            ' One output row per distinct product, colour and size. For example, two lines of
            ' product P, colour A, size M with quantities 2 and 3 become one row with quantity 5.
            SqlStr.Append("  GROUP by [djmx].[商品编号],djmx.颜色,djmx.尺码  ")
            '查询明细
            inprocstr = "select mx.商品编号,新商品信息.[条形码],新商品信息.[商品名称],新商品信息.[类别],新商品信息.[单位],mx.颜色,mx.尺码,mx.数量,mx.金额  from (" & SqlStr.ToString & ")   mx left join 新商品信息 on mx.商品编号=新商品信息.商品编号"

            ' As in product summary, the product condition goes on the outer query after grouping.
            Select Case Find_Type.ToLower
                Case "sql"
                    '如果在用Window筛选商品，那么如果没有打开筛选商品的window，则不允许查询任何单据
                    If Find_SP_Window_FLag = True Then
                        spstr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    spstr = Outform_in_Sqlstr
                Case Else

            End Select

            ' Filters whole colour-size rows by product attributes.
            If spstr <> "" Then

                inprocstr = inprocstr & " where (" & spstr & ")"
            End If

            inprocstr = inprocstr & " order by mx.[商品编号]"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            ' The grouped result plus product data is what the grid shows.
            CNmain.RunSql(inprocstr, Dr)
            DGV.DataSource = Nothing
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = jsql
            CLass_Dgv.T_Sumcol_hjcols = TJVal
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' No void columns exist in grouped rows, so none are passed to the sum row.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()

        Catch ex As Exception
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(Dr) = False Then
                Dr.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub
    ''' <summary>
    ''' Applied after every search: the price, amount and payment column names, with an empty row
    ''' list, are passed to Set_DGV_YgQx for the current grid. Names missing in the current mode are
    ''' passed as well.
    ''' </summary>
    Private Sub Check_Qx()
        Dim yg_qx_allow_dgvcol() As String = {"单价", "折后单价", "金额", "合计金额", "已付款", "去零", "应付款"}
        Dim yg_qx_allow_row() As String = {}
        Set_DGV_YgQx(DGV, yg_qx_allow_dgvcol, yg_qx_allow_row)
    End Sub

    ''' <summary>
    ''' Column sorting is delegated to the helper, which owns the table behind the grid.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the grid settings menu at the mouse position, keyed by the current mode's layout name.
    ''' </summary>
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click

        Dim Fmenu As frmDgvMenu
        Fmenu = New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name(), Nothing, Nothing)


        Fmenu.Left = MousePosition.X
        Fmenu.Top = MousePosition.Y
        Fmenu.ShowDialog()
        Fmenu.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the current row's document read-only, using the current document type to decide which
    ''' kind of document it is.
    ''' </summary>
    Private Sub btnlook_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnlook.Click
        If Check_Btn_Allow() = False Then Exit Sub
        Dim djbh As String = ""
        If IsNothing(DGV.CurrentRow) = True Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        ' Needs the 单据编号 column; Check_Btn_Allow above stops the summary modes, whose rows have no
        ' such column.
        djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        Look_YWDJ(Cur_Find_DJ_TYPE, djbh, False, False)

    End Sub

    ''' <summary>
    ''' Same lookup as btnlook_Click; the last argument set to True is the only difference in the
    ''' Look_YWDJ call.
    ''' </summary>
    Private Sub btncopydj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncopydj.Click
        If Check_Btn_Allow() = False Then Exit Sub
        Dim djbh As String = ""
        If IsNothing(DGV.CurrentRow) = True Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        Look_YWDJ(Cur_Find_DJ_TYPE, djbh, False, True)

    End Sub

    ''' <summary>
    ''' Both type handlers run when the choice changes: one for the option being cleared and one for
    ''' the option being set. Each queries only when its own option became checked, so a switch runs
    ''' exactly one search.
    ''' </summary>
    Private Sub optdjtype_zsd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_zsd.CheckedChanged
        ' The same IIf appears in both handlers, so whichever runs last leaves the same type. The
        ' IIf result is an Object converted to String on assignment.
        Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked = True, YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd)
        ' The visibility test keeps option changes made while the form loads from starting a
        ' query.
        If Me.Visible = True And optdjtype_zsd.Checked = True Then Find_sp("sql")
    End Sub

    Private Sub optdjtype_ydd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_ydd.CheckedChanged
        Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked = True, YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd)
        If Me.Visible = True And optdjtype_ydd.Checked = True Then Find_sp("sql")
    End Sub

    ''' <summary>
    ''' Each display mode re-runs the search at once when it becomes checked; the mode being cleared
    ''' does nothing.
    ''' </summary>
    Private Sub Optdispmode_dj_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Optdispmode_dj.CheckedChanged
        If Me.Visible = True And Optdispmode_dj.Checked = True Then Find_sp("sql")
    End Sub

    Private Sub Optdispmode_mx_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible = True And Optdispmode_mx.Checked = True Then Find_sp("sql")

    End Sub

    Private Sub Optdispmode_tjsp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Optdispmode_tjsp.CheckedChanged
        If Me.Visible = True And Optdispmode_tjsp.Checked = True Then Find_sp("sql")
    End Sub

    Private Sub Optdispmode_tjyscm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Optdispmode_tjyscm.CheckedChanged
        If Me.Visible = True And Optdispmode_tjyscm.Checked = True Then Find_sp("sql")
    End Sub


    ''' <summary>
    ''' Deletes every selected row's document as a pending document. The button is visible only
    ''' while a non-confirmed type is listed.
    ''' </summary>
    Private Sub btndelydd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelydd.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim djbh() As String = {}

        ' Select_Dgv_Rows returns False when no rows are selected, and then nothing is deleted.
        If Select_Dgv_Rows(DGV, "单据编号", djbh, False, False, True, False) = True Then
            Del_YWDJ(YwDj_Type.Jh_ydd, djbh, True, True)
            ' Renumbers the sequence column before the full refresh below.
            CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Find_sp("sql")
        Else
            MsgBox("您还没有选中单据，请点击表格选择单据")
        End If

    End Sub

    ''' <summary>
    ''' Undoes a void for the current row's document. The date check runs before anything else.
    ''' Frmjh is created only to call Dj_CXZF; it is never shown and is disposed afterwards.
    ''' </summary>
    Private Sub btndj_cxzf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndj_cxzf.Click
        Dim lj As Frmjh
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        ' Select_rq(0) is set by the Ret_djbh call just above, so it always matches
        ' Select_djbh(0).
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        lj = New Frmjh("", True)
        ' The list is refreshed only when the operation reports success.
        If lj.Dj_CXZF(Select_djbh(0)) = True Then
            Find_sp("sql")
        End If
        lj.Dispose()

    End Sub

    ''' <summary>
    ''' Voids the current row's document, with the same checks and the same hidden-Frmjh pattern as
    ''' undoing a void.
    ''' </summary>
    Private Sub btndj_zf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndj_zf.Click
        Dim lj As Frmjh
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        lj = New Frmjh("", True)
        If lj.Dj_ZF(Select_djbh(0)) = True Then
            Find_sp("sql")
        End If
        lj.Dispose()


    End Sub

    ''' <summary>
    ''' Key used to store the grid layout and printing settings for each mode. The colour-size mode
    ''' returns the empty string, because no branch names it.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        If Optdispmode_dj.Checked = True Then
            Return Me.Name & "." & DGV.Name & ".单据"
        End If
        If Optdispmode_mx.Checked = True Then
            Return Me.Name & "." & DGV.Name & ".明细"
        End If
        If Optdispmode_tjsp.Checked = True Then
            Return Me.Name & "." & DGV.Name & ".汇总"
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Per-document actions need a document number on each row; both summary modes have none, so
    ''' they are refused with a message.
    ''' </summary>
    Private Function Check_Btn_Allow() As Boolean
        If Me.Optdispmode_tjsp.Checked = True Or Me.Optdispmode_tjyscm.Checked = True Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens the batch printing form as a dialog; nothing from this form is passed to it.
    ''' </summary>
    Private Sub btnprn_mult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn_mult.Click
        Dim fm As New Frmprndj_mult()
        fm.ShowDialog()
        fm.Dispose()
    End Sub

    ''' <summary>
    ''' Edits the note of the current row's document after the date check. Nothing is shown when the
    ''' note cannot be loaded, and the list is refreshed only after the edit form returns OK.
    ''' </summary>
    Private Sub btnchgbz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgbz.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Ret_djbh() = False Then Exit Sub
        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub
        Dim frm As New frminput_chg_bz
        If frm.Load_dj_bz(Select_djbh(0), Cur_Find_DJ_TYPE) = False Then
            frm.Dispose()
            Exit Sub
        End If

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Find_sp("sql")
        End If
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Sends every selected row's document number to the confirmation form. The list is refreshed
    ''' when that form returns OK.
    ''' </summary>
    Private Sub BtnDjsh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDjsh.Click
        If Check_Btn_Allow() = False Then Exit Sub
        Dim djbh() As String = {}

        If Select_Dgv_Rows(DGV, "单据编号", djbh, False, False, True, False) = True Then
            ' The confirmed type is passed although the rows come from the pending list; Frmdjsh
            ' receives it unchanged.
            Dim myfrm As New Frmdjsh(YwDj_Type.Jh_zsd, djbh)
            If myfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Find_sp("sql")
            End If

        Else
            MsgBox("您还没有选中单据，请点击表格选择单据")
        End If

    End Sub

    ''' <summary>
    ''' Right-click shows the grid context menu through proc_dgv_mouse_right; the mouse position is
    ''' passed along with it.
    ''' </summary>
    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        '光标hover，显示出控件的bound，此时点击右键
        If e.Button = Windows.Forms.MouseButtons.Right Then
            proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If


    End Sub

    ''查看商品编号的商品档案
    Private Sub 查看商品ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 查看商品ToolStripMenuItem.Click
        Look_Doc()
    End Sub

    ''' <summary>
    ''' Opens the product record for the current row; this reads the 商品编号 column of the current
    ''' grid.
    ''' </summary>
    Private Sub Look_Doc()
        Dim clsp As New Class_SP
        If IsNothing(Me.DGV.CurrentRow) = True Then
            MsgBox("请先在表格中选中要查看的行！", MsgBoxStyle.Information)
            Exit Sub
        End If
        clsp.OPEN_window_SP_Look(Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("商品编号").Value.ToString)
    End Sub

    Private Sub 查看供应商ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 查看供应商ToolStripMenuItem.Click
        Look_Gys()
    End Sub

    ''' <summary>
    ''' The grid holds supplier names, so the name is turned into a supplier number before the
    ''' record window opens. This needs a 供应商 column, which only the header and detail modes
    ''' provide.
    ''' </summary>
    Private Sub Look_Gys()
        Dim clgys As New Class_GYS
        If IsNothing(Me.DGV.CurrentRow) = True Then
            MsgBox("请先在表格中选中要查看的行！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim gys_bh As String = clgys.Get_Gys_BH(Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("供应商").Value.ToString)
        clgys.OPEN_window_GYS_Look(gys_bh)
    End Sub

    Private Sub btndisp_kcsl_Click(sender As Object, e As EventArgs) Handles btndisp_kcsl.Click
        disp_sp_ys_cm_kcsl()
    End Sub

    '在表格中增加库存列，显示每个商品颜色尺码在当前仓库的库存数量
    Private Sub disp_sp_ys_cm_kcsl()
        ' The stock lookup reads the product, colour and size of every row, so it works only on
        ' grids that have those columns, as in the detail and colour-size modes.
        Dim clsp As New Class_SP
        Dim Dt_kc As DataTable
        Dt_kc = New DataTable
        ' Works on the table already bound to the grid, so the added column appears next to the
        ' existing data.
        Dt_kc = CType(DGV.DataSource, DataTable)
        Dim cm As String
        Dim kc_row As DataRow
        Dim kcsl As Decimal
        Dim spbh As String
        Dim ys As String
        ' Leaves at once when the column already exists, so repeated clicks neither add a second
        ' 库存 column nor repeat the lookups.
        If Check_Dt_ColName_Exist_Flag(Dt_kc, "库存") = True Then Exit Sub
        Dt_kc.Columns.Add("库存", GetType(Decimal))
        For Each kc_row In Dt_kc.Rows
            spbh = kc_row("商品编号").ToString
            ys = kc_row("颜色").ToString
            cm = kc_row("尺码").ToString
            ' One lookup per row for the warehouse in cmbck, which may be the "all warehouses"
            ' entry; how that text is handled is up to Get_SP_KCSL.
            kcsl = clsp.Get_SP_KCSL(spbh, ys, cm, cmbck.Text)
            kc_row("库存") = kcsl
        Next
        ' Rebinding makes the grid create the new column, so its alignment and width can only be
        ' set after this line.
        DGV.DataSource = Dt_kc
        DGV.Columns("库存").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("库存").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV.Columns("库存").Width = 80
    End Sub

End Class
