' Edits colour groups in a grid where each row is one group name followed by up to 35 colours. The
' grid is loaded from Sysval_Ysz_Info, and saving rewrites the spysz table from it. A hidden combo
' box is moved over the current colour cell so colours can be picked or typed. Save re-reads the
' groups and rebuilds the grid. Option Compare Text makes every string = comparison here
' case-insensitive, so "red" and "RED" count as duplicates in the checks below.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmGroup_Ys
    ''' <summary>
    ''' Editor placed over colour cells; its text is written straight back into the current cell.
    ''' </summary>
    Private WithEvents CmbYs As New ComboBox
    Private CLass_Dgv As New Class_SQLRD_DT_DGV                                    '生成DATAGRIDVIEW的类
    Private SqlStr As New Text.StringBuilder                                            '生成动态查询语句
    Private Dt As New DataTable                                                         '生成DataTable
    ''' <summary>
    ''' Number of colour columns, named 颜色01 to 颜色35 by the "00" format.
    ''' </summary>
    Private MaxColNum As Integer = 35
    Private default_disp_ysz_mc As String = ""

    ''' <summary>
    ''' Colours of the chosen row, handed back to the caller when the form closes with OK.
    ''' </summary>
    Public ysarr() As String = Nothing
    Public Sub New(Optional ByVal _default_disp_ysz_mc As String = "")

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        default_disp_ysz_mc = _default_disp_ysz_mc
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        ' Without the permission the form closes before it is ever shown.
        If OC_Check_Ygqx("管理商品辅助信息", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

    End Sub


    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_yszxx_dgv()
    End Sub


    Private Sub Load_yszxx_dgv()
        Dim dtpr As OleDb.OleDbDataReader = Nothing
        Try
            Call SysVal_read("颜色组")

            CmbYs.DropDownStyle = ComboBoxStyle.DropDown
            ' Adding the combo to the grid's own controls lets cell rectangles from
            ' GetCellDisplayRectangle be used as its location unchanged.
            DGV.Controls.Add(CmbYs)
            Fill_Ys(CmbYs)
            ' The empty item lets a colour cell be cleared from the list.
            CmbYs.Items.Add("")
            CmbYs.Visible = False

            Dt = New DataTable
            Dt.Columns.Add("组名称", GetType(String))
            For I = 1 To Me.MaxColNum
                Dt.Columns.Add("颜色" & I.ToString("00"), GetType(String))
            Next
            Dt.Columns.Add("原名称", GetType(String))


            ' Each group becomes one row; 原名称 keeps the name as loaded so a later rename can be
            ' traced. A group with more than 35 colours would ask for a missing column and end in
            ' the Catch message.
            For I = 0 To Sysval_Ysz_Info.GetUpperBound(0)
                Dim dr As DataRow
                dr = Dt.NewRow
                dr("组名称") = Sysval_Ysz_Info(I).mc
                dr("原名称") = Sysval_Ysz_Info(I).mc
                For j = 0 To Sysval_Ysz_Info(I).ys.GetUpperBound(0)
                    dr("颜色" & (j + 1).ToString("00")) = Sysval_Ysz_Info(I).ys(j)
                Next
                Dt.Rows.Add(dr)
            Next
            CLass_Dgv.T_Add_NO = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Sumcol_hjcols = New String() {}
            CLass_Dgv.T_Sumcol_Text = ""
            Dim dd As DataRow
            ' Fifty blank rows give room for new groups; rows left with a blank name are ignored
            ' on save.
            For ii As Integer = 1 To 50
                dd = Dt.Rows.Add()
                dd("组名称") = ""
                dd("原名称") = ""
            Next
            CLass_Dgv.OC_Dt_To_Dgv()
            ' CurrentCellChanged only shows the combo while the grid is editable.
            DGV.ReadOnly = False

            DGV.Columns("组名称").Width = 100
            For II As Integer = 1 To Me.MaxColNum
                DGV.Columns("颜色" & II.ToString("00")).Width = 90
            Next
            DGV.Columns("原名称").Width = 100
            DGV.Columns("原名称").ReadOnly = True

        Catch ex As Exception
            MsgBox("读取颜色组信息出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(dtpr) = False Then
                dtpr.Close()
            End If

        End Try
    End Sub

    Private Sub Btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub BtnPrn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim frmprndgv As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "颜色组", "")
        If frmprndgv Is Nothing OrElse frmprndgv.IsDisposed Then
            Exit Sub
        End If
        frmprndgv.ShowDialog()
        frmprndgv.Dispose()
    End Sub

    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.CurrentCellChanged
        Try
            If DGV.ReadOnly = True Then
                Exit Sub
            End If
            ' Holds a column index, not a name.
            Dim cname As Integer = DGV.CurrentCell.ColumnIndex
            If cname = DGV.Columns("组名称").Index OrElse _
            cname = DGV.Columns("原名称").Index Then
                CmbYs.Visible = False
                Exit Sub
            End If
            ' The combo is sized and placed over this rectangle, which goes stale on scroll or
            ' column resize.
            Dim Rect As System.Drawing.Rectangle = DGV.GetCellDisplayRectangle(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, True)  '表示所选单元格矩形区域
            Dim previous As String = DGV.CurrentCell.Value.ToString()
            CmbYs.Text = DGV.CurrentCell.Value.ToString()
            CmbYs.Location = New System.Drawing.Point(Rect.Left, Rect.Top)
            CmbYs.Width = Rect.Width
            CmbYs.Height = Rect.Height
            CmbYs.Font = DGV.DefaultCellStyle.Font
            CmbYs.Visible = True                                ' 设置下拉可见性开头的方法传递值是选择的值。
            CmbYs.Focus()                                       '并获得焦点
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wired to TextChanged, so every keystroke or list pick is copied into the current cell at
    ''' once.
    ''' </summary>
    Private Sub CmbYs_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbYs.TextChanged
        If IsNothing(DGV.CurrentCell) Then
            Exit Sub
        End If
        DGV.CurrentCell.Value = CmbYs.Text
    End Sub

    Private Sub dgv_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGV.Scroll
        ' Hidden because the combo would no longer line up with its cell.
        CmbYs.Visible = False
    End Sub


    Private Sub dgv_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        CmbYs.Visible = False
    End Sub

    '单元格效验事件
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim Colname As String = DGV.Columns(e.ColumnIndex).Name.ToString()
        Select Case Colname
            Case "组名称"
                ' A group name is replaced by OC_Str_Rules's result for the typed text before the
                ' cell is committed.
                DGV.CurrentCell.Value = OC_Str_Rules(e.FormattedValue.ToString)
            Case Else

        End Select
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        Dgv_Cell_Str_Rules(DGV, e, "组名称")
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' Stops at the first repeated group name, so _Save never runs with duplicate names.
        If Check_DGv_RepeatVal() = False Then
            Exit Sub
        End If
        Call _Save(True)
    End Sub


    Private Function Check_DGv_RepeatVal() As Boolean
        Dim tcol As String = "组名称", tvar As String = ""
        For rowindex As Integer = 0 To DGV.Rows.Count - 1
            tvar = DGV.Rows(rowindex).Cells(tcol).Value.ToString()
            ' Blank names are skipped, so the many empty rows never count as duplicates.
            If tvar = "" Then Continue For
            If Is_Exist_Dgv_Have_Val(DGV, tcol, tvar, rowindex) Then
                MsgBox(tvar & " 的" & tcol & "重复了！")
                Return False
            End If
        Next
        Return True
    End Function
    'Prompt_FLAG为真时 显示保存成功提示
    Private Function _Save(ByVal Prompt_Falg As Boolean) As Boolean
        ' count starts at -1 so the first named row fills index 0; the three arrays are grown
        ' together and stay the same length.
        Dim count As Integer = -1, tmpary() As String = Nothing
        Dim ysaryname() As String = Nothing, yscolary() As String = Nothing
        Dim dtpr As OleDb.OleDbDataReader = Nothing

        Me.Cursor = Cursors.WaitCursor
        Try
            For I As Integer = 0 To DGV.Rows.Count - 1
                If Not DGV.Rows(I).Cells("组名称").Value.ToString() = "" Then
                    count += 1
                    ReDim Preserve tmpary(count), ysaryname(count), yscolary(count)
                    ysaryname(count) = DGV.Rows(I).Cells("组名称").Value.ToString()
                    yscolary(count) = DGV.Rows(I).Cells("原名称").Value.ToString()
                    Dim tmpstr As String = ""
                    ' Positions 1 to Count-2 are the colour columns, matching the DataTable order
                    ' of name, 35 colours, original name.
                    For J As Integer = 1 To DGV.Columns.Count - 2
                        If DGV.Rows(I).Cells(J).Value.ToString() = "" Then Continue For
                        ' Each colour is compared only with later cells of the same row, so a
                        ' repeat aborts the save before any database change.
                        For K As Integer = J + 1 To DGV.Columns.Count - 2
                            If DGV.Rows(I).Cells(J).Value.ToString() = DGV.Rows(I).Cells(K).Value.ToString() Then
                                MessageBox.Show("第: " & (I + 1).ToString() & " 行,颜色: " & DGV.Rows(I).Cells(J).Value.ToString() & " 有重复!")
                                Return False
                            End If
                        Next
                        ' Blank cells are skipped, so Red, blank, Blue gives "Red|Blue|", trimmed
                        ' to "Red|Blue".
                        tmpstr &= DGV.Rows(I).Cells(J).Value.ToString() & "|"
                    Next
                    tmpstr = tmpstr.Trim("|"c)

                    tmpary(count) = tmpstr
                End If
            Next
            ' The whole spysz table is rebuilt from the grid. This delete runs only after every
            ' row has passed the duplicate-colour check above, so a rejected save leaves the table
            ' unchanged. Groups with a blank name are dropped. The delete and the inserts share one
            ' transaction, so an insert that fails leaves the old groups in place.
            CNmain.BeginTransaction()
            ' If every name is blank, count stays -1, no insert runs and the table is left empty.
            CNmain.RunSql("delete * from spysz ")

            For j As Integer = 0 To count
                ' A group with no colours is not inserted, yet its rename below still runs.
                ' Doubling single quotes keeps names inside the SQL string literals.
                If Not tmpary(j) = "" Then CNmain.RunSql("insert into spysz (名称,颜色) values ('" & ysaryname(j).Replace("'", "''") & "','" & tmpary(j).Replace("'", "''") & "')")
                ' Products are moved to the new name only for loaded groups whose name changed; a
                ' case-only change is equal under Option Compare Text and updates nothing.
                If Not yscolary(j) = "" And Not ysaryname(j) = "" And Not yscolary(j) = ysaryname(j) Then
                    CNmain.RunSql("update 新商品信息 set 颜色组='" & ysaryname(j).Replace("'", "''") & "' where 颜色组='" & yscolary(j).Replace("'", "''") & "'")
                End If
            Next
            CNmain.Commit()

            If Prompt_Falg Then MsgBox("信息已保存！")
            Call SysVal_read("颜色组")
            ' Rebuilding makes 原名称 match the names just saved, so a second save does not rename
            ' again.
            Call Load_yszxx_dgv()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("保存失败！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(dtpr) = False Then dtpr.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Function
    Private Sub btnsetys_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsetys.Click
        Call Set_yscm("颜色")
        CmbYs.Items.Clear()
        Fill_Ys(CmbYs)
    End Sub

    Private Sub frmgroup_Ys_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim ii As Integer
        Try
            If default_disp_ysz_mc <> "" Then
                For ii = 0 To DGV.Rows.Count - 1
                    ' The loop does not stop at a match, so the last row with that name is the one
                    ' scrolled to; the empty Catch ignores scroll errors.
                    If DGV.Rows(ii).Cells("组名称").Value.ToString() = default_disp_ysz_mc Then DGV.FirstDisplayedScrollingRowIndex = ii
                Next
            End If
        Catch

        End Try
    End Sub


    Private Sub BtnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        ' Does nothing while the button is hidden.
        If BtnSelect.Visible = False Then
            Exit Sub
        End If
        Call Ret_ysarr()

    End Sub

    Private Sub Ret_ysarr()
        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的颜色行！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim r As Integer = -1, ys As String = ""
        For i As Integer = 0 To DGV.Columns.Count - 1
            ' Name and original-name columns are skipped, so only colour cells are gathered, in
            ' column order.
            If DGV.Columns(i).Name = "组名称" Or DGV.Columns(i).Name = "原名称" Then Continue For

            ys = DGV.CurrentRow.Cells(i).Value.ToString
            If ys = "" Then
            Else
                r += 1
                ' Resizing to r at each step leaves ysarr holding exactly the colours gathered in
                ' this call.
                ReDim Preserve ysarr(r)
                ysarr(r) = ys
            End If
        Next
        If r > -1 Then
            ' Setting DialogResult closes a modal form; the caller then reads ysarr.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' A row with no colours is treated like no row selected and the form stays open.
            MsgBox("请先选择表格中的颜色行！", MsgBoxStyle.Information)
        End If
    End Sub


    Private Sub btntop_Click(sender As Object, e As EventArgs) Handles btnmove.Click
        ' Opens the row-move menu at the mouse's screen position.
        ContextMenuStrip1.Show(Control.MousePosition.X, Control.MousePosition.Y)
    End Sub

    Private Sub 行置顶ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行置顶ToolStripMenuItem.Click
        Dim class_Ywdj_Table1 As New Class_Ywdj_Table
        Dim index As Integer = DGV.CurrentRow.Index
        ' Repeats the one-row move index times, so a row at index 3 gets three moves up to the
        ' top.
        For i As Integer = 0 To index - 1
            class_Ywdj_Table1.Dgv_Row_Move_Up(DGV)
        Next
    End Sub

    Private Sub 上移一行ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 上移一行ToolStripMenuItem.Click
        Dim class_Ywdj_Table1 As New Class_Ywdj_Table
        class_Ywdj_Table1.Dgv_Row_Move_Up(DGV)
    End Sub

    Private Sub 下移一行ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 下移一行ToolStripMenuItem.Click
        Dim class_Ywdj_Table1 As New Class_Ywdj_Table
        class_Ywdj_Table1.Dgv_Row_Move_Down(DGV)
    End Sub
    Private Sub 行末尾ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 行末尾ToolStripMenuItem.Click
        Dim class_Ywdj_Table1 As New Class_Ywdj_Table
        Dim index As Integer = DGV.CurrentRow.Index
        ' Runs Count minus index times, so with 60 rows and index 10 it calls the move-down 50
        ' times.
        For i As Integer = DGV.Rows.Count - 1 To index Step -1
            class_Ywdj_Table1.Dgv_Row_Move_Down(DGV)
        Next
    End Sub
End Class
