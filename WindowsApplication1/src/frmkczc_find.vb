Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Partial Class frmkczc_find
    ''' <summary>
    ''' Grid helper shared by all three display modes. Each find re-points its T_ properties at the
    ''' new table, reader and grid before filling. Header-click sorting and row renumbering after a
    ''' delete also go through it, so it must stay the same instance that filled DGV.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Query text rebuilt from scratch by every find. In product-summary mode it holds only the
    ''' inner grouped query, which db_sql then wraps.
    ''' </summary>
    Private SqlStr As String = ""
    ''' <summary>
    ''' Replaced by a new DataTable on every find, so no rows from the previous result carry over.
    ''' </summary>
    Private Dt As New DataTable
    Private Item_Type As String = "商品"

    ''' <summary>
    ''' Filled by Ret_djbh with exactly one element. It holds "" when no valid row is chosen,
    ''' otherwise the chosen row's 单据编号. Callers read element 0 after the form returns
    ''' DialogResult.OK in "单选" mode.
    ''' </summary>
    Public Select_djbh() As String
    ''' <summary>
    ''' Date of the document in Select_djbh(0). It is set only when the row's 日期 cell is a date. The
    ''' void, undo-void and note handlers pass it to Check_JZ_Date.
    ''' </summary>
    Private Select_rq() As DateTime
    Private _Cur_Find_DJ_TYPE As String

    ''' <summary>
    ''' Set by Set_Window_Work_State. Only the value "单选" changes behaviour: it shows the return
    ''' button and hides the document-editing buttons. The default "" means normal browsing.
    ''' </summary>
    Private Work_State_str As String = ""
#Region "商品筛选条件变量"
    ''' <summary>
    ''' True while the product-filter control is shown. It also decides whether that control's
    ''' conditions, colour and size are added to every query. Change it through
    ''' Find_SP_Window_FLag_SetAndRet so the layout stays in step.
    ''' </summary>
    Private  Find_SP_Window_FLag As Boolean = False
#End Region '商品筛选条件变量

    ''' <summary>
    ''' Builds the form, then checks the "库存转仓_查看单据" permission through OC_Check_Ygqx; if the check
    ''' returns False, the form is closed and the rest of the constructor is skipped.
    ''' </summary>
    Public Sub New()
        ' 此调用是必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        If OC_Check_Ygqx("库存转仓_查看单据", True) = False Then
            Me.Close()
            Exit Sub
        End If
        
    End Sub
    ''' <summary>
    ''' Assigning the flag to itself still runs the property setter. This applies the button text,
    ''' visibility and panel height for the initial hidden state once the form is on screen.
    ''' </summary>
    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '设置"商品筛选条件"窗体是否显示的变量
        Me.Find_SP_Window_FLag_SetAndRet = Me.Find_SP_Window_FLag
    End Sub
    ''' <summary>
    ''' Each click flips the flag; the setter then re-lays out the panel.
    ''' </summary>
    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        Me.Find_SP_Window_FLag_SetAndRet = Not Me.Find_SP_Window_FLag
    End Sub
    ''' <summary>
    ''' The setter re-runs Find_SP_Windows_Disp on every assignment, even when the value is
    ''' unchanged. The Shown handler relies on this.
    ''' </summary>
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Me.Find_SP_Window_FLag
        End Get
        Set(ByVal Value As Boolean)
            Me.Find_SP_Window_FLag = Value
            Me.Find_SP_Windows_Disp()
        End Set
    End Property
    ''' <summary>
    ''' While the filter control is shown, Pan_find follows its resizing so the control's bottom
    ''' edge stays inside the panel. When hidden, the height stays at Pandj.Height.
    ''' </summary>
    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        If Me.Find_SP_Window_FLag Then Me.Pan_find.Height = Me.UC_find_windows_sp1.Height + Me.UC_find_windows_sp1.Top
    End Sub
    ''' <summary>
    ''' Hidden: Pan_find shrinks to the height of Pandj alone. Shown: it grows to the control's
    ''' bottom edge, e.g. Top 40 and Height 120 give a panel height of 160.
    ''' </summary>
    Private Sub Find_SP_Windows_Disp()
        If Me.Find_SP_Window_FLag = False Then
            '要隐藏“商品筛选条件”窗体
            Me.btnfind_sp.Text = "增加商品筛选条件▼"
            Me.UC_find_windows_sp1.Visible = False
            Me.Pan_find.Height = Me.Pandj.Height
        Else
            '要显示“商品筛选条件窗体
            Me.btnfind_sp.Text = "隐藏商品筛选条件▲"
            Me.UC_find_windows_sp1.Visible = True
            Me.Pan_find.Height = Me.UC_find_windows_sp1.Top + Me.UC_find_windows_sp1.Height
        End If
    End Sub

    ''' <summary>
    ''' Setting the document type reconfigures the buttons. For Zc_zsd, void and undo-void are shown
    ''' and delete and audit are hidden; otherwise the reverse. Each enabled state comes from its
    ''' own permission name.
    ''' </summary>
    Private Property Cur_Find_DJ_TYPE() As String
        Get
            Cur_Find_DJ_TYPE = _Cur_Find_DJ_TYPE
        End Get
        Set(ByVal value As String)
            _Cur_Find_DJ_TYPE = value
            ' With Option Compare Text, this string comparison ignores letter case.
            If _Cur_Find_DJ_TYPE = YwDj_Type.Zc_zsd Then
                Me.btndelydd.Visible = False
                Me.BtnDjsh.Visible = False

                Me.btndj_cxzf.Visible = True
                Me.btndj_zf.Visible = True

                Me.btndj_cxzf.Enabled = OC_Check_Ygqx("库存转仓_正式单_作废")
                Me.btndj_zf.Enabled = OC_Check_Ygqx("库存转仓_正式单_作废")
                Me.btnchgbz.Enabled = OC_Check_Ygqx("库存转仓_正式单_修改备注")
            Else
                Me.btndelydd.Visible = True
                Me.BtnDjsh.Visible = True

                Me.BtnDjsh.Enabled = OC_Check_Ygqx("库存转仓_存为正式单")
                Me.btndelydd.Enabled = OC_Check_Ygqx("库存转仓_待审核单_删除")

                Me.btndj_cxzf.Visible = False
                Me.btndj_zf.Visible = False
                Me.btnchgbz.Enabled = OC_Check_Ygqx("库存转仓_待审核单_更改")

            End If
            ' Runs after the type-specific block so single-select mode overrides it, hiding view,
            ' delete, void, undo-void and note buttons whatever the type. BtnDjsh keeps the
            ' visibility chosen above.
            If Work_State_str = "单选" Then
                Me.btnlook.Visible = False
                Me.btndelydd.Visible = False

                Me.btndj_cxzf.Visible = False
                Me.btndj_zf.Visible = False

                Me.btnchgbz.Visible = False

            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores the mode and, for "单选", shows the return button and switches the grid to whole-row
    ''' selection. It then re-applies the Zc_zsd type so the button rules in the Cur_Find_DJ_TYPE
    ''' setter run with the new mode. It always returns True.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Work_State_str = _Work_State_str
        Select Case _Work_State_str
            Case "单选"
                Me.BtnSelect_djbh.Visible = True
                Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Case Else
                Me.BtnSelect_djbh.Visible = False
        End Select
        Me.Cur_Find_DJ_TYPE = YwDj_Type.Zc_zsd
        Return True
    End Function
    ''' <summary>
    ''' Load resets the type to Zc_zsd, re-running the button rules with whatever mode was set
    ''' beforehand. The default date range runs from Get_UpMonth_First_Date000000 to
    ''' Get_CurToday_DateAndTime235959.
    ''' </summary>
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cur_Find_DJ_TYPE = YwDj_Type.Zc_zsd

        Me.DTPrq1.Value = Get_UpMonth_First_Date000000()
        Me.DTPrq2.Value = Get_CurToday_DateAndTime235959()

        Fill_Uc_Find_windows_Sp(Me.UC_find_windows_sp1)
        Me.UC_find_windows_sp1.Panyscm.Visible = True

        ' "所有仓库" and "所有门店" are the values the find methods treat as "no filter" for the warehouse
        ' and store combos.
        Fill_Ck(Me.cmbckout, YwDj_Type.Zc_zsd, True)
        Me.cmbckout.Text = "所有仓库"
        Fill_Ck(Me.cmbckin, YwDj_Type.Zc_zsd, True, True, True)

        ' The receiving-warehouse combo starts at OC_Curr_CK_Default_JH rather than the "all"
        ' value, so the first search is limited to that warehouse unless changed.
        Me.cmbckin.Text = OC_Curr_CK_Default_JH

        Fill_StoreName(Me.cmbStoreName, True)
        Me.cmbStoreName.Text = "所有门店"

        Fill_StoreName(Me.cmbinStoreName, True, False, True)
        Me.cmbinStoreName.Text = "所有门店"
    End Sub
    ''' <summary>
    ''' The button and a grid double-click share this handler. In single-select mode the chosen
    ''' number is returned by setting DialogResult, which closes a modally shown form. Otherwise the
    ''' row's document is opened for viewing.
    ''' </summary>
    Private Sub BtnSelect_djbh_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect_djbh.Click, DGV.DoubleClick
        ' Product-summary rows carry no 单据编号, so row actions are refused in that mode.
        If Me.Check_Btn_Allow() = False Then Exit Sub
        If Me.BtnSelect_djbh.Visible = True Then
            '单选
            If Ret_djbh() = True Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Else
            Me.btnlook_Click(Me.DGV, e)
        End If
    End Sub
    ''' <summary>
    ''' Enter acts like the return button, but only in single-select mode; in browse mode it does
    ''' nothing here.
    ''' </summary>
    Private Sub DGV_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.BtnSelect_djbh.Visible = True Then
                If Me.Check_Btn_Allow() = False Then Exit Sub
                If Ret_djbh() = True Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Select_djbh is reset to a single "" first, so a failed call never leaves an earlier
    ''' selection behind.
    ''' </summary>
    Private Function Ret_djbh() As Boolean
        ReDim Me.Select_djbh(0)
        Me.Select_djbh(0) = ""
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If
        ' A current row whose 日期 cell is not a date is refused without a message, and Select_rq is
        ' left unchanged.
        If Not IsDate(Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("日期").Value) Then Return False
        ReDim Me.Select_djbh(0)
        Me.Select_djbh(0) = Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("单据编号").Value.ToString

        ReDim Me.Select_rq(0)
        Me.Select_rq(0) = Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("日期").Value

        ' An empty 单据编号 also fails. Select_rq has already been set by then.
        If Me.Select_djbh(0) = "" Then
            MsgBox("请先选择表格中的记录！", MsgBoxStyle.Information)
            Return False
        End If
        Return True
    End Function
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' Passes the grid, the current mode's layout name, a title and a two-line header showing
        ' the date range to the print preview form.
        Dim frmprn As New frmprndgv(Me.DGV, Me.Get_Tab_Dgv_Name, "转仓单", "起始时间:" & Me.DTPrq1.Text & vbCrLf & "终止时间:" & Me.DTPrq2.Text)
        If Frmprn Is Nothing OrElse Frmprn.IsDisposed = True Then
            Exit Sub
        End If
        Frmprn.ShowDialog()
        Frmprn.Dispose()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        ' The "sql" mode takes product conditions from the on-screen filter control.
        Find_sp("sql")
    End Sub

    ''' <summary>
    ''' Validates the conditions once, then runs the query for the checked display mode. With "sql",
    ''' product conditions come from the filter control, and only while it is shown. With
    ''' "outform_in_sqlstr", they come from Outform_in_Sqlstr. Any other Find_Type adds no product
    ''' condition. Find_Type is lower-cased before matching.
    ''' </summary>
    Sub Find_sp(Find_Type As String, Optional Outform_in_Sqlstr As String = "")
        If Check_Start_Find_Condition() = False Then Exit Sub
        If Me.Optdispmode_dj.Checked Then
            Find_sp_hz(Find_Type, Outform_in_Sqlstr)
        End If
        If Me.Optdispmode_mx.Checked Then
            Find_sp_mx(Find_Type, Outform_in_Sqlstr)
        End If
        If Me.Optdispmode_tj.Checked Then
            Find_sp_tj(Find_Type, Outform_in_Sqlstr)
        End If
    End Sub
    ''' <summary>
    ''' At least one status box must be ticked and both warehouse combos non-empty. The find methods
    ''' rely on this: with neither box ticked, their status filter would add nothing.
    ''' </summary>
    Private Function Check_Start_Find_Condition() As Boolean
        If Not Me.chkzt_YXDJ.Checked And Not Me.chkzt_ZFDJ.Checked Then
            System.Windows.Forms.MessageBox.Show("至少需要选择一个作废！", "查询条件欠缺", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Return False
        End If
        If Me.cmbckin.Text = "" Or Me.cmbckout.Text = "" Then
            System.Windows.Forms.MessageBox.Show("请先选择一个仓库！", "查询条件欠缺", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Detail mode: one row per document line. The line table is joined to 新商品信息 so each line
    ''' carries barcode, name, colour, size, category, unit, shelf and origin. The table is 转仓单 or
    ''' 转仓待审核单, depending on optdjtype_zsd.
    ''' </summary>
    Private Sub Find_sp_mx(Find_Type As String, Optional Outform_in_Sqlstr As String = "")
        Dim ReadrPub As OleDb.OleDbDataReader = Nothing
        Dim SumColTextStr As String = "商品名称"
        Dim SumRowCols() As String = {"数量", "金额"}
        Dim Sqlstr_sp As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Ywdj_tname As String = ""
            If Me.optdjtype_zsd.Checked Then Ywdj_tname = "[转仓单]" Else Ywdj_tname = "[转仓待审核单]"
            ' 商品编号, 成本单价 and 数量 are prefixed with the document table so they are read from the
            ' line table, not the joined product table.
            SqlStr = "select 单据编号, 日期, 转出仓库, 转入仓库,作废"
            SqlStr += "," & Ywdj_tname & ".[商品编号],[条形码],[商品名称],[颜色],[尺码],[类别],[单位]"
            SqlStr += "," & Ywdj_tname & ".成本单价," & Ywdj_tname & ".数量, 成本金额 as 金额,备注,工号,门店名称"
            SqlStr += ",[货架号],[产地]"
            SqlStr = SqlStr & " from " & Ywdj_tname
            SqlStr = SqlStr & " left join [新商品信息] on " & Ywdj_tname & ".[商品编号]=[新商品信息].[商品编号] "
            ' The date filter is inclusive at both ends and uses the picker values formatted with
            ' OC_format_DateTime.
            SqlStr = SqlStr & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            ' The document number is matched as a substring, with single quotes doubled so they
            ' stay inside the literal.
            If Me.Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Me.Txtdjbh.Text.Replace("'", "''") & "%'"
            If Not Me.cmbckout.Text = "所有仓库" Then SqlStr = SqlStr & " and [转出仓库]='" & Me.cmbckout.Text & "'"
            If Not Me.cmbckin.Text = "所有仓库" Then SqlStr = SqlStr & " and [转入仓库]='" & Me.cmbckin.Text & "'"
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                SqlStr = SqlStr & " and 门店名称='" & Me.cmbStoreName.Text.Replace("'", "''") & "'"
            End If
            ' With the checkbox ticked and a receiving store chosen, only transfers whose
            ' receiving warehouse is one of that store's warehouses in 仓库信息 are kept.
            If Me.chkonly_disp_zrck_my.Checked = True And Me.cmbinStoreName.Text <> "" And Me.cmbinStoreName.Text <> "所有门店" Then
                Dim TCmb As String
                TCmb = "select 名称 as 转入仓库 from 仓库信息 where 门店名称='" & Me.cmbinStoreName.Text.Replace("'", "''") & "'"
                SqlStr = SqlStr & " and 转入仓库 in (" & TCmb & ")"
            End If
            ' Both boxes ticked means no status filter. Neither ticked cannot reach here because
            ' Check_Start_Find_Condition rejects it.
            If Me.chkzt_YXDJ.Checked = True And Me.chkzt_ZFDJ.Checked = True Then
                '所有状态都查询
            ElseIf Me.chkzt_YXDJ.Checked = True Then
                '只查询有效单据
                SqlStr = SqlStr & " and [作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'"
            ElseIf Me.chkzt_ZFDJ.Checked = True Then
                '只查询作废单据
                SqlStr = SqlStr & " and [作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'"
            End If

            Select Case Find_Type.ToLower
                Case "sql"
                    '根据"商品筛选条件"窗体里面的条件来设置查询记录
                    If Me.Find_SP_Window_FLag = True Then
                        Sqlstr_sp = Me.UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbckout.Text)
                    End If
                Case "outform_in_sqlstr"
                    Sqlstr_sp = Outform_in_Sqlstr
            End Select
            ' Because of the join, the product condition can name 新商品信息 columns directly and is
            ' wrapped in parentheses so any OR inside it stays grouped.
            If Sqlstr_sp <> "" Then
                SqlStr = SqlStr & " and (" & Sqlstr_sp & ")"
            End If
            ' Colour and size from the filter control apply only while it is shown, also in
            ' "outform_in_sqlstr" mode.
            If Me.Find_SP_Window_FLag AndAlso Not Me.UC_find_windows_sp1.Cmbys.Text = "" Then
                SqlStr = SqlStr & " and 颜色 ='" & Me.UC_find_windows_sp1.Cmbys.Text.Replace("'", "''") & "'"
            End If
            If Me.Find_SP_Window_FLag AndAlso Not Me.UC_find_windows_sp1.cmbcm.Text = "" Then
                SqlStr = SqlStr & " and 尺码='" & Me.UC_find_windows_sp1.cmbcm.Text.Replace("'", "''") & "'"
            End If
            ' Ordering by 单据编号 then line id keeps each document's lines together, in id order.
            SqlStr += " order by [单据编号]," & Ywdj_tname & ".[id] "

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, ReadrPub)
            ' The grid is unbound before the helper refills it from the reader.
            Dt = New DataTable
            Me.DGV.DataSource = Nothing
            Me.CLass_Dgv.T_Dt = Me.Dt
            Me.CLass_Dgv.T_SQLreader = ReadrPub
            Me.CLass_Dgv.T_Dgv = Me.DGV
            ' The total row's label goes in 商品名称, and it sums 数量 and 金额.
            Me.CLass_Dgv.T_Sumcol_Text = SumColTextStr
            Me.CLass_Dgv.T_Sumcol_hjcols = SumRowCols
            Me.CLass_Dgv.T_Add_NO = True
            Me.CLass_Dgv.T_RowHeadersVisible = True
            Me.CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            ' The order matters: read into the table, add the total row, bind to the grid, then
            ' colour voided rows. Check_Qx runs last because binding recreates the columns it
            ' works on.
            Me.CLass_Dgv.OC_SQLreader_fill_DT()
            Me.CLass_Dgv.OC_DT_Add_SumRow({"作废"}, {"作废"})
            Me.CLass_Dgv.OC_Dt_To_Dgv()
            Me.CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")
            Check_Qx()
        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(ReadrPub) = False Then
                ReadrPub.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub
    ''' <summary>
    ''' Document mode: one row per document from the header fields. DISTINCT collapses rows that
    ''' repeat the same header values. A document therefore appears when at least one of its rows
    ''' passes the filters.
    ''' </summary>
    Private Sub Find_sp_hz(Find_Type As String, Optional Outform_in_Sqlstr As String = "")
        Dim ReadrPub As OleDb.OleDbDataReader = Nothing
        ' The total row's label sits in 作废, and it sums 合计数量 and 合计金额.
        Dim SumColTextStr As String = "作废"
        Dim SumRowCols() As String = {"合计数量", "合计金额"}
        Dim Sqlstr_sp As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Ywdj_tname As String = ""
            If Me.optdjtype_zsd.Checked Then Ywdj_tname = "[转仓单]" Else Ywdj_tname = "[转仓待审核单]"
            SqlStr = "select distinct 单据编号, 日期, 转出仓库, 转入仓库,作废"
            SqlStr += " ,合计数量,合计金额 as 合计金额,单据备注,工号,门店名称,机器编号"
            SqlStr = SqlStr & " from " & Ywdj_tname
            SqlStr = SqlStr & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            If Me.Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Me.Txtdjbh.Text.Replace("'", "''") & "%'"
            If Not Me.cmbckout.Text = "所有仓库" Then SqlStr = SqlStr & " and [转出仓库]='" & Me.cmbckout.Text & "'"
            If Not Me.cmbckin.Text = "所有仓库" Then SqlStr = SqlStr & " and [转入仓库]='" & Me.cmbckin.Text & "'"

            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                SqlStr = SqlStr & " and 门店名称='" & Me.cmbStoreName.Text.Replace("'", "''") & "'"
            End If
            If Me.chkonly_disp_zrck_my.Checked = True And Me.cmbinStoreName.Text <> "" And Me.cmbinStoreName.Text <> "所有门店" Then
                Dim TCmb As String
                TCmb = "select 名称 as 转入仓库 from 仓库信息 where 门店名称='" & Me.cmbinStoreName.Text.Replace("'", "''") & "'"
                SqlStr = SqlStr & " and 转入仓库 in (" & TCmb & ")"
            End If

            If Me.chkzt_YXDJ.Checked = True And Me.chkzt_ZFDJ.Checked = True Then
                '所有状态都查询
            ElseIf Me.chkzt_YXDJ.Checked = True Then
                '只查询有效单据
                SqlStr = SqlStr & " and [作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'"
            ElseIf Me.chkzt_ZFDJ.Checked = True Then
                '只查询作废单据
                SqlStr = SqlStr & " and [作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'"
            End If

            Select Case Find_Type.ToLower
                Case "sql"
                    '根据"商品筛选条件"窗体里面的条件来设置查询记录
                    If Me.Find_SP_Window_FLag = True Then
                        Sqlstr_sp = Me.UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbckout.Text)
                    End If
                Case "outform_in_sqlstr"
                    Sqlstr_sp = Outform_in_Sqlstr
            End Select
            ' No product table is joined here, so the product condition is applied through a 商品编号
            ' subquery on 新商品信息.
            If Sqlstr_sp <> "" Then
                SqlStr = SqlStr & " and [商品编号] in (select [商品编号] from [新商品信息] where " & Sqlstr_sp & ")"
            End If
            If Me.Find_SP_Window_FLag AndAlso Not Me.UC_find_windows_sp1.Cmbys.Text = "" Then
                SqlStr = SqlStr & " and 颜色 ='" & Me.UC_find_windows_sp1.Cmbys.Text.Replace("'", "''") & "'"
            End If
            If Me.Find_SP_Window_FLag AndAlso Not Me.UC_find_windows_sp1.cmbcm.Text = "" Then
                SqlStr = SqlStr & " and 尺码='" & Me.UC_find_windows_sp1.cmbcm.Text.Replace("'", "''") & "'"
            End If
            SqlStr += " order by [单据编号]"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr.ToString, ReadrPub)
            Dt = New DataTable
            Me.DGV.DataSource = Nothing
            Me.CLass_Dgv.T_Dt = Me.Dt
            Me.CLass_Dgv.T_SQLreader = ReadrPub
            Me.CLass_Dgv.T_Dgv = Me.DGV
            Me.CLass_Dgv.T_Sumcol_Text = SumColTextStr
            Me.CLass_Dgv.T_Sumcol_hjcols = SumRowCols
            Me.CLass_Dgv.T_Add_NO = True
            Me.CLass_Dgv.T_RowHeadersVisible = True
            Me.CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            Me.CLass_Dgv.OC_SQLreader_fill_DT()
            Me.CLass_Dgv.OC_DT_Add_SumRow({"作废"}, {"作废"})
            Me.CLass_Dgv.OC_Dt_To_Dgv()
            Me.CLass_Dgv.Set_Dgv_djzt_ZFDJ_Color("作废")
            ' Runs after binding for the same reason as in detail mode.
            Check_Qx()
        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(ReadrPub) = False Then
                ReadrPub.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' Product-summary mode. The inner query groups the filtered lines by 商品编号, summing 数量 and
    ''' 成本金额; e.g. two lines of one product with 3 and 5 become one row with 8. The outer query
    ''' left-joins 新商品信息 for the descriptive columns.
    ''' </summary>
    Private Sub Find_sp_tj(Find_Type As String, Optional Outform_in_Sqlstr As String = "")
        Dim ReadrPub As OleDb.OleDbDataReader = Nothing
        Dim SumColTextStr As String = "商品名称"
        Dim SumRowCols() As String = {"数量", "金额"}
        Dim Sqlstr_sp As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Ywdj_tname As String = ""
            If Me.optdjtype_zsd.Checked Then Ywdj_tname = "[转仓单]" Else Ywdj_tname = "[转仓待审核单]"

            ' The inner query selects only 商品编号 and the two sums, which is what the outer query
            ' reads from dj.
            SqlStr = "select 商品编号,sum(数量) as 数量,sum(成本金额) as 金额 from " & Ywdj_tname
            SqlStr = SqlStr & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Me.Txtdjbh.Text <> "" Then SqlStr = SqlStr & " and [单据编号] like '%" & Me.Txtdjbh.Text.Replace("'", "''") & "%'"
            If Not Me.cmbckout.Text = "所有仓库" Then SqlStr = SqlStr & " and [转出仓库]='" & Me.cmbckout.Text & "'"
            If Not Me.cmbckin.Text = "所有仓库" Then SqlStr = SqlStr & " and [转入仓库]='" & Me.cmbckin.Text & "'"

            If Me.chkzt_YXDJ.Checked = True And Me.chkzt_ZFDJ.Checked = True Then
                '所有状态都查询
            ElseIf Me.chkzt_YXDJ.Checked = True Then
                '只查询有效单据
                SqlStr = SqlStr & " and [作废]='" & Mdl_全局变量.YwDj_Zt.YXDJ & "'"
            ElseIf Me.chkzt_ZFDJ.Checked = True Then
                '只查询作废单据
                SqlStr = SqlStr & " and [作废]='" & Mdl_全局变量.YwDj_Zt.ZFDJ & "'"
            End If
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                SqlStr = SqlStr & " and 门店名称='" & Me.cmbStoreName.Text.Replace("'", "''") & "'"
            End If
            If Me.chkonly_disp_zrck_my.Checked = True And Me.cmbinStoreName.Text <> "" And Me.cmbinStoreName.Text <> "所有门店" Then
                Dim TCmb As String
                TCmb = "select 名称 as 转入仓库 from 仓库信息 where 门店名称='" & Me.cmbinStoreName.Text.Replace("'", "''") & "'"
                SqlStr = SqlStr & " and 转入仓库 in (" & TCmb & ")"
            End If
            Select Case Find_Type.ToLower
                Case "sql"
                    '根据"商品筛选条件"窗体里面的条件来设置查询记录
                    If Me.Find_SP_Window_FLag = True Then
                        Sqlstr_sp = Me.UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbckout.Text)
                    End If
                Case "outform_in_sqlstr"
                    Sqlstr_sp = Outform_in_Sqlstr
            End Select
            If Sqlstr_sp <> "" Then
                ' As in document mode, product conditions go through a 商品编号 subquery because the
                ' inner query has no join.
                SqlStr = SqlStr & " and 商品编号 in ( select 商品编号 from 新商品信息 where " & Sqlstr_sp & ")"
            End If
            If Me.Find_SP_Window_FLag AndAlso Not Me.UC_find_windows_sp1.Cmbys.Text = "" Then
                SqlStr = SqlStr & " and 颜色 ='" & Me.UC_find_windows_sp1.Cmbys.Text.Replace("'", "''") & "'"
            End If
            If Me.Find_SP_Window_FLag AndAlso Not Me.UC_find_windows_sp1.cmbcm.Text = "" Then
                SqlStr = SqlStr & " and 尺码='" & Me.UC_find_windows_sp1.cmbcm.Text.Replace("'", "''") & "'"
            End If
            ' Grouping comes after every WHERE condition, so all filters restrict lines before
            ' they are summed.
            SqlStr += " group by 商品编号"

            Dim db_sql As String = ""
            db_sql = "Select dj.商品编号,sp.条形码,sp.商品名称,sp.类别,sp.单位,dj.数量,dj.金额 "
            ' The left join keeps a product even when it has no match in 新商品信息; its descriptive
            ' columns are then empty.
            db_sql &= " from (" & SqlStr & ") as dj left join 新商品信息 as sp on dj.商品编号=sp.商品编号"
            db_sql &= " order by dj.商品编号 "

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(db_sql, ReadrPub)
            Dt = New DataTable
            Me.DGV.DataSource = Nothing
            Me.CLass_Dgv.T_Dt = Me.Dt
            Me.CLass_Dgv.T_SQLreader = ReadrPub
            Me.CLass_Dgv.T_Dgv = Me.DGV
            Me.CLass_Dgv.T_Sumcol_Text = SumColTextStr
            Me.CLass_Dgv.T_Sumcol_hjcols = SumRowCols
            Me.CLass_Dgv.T_Add_NO = True
            Me.CLass_Dgv.T_RowHeadersVisible = True

            Me.CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()
            Me.CLass_Dgv.OC_SQLreader_fill_DT()
            ' This result has no 作废 column, so the total row is added without the status arguments
            ' and no void colouring follows.
            Me.CLass_Dgv.OC_DT_Add_SumRow()
            Me.CLass_Dgv.OC_Dt_To_Dgv()
            Check_Qx()
        Catch ex As Exception
            MsgBox("查找转仓单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(ReadrPub) = False Then
                ReadrPub.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' Passes the cost and amount columns to Set_DGV_YgQx. It is re-run after every refill and
    ''' after the grid settings dialog, since both can change the grid's columns.
    ''' </summary>
    Private Sub Check_Qx()
        Set_DGV_YgQx(Me.DGV, {"成本单价", "金额", "合计金额"}, {})
    End Sub
    ''' <summary>
    ''' Sorting is handled by the grid helper, which holds the table it filled.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        '对DGV的单击列标题来排序（升序或者降序）事件触发
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The settings dialog opens at the mouse position. It uses the current mode's layout name, so
    ''' each display mode keeps its own column settings.
    ''' </summary>
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim Frm As New frmDgvMenu(Me, Me.DGV, Me.Get_Tab_Dgv_Name)
        Frm.Left = MousePosition.X
        Frm.Top = MousePosition.Y
        Frm.ShowDialog()
        Frm.Dispose()
        Me.Check_Qx()
    End Sub
    ''' <summary>
    ''' Opens the current row's document using the current type, so it is read from the same kind of
    ''' table the grid was filled from.
    ''' </summary>
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles btnlook.Click
        If Me.Check_Btn_Allow() = False Then Exit Sub
        Dim dh As String = ""
        If IsNothing(Me.DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        Else
            dh = Me.DGV.CurrentRow.Cells("单据编号").Value.ToString
        End If
        Look_YWDJ(Me.Cur_Find_DJ_TYPE, dh, False, False)

    End Sub
    ''' <summary>
    ''' Both type options compute the type from optdjtype_zsd. Only the option that became checked
    ''' re-queries, so switching type runs one query, not two. Nothing runs while the form is not
    ''' visible.
    ''' </summary>
    Private Sub optdjtype_zsd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_zsd.CheckedChanged
        Me.Cur_Find_DJ_TYPE = IIf(Me.optdjtype_zsd.Checked = True, Mdl_全局变量.YwDj_Type.Zc_zsd, Mdl_全局变量.YwDj_Type.Zc_ydd)
        If Me.Visible = True And Me.optdjtype_zsd.Checked = True Then
            Find_sp("sql")
        End If
    End Sub

    Private Sub optdjtype_ydd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdjtype_ydd.CheckedChanged
        Me.Cur_Find_DJ_TYPE = IIf(Me.optdjtype_zsd.Checked = True, Mdl_全局变量.YwDj_Type.Zc_zsd, Mdl_全局变量.YwDj_Type.Zc_ydd)
        If Me.Visible = True And Me.optdjtype_ydd.Checked = True Then
            Find_sp("sql")
        End If
    End Sub
    ''' <summary>
    ''' The display-mode options follow the same pattern: only the newly checked option, and only
    ''' while visible, triggers a query.
    ''' </summary>
    Private Sub Optdispmode_dj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_dj.CheckedChanged
        If Me.Visible = True And Me.Optdispmode_dj.Checked = True Then
            Find_sp("sql")
        End If
    End Sub
    Private Sub Optdispmode_mx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optdispmode_mx.CheckedChanged
        If Me.Visible = True And Me.Optdispmode_mx.Checked = True Then
            Find_sp("sql")
        End If
    End Sub
    Private Sub Optdispmode_tj_CheckedChanged(sender As Object, e As EventArgs) Handles Optdispmode_tj.CheckedChanged
        If Me.Visible = True And Me.Optdispmode_tj.Checked = True Then
            Find_sp("sql")
        End If
    End Sub
    ''' <summary>
    ''' Deletes every selected document as the pending type, the only type for which this button is
    ''' shown. The rows are renumbered, then the list is re-queried.
    ''' </summary>
    Private Sub btndelydd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelydd.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        If MsgBox("您确认要删除这些选中的单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim Sels() As String = {}
        If Select_Dgv_Rows(Me.DGV, "单据编号", Sels) = True Then
            Mdl_单据打开_删除.Del_YWDJ(Mdl_全局变量.YwDj_Type.Zc_ydd, Sels, True)
            Me.CLass_Dgv.OC_Dgv_XH_rewrite()
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Find_sp("sql")
        Else
            MsgBox("您还没有选中单据，请点击表格进行选择")
        End If
    End Sub
    ''' <summary>
    ''' Undo-void works on the current row only. Its date must pass Check_JZ_Date. The work is
    ''' delegated to a frmkczc instance that is never shown and is disposed afterwards. The list is
    ''' re-queried only on success.
    ''' </summary>
    Private Sub btndj_cxzf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_cxzf.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        If Me.Ret_djbh = False Then Exit Sub

        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub

        Dim myfrm_j As New frmkczc(True)
        If myfrm_j Is Nothing OrElse myfrm_j.IsDisposed Then
            Exit Sub
        End If
        If myfrm_j.Dj_CXZF(Me.Select_djbh(0)) = True Then
            Me.Find_sp("sql")
        End If
        myfrm_j.Dispose()
    End Sub
    ''' <summary>
    ''' Void follows the same steps as undo-void but calls Dj_ZF.
    ''' </summary>
    Private Sub btndj_zf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndj_zf.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        If Me.Ret_djbh = False Then Exit Sub

        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub

        Dim myfrm_j As New frmkczc(True)
        If myfrm_j Is Nothing OrElse myfrm_j.IsDisposed Then
            Exit Sub
        End If
        If myfrm_j.Dj_ZF(Me.Select_djbh(0)) = True Then
            Me.Find_sp("sql")
        End If
        myfrm_j.Dispose()
    End Sub
    ''' <summary>
    ''' Layout key per display mode, e.g. a form named F with this grid gives "F.DGV.明细" in detail
    ''' mode. It returns "" when no mode option is checked.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        If Optdispmode_dj.Checked Then
            Return Me.Name & "." & Me.DGV.Name & ".单据"
        ElseIf Optdispmode_mx.Checked Then
            Return Me.Name & "." & Me.DGV.Name & ".明细"
        ElseIf Optdispmode_tj.Checked Then
            Return Me.Name & "." & Me.DGV.Name & ".汇总"
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Row actions need 单据编号, which product-summary rows do not have, so they are refused in that
    ''' mode.
    ''' </summary>
    Private Function Check_Btn_Allow() As Boolean
        If Me.Optdispmode_tj.Checked Then
            MessageBox.Show("当前是在商品汇总方式，不可以做此项操作！")
            Return False
        End If
        Return True
    End Function
    Private Sub btnprn_mult_Click(sender As Object, e As EventArgs) Handles btnprn_mult.Click
        Dim frm As New Frmprndj_mult()
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the current document's note for the current type. If loading fails, the dialog is
    ''' disposed without being shown. The list is re-queried only when the dialog returns OK.
    ''' </summary>
    Private Sub btnchgbz_Click(sender As Object, e As EventArgs) Handles btnchgbz.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        If Me.Ret_djbh = False Then Exit Sub

        If Check_JZ_Date(Select_rq(0)) = False Then Exit Sub

        Dim myfrm_input_chg_bz As New frminput_chg_bz
        If myfrm_input_chg_bz.Load_dj_bz(Me.Select_djbh(0), Me.Cur_Find_DJ_TYPE) = False Then myfrm_input_chg_bz.Dispose() : Exit Sub
        If myfrm_input_chg_bz.ShowDialog = DialogResult.OK Then
            Me.Find_sp("sql")
        End If
        myfrm_input_chg_bz.Dispose()
    End Sub

    ''' <summary>
    ''' Audits all selected pending documents. A True from Check_ZCD_inck_StoreName means at least
    ''' one may not be audited by this user, so nothing is sent. Otherwise Frmdjsh receives the
    ''' numbers with the Zc_zsd type, and the list is re-queried on OK.
    ''' </summary>
    Private Sub BtnDjsh_Click(sender As Object, e As EventArgs) Handles BtnDjsh.Click
        If Me.Check_Btn_Allow = False Then Exit Sub
        Dim Sels() As String = {}
        If Select_Dgv_Rows(Me.DGV, "单据编号", Sels) = True Then
            If Check_ZCD_inck_StoreName(Sels) = True Then
                MessageBox.Show("权限不足,操作终止!" & ControlChars.NewLine & ControlChars.NewLine & "当前工号的权限不允许审核不是转入自已门店的转仓单!")
                Exit Sub
            End If
            Dim myfrm As New Frmdjsh(YwDj_Type.Zc_zsd, Sels)
            If myfrm.ShowDialog = DialogResult.OK Then
                Me.Find_sp("sql")
            End If
            myfrm.Dispose()
        Else
            MsgBox("您还没有选中单据，请点击表格选择单据")
        End If
    End Sub
    ''' <summary>
    ''' Returns True to block the audit. A user without the "库存转仓_只允许审核转入自已门店的单据" permission is not
    ''' restricted, so the result is False. Nothing passed in, or a failed query, also returns True.
    ''' </summary>
    Private Function Check_ZCD_inck_StoreName(ByVal Djbh() As String) As Boolean
        '检查该单据的转入仓库是否为当前门店的仓库
        If OC_Check_Ygqx("库存转仓_只允许审核转入自已门店的单据") = False Then
            Return False
        End If
        If Djbh Is Nothing Then
            Return True
        End If
        Dim ReadrPub As OleDb.OleDbDataReader = Nothing
        Dim Sqlstr As String = ""
        Dim Sqlstr_Condition_Djbh As String = ""
        ' Builds a quoted IN list, e.g. {"A1","B'2"} becomes 'A1','B''2', with a trailing comma.
        For H As Integer = 0 To Djbh.GetUpperBound(0)
            Sqlstr_Condition_Djbh &= "'" & Djbh(H).Replace("'", "''") & "',"
        Next
        ' Trim removes that trailing comma.
        Sqlstr_Condition_Djbh = Sqlstr_Condition_Djbh.Trim(","c)
        Dim tstr_inck As String '转仓仓库
        tstr_inck = "select 名称 as 转入仓库 from 仓库信息 where 门店名称='" & OC_Curr_StoreName.Replace("'", "''") & "'"
        Sqlstr = "select 门店名称 from  转仓待审核单"
        ' Selects pending documents among those numbers whose receiving warehouse is not one of
        ' the current store's (OC_Curr_StoreName) warehouses.
        Sqlstr &= " where 单据编号 in (" & Sqlstr_Condition_Djbh & ") and 转入仓库 not in(" & tstr_inck & ")"
        Try
            CNmain.RunSql(Sqlstr, ReadrPub)
            ' A single such row is enough to block the whole selection.
            If ReadrPub.HasRows Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("检查转仓单的转入仓库的门店信息失败!" & ControlChars.NewLine & ex.Message)
            Return True
        Finally
            If IsNothing(ReadrPub) = False Then
                ReadrPub.Close()
            End If
        End Try
    End Function
End Class
