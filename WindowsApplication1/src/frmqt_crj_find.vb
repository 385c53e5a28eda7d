Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' 查询出入金记录(零售收款、退款、入金、出金、会员充值、结清欠款等每一笔按结算方式的金额)
''' </summary>
Public Class frmqt_crj_find
    ''' <summary>
    ''' Grid helper that turns a data reader into the grid's table with row numbers and a sum row;
    ''' Find_sp reconfigures it on every search and the column-header handler reuses it for sorting.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As String
    Private Dt As New DataTable

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' The default range is the current month, from the first to the last date-time the two
        ' helpers return.
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        Fill_JSFS(Me.cmbjsfs, "", True)
        Fill_StoreName(cmbStoreName, True, True, True)
        Fill_Yggh(cmbgh)
        ' A leading "所有类型" entry means no type filter; the Contains check keeps one entry when two
        ' YwDj_Type constants have the same text.
        cmbdjlx.Items.Clear()
        cmbdjlx.Items.Add("所有类型")
        For Each S As String In {YwDj_Type.Lsd, YwDj_Type.Lsthd, YwDj_Type.Rj, YwDj_Type.Cj, YwDj_Type.Hycz}
            If Not cmbdjlx.Items.Contains(S) Then cmbdjlx.Items.Add(S)
        Next
        cmbdjlx.Text = "所有类型"
    End Sub

    Private Sub BtnFind_Click(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub

    ''' <summary>
    ''' Builds the query from every filled filter, fills the grid and appends a sum row totalling
    ''' 金额, labelled in the 单据类型 column; empty filters and the "all" entries add no condition.
    ''' </summary>
    Public Sub Find_sp()
        Dim Hjcols() As String = {"金额"}
        Dim SumCol_Text As String = "单据类型"
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            SqlStr = "select 日期,单据类型,单据类型_单据编号 as 单据编号,结算方式,金额,会员卡号,工号,业务员,门店名称,机器编号,备注 from 出入金记录"
            ' Both ends of the range are included (between); both values use the global date-time
            ' format.
            SqlStr &= " where [日期] between ###" & DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) & "###"
            ' Every text filter doubles single quotes before going inside a quoted literal, so
            ' O'Neil becomes O''Neil.
            If cmbjsfs.Text <> "" And cmbjsfs.Text <> "所有结算方式" Then SqlStr &= " and [结算方式] = '" & Replace(cmbjsfs.Text, "'", "''") & "'"
            If cmbdjlx.Text <> "" And cmbdjlx.Text <> "所有类型" Then SqlStr &= " and [单据类型] = '" & Replace(cmbdjlx.Text, "'", "''") & "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then SqlStr &= " and 门店名称 ='" & Replace(cmbStoreName.Text, "'", "''") & "'"
            If cmbgh.Text <> "" Then SqlStr &= " and 工号 ='" & Replace(cmbgh.Text, "'", "''") & "'"
            ' Card number, document number and remark match anywhere in the field (like '%x%');
            ' method, type, store and employee number must match exactly.
            If txthykh.Text.Trim <> "" Then SqlStr &= " and 会员卡号 like '%" & Replace(txthykh.Text.Trim, "'", "''") & "%'"
            If Txtdjbh.Text.Trim <> "" Then SqlStr &= " and 单据类型_单据编号 like '%" & Replace(Txtdjbh.Text.Trim, "'", "''") & "%'"
            If txtbz.Text.Trim <> "" Then SqlStr &= " and 备注 like '%" & Replace(txtbz.Text.Trim, "'", "''") & "%'"
            SqlStr &= " order by 日期"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(SqlStr, Dr)
            ' A new table per search so rows from the previous search never carry over.
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Dr
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol_Text
            CLass_Dgv.T_Sumcol_hjcols = Hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            ' The order matters: fill the table from the reader, then add the sum row, then bind
            ' to the grid.
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
        Catch ex As Exception
            MsgBox("查找出入金记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed even when filling throws; if it was never assigned it is still
            ' Nothing and is skipped.
            If IsNothing(Dr) = False Then Dr.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        ' The print heading takes the pickers' displayed text as the start and end of the range.
        Dim Frm As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "出入金记录", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If Frm Is Nothing OrElse Frm.IsDisposed = True Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    '查看对应的零售单
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles btnlook.Click, DGV.DoubleClick
        ' Also runs on grid double-click; only retail sale and retail return rows open a document,
        ' other types do nothing.
        If IsNothing(DGV.CurrentRow) Then MsgBox("请先在表格中选择一行！") : Exit Sub
        ' The column checks skip a grid that has not been filled yet.
        If DGV.Columns.Contains("单据编号") = False OrElse DGV.Columns.Contains("单据类型") = False Then Exit Sub
        Dim Djbh As String = DGV.CurrentRow.Cells("单据编号").Value.ToString
        Dim Djlx As String = DGV.CurrentRow.Cells("单据类型").Value.ToString
        If Djbh = "" Then Exit Sub
        Select Case Djlx
            Case YwDj_Type.Lsd, YwDj_Type.Lsthd
                Dj_operation.Look_DJ_LSD(Djbh)
        End Select
    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub focusmove_KeyDown(sender As Object, e As KeyEventArgs) Handles txthykh.KeyDown, Txtdjbh.KeyDown, txtbz.KeyDown
        ' Enter in any of the three text filters runs the search and marks the key handled.
        If e.KeyCode = Keys.Enter Then e.Handled = True : Find_sp()
    End Sub
End Class
