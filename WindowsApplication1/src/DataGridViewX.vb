Imports System.Windows.Forms

''' <summary>
''' 录入用的表格：双缓冲减少闪烁；编辑单元格时按回车移到下一个可编辑的单元格（同 Tab），
''' 到行尾则移到下一行的第一个可编辑单元格。
''' </summary>
Public Class DataGridViewX
    Inherits System.Windows.Forms.DataGridView

    Public Sub New()
        MyBase.New()
        ' DoubleBuffered is a protected property, so it can only be set from inside the subclass.
        Me.DoubleBuffered = True
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        ' Both overrides catch Enter with no Shift, Ctrl or Alt, whether it arrives as a dialog
        ' key or as a grid key. When Move_Next_Cell returns False, the grid's default Enter
        ' handling runs.
        If (keyData And Keys.KeyCode) = Keys.Enter AndAlso (keyData And (Keys.Shift Or Keys.Control Or Keys.Alt)) = Keys.None Then
            If Move_Next_Cell() Then Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Enter AndAlso Not e.Shift AndAlso Not e.Control AndAlso Not e.Alt Then
            If Move_Next_Cell() Then Return True
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    Private Function Move_Next_Cell() As Boolean
        If Me.CurrentCell Is Nothing Then Return False
        Dim r As Integer = Me.CurrentCell.RowIndex
        Dim c As Integer = Me.CurrentCell.ColumnIndex
        If Me.IsCurrentCellInEditMode Then
            ' If the edit cannot be committed, True is returned, so the Enter key is consumed and
            ' the cell stays in edit mode.
            If Not Me.EndEdit() Then Return True
        End If
        Dim Cols As New List(Of DataGridViewColumn)
        For Each col As DataGridViewColumn In Me.Columns
            If col.Visible Then Cols.Add(col)
        Next
        Cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
        ' pos is the current column's place among the visible columns in display order. The search
        ' starts just after it.
        Dim pos As Integer = Cols.IndexOf(Me.Columns(c))
        Dim rr As Integer = r
        Dim p As Integer = pos
        ' The search is capped at Cols.Count * 2 + 1 steps. With 4 visible columns and pos 3, it
        ' covers the whole next row, the row after that and one cell beyond. If every cell it
        ' reaches is read-only, it returns False.
        For k As Integer = 0 To Cols.Count * 2
            p += 1
            If p >= Cols.Count Then
                p = 0
                rr += 1
                ' Running past the last row ends the search and falls back to the default Enter
                ' handling.
                If rr >= Me.Rows.Count Then Return False
            End If
            Dim cell As DataGridViewCell = Me.Rows(rr).Cells(Cols(p).Index)
            If Not cell.ReadOnly AndAlso cell.Visible Then
                Try
                    ' Setting CurrentCell can throw, for example when the grid refuses the move.
                    ' That counts as not moved.
                    Me.CurrentCell = cell
                Catch ex As Exception
                    Return False
                End Try
                Return True
            End If
        Next
        Return False
    End Function
End Class
