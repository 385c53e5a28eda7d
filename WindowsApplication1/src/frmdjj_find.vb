' Lists vouchers (代金券) in a grid, where users filter them, print them, delete them, open them one
' at a time or edit several together, and can return chosen voucher numbers to a calling form.
' Find_hy is the single query path: it builds the SELECT either from the filter panel or from a
' WHERE text passed into Set_Window_Findsql, and hands the reader to CLass_Dgv, which fills Dt,
' adds a sum row and binds the grid. Set_Window_Work_State decides which buttons are visible, and
' later handlers check that visibility to choose between returning numbers and opening a voucher.
' Selections come back through Select_Jhm_2 when DialogResult is set to OK. Option Compare Text
' makes the = and <> string tests in this file case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyYgxx

Public Class frmdjj_find
    ''' <summary>
    ''' Shared by Find_hy, the column-header click, and the renumbering after a delete, so all three
    ''' work on the grid and table from the most recent query.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New Text.StringBuilder
    Private Dt As New DataTable

    ''' <summary>
    ''' Ret_jhm also fills this, with one element. Callers read it once the dialog ends with OK.
    ''' </summary>
    Public Select_Jhm_2() As String '当多选时，选择的所有记录.
    Private Sumcol_Text = "名称"
    ''' <summary>
    ''' Passed with Sumcol_Text to CLass_Dgv before OC_DT_Add_SumRow builds the sum row.
    ''' </summary>
    Private Sumcol_hjcols As String() = {"金额"}
    ''' <summary>
    ''' Set to "sql" or "outform_in_sqlstr" before each call to Find_hy.
    ''' </summary>
    Dim Cur_Find_Type As String = "sql"
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' If the viewing right is refused, Close is called inside the constructor, before the form
        ' is ever shown.
        If Not OC_Check_Ygqx("代金券_查看", True, "") Then
            Me.Close()
        End If
    End Sub

    Private Sub frmhyxx_find_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If Me.txtjhm.Visible Then Me.txtjhm.Focus()
        End Select
    End Sub

    Private Sub frmadd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' "所有" in each combo means that Find_hy adds no condition for it.
        Me.cmbsyfs.Items.Clear()
        Me.cmbsyfs.Items.Add("所有")
        Me.cmbsyfs.Items.Add("单次不找零")
        Me.cmbsyfs.Items.Add("累计扣款")
        Me.cmbsyfs.Text = "所有"
        Me.cmbzt.Items.Clear()
        Me.cmbzt.Items.Add("所有")
        Me.cmbzt.Items.Add("正常")
        Me.cmbzt.Items.Add("停用")
        Me.cmbzt.Items.Add("已使用")
        Me.cmbzt.Text = "所有"
        Me.cmbonlyhy.Items.Clear()
        Me.cmbonlyhy.Items.Add("所有")
        Me.cmbonlyhy.Items.Add("仅限会员")
        Me.cmbonlyhy.Items.Add("无需会员")
        Me.cmbonlyhy.Text = "所有"
    End Sub
    ''' <summary>
    ''' Any string other than 单选 or 多选, 查看 included, gives the manage layout with add and delete
    ''' buttons. In that layout, double-click opens the voucher instead of returning it. Always
    ''' returns True.
    ''' </summary>
    Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        '设置窗体的各个控件及功能键的状态，如多选、单选、可见性，并可对窗体标题做出修改.单选 / 多选 / 查看
        '_Work_State_str：单选、多选、查看
        Select Case _Work_State_str
            Case "单选"
                Me.BtnAdd.Visible = False
                Me.BtnDel.Visible = False
                Me.DGV.MultiSelect = False
                Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Me.BtnSelect_jhm_1.Visible = True
                Me.BtnSelect_jhm_2.Visible = False
            Case "多选"
                Me.BtnAdd.Visible = False
                Me.BtnDel.Visible = False
                Me.DGV.MultiSelect = True
                Me.DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                Me.BtnSelect_jhm_1.Visible = False
                Me.BtnSelect_jhm_2.Visible = True
            Case Else '包括 查看
                Me.BtnAdd.Visible = True
                Me.BtnDel.Visible = True
                Me.BtnSelect_jhm_1.Visible = False
                Me.BtnSelect_jhm_2.Visible = False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Outform_in_Sqlstr is a condition without the word "where"; Find_hy adds " where " itself.
    ''' With the hide flag set, the filter panel is hidden and the grid fills the form.
    ''' </summary>
    Sub Set_Window_Findsql(ByVal Outform_in_Sqlstr As String, ByVal Find_btn_Hide_Flag As Boolean) '设置窗体以动态条件查询
        If Find_btn_Hide_Flag Then
            Me.BtnFind.Visible = False
            Me.Pan_find.Visible = False
            Me.DGV.Left = 0
            Me.DGV.Dock = DockStyle.Fill
        End If
        Cur_Find_Type = "outform_in_sqlstr"
        Find_hy(Cur_Find_Type, Outform_in_Sqlstr)
        Me.DGV.Focus()
    End Sub
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim Ofrm As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name, "代金券", "")
        If Ofrm Is Nothing OrElse Ofrm.IsDisposed Then Exit Sub
        Ofrm.ShowDialog()
        Ofrm.Dispose()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Cur_Find_Type = "sql"
        Find_hy(Cur_Find_Type, "")
    End Sub
    ''' <summary>
    ''' Find_hy runs the voucher query and shows the result in DGV. Find_Type "sql" reads the filter
    ''' controls, and "outform_in_sqlstr" uses Outform_in_Sqlstr unchanged. Any other value adds no
    ''' WHERE clause.
    ''' </summary>
    Sub Find_hy(ByVal Find_Type As String, Optional ByVal Outform_in_Sqlstr As String = "")
        Dim T_SQLreader As OleDb.OleDbDataReader = Nothing
        Dim T_Sql_Find_str As String = ""
        Me.SqlStr = New System.Text.StringBuilder
        Me.SqlStr.Append("select [名称],[券号码],金额,使用方式,状态,起始日期 as 有效期起始 ,终止日期 as 有效期结束,最低消费金额,仅限会员使用,会员卡号,消费门店名称")
        Me.SqlStr.Append(",最近使用日期,单据编号,添加日期,添加工号,券生成方式,生成券单号 ")
        Me.SqlStr.Append(" from [代金券] ")

        Select Case Find_Type.ToLower
            Case "sql"
                T_Sql_Find_str = ""
                ' Single quotes in free-text fields are doubled so they stay inside the LIKE
                ' literal; for example, A'b becomes '%A''b%'.
                If Me.txtmc.Text <> "" Then T_Sql_Find_str &= " and [名称] like '%" & Me.txtmc.Text.Replace("'", "''") & "%'"
                If Me.txtjhm.Text <> "" Then T_Sql_Find_str &= " and [券号码] like '%" & Me.txtjhm.Text.Replace("'", "''") & "%'"

                ' The amount must match exactly and is only used when chkje is checked. For
                ' example, a value of 50 appends " and [金额] = 50".
                If Me.chkje.Checked Then T_Sql_Find_str &= " and [金额] = " & Me.NUDje.Value
                If Me.cmbsyfs.Text <> "所有" Then T_Sql_Find_str &= " and 使用方式 ='" & Me.cmbsyfs.Text & "'"
                If Me.cmbzt.Text <> "所有" Then T_Sql_Find_str &= " and 状态 ='" & Me.cmbzt.Text & "'"
                If Me.cmbonlyhy.Text <> "所有" Then
                    If cmbonlyhy.Text = "仅限会员" Then T_Sql_Find_str &= " and 仅限会员使用 = true "
                    If cmbonlyhy.Text = "无需会员" Then T_Sql_Find_str &= " and 仅限会员使用 = false "
                End If
                If Me.txthykh.Text <> "" Then T_Sql_Find_str &= " and 会员卡号 like '%" & Me.txthykh.Text.Replace("'", "''") & "%'"

                If Me.chkyxq_start.Checked Then T_Sql_Find_str &= " and [起始日期] between ###" & DTPyxq_start1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPyxq_start2.Value.ToString(OC_format_DateTime) & "###"
                If Me.chkyxq_end.Checked Then T_Sql_Find_str &= " and [终止日期] between ###" & DTPyxq_end1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPyxq_end2.Value.ToString(OC_format_DateTime) & "###"
                ' Every condition starts with " and". Removing the first four characters leaves a
                ' clause such as " [名称] like ...", ready for " where ".
                If T_Sql_Find_str.StartsWith(" and") Then T_Sql_Find_str = T_Sql_Find_str.Substring(4)

            Case "outform_in_sqlstr"
                T_Sql_Find_str = Outform_in_Sqlstr
        End Select
        If T_Sql_Find_str <> "" Then Me.SqlStr.Append(" where " & T_Sql_Find_str)
        Me.SqlStr.Append(" order by [券号码] ")

        Me.Cursor = Cursors.WaitCursor
        Try
            ' No wait prompt is shown for queries run through Set_Window_Findsql. The Finally
            ' block uses the same test, so it only closes a prompt that was opened.
            Select Case Find_Type.ToLower
                Case "outform_in_sqlstr"
                Case Else
                    Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                    Application.DoEvents()
            End Select
            Mdl_数据库相关.CNmain.RunSql(Me.SqlStr.ToString, T_SQLreader)
            ' A new DataTable is made on each query, so the previous result is never mixed in. The
            ' fill, then the sum row, then the binding must run in this order, because the sum row
            ' is built from the filled table.
            Me.Dt = New DataTable : Me.CLass_Dgv.T_Dt = Me.Dt : Me.CLass_Dgv.T_SQLreader = T_SQLreader : Me.CLass_Dgv.T_Dgv = Me.DGV
            Me.CLass_Dgv.T_Sumcol_Text = Me.Sumcol_Text : Me.CLass_Dgv.T_Sumcol_hjcols = Me.Sumcol_hjcols
            Me.CLass_Dgv.T_Add_NO = True : Me.CLass_Dgv.T_RowHeadersVisible = True : Me.CLass_Dgv.T_table_Name = Me.Get_Tab_Dgv_Name
            Me.CLass_Dgv.OC_SQLreader_fill_DT()
            Me.CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            Me.CLass_Dgv.OC_Dt_To_Dgv()
            If Me.DGV.Rows.Count > 0 Then Me.DGV.Focus()
        Catch ex As Exception
            MsgBox("查询失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed even when filling fails, and the cursor is always restored.
            If Not IsNothing(T_SQLreader) Then T_SQLreader.Close()
            Me.Cursor = Cursors.Default
            Select Case Find_Type.ToLower
                Case "outform_in_sqlstr"
                Case Else
                    Prompt_Proc_Close()
            End Select
        End Try
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick '点某列之间时，生成合计值
        Me.CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim Odjj As New Class_djj
        Odjj.OPEN_window_djj_Add()
    End Sub

    ''' <summary>
    ''' Handles both the select button and a grid double-click. The two tests exclude each other: in
    ''' select modes the voucher number is returned, and in view mode the voucher is opened.
    ''' </summary>
    Private Sub BtnSelect_Sp_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_jhm_1.Click, DGV.DoubleClick
        If Me.BtnSelect_jhm_1.Visible Or Me.BtnSelect_jhm_2.Visible Then Ret_jhm()
        If Not Me.BtnSelect_jhm_1.Visible And Not Me.BtnSelect_jhm_2.Visible Then Look_Jhm()
    End Sub

    Private Sub DGV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGV.KeyDown '按下回车时
        ' Enter only returns a value in the select modes; in view mode it does nothing here.
        If e.KeyCode = Keys.Enter Then If Me.BtnSelect_jhm_1.Visible Or Me.BtnSelect_jhm_2.Visible Then Ret_jhm()
    End Sub

    Private Sub BtnSelect_Jhm_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_jhm_2.Click '选择记录
        ' Selected rows are collected in grid order, and rows with an empty 券号码 are skipped. The
        ' first match uses ReDim without Preserve, which drops any earlier result. For example, if
        ' rows 1 and 3 are selected, the result has two elements.
        Dim I As Integer = 0, DGVRow As DataGridViewRow
        For Each DGVRow In DGV.Rows
            If DGVRow.Selected And DGVRow.Cells("券号码").Value.ToString <> "" Then
                If I = 0 Then
                    ReDim Select_Jhm_2(I)
                Else
                    ReDim Preserve Select_Jhm_2(I)
                End If
                Select_Jhm_2(I) = DGVRow.Cells("券号码").Value.ToString
                I += 1
            End If
        Next
        If I = 0 Then
            MsgBox("请先选择表格中的券号码！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub Ret_jhm() '返回券号码（选择单行）
        ' Uses the current row, not the selection, so only one number is returned.
        If Me.DGV.CurrentRow Is Nothing OrElse Me.DGV.CurrentRow.Cells("券号码").Value.ToString = "" Then
            MsgBox("请先选择表格中的券号码！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ReDim Select_Jhm_2(0)
        Select_Jhm_2(0) = Me.DGV.Rows(Me.DGV.CurrentRow.Index).Cells("券号码").Value.ToString
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If MsgBox("您确认要删除这些选中的代金券吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Odjj_Menu As New Class_djj, T_del As Boolean = False
        Dim Del_Djj_jhm_s() As String = {}, del_index As Integer = -1
        ' The loop walks from the bottom up, so RemoveAt does not shift rows that have not been
        ' visited yet. The numbers are collected in reverse grid order.
        For I As Integer = Me.DGV.Rows.Count - 1 To 0 Step -1
            If Me.DGV.Rows(I).Selected Then
                del_index += 1
                ReDim Preserve Del_Djj_jhm_s(del_index)
                Del_Djj_jhm_s(del_index) = DGV.Rows(I).Cells("券号码").Value.ToString
                ' Rows leave the grid before Djj_Del runs. Afterwards OC_Dgv_XH_rewrite renumbers
                ' the remaining rows.
                Me.DGV.Rows.RemoveAt(I)
                T_del = True
            End If
        Next
        If Not T_del Then
            MsgBox("您还没有选中代金券，请点击表格进行选择")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Odjj_Menu.Djj_Del(Del_Djj_jhm_s)
        Me.CLass_Dgv.OC_Dgv_XH_rewrite()
        Me.Cursor = Cursors.Default
        MsgBox("删除操作完成！", MsgBoxStyle.Information)


    End Sub
    ''' <summary>
    ''' Returns the form.grid key given to CLass_Dgv and frmDgvMenu; BtnPrn_Click builds the same
    ''' string inline.
    ''' </summary>
    Private Function Get_Tab_Dgv_Name() As String
        Return Me.Name & "." & Me.DGV.Name
    End Function
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim Ofrm As New frmDgvMenu(Me, Me.DGV, Get_Tab_Dgv_Name, Nothing, Nothing)
        If Ofrm Is Nothing OrElse Ofrm.IsDisposed Then Exit Sub
        ' The settings menu opens at the mouse position.
        Ofrm.Left = MousePosition.X
        Ofrm.Top = MousePosition.Y
        Ofrm.ShowDialog()
        Ofrm.Dispose()
    End Sub
    ''' <summary>
    ''' Returns 2 when the grid is empty. Otherwise it returns the chooser's DialogResult as an
    ''' Integer, for example 1 for OK or 6 for Yes. Cancel is also 2, so cancelling the chooser
    ''' stops the caller just like an empty grid.
    ''' </summary>
    Private Function Select_Hy_Proc() As Integer
        '选择部分代金券的处理函数：
        '1：按查询出的所有代金券来处理.
        '2：出错了!
        If Me.DGV.Rows Is Nothing Then
            MessageBox.Show("请先在表格中查询出代金券!")
            Return 2
        End If
        If Me.DGV.Rows.Count = 0 Then
            MessageBox.Show("请先在表格中查询出代金券!")
            Return 2
        End If
        Dim OFrm As New Frmselect_window()
        OFrm.btnall.Text = "所有代金券"
        OFrm.btnselect.Text = "选中的代金券"
        Return OFrm.ShowDialog
    End Function

    Private Sub frmhyxx_find_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Me.txthykh.Visible Then
            Me.txthykh.Focus()
        End If
    End Sub

    Private Sub btnchg_mult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnchg_mult.Click
        Dim Flag As Integer = Select_Hy_Proc()
        If Flag = 2 Then Exit Sub

        Dim Ofrm As frmDjj_Mult_chg
        Try
            Dim T_jhms() As String = Nothing, XH As Integer = -1
            ' The loop stops before the last grid row, the same row that Look_Jhm refuses. If no
            ' row matches, T_jhms stays Nothing when it is passed to the edit form.
            For I As Integer = 0 To DGV.Rows.Count - 2
                If Flag = 1 Or 6 And DGV.Rows(I).Selected Then
                    XH += 1
                    ReDim Preserve T_jhms(XH) : T_jhms(XH) = DGV.Rows(I).Cells("券号码").Value
                End If
            Next
            '显示修改窗体：
            Ofrm = New frmDjj_Mult_chg(T_jhms)
            If Ofrm Is Nothing OrElse Ofrm.IsDisposed Then Exit Sub
            Ofrm.ShowDialog()
            Ofrm.Dispose()

        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub btnchg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnchg.Click
        Look_Jhm()
    End Sub
    Private Sub Look_Jhm()
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中代金券！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The last row cannot be opened. After Find_hy, that row comes after the data rows, where
        ' the sum row is added.
        If Me.DGV.CurrentRow.Index = Me.DGV.Rows.Count - 1 Then
            MsgBox("请先在表格中选中代金券！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim OCls As New Class_djj
        OCls.OPEN_window_djj_LOOK(Me.DGV.CurrentRow.Cells("券号码").Value.ToString)
    End Sub
    Private Sub btnlook_crjjr_Click(sender As Object, e As EventArgs) Handles btnlook_crjjr.Click
        If Me.DGV.CurrentRow Is Nothing Then
            MsgBox("请先在表格中选中代金券！", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Me.DGV.CurrentRow.Index = Me.DGV.Rows.Count - 1 Then
            MsgBox("请先在表格中选中代金券！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Opens the other form without blocking this one. Show runs before the fields are set, so
        ' they are filled after that form's Load event. Find_sp then queries with the voucher
        ' number, payment type 代金券 and a date range from OC_Min_Date to now.
        Dim Ofrm As New frmqt_crj_find()
        If Ofrm Is Nothing OrElse Ofrm.IsDisposed Then Exit Sub
        Ofrm.Show()
        Ofrm.txthykh.Text = Me.DGV.CurrentRow.Cells("券号码").Value.ToString
        Ofrm.cmbjsfs.Text = "代金券"
        Ofrm.DTPrq1.Value = OC_Min_Date
        Ofrm.DTPrq2.Value = Now
        Ofrm.Find_sp()
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        Show_Help("代金券")
    End Sub
End Class
