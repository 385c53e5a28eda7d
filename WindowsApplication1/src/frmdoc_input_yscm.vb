' A dialog for editing a list of color or size names, chosen by the item name passed to the
' constructor, that hands the edited list back to its caller. The constructor seeds a two-column
' table where each name is also stored as its original. When the form is shown, `Load_info_dgv`
' binds that table to the grid. A combo box floats over whichever name cell is current, and its
' text is copied into that cell. Saving rejects duplicate names, then gathers the non-blank rows
' into the public return fields and closes with OK, so callers read those fields after the dialog
' ends.
Option Compare Text
Imports WindowsApplication1.MyProg

Public Class frmdoc_input_yscm
    Private WithEvents CmbYs As New ComboBox
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New Text.StringBuilder
    Private Dt As New DataTable
    Private Item_Type As String
    Private Default_Color As Color = Color.Yellow
    ''' <summary>
    ''' These return fields start empty, with `retnum` at -1 meaning no entries. Only `_Save` fills
    ''' them, and they stay empty if the dialog is cancelled.
    ''' </summary>
    Public ret_souarr As String() = Nothing
    Public ret_arr As String() = Nothing
    Public ret_str As String = ""
    Public retnum As Integer = -1


    Sub New(ByVal itemname As String, ByVal mc() As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Item_Type = itemname
        Me.Text = Item_Type
        LBmain.Text = Item_Type
        Dt = New DataTable
        Dt.Columns.Add("名称", GetType(String)) 'column 0
        Dt.Columns.Add("原名称", GetType(String)) 'column 1
        ' A null `mc` leaves the table with no seeded rows. Column 1 keeps each seeded value so a
        ' renamed entry can still be matched to its original name.
        If IsNothing(mc) = False Then
            For i As Integer = 0 To mc.GetUpperBound(0)
                Dim row As DataRow = Dt.NewRow
                row("名称") = mc(i)
                row("原名称") = mc(i)
                Dt.Rows.Add(row)
            Next
        End If
    End Sub

    Private Sub Set_Enabled_False()
        BtnSave.Enabled = False
    End Sub

    Private Sub Load_info_dgv()
        Dim row As DataRow, colindex As Integer, rowindex As Integer
        Try
            CmbYs.DropDownStyle = ComboBoxStyle.DropDown
            DGV.Controls.Add(CmbYs)

            If Item_Type = "颜色" Then
                Fill_Ys(CmbYs)
            Else
                Fill_Cm(CmbYs)
            End If
            ' The blank item lets the user clear a cell by choosing it from the list.
            CmbYs.Items.Add("")
            CmbYs.Visible = False
            rowindex = Dt.Rows.Count - 1
            colindex = Dt.Columns.Count - 1

            CLass_Dgv.T_Add_NO = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Sumcol_hjcols = New String() {}
            CLass_Dgv.T_Sumcol_Text = ""
            ' Adds 200 blank rows after the seeded ones as room for new names. Blank names are
            ' skipped by the duplicate check and by the save.
            For i = 1 To 200
                row = Dt.Rows.Add
                row("名称") = ""
                row("原名称") = ""
            Next
            CLass_Dgv.OC_Dt_To_Dgv()

            DGV.ReadOnly = False
            ' The original-name column stays read-only so it always shows the value the row was
            ' seeded with.
            DGV.Columns("原名称").ReadOnly = True
            DGV.Columns(0).Width = 250
            Btnclose.Focus()
        Catch ex As Exception
            MsgBox("读取" & Item_Type & "出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        End Try

    End Sub
    Private Sub DGV_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles DGV.CurrentCellChanged
        Try
            ' The grid is only made editable at the end of loading, so the combo does not appear
            ' before then.
            If DGV.ReadOnly = True Then Exit Sub
            Dim colindex As Integer = DGV.CurrentCell.ColumnIndex
            If colindex = DGV.Columns("名称").Index Then
                ' The combo is placed over the cell's display rectangle and given the cell's size
                ' and font, so it looks like an in-cell editor.
                Dim rect As Drawing.Rectangle = DGV.GetCellDisplayRectangle(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex, True)
                Dim txt As String = DGV.CurrentCell.Value.ToString
                CmbYs.Text = DGV.CurrentCell.Value.ToString
                CmbYs.Location = New Point(rect.Left, rect.Top)
                CmbYs.Width = rect.Width
                CmbYs.Height = rect.Height
                CmbYs.Font = DGV.DefaultCellStyle.Font
                CmbYs.Visible = True
                CmbYs.Focus()
            Else
                CmbYs.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This handles `TextChanged`, so every keystroke or list pick is written straight into the
    ''' current cell.
    ''' </summary>
    Private Sub CmbYs_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles CmbYs.TextChanged
        If IsNothing(DGV.CurrentCell) = True Then Exit Sub
        DGV.CurrentCell.Value = CmbYs.Text
    End Sub

    ''' <summary>
    ''' The combo would no longer line up with its cell after a scroll, so it is hidden until the
    ''' current cell changes again.
    ''' </summary>
    Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DGV.Scroll
        CmbYs.Visible = False
    End Sub
    Private Sub dgv_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        CmbYs.Visible = False
    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        Dim prnForm = New frmprndgv(DGV, Me.Name & "." & DGV.Name, Item_Type, "")
        If prnForm Is Nothing OrElse prnForm.IsDisposed Then Exit Sub
        prnForm.ShowDialog()
        prnForm.Dispose()
    End Sub
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim colname As String = DGV.Columns(e.ColumnIndex).Name.ToString
        If colname = "名称" Then
            ' Replaces the cell value with the typed text after it has passed through
            ' `OC_Str_Rules`.
            DGV.CurrentCell.Value = OC_Str_Rules(e.FormattedValue.ToString)
        End If
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        Dgv_Cell_Str_Rules(DGV, e, "名称")
    End Sub

    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        If Check_DGv_RepeatVal() = False Then Exit Sub
        _Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each non-blank name is checked with `Is_Exist_Dgv_Have_Val`, which is given that name's row
    ''' index. The first repeat shows a message and returns False, and the save is abandoned with
    ''' the dialog left open.
    ''' </summary>
    Private Function Check_DGv_RepeatVal() As Boolean
        Dim Colname As String = "名称"
        Dim DgvSmj As String = ""
        Dim DvgValue As String = ""
        For i As Integer = 0 To DGV.Rows.Count - 1 Step 1
            DvgValue = DGV.Rows(i).Cells(Colname).Value.ToString
            If DvgValue = "" Then
                Continue For
            End If
            If Is_Exist_Dgv_Have_Val(DGV, Colname, DvgValue, i) Then
                MsgBox(DvgValue & " 的名称重复了！")
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Example: the rows ("红","红"), ("",""), ("绿","") give `retnum` 1, `ret_arr` {"红","绿"} and
    ''' `ret_souarr` {"红",""}. `ret_str` is built as "红|绿|", and the trim turns it into "红|绿".
    ''' </summary>
    Private Function _Save() As Boolean
        Dim Rd As System.Data.OleDb.OleDbDataReader = Nothing
        Cursor = Cursors.WaitCursor
        Dim _Smj As String = ""
        Dim _Smj0 As String = ""
        Try

            For i = 0 To DGV.Rows.Count - 1
                _Smj = DGV.Rows(i).Cells("名称").Value.ToString
                _Smj0 = DGV.Rows(i).Cells("原名称").Value.ToString
                If _Smj = "" Then
                    Continue For
                End If
                ' Both arrays grow by one slot together, so the same index always pairs a new name
                ' with its original.
                retnum += 1
                ReDim Preserve ret_arr(retnum)
                ret_arr(retnum) = _Smj
                ReDim Preserve ret_souarr(retnum)
                ret_souarr(retnum) = _Smj0
                ret_str &= _Smj & "|"

            Next


            ret_str = ret_str.Trim("|"c)

            Return True
        Catch ex As Exception

            MsgBox("失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    Private Sub btnup_Click(sender As System.Object, e As System.EventArgs) Handles btnup.Click
        ' Moves the selected grid row up one position through `Class_Ywdj_Table`. The next handler
        ' moves it down the same way.
        Dim cls As New Class_Ywdj_Table
        cls.Dgv_Row_Move_Up(Me.DGV)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim cls As New Class_Ywdj_Table
        cls.Dgv_Row_Move_Down(Me.DGV)
    End Sub

    Private Sub frmdoc_input_yscm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Loading waits until the form is shown instead of running in the constructor.
        Load_info_dgv()
    End Sub

    Private Sub btnsetys_Click(sender As System.Object, e As System.EventArgs) Handles btnsetys.Click
        ' After `Set_yscm` runs, the combo list is cleared and refilled for this dialog's own item
        ' type, so the combo reflects any list changes made there.
        Set_yscm("颜色")
        CmbYs.Items.Clear()
        If Item_Type = "颜色" Then
            Fill_Ys(CmbYs)
        Else
            Fill_Cm(CmbYs)
        End If
    End Sub

    Private Sub btnsetcm_Click(sender As System.Object, e As System.EventArgs) Handles btnsetcm.Click
        Set_yscm("尺码")
        CmbYs.Items.Clear()
        If Item_Type = "颜色" Then
            Fill_Ys(CmbYs)
        Else
            Fill_Cm(CmbYs)
        End If
    End Sub
End Class
