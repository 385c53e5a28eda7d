''' <summary>
''' 表格单元格的右键菜单（proc_dgv_mouse_right）：复制单元格、本行、整个表格，隐藏本列、显示所有列，表格设置。
''' 菜单关闭后自行释放。
''' </summary>
Public Class ContextMenuStrip_dgv
    Inherits System.Windows.Forms.ContextMenuStrip

    ''' <summary>
    ''' The clicked grid, its cell position, its column title and the cell text are captured once
    ''' here. The handlers run only after the menu is open, and Copy_Row and Hide_Col check the
    ''' indexes against the grid again before using them.
    ''' </summary>
    Private Dgv As DataGridView
    Private ColIndex As Integer
    Private RowIndex As Integer
    Private Col_Mc As String
    Private Cell_Val As String
    Private Ywlx As String

    Public Sub New(ByVal _Dgv As DataGridView, ByVal _ColIndex As Integer, ByVal _RowIndex As Integer, ByVal _Col_Mc As String, ByVal _Cell_Val As String, ByVal _Ywlx As String)
        MyBase.New()
        Dgv = _Dgv : ColIndex = _ColIndex : RowIndex = _RowIndex
        ' A Nothing cell value becomes "", so the length check below and Copy_Cell need no null
        ' test. Copying an empty value clears the clipboard in Set_Clip.
        Col_Mc = _Col_Mc : Cell_Val = If(_Cell_Val, "") : Ywlx = _Ywlx
        Dim t As String = Cell_Val
        ' Only the menu label is shortened. A 25-character value shows its first 20 characters
        ' plus "…", but Copy_Cell still copies all 25.
        If t.Length > 20 Then t = t.Substring(0, 20) & "…"
        Me.Items.Add("复制“" & t & "”", Nothing, AddressOf Copy_Cell)
        Me.Items.Add("复制本行", Nothing, AddressOf Copy_Row)
        Me.Items.Add("复制整个表格", Nothing, AddressOf Copy_All)
        Me.Items.Add(New ToolStripSeparator)
        Me.Items.Add("隐藏列“" & Col_Mc & "”", Nothing, AddressOf Hide_Col)
        Me.Items.Add("显示所有列", Nothing, AddressOf Show_All_Col)
        Me.Items.Add(New ToolStripSeparator)
        Me.Items.Add("表格设置...", Nothing, AddressOf Dgv_Set)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As ToolStripDropDownClosedEventArgs)
        MyBase.OnClosed(e)
        ' Dispose is queued with BeginInvoke rather than called here, so it runs after the close
        ' handling has returned.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
    End Sub

    ''' <summary>
    ''' Columns are returned in on-screen order (DisplayIndex), not collection order. Copy_Row and
    ''' Copy_All share this list, so header cells and row cells line up.
    ''' </summary>
    Private Function Visible_Cols() As List(Of DataGridViewColumn)
        Dim L As New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In Dgv.Columns
            If c.Visible Then L.Add(c)
        Next
        L.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
        Return L
    End Function

    ''' <summary>
    ''' Values are tab-separated and a Nothing value adds an empty field, so every line has
    ''' Cols.Count - 1 tabs. For example, three columns with an empty middle cell give "a", tab,
    ''' tab, "c".
    ''' </summary>
    Private Function Row_Text(r As DataGridViewRow, Cols As List(Of DataGridViewColumn)) As String
        Dim s As New System.Text.StringBuilder
        For i As Integer = 0 To Cols.Count - 1
            If i > 0 Then s.Append(vbTab)
            Dim v As Object = r.Cells(Cols(i).Index).FormattedValue
            s.Append(If(v Is Nothing, "", v.ToString))
        Next
        Return s.ToString
    End Function

    Private Sub Set_Clip(s As String)
        Try
            ' Clipboard.SetText rejects an empty string, so an empty text clears the clipboard
            ' instead. Clipboard errors are shown in a message and are not thrown.
            If s = "" Then Clipboard.Clear() Else Clipboard.SetText(s)
        Catch ex As Exception
            MessageBox.Show("复制到剪贴板出错！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    Private Sub Copy_Cell(sender As Object, e As EventArgs)
        Set_Clip(Cell_Val)
    End Sub

    Private Sub Copy_Row(sender As Object, e As EventArgs)
        ' The saved row index may be -1 or no longer exist in the grid, and then nothing is
        ' copied.
        If RowIndex < 0 OrElse RowIndex >= Dgv.Rows.Count Then Exit Sub
        Set_Clip(Row_Text(Dgv.Rows(RowIndex), Visible_Cols))
    End Sub

    Private Sub Copy_All(sender As Object, e As EventArgs)
        Dim Cols = Visible_Cols()
        Dim s As New System.Text.StringBuilder
        For i As Integer = 0 To Cols.Count - 1
            If i > 0 Then s.Append(vbTab)
            s.Append(Cols(i).HeaderText)
        Next
        For Each r As DataGridViewRow In Dgv.Rows
            ' The grid's placeholder row for new entries is left out of the copy.
            If r.IsNewRow Then Continue For
            ' Each row goes on its own CRLF line after the header line, so the text pastes into a
            ' spreadsheet as a grid.
            s.Append(vbCrLf).Append(Row_Text(r, Cols))
        Next
        Set_Clip(s.ToString)
    End Sub

    Private Sub Hide_Col(sender As Object, e As EventArgs)
        If ColIndex < 0 OrElse ColIndex >= Dgv.Columns.Count Then Exit Sub
        ' Hiding the last visible column is refused.
        If Visible_Cols.Count <= 1 Then MessageBox.Show("表格至少要显示一列！", "提示") : Exit Sub
        Try
            ' If the current cell sits in the column being hidden, it is cleared first so the grid
            ' does not have to move it itself. Any error from hiding is shown rather than thrown.
            If Dgv.CurrentCell IsNot Nothing AndAlso Dgv.CurrentCell.ColumnIndex = ColIndex Then Dgv.CurrentCell = Nothing
            Dgv.Columns(ColIndex).Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "提示")
        End Try
    End Sub

    Private Sub Show_All_Col(sender As Object, e As EventArgs)
        For Each c As DataGridViewColumn In Dgv.Columns
            c.Visible = True
        Next
    End Sub

    Private Sub Dgv_Set(sender As Object, e As EventArgs)
        ' The settings dialog opens modally at the mouse position and is disposed after it closes.
        Dim F As New frmDgvMenu(Dgv.FindForm, Dgv, "", Nothing, Nothing)
        F.Left = Control.MousePosition.X
        F.Top = Control.MousePosition.Y
        F.ShowDialog()
        F.Dispose()
    End Sub
End Class
