Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 重复打印小票:按日期、单号查找零售单，选中一张或多张后确定，RePRN_DJBH 为要打印的单据编号
''' </summary>
Public Class frmqt_RePrn
    ''' <summary>
    ''' 选中要重新打印的单据编号
    ''' </summary>
    Public RePRN_DJBH() As String = New String() {}
    ''' <summary>
    ''' Empty when the caller passes Nothing, so Select_Default falls back to the first row.
    ''' </summary>
    Private Default_Djbh As String = ""

    Public Sub New(ByVal Djbh As String)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Default_Djbh = IIf(IsNothing(Djbh), "", Djbh)
    End Sub

    Private Sub frmqt_RePrn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DTPrq1.Value = Today
        ' The end bound is one second before the next midnight, so the range runs from 00:00:00 to
        ' 23:59:59 today.
        DTPrq2.Value = Today.AddDays(1).AddSeconds(-1)
        txtdjbh.Text = ""
        Find_Dj()
    End Sub

    Private Sub Find_Dj()
        Dim Rd As OleDb.OleDbDataReader = Nothing
        Dim Dt As New DataTable
        Try
            Dim Sql As String = "select 单据编号,日期,退货,会员卡号,合计数量,合计金额,客户给付,找零金额,打印,工号,门店名称,机器编号 from 零售总表 where 日期 between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            ' A partial number matches anywhere in 单据编号; single quotes are doubled so the typed
            ' text stays a literal.
            If txtdjbh.Text.Trim <> "" Then Sql &= " and 单据编号 like '%" & Replace(txtdjbh.Text.Trim, "'", "''") & "%'"
            '只能打印本门店的单据
            If Loc_Int_QTLS_RePrn_OnlyCurStoreName = 1 Then Sql &= " and 门店名称='" & Replace(OC_Curr_StoreName, "'", "''") & "'"
            Sql &= " order by 日期 desc"
            CNmain.RunSql(Sql, Rd)
            Dt.Load(Rd)
            DGV.DataSource = Dt
            DGV.ReadOnly = True
            Select_Default()
        Catch ex As Exception
            MessageBox.Show("查找零售单失败！" & vbCrLf & ex.Message, "提示")
        Finally
            ' Closed even when the query or load fails; Load has already read the reader to the
            ' end.
            If Not IsNothing(Rd) Then Rd.Close()
        End Try
    End Sub

    '默认选中传入的单据，没有时选中最近的一张
    Private Sub Select_Default()
        ' With no rows or no 单据编号 column there is nothing to select, and the indexing below would
        ' fail.
        If DGV.Columns.Contains("单据编号") = False OrElse DGV.Rows.Count = 0 Then Exit Sub
        ' Row 0 holds the newest bill because of the descending date order, so it is the fallback.
        Dim Idx As Integer = 0
        For Each R As DataGridViewRow In DGV.Rows
            If Default_Djbh <> "" AndAlso R.Cells("单据编号").Value.ToString = Default_Djbh Then Idx = R.Index : Exit For
        Next
        ' ClearSelection after moving the current cell leaves exactly one whole row selected.
        DGV.CurrentCell = DGV.Rows(Idx).Cells("单据编号")
        DGV.ClearSelection()
        DGV.Rows(Idx).Selected = True
    End Sub

    Private Sub frmqt_RePrn_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Select_Default()
        DGV.Focus()
    End Sub

    Private Sub btnfind_Click(sender As Object, e As EventArgs) Handles btnfind.Click
        Find_Dj()
    End Sub

    Private Sub txtdjbh_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdjbh.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True : Find_Dj()
    End Sub

    ''' <summary>
    ''' Double-clicking the grid confirms the same way as the OK button.
    ''' </summary>
    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click, DGV.DoubleClick
        Dim L As New List(Of String)
        For Each R As DataGridViewRow In DGV.Rows
            If R.Selected Then L.Add(R.Cells("单据编号").Value.ToString)
        Next
        ' With no whole row selected, the row holding the current cell is used.
        If L.Count = 0 AndAlso Not IsNothing(DGV.CurrentRow) Then L.Add(DGV.CurrentRow.Cells("单据编号").Value.ToString)
        If L.Count = 0 Then MessageBox.Show("请先选择要打印的单据！", "提示") : Exit Sub
        ' Rows are newest first, so reversing gives oldest first; bills at 10:05 and 09:30 print
        ' the 09:30 one first.
        L.Reverse() '按日期先后打印
        ' Callers read this after OK; it stays empty on cancel.
        RePRN_DJBH = L.ToArray
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-重复打印小票:" & String.Join(",", RePRN_DJBH))
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmqt_RePrn_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                btnok_Click(Me, Nothing)
            Case Keys.Escape
                btncancel_Click(Me, Nothing)
        End Select
    End Sub
End Class
