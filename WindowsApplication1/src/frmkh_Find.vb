Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmkh_Find
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New Text.StringBuilder
    Private Dt As New DataTable
    Private Item_Type As String = "客户"
    Public Select_kh_2() As String '返回选中的客户编号数组
    Public Select_khmc_2() As String '返回选中的客户名称数组
    ''' <summary>
    ''' Sumcol_Text and Sumcol_hjcols are passed to CLass_Dgv in Find_kh for the sum row. The names
    ''' in Sumcol_hjcols must match column names the query returns, including the computed [应收款].
    ''' </summary>
    Private Sumcol_Text = "类别" '给需要合计的行 指定左起第一个合计栏的文本
    Private Sumcol_hjcols() As String = New String() {"总金额", "已收款", "已预收", "总去零", "应收款"}   '指定入需要在最后合计行的列的数组
    ''' <summary>
    ''' Holds the mode of the last query ("sql", "tvlb" or "outform_in_sqlstr"). The batch-change
    ''' handlers pass it back to Find_kh to repeat that query after they update rows.
    ''' </summary>
    Private Cur_Find_Type As String = "sql"
    ''' <summary>
    ''' Set and cleared by the grid's focus events. The digit-key shortcut in the form's KeyDown
    ''' acts only while it is True.
    ''' </summary>
    Private Dgv_Select_Focust_Flag As Boolean = False  '标识表格是否获得焦点
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call SetIcon(Me)
        ' Without the "查看客户" right the form closes during construction and the rest of the setup
        ' is skipped.
        If Not OC_Check_Ygqx("查看客户", True, "") Then
            Me.Close()
            Exit Sub
        End If

        '设置导入、到出按钮的可用性
        Me.从excel文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("导入客户", False, "")
        Me.从mdb文件导入ToolStripMenuItem.Enabled = OC_Check_Ygqx("导入客户", False, "")
        Me.导出为mdb文件ToolStripMenuItem.Enabled = OC_Check_Ygqx("导出客户", False, "")
        Me.导出为excel文件ToolStripMenuItem.Enabled = OC_Check_Ygqx("导出客户", False, "")
    End Sub
    '设置窗体运行状态,返回是否为单选状态
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Const LC As String = " [DOCPART_按指定工作状态设置窗体状态] "
        Select Case _Work_State_str
            Case Is = "单选"
                Me.BtnAdd.Visible = False
                Me.BtnDel.Visible = False
                Me.DGV.MultiSelect = False
                Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Me.BtnSelect_kh_1.Visible = True
                Me.BtnSelect_kh_2.Visible = False
                Me.lbselect_readme.Visible = True
                '隐藏掉树形列表
                Me.PanTv.Visible = False
                Me.Splitter1.Width = 0
                Me.Width = Me.Width - Me.PanTv.Width / 2
            Case Is = "多选"
                Me.BtnAdd.Visible = False
                Me.BtnDel.Visible = False
                Me.DGV.MultiSelect = True
                Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Me.BtnSelect_kh_1.Visible = False
                Me.BtnSelect_kh_2.Visible = True
                Me.lbselect_readme.Visible = True
                '隐藏掉树形列表
                Me.PanTv.Visible = False
                Me.Splitter1.Width = 0
                Me.Width = Me.Width - Me.PanTv.Width / 2
            ' Browsing mode shows add and delete and hides both pick buttons. It leaves
            ' MultiSelect, the tree and the form width as they were.
            Case Else
                Me.BtnAdd.Visible = True
                Me.BtnDel.Visible = True
                Me.BtnSelect_kh_1.Visible = False
                Me.BtnSelect_kh_2.Visible = False
                Me.BtnSelect_kh_1.Visible = False
                Me.BtnSelect_kh_2.Visible = False
                Me.lbselect_readme.Visible = False
        End Select

        Return True
    End Function

    Private Sub DGV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.GotFocus
        Dgv_Select_Focust_Flag = True
    End Sub

    Private Sub DGV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.LostFocus
        Dgv_Select_Focust_Flag = False
    End Sub

    Private Sub frmDoc_Find_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim Prece_ctrl As Integer = 0
        Select Case e.KeyCode
            Case Keys.F1
                '焦点到搜索框
                If Me.UC_find_windows_kh1.Enabled And Me.UC_find_windows_kh1.Visible Then
                    Me.UC_find_windows_kh1.Txtbh.Focus()
                End If
            Case Keys.F2
                '选择
                If Me.BtnSelect_kh_1.Visible And Me.BtnSelect_kh_1.Enabled Then
                    Call BtnSelect_kh_1_Click(sender, e)
                End If
            Case Keys.F3
                '选择
                If Me.BtnSelect_kh_2.Visible And Me.BtnSelect_kh_2.Enabled Then
                    Call BtnSelect_kh_2_Click(sender, e)
                End If

            Case Keys.F5
                '查询
                If Me.BtnFind.Visible And Me.BtnFind.Enabled Then
                    Call BtnFind_Click(sender, e)
                End If


            Case Keys.F6
                '查看
                If Me.BtnLook.Visible And Me.BtnLook.Enabled Then
                    Call BtnLook_Click(sender, e)
                End If

            Case Keys.F7
                '增加
                If Me.BtnAdd.Visible And Me.BtnAdd.Enabled Then
                    Call BtnAdd_Click(sender, e)
                End If

            Case Keys.F8
                '删除
                If Me.BtnDel.Visible And Me.BtnDel.Enabled Then
                    Call BtnDel_Click(sender, e)
                End If

        End Select
        ' Digit keys 1 to 9, on the top row or the numeric pad, pick the grid row with that
        ' number, but only while the grid has focus.
        If Not Dgv_Select_Focust_Flag Then Exit Sub
        Select Case e.KeyCode
            Case Keys.NumPad1, Keys.D1
                Prece_ctrl = 1
            Case Keys.NumPad2, Keys.D2
                Prece_ctrl = 2
            Case Keys.NumPad3, Keys.D3
                Prece_ctrl = 3
            Case Keys.NumPad4, Keys.D4
                Prece_ctrl = 4
            Case Keys.NumPad5, Keys.D5
                Prece_ctrl = 5
            Case Keys.NumPad6, Keys.D6
                Prece_ctrl = 6
            Case Keys.NumPad7, Keys.D7
                Prece_ctrl = 7
            Case Keys.NumPad8, Keys.D8
                Prece_ctrl = 8
            Case Keys.NumPad9, Keys.D9
                Prece_ctrl = 9
            Case Else
        End Select
        If Prece_ctrl = 0 Then Exit Sub
        ' Rows.Count - 1 leaves out the trailing sum row. With three customers Count is 4, so key
        ' 3 picks index 2 and key 4 exits.
        If Me.DGV.Rows.Count - 1 < Prece_ctrl Then Exit Sub
        ' Moving CurrentCell makes this row current, so Ret_sp returns it.
        Me.DGV.CurrentCell = Me.DGV.Rows(Prece_ctrl - 1).Cells(0)
        '选择
        Call Ret_sp()

    End Sub

    ''' <summary>
    ''' Any KeyDown raised by the search control reruns the "sql" query. Focus then moves to the
    ''' grid when it shows more than one row, otherwise back to the control's Cur_Focus_Object; any
    ''' focus error is ignored.
    ''' </summary>
    Private Sub UC_find_windows_kh1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UC_find_windows_kh1.KeyDown
        Cur_Find_Type = "sql"
        Call Find_kh(Cur_Find_Type)
        '查询
        If Not Me.DGV.DataSource Is Nothing Then
            If Me.DGV.Rows.Count > 1 Then
                Me.DGV.Focus()
                Exit Sub
            End If
        End If

        Try
            If Not IsNothing(UC_find_windows_kh1.Cur_Focus_Object) Then
                UC_find_windows_kh1.Cur_Focus_Object.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The category tree and the search control are filled first because Find_kh reads
    ''' TVLB.SelectedNode and UC_find_windows_kh1.Get_SQLstr. The debt filter starts at "所有", which
    ''' adds no condition.
    ''' </summary>
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call OC_Treeview_Load_lb(Me.TVLB, Item_Type)

        Call Fill_Uc_Find_windows_Kh(Me.UC_find_windows_kh1, True)
        '设置欠款情况
        cmbqk.Items.Clear()
        Me.cmbqk.Items.Add("所有")
        Me.cmbqk.Items.Add("已结清")
        Me.cmbqk.Items.Add("未结清")
        Me.cmbqk.Items.Add("未结清且超出了欠款上限")

        Me.cmbqk.Text = "所有"

    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The print window receives the grid itself and a key made of the form name and grid name,
        ' the same key Find_kh passes as T_table_Name. Its export button follows the "导出客户" right.
        Dim frmprn As New frmprndgv(Me.DGV, Me.Name & "." & DGV.Name, "客户信息", "")
        If frmprn Is Nothing OrElse frmprn.IsDisposed Then Exit Sub
        frmprn.btnoutxls.Enabled = OC_Check_Ygqx("导出客户", False, "")
        frmprn.ShowDialog()
        frmprn.Dispose()
    End Sub

    ''' <summary>
    ''' Double-clicking a category node lists that category's customers through the "tvlb" mode.
    ''' </summary>
    Private Sub TVLB_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TVLB.DoubleClick
        Cur_Find_Type = "tvlb"
        Call Find_kh(Cur_Find_Type)
    End Sub
    Private Sub BtnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Cur_Find_Type = "sql"
        Call Find_kh(Cur_Find_Type)
    End Sub
    ''' <summary>
    ''' Lets a calling form supply its own WHERE text. With Find_btn_Hide_Flag set, the search
    ''' panel, tree and splitter are hidden and the grid fills the form. This mode shows no progress
    ''' prompt.
    ''' </summary>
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
        Call Find_kh(Cur_Find_Type, Outform_in_Sqlstr)
    End Sub
    ''' <summary>
    ''' Builds one SELECT over [客户信息], picks the WHERE text by Find_Type, adds the debt filter from
    ''' cmbqk and orders by [客户编号]. It then hands the reader to CLass_Dgv to fill a new DataTable,
    ''' add the sum row and bind it to DGV. Errors appear in a message box, and Finally still
    ''' restores the cursor and closes the reader and prompt.
    ''' </summary>
    Public Sub Find_kh(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Const LC As String = " [kh_Find_详细查询]:"
        Dim Where_Str As String = ""
        Dim sqlr1 As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor

        Try


            ' The progress prompt is skipped for "outform_in_sqlstr" and shown otherwise. DoEvents
            ' lets it paint before the query holds the UI thread.
            Select Case Find_Type.ToLower
                Case Is = "outform_in_sqlstr"
                Case Else
                    Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                    Application.DoEvents()
            End Select

            '***********************************************************
            SqlStr = New Text.StringBuilder
            SqlStr.Append("select [客户编号],[客户],[类别], [电话], [手机], [传真],[地址]")
            ' [应收款] is computed per row as 总金额 - 已收款 - 已预收 - 总去零, e.g. 1000 - 600 - 100 - 0 = 300.
            SqlStr.Append(",[总金额],[已收款],[已预收],[总去零],[总金额]-[已收款]-[已预收]-[总去零] as [应收款],[货款结算方式],[欠款上限],[欠款期限] ")
            SqlStr.Append(",[邮编],[Email],[http],qq,[开户行1],[帐号1],[开户行2],[帐号2],[税号],[客户流水号]")
            SqlStr.Append(",[发货方式],[经营范围],[信用等级],[单价取值],[优先使用记忆的单价], [联系人1], [联系人职务1], [联系人电话1], [联系人手机1], [联系人qq1], [联系人email1], [联系人2], [联系人职务2], [联系人电话2], [联系人手机2], [联系人qq2], [联系人email2], [联系人3], [联系人职务3], [联系人电话3], [联系人手机3], [联系人qq3], [联系人email3]")
            SqlStr.Append(" from [客户信息] ")
            ' Find_Type is compared lower-cased. Any value other than "sql" or "outform_in_sqlstr"
            ' takes the tree branch. That branch filters [类别] by the list OC_Get_lb_Son returns
            ' for the selected node, or applies no filter when no node is selected.
            Select Case Find_Type.ToLower
                Case Is = "sql"
                    Where_Str = UC_find_windows_kh1.Get_SQLstr
                Case Is = "outform_in_sqlstr"
                    Where_Str = Outform_in_Sqlstr
                Case Else
                    If Me.TVLB.SelectedNode Is Nothing Then
                        Where_Str = ""
                    Else
                        Where_Str = " [类别] in (" & OC_Get_lb_Son(Me.TVLB.SelectedNode.Text, Item_Type) & ")"
                    End If

            End Select

            ' WHERE is added only for non-empty text. That is why each debt filter below chooses
            ' between " and " and " where ".
            If Where_Str <> "" Then SqlStr.Append(" where " & Where_Str)

            Select Case Me.cmbqk.Text
                Case "所有"
                Case "已结清"
                    SqlStr.Append(IIf(Where_Str <> "", " and ", " where ") & _
                                  " ([总金额]-[已收款]-[已预收]-[总去零]) = 0")
                Case "未结清"
                    SqlStr.Append(IIf(Where_Str <> "", " and ", " where ") & _
                                  " ([总金额]-[已收款]-[已预收]-[总去零]) <>0 ")
                ' With the 300 above and a [欠款上限] of 200, the row passes this filter and also
                ' "未结清"; "已结清" needs exactly 0.
                Case "未结清且超出了欠款上限"
                    SqlStr.Append(IIf(Where_Str <> "", " and ", " where ") & _
                    " ([总金额]-[已收款]-[已预收]-[总去零]) > [欠款上限]")
            End Select

            SqlStr.Append(" order by [客户编号] ")
            CNmain.RunSql(SqlStr.ToString, sqlr1)

            '写入数据表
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
            ' Dt is read back from DGV.DataSource so it refers to the table the helper actually
            ' bound.
            Dt = Me.DGV.DataSource
            If Me.DGV.Rows.Count > 0 Then
                Me.DGV.Focus()
            End If
            '写入数据表完成
            '***********************************************************            
        Catch ex As Exception
            MsgBox("查找客户出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally

            ' Runs on success and on failure, including after the Exit Sub in the Catch block.
            If Not IsNothing(sqlr1) Then sqlr1.Close()

            Me.Cursor = Cursors.Default
            Select Case Find_Type.ToLower
                Case Is = "outform_in_sqlstr"
                Case Else
                    Call Prompt_Proc_Close()
            End Select

        End Try

    End Sub
    ''' <summary>
    ''' The helper gets only the column index; it works on the grid and table it was given in
    ''' Find_kh.
    ''' </summary>
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        '添加合计行:
        Call CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
    ''' <summary>
    ''' Shared by the single-pick button and grid double-click. In either pick mode it returns the
    ''' current row through Ret_sp; in browsing mode it opens the customer view instead.
    ''' </summary>
    Private Sub BtnSelect_kh_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_kh_1.Click, DGV.DoubleClick
        If BtnSelect_kh_1.Visible Or BtnSelect_kh_2.Visible Then Ret_sp()
        If BtnSelect_kh_1.Visible = False And BtnSelect_kh_2.Visible = False Then Call Look_kh()
    End Sub
    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown
        ' Enter in the grid acts like a double-click.
        If e.KeyCode = Keys.Enter Then BtnSelect_kh_1_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Copies 客户编号 and 客户 of every selected row except the last into the two public arrays, growing
    ''' them one slot at a time. Selecting rows 0 and 2 of four gives arrays of length 2. With
    ''' nothing selected it warns and leaves DialogResult unset, so the form stays open.
    ''' </summary>
    Private Sub BtnSelect_kh_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_kh_2.Click
        Dim myi As Integer = 0
        For Each thisrow As DataGridViewRow In Me.DGV.Rows
            If thisrow.Selected AndAlso thisrow.Index < Me.DGV.Rows.Count - 1 Then
                If myi = 0 Then
                    ReDim Select_kh_2(myi)
                    ReDim Select_khmc_2(myi)
                Else
                    ReDim Preserve Select_kh_2(myi)
                    ReDim Preserve Select_khmc_2(myi)
                End If
                Select_kh_2(myi) = thisrow.Cells("客户编号").Value.ToString
                Select_khmc_2(myi) = thisrow.Cells("客户").Value.ToString
                myi = myi + 1
            End If
        Next
        If myi = 0 Then
            MsgBox("请先选择表格中的客户！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Setting DialogResult on a modal form closes it and returns OK to the caller, who then
        ' reads Select_kh_2 and Select_khmc_2.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Single pick fills the same arrays as multi pick, each with one element, so callers read
    ''' index 0 either way. A missing current row, or an empty 客户编号 as on the sum row, shows a
    ''' warning instead.
    ''' </summary>
    Private Sub Ret_sp()
        If Me.DGV.CurrentRow Is Nothing OrElse Me.DGV.CurrentRow.Cells("客户编号").Value.ToString = "" Then
            MsgBox("请先选择表格中的客户！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ReDim Select_kh_2(0)
        ReDim Select_khmc_2(0)
        Select_kh_2(0) = Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("客户编号").Value.ToString
        Select_khmc_2(0) = Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("客户").Value.ToString

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Deletes the selected customers, or the current row when none is selected. The rows leave the
    ''' grid before their codes go to Class_Kh.KH_Del, and then the grid is renumbered through
    ''' CLass_Dgv.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Const LC As String = " [kh_Find_删除客户]:"
        If MsgBox("您确认要删除这些选中的客户吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Arr_kh() As String = New String() {}
        Dim Kh_NUM As Integer = -1

        Dim Is_selected As Boolean = False  '检查是否有选中的行被删除了，如被删除，则不去继续判断是否当前行需要删除
        ' Walking from Count - 2 down to 0 skips the trailing sum row. It also keeps RemoveAt from
        ' shifting rows not yet visited.
        For i = Me.DGV.Rows.Count - 2 To 0 Step -1
            If Me.DGV.Rows(i).Selected Then
                Kh_NUM = Kh_NUM + 1
                ReDim Preserve Arr_kh(Kh_NUM)
                Arr_kh(Kh_NUM) = Me.DGV.Rows(i).Cells("客户编号").Value.ToString
                Me.DGV.Rows.RemoveAt(i)
                Is_selected = True
            End If
        Next
        ' Falls back to the current row; if there is none, KH_Del receives an empty array.
        If Not Is_selected Then
            If Me.DGV.CurrentRow IsNot Nothing Then
                Kh_NUM = Kh_NUM + 1
                ReDim Preserve Arr_kh(Kh_NUM)
                Arr_kh(Kh_NUM) = Me.DGV.CurrentRow.Cells("客户编号").Value.ToString
                Me.DGV.Rows.Remove(Me.DGV.CurrentRow)
            End If

        End If
        
        Dim Obj As New Class_Kh
        Me.Cursor = Cursors.WaitCursor
        Obj.KH_Del(Arr_kh)

        Call Me.CLass_Dgv.OC_Dgv_XH_rewrite()
        Me.Cursor = Cursors.Default
        MsgBox("删除操作完成！", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' After the add window closes, the category tree is reloaded, since a new customer may bring a
    ''' new category.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim Obj As New Class_Kh
        Obj.OPEN_window_KH_Add()
        Call OC_Treeview_Load_lb(Me.TVLB, Item_Type)
    End Sub

    Private Sub BtnLook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook.Click
        Call Look_kh()
    End Sub
    ''' <summary>
    ''' Opens the view window for the current row's code, or with an empty code when there is no
    ''' current row. A True result reloads the category lists through Re_Read_Khlb.
    ''' </summary>
    Private Sub Look_kh()
        If Me.DGV.CurrentRow Is Nothing Then
            Dim ObjK As New Class_Kh
            If ObjK.OPEN_window_KH_Look("") Then
                Call Re_Read_Khlb()
            End If
        Else
            Dim Obj As New Class_Kh
            If Obj.OPEN_window_KH_Look(Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("客户编号").Value.ToString) Then
                Call Re_Read_Khlb()
            End If
        End If

    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The grid settings menu opens at the mouse position.
    ''' </summary>
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim frm As New frmDgvMenu(Me, Me.DGV, "", Nothing, Nothing)
        frm.Left = MousePosition.X
        frm.Top = MousePosition.Y
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btntool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntool.Click
        Me.ContextMenuStripChgLB.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' First asks for scope: 1 means all rows, 2 means cancel and -1 means an empty grid. It then
    ''' asks for the new category and runs one UPDATE per chosen row, doubling single quotes in both
    ''' values so they fit inside the SQL literals. Finally it repeats the last query to show the
    ''' result.
    ''' </summary>
    Private Sub 批量更改类别ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批量更改类别ToolStripMenuItem.Click
        Dim Select_kind As Integer = Select_KH_Proc(True)
        If Select_kind = 2 Or Select_kind = -1 Then
            Exit Sub
        End If
        Dim frmcl As New frmselect_lb
        If Not frmcl.Set_Window_Work_State("客户") Then
            frmcl.Dispose()
            Exit Sub '窗体设置失败 
        End If
        If frmcl.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim iNo As Integer = 0
        ' Count - 2 keeps the sum row out of the update.
        For i = 0 To Me.DGV.Rows.Count - 2
            If (Select_kind = 1) Or (Windows.Forms.DialogResult.Yes And Me.DGV.Rows(i).Selected) Then
                iNo = iNo + 1
                CNmain.RunSql("update 客户信息 set 类别='" & Replace(frmcl.cmblb.Text, "'", "''") & "' where 客户编号='" & Replace(Convert.ToString(Me.DGV.Rows(i).Cells("客户编号").Value), "'", "''") & "'")

            End If
        Next
        MsgBox("操作完成！" & vbCrLf & "共有:" & iNo.ToString & " 个客户被更改", MsgBoxStyle.Information)
        Call Find_kh(Cur_Find_Type)
    End Sub

    ''' <summary>
    ''' Any import result other than -1 reloads the category lists.
    ''' </summary>
    Private Sub 从excel文件导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从excel文件导入ToolStripMenuItem.Click
        Dim Obj As New Class_Kh
        If Obj.从文件导入客户("Excel", True) <> -1 Then Call Re_Read_Khlb()

    End Sub

    Private Sub 从mdb文件导入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从mdb文件导入ToolStripMenuItem.Click
        Dim Obj As New Class_Kh
        If Obj.从文件导入客户("mdb", True) <> -1 Then Call Re_Read_Khlb()
    End Sub
    ''' <summary>
    ''' Reloads the customer system values and refills the search control and tree. It restores the
    ''' previous category text and tree node when they still exist, so a refresh keeps the user's
    ''' filter.
    ''' </summary>
    Private Sub Re_Read_Khlb()
        Call SysVal_read("客户")
        Dim old_lbname As String = Me.UC_find_windows_kh1.CmbLb.Text
        Call Fill_Uc_Find_windows_Kh(Me.UC_find_windows_kh1, True)
        If Check_arr_samp_strval(SysVal_Khlb_name, old_lbname) Then Me.UC_find_windows_kh1.CmbLb.Text = old_lbname
        Dim T_TvLB_Text As String
        If Me.TVLB.SelectedNode Is Nothing Then
            T_TvLB_Text = ""
        Else
            T_TvLB_Text = TVLB.SelectedNode.Text
        End If
        Call OC_Treeview_Load_lb(Me.TVLB, "客户")
        Call OC_Treeview_Select_Text(Me.TVLB, T_TvLB_Text)
    End Sub
    '选择操作，返回操作：选中所有(返回值1)、取消(返回值:2),返回值(-1)表示表格中没有行了，那么也不会在CREATE_st_ver过程中调用，
    Private Function Select_KH_Proc(ByVal Prompt_Flag As Boolean) As Integer
        If Me.DGV.Rows Is Nothing Then
            If Prompt_Flag Then MessageBox.Show("请先在表格中查询出客户!")
            Return -1
        ElseIf Me.DGV.Rows.Count = 0 Then
            If Prompt_Flag Then MessageBox.Show("请先在表格中查询出客户!")
            Return -1
        End If
        Dim Frmx As New Frmselect_window
        Frmx.btnall.Text = "所有客户"
        Frmx.btnselect.Text = "选中的客户"
        Return Frmx.ShowDialog
    End Function


    ''' <summary>
    ''' Collects 客户编号 of all rows or the selected ones, without the sum row, into AArr_kh for
    ''' Class_Kh.导出客户到MDB. iNo starts at -1 and ends as the last used index, so -1 after the loop
    ''' means nothing matched.
    ''' </summary>
    Private Sub 导出为mdb文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出为mdb文件ToolStripMenuItem.Click
        Dim Select_kind As Integer = Select_KH_Proc(True)
        If Select_kind = 2 Or Select_kind = -1 Then
            Exit Sub
        End If
        Dim iNo As Integer = -1
        Dim AArr_kh() As String
        ReDim AArr_kh(0)

        For i = 0 To Me.DGV.Rows.Count - 2
            If (Select_kind = 1) Or (Windows.Forms.DialogResult.Yes And Me.DGV.Rows(i).Selected) Then
                iNo = iNo + 1
                ReDim Preserve AArr_kh(iNo)
                AArr_kh(iNo) = Me.DGV.Rows(i).Cells("客户编号").Value
            End If
        Next
        If iNo = -1 Then
            MessageBox.Show("没有符合条件的客户需要导出！")
            Exit Sub
        End If
        Dim Obj As New Class_Kh
        Obj.导出客户到MDB(AArr_kh, True)
    End Sub

    ''' <summary>
    ''' Excel export goes through the print window, whose export button checks the same right.
    ''' </summary>
    Private Sub 导出为excel文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出为excel文件ToolStripMenuItem.Click
        Call BtnPrn_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' On first display the grid gets focus if an earlier Find_kh, for example through
    ''' Set_Window_Findsql, already filled it. Otherwise the search control gets focus.
    ''' </summary>
    Private Sub frmkh_Find_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not IsNothing(Me.DGV.DataSource) Then
            If Me.DGV.Rows.Count > 0 Then
                DGV.Focus()
                Exit Sub
            End If
        End If
        If Me.UC_find_windows_kh1.Visible Then Me.UC_find_windows_kh1.Focus()
    End Sub

    ''' <summary>
    ''' Label printing uses the grid as trimmed by New_Doc_Tool, with the print file
    ''' LOC_Str_PrnFile_khbq.
    ''' </summary>
    Private Sub BtnPrnbq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrnbq.Click
        If New_Doc_Tool() = False Then Exit Sub
        Call Prn_Dj(Me.DGV, "客户标签", "", False, LOC_Str_PrnFile_khbq)
    End Sub
    '选择操作，返回操作：选中所有(返回值1)、取消(返回值:2),返回值(-1)表示表格中没有行了，那么也不会在CREATE_st_ver过程中调用，
    Private Function Select_Sp_Proc(ByVal Prompt_Flag As Boolean) As Integer
        If Me.DGV.Rows Is Nothing Then
            If Prompt_Flag Then MessageBox.Show("请先在表格中查询出客户!")
            Return -1
        ElseIf Me.DGV.Rows.Count = 0 Then
            If Prompt_Flag Then MessageBox.Show("请先在表格中查询出客户!")
            Return -1
        End If

        Dim Frmx As New Frmselect_window
        Frmx.btnall.Text = "所有客户"
        Frmx.btnselect.Text = "选中的客户"
        Return Frmx.ShowDialog

    End Function
    '检查表格中是否有客户编号那一列，检查最后是否为合计行。
    Private Function Check_Dgv_Last_Row_Is_SumRow_FLag() As Boolean
        Try
            If Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells("客户编号").Value Is Nothing Then
                Return True
            ElseIf Me.DGV.Rows(Me.DGV.Rows.Count - 1).Cells("客户编号").Value.ToString = "" Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show("检查最后是否为合计行，失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    '返回布尔值标识操作是否可继续进行
    Private Function New_Doc_Tool() As Boolean

        Const LC As String = " [frmdoc_Find_任意单据的制作]:"

        If Me.DGV.DataSource Is Nothing Then
            MessageBox.Show("请先在表格中筛选出需要修改的客户！")
            Return False
        End If

        '获取选择状态
        Dim Select_kind As Integer = Select_Sp_Proc(False)
        If Select_kind = 2 Then Return False '用户选择放弃本次操作

        '检查表格中是否有客户编号那一列，检查最后是否为合计行。如果为合计行则删除掉这一行
        If Check_Dgv_Last_Row_Is_SumRow_FLag() Then Me.DGV.Rows.RemoveAt(Me.DGV.Rows.Count - 1)
        If Select_kind = 1 Then
            Return True
        End If

        ' Removing from the bottom up keeps the indices of rows not yet checked stable.
        For i As Integer = Me.DGV.Rows.Count - 1 To 0 Step -1
            If Not Me.DGV.Rows(i).Selected Then Me.DGV.Rows.RemoveAt(i)
        Next

        '序号为只读，所以先改为可写，然后再改回只读
        Me.DGV.Columns("序号").[ReadOnly] = False
        For i = 0 To Me.DGV.Rows.Count - 1
            Me.DGV.Rows(i).Cells("序号").Value = (i + 1).ToString
        Next
        Me.DGV.Columns("序号").[ReadOnly] = True
        Return True
    End Function

    ''' <summary>
    ''' Works like the category batch change, but fills the list with store names. It also hides the
    ''' fetch button, allows only listed values and writes [门店名称].
    ''' </summary>
    Private Sub 批量更改所属门店ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批量更改所属门店ToolStripMenuItem.Click
        Dim Select_kind As Integer = Select_KH_Proc(True)
        If Select_kind = 2 Or Select_kind = -1 Then Exit Sub
        Dim frmcl As New frmselect_lb
        If Not frmcl.Set_Window_Work_State("客户") Then
            frmcl.Dispose()
            Exit Sub '窗体设置失败 
        End If

        '设置获取按钮不可见
        frmcl.BtnLb_GEt.Visible = False
        frmcl.cmblb.DropDownStyle = ComboBoxStyle.DropDownList
        Fill_StoreName(frmcl.cmblb, True, False, True)

        If frmcl.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim iNo As Integer = 0
        For i = 0 To Me.DGV.Rows.Count - 2
            If (Select_kind = 1) Or (Windows.Forms.DialogResult.Yes And Me.DGV.Rows(i).Selected) Then
                iNo = iNo + 1
                CNmain.RunSql("update 客户信息 set 门店名称='" & Replace(frmcl.cmblb.Text, "'", "''") & "' where 客户编号='" & Replace(Convert.ToString(Me.DGV.Rows(i).Cells("客户编号").Value), "'", "''") & "'")

            End If
        Next
        MsgBox("操作完成！" & vbCrLf & "共有:" & iNo.ToString & " 个客户被更改", MsgBoxStyle.Information)
        Call Find_kh(Cur_Find_Type)
    End Sub

    ''' <summary>
    ''' A right-click on the grid goes to proc_dgv_mouse_right with the mouse position.
    ''' </summary>
    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then proc_dgv_mouse_right(sender, e, MousePosition, "")
    End Sub
End Class
