' Provides a search window over stock-loss documents. It reads either the formal table [报损单] or
' the pending table [报损待审核单], filtered by date range, document number, warehouse, store, void
' state and an optional goods filter panel. It shows the results in one of three modes: document
' list, line details, or per-goods totals. Every search builds an SQL string and hands the reader
' to CLass_Dgv, which fills the table and the grid. The grid then feeds the action buttons (view,
' delete, void, undo void, approve, edit remark) and, in "单选" mode, a picker that returns
' Select_djbh to the caller.
Option Compare Text
Imports System.Windows.Forms
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmkcbs_Find
    ''' <summary>
    ''' Shared by all three search modes and the column-header click handler; each search reassigns
    ''' its reader, table and grid before filling.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV  '2019-09-16  从sql中填充的DT和DGV
    ''' <summary>
    ''' Overwritten from scratch by every search, so it only ever holds the last query built.
    ''' </summary>
    Dim SqlStr As String
    ''' <summary>
    ''' Replaced with a new DataTable on every search rather than cleared.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Item_Type As String = "商品"

    ''' <summary>
    ''' Holds the mode passed to Set_Window_Work_State; the Cur_Find_DJ_TYPE setter reads it, so it
    ''' must be set before that setter runs for the picker mode to hide buttons.
    ''' </summary>
    Dim Work_State_str As String = ""
    ''' <summary>
    ''' Besides showing or hiding the goods filter panel, this flag decides whether the panel's SQL,
    ''' colour and size conditions are added to a search; while False the panel's contents are
    ''' ignored.
    ''' </summary>
    Dim Find_SP_Window_FLag As Boolean = False  '加了档口颜色尺上的查询开关按钮，这样存储查询条件的窗体刚打开则为.false
    ''' <summary>
    ''' Checks the view permission; if it is refused, Close is called and construction stops before
    ''' any other setup.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call SetIcon(Me)

        If Not OC_Check_Ygqx("库存报损_查看单据", True, "") Then
            Me.Close()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Sends the stored flag through the property so the button text and panel height match the
    ''' starting state when the form first appears.
    ''' </summary>
    Private Sub me_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub btnfind_sp_Click(sender As System.Object, e As System.EventArgs) Handles btnfind_sp.Click
        '原先是显示那个查商品的窗口，现在改为显示那个查商品详细属性的窗口
        Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub

    ''' <summary>
    ''' The setter is the only place the flag is written, and it also redraws the panel layout, so
    ''' writes must go through the property to keep the display in step.
    ''' </summary>
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return (Find_SP_Window_FLag)
        End Get
        Set(value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set

    End Property
    ''' <summary>
    ''' Only while the panel is shown does the outer panel follow the filter control's bottom edge;
    ''' when hidden, Pan_find keeps the height set by Find_SP_Windows_Disp.
    ''' </summary>
    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        '只能当大小发生改变了，才改变pan的高度，否则不改变，
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
    ''' <summary>
    ''' Collapsed, Pan_find shrinks to Pandj's height; expanded, it grows to the filter control's
    ''' bottom edge (Top + Height), so the control fits fully inside.
    ''' </summary>
    Private Sub Find_SP_Windows_Disp()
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
    ''' Backing field for the document type; compared against Mdl_全局变量.YwDj_Type.Bs_zsd to choose
    ''' which buttons apply.
    ''' </summary>
    Dim _Cur_Find_DJ_TYPE As String
    ''' <summary>
    ''' Every assignment re-runs the permission checks and button layout, so setting the same value
    ''' again still refreshes them.
    ''' </summary>
    Public Property Cur_Find_DJ_TYPE() As String
        Get
            Return (_Cur_Find_DJ_TYPE)
        End Get
        Set(value As String)
            _Cur_Find_DJ_TYPE = value
            ' Formal documents can be voided or un-voided but not deleted or approved; any other
            ' type shows delete and approve instead, and the remark button uses that type's own
            ' permission.
            If _Cur_Find_DJ_TYPE = Mdl_全局变量.YwDj_Type.Bs_zsd Then
                btndelydd.Visible = False
                BtnDjsh.Visible = False
                btndj_cxzf.Visible = True
                btndj_zf.Visible = True

                btndj_cxzf.Enabled = OC_Check_Ygqx("库存报损_正式单_作废", False, "")
                btndj_zf.Enabled = OC_Check_Ygqx("库存报损_正式单_作废", False, "")
                btnchgbz.Enabled = OC_Check_Ygqx("库存报损_正式单_修改备注", False, "")

            Else
                btndelydd.Visible = True
                BtnDjsh.Visible = True
                BtnDjsh.Enabled = OC_Check_Ygqx("库存报损_存为正式单", False, "")
                btndelydd.Enabled = OC_Check_Ygqx("库存报损_待审核单_删除", False, "")
                btndj_cxzf.Visible = False
                btndj_zf.Visible = False
                btnchgbz.Enabled = OC_Check_Ygqx("库存报损_待审核单_更改", False, "")
            End If
            ' The picker mode then hides the view, delete, void and remark buttons whatever the
            ' type; BtnDjsh is not touched here and keeps its state from above.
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
    ''' Stores the mode, shows the select button and full-row selection only for "单选", then resets
    ''' the type to Bs_zsd so the setter applies the new mode to the buttons. The result is always
    ''' True.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean

        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "单选"
                '这个主要是查看单据的选择
                BtnSelect_djbh.Visible = True
                DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Case Else
                BtnSelect_djbh.Visible = False
        End Select
        Cur_Find_DJ_TYPE = Mdl_全局变量.YwDj_Type.Bs_zsd
        Return (True)

    End Function


    ''' <summary>
    ''' Starts on formal documents and sets the date pickers from the two date helpers before
    ''' filling the warehouse, goods-filter and store lists.
    ''' </summary>
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cur_Find_DJ_TYPE = Mdl_全局变量.YwDj_Type.Bs_zsd
        DTPrq1.Value = Get_UpMonth_First_Date000000()
        DTPrq2.Value = Get_CurToday_DateAndTime235959()

        Fill_Ck(cmbck, Mdl_全局变量.YwDj_Type.Bs_zsd, True, True, True)

        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        ' Panyscm on the filter control is made visible for this form.
        UC_find_windows_sp1.Panyscm.Visible = True
        Fill_StoreName(cmbStoreName, True, True, True)
    End Sub

    ''' <summary>
    ''' Handles both the select button and a grid double-click. In picker mode a valid row sets
    ''' DialogResult to OK for the caller; otherwise the row's document is opened. The summary mode
    ''' blocks both paths.
    ''' </summary>
    Private Sub BtnSelect_djbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_djbh.Click, DGV.DoubleClick
        If Check_Btn_Allow() = False Then Exit Sub
        If BtnSelect_djbh.Visible = True Then
            If Ret_djbh() = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            btnlook_Click(DGV, e)
        End If
    End Sub

    ''' <summary>
    ''' Enter only acts in picker mode; in other modes the key falls through to the grid's default
    ''' behaviour.
    ''' </summary>
    Private Sub DGV_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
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
    ''' A one-element array the caller reads after DialogResult OK; element 0 is the chosen document
    ''' number.
    ''' </summary>
    Public Select_djbh() As String
    ''' <summary>
    ''' Parallel to Select_djbh: element 0 holds the chosen row's date, which Check_JZ_Date uses
    ''' before void, undo-void and remark changes.
    ''' </summary>
    Dim Select_rq() As DateTime
    ''' <summary>
    ''' Resets Select_djbh to {""} first, so a failed pick never leaves the previous number behind.
    ''' </summary>
    Private Function Ret_djbh() As Boolean
        Select_djbh = New String() {""}
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return (False)
        End If
        ' A row whose 日期 cell is not a date, such as an appended sum row, is rejected silently
        ' with no message.
        If Not (IsDate(DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value)) Then
            Return (False)
        End If
        Select_djbh = New String() {""}
        Select_djbh(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("单据编号").Value.ToString

        Select_rq = New DateTime() {Nothing}
        Select_rq(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("日期").Value

        ' A row with an empty 单据编号 is also rejected, with the same prompt as no selection.
        If Select_djbh(0) = "" Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return (False)
        End If
        Return (True)
    End Function
    ''' <summary>
    ''' Passes the grid, the mode's layout key and a two-line caption with the start and end times;
    ''' the print form is shown modally and disposed afterwards.
    ''' </summary>
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        '将dgv的内容打印或导出到Excel.xls中
        Dim frm_prn As New frmprndgv(DGV, Get_Tab_Dgv_Name, "报损单", "起始时间:" & DTPrq1.Text & Chr(13) & Chr(10) & "终止时间:" & DTPrq2.Text)
        If frm_prn Is Nothing OrElse frm_prn.IsDisposed Then
            Exit Sub
        End If
        frm_prn.ShowDialog()
        frm_prn.Dispose()
    End Sub


    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        '用sql语句或从窗体获取where的使用条件
        Call Find_sp("sql")
    End Sub
    ''' <summary>
    ''' Public so other forms can call it: Find_Type "sql" takes goods conditions from the filter
    ''' panel, "outform_in_sqlstr" uses the caller's condition string, and any other value adds no
    ''' goods condition. Nothing runs if the basic conditions fail.
    ''' </summary>
    Public Sub Find_sp(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        If Check_Start_Find_Condition() = False Then
            Exit Sub
        End If
        If Optdispmode_dj.Checked Then Call Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_mx.Checked Then Call Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        If Optdispmode_tj.Checked Then Call Find_sp_tj(Find_Type, Outform_in_Sqlstr)
    End Sub


    ''' <summary>
    ''' The search needs at least one of the two void-state boxes ticked and a non-empty warehouse;
    ''' otherwise the search is abandoned with a message.
    ''' </summary>
    Private Function Check_Start_Find_Condition() As Boolean
        If Not ((chkzt_YXDJ.Checked) Or (chkzt_ZFDJ.Checked)) Then
            MessageBox.Show("至少需要选择一个作废！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return (False)
        End If
        If cmbck.Text = "" Then
            MessageBox.Show("请先选择一个仓库！", "查询条件欠缺", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return (False)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Line-detail mode: each document line is left-joined to [新商品信息] on 商品编号 to add barcode, name,
    ''' colour, size and other goods columns. The goods condition can therefore be inserted directly
    ''' rather than as a subquery.
    ''' </summary>
    Private Sub Find_sp_mx(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        '查找商品明细
        Dim Zwjz As String = "商品名称"
        Dim Hjsz() As String = New String() {"报损数量", "报损金额"}

        Dim Find_Tj As String = ""
        Dim Dr As OleDb.OleDbDataReader = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim Tablename_dj As String = ""
            ' The formal-document radio picks [报损单]; otherwise the pending table [报损待审核单] is
            ' searched.
            If optdjtype_zsd.Checked = True Then Tablename_dj = "[报损单]" Else Tablename_dj = "[报损待审核单]"
            SqlStr = "select 单据编号, 日期, 仓库, 作废"
            SqlStr = SqlStr & "," & Tablename_dj & ".[商品编号],[条形码],[商品名称],[颜色],[尺码],[类别],[单位]"
            SqlStr = SqlStr & "," & Tablename_dj & ".成本单价, 报损数量, 成本金额 as 报损金额,备注,工号,门店名称"
            SqlStr += ",[货架号],[产地]"
            SqlStr = SqlStr & " from " & Tablename_dj
            SqlStr = SqlStr & " left join [新商品信息] on " & Tablename_dj & ".[商品编号]=[新商品信息].[商品编号] "

            ' Both ends are formatted with OC_format_DateTime and the range is inclusive, so a
            ' document stamped exactly at either bound is included.
            SqlStr &= " where [日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###" & _
                " and ###" & DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###"
            ' A partial number matches anywhere in 单据编号; typed single quotes are doubled so they
            ' stay inside the literal.
            If Txtdjbh.Text <> "" Then SqlStr &= " and [单据编号] like '%" & Txtdjbh.Text.Replace("'", "''") & "%'"
            ' "所有仓库" means no warehouse condition.
            If cmbck.Text <> "所有仓库" Then SqlStr &= " and [仓库]='" & cmbck.Text.Replace("'", "''") & "'"
            ' The store condition is skipped both when the box is empty and when it reads "所有门店".
            If (cmbStoreName.Text <> "") And (cmbStoreName.Text <> "所有门店") Then SqlStr &= " and  门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"

            ' If both state boxes are ticked, no 作废 condition is added. If only one is ticked,
            ' only that state matches; for example, ticking only the valid box adds [作废]='YXDJ
            ' value'. Neither ticked cannot reach here.
            If chkzt_YXDJ.Checked And chkzt_ZFDJ.Checked Then
            Else
                If chkzt_YXDJ.Checked Then SqlStr &= " and [作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'"
                If chkzt_ZFDJ.Checked Then SqlStr &= " and [作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'"
            End If
            ' Lower-casing makes the mode match regardless of the caller's capitalisation.
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag Then
                        Find_Tj = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If

                Case "outform_in_sqlstr"
                    Find_Tj = Outform_in_Sqlstr
            End Select

            If Find_Tj <> "" Then
                SqlStr &= " and (" & Find_Tj & ")"
            End If
            ' Colour and size apply only while the filter panel is shown.
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr &= " and 颜色 ='" & UC_find_windows_sp1.Cmbys.Text.Replace("'", "''") & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr &= " and 尺码='" & UC_find_windows_sp1.cmbcm.Text.Replace("'", "''") & "'"
            ' Sorting by document number and then the table's id keeps each document's lines
            ' together in stored order.
            SqlStr = SqlStr & " order by [单据编号]," & Tablename_dj & ".[id] "
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            ' The reader is opened first; then the old grid source is dropped and CLass_Dgv gets
            ' the new table, reader, grid and sum settings, all before OC_SQLreader_fill_DT reads
            ' them.
            CNmain.RunSql(SqlStr.ToString, Dr)
            Dt = New DataTable
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            ' The 商品名称 column and the quantity and amount columns are passed as the sum-row
            ' settings for this mode.
            CLass_Dgv.T_Sumcol_Text = Zwjz
            CLass_Dgv.T_Sumcol_hjcols = Hjsz
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()

            ' After the sum row is added, the table is bound to the grid, void rows are coloured
            ' from the 作废 column, and Check_Qx runs last so it acts on the final columns.
            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")
            Call CLass_Dgv.OC_Dt_To_Dgv()
            Call CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")
            Call Check_Qx()

        Catch ex As Exception
            MsgBox("查找报损单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr) Then
                Dr.Close()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>
    ''' Per-goods totals: an inner query groups the chosen table's lines by 商品编号, summing quantity
    ''' and cost. An outer query left-joins [新商品信息] for barcode, name, category and unit. For
    ''' example, two lines of one item with 报损数量 3 and 2 give a single row showing 5.
    ''' </summary>
    Private Sub Find_sp_tj(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        '查找商品汇总
        Dim Zwjz As String = "商品名称"
        Dim Hjsz() As String = New String() {"报损数量", "报损金额"}

        Dim Find_Tj As String = ""
        Dim Dr As OleDb.OleDbDataReader = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim Tablename_dj As String = ""
            If optdjtype_zsd.Checked = True Then Tablename_dj = "[报损单]" Else Tablename_dj = "[报损待审核单]"
            SqlStr = "select 商品编号,sum(报损数量) as 报损数量,sum(成本金额) as 报损金额  from " & Tablename_dj

            SqlStr &= " where [日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###" & _
               " and ###" & DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###"
            If Txtdjbh.Text <> "" Then SqlStr &= " and [单据编号] like '%" & Txtdjbh.Text.Replace("'", "''") & "%'"
            If cmbck.Text <> "所有仓库" Then SqlStr &= " and [仓库]='" & cmbck.Text.Replace("'", "''") & "'"
            If (cmbStoreName.Text <> "") And (cmbStoreName.Text <> "所有门店") Then SqlStr &= " and  门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"

            If chkzt_YXDJ.Checked And chkzt_ZFDJ.Checked Then
            Else
                If chkzt_YXDJ.Checked Then SqlStr &= " and [作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'"
                If chkzt_ZFDJ.Checked Then SqlStr &= " and [作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'"
            End If
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag Then
                        '1. 增加查询选择,并将界面的选项返给 find_tj
                        Find_Tj = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If
                Case "outform_in_sqlstr"
                    Find_Tj = Outform_in_Sqlstr
            End Select

            If Find_Tj <> "" Then
                ' The inner query has no goods join, so the goods condition becomes an IN subquery
                ' on [新商品信息].
                SqlStr &= " and 商品编号 in ( select 商品编号 from 新商品信息 where " & Find_Tj & ")"
            End If
            ' The colour and size conditions filter the lines before grouping, so the totals count
            ' only matching lines.
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr &= " and 颜色 ='" & UC_find_windows_sp1.Cmbys.Text.Replace("'", "''") & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr &= " and 尺码='" & UC_find_windows_sp1.cmbcm.Text.Replace("'", "''") & "'"

            ' GROUP BY has to follow every WHERE condition, because the whole string then becomes
            ' the derived table dj.
            SqlStr = SqlStr & " group by 商品编号"

            Dim Sqlstr_sp As String = ""
            Sqlstr_sp = "Select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,dj.报损数量,dj.报损金额 "
            Sqlstr_sp &= " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号"

            ' The ordering sits on the outer query; the inner grouped query carries none.
            Sqlstr_sp &= " order by dj.商品编号 "

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(Sqlstr_sp, Dr)
            Dt = New DataTable
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Zwjz
            CLass_Dgv.T_Sumcol_hjcols = Hjsz
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "") '表格最后增加一空行，因为上述DT_Add_SumRow 无法使用，为了字体一致，只能添加一行空白。
            Call CLass_Dgv.OC_Dt_To_Dgv()
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("查找报损单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr) Then
                Dr.Close()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' Applies the staff-permission helper to the cost and amount columns; it is re-run after every
    ''' search and after the column settings dialog, since both can rebuild the grid columns.
    ''' </summary>
    Private Sub Check_Qx()
        Call Set_DGV_YgQx(DGV, New String() {"成本单价", "报损金额", "合计金额"}, New String() {})
    End Sub
    ''' <summary>
    ''' Document-list mode reads only header columns with DISTINCT, so lines repeating the same
    ''' header values give one row per document.
    ''' </summary>
    Private Sub Find_sp_hz(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        '查找单据

        Dim Zwjz As String = "作废"
        Dim Hjsz() As String = New String() {"合计数量", "合计金额"}

        Dim Find_Tj As String = ""
        Dim Dr As OleDb.OleDbDataReader = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim Tablename_dj As String = ""
            If optdjtype_zsd.Checked = True Then Tablename_dj = "[报损单]" Else Tablename_dj = "[报损待审核单]"
            SqlStr = "select distinct 单据编号, 日期, 仓库, 作废"

            SqlStr &= " ,合计数量,  合计金额,单据备注,工号,门店名称,机器编号"

            SqlStr = SqlStr & " from " & Tablename_dj

            SqlStr &= " where [日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###" & _
                " and ###" & DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###"

            If Txtdjbh.Text <> "" Then SqlStr &= " and [单据编号] like '%" & Txtdjbh.Text.Replace("'", "''") & "%'"
            If cmbck.Text <> "所有仓库" Then SqlStr &= " and [仓库]='" & cmbck.Text.Replace("'", "''") & "'"
            If (cmbStoreName.Text <> "") And (cmbStoreName.Text <> "所有门店") Then SqlStr &= " and  门店名称 = '" & cmbStoreName.Text.Replace("'", "''") & "'"
            If chkzt_YXDJ.Checked And chkzt_ZFDJ.Checked Then
            Else
                If chkzt_YXDJ.Checked Then SqlStr &= " and [作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'"
                If chkzt_ZFDJ.Checked Then SqlStr &= " and [作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'"
            End If
            Select Case Find_Type.ToLower
                Case "sql"
                    If Find_SP_Window_FLag Then
                        '1. 增加查询选择,并将界面的选项返给 find_tj
                        Find_Tj = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
                    End If

                Case "outform_in_sqlstr"
                    Find_Tj = Outform_in_Sqlstr
            End Select

            ' A document is kept when any of its lines' 商品编号 satisfies the goods condition.
            If Find_Tj <> "" Then SqlStr &= " and [商品编号] in (select [商品编号] from [新商品信息] where " & Find_Tj & ")"
            '以下为颜色和尺码的过滤筛选
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then SqlStr &= " and 颜色 ='" & UC_find_windows_sp1.Cmbys.Text.Replace("'", "''") & "'"
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then SqlStr &= " and 尺码='" & UC_find_windows_sp1.cmbcm.Text.Replace("'", "''") & "'"
            SqlStr = SqlStr & " order by [单据编号]"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(SqlStr.ToString, Dr)
            Dt = New DataTable
            DGV.DataSource = Nothing
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Zwjz
            CLass_Dgv.T_Sumcol_hjcols = Hjsz
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' The summary row and void colouring use the 作废 column, as in the detail mode.
            CLass_Dgv.OC_DT_Add_SumRow(New String() {"作废"}, New String() {"作废"}, "", "")
            Call CLass_Dgv.OC_Dt_To_Dgv()
            Call CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("查找报损单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr) Then
                Dr.Close()
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>
    ''' Header clicks are passed to CLass_Dgv with the clicked column index.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)

    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the column settings dialog at the mouse position for the current mode's layout key,
    ''' then re-applies Check_Qx.
    ''' </summary>
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click

        Dim Frm As New frmDgvMenu(Me, DGV, Get_Tab_Dgv_Name, Nothing, Nothing)
        With Frm
            .Left = MousePosition.X
            .Top = MousePosition.Y
            .ShowDialog()
            .Dispose()
        End With
        Call Check_Qx()
    End Sub

    ''' <summary>
    ''' Opens the current row's document using the current type, so pending and formal documents
    ''' open as their own kind.
    ''' </summary>
    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook.Click
        If Check_Btn_Allow() = False Then Exit Sub
        Dim Str_djbh As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        Str_djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString

        Call Look_YWDJ(Cur_Find_DJ_TYPE, Str_djbh, False, False)
    End Sub


    Private Sub optdjtype_zsd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_zsd.CheckedChanged

        ' Both type handlers derive the type from optdjtype_zsd alone, so either event gives the
        ' same result.
        Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked, Mdl_全局变量.YwDj_Type.Bs_zsd, Mdl_全局变量.YwDj_Type.Bs_ydd)
        ' Each handler searches only when its own button became checked and the form is visible,
        ' so one switch runs one search and nothing runs during loading.
        If Me.Visible And optdjtype_zsd.Checked Then Call Find_sp("sql")

    End Sub

    Private Sub optdjtype_ydd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_ydd.CheckedChanged

        Cur_Find_DJ_TYPE = IIf(optdjtype_zsd.Checked, Mdl_全局变量.YwDj_Type.Bs_zsd, Mdl_全局变量.YwDj_Type.Bs_ydd)
        If Me.Visible And optdjtype_ydd.Checked Then Call Find_sp("sql")

    End Sub

    Private Sub Optdispmode_dj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_dj.CheckedChanged
        ' The three display-mode handlers follow the same rule: the newly checked mode re-searches
        ' once, and only while visible.
        If Me.Visible And Optdispmode_dj.Checked Then Call Find_sp("sql")
    End Sub

    Private Sub Optdispmode_mx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible And Optdispmode_mx.Checked Then Call Find_sp("sql")
    End Sub

    Private Sub Optdispmode_tj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_tj.CheckedChanged
        If Me.Visible And Optdispmode_tj.Checked Then Call Find_sp("sql")
    End Sub

    ''' <summary>
    ''' Collects the 单据编号 of the selected grid rows into Select_Item_Param and deletes them as
    ''' pending documents (Bs_ydd). Then it renumbers the grid, confirms, and runs a fresh search.
    ''' </summary>
    Private Sub btndelydd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelydd.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Select_ALL_Flag As Boolean = False
        Dim Select_Item_Param() As String = New String() {}
        If Select_Dgv_Rows(DGV, "单据编号", Select_Item_Param, Select_ALL_Flag, False, True, False) Then
            Call Del_YWDJ(Mdl_全局变量.YwDj_Type.Bs_ydd, Select_Item_Param, True, True)
            Call CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Call Find_sp("sql")
        Else
            MsgBox("您还没有选中单据，请点击表格进行选择")
        End If

    End Sub

    ''' <summary>
    ''' Undoes a void on the current row's document after the date check on Select_rq(0); a frmkcbs
    ''' instance built with True performs Dj_CXZF and is then disposed. The list is re-searched only
    ''' on success.
    ''' </summary>
    Private Sub btndj_cxzf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_cxzf.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Not Ret_djbh() Then Exit Sub '读取变量select_djbh
        If Not Check_JZ_Date(Select_rq(0)) Then Exit Sub
        Dim Frm = New frmkcbs(True)
        If Frm Is Nothing OrElse Frm.IsDisposed Then
            Exit Sub
        End If
        If Frm.Dj_CXZF(Select_djbh(0)) Then
            Call Find_sp("sql")
        End If
        Frm.Dispose()
    End Sub
    ''' <summary>
    ''' Same sequence as the undo-void button, but calls Dj_ZF to void the document.
    ''' </summary>
    Private Sub btndj_zf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_zf.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Not Ret_djbh() Then Exit Sub '读取变量select_djbh
        If Not Check_JZ_Date(Select_rq(0)) Then Exit Sub
        Dim Frm = New frmkcbs(True)
        If Frm Is Nothing OrElse Frm.IsDisposed Then
            Exit Sub
        End If
        If Frm.Dj_ZF(Select_djbh(0)) Then
            Call Find_sp("sql")
        End If
        Frm.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the grid layout key from the form name, grid name and a mode suffix joined by dots,
    ''' so each display mode keeps its own layout; with no mode checked it returns "".
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        If Optdispmode_dj.Checked Then
            Return (Me.Name & "." & DGV.Name & ".单据")
        ElseIf Optdispmode_mx.Checked Then
            Return (Me.Name & "." & DGV.Name & ".明细")
        ElseIf Optdispmode_tj.Checked Then
            Return (Me.Name & "." & DGV.Name & ".汇总")
        End If
        Return ("")
    End Function

    ''' <summary>
    ''' Per-goods totals rows carry no document number or date, so every document action is refused
    ''' in that mode.
    ''' </summary>
    Private Function Check_Btn_Allow() As Boolean
        '商品汇总下不能查看单据，不能增加，改，在删除的时候不能使用单据的方式删除。
        If Optdispmode_tj.Checked = True Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return (False)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Opens the batch print form modally and disposes it when it closes.
    ''' </summary>
    Private Sub btnprn_mult_Click(sender As Object, e As EventArgs) Handles btnprn_mult.Click
        '批量打印单据
        Dim FRM As New Frmprndj_mult
        FRM.ShowDialog()
        FRM.Dispose()
    End Sub

    ''' <summary>
    ''' Edits the remark of the current row's document after the date check; if the remark cannot be
    ''' loaded the dialog never opens. Using disposes the form, and the list is refreshed only when
    ''' the dialog returns OK.
    ''' </summary>
    Private Sub btnchgbz_Click(sender As Object, e As EventArgs) Handles btnchgbz.Click
        If Check_Btn_Allow() = False Then Exit Sub
        If Not Ret_djbh() Then Exit Sub '读取变量select_djbh

        If Not Check_JZ_Date(Select_rq(0)) Then Exit Sub

        '20160720 读取单据的备注，并赋给frminput_ch_bz的bz
        Using Frm = New frminput_chg_bz
        If Not Frm.Load_dj_bz(Select_djbh(0), Cur_Find_DJ_TYPE) Then Exit Sub
        If Frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Call Find_sp("sql")
        End If
        End Using

    End Sub

    ''' <summary>
    ''' Sends the selected document numbers to Frmdjsh with the formal type Bs_zsd; the list is
    ''' refreshed only when that dialog returns OK.
    ''' </summary>
    Private Sub BtnDjsh_Click(sender As Object, e As EventArgs) Handles BtnDjsh.Click
        If Check_Btn_Allow() = False Then Exit Sub
        Dim Select_ALL_Flag As Boolean = False
        Dim Select_Item_Param() As String = New String() {}
        If Select_Dgv_Rows(DGV, "单据编号", Select_Item_Param, Select_ALL_Flag, False, True, False) Then

            Dim frm As New Frmdjsh(Mdl_全局变量.YwDj_Type.Bs_zsd, Select_Item_Param)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Find_sp("sql")
            End If
            frm.Dispose()

        Else
            MsgBox("您还没有选中单据，请点击表格选择单据")
        End If
    End Sub

End Class
