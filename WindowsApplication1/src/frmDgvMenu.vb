Option Compare Text
Imports System.Data.OleDb

''' <summary>
''' 表格设置：勾选显示的列、调整列的顺序、列宽、对齐方式与格式。
''' 列顺序、显示与列宽按表格名称保存在 fzsys 的 表格列设置 表（Class_SQLRD_DT_DGV 显示表格时读回）；
''' 改过对齐或格式的列按列名保存在 表格格式 表（Read_DGV_Alig_Format_Width 读入，所有表格通用）。
''' 传入 DGVCOL_name / DGVCOL_DispFlag 数组的窗体，显示标记同步写回该数组。
''' </summary>
Public Class frmDgvMenu
    Private Dgv As DataGridView
    Private Tab_Name As String = ""
    ''' <summary>
    ''' Parallel to DGVCOL_DispFlag: entry i of each array describes the same column.
    ''' Set_Col_Visible updates the flag wherever the name matches.
    ''' </summary>
    Private DGVCOL_name() As String
    Private DGVCOL_DispFlag() As Boolean
    ''' <summary>
    ''' Columns in display order. Index i matches item i of clbcol, and Move_Col moves both lists
    ''' the same way to keep that pairing.
    ''' </summary>
    Private Cols As New List(Of DataGridViewColumn)
    ''' <summary>
    ''' True while controls are filled from code, so their change handlers do not write back into
    ''' the grid.
    ''' </summary>
    Private Loading As Boolean = False
    ' 改过对齐或格式的列（保存时写入 表格格式）
    Private Chg_Format_Cols As New Dictionary(Of String, String())

    Public Sub New(ByVal Owner_ As Object, ByVal _Dgv As DataGridView, Optional ByVal _Tab_Name As String = "", Optional ByVal _DGVCOL_name() As String = Nothing, Optional ByVal _DGVCOL_DispFlag() As Boolean = Nothing)
        Me.InitializeComponent()
        Call SetIcon(Me)
        Dgv = _Dgv
        ' The layout name comes from Class_SQLRD_DT_DGV. If that is empty and the owner is a
        ' control on a form, the form's Name, a dot and the grid's Name is used instead.
        Tab_Name = Class_SQLRD_DT_DGV.Dgv_Layout_Name(_Dgv, If(_Tab_Name, ""))
        If Tab_Name = "" AndAlso TypeOf Owner_ Is Control AndAlso _Dgv IsNot Nothing Then
            ' FindForm returns Nothing for a control not on a form; the name then stays "".
            Dim f As Form = CType(Owner_, Control).FindForm
            If f IsNot Nothing Then Tab_Name = f.Name & "." & _Dgv.Name
        End If
        DGVCOL_name = _DGVCOL_name
        DGVCOL_DispFlag = _DGVCOL_DispFlag
    End Sub

    Private Sub frmDgvMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' 窗体整个留在屏幕内
        Dim sc As Rectangle = Screen.FromPoint(New Point(Me.Left, Me.Top)).WorkingArea
        ' Shifts the form left or up until it fits the working area, but never past the left or
        ' top edge. A 400-wide form at left 1700 on a screen whose right edge is 1920 moves to
        ' 1520.
        If Me.Left + Me.Width > sc.Right Then Me.Left = Math.Max(sc.Left, sc.Right - Me.Width)
        If Me.Top + Me.Height > sc.Bottom Then Me.Top = Math.Max(sc.Top, sc.Bottom - Me.Height)
        Fill_List()
    End Sub

    Private Sub Fill_List()
        ' Loading suppresses the list's events while it is rebuilt with each column's current
        ' visibility.
        Loading = True
        Cols.Clear()
        clbcol.Items.Clear()
        If Dgv IsNot Nothing Then
            For Each c As DataGridViewColumn In Dgv.Columns
                Cols.Add(c)
            Next
            ' Sorting by DisplayIndex makes the list follow the on-screen order rather than
            ' creation order.
            Cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            For Each c In Cols
                clbcol.Items.Add(c.HeaderText, c.Visible)
            Next
        End If
        ' Selects the first column. Show_Col_Prop then fills the editors after Loading is cleared.
        If clbcol.Items.Count > 0 Then clbcol.SelectedIndex = 0
        Loading = False
        Show_Col_Prop()
    End Sub

    Private Function Cur_Col() As DataGridViewColumn
        ' Returns Nothing when no item is selected or the index has no matching column.
        If clbcol.SelectedIndex < 0 OrElse clbcol.SelectedIndex >= Cols.Count Then Return Nothing
        Return Cols(clbcol.SelectedIndex)
    End Function

    Private Sub Show_Col_Prop()
        Dim c = Cur_Col()
        Loading = True
        Dim en As Boolean = c IsNot Nothing
        ' All editors are disabled when no column is selected.
        nudwidth.Enabled = en : cmbalig.Enabled = en : cmbformat.Enabled = en : btnup.Enabled = en : btndown.Enabled = en
        If en Then
            ' The width is clamped to the spin box range, because setting Value outside
            ' Minimum..Maximum throws.
            nudwidth.Value = Math.Max(nudwidth.Minimum, Math.Min(nudwidth.Maximum, c.Width))
            cmbalig.Text = Class_SQLRD_DT_DGV.Alig_Text(c.DefaultCellStyle.Alignment)
            Dim k As Integer = -1
            ' A format edited but not yet saved is shown exactly as typed. Otherwise the column's
            ' format is turned back into its keyword.
            If Chg_Format_Cols.ContainsKey(c.Name) Then
                cmbformat.Text = Chg_Format_Cols(c.Name)(1)
            Else
                cmbformat.Text = Format_Keyword(c.DefaultCellStyle.Format)
            End If
        End If
        Loading = False
    End Sub

    ''' <summary>格式关键字（表格格式.格式 里保存的）换成实际的格式串，同 Read_DGV_Alig_Format_Width。</summary>
    Public Shared Function Format_Of(ByVal Key As String) As String
        ' Keywords match case-insensitively. Any other text, such as "0.00", is returned unchanged
        ' and used as a literal format string.
        Select Case Key.ToUpper
            Case "OC_format_ZK_Xsd_Per".ToUpper : Return OC_format_ZK_Xsd_Per
            Case "OC_format_ZK_Xsd".ToUpper : Return OC_format_ZK_Xsd
            Case "OC_format_Num".ToUpper : Return OC_format_Num
            Case "OC_format_Lsh".ToUpper : Return OC_format_Lsh
            Case "OC_format_DateTime".ToUpper : Return OC_format_DateTime
            Case "OC_format_Date".ToUpper : Return OC_format_Date
            Case "LOA_Str_dj_xsd".ToUpper : Return LOA_Str_dj_xsd
        End Select
        Return Key
    End Function

    Private Shared Function Format_Keyword(ByVal Fmt As String) As String
        ' An empty format maps to an empty keyword.
        If Fmt = "" Then Return ""
        ' 小数位数格式与数量格式可能相同，先认单价格式
        If Fmt = LOA_Str_dj_xsd Then Return "LOA_Str_dj_xsd"
        If Fmt = OC_format_Num Then Return "OC_format_Num"
        If Fmt = OC_format_ZK_Xsd_Per Then Return "OC_format_ZK_Xsd_Per"
        If Fmt = OC_format_ZK_Xsd Then Return "OC_format_ZK_Xsd"
        If Fmt = OC_format_DateTime Then Return "OC_format_DateTime"
        If Fmt = OC_format_Date Then Return "OC_format_Date"
        If Fmt = OC_format_Lsh Then Return "OC_format_Lsh"
        ' Returns the first keyword whose format string is equal, in the order above. Otherwise it
        ' returns the format string itself.
        Return Fmt
    End Function

    Private Sub clbcol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles clbcol.SelectedIndexChanged
        If Loading Then Exit Sub
        Show_Col_Prop()
    End Sub

    Private Sub clbcol_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbcol.ItemCheck
        ' Ignores checks made from code and indexes with no column.
        If Loading OrElse e.Index < 0 OrElse e.Index >= Cols.Count Then Exit Sub
        ' NewValue is the state after this click, so Checked means the column will be shown.
        Dim vis As Boolean = (e.NewValue = CheckState.Checked)
        ' 至少留一列显示
        If Not vis Then
            ' Visible columns are counted before the change. If the column being hidden is the
            ' only visible one, NewValue is forced back and the box stays ticked.
            Dim n As Integer = 0
            For Each c In Cols
                If c.Visible Then n += 1
            Next
            If n <= 1 AndAlso Cols(e.Index).Visible Then
                e.NewValue = CheckState.Checked
                MessageBox.Show("表格至少要显示一列！", "提示")
                Exit Sub
            End If
        End If
        Set_Col_Visible(Cols(e.Index), vis)
    End Sub

    Private Sub Set_Col_Visible(c As DataGridViewColumn, vis As Boolean)
        Try
            ' Sets the grid column's visibility first. The shared name/flag arrays are synced
            ' below.
            c.Visible = vis
        Catch ex As Exception
            ' 当前单元格所在列不能隐藏时，先移开当前单元格
            Dgv.CurrentCell = Nothing
            c.Visible = vis
        End Try
        If DGVCOL_name IsNot Nothing AndAlso DGVCOL_DispFlag IsNot Nothing Then
            ' The loop runs to the shorter array's bound, so arrays of different lengths are still
            ' indexed safely.
            For i As Integer = 0 To Math.Min(DGVCOL_name.GetUpperBound(0), DGVCOL_DispFlag.GetUpperBound(0))
                If DGVCOL_name(i) = c.Name Then DGVCOL_DispFlag(i) = vis
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stp is -1 for up and +1 for down. Moving the first item up (j = -1) or the last item down (j
    ''' = Count) does nothing.
    ''' </summary>
    Private Sub Move_Col(ByVal Stp As Integer)
        Dim i As Integer = clbcol.SelectedIndex
        Dim j As Integer = i + Stp
        If i < 0 OrElse j < 0 OrElse j >= Cols.Count Then Exit Sub
        Dim c = Cols(i)
        Cols.RemoveAt(i)
        Cols.Insert(j, c)
        ' The reordered Cols list is handed to Class_SQLRD_DT_DGV.Set_Display_Order before the
        ' checked list is moved to match.
        Class_SQLRD_DT_DGV.Set_Display_Order(Cols)
        Loading = True
        ' Check state and text are read before RemoveAt, which discards them. Loading stops the
        ' re-insert from toggling the column.
        Dim chk As Boolean = clbcol.GetItemChecked(i)
        Dim txt As Object = clbcol.Items(i)
        clbcol.Items.RemoveAt(i)
        clbcol.Items.Insert(j, txt)
        clbcol.SetItemChecked(j, chk)
        clbcol.SelectedIndex = j
        Loading = False
        Show_Col_Prop()
    End Sub

    Private Sub btnup_Click(sender As Object, e As EventArgs) Handles btnup.Click
        Move_Col(-1)
    End Sub

    Private Sub btndown_Click(sender As Object, e As EventArgs) Handles btndown.Click
        Move_Col(1)
    End Sub

    Private Sub btnall_Click(sender As Object, e As EventArgs) Handles btnall.Click
        ' Loading keeps ItemCheck from calling Set_Col_Visible a second time for each column.
        Loading = True
        For k As Integer = 0 To Cols.Count - 1
            Set_Col_Visible(Cols(k), True)
            clbcol.SetItemChecked(k, True)
        Next
        Loading = False
    End Sub

    Private Sub nudwidth_ValueChanged(sender As Object, e As EventArgs) Handles nudwidth.ValueChanged
        If Loading Then Exit Sub
        Dim c = Cur_Col()
        ' The width applies to the grid at once and is stored when the layout is saved.
        If c IsNot Nothing Then c.Width = CInt(nudwidth.Value)
    End Sub

    Private Sub cmbalig_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbalig.SelectedIndexChanged
        If Loading Then Exit Sub
        Dim c = Cur_Col()
        If c Is Nothing Then Exit Sub
        Dim a = Class_SQLRD_DT_DGV.Alig_Of(cmbalig.Text)
        c.DefaultCellStyle.Alignment = a
        ' Header and cells get the same alignment.
        c.HeaderCell.Style.Alignment = a
        Mark_Format(c)
    End Sub

    Private Sub cmbformat_TextChanged(sender As Object, e As EventArgs) Handles cmbformat.TextChanged
        If Loading Then Exit Sub
        Dim c = Cur_Col()
        If c Is Nothing Then Exit Sub
        ' A keyword becomes its format string; other text is used as typed.
        c.DefaultCellStyle.Format = Format_Of(cmbformat.Text.Trim)
        Mark_Format(c)
    End Sub

    Private Sub Mark_Format(c As DataGridViewColumn)
        ' Records the alignment text and the format text as typed, keyed by column name, for
        ' btnsave_Click.
        Chg_Format_Cols(c.Name) = New String() {cmbalig.Text, cmbformat.Text.Trim}
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        If Dgv Is Nothing Then Exit Sub
        ' If saving the layout fails, the format rows are not written either.
        If Not Class_SQLRD_DT_DGV.Save_Layout(Tab_Name, Dgv) Then Exit Sub
        If Chg_Format_Cols.Count > 0 Then
            Try
                For Each kv In Chg_Format_Cols
                    ' Uses the grid's current width, or 100 if the column no longer exists.
                    Dim w As Integer = If(Dgv.Columns.Contains(kv.Key), Dgv.Columns(kv.Key).Width, 100)
                    ' Deleting before inserting leaves one 表格格式 row per column name.
                    CNsys.RunSql("delete from 表格格式 where 名称='" & Replace(kv.Key, "'", "''") & "'")
                    CNsys.RunSql("insert into 表格格式 (名称,对齐,格式,列宽) values ('" & Replace(kv.Key, "'", "''") & "','" & Replace(kv.Value(0), "'", "''") & "','" & Replace(kv.Value(1), "'", "''") & "'," & w & ")")
                Next
            Catch ex As Exception
                ' On error the pending edits are kept and the form stays open, so Save can be
                ' pressed again.
                MessageBox.Show("保存列格式出错！" & vbCrLf & ex.Message, "提示")
                Exit Sub
            End Try
            Chg_Format_Cols.Clear()
            ' Reloads the shared alignment, format and width settings after writing them.
            Read_DGV_Alig_Format_Width()
        End If
        MessageBox.Show("表格设置已保存！", "提示")
        ' Setting DialogResult closes a modal form and reports OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btndefault_Click(sender As Object, e As EventArgs) Handles btndefault.Click
        If MessageBox.Show("恢复这个表格默认的列顺序、显示和列宽吗？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' The stored layout is deleted first. If that fails, the grid is left unchanged.
        If Not Class_SQLRD_DT_DGV.Del_Layout(Tab_Name) Then Exit Sub
        If Dgv IsNot Nothing Then
            For Each c As DataGridViewColumn In Dgv.Columns
                ' DisplayIndex is reset to Index (creation order) and every column is shown again.
                c.DisplayIndex = c.Index
                Set_Col_Visible(c, True)
            Next
            Dim Cls As New Class_SQLRD_DT_DGV
            Cls.T_Dgv = Dgv
            ' The default cell formats and widths are reapplied through Class_SQLRD_DT_DGV on this
            ' grid.
            Cls.OC_Set_DGV_CellFormat()
            Cls.OC_Set_DGV_Colwidth()
        End If
        ' Only unsaved format edits are dropped; rows already in 表格格式 are not touched here.
        Chg_Format_Cols.Clear()
        Fill_List()
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
