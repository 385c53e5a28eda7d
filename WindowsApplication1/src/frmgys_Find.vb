Option Compare Text
Imports System.Data.OleDb
Imports System.Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmgys_Find
    ''' <summary>
    ''' Reused for every search so that header-click sorting and row renumbering after a delete act
    ''' on the grid and table bound by the last Find_gys call.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New StringBuilder
    Private Dt As New DataTable

    ''' <summary>
    ''' Category kind passed to the tree loaders and to OC_Get_lb_Son, so that only supplier
    ''' categories are listed and expanded.
    ''' </summary>
    Private Item_Type As String = "供应商"
    ''' <summary>
    ''' Result arrays read by the caller once DialogResult is OK. A single pick fills only index 0
    ''' and a multi pick fills one entry per chosen row, with the two arrays kept index-aligned
    ''' (code and name).
    ''' </summary>
    Public Select_gys_2() As String
    Public Select_gysmc_2() As String

    ''' <summary>
    ''' Sumcol_Text is handed to CLass_Dgv as the column that labels the summary row. Sumcol_hjcols
    ''' lists the money columns it totals, including the computed 应付款.
    ''' </summary>
    Private Sumcol_Text = "类别"
    Private Sumcol_hjcols() As String = {"总金额", "已付款", "已预付", "总去零", "应付款"}
    '查找方式
    Private Cur_Find_Type As String = "sql"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetIcon(Me)
        ' Without view permission the form closes at once, and the import/export menu permissions
        ' below are never applied.
        If Not OC_Check_Ygqx("查看供应商") Then
            Me.Close()
            Return
        End If

        从excel文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("导入供应商", False)
        从mdb文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("导入供应商", False)
        导出为mdb文件ToolStripMenuItem.Enabled = OC_Check_Ygqx("导出供应商", False)
        导出为excel文件ToolStripMenuItem.Enabled = OC_Check_Ygqx("导出供应商", False)

    End Sub

    ''' <summary>
    ''' The pick modes hide add/delete, force whole-row selection and hide the category tree. They
    ''' then narrow the form by half the tree panel's width, so a 200-pixel panel takes 100 pixels
    ''' off. Any other mode shows add/delete and leaves the tree and width untouched. The function
    ''' returns True in every case.
    ''' </summary>
    Public Function Set_Window_Work_State(_Work_State_str As String) As Boolean

        Select Case _Work_State_str

            Case "单选"
                BtnAdd.Visible = False
                BtnDel.Visible = False
                DGV.MultiSelect = False
                DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                BtnSelect_gys_1.Visible = True
                BtnSelect_gys_2.Visible = False
                lbselect_readme.Visible = True
                PanTv.Visible = False
                Splitter1.Width = 0
                Me.Width = Me.Width - (PanTv.Width / 2)

            Case "多选"
                BtnAdd.Visible = False
                BtnDel.Visible = False
                DGV.MultiSelect = True
                DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                BtnSelect_gys_1.Visible = False
                BtnSelect_gys_2.Visible = True
                lbselect_readme.Visible = True
                PanTv.Visible = False
                Splitter1.Width = 0
                Me.Width = Me.Width - (PanTv.Width / 2)

            Case Else
                BtnAdd.Visible = True
                BtnDel.Visible = True
                BtnSelect_gys_1.Visible = False
                BtnSelect_gys_2.Visible = False
                BtnSelect_gys_1.Visible = False
                BtnSelect_gys_2.Visible = False
                lbselect_readme.Visible = False


        End Select

        Return True
    End Function
    ''' <summary>
    ''' Set and cleared by the grid's focus events, so the digit quick-pick in the form's KeyDown
    ''' handler only works while the grid has focus.
    ''' </summary>
    Private Dgv_Select_Focust_Flag As Boolean = False
    Private Sub DGV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.GotFocus
        Dgv_Select_Focust_Flag = True
    End Sub
    Private Sub DGV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.LostFocus
        Dgv_Select_Focust_Flag = False
    End Sub

    Private Sub frmDoc_Find_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim No_val As Integer = 0

        Select Case e.KeyCode
            Case Keys.F1
                ' F-keys fire a button's action only when that button is both visible and enabled,
                ' so each hotkey follows the current work state.
                If UC_find_windows_gys1.Enabled = True And UC_find_windows_gys1.Visible = True Then UC_find_windows_gys1.Txtbh.Focus()

            Case Keys.F2
                If BtnSelect_gys_1.Visible = True And BtnSelect_gys_1.Enabled = True Then BtnSelect_gys_1_Click(sender, e)
            Case Keys.F3
                If BtnSelect_gys_2.Visible = True And BtnSelect_gys_2.Enabled = True Then BtnSelect_gys_2_Click(sender, e)
            Case Keys.F5
                If BtnFind.Visible = True And BtnFind.Enabled = True Then BtnFind_Click(sender, e)
            Case Keys.F6
                If BtnLook.Visible = True And BtnLook.Enabled = True Then BtnLook_Click(sender, e)
            Case Keys.F7
                If BtnAdd.Visible = True And BtnAdd.Enabled = True Then BtnAdd_Click(sender, e)
            Case Keys.F8
                If BtnDel.Visible = True And BtnDel.Enabled = True Then BtnDel_Click(sender, e)

        End Select

        ' Digits 1-9 pick the matching grid row by position. With 4 grid rows, pressing 3 makes
        ' row index 2 current and returns it. Pressing 4 exits because 4 - 1 = 3 is less than 4,
        ' which keeps the last grid row out of reach.
        If Dgv_Select_Focust_Flag = False Then Exit Sub
        Select Case e.KeyCode
            Case Keys.D1, Keys.NumPad1
                No_val = 1
            Case Keys.D2, Keys.NumPad2
                No_val = 2
            Case Keys.D3, Keys.NumPad3
                No_val = 3
            Case Keys.D4, Keys.NumPad4
                No_val = 4
            Case Keys.D5, Keys.NumPad5
                No_val = 5
            Case Keys.D6, Keys.NumPad6
                No_val = 6
            Case Keys.D7, Keys.NumPad7
                No_val = 7
            Case Keys.D8, Keys.NumPad8
                No_val = 8
            Case Keys.D9, Keys.NumPad9
                No_val = 9
        End Select

        If No_val = 0 Then Exit Sub
        If DGV.Rows.Count - 1 < No_val Then Exit Sub
        DGV.CurrentCell = DGV.Rows(No_val - 1).Cells(0)
        Ret_sp()
    End Sub

    ''' <summary>
    ''' Any key in the search control runs a SQL search. When at least one row besides the last grid
    ''' row comes back, focus moves to the grid. Otherwise focus returns to whichever input inside
    ''' the search control had it, and errors from that refocus are ignored.
    ''' </summary>
    Private Sub UC_find_windows_gys1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UC_find_windows_gys1.KeyDown
        Cur_Find_Type = "sql"
        Find_gys(Cur_Find_Type)
        If DGV.DataSource IsNot Nothing Then
            If DGV.Rows.Count > 1 Then
                DGV.Focus()

                Exit Sub
            End If

        End If
        Try
            If Not IsNothing(UC_find_windows_gys1.Cur_Focus_Object) Then UC_find_windows_gys1.Cur_Focus_Object.Focus()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The category tree, the search control and the balance filter are filled here. The
        ' balance filter defaults to all, so the first search adds no balance condition.
        OC_Treeview_Load_lb(TVLB, Item_Type)

        Fill_Uc_Find_windows_gys(UC_find_windows_gys1, True)

        cmbqk.Items.Clear()
        cmbqk.Items.Add("所有")
        cmbqk.Items.Add("已结清")
        cmbqk.Items.Add("未结清")
        cmbqk.Text = "所有"

    End Sub

    Private Sub BtnPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim Frmprn As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "供应商信息", "")
        If Frmprn Is Nothing OrElse Frmprn.IsDisposed = True Then Exit Sub
        ' The print window is also how Excel export happens, so its export button follows the
        ' export permission.
        Frmprn.btnoutxls.Enabled = OC_Check_Ygqx("导出供应商", False)
        Frmprn.ShowDialog()
        Frmprn.Dispose()
    End Sub

    Private Sub TVLB_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TVLB.DoubleClick
        Cur_Find_Type = "tvlb"
        Find_gys(Cur_Find_Type)
    End Sub
    Private Sub BtnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Cur_Find_Type = "sql"
        Find_gys(Cur_Find_Type)
    End Sub
    ''' <summary>
    ''' A caller can fill the grid from its own condition. The string is the body of a WHERE clause
    ''' without the keyword, because Find_gys prefixes " where ". Passing True also hides the search
    ''' area and tree and lets the grid fill the form.
    ''' </summary>
    Public Sub Set_Window_Findsql(ByVal Outform_in_Sqlstr As String, ByVal Find_btn_Hide_Flag As Boolean)
        If Find_btn_Hide_Flag = True Then
            BtnFind.Visible = False
            Pan_find.Visible = False
            PanTv.Visible = False
            Splitter1.Visible = False
            DGV.Left = 0
            DGV.Dock = DockStyle.Fill
        End If

        Cur_Find_Type = "outform_in_sqlstr"
        Find_gys(Cur_Find_Type, Outform_in_Sqlstr)
    End Sub

    ''' <summary>
    ''' Builds one SELECT over 供应商信息 and then adds a condition from one of three sources. "sql"
    ''' takes it from the search control, "outform_in_sqlstr" uses the caller's string, and any
    ''' other type uses the selected tree category expanded to its sub-categories. No selected node
    ''' means no condition. The reader is then passed through CLass_Dgv, which fills a new
    ''' DataTable, appends the summary row and binds the grid.
    ''' </summary>
    Private Sub Find_gys(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim Where_str As String = "", sqlrd As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor
        Try
            ' The progress prompt is skipped for caller-supplied searches. The Finally block
            ' applies the same test, so the prompt is only closed when it was opened.
            Select Case Find_Type.ToLower
                Case "outform_in_sqlstr"
                Case Else
                    Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                    Application.DoEvents()
            End Select

            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select [供应商编号],[供应商],[类别], [电话], [手机], [传真],[地址],门店名称 as 所属门店")
            ' 应付款 (amount owed) is worked out in SQL as 总金额 - 已付款 - 已预付 - 总去零. For example, 1000 -
            ' 600 - 300 - 100 = 0.
            SqlStr.Append(",[总金额],[已付款],[已预付],[总去零],[总金额]-[已付款]-[已预付]-[总去零] as [应付款],[货款结算方式],[付款期限] ")

            SqlStr.Append(",[邮编],[Email],[http],qq,[开户行1],[帐号1],[开户行2],[帐号2],[税号],[供应商流水号]")


            SqlStr.Append(",[发货方式],[经营范围],[信用等级], [联系人1], [联系人职务1], [联系人电话1], [联系人手机1], [联系人qq1], [联系人email1], [联系人2], [联系人职务2], [联系人电话2], [联系人手机2], [联系人qq2], [联系人email2], [联系人3], [联系人职务3], [联系人电话3], [联系人手机3], [联系人qq3], [联系人email3]")

            SqlStr.Append(" from [供应商信息] ")

            Select Case Find_Type.ToLower
                Case "sql"
                    Where_str = UC_find_windows_gys1.Get_SQLstr
                Case "outform_in_sqlstr"
                    Where_str = Outform_in_Sqlstr
                Case Else
                    If TVLB.SelectedNode Is Nothing Then
                        Where_str = ""
                    Else
                        Where_str = " [类别] in (" & OC_Get_lb_Son(TVLB.SelectedNode.Text, Item_Type) & ")"
                    End If
            End Select

            If Where_str <> "" Then SqlStr.Append(" where " & Where_str)

            ' The balance filter reuses the owed-amount expression. It joins with " and " when a
            ' condition already exists and with " where " otherwise. A supplier at 1000 - 600 -
            ' 300 - 100 = 0 counts as 已结清 (settled), and any non-zero result, negative included,
            ' counts as 未结清 (unsettled).
            Select Case cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(IIf(Where_str <> "", " and ", " where ") & " ([总金额]-[已付款]-[已预付]-[总去零]) = 0")
                Case "未结清"
                    SqlStr.Append(IIf(Where_str <> "", " and ", " where ") & " ([总金额]-[已付款]-[已预付]-[总去零]) <>0 ")

            End Select

            SqlStr.Append(" order by [供应商编号] ")

            CNmain.RunSql(SqlStr.ToString, sqlrd)
            ' A new DataTable each time, so rows from an earlier search never carry over into the
            ' new binding.
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = sqlrd
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True

            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name

            ' The order matters: the reader fills the table, the summary row is added to the
            ' table, and only then is the table pushed to the grid.
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow()
            CLass_Dgv.OC_Dt_To_Dgv()
            If DGV.Rows.Count > 0 Then DGV.Focus()

            ' If the 付款期限 column is missing, the exception lands in the Catch below and is shown
            ' as a search error.
            DGV.Columns("付款期限").DefaultCellStyle.Format = OC_format_Num


        Catch ex As Exception
            MsgBox("查找供应商出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)

        Finally
            ' The reader is closed and the cursor restored whether or not the search failed.
            If Not IsNothing(sqlrd) Then sqlrd.Close()
            Me.Cursor = Cursors.Default
            Select Case Find_Type.ToLower
                Case "outform_in_sqlstr"
                Case Else
                    Prompt_Proc_Close()
            End Select
        End Try

    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Shared by the grid's double-click, the Enter key and the single-pick button. In either pick
    ''' mode it returns the current row. In normal mode, when both pick buttons are hidden, it opens
    ''' the supplier detail window instead.
    ''' </summary>
    Private Sub BtnSelect_gys_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick, BtnSelect_gys_1.Click
        If BtnSelect_gys_1.Visible = True Or BtnSelect_gys_2.Visible = True Then
            Ret_sp()
        End If
        If BtnSelect_gys_1.Visible = False And BtnSelect_gys_2.Visible = False Then
            Look_Gys()
        End If

    End Sub
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Enter Then BtnSelect_gys_1_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Collects every selected row except the last grid row, in grid order. The first hit
    ''' re-dimensions both arrays without Preserve, which drops any earlier result. Setting
    ''' DialogResult to OK then ends the dialog; with no rows chosen, a message is shown and the
    ''' form stays open.
    ''' </summary>
    Private Sub BtnSelect_gys_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelect_gys_2.Click
        Dim No_ As Integer = 0
        For Each DGVR As DataGridViewRow In DGV.Rows

            If DGVR.Selected AndAlso DGVR.Index < DGV.Rows.Count - 1 Then
                If No_ = 0 Then
                    ReDim Me.Select_gys_2(No_), Me.Select_gysmc_2(No_)
                Else
                    ReDim Preserve Me.Select_gys_2(No_), Me.Select_gysmc_2(No_)
                End If
                Me.Select_gys_2(No_) = DGVR.Cells("供应商编号").Value.ToString
                Me.Select_gysmc_2(No_) = DGVR.Cells("供应商").Value.ToString
                No_ = No_ + 1

            End If
        Next

        If No_ = 0 Then
            Dim T_str As String = "请先选择表格中的供应商！"
            MsgBox(T_str, MsgBoxStyle.Information)

        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If


    End Sub
    ''' <summary>
    ''' Refuses a current row whose supplier code is empty, which keeps a row with no code (such as
    ''' the summary row) from being returned. It writes the single result into index 0 of the same
    ''' arrays used for multi-select.
    ''' </summary>
    Private Sub Ret_sp()
        If DGV.CurrentRow Is Nothing OrElse DGV.CurrentRow.Cells("供应商编号").Value.ToString = "" Then
            Dim T_str As String = "请先选择表格中的供应商！"
            MsgBox(T_str, MsgBoxStyle.Information)
            Exit Sub
        End If
        ReDim Me.Select_gys_2(0), Me.Select_gysmc_2(0)
        Me.Select_gys_2(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("供应商编号").Value.ToString
        Me.Select_gysmc_2(0) = DGV.Rows(DGV.CurrentRow.Index).Cells("供应商").Value.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' Only an explicit No cancels.
        If MsgBox("您确认要删除这些选中的供应商吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Rows_Removed_Flag As Boolean = False
        Dim Arr_Gys() As String = {}
        Dim j As Integer = -1
        ' Walks backwards from the second-to-last row so that RemoveAt does not shift rows not yet
        ' visited, and the last grid row is never deleted. The codes are gathered while the rows
        ' are removed.
        For I As Integer = DGV.Rows.Count - 2 To 0 Step -1
            If DGV.Rows(I).Selected Then
                j = j + 1
                ReDim Preserve Arr_Gys(j)
                Arr_Gys(j) = DGV.Rows(I).Cells("供应商编号").Value.ToString
                DGV.Rows.RemoveAt(I)
                Rows_Removed_Flag = True
            End If
        Next
        ' With nothing selected, the current row is deleted instead.
        If Rows_Removed_Flag = False Then
            If DGV.CurrentRow IsNot Nothing Then
                j = j + 1
                ReDim Preserve Arr_Gys(j)
                Arr_Gys(j) = DGV.CurrentRow.Cells("供应商编号").Value.ToString
                DGV.Rows.Remove(DGV.CurrentRow)
            End If
        End If
        Dim CGys As New Class_GYS
        Me.Cursor = Cursors.WaitCursor
        ' The database delete runs only after the grid rows are gone. The sequence numbers are
        ' then rewritten so the remaining rows count from 1 again.
        CGys.Gys_Del(Arr_Gys)
        CLass_Dgv.OC_Dgv_XH_rewrite()
        Me.Cursor = Cursors.Default

        MsgBox("删除操作完成！", MsgBoxStyle.Information)
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim Mygys As New Class_GYS
        Call Mygys.OPEN_window_GYS_Add()
        ' The tree is reloaded after an add because the new supplier may bring a new category.
        OC_Treeview_Load_lb(TVLB, Item_Type)
    End Sub

    Private Sub BtnLook_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLook.Click
        Look_Gys()
    End Sub

    ''' <summary>
    ''' Opens the detail window for the current row's code, or with no code when there is no current
    ''' row. When the window returns True, the category lists are refreshed.
    ''' </summary>
    Private Sub Look_Gys()
        If DGV.CurrentRow Is Nothing Then
            Dim Mygys As New Class_GYS
            If Mygys.OPEN_window_GYS_Look() Then Re_Read_gyslb()
        Else
            Dim Mygys As New Class_GYS
            If Mygys.OPEN_window_GYS_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("供应商编号").Value.ToString) Then Re_Read_gyslb()
        End If

    End Sub


    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click

        Dim frmmenu As New frmDgvMenu(Me, DGV)

        ' The column-settings menu opens at the mouse pointer.
        frmmenu.Left = MousePosition.X
        frmmenu.Top = MousePosition.Y
        frmmenu.ShowDialog()
        frmmenu.Dispose()
    End Sub


    Private Sub btntool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntool.Click
        ContextMenuStripChgLB.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Batch change of category. The scope dialog returns 1 (DialogResult.OK) for all listed
    ''' suppliers and 2 (Cancel) to abort. The user then picks the new category, each row in scope
    ''' is updated with single quotes doubled, and the last search type is re-run to show the
    ''' change.
    ''' </summary>
    Private Sub 批量更改类别ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批量更改类别ToolStripMenuItem.Click
        If DGV.DataSource Is Nothing Then

            MessageBox.Show("请先在表格中筛选出需要修改的供应商！")
            Exit Sub
        End If

        Dim Select_Lx = Select_gys_Proc(False)
        If Select_Lx = 2 Then Exit Sub

        Dim myfrm As New frmselect_lb
        If myfrm.Set_Window_Work_State("供应商") = False Then
            myfrm.Dispose()
            Exit Sub
        End If
        If myfrm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            myfrm.Dispose()
            Exit Sub
        End If


        Dim counts = 0
        ' The loop stops before the last grid row, as every row loop in this form does.
        For Row_index As Integer = 0 To DGV.Rows.Count - 2

            If Select_Lx = 1 Or (Windows.Forms.DialogResult.Yes And DGV.Rows(Row_index).Selected = True) Then
                counts = counts + 1

                CNmain.RunSql("update 供应商信息 set 类别='" & Replace(myfrm.cmblb.Text, "'", "''") & "' where 供应商编号='" & Replace(DGV.Rows(Row_index).Cells("供应商编号").Value & "", "'", "''") & "'")
            End If
        Next
        myfrm.Dispose()

        MsgBox("操作完成！" & vbCrLf & "共有:" & counts.ToString & " 个供应商被更改", MsgBoxStyle.Information)
        Find_gys(Cur_Find_Type)

    End Sub

    Private Sub 从excel文件导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从excel文件导入ToolStripMenuItem.Click
        Dim myvar As New Class_GYS

        ' A return of -1 from the import leaves the lists as they are; any other value refreshes
        ' them.
        If myvar.从文件导入供应商("Excel") <> -1 Then
            Re_Read_gyslb()

        End If

    End Sub

    Private Sub 从mdb文件导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从mdb文件导入ToolStripMenuItem.Click
        Dim myvar As New Class_GYS

        If myvar.从文件导入供应商("mdb") <> -1 Then
            Re_Read_gyslb()
        End If

    End Sub

    ''' <summary>
    ''' Reloads the supplier system values, then rebuilds the search control and the tree. The
    ''' search control's category text is restored only if it still exists in SysVal_Gyslb_name, and
    ''' the tree node with the previous text is reselected.
    ''' </summary>
    Private Sub Re_Read_gyslb()

        Call SysVal_read("供应商")
        Dim lbtext As String = UC_find_windows_gys1.CmbLb.Text
        Fill_Uc_Find_windows_gys(UC_find_windows_gys1, True)
        If Check_arr_samp_strval(SysVal_Gyslb_name, lbtext) Then UC_find_windows_gys1.CmbLb.Text = lbtext
        If TVLB.SelectedNode Is Nothing Then
            lbtext = ""
        Else
            lbtext = TVLB.SelectedNode.Text
        End If
        OC_Treeview_Load_lb(TVLB, "供应商")
        OC_Treeview_Select_Text(TVLB, lbtext)

    End Sub

    ''' <summary>
    ''' Returns -1 when the grid has no rows, with a message only if Prompt_Flag is set. Otherwise
    ''' it returns the scope dialog's DialogResult as an integer.
    ''' </summary>
    Private Function Select_gys_Proc(ByVal Prompt_Flag As Boolean) As Integer
        If DGV.Rows Is Nothing Then
            If Prompt_Flag = True Then MessageBox.Show("请先在表格中查询出供应商!")
            Return -1
        End If
        If DGV.Rows.Count = 0 Then
            If Prompt_Flag = True Then MessageBox.Show("请先在表格中查询出供应商!")
            Return -1
        End If

        Dim myfrm As New Frmselect_window()
        myfrm.btnall.Text = "所有供应商"
        myfrm.btnselect.Text = "选中的供应商"

        Dim Ret As Integer = myfrm.ShowDialog()
        myfrm.Dispose()
        Return Ret
    End Function

    Private Sub 导出为mdb文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出为mdb文件ToolStripMenuItem.Click
        Dim Select_Lx = Select_gys_Proc(True)
        If Select_Lx = 2 Or Select_Lx = -1 Then Exit Sub
        ' counts starts at -1 and serves as the last array index: the first match makes it 0, and
        ' -1 after the loop means nothing matched.
        Dim counts = -1

        Dim arr_gys(0) As String

        For Row_index As Integer = 0 To DGV.Rows.Count - 2

            If Select_Lx = 1 Or (Windows.Forms.DialogResult.Yes And DGV.Rows(Row_index).Selected = True) Then
                counts = counts + 1

                ReDim Preserve arr_gys(counts)
                arr_gys(counts) = DGV.Rows(Row_index).Cells("供应商编号").Value
            End If
        Next
        If counts = -1 Then
            MessageBox.Show("没有符合条件的供应商需要导出！")

        Else

            Dim myvar As New Class_GYS
            ' The collected codes are handed to Class_GYS for the MDB export.
            myvar.导出供应商到MDB(arr_gys)

        End If

    End Sub

    Private Sub 导出为excel文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出为excel文件ToolStripMenuItem.Click
        ' Excel export goes through the print window, where the export button is already gated by
        ' permission.
        BtnPrn_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' If a caller filled the grid through Set_Window_Findsql before the form was shown, the grid
    ''' gets focus. Otherwise the search control does, when it is visible.
    ''' </summary>
    Private Sub frmgys_Find_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not IsNothing(DGV.DataSource) Then
            If DGV.Rows.Count > 0 Then
                DGV.Focus()
                Exit Sub
            End If
        End If
        If UC_find_windows_gys1.Visible = True Then UC_find_windows_gys1.Focus()

    End Sub

    ''' <summary>
    ''' Works like the category batch change, but the picker is switched to a fixed drop-down list
    ''' filled with store names, and its category button is hidden so only listed stores can be
    ''' chosen.
    ''' </summary>
    Private Sub 批量更改所属门店ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批量更改所属门店ToolStripMenuItem.Click
        If DGV.DataSource Is Nothing Then

            MessageBox.Show("请先在表格中筛选出需要修改的供应商！")
            Exit Sub
        End If

        Dim Select_Lx = Select_gys_Proc(False)
        If Select_Lx = 2 Then Exit Sub

        Dim myfrm As New frmselect_lb
        If myfrm.Set_Window_Work_State("供应商") = False Then
            myfrm.Dispose()
            Exit Sub
        End If

        myfrm.BtnLb_GEt.Visible = False
        myfrm.cmblb.DropDownStyle = ComboBoxStyle.DropDownList
        Fill_StoreName(myfrm.cmblb, True, False, True)

        ' Cancel disposes of the picker and leaves every row unchanged.
        If myfrm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then myfrm.Dispose() : Exit Sub


        Dim counts = 0
        For Row_index As Integer = 0 To DGV.Rows.Count - 2

            If Select_Lx = 1 Or (Windows.Forms.DialogResult.Yes And DGV.Rows(Row_index).Selected = True) Then
                counts = counts + 1

                CNmain.RunSql("update 供应商信息 set 门店名称='" & Replace(myfrm.cmblb.Text, "'", "''") & "' where 供应商编号='" & Replace(DGV.Rows(Row_index).Cells("供应商编号").Value & "", "'", "''") & "'")
            End If
        Next
        myfrm.Dispose()

        MsgBox("操作完成！" & vbCrLf & "共有:" & counts.ToString & " 个供应商被更改", MsgBoxStyle.Information)
        Find_gys(Cur_Find_Type)


    End Sub

    Private Sub DGV_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        ' Right-button releases on the grid are passed to proc_dgv_mouse_right along with the
        ' screen mouse position.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub


End Class
