Option Compare Text
Imports System.Data.OleDb
''' <summary>
''' 业务单据表格的公用操作：插入空行、删除行、删除空行、行上移下移、可编辑列的底色、新空行
''' 表格绑定 DataTable 时操作 DataTable 的行，未绑定时直接操作表格的行
''' </summary>
Public Class Class_Ywdj_Table
    ''' <summary>可编辑列的底色</summary>
    Public Allow_Edit_BackColor As Color = Color.LightYellow

    ''' <summary>
    ''' Resolves the DataTable behind the grid: a DataTable source directly, a DataView through its
    ''' Table, or a BindingSource only when its own DataSource is a DataTable. Any other source
    ''' gives Nothing, and the callers then work on the grid rows themselves.
    ''' </summary>
    Private Function Get_Dt(ByVal Dgv As DataGridView) As DataTable
        If Dgv Is Nothing Then Return Nothing
        If TypeOf Dgv.DataSource Is DataTable Then Return CType(Dgv.DataSource, DataTable)
        If TypeOf Dgv.DataSource Is DataView Then Return CType(Dgv.DataSource, DataView).Table
        If TypeOf Dgv.DataSource Is BindingSource Then
            Dim bs As BindingSource = CType(Dgv.DataSource, BindingSource)
            If TypeOf bs.DataSource Is DataTable Then Return CType(bs.DataSource, DataTable)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' 有"序号"列时，按显示顺序重新编号
    ''' </summary>
    Public Sub Dgv_XH_Rewrite(ByVal Dgv As DataGridView)
        ' Numbers are taken from the row position (index + 1), so after any insert, delete or swap
        ' the 序号 column follows the displayed order. The add-row is skipped.
        If Dgv Is Nothing OrElse Not Dgv.Columns.Contains("序号") Then Exit Sub
        For i As Integer = 0 To Dgv.Rows.Count - 1
            If Dgv.Rows(i).IsNewRow Then Continue For
            ' A cell that rejects the value is left unchanged and the loop carries on with the
            ' remaining rows.
            Try
                Dgv.Rows(i).Cells("序号").Value = i + 1
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' 一行的指定列是否为空
    ''' </summary>
    Private Function Row_Is_Empty(ByVal Row As DataGridViewRow, ByVal ColName As String) As Boolean
        ' The grid's add-row counts as empty, so the empty-row scans never pick it as a product
        ' row.
        If Row.IsNewRow Then Return True
        Dim v As Object = Row.Cells(ColName).Value
        ' Null, DBNull and text that is only blanks are all treated as empty. For example, "  " is
        ' empty but "0" is not.
        Return v Is Nothing OrElse IsDBNull(v) OrElse v.ToString.Trim = ""
    End Function

    ''' <summary>
    ''' 新的空行（DataTable 的新行，未加入表中）
    ''' </summary>
    Public Function Dt_New_Dr(ByRef Dt As DataTable) As DataRow
        Return Dt.NewRow()
    End Function

    ''' <summary>
    ''' 在 RowIndex 处插入 Num 个空行
    ''' </summary>
    Public Sub Dgv_Insert_Empty_Row(ByRef Dgv As DataGridView, ByVal RowIndex As Integer, ByVal Num As Integer)
        Try
            If Dgv Is Nothing OrElse Num < 1 Then Exit Sub
            ' The index is clamped into the range 0 to the row count, so an out-of-range request
            ' inserts at the top or at the end.
            If RowIndex < 0 Then RowIndex = 0
            Dim Dt As DataTable = Get_Dt(Dgv)
            If Not Dt Is Nothing Then
                If RowIndex > Dt.Rows.Count Then RowIndex = Dt.Rows.Count
                ' Every new row goes in at the same index, so the Num rows end up together,
                ' starting at RowIndex, above the row that was there before.
                For i As Integer = 1 To Num
                    Dt.Rows.InsertAt(Dt_New_Dr(Dt), RowIndex)
                Next
            Else
                ' When the add-row is shown, inserts are kept above it. For example, with 5 data
                ' rows plus the add-row, Count is 6, Last is 5, and a request for index 9 inserts
                ' at 5.
                Dim Last As Integer = Dgv.Rows.Count - IIf(Dgv.AllowUserToAddRows, 1, 0)
                If RowIndex > Last Then RowIndex = Last
                Dgv.Rows.Insert(RowIndex, Num)
            End If
            Dgv_XH_Rewrite(Dgv)
            ' Moves the current cell to the first visible column of the first inserted row, so
            ' typing can start there.
            If RowIndex < Dgv.Rows.Count AndAlso Dgv.Columns.Count > 0 Then
                For c As Integer = 0 To Dgv.Columns.Count - 1
                    If Dgv.Columns(c).Visible Then Dgv.CurrentCell = Dgv.Rows(RowIndex).Cells(c) : Exit For
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("插入空行失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' 删除选中的行（没有选中整行时删除当前行）
    ''' </summary>
    Public Sub Dgv_Del_Select_Row(ByRef Dgv As DataGridView)
        Try
            If Dgv Is Nothing Then Exit Sub
            Dim Idx As New List(Of Integer)
            ' The rows to delete are chosen in order of preference: whole-row selection first,
            ' then the distinct rows of the selected cells, then the current row. The add-row is
            ' excluded in each case.
            For Each r As DataGridViewRow In Dgv.SelectedRows
                If Not r.IsNewRow Then Idx.Add(r.Index)
            Next
            If Idx.Count = 0 Then
                For Each c As DataGridViewCell In Dgv.SelectedCells
                    If Not Dgv.Rows(c.RowIndex).IsNewRow AndAlso Not Idx.Contains(c.RowIndex) Then Idx.Add(c.RowIndex)
                Next
            End If
            If Idx.Count = 0 AndAlso Not Dgv.CurrentRow Is Nothing AndAlso Not Dgv.CurrentRow.IsNewRow Then Idx.Add(Dgv.CurrentRow.Index)
            If Idx.Count = 0 Then
                MessageBox.Show("请先选择表格中要删除的行！", "提示")
                Exit Sub
            End If
            Del_Rows(Dgv, Idx)
        Catch ex As Exception
            MessageBox.Show("删除行失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    Private Sub Del_Rows(ByVal Dgv As DataGridView, ByVal Idx As List(Of Integer))
        ' Deleting from the highest index down keeps the lower indexes valid while rows are
        ' removed. For example, [2, 5, 3] becomes [5, 3, 2].
        Idx.Sort()
        Idx.Reverse()
        Dim Dt As DataTable = Get_Dt(Dgv)
        For Each i As Integer In Idx
            If Not Dt Is Nothing Then
                ' For a bound row, the underlying DataRow is removed through its DataRowView. The
                ' table index is used only when the grid row has no DataRowView.
                Dim drv As DataRowView = TryCast(Dgv.Rows(i).DataBoundItem, DataRowView)
                If Not drv Is Nothing Then Dt.Rows.Remove(drv.Row) Else Dt.Rows.RemoveAt(i)
            Else
                Dgv.Rows.RemoveAt(i)
            End If
        Next
        Dgv_XH_Rewrite(Dgv)
    End Sub

    ''' <summary>
    ''' 删除商品之间的空行（最后一个商品之后的空行保留）
    ''' </summary>
    Public Sub Dgv_Del_Cp_Bettwen_Empty_Row(ByRef Dgv As DataGridView, ByVal ColName As String)
        Try
            If Dgv Is Nothing OrElse Not Dgv.Columns.Contains(ColName) Then Exit Sub
            ' Finds the last row whose column has a value. Empty rows below it are kept. If every
            ' row is empty, LastRow stays -1 and nothing is deleted.
            Dim LastRow As Integer = -1
            For i As Integer = Dgv.Rows.Count - 1 To 0 Step -1
                If Not Row_Is_Empty(Dgv.Rows(i), ColName) Then LastRow = i : Exit For
            Next
            Dim Idx As New List(Of Integer)
            ' Example: with rows A, empty, B, empty, empty, LastRow is 2, so only row 1 is
            ' removed.
            For i As Integer = 0 To LastRow - 1
                If Row_Is_Empty(Dgv.Rows(i), ColName) Then Idx.Add(i)
            Next
            If Idx.Count > 0 Then Del_Rows(Dgv, Idx)
        Catch ex As Exception
            MessageBox.Show("删除空行失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' 删除所有空行（指定列为空的行）
    ''' </summary>
    ''' <param name="Prompt_Flag">删除前是否确认</param>
    Public Sub Dgv_Del_ALL_Empty_Row(ByRef Dgv As DataGridView, ByVal ColName As String, ByVal Prompt_Flag As Boolean)
        Try
            If Dgv Is Nothing OrElse Not Dgv.Columns.Contains(ColName) Then Exit Sub
            Dim Idx As New List(Of Integer)
            For i As Integer = 0 To Dgv.Rows.Count - 1
                ' Unlike the in-between cleanup, this scan covers all data rows, including the
                ' trailing empty ones.
                If Dgv.Rows(i).IsNewRow Then Continue For
                If Row_Is_Empty(Dgv.Rows(i), ColName) Then Idx.Add(i)
            Next
            If Idx.Count = 0 Then Exit Sub
            If Prompt_Flag Then
                If MessageBox.Show("您确认要删除表格中所有的空行（共" & Idx.Count & "行）吗？", "删除空行", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            End If
            Del_Rows(Dgv, Idx)
        Catch ex As Exception
            MessageBox.Show("删除空行失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    Private Function Cur_Index(ByVal Dgv As DataGridView) As Integer
        ' A selected row takes precedence over the current row. -1 means neither is available, and
        ' the callers show a prompt in that case.
        If Dgv.SelectedRows.Count > 0 Then Return Dgv.SelectedRows(0).Index
        If Not Dgv.CurrentRow Is Nothing Then Return Dgv.CurrentRow.Index
        Return -1
    End Function

    Private Sub Swap_Rows(ByVal Dgv As DataGridView, ByVal a As Integer, ByVal b As Integer)
        Dim Dt As DataTable = Get_Dt(Dgv)
        If Not Dt Is Nothing Then
            ' For a bound grid, the field values of the two DataRows are exchanged and the rows
            ' themselves stay in place. This relies on both grid rows being backed by DataRowView.
            Dim ra As DataRow = CType(Dgv.Rows(a).DataBoundItem, DataRowView).Row
            Dim rb As DataRow = CType(Dgv.Rows(b).DataBoundItem, DataRowView).Row
            Dim tmp() As Object = ra.ItemArray
            ra.ItemArray = rb.ItemArray
            rb.ItemArray = tmp
        Else
            ' For an unbound grid, every cell value and the row style are exchanged, so row
            ' colouring moves with the data.
            For c As Integer = 0 To Dgv.Columns.Count - 1
                Dim tmp As Object = Dgv.Rows(a).Cells(c).Value
                Dgv.Rows(a).Cells(c).Value = Dgv.Rows(b).Cells(c).Value
                Dgv.Rows(b).Cells(c).Value = tmp
            Next
            Dim st As DataGridViewCellStyle = Dgv.Rows(a).DefaultCellStyle
            Dgv.Rows(a).DefaultCellStyle = Dgv.Rows(b).DefaultCellStyle
            Dgv.Rows(b).DefaultCellStyle = st
        End If
        ' Renumbering afterwards overwrites the swapped 序号 values, so numbering stays by position
        ' rather than travelling with the row.
        Dgv_XH_Rewrite(Dgv)
        ' Keeps the user's current column. If it is hidden, the first visible column is used
        ' instead.
        Dim col As Integer = IIf(Dgv.CurrentCell Is Nothing, 0, Dgv.CurrentCell.ColumnIndex)
        If col < 0 OrElse Not Dgv.Columns(col).Visible Then
            For c As Integer = 0 To Dgv.Columns.Count - 1
                If Dgv.Columns(c).Visible Then col = c : Exit For
            Next
        End If
        ' Selecting row b makes Cur_Index return b on the next call, so pressing move again keeps
        ' moving the same data.
        Dgv.ClearSelection()
        Dgv.CurrentCell = Dgv.Rows(b).Cells(col)
        Dgv.Rows(b).Selected = True
    End Sub

    ''' <summary>
    ''' 当前行上移一行
    ''' </summary>
    Public Sub Dgv_Row_Move_Up(ByRef Dgv As DataGridView)
        Try
            If Dgv Is Nothing Then Exit Sub
            Dim i As Integer = Cur_Index(Dgv)
            If i < 0 Then
                MessageBox.Show("请先选择表格中要上移的行!", "提示")
                Exit Sub
            End If
            ' The first row and the add-row cannot move up.
            If i = 0 OrElse Dgv.Rows(i).IsNewRow Then Exit Sub
            Swap_Rows(Dgv, i, i - 1)
        Catch ex As Exception
            MessageBox.Show("表格的行上移失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' 当前行下移一行
    ''' </summary>
    Public Sub Dgv_Row_Move_Down(ByRef Dgv As DataGridView)
        Try
            If Dgv Is Nothing Then Exit Sub
            Dim i As Integer = Cur_Index(Dgv)
            If i < 0 Then
                MessageBox.Show("请先选择表格中要下移的行!", "提示")
                Exit Sub
            End If
            If Dgv.Rows(i).IsNewRow Then Exit Sub
            ' The last data row stays put, so data is never swapped into the add-row.
            If i + 1 > Dgv.Rows.Count - 1 OrElse Dgv.Rows(i + 1).IsNewRow Then Exit Sub
            Swap_Rows(Dgv, i, i + 1)
        Catch ex As Exception
            MessageBox.Show("表格的行下移失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' 可以编辑的列用底色标出，只读的列恢复表格的默认底色
    ''' </summary>
    Public Sub Dgv_Set_Allow_Edit_Col_BackColor(ByRef Dgv As DataGridView)
        If Dgv Is Nothing Then Exit Sub
        For Each Col As DataGridViewColumn In Dgv.Columns
            ' A column gets the editing colour only when neither the grid nor the column is
            ' read-only. Color.Empty lets the grid's own default back colour show through.
            If Dgv.ReadOnly = False And Col.ReadOnly = False Then
                Col.DefaultCellStyle.BackColor = Allow_Edit_BackColor
            Else
                Col.DefaultCellStyle.BackColor = Color.Empty
            End If
        Next
    End Sub
End Class
