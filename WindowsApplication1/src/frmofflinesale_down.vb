Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>
''' 断网销售下载资料的进度窗口：每张表一行，显示总记录数和已下载的记录数。
''' 由 OffLineSale.Mdl_断网销售 的下载过程逐表、逐条调用。
''' </summary>
Public Class frmofflinesale_down
    ''' <summary>
    ''' Backing table for the grid, with one row per table: sequence number, table name, total
    ''' records and records downloaded so far.
    ''' </summary>
    Private Dt As New DataTable
    ''' <summary>
    ''' Live per-row counters, kept one slot per Dt row by Add_Row; the grid's downloaded cell is
    ''' only copied from here at refresh points.
    ''' </summary>
    Private Rec_Count() As Integer = New Integer() {}

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
        Dt.Columns.Add("序号", GetType(Integer))
        Dt.Columns.Add("表名", GetType(String))
        Dt.Columns.Add("总记录数", GetType(Integer))
        Dt.Columns.Add("已下载", GetType(Integer))
        DGV.DataSource = Dt
    End Sub

    ''' <summary>增加一张要下载的表，TotalRec 为已知的总记录数（不知道时为 0）。</summary>
    Public Sub Add_Row(ByVal TableName As String, ByVal TotalRec As Integer)
        ' The sequence number is 1-based, so the third table added shows 3.
        Dt.Rows.Add(Dt.Rows.Count + 1, TableName, TotalRec, 0)
        ' Grows the counter array to match the new row count and keeps the counts already held.
        ReDim Preserve Rec_Count(Dt.Rows.Count - 1)
        lbinfo.Text = "共有 " & Dt.Rows.Count & " 张表需要下载"
    End Sub

    ''' <summary>把当前行移到第 RowNum 张表（从 0 起）。</summary>
    Public Sub Rec_Display_CurRow(ByVal RowNum As Integer)
        If RowNum < 0 Or RowNum >= DGV.Rows.Count Then Exit Sub
        DGV.CurrentCell = DGV.Rows(RowNum).Cells(0)
        lbinfo.Text = "正在下载:" & Dt.Rows(RowNum)("表名").ToString
        ' Restarting a row resets its count, so a repeated download counts up from zero again.
        Rec_Count(RowNum) = 0
        Dt.Rows(RowNum)("已下载") = 0
    End Sub

    Public Sub Rec_Set_TotalRec(ByVal RowNum As Integer, ByVal TotalRec As Object)
        If RowNum < 0 Or RowNum >= Dt.Rows.Count Then Exit Sub
        ' Val of the concatenated string turns Nothing or non-numeric input into 0.
        Dt.Rows(RowNum)("总记录数") = CInt(Val("" & TotalRec))
        ' Maximum stays at least 1, so the bar is still valid when the total is 0.
        PB.Maximum = Math.Max(1, CInt(Val("" & TotalRec)))
        PB.Value = 0
    End Sub

    ''' <summary>第 RowNum 张表又下载了一条记录。界面每 20 条刷新一次，最后一条也刷新。</summary>
    Public Sub Rec_Add_1(ByVal RowNum As Integer)
        If RowNum < 0 Or RowNum >= Dt.Rows.Count Then Exit Sub
        Rec_Count(RowNum) += 1
        Dim Total As Integer = CInt(Dt.Rows(RowNum)("总记录数"))
        ' For example, with a total of 45 the display updates at 20, 40 and 45. With a total of 0,
        ' every record updates it.
        If Rec_Count(RowNum) Mod 20 = 0 Or Rec_Count(RowNum) >= Total Then
            Dt.Rows(RowNum)("已下载") = Rec_Count(RowNum)
            ' Clamped because the count can pass the bar's Maximum.
            PB.Value = Math.Min(PB.Maximum, Rec_Count(RowNum))
            Me.Refresh()
        End If
    End Sub
End Class
