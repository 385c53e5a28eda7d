' Lets a user maintain the list of warehouses in the [仓库信息] table through one editable grid.
' Loading reads each name twice, once into a hidden original-name column and once into an editable
' name column, and then appends 20 blank rows for new entries. Saving compares the two columns on
' each row to choose between delete, insert and rename, all inside one CNmain transaction. A
' rename is then copied into every table that refers to the warehouse by name, and each call to
' _Save ends by reloading the grid from the database. Option Compare Text makes every = and <> on
' strings in this file case-insensitive.
Option Compare Text
Imports System.Text
Public Class Frmckxx
    ''' <summary>
    ''' Shared grid helper, which Load_ckxx_dgv configures afresh on each reload.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim SqlStr As New StringBuilder
    ''' <summary>
    ''' The grid's backing table, replaced on each reload.
    ''' </summary>
    Dim Dt As New DataTable
    Sub New()
        InitializeComponent()
        Call MyProg.Mdl_公共子程序.SetIcon(Me)
        ' If the permission check for 管理仓库信息 fails, the form is asked to close and construction
        ' stops.
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("管理仓库信息", True, "") = False Then Me.Close() : Exit Sub

    End Sub
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Load_ckxx_dgv()
    End Sub
    ''' <summary>
    ''' The T_ properties must be set before OC_SQLreader_fill_DT reads the reader into Dt, and the
    ''' blank rows must be added to Dt before OC_Dt_To_Dgv shows it.
    ''' </summary>
    Private Sub Load_ckxx_dgv()
        Dim Sqlreader As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = New StringBuilder
            ' Selecting [名称] twice keeps the stored name in 原名称 so that _Save can compare it with
            ' the edited 名称; new rows have an empty 原名称.
            SqlStr.Append("select [名称] as [原名称],[名称] from [仓库信息]   order by [顺序] ")
            Call CNmain.RunSql(SqlStr.ToString, Sqlreader)
            Dt = New DataTable
            CLass_Dgv.T_Add_NO = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Sqlreader
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Sumcol_hjcols = {}
            CLass_Dgv.T_Sumcol_Text = ""
            CLass_Dgv.OC_SQLreader_fill_DT()
            Dim Dr As DataRow
            Dim i As Integer = 1
            ' Twenty spare rows with an empty 原名称 and 名称. _Save skips those left blank and inserts
            ' those given a name.
            Do While i <= 20
                Dr = Dt.Rows.Add
                Dr.Item("名称") = ""
                i += 1
            Loop
            CLass_Dgv.OC_Dt_To_Dgv()
            DGV.Columns("原名称").Visible = False
            DGV.ReadOnly = False
            DGV.Columns("名称").Width = 250

        Catch ex As Exception : MsgBox("读取仓库信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical) : Exit Sub
        Finally
            ' Runs on success and on error, including after the Exit Sub in Catch.
            If Not IsNothing(Sqlreader) Then Sqlreader.Close()
        End Try

    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' When the form is shown as a dialog, setting DialogResult closes it.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim F As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "仓库信息", "")
        ' Nothing is shown if the print form was already disposed while it was being constructed.
        If F Is Nothing OrElse F.IsDisposed = True Then Exit Sub
        F.ShowDialog()
        F.Dispose()
    End Sub

    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim ColName As String = DGV.Columns(e.ColumnIndex).Name.ToString
        Select Case ColName
            Case "名称"
                ' The typed text goes through OC_Str_Rules and is written back into the current
                ' cell.
                DGV.CurrentCell.Value = MyProg.Mdl_公共子程序.OC_Str_Rules(e.FormattedValue.ToString)
        End Select
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        MyProg.Mdl_公共子程序.Dgv_Cell_Str_Rules(DGV, e, "名称")
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Saving is refused while a non-blank name occurs twice, because _Save finds rows by name.
        If Check_DGv_RepeatVal() = False Then Exit Sub
        If Me._Save(True) = False Then Exit Sub

    End Sub
    Private Function Check_DGv_RepeatVal() As Boolean
        Dim columnName As String = "名称"
        Dim Str_Name As String = ""
        Dim i As Integer
        For i = 0 To DGV.Rows.Count - 1
            Str_Name = DGV.Rows(i).Cells(columnName).Value.ToString
            ' Blank names are skipped, so spare rows and rows marked for deletion never count as
            ' duplicates.
            If Str_Name = "" Then Continue For
            If MyProg.Mdl_公共子程序.Is_Exist_Dgv_Have_Val(DGV, columnName, Str_Name, i) = True Then
                MsgBox(Str_Name & " 的名称重复了！")
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Checks only the rows after Row, because earlier rows have already been renamed or deleted in
    ''' this pass. For example, swapping A and B gives row 0 A-&gt;B, and row 1 still has original
    ''' B, so this returns True and the save stops.
    ''' </summary>
    Private Function Is_Other_Ysmc(ByVal Name As String, ByVal Row As Integer) As Boolean
        For j As Integer = Row + 1 To DGV.Rows.Count - 1
            If DGV.Rows(j).Cells("原名称").Value.ToString = Name Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Doubles each single quote so that a name can sit inside a quoted SQL literal: A'B becomes
    ''' A''B. Nothing is returned unchanged.
    ''' </summary>
    Private Function Sql_Esc(ByVal Str As String) As String
        If Str Is Nothing Then Return Str
        Return Str.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Returns True only after Commit, and every failure path rolls back and returns False.
    ''' Prompt_Falg only controls the success message.
    ''' </summary>
    Private Function _Save(ByVal Prompt_Falg As Boolean) As Boolean
        ' Commits a pending cell edit so that its value is read below.
        DGV.EndEdit()
        Dim Ysmc_str As String
        Dim Xmmc_str As String
        Dim Sqlreader As System.Data.OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        ' Begun before Try, so the rollback in Catch always has an open transaction.
        CNmain.BeginTransaction()
        Try
            SqlStr = New StringBuilder
            ' Every order is reset to -1 first, and a rename only matches a row still at -1. So a
            ' later update cannot hit a row already renamed earlier in this pass.
            SqlStr.Append("update  [仓库信息] set [顺序]=-1")
            CNmain.RunSql(SqlStr.ToString)

            ' Row index i becomes the stored order, so blank or deleted rows leave gaps: rows A,
            ' deleted B and C store the orders 0 and 2.
            For i As Integer = 0 To DGV.Rows.Count - 1
                Ysmc_str = DGV.Rows(i).Cells("原名称").Value.ToString
                Xmmc_str = DGV.Rows(i).Cells("名称").Value.ToString
                ' An original name with a blank new name means delete. A blank original with a new
                ' name means insert. Both set means rename or keep. Both blank is a spare row.
                If Ysmc_str <> "" And Xmmc_str = "" Then '删除
                    If Not IsNothing(Sqlreader) Then Sqlreader.Close()
                    SqlStr = New StringBuilder
                    SqlStr.Append("select * from [spyscmb] where [仓库]='").Append(Sql_Esc(Ysmc_str)).Append("' and 数量 <> 0")
                    CNmain.RunSql(SqlStr.ToString, Sqlreader)
                    ' Any non-zero 数量 for this warehouse blocks the whole save and rolls back the
                    ' rows already handled.
                    If Sqlreader.HasRows = True Then '还有库存
                        CNmain.Rollback()
                        MessageBox.Show("仓库【" & Ysmc_str & "】里还有库存，不可以删除！")
                        Return False

                    End If

                    If Not IsNothing(Sqlreader) Then Sqlreader.Close()

                    SqlStr = New StringBuilder
                    SqlStr.Append("delete * from [仓库信息] where [名称]='").Append(Sql_Esc(Ysmc_str)).Append("'")
                    CNmain.RunSql(SqlStr.ToString)

                    SqlStr = New StringBuilder
                    ' At this point all of its remaining spyscmb rows have 数量 zero.
                    SqlStr.Append("delete * from [spyscmb] where [仓库]='").Append(Sql_Esc(Ysmc_str)).Append("'")
                    CNmain.RunSql(SqlStr.ToString)


                ElseIf Ysmc_str = "" And Xmmc_str <> "" Then '增加
                    SqlStr = New StringBuilder
                    ' New names are stored upper-cased, with order i.
                    SqlStr.Append("insert into [仓库信息] (顺序,名称) values (").Append(i).Append(",'").Append(Sql_Esc(Xmmc_str.ToUpper)).Append("')")
                    CNmain.RunSql(SqlStr.ToString)

                ElseIf Ysmc_str <> "" And Xmmc_str <> "" Then '修改
                    ' A new name still held by a later row, which is renamed or deleted further down, must
                    ' wait for a later save.
                    If Is_Other_Ysmc(Xmmc_str, i) = True Then
                        CNmain.Rollback()
                        MessageBox.Show("仓库【" & Xmmc_str & "】的名称仍被其他仓库使用，请分次保存！")
                        Return False
                    End If
                    SqlStr = New StringBuilder
                    ' Unchanged rows also pass through this update, which restores their order
                    ' from -1 to i.
                    SqlStr.Append("update [仓库信息] set [名称]='").Append(Sql_Esc(Xmmc_str.ToUpper)).Append("',[顺序]=").Append(i).Append(" where [名称]='").Append(Sql_Esc(Ysmc_str)).Append("' and [顺序]=-1")
                    CNmain.RunSql(SqlStr.ToString)
                    ' No cascade is needed when nothing changed or only the case changed.
                    If Ysmc_str.ToUpper = Xmmc_str.ToUpper Then Continue For
                    ' Each table here has a [仓库] column that holds a warehouse name.
                    Dim tb_name() As String = {"spyscmb", "零售总表", "批发总表", "批发待审核单总表", "进货总表", "进货待审核单总表", _
                        "盘点单", "盘点待审核单", "盘点过商品清单", "报损单", "报损待审核单", "报溢单", "报溢待审核单", "调拨单", "调拨待审核单", "库存动态表"}
                    Dim ii As Integer
                    For ii = 0 To tb_name.Length - 1
                        SqlStr = New StringBuilder
                        SqlStr.Append("update [").Append(tb_name(ii)).Append("] set [仓库]='").Append(Sql_Esc(Xmmc_str)).Append("' where [仓库]='").Append(Sql_Esc(Ysmc_str)).Append("'")
                        CNmain.RunSql(SqlStr.ToString)
                    Next

                    ' 转仓单 names two warehouses, so its source and destination columns are updated
                    ' separately.
                    SqlStr = New StringBuilder
                    SqlStr.Append("update [转仓单] set [转出仓库]='").Append(Sql_Esc(Xmmc_str)).Append("' where [转出仓库]='").Append(Sql_Esc(Ysmc_str)).Append("'")
                    CNmain.RunSql(SqlStr.ToString)

                    SqlStr = New StringBuilder
                    SqlStr.Append("update [转仓单] set [转入仓库]='").Append(Sql_Esc(Xmmc_str)).Append("' where [转入仓库]='").Append(Sql_Esc(Ysmc_str)).Append("'")
                    CNmain.RunSql(SqlStr.ToString)

                    ' The three default warehouses in 默认机器信息 follow the rename too.
                    SqlStr = New StringBuilder
                    SqlStr.Append("update [默认机器信息] set [零售仓库]='").Append(Sql_Esc(Xmmc_str)).Append("' where [零售仓库]='").Append(Sql_Esc(Ysmc_str)).Append("'")
                    CNmain.RunSql(SqlStr.ToString)

                    SqlStr = New StringBuilder
                    SqlStr.Append("update [默认机器信息] set [批发仓库]='").Append(Sql_Esc(Xmmc_str)).Append("' where [批发仓库]='").Append(Sql_Esc(Ysmc_str)).Append("'")
                    CNmain.RunSql(SqlStr.ToString)

                    SqlStr = New StringBuilder
                    SqlStr.Append("update [默认机器信息] set [进货仓库]='").Append(Sql_Esc(Xmmc_str)).Append("' where [进货仓库]='").Append(Sql_Esc(Ysmc_str)).Append("'")
                    CNmain.RunSql(SqlStr.ToString)

                Else
                    Continue For
                End If
            Next

            CNmain.Commit()
            If Prompt_Falg = True Then MsgBox("信息已保存！")
            ' Cached values are reread only after a successful commit.
            Call Mdl_填充.SysVal_read("仓库")
            Call MyProg.Mdl_公共子程序.Read_Jqbh_Default_Info()
            Return True
        Catch ex As Exception : CNmain.Rollback() : MsgBox("保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical) : Return False
        Finally
            If Not IsNothing(Sqlreader) Then Sqlreader.Close()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' Runs on every return, so the grid is reloaded from the database even after a refused
            ' or failed save, and this replaces the unsaved edits.
            Call Load_ckxx_dgv()
        End Try

    End Function

End Class
