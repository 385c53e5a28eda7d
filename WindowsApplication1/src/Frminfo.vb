Option Compare Text
Imports System.Data.OleDb
Imports System.Text
Public Class Frminfo

    ''' <summary>
    ''' One helper instance serves every load: Load_info_dgv sets all of its T_ properties again
    ''' before each fill, so nothing from an earlier load carries over.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' SqlStr and Dt get new instances on every load and save, so they only ever hold the latest
    ''' query and table.
    ''' </summary>
    Dim SqlStr As New StringBuilder
    Dim Dt As New DataTable
    ''' <summary>
    ''' Item_Type picks which group of [类别] rows (matched on [项目]) the form lists, saves and
    ''' returns. It is also used as the caption.
    ''' </summary>
    Private Item_Type As String
    Public Property Set_Item_Type() As String
        Get
            Return Item_Type
        End Get
        Set(ByVal value As String)
            ' Option Compare Text makes the Select Case below match Latin letters in any case.
            ' Types not listed leave Save enabled.
            Me.Item_Type = value
            Text = Item_Type
            Me.LBmain.Text = Item_Type
            Select Case Item_Type
                Case "商品货架号"
                    ' Every listed type checks the same permission. On failure only Save is
                    ' disabled; the grid stays editable.
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If
                Case "商品单位"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If

                Case "商品产地"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If

                Case "商品品牌"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If

                Case "业务单据的备注"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If
                Case "发货方式"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If
                Case "货款结算方式"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If
                Case "经营范围"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If
                Case "信用等级"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If

                Case "商品季节"
                    If Not OC_Check_Ygqx("管理商品辅助信息", False, "") Then
                        Set_Enabled_False()
                    End If
            End Select
            ' The reload comes last so the grid shows the new type. Assigning the same value
            ' again, as btnedit does, forces a refresh.
            Load_info_dgv()
        End Set
    End Property
    Private Sub Set_Enabled_False()
        Me.BtnSave.Enabled = False
    End Sub

    Private Sub Load_info_dgv()
        Dim rdo As OleDbDataReader = Nothing
        Try
            SqlStr = New StringBuilder
            ' The column is aliased to 名称 because every other method finds the column by that
            ' name. Doubling single quotes keeps a type containing ' inside the SQL literal.
            SqlStr.Append("select [类别] as [名称] from [类别] where [项目]='" & Replace(Item_Type, "'", "''") & "'  order by [顺序] ")
            CNmain.RunSql(SqlStr.ToString, rdo)
            Dt = New DataTable
            CLass_Dgv.T_Add_NO = False
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = rdo
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_Sumcol_hjcols = {}
            CLass_Dgv.T_Sumcol_Text = ""
            ' The reader and other T_ settings must be in place before this fill runs.
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' Fifty blank rows give space to type new entries. Save skips blanks, so 3 stored
            ' entries show as 53 rows and save back as 3.
            For i = 1 To 50
                Dim dr As DataRow = Dt.Rows.Add()
                dr("名称") = ""
            Next
            CLass_Dgv.OC_Dt_To_Dgv()

            ' This makes the grid editable after every load. That is why btnedit resets ReadOnly
            ' after reloading.
            DGV.ReadOnly = False
            DGV.Columns(0).Width = 250
        Catch ex As Exception
            MsgBox("读取" & Item_Type & "出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            ' The reader is closed in Finally so it is released even when the query or fill fails.
            If Not IsNothing(rdo) Then
                rdo.Close()
            End If
        End Try

    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The grid, a key built from the form and grid names, and Item_Type as the title go to the
        ' print form. A disposed instance is not shown.
        Dim prnfrm As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name, Item_Type, "")
        If prnfrm Is Nothing OrElse prnfrm.IsDisposed Then
            Exit Sub
        End If
        prnfrm.ShowDialog()
        prnfrm.Dispose()
    End Sub

    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        Dim colnm As String
        colnm = DGV.Columns(e.ColumnIndex).Name.ToString
        Select Case colnm.ToUpper
            Case UCase("名称")
                ' The rule-adjusted value replaces the typed value while the cell validates.
                ' CellEndEdit applies Dgv_Cell_Str_Rules to the same column again.
                DGV.CurrentCell.Value = OC_Str_Rules(e.FormattedValue.ToString)

        End Select
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        Dgv_Cell_Str_Rules(DGV, e, "名称")
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Duplicates are rejected before _Save deletes anything, so a refused save leaves the
        ' stored list as it was.
        If Not Check_DGv_RepeatVal() Then Exit Sub
        If _Save(True) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Function Check_DGv_RepeatVal() As Boolean
        Dim Row_Name As String = "名称"
        Dim Str As String = ""

        For i As Integer = 0 To Me.DGV.Rows.Count - 1
            'name
            Str = DGV.Rows(i).Cells(Row_Name).Value.ToString
            If Str = "" Then Continue For
            ' Blank rows are skipped. The row index is passed so the check can leave out the row
            ' being tested. The first duplicate found stops the scan.
            If Is_Exist_Dgv_Have_Val(DGV, Row_Name, Str, i) Then
                MsgBox(Str & " 的" & "名称" & "重复了！")
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Saving replaces the whole list: it deletes every row for this type, then inserts each
    ''' non-blank grid row. This happens inside one transaction, so a failure rolls back to the old
    ''' list.
    ''' </summary>
    Private Function _Save(ByVal Prompt_Falg As Boolean) As Boolean
        Dim objrdo As OleDbDataReader = Nothing
        Dim Cust_mc As String
        Me.Cursor = Cursors.WaitCursor
        CNmain.BeginTransaction()
        Try


            SqlStr = New StringBuilder
            SqlStr.Append("delete * from  [类别] where [项目]='" & Replace(Item_Type, "'", "''") & "'")
            CNmain.RunSql(SqlStr.ToString)


            For I As Integer = 0 To Me.DGV.Rows.Count - 1
                Cust_mc = Me.DGV.Rows(I).Cells("名称").Value.ToString
                If Cust_mc = "" Then Continue For
                SqlStr = New StringBuilder
                ' [顺序] takes the grid row index, so the stored order follows the grid with gaps at
                ' blanks: filled rows 0 and 2 store 0 and 2. Names are stored uppercased, and 类别层次
                ' is always 1.
                SqlStr.Append("insert into [类别] (顺序,类别,类别层次,项目) values (").Append(I).Append(",'").Append(Replace(Cust_mc.ToUpper, "'", "''")).Append("',1,'").Append(Replace(Item_Type, "'", "''")).Append("')")
                CNmain.RunSql(SqlStr.ToString)
            Next

            CNmain.Commit()
            If Prompt_Falg Then
                MsgBox("信息已保存！")
            End If
            ' SysVal_read runs only after a successful commit.
            Call SysVal_read(Item_Type)
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("保存失败！" & vbCrLf & vbCrLf & ex.Message, 16)
            Return False
        Finally

            If Not IsNothing(objrdo) Then
                objrdo.Close()
            End If
            Me.Cursor = Cursors.Default
            ' The grid reloads on both success and failure, so after a failed save it shows the
            ' stored rows again.
            Call Load_info_dgv()
        End Try
    End Function
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call SetIcon(Me)

    End Sub
    Sub btnedit_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ' After Set_info, the property is reassigned to reload the grid. It is then made read-only
        ' again so select mode holds.
        Set_info(Item_Type)
        Me.Set_Item_Type = Item_Type
        DGV.ReadOnly = True
    End Sub

    Sub btnselect_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnselect.Click

        ' OK is set only when the current row has a non-empty name, which the caller then reads
        ' with get_select_val.
        If get_select_val() <> "" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub
    Public Sub Set_Select_Mode()
        BtnSave.Visible = False

        Btnselect.Visible = True
        btnedit.Visible = True

        Me.DGV.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Returns "" when there is no data source, no rows, no current row or no 名称 column. Blank
    ''' padding rows also give "".
    ''' </summary>
    Public Function get_select_val() As String
        If Me.DGV.DataSource Is Nothing Then Return ""
        If Me.DGV.Rows.Count = 0 Then Return ""
        If DGV.CurrentRow Is Nothing Then Return ""
        With Me.DGV
            If Check_DGV_ColName_Exist_Flag(Me.DGV, "名称") = True Then
                Return .CurrentRow.Cells("名称").Value.ToString
            Else
                Return ""
            End If
        End With
    End Function

    Private Sub DGV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick
        ' A double-click counts as Select only in select mode.
        If Me.Btnselect.Visible = True Then btnselect_click(Me, Nothing)
    End Sub
End Class
