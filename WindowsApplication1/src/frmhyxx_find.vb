Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' 会员信息查询：按卡号/姓名/手机/类别、生日、停用状态和零售欠款查找会员；单选、多选时返回选中的卡号。
''' 工具菜单含导入、导出、会员合并、补卡换卡和充值。
''' </summary>
Public Class frmhyxx_find
    ''' <summary>
    ''' One CLass_Dgv is reused by every search; Find_hy resets each setting it relies on before
    ''' filling the grid.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New Text.StringBuilder
    Private Dt As New DataTable
    ''' <summary>
    ''' Filled only by Ret_hy, with one card, or by BtnSelect_hy_2_Click, with several, just before
    ''' DialogResult is set to OK.
    ''' </summary>
    Public Select_HY_2() As String '返回选中的会员卡号数组
    ''' <summary>
    ''' Declared without a type, so it is an Object holding a string; it is handed to CLass_Dgv as
    ''' T_Sumcol_Text, and Sumcol_hjcols as T_Sumcol_hjcols, on each search.
    ''' </summary>
    Private Sumcol_Text = "会员类别"
    Private Sumcol_hjcols() As String = New String() {"卡内余额", "零售未付欠款", "积分点数", "消费累计金额"}
    ''' <summary>
    ''' Remembers the last search mode so refreshes after add, delete, merge, card change or top-up
    ''' rerun it. Those refreshes pass an empty condition string, so when this holds
    ''' "outform_in_sqlstr" the refresh has no where clause and lists every member.
    ''' </summary>
    Private Cur_Find_Type As String = "sql"
    Private Dgv_Select_Focust_Flag As Boolean = False

    Public Sub New()
        InitializeComponent()
        Call SetIcon(Me)
        ' Each tool menu item is enabled from the matching member right, checked once when the
        ' form is built.
        Me.从excel文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("增加会员", False, "")
        Me.从mdb文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("增加会员", False, "")
        Me.导出为mdb文件ToolStripMenuItem.Enabled = OC_Check_Ygqx("查看会员", False, "")
        Me.会员合并ToolStripMenuItem.Enabled = OC_Check_Ygqx("删除会员", False, "")
        Me.会员补卡换卡ToolStripMenuItem.Enabled = OC_Check_Ygqx("更改会员", False, "")
    End Sub

    ''' <summary>True 时显示状态筛选（停用、零售欠款）一栏。</summary>
    Public Property Disp_State_Flag As Boolean
        Get
            Return Pan_state.Visible
        End Get
        Set(ByVal value As Boolean)
            Pan_state.Visible = value
        End Set
    End Property

    '设置窗体运行状态：单选、多选，其它为查看
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        ' "单选" allows one full row at a time, "多选" lets several rows be selected together, and
        ' both hide add and delete; any other string shows add and delete according to the user's
        ' rights and hides both select buttons. The result is True in every case.
        Select Case _Work_State_str
            Case "单选"
                Me.BtnAdd.Visible = False
                Me.BtnDel.Visible = False
                Me.DGV.MultiSelect = False
                Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Me.BtnSelect_hy_1.Visible = True
                Me.BtnSelect_hy_2.Visible = False
                Me.lbselect_readme.Visible = True
            Case "多选"
                Me.BtnAdd.Visible = False
                Me.BtnDel.Visible = False
                Me.DGV.MultiSelect = True
                Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Me.BtnSelect_hy_1.Visible = False
                Me.BtnSelect_hy_2.Visible = True
                Me.lbselect_readme.Visible = True
            Case Else
                Me.BtnAdd.Visible = OC_Check_Ygqx("增加会员", False, "")
                Me.BtnDel.Visible = OC_Check_Ygqx("删除会员", False, "")
                Me.BtnSelect_hy_1.Visible = False
                Me.BtnSelect_hy_2.Visible = False
                Me.lbselect_readme.Visible = False
        End Select
        Return True
    End Function

    Public Sub Set_Window_Findsql(ByVal Outform_in_Sqlstr As String, ByVal Find_btn_Hide_Flag As Boolean)
        ' Hiding the find button and condition panel keeps the user on the caller's condition; the
        ' search runs at once either way.
        If Find_btn_Hide_Flag Then
            Me.BtnFind.Visible = False
            Me.Pan_find.Visible = False
        End If
        ' Setting this makes later refreshes take the caller-condition path of Find_hy.
        Cur_Find_Type = "outform_in_sqlstr"
        Call Find_hy(Cur_Find_Type, Outform_in_Sqlstr)
    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The state combos default to "所有", but only when they are blank, so a value chosen before
        ' loading survives.
        Call Fill_Uc_Find_windows_hy(Me.UC_find_windows_hy1)
        cmbstate_stop.Items.Clear()
        cmbstate_stop.Items.AddRange(New String() {"所有", "正常", "停用"})
        If cmbstate_stop.Text = "" Then cmbstate_stop.Text = "所有"
        cmbstate_lsqkwf.Items.Clear()
        cmbstate_lsqkwf.Items.AddRange(New String() {"所有", "大于0", "等于0"})
        If cmbstate_lsqkwf.Text = "" Then cmbstate_lsqkwf.Text = "所有"
    End Sub

    ''' <summary>
    ''' Find_Type: "sql" 按窗体上的条件；"outform_in_sqlstr" 按调用者给出的条件 Outform_in_Sqlstr。
    ''' </summary>
    Public Sub Find_hy(ByVal Find_Type As String, ByVal Outform_in_Sqlstr As String)
        Dim Where_Str As String = ""
        Dim sqlr1 As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The progress prompt is opened only for form-driven searches, and the Finally block
            ' closes it under the same test, so opening and closing stay paired.
            If Find_Type.ToLower <> "outform_in_sqlstr" Then
                Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                ' Lets the prompt paint before the query blocks the UI thread.
                Application.DoEvents()
            End If
            SqlStr = New Text.StringBuilder
            SqlStr.Append("select [会员卡号],[姓名],[会员类别],[折扣],[手机],[联系电话],[卡内余额],[零售未付欠款],[允许透支消费上限],[积分点数]")
            SqlStr.Append(",[消费累计金额],[最高消费金额],[最新消费日期],[出生日期],[证件号],[联系地址],[email],qq,[门店名称],[推荐人],[微信会员]")
            SqlStr.Append(",[停用],[不享受优惠],[建卡日期],[备注] from [会员信息] ")
            Select Case Find_Type.ToLower
                Case "outform_in_sqlstr"
                    ' The caller's condition becomes the where clause as given; the form's own
                    ' conditions, state filters included, are ignored on this path.
                    Where_Str = Outform_in_Sqlstr
                Case Else
                    Where_Str = UC_find_windows_hy1.Get_SQLstr
                    Dim W2 As String = Get_State_Where()
                    ' The search control's condition is bracketed before the state conditions are
                    ' joined. For example "x or y" with "[停用]=false" becomes "(x or y) and
                    ' [停用]=false", so the or cannot escape the state test.
                    If W2 <> "" Then Where_Str = IIf(Where_Str = "", W2, "(" & Where_Str & ") and " & W2)
            End Select
            ' With no conditions at all every member is listed, ordered by card number.
            If Where_Str <> "" Then SqlStr.Append(" where " & Where_Str)
            SqlStr.Append(" order by [会员卡号] ")
            CNmain.RunSql(SqlStr.ToString, sqlr1)

            ' A new DataTable on each search, so rows from the previous result never mix in; the
            ' sum row is added after filling and before the grid is shown.
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = sqlr1
            CLass_Dgv.T_Dgv = Me.DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & Me.DGV.Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            ' The grid takes focus only when the search produced rows.
            If Me.DGV.Rows.Count > 0 Then Me.DGV.Focus()
        Catch ex As Exception
            MsgBox("查找会员出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader starts as Nothing and stays so if RunSql fails first, hence the check
            ' before closing.
            If Not IsNothing(sqlr1) Then sqlr1.Close()
            Me.Cursor = Cursors.Default
            If Find_Type.ToLower <> "outform_in_sqlstr" Then Call Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>生日（月日区间，可跨年）、停用和零售欠款条件。</summary>
    Private Function Get_State_Where() As String
        Dim s As String = ""
        If chkfindsr.Checked Then
            ' Month and day are packed as month*100+day so they compare as one integer; 15 March
            ' gives 315.
            Dim md1 As Integer = NUDsr_month_start.Value * 100 + NUDsr_day_start.Value
            Dim md2 As Integer = NUDsr_month_end.Value * 100 + NUDsr_day_end.Value
            Dim md As String = "([出生日期月]*100+[出生日期日])"
            ' A start not after the end gives a plain between. Otherwise the range wraps the year
            ' end: 15 December to 10 January gives md1 1215 and md2 110, so the test is ">= 1215
            ' or <= 110".
            If md1 <= md2 Then
                s &= " and " & md & " between " & md1 & " and " & md2
            Else
                s &= " and (" & md & " >= " & md1 & " or " & md & " <= " & md2 & ")"
            End If
        End If
        ' "所有" adds no condition; the debt combo below works the same way.
        Select Case cmbstate_stop.Text
            Case "正常" : s &= " and [停用]=false"
            Case "停用" : s &= " and [停用]=true"
        End Select
        Select Case cmbstate_lsqkwf.Text
            Case "大于0" : s &= " and [零售未付欠款]>0"
            Case "等于0" : s &= " and [零售未付欠款]=0"
        End Select
        ' Every condition starts with " and", so the first one is stripped by removing four
        ' characters; " and [停用]=true" becomes " [停用]=true". An empty string means no state
        ' filter.
        If s.StartsWith(" and") Then s = s.Substring(4)
        Return s
    End Function

    Private Sub BtnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Cur_Find_Type = "sql"
        Call Find_hy(Cur_Find_Type, "")
    End Sub

    ''' <summary>
    ''' Every KeyDown the search control raises runs a full search. The grid takes focus only when
    ''' it holds more than one row; otherwise focus goes back to the box the control reports as
    ''' current.
    ''' </summary>
    Private Sub UC_find_windows_hy1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UC_find_windows_hy1.KeyDown
        Cur_Find_Type = "sql"
        Call Find_hy(Cur_Find_Type, "")
        If Not Me.DGV.DataSource Is Nothing Then
            If Me.DGV.Rows.Count > 1 Then
                Me.DGV.Focus()
                Exit Sub
            End If
        End If
        Try
            ' A failure while refocusing is ignored.
            If Not IsNothing(UC_find_windows_hy1.Cur_Focus_Object) Then UC_find_windows_hy1.Cur_Focus_Object.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.GotFocus
        Dgv_Select_Focust_Flag = True
    End Sub
    Private Sub DGV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.LostFocus
        Dgv_Select_Focust_Flag = False
    End Sub

    ''' <summary>
    ''' Each function key acts only when its button is visible and enabled; F2 and F6 call Ret_hy
    ''' and Look_hy directly rather than through the buttons.
    ''' </summary>
    Private Sub frmhyxx_find_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If UC_find_windows_hy1.Visible Then UC_find_windows_hy1.txthykh.Focus()
            Case Keys.F2
                If BtnSelect_hy_1.Visible And BtnSelect_hy_1.Enabled Then Call Ret_hy()
            Case Keys.F3
                If BtnSelect_hy_2.Visible And BtnSelect_hy_2.Enabled Then Call BtnSelect_hy_2_Click(sender, e)
            Case Keys.F5
                If BtnFind.Visible And BtnFind.Enabled Then Call BtnFind_Click(sender, e)
            Case Keys.F6
                If BtnLook.Visible And BtnLook.Enabled Then Call Look_hy()
            Case Keys.F7
                If BtnAdd.Visible And BtnAdd.Enabled Then Call BtnAdd_Click(sender, e)
            Case Keys.F8
                If BtnDel.Visible And BtnDel.Enabled Then Call BtnDel_Click(sender, e)
        End Select
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Call CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Shared by the single-select button and a grid double-click. In either select mode this
    ''' returns only the current row's card through Ret_hy, even when several rows are selected; in
    ''' view mode it opens the member instead.
    ''' </summary>
    Private Sub BtnSelect_hy_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hy_1.Click, DGV.DoubleClick
        If BtnSelect_hy_1.Visible Or BtnSelect_hy_2.Visible Then
            Ret_hy()
        Else
            Look_hy()
        End If
    End Sub
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled keeps the grid from acting on Enter itself, such as moving
            ' to the next row, before the current row is read. The handler is given Nothing for
            ' its event arguments and does not read them.
            e.Handled = True
            BtnSelect_hy_1_Click(Me, Nothing)
        End If
    End Sub

    ''' <summary>当前行的卡号；合计行或空行返回空串。</summary>
    Private Function Row_Hykh(ByVal r As DataGridViewRow) As String
        If r Is Nothing Then Return ""
        ' Convert.ToString gives "" for Nothing and DBNull, so a row whose card cell is empty
        ' counts as no member.
        Return Convert.ToString(r.Cells("会员卡号").Value)
    End Function

    Private Sub BtnSelect_hy_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hy_2.Click
        Dim L As New List(Of String)
        For Each thisrow As DataGridViewRow In Me.DGV.Rows
            ' Rows are scanned in grid order, so the returned array follows the display order, not
            ' the order of clicking.
            If thisrow.Selected AndAlso Row_Hykh(thisrow) <> "" Then L.Add(Row_Hykh(thisrow))
        Next
        If L.Count = 0 Then
            MsgBox("请先选择表格中的会员！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Setting DialogResult closes a form shown modally, and the caller reads Select_HY_2.
        Select_HY_2 = L.ToArray
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Ret_hy()
        If Row_Hykh(Me.DGV.CurrentRow) = "" Then
            MsgBox("请先选择表格中的会员！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Select_HY_2 = New String() {Row_Hykh(Me.DGV.CurrentRow)}
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnLook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook.Click
        Call Look_hy()
    End Sub
    Private Sub Look_hy()
        Dim Obj As New Class_hy
        If Obj.OPEN_window_HY_LOOK(Row_Hykh(Me.DGV.CurrentRow)) Then Call Find_hy(Cur_Find_Type, "")
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim Obj As New Class_hy
        If Obj.OPEN_window_HY_Add() Then Call Find_hy(Cur_Find_Type, "")
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim L As New List(Of String)
        For Each r As DataGridViewRow In Me.DGV.SelectedRows
            If Row_Hykh(r) <> "" Then L.Add(Row_Hykh(r))
        Next
        ' When no whole rows are selected, for example when only a cell is selected, the current
        ' row's card is deleted instead.
        If L.Count = 0 And Row_Hykh(Me.DGV.CurrentRow) <> "" Then L.Add(Row_Hykh(Me.DGV.CurrentRow))
        If L.Count = 0 Then
            MsgBox("请先选择表格中的会员！", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MessageBox.Show("您确认要删除这 " & L.Count & " 个选中的会员吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim Obj As New Class_hy
        Me.Cursor = Cursors.WaitCursor
        ' False is passed as the Work_HyHB_Flag argument of Class_hy.HY_Del; the list is refreshed
        ' only when the delete reports success.
        Dim ok As Boolean = Obj.HY_Del(L.ToArray, False)
        Me.Cursor = Cursors.Default
        If ok Then
            MsgBox("删除操作完成！", MsgBoxStyle.Information)
            Call Find_hy(Cur_Find_Type, "")
        End If
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim frmprn As New frmprndgv(Me.DGV, Me.Name & "." & DGV.Name, "会员信息", "")
        ' Guards against a print form that closed itself while being built.
        If frmprn Is Nothing OrElse frmprn.IsDisposed Then Exit Sub
        frmprn.ShowDialog()
        frmprn.Dispose()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub btntool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntool.Click
        ' The tool menu opens at the current mouse position rather than beside the button.
        Me.ContextMenuStrip_tool.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 从excel文件导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从excel文件导入ToolStripMenuItem.Click
        Dim Obj As New Class_hy
        ' Any result other than -1 refreshes the lists of the search control; the grid itself is
        ' not searched again.
        If Obj.从文件导入会员("Excel", True) <> -1 Then Call Fill_Uc_Find_windows_hy(Me.UC_find_windows_hy1)
    End Sub

    Private Sub 从mdb文件导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从mdb文件导入ToolStripMenuItem.Click
        Dim Obj As New Class_hy
        If Obj.从文件导入会员("mdb", True) <> -1 Then Call Fill_Uc_Find_windows_hy(Me.UC_find_windows_hy1)
    End Sub

    Private Sub 导出为mdb文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出为mdb文件ToolStripMenuItem.Click
        Dim L As New List(Of String)
        For Each r As DataGridViewRow In Me.DGV.Rows
            ' With zero or one selected row every member row in the grid is taken; with two or
            ' more only the selected ones. For example, three selected rows out of forty export
            ' three cards.
            If Row_Hykh(r) <> "" AndAlso (Me.DGV.SelectedRows.Count <= 1 OrElse r.Selected) Then L.Add(Row_Hykh(r))
        Next
        If L.Count = 0 Then
            MessageBox.Show("没有符合条件的会员需要导出！请先查询出会员。", "提示")
            Exit Sub
        End If
        Dim Obj As New Class_hy
        Obj.导出会员到MDB(L.ToArray, True)
    End Sub

    Private Sub 会员合并ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员合并ToolStripMenuItem.Click
        Dim Obj As New Class_hy
        If Obj.OPEN_window_HY_HB(Row_Hykh(Me.DGV.CurrentRow)) Then Call Find_hy(Cur_Find_Type, "")
    End Sub

    Private Sub 会员补卡换卡ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员补卡换卡ToolStripMenuItem.Click
        Dim Obj As New Class_hy
        If Obj.OPEN_window_Hy_Chg_Hykh(Row_Hykh(Me.DGV.CurrentRow)) Then Call Find_hy(Cur_Find_Type, "")
    End Sub

    Private Sub 会员充值ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员充值ToolStripMenuItem.Click
        Dim f As New frmhyxx_hycz(True)
        If f Is Nothing OrElse f.IsDisposed Then Exit Sub
        ' The current card is filled in before showing, and the list is refreshed whatever the
        ' dialog's result.
        f.txthykh.Text = Row_Hykh(Me.DGV.CurrentRow)
        f.ShowDialog()
        Call Find_hy(Cur_Find_Type, "")
    End Sub

    Private Sub 批量充值ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批量充值ToolStripMenuItem.Click
        Dim L As New List(Of String)
        For Each r As DataGridViewRow In Me.DGV.Rows
            If Row_Hykh(r) <> "" AndAlso (Me.DGV.SelectedRows.Count <= 1 OrElse r.Selected) Then L.Add(Row_Hykh(r))
        Next
        If L.Count = 0 Then
            MessageBox.Show("没有符合条件的会员需要充值！请先查询出会员。", "提示")
            Exit Sub
        End If
        Dim f As New frmhyxx_mult_cz(True)
        If f Is Nothing OrElse f.IsDisposed Then Exit Sub
        ' Cancelling the amount dialog leaves before the confirmation question, so nothing is
        ' charged.
        If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If MessageBox.Show("您确认要给这 " & L.Count & " 个会员充值吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim HY As New Class_hy
        ' All cards share one transaction: the first card for which Hy_CZ returns "" rolls back
        ' every top-up so far and stops, and Commit runs only after every card succeeds.
        CNmain.BeginTransaction()
        For Each k As String In L
            ' Each card gets the same amounts and date from the dialog, paid in cash, recorded
            ' with the current user, store and machine.
            HY.HYCZD = New Class_hy._DJStruct_HYCZD With {.rq = f.DTPrq.Value, .hykh = k, .Czje = CDec(f.txtczje.Text), .Zsje = CDec(f.txtzsje.Text), .jsr = f.cmbjsr.Text, .zdr = OC_Curr_Gh, .bz = f.cmbdjbz.Text, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh, .Jsfs = "现金"}
            If HY.Hy_CZ(HY.HYCZD, True, True) = "" Then
                CNmain.Rollback()
                Exit Sub
            End If
        Next
        CNmain.Commit()
        MessageBox.Show("批量充值完成！", "提示")
        Call Find_hy(Cur_Find_Type, "")
    End Sub

    Private Sub frmhyxx_find_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' When a caller has already searched, for example through Set_Window_Findsql before
        ' showing, the grid gets focus; otherwise the card number box does.
        If Not IsNothing(Me.DGV.DataSource) AndAlso Me.DGV.Rows.Count > 0 Then
            DGV.Focus()
        Else
            UC_find_windows_hy1.txthykh.Focus()
        End If
    End Sub
End Class
