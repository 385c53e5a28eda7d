' Edits size groups in a grid: each row holds a group name, up to 35 size cells and a read-only
' copy of the name as loaded. Loading builds a DataTable from Sysval_Cmz_Info, adds 50 blank rows
' and binds it through CLass_Dgv. One floating combo box sits over the current size cell and
' writes its text straight into that cell. Saving checks names across rows, then sizes within each
' row, then rewrites spcmz and renames product groups in one transaction, then reloads. BtnSelect
' instead returns the current row's sizes in cmarr with DialogResult OK.
Option Compare Text
Imports System.Data.OleDb
Imports System.Text
Imports System.Data.SqlClient
Imports System.Math
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmgroup_Cm
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim SqlStr As New StringBuilder
    Dim Dt As New DataTable
    ''' <summary>
    ''' Number of size columns, 尺码01 to 尺码35; a stored group with more sizes than this makes the
    ''' column lookup at load throw, and the load's Catch reports it.
    ''' </summary>
    Dim MaxColNum As Integer = 35
    ''' <summary>
    ''' A single editor shared by every size cell, hosted inside DGV; it is hidden on scroll, on
    ''' column resize and when a name column becomes current.
    ''' </summary>
    Private WithEvents CmbCm As New ComboBox
    ''' <summary>
    ''' Group name to scroll into view when the form is shown; empty means no scrolling.
    ''' </summary>
    Dim default_disp_cmz_mc As String = ""

    Public Sub New(Optional ByVal _default_disp_cmz_mc As String = "")

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        default_disp_cmz_mc = _default_disp_cmz_mc
        SetIcon(Me)
        ' When the permission check fails, construction stops right after Close.
        If OC_Check_Ygqx("管理商品辅助信息", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_cmzxx_dgv()
    End Sub

    Private Sub Load_cmzxx_dgv()
        Dim Dr As OleDbDataReader = Nothing
        Try
            ' Refreshes Sysval_Cmz_Info so the rows below match stored data; _Save relies on this
            ' when it reloads.
            SysVal_read("尺码组")
            CmbCm.DropDownStyle = ComboBoxStyle.DropDown
            DGV.Controls.Add(CmbCm)
            Fill_Cm(CmbCm)
            ' The blank item lets a user clear a size cell by picking it.
            CmbCm.Items.Add("")
            CmbCm.Visible = False

            Dt = New DataTable
            Dt.Columns.Add("组名称", GetType(String))
            For i As Integer = 1 To MaxColNum
                Dt.Columns.Add("尺码" & i.ToString("00"), GetType(String))
            Next i
            ' 原名称 keeps the name as loaded so _Save can spot renames.
            Dt.Columns.Add("原名称", GetType(String))
            For i As Integer = 0 To Sysval_Cmz_Info.GetUpperBound(0)
                Dim NewRow As DataRow = Dt.NewRow
                NewRow("组名称") = Sysval_Cmz_Info(i).mc
                NewRow("原名称") = Sysval_Cmz_Info(i).mc
                ' Size j goes into column j+1, so the first size (j=0) lands in 尺码01.
                For j As Integer = 0 To Sysval_Cmz_Info(i).cm.GetUpperBound(0)
                    NewRow("尺码" & (j + 1).ToString("00")) = Sysval_Cmz_Info(i).cm(j)
                Next j
                Dt.Rows.Add(NewRow)
            Next i

            CLass_Dgv.T_Add_NO = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Sumcol_hjcols = {}
            CLass_Dgv.T_Sumcol_Text = ""

            ' Blank rows for new groups; their names are set to "" so the later "<> """ tests skip
            ' them, while their size cells stay DBNull, whose ToString is also "".
            For i As Integer = 1 To 50
                Dim myrow As DataRow = Dt.Rows.Add
                myrow("组名称") = ""
                myrow("原名称") = ""
            Next i

            CLass_Dgv.OC_Dt_To_Dgv()
            DGV.ReadOnly = False

            DGV.Columns("组名称").Width = 100
            For i As Integer = 1 To MaxColNum
                DGV.Columns("尺码" & i.ToString("00")).Width = 90
            Next i
            DGV.Columns("原名称").Width = 100
            ' Read-only so the user cannot change the value that rename tracking compares against.
            DGV.Columns("原名称").ReadOnly = True
        Catch ex As Exception
            MsgBox("读取尺码组信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(Dr) = False Then Dr.Close()
        End Try
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim Mybbtj As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "尺码组", "")
        If Mybbtj Is Nothing OrElse Mybbtj.IsDisposed Then Exit Sub
        Mybbtj.ShowDialog()
        Mybbtj.Dispose()
    End Sub


    ''' <summary>
    ''' Moves CmbCm over the current size cell; the empty Catch covers cases such as no current
    ''' cell.
    ''' </summary>
    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.CurrentCellChanged
        Try
            If DGV.ReadOnly = True Then
                Exit Sub
            End If
            Dim curcol As Integer = DGV.CurrentCell.ColumnIndex
            If curcol = DGV.Columns("组名称").Index OrElse _
              curcol = DGV.Columns("原名称").Index Then
                CmbCm.Visible = False
            Else
                Dim r As Rectangle = DGV.GetCellDisplayRectangle( _
                 DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, True)
                ' DBNull.ToString gives "" for empty size cells.
                Dim ss As String = DGV.CurrentCell.Value.ToString
                CmbCm.Text = DGV.CurrentCell.Value.ToString
                CmbCm.Location = New Point(r.Left, r.Top)
                CmbCm.Width = r.Width
                CmbCm.Height = r.Height
                CmbCm.Font = DGV.DefaultCellStyle.Font
                CmbCm.Visible = True
                CmbCm.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Bound to TextChanged, so every keystroke or selection is written into the current cell;
    ''' setting CmbCm.Text when the cell becomes current also fires this and writes the same value
    ''' back.
    ''' </summary>
    Private Sub CmbCm_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbCm.TextChanged
        If IsNothing(DGV.CurrentCell) Then
            Exit Sub
        End If
        DGV.CurrentCell.Value = CmbCm.Text
    End Sub

    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As  _
                            System.Windows.Forms.ScrollEventArgs) _
                            Handles DGV.Scroll
        CmbCm.Visible = False
    End Sub

    Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, _
              ByVal e As DataGridViewColumnEventArgs) _
              Handles DGV.ColumnWidthChanged
        CmbCm.Visible = False
    End Sub


    Private Sub DGV_CellValidating(ByVal sender As Object, _
            ByVal e As DataGridViewCellValidatingEventArgs) _
            Handles DGV.CellValidating
        Dim ss As String = DGV.Columns(e.ColumnIndex).Name.ToString
        Select Case ss
            Case "组名称"
                ' Group names are cleaned by OC_Str_Rules while validating, and again by
                ' Dgv_Cell_Str_Rules when the edit ends.
                DGV.CurrentCell.Value = OC_Str_Rules(e.FormattedValue.ToString)
            Case Else

        End Select
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        Dgv_Cell_Str_Rules(DGV, e, "组名称")
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Duplicate names are checked here, before _Save; duplicate sizes are checked inside
        ' _Save.
        If Check_DGv_RepeatVal() = False Then Exit Sub
        _Save(True)
    End Sub

    ''' <summary>
    ''' Blank names are skipped so the empty rows never count as duplicates; the first repeated name
    ''' stops the check with a message. Option Compare Text makes "abc" and "ABC" compare equal with
    ''' = in this file.
    ''' </summary>
    Private Function Check_DGv_RepeatVal() As Boolean
        Dim pk_colname As String = "组名称"
        Dim pk_val As String = ""
        For i As Integer = 0 To DGV.Rows.Count - 1
            pk_val = DGV.Rows(i).Cells(pk_colname).Value.ToString
            If pk_val = "" Then Continue For
            If Is_Exist_Dgv_Have_Val(DGV, pk_colname, pk_val, i) = True Then
                MsgBox(pk_val & " 的组名称重复了！")
                Return False
            End If
        Next i
        Return True
    End Function

    Private Function _Save(ByVal Prompt_Falg As Boolean) As Boolean
        _Save = False
        Dim kx As Integer = -1
        Dim zxx() As String = Nothing
        Dim yzxx() As String = Nothing
        Dim newzz() As String = Nothing
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Dim sqlstr As String
        Me.Cursor = Cursors.WaitCursor
        Try
            For i As Integer = 0 To DGV.Rows.Count - 1
                If DGV.Rows(i).Cells("组名称").Value.ToString <> "" Then
                    ' kx indexes three parallel arrays: the new name, the loaded name and the
                    ' joined sizes of each named row.
                    kx += 1
                    ReDim Preserve newzz(kx)
                    ReDim Preserve zxx(kx)
                    ReDim Preserve yzxx(kx)
                    zxx(kx) = DGV.Rows(i).Cells("组名称").Value.ToString
                    yzxx(kx) = DGV.Rows(i).Cells("原名称").Value.ToString
                    sqlstr = ""
                    ' Skips column 0 (组名称) and the last column (原名称), which relies on the grid
                    ' keeping the DataTable's column order; with 37 columns j runs from 1 to 35.
                    For j As Integer = 1 To DGV.Columns.Count - 2
                        If DGV.Rows(i).Cells(j).Value.ToString <> "" Then
                            ' Each size is compared only with the columns after it: for S, M, S,
                            ' j=1 matches k=3, a message is shown and the function returns False
                            ' before any database change.
                            For k As Integer = j + 1 To DGV.Columns.Count - 2
                                If DGV.Rows(i).Cells(j).Value.ToString = DGV.Rows(i).Cells(k).Value.ToString Then
                                    MessageBox.Show("第: " & (i + 1).ToString & " 行,尺码: " & _
                                     DGV.Rows(i).Cells(j).Value.ToString & " 有重复!")
                                    Exit Function
                                End If
                            Next k
                            ' Blank cells are skipped, so gaps close up: S, "", M gives "S|M|",
                            ' trimmed below to "S|M".
                            sqlstr = sqlstr & DGV.Rows(i).Cells(j).Value.ToString & "|"
                        End If
                    Next j
                    newzz(kx) = sqlstr.Trim("|"c)
                End If
            Next i
            ' The spcmz table is emptied and rebuilt from the grid on every save. A group with a
            ' name but no sizes is not inserted, so saving drops it. The delete and the inserts
            ' share one transaction, so an insert that fails leaves the old groups in place.
            CNmain.BeginTransaction()
            CNmain.RunSql("delete * from spcmz ")
            For i As Integer = 0 To kx
                If newzz(i) <> "" Then
                    CNmain.RunSql("insert into spcmz (名称,尺码) values ('" & zxx(i).Replace("'", "''") & "','" & newzz(i).Replace("'", "''") & "')")
                End If
                ' New rows have an empty loaded name, so they never rename products. Because
                ' comparison is text-insensitive, changing only the case, as from "abc" to "ABC",
                ' does not run the update.
                If yzxx(i) <> "" And zxx(i) <> "" And yzxx(i) <> zxx(i) Then
                    '修改旧名称在商品中的组名称 
                    CNmain.RunSql("update 新商品信息 set 尺码组='" & zxx(i).Replace("'", "''") & "' where 尺码组='" & yzxx(i).Replace("'", "''") & "'")
                End If
            Next i
            CNmain.Commit()
            ' Passing Prompt_Falg False saves without the confirmation message.
            If Prompt_Falg = True Then MsgBox("信息已保存！")
            SysVal_read("尺码组")
            ' Rebuilds the grid from the saved data, so the loaded names now equal the new names.
            Load_cmzxx_dgv()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If IsNothing(Dr) = False Then Dr.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' After the size list is edited through Set_yscm, the combo's choices are cleared and filled
    ''' again.
    ''' </summary>
    Private Sub btnsetcm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetcm.Click
        Set_yscm("尺码")
        CmbCm.Items.Clear()
        Fill_Cm(CmbCm)
    End Sub

    Private Sub frmgroup_Cm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If default_disp_cmz_mc <> "" Then
                ' The loop does not stop at the first match, so when a name appears more than once
                ' the last matching row is scrolled to.
                For i As Integer = 0 To DGV.Rows.Count - 1
                    If DGV.Rows(i).Cells("组名称").Value.ToString = default_disp_cmz_mc Then
                        DGV.FirstDisplayedScrollingRowIndex = i
                    End If
                Next i
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sizes of the selected row, read by the caller after DialogResult OK; each fill restarts at
    ''' index 0 and resizes the array, so earlier entries are replaced.
    ''' </summary>
    Public cmarr() As String = Nothing
    Private Sub BtnSelect_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect.Click
        If BtnSelect.Visible = True Then
            Ret_cmarr()
        End If

    End Sub
    Private Sub Ret_cmarr()

        If DGV.CurrentRow Is Nothing Then
            MsgBox("请先选择表格中的尺码行！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ix As Integer = -1
        Dim v_cm As String
        ' Collects nonblank size cells in column order, skipping both name columns, so a row of S,
        ' "", M yields {S, M}.
        For I As Integer = 0 To DGV.Columns.Count - 1
            If DGV.Columns(I).Name = "组名称" Or DGV.Columns(I).Name = "原名称" Then
                Continue For
            End If
            v_cm = DGV.CurrentRow.Cells(I).Value.ToString
            If v_cm <> "" Then
                ix += 1
                ReDim Preserve cmarr(ix)
                cmarr(ix) = v_cm
            End If
        Next I
        If ix > -1 Then
            ' Setting DialogResult closes the form when it is shown modally; a row with no sizes
            ' keeps it open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox("请先选择表格中的尺码行！", MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' Opens the row-moving menu at the mouse pointer.
    ''' </summary>
    Private Sub btntop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmove.Click
        ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)

    End Sub


    Private Sub 行置顶ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行置顶ToolStripMenuItem.Click
        Dim T_Class_Ywdj_Table As New Class_Ywdj_Table

        Dim ix As Integer = DGV.CurrentRow.Index


        ' Calls Dgv_Row_Move_Up once for each row above the current one, so a row at index 3 is
        ' moved up three times.
        For I As Integer = 0 To ix - 1


            T_Class_Ywdj_Table.Dgv_Row_Move_Up(DGV)


        Next I
    End Sub

    Private Sub 上移一行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移一行ToolStripMenuItem.Click
        Dim T_Class_Ywdj_Table As New Class_Ywdj_Table

        T_Class_Ywdj_Table.Dgv_Row_Move_Up(DGV)


    End Sub

    Private Sub 下移一行ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移一行ToolStripMenuItem.Click
        Dim T_Class_Ywdj_Table As New Class_Ywdj_Table

        T_Class_Ywdj_Table.Dgv_Row_Move_Down(DGV)
    End Sub

    Private Sub 行末尾ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行末尾ToolStripMenuItem.Click
        Dim T_Class_Ywdj_Table As New Class_Ywdj_Table

        Dim ix As Integer = DGV.CurrentRow.Index

        ' Calls Dgv_Row_Move_Down Rows.Count − ix times; for index 10 of 60 rows that is 50 calls.
        For I As Integer = DGV.Rows.Count - 1 To ix Step -1

            T_Class_Ywdj_Table.Dgv_Row_Move_Down(DGV)


        Next I
    End Sub
End Class
