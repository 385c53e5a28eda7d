Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyHD.Mdl_零售活动

''' <summary>
''' 零售活动列表（零售活动定义、前台零售【查看活动】）：按参加顺序列出所有活动，
''' 新增、查看更改（满就减金额、满就再打折、购指定商品赠送商品用 frmqt_hd_input，其余用 frmqt_hd_input_kbxs）、
''' 删除，并调整参加顺序（顺序在前的活动先参加）。
''' </summary>
Public Class frmqt_hd
    ''' <summary>
    ''' Grid source; Find_HD replaces it with a new table each time.
    ''' </summary>
    Private Dt As New DataTable

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The add menu is rebuilt from the seven activity types; each item's text is passed to
        ' Open_HD as the type, so it must match an LSHD constant exactly.
        Me.ContextMenuStrip_add.Items.Clear()
        For Each t As String In New String() {LSHD.MJJE, LSHD.MJZK, LSHD.GSPZSP, LSHD.KBXS, LSHD.GDZHXS, LSHD.RXSPZH, LSHD.DPZK}
            Dim mi As New ToolStripMenuItem(t)
            AddHandler mi.Click, AddressOf Add_Menu_Click
            Me.ContextMenuStrip_add.Items.Add(mi)
        Next
        ' First listing, with no row to reselect.
        Find_HD("")
    End Sub

    ''' <summary>列出活动，并把当前行放到活动名称 Cur_mc 上。</summary>
    Public Sub Find_HD(ByVal Cur_mc As String)
        Dim rd As OleDb.OleDbDataReader = Nothing
        Dt = New DataTable
        ' Columns are defined here rather than taken from the reader, because 状态 is computed and
        ' 活动要求 is shown as text.
        Dt.Columns.Add("参加顺序", GetType(Decimal))
        Dt.Columns.Add("活动类型", GetType(String))
        Dt.Columns.Add("活动名称", GetType(String))
        Dt.Columns.Add("状态", GetType(String))
        Dt.Columns.Add("起始时间", GetType(Date))
        Dt.Columns.Add("终止时间", GetType(Date))
        Dt.Columns.Add("活动范围", GetType(String))
        Dt.Columns.Add("活动要求", GetType(String))
        Dt.Columns.Add("活动详情", GetType(String))
        Try
            ' Ordered by participation order, then id, so activities with equal order keep a fixed
            ' sequence.
            CNmain.RunSql("select 参加顺序,活动类型,活动名称,起始时间,终止时间,活动范围,活动要求,活动详情 from 零售活动 order by 参加顺序,id", rd)
            Do While rd.Read
                ' A missing start or end becomes the minimum or maximum date, so an activity with
                ' neither bound always shows as 进行中.
                Dim t1 As Date = IIf(IsDBNull(rd("起始时间")), OC_Min_Date, rd("起始时间"))
                Dim t2 As Date = IIf(IsDBNull(rd("终止时间")), OC_Max_Date, rd("终止时间"))
                ' Status from the current time: before the start 未开始, after the end 已结束, otherwise
                ' 进行中; both ends count as in progress.
                Dim zt As String = IIf(Now < t1, "未开始", IIf(Now > t2, "已结束", "进行中"))
                ' 活动范围 is stored with colon delimiters: outer colons are trimmed and "::" becomes
                ' a comma, so ":A::B:" shows as "A,B"; 活动要求 is stored as a number and turned into
                ' text by Get_HdYq_Text.
                Dt.Rows.Add(OC_DbFiledVal_Ret_DecimalVal(rd("参加顺序")), OC_DbFiledVal_Ret_StrVal(rd("活动类型")), OC_DbFiledVal_Ret_StrVal(rd("活动名称")), zt, t1, t2,
                            OC_DbFiledVal_Ret_StrVal(rd("活动范围")).Trim(":"c).Replace("::", ","), Get_HdYq_Text(CInt(OC_DbFiledVal_Ret_DecimalVal(rd("活动要求")))),
                            OC_DbFiledVal_Ret_StrVal(rd("活动详情")))
            Loop
        Catch ex As Exception
            MessageBox.Show("读取零售活动失败！" & vbCrLf & ex.Message)
        Finally
            ' If reading fails part way, the rows already added are still bound below.
            If Not IsNothing(rd) Then rd.Close()
        End Try
        DGV.DataSource = Dt
        DGV.Columns("起始时间").DefaultCellStyle.Format = OC_format_DateTime
        DGV.Columns("终止时间").DefaultCellStyle.Format = OC_format_DateTime
        ' Participation order is shown without decimals.
        DGV.Columns("参加顺序").DefaultCellStyle.Format = "0"
        If Cur_mc <> "" Then
            ' Reselects the first row whose name equals Cur_mc (case-insensitive under Option
            ' Compare Text); with no match the current cell stays where binding left it.
            For Each r As DataGridViewRow In DGV.Rows
                If r.Cells("活动名称").Value.ToString = Cur_mc Then DGV.CurrentCell = r.Cells("活动名称") : Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' Both helpers return an empty string when no row is current, which callers treat as nothing
    ''' selected.
    ''' </summary>
    Private Function Cur_Type() As String
        If DGV.CurrentRow Is Nothing Then Return ""
        Return DGV.CurrentRow.Cells("活动类型").Value.ToString
    End Function
    Private Function Cur_Mc() As String
        If DGV.CurrentRow Is Nothing Then Return ""
        Return DGV.CurrentRow.Cells("活动名称").Value.ToString
    End Function

    ''' <summary>打开活动编辑窗口；hdmc 为空时新增。</summary>
    Private Sub Open_HD(ByVal hdtype As String, ByVal hdmc As String)
        ' The type picks the editor: three types use frmqt_hd_input, the other four use
        ' frmqt_hd_input_kbxs, which also takes the type in its constructor.
        Select Case hdtype
            Case LSHD.MJJE, LSHD.MJZK, LSHD.GSPZSP
                Dim f As New frmqt_hd_input
                If f Is Nothing OrElse f.IsDisposed Then Exit Sub
                ' For an existing activity a failed load disposes the editor without showing it;
                ' for a new one (empty name) the load result is ignored.
                If f.Load_HD(hdtype, hdmc) = False And hdmc <> "" Then f.Dispose() : Exit Sub
                f.ShowDialog()
                f.Dispose()
            Case LSHD.KBXS, LSHD.GDZHXS, LSHD.RXSPZH, LSHD.DPZK
                Dim f As New frmqt_hd_input_kbxs(hdtype)
                If f Is Nothing OrElse f.IsDisposed Then Exit Sub
                If f.Load_HD(hdtype, hdmc) = False And hdmc <> "" Then f.Dispose() : Exit Sub
                f.ShowDialog()
                f.Dispose()
            Case Else
                MessageBox.Show("未知的活动类型：" & hdtype, "提示")
                Exit Sub
        End Select
        ' The list is reloaded after any editor closes; for a new activity hdmc is empty, so no
        ' row is reselected.
        Find_HD(hdmc)
    End Sub

    Private Sub Add_Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Open_HD(CType(sender, ToolStripMenuItem).Text, "")
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' The type menu drops down just below the button's left edge.
        Me.ContextMenuStrip_add.Show(BtnAdd, New Point(0, BtnAdd.Height))
    End Sub

    Private Sub BtnLook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook.Click, DGV.DoubleClick
        If Cur_Mc() = "" Then MessageBox.Show("请先选择表格中的活动！", "提示") : Exit Sub
        Open_HD(Cur_Type, Cur_Mc)
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim mc As String = Cur_Mc()
        If mc = "" Then MessageBox.Show("请先选择表格中的活动！", "提示") : Exit Sub
        If MessageBox.Show("您确认要删除活动【" & mc & "】吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        ' HD_Sort_re_creat runs only after a successful delete and before reloading the list.
        If Del_hdmc(mc) Then
            HD_Sort_re_creat()
            Find_HD("")
        End If
    End Sub

    ''' <summary>
    ''' One handler for four buttons; the sender picks the move. The list is reloaded with the same
    ''' activity selected whether or not the move succeeded, so ok is not consulted.
    ''' </summary>
    Private Sub BtnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfirst.Click, btnup.Click, btndown.Click, btnend.Click
        Dim mc As String = Cur_Mc(), t As String = Cur_Type()
        If mc = "" Then MessageBox.Show("请先选择表格中的活动！", "提示") : Exit Sub
        Dim ok As Boolean
        If sender Is btnfirst Then ok = HD_Sort_first(t, mc)
        If sender Is btnup Then ok = HD_Sort_up_1(t, mc)
        If sender Is btndown Then ok = HD_Sort_down_1(t, mc)
        If sender Is btnend Then ok = HD_Sort_end(t, mc)
        Find_HD(mc)
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        ' Keeps the current activity selected across the refresh.
        Find_HD(Cur_Mc)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub frmqt_hd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
