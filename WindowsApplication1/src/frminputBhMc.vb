' Edits the code and name list stored in [颜色尺码表] for one item type, which is chosen by assigning
' Set_Item_Type; that assignment also loads the grid. Saving first checks for duplicates and, for
' colour and size, for at least one complete row. It then replaces every stored row of that type
' inside one transaction and reloads the grid. Painting a row in Default_Color marks the default
' entry: Shown paints it from the stored default, btnsetdefault moves it, and _Save writes the
' painted name back as the default parameter. Option Compare Text makes every string comparison
' here case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg

Public Class frminputBhMc
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private SqlStr As New System.Text.StringBuilder
    Private Dt As New DataTable
    Private Item_Type As String
    Private Default_Color As Color = Color.Yellow
    ''' <summary>
    ''' The setter loads the grid at once, so it must be assigned before the form is shown;
    ''' otherwise Shown has no rows to highlight.
    ''' </summary>
    Public Property Set_Item_Type() As String
        Get
            Return Item_Type
        End Get
        Set(ByVal value As String)
            Item_Type = value
            btnsetdefault.Visible = False
            Me.Text = Item_Type
            LBmain.Text = Item_Type
            Call Load_info_dgv()
        End Set
    End Property

    Private Sub Set_Enabled_False()
        BtnSave.Enabled = False
    End Sub

    Private Sub Load_info_dgv()
        Dim sqlreader As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = New System.Text.StringBuilder
            ' Single quotes are doubled to keep the item type inside the SQL literal. Rows load
            ' sorted by 编号, not by the 顺序 value that saving writes.
            SqlStr.Append("select 编号,名称 from [颜色尺码表] where [项目]='" & Replace(Item_Type, "'", "''") & "'  order by [编号] ")
            CNmain.RunSql(SqlStr.ToString, sqlreader)
            Dt = New DataTable
            CLass_Dgv.T_Add_NO = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = sqlreader
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Sumcol_hjcols = New String() {}
            CLass_Dgv.T_Sumcol_Text = ""
            CLass_Dgv.OC_SQLreader_fill_DT()
            Dim i As Integer = 1
            Dim DR As DataRow
            ' Appends 200 blank rows for new entries. Only 名称 is set, so 编号 stays DBNull, whose
            ' ToString gives "". The blank checks in validation and saving therefore treat these
            ' rows as empty.
            Do Until i > 200
                DR = Dt.Rows.Add()
                DR("名称") = ""
                i = i + 1
            Loop
            CLass_Dgv.OC_Dt_To_Dgv()
            DGV.ReadOnly = False '只读
            DGV.Columns(0).Width = 250
        Catch ex As Exception
            MsgBox("读取" & Item_Type & "出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(sqlreader) Then sqlreader.Close()
        End Try
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim frmpp As New frmprndgv(DGV, Me.Name & "." & DGV.Name, Item_Type, "")
        If (frmpp Is Nothing) OrElse (frmpp.IsDisposed = True) Then Exit Sub
        Call frmpp.ShowDialog()
        Call frmpp.Dispose()
    End Sub

    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim colname As String = DGV.Columns(e.ColumnIndex).Name.ToString
        If (colname = "编号") OrElse (colname = "名称") Then '本程序所有的针对商品编号和商品名称部分的录入验证程序，都要相同
            ' The cell being edited is overwritten with the normalized text from OC_Str_Rules, so
            ' what gets stored is the rule-processed value rather than the raw input.
            DGV.CurrentCell.Value = Mdl_公共子程序.OC_Str_Rules(e.FormattedValue.ToString)
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Saving stops before any database change if validation fails, so a rejected grid leaves
        ' the stored rows untouched.
        If Check_DGv_RepeatVal() = False Then Exit Sub
        Call _Save(True)
    End Sub

    Private Function Check_DGv_RepeatVal() As Boolean
        Dim col_name As String = "名称"
        Dim str_use As String = ""
        Dim str_check As String = ""
        ' Names are checked first, then codes. Blank cells are skipped, and the first duplicate
        ' found is reported and ends validation.
        For i As Integer = 0 To DGV.Rows.Count - 1
            str_check = DGV.Rows(i).Cells(col_name).Value.ToString
            If str_check = "" Then
            ElseIf (Is_Exist_Dgv_Have_Val(DGV, col_name, str_check, i) = True) Then
                MsgBox(str_check & " 的名称重复了！")
                Return False
            End If
        Next

        col_name = "编号"
        For i As Integer = 0 To DGV.Rows.Count - 1
            str_check = DGV.Rows(i).Cells(col_name).Value.ToString
            If str_check = "" Then
            ElseIf (Is_Exist_Dgv_Have_Val(DGV, col_name, str_check, i) = True) Then
                MsgBox(str_check & " 的编号重复了！")
                Return False
            End If
        Next

        ' Colour and size lists need at least one row with both code and name. Since _Save drops
        ' incomplete rows, a grid with none would otherwise delete every stored entry.
        Select Case Item_Type
            Case "颜色", "尺码"
                Dim sign_have_val As Boolean = False
                For i As Integer = 0 To DGV.Rows.Count - 1
                    str_use = DGV.Rows(i).Cells("编号").Value.ToString
                    str_check = DGV.Rows(i).Cells("名称").Value.ToString
                    If (str_use <> "") And (str_check <> "") Then
                        sign_have_val = True
                        Exit For
                    End If
                Next
                If sign_have_val = False Then
                    MessageBox.Show("此设置至少需要一个,不可以全部删除!")
                    Return False
                End If
            Case Else

        End Select
        Return True
    End Function

    Private Function _Save(ByVal Prompt_Falg As Boolean) As Boolean
        Dim sqlreader As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        ' The transaction starts before the Try block, so the delete and all inserts either commit
        ' together or roll back together in the Catch.
        CNmain.BeginTransaction()
        Dim ys_bh, ys_mc As String
        Try
            SqlStr = New System.Text.StringBuilder
            ' All stored rows of this item type are removed and rebuilt from the grid, so rows
            ' cleared in the grid disappear from the table.
            SqlStr.Append("delete * from  [颜色尺码表] where [项目]='" & Replace(Item_Type, "'", "''") & "'")
            CNmain.RunSql(SqlStr.ToString)
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 1
                ys_bh = DGV.Rows(i).Cells("编号").Value.ToString()
                ys_mc = DGV.Rows(i).Cells("名称").Value.ToString()
                ' A row missing either value is dropped silently. For example, code "01" with an
                ' empty name is not saved.
                If (ys_bh = "") Or (ys_mc = "") Then
                Else
                    SqlStr = New System.Text.StringBuilder
                    ' 顺序 receives the grid row index, so skipped rows leave gaps. If only rows 0
                    ' and 3 are filled, they are saved with 0 and 3.
                    SqlStr.Append("insert into [颜色尺码表] (顺序,编号,名称,项目) values (" & i & ",'" & Replace(ys_bh, "'", "''") & "','" & Replace(ys_mc, "'", "''") & "','" & Replace(Item_Type, "'", "''") & "')")
                    CNmain.RunSql(SqlStr.ToString)
                    ' The highlight colour is the only record of the chosen default, so only a
                    ' painted row that is also saved updates the default parameter.
                    If DGV.Rows(i).Cells(0).Style.BackColor = Default_Color Then
                        Select Case Item_Type
                            Case "颜色"
                                LOC_Str_Default_Ysmc = ys_mc
                                Call write_gsxx_simp_para("默认商品颜色", LOC_Str_Default_Ysmc)
                            Case "尺码"
                                LOC_Str_Default_Cmmc = ys_mc
                                Call write_gsxx_simp_para("默认商品尺码", LOC_Str_Default_Cmmc)
                        End Select
                    End If
                End If
            Next
            CNmain.Commit()
            If Prompt_Falg = True Then MsgBox("信息已保存！")

            Call SysVal_read(Item_Type)
            Return True
        Catch ex As Exception
            ' Any failed statement undoes the delete as well, so the previous list stays intact.
            CNmain.Rollback()
            MsgBox("保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(sqlreader) Then sqlreader.Close()
            Me.Cursor = Cursors.Default
            ' The grid is reloaded from the database whether the save succeeded or failed, so
            ' unsaved edits are discarded either way.
            Call Load_info_dgv()
        End Try
    End Function


    Sub New()
        InitializeComponent()
        SetIcon(Me) ' 设置窗体Icon
    End Sub

    Private Sub btnsetdefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetdefault.Click
        If DGV.CurrentCell Is Nothing Then
            MessageBox.Show("请先选择表格中要设置为默认值的行!")
            Exit Sub
        End If
        Call Set_Default(DGV.CurrentRow.Cells("名称").Value.ToString)
    End Sub
    ''' <summary>
    ''' Paints every row whose name equals mc and whitens all others. An empty mc clears every
    ''' highlight.
    ''' </summary>
    Private Sub Set_Default(ByVal mc As String)
        For i As Integer = 0 To DGV.Rows.Count - 1
            If (DGV.Rows(i).Cells("名称").Value.ToString = mc) And (mc <> "") Then
                For j As Integer = 0 To DGV.Columns.Count - 1
                    DGV.Rows(i).Cells(j).Style.BackColor = Default_Color
                Next
            Else
                For j As Integer = 0 To DGV.Columns.Count - 1
                    DGV.Rows(i).Cells(j).Style.BackColor = Color.White
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' The stored default is painted here, after the grid was loaded by Set_Item_Type.
    ''' </summary>
    Private Sub frminputBhMc_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Select Case Item_Type
            Case "颜色"
                Call Set_Default(LOC_Str_Default_Ysmc)
            Case "尺码"
                Call Set_Default(LOC_Str_Default_Cmmc)
        End Select
    End Sub
  
End Class
