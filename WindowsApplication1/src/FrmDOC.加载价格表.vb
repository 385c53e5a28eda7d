' Loads and edits the price-related parts of a product form: customer wholesale prices, supplier
' purchase prices, member category discounts and a colour-by-size grid of code values, each keyed
' by a product number. Each loader builds SQL in the shared SqlStr, runs it through CNmain.RunSql
' into a reader, and hands either the reader or a hand-built DataTable in the shared Dt field to
' Class_SQLRD_DT_DGV, which fills the target grid. An empty product number gives an empty grid
' with the same columns. The remaining handlers keep the category and attribute combo boxes in
' step with stored lists, copy prices between boxes when focus leaves, and validate numeric input.
' Option Compare Text makes every string = comparison here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.Text
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    Private Sub cmbStoreName_hjh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStoreName_hjh.TextChanged
        ' Writes the combo text into the grid's current cell. If the grid has no current cell,
        ' CurrentCell is Nothing and this line throws.
        DGVStoreNamejg.CurrentCell.Value = cmbStoreName_hjh.Text
    End Sub
    ''' <summary>
    ''' Shows, for one product, each customer's wholesale unit price, quantity and last date from
    ''' wj批发单价. The left join keeps price rows whose customer number has no match in 客户信息; those
    ''' rows show blank number and name.
    ''' </summary>
    Private Sub Load_Spxx_dgvkhjg(ByVal Spbh As String)

        Dim Rdr As OleDbDataReader = Nothing
        Try
            If Not Spbh = "" Then
                SqlStr = New StringBuilder
                SqlStr.Append("select [kh].[客户编号],[kh].[客户] as [客户名称],[jg].[单价],[jg].[数量] as [客户购买数],[日期] as [最后发生日期] from [")
                SqlStr.Append("wj批发单价").Append("] as [jg] ")
                SqlStr.Append("left join [客户信息").Append("] as [kh] on [jg].[客户编号]=[kh].[客户编号] ")

                ' Single quotes are doubled so the product number stays one SQL literal. For
                ' example, A'1 is sent as 'A''1'.
                SqlStr.Append("where [jg].[商品编号]='").Append(Spbh.Replace("'", "''")).Append("'  ")
                SqlStr.Append("order by [jg].[客户编号] ")
                CNmain.RunSql(SqlStr.ToString, Rdr)
                Dt = New DataTable
                Dim obj As New Class_SQLRD_DT_DGV
                obj.T_SQLreader = Rdr
                obj.T_Dt = Dt
                obj.T_Dgv = DGVkhjg
                obj.T_Add_NO = True
                obj.T_RowHeadersVisible = False
                obj.T_Sumcol_Text = ""
                obj.T_Sumcol_hjcols = {}
                obj.T_table_Name = ""
                obj.OC_Sqlrd_To_Dgv()
            Else
                ' With no product number nothing is queried. The table is built by hand with 序号
                ' and the same five column names as the query, so the grid keeps its layout.
                Dt = New DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("客户编号", GetType(String))
                Dt.Columns.Add("客户名称", GetType(String))
                Dt.Columns.Add("单价", GetType(Decimal))
                Dt.Columns.Add("客户购买数", GetType(Decimal))
                Dt.Columns.Add("最后发生日期", GetType(String))
                Dim obj As New Class_SQLRD_DT_DGV
                obj.T_SQLreader = Nothing
                obj.T_Dt = Dt
                obj.T_Dgv = DGVkhjg
                obj.T_Add_NO = True
                obj.T_RowHeadersVisible = False
                obj.T_Sumcol_Text = ""
                obj.T_Sumcol_hjcols = {}
                obj.T_table_Name = ""
                obj.OC_Dt_To_Dgv()
            End If
        Catch ex As Exception
            MsgBox("装入客户价格失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            ' Runs on success and failure alike, so the reader opened by RunSql is closed even
            ' when filling the grid throws.
            If Not IsNothing(Rdr) Then Rdr.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Builds a matrix with one row per non-empty colour in ysarr and one column per non-empty size
    ''' in Cmarr. Column 0, 颜色\尺码, holds the colour label. Each spyscmzjm record for the product
    ''' then writes its 助记码 into the cell whose row colour and column name both match. Example:
    ''' colours {红,蓝}, sizes {S,M}, record (蓝,M,X1) puts X1 in row 蓝, column M. A repeated size name
    ''' makes Columns.Add throw, and the Catch reports it.
    ''' </summary>
    Sub Load_Spxx_dgvyscmzjm(ByVal Spbh As String, ByVal Cmarr() As String, ByVal ysarr() As String)
        Dim Rdr As OleDbDataReader = Nothing
        Try
            Dim Ys As String
            Dim Cm As String
            Dt = New DataTable
            Dt.Columns.Add("颜色\尺码", GetType(String))
            For i As Integer = 0 To Cmarr.GetUpperBound(0)
                If Not Cmarr(i) = "" Then Dt.Columns.Add(Cmarr(i), GetType(String))
            Next
            For i As Integer = 0 To ysarr.GetUpperBound(0)
                If Not ysarr(i) = "" Then
                    Dim NewRow1 As DataRow = Dt.NewRow
                    NewRow1.Item("颜色\尺码") = ysarr(i)
                    Dt.Rows.Add(NewRow1)
                End If
            Next

            If Not Spbh = "" Then
                SqlStr = New StringBuilder
                SqlStr.Append("select  商品编号,颜色,尺码,助记码 from ").Append("spyscmzjm").Append("  where [商品编号]='").Append(Spbh.Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, Rdr)
                If Rdr.HasRows Then
                    Do While Rdr.Read
                        ' Every record scans every cell, so work grows as records × rows ×
                        ' columns. A record whose colour or size is not in the arrays changes
                        ' nothing.
                        For i As Integer = 0 To Dt.Rows.Count - 1
                            For j As Integer = 0 To Dt.Columns.Count - 1
                                Ys = Dt.Rows(i)("颜色\尺码").ToString
                                Cm = Dt.Columns(j).ColumnName.ToString
                                If Rdr("颜色").ToString = Ys And Rdr("尺码").ToString = Cm Then Dt.Rows(i)(j) = Rdr("助记码")
                            Next
                        Next

                    Loop
                End If
            End If
            Dim obj As New Class_SQLRD_DT_DGV
            obj.T_Dt = Dt
            obj.T_Dgv = DGVyscmzjm
            obj.T_Add_NO = False
            obj.T_RowHeadersVisible = False
            obj.T_Sumcol_Text = ""
            obj.T_Sumcol_hjcols = {}
            obj.T_table_Name = ""
            obj.OC_Dt_To_Dgv()
            ' The grid becomes editable, but the colour label column stays locked. Column 0 is
            ' also frozen, so the colour stays visible while size columns scroll horizontally.
            DGVyscmzjm.ReadOnly = False
            DGVyscmzjm.Columns("颜色\尺码").ReadOnly = True

            ' Starts at 1 so only the size columns are centred; the label column keeps its default
            ' alignment.
            For i As Integer = 1 To DGVyscmzjm.Columns.Count - 1
                DGVyscmzjm.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DGVyscmzjm.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            DGVyscmzjm.Columns(0).DefaultCellStyle.BackColor = Color.WhiteSmoke
            DGVyscmzjm.Columns(0).Frozen = True
            DGVyscmzjm.AlternatingRowsDefaultCellStyle.BackColor = OC_DGV_Row13BackColor
        Catch ex As Exception
            MsgBox("装入颜色尺码款式编码失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Same flow as the customer price loader, but reads wj进货单价 joined to 供应商信息 and fills DGVgysjg.
    ''' </summary>
    Private Sub Load_Spxx_dgvgysjg(ByVal Spbh As String)

        Dim Rdr As OleDbDataReader = Nothing
        Try

            Dim obj As Class_SQLRD_DT_DGV
            If Not Spbh = "" Then
                SqlStr = New StringBuilder
                SqlStr.Append("select [gys].[供应商编号],[gys].[供应商],[jg].[单价],[jg].[数量] as [供应商采购数],[日期] as [最后发生日期] from [")
                SqlStr.Append("wj进货单价").Append("] as [jg] ")
                SqlStr.Append("left join [供应商信息").Append("] as [gys] on [jg].[供应商编号]=[gys].[供应商编号] ")

                SqlStr.Append("where [jg].[商品编号]='").Append(Spbh.Replace("'", "''")).Append("'  ")
                SqlStr.Append("order by [jg].[供应商编号] ")
                CNmain.RunSql(SqlStr.ToString, Rdr)
                Dt = New DataTable
                obj = New Class_SQLRD_DT_DGV
                obj.T_SQLreader = Rdr
                obj.T_Dt = Dt
                obj.T_Dgv = DGVgysjg
                obj.T_Add_NO = True
                obj.T_RowHeadersVisible = False
                obj.T_Sumcol_Text = ""
                obj.T_Sumcol_hjcols = {}
                obj.T_table_Name = ""
                obj.OC_Sqlrd_To_Dgv()
            Else
                Dt = New System.Data.DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("供应商编号", GetType(String))
                Dt.Columns.Add("供应商", GetType(String))
                Dt.Columns.Add("单价", GetType(Decimal))
                Dt.Columns.Add("供应商采购数", GetType(Decimal))
                Dt.Columns.Add("最后发生日期", GetType(String))
                obj = New Class_SQLRD_DT_DGV
                obj.T_SQLreader = Nothing
                obj.T_Dt = Dt
                obj.T_Dgv = DGVgysjg
                obj.T_Add_NO = True
                obj.T_RowHeadersVisible = False
                obj.T_Sumcol_Text = ""
                obj.T_Sumcol_hjcols = {}
                obj.T_table_Name = ""
                obj.OC_Dt_To_Dgv()
            End If
        Catch ex As Exception
            MsgBox("装入供应商价格失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Checks only the 折扣 column. The edited text is placed in a temporary TextBox because
    ''' Check_TextBox_To_ZK takes a text box. On failure, e.Cancel keeps the user in the cell. On
    ''' success, the box's text is written back, carrying any change the check made to it.
    ''' </summary>
    Private Sub DGVhylbzk_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVhylbzk.CellValidating
        Dim ColumnsName As String = DGVhylbzk.Columns(e.ColumnIndex).Name.ToString
        If ColumnsName = "折扣" Then


            Dim txtZkXz As New TextBox
            txtZkXz.Text = e.FormattedValue.ToString
            If Check_TextBox_To_ZK(txtZkXz) = False Then
                e.Cancel = True
                Exit Sub
            Else
                DGVhylbzk.CurrentCell.Value = txtZkXz.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works in two phases before anything is shown. First, every member category is read into Dt
    ''' only, not yet the grid. Then every discount is reset to 1, and the product's own rates from
    ''' sp会员折扣 are laid over matching category names. Only after that does OC_Dt_To_Dgv display the
    ''' table. With an empty product number, every category shows 1.
    ''' </summary>
    Private Sub Load_Spxx_dgvhylbzk(ByVal Spbh As String)

        Dim Rdr As OleDbDataReader = Nothing
        Try

            SqlStr = New StringBuilder
            SqlStr.Append("select [类别名称] as [会员类别],[折扣] from [会员类别").Append("]   order by [类别名称] ")
            CNmain.RunSql(SqlStr.ToString, Rdr)
            Dt = New DataTable
            Dim obj As New Class_SQLRD_DT_DGV
            obj.T_SQLreader = Rdr
            obj.T_Dt = Dt
            obj.T_Dgv = DGVhylbzk
            obj.T_Add_NO = True
            obj.T_RowHeadersVisible = False
            obj.T_Sumcol_Text = ""
            obj.T_Sumcol_hjcols = {}
            obj.T_table_Name = ""
            obj.OC_SQLreader_fill_DT()

            For i As Integer = 0 To Dt.Rows.Count - 1
                Dt.Rows(i)("折扣") = 1
            Next
            If Not Spbh = "" Then
                SqlStr = New StringBuilder
                SqlStr.Append("select [会员类别],[折扣] from [sp会员折扣").Append("] ")
                SqlStr.Append(" where [商品编号]='").Append(Spbh.Replace("'", "''")).Append("'")
                CNmain.RunSql(SqlStr.ToString, Rdr)
                If Rdr.HasRows Then
                    Do While Rdr.Read
                        ' Rows with a null category or discount are skipped. A category with no
                        ' row in Dt is ignored.
                        If (Not IsDBNull(Rdr("会员类别"))) And (Not IsDBNull(Rdr("折扣"))) Then
                            For i As Integer = 0 To Dt.Rows.Count - 1
                                If Dt.Rows(i)("会员类别") = Rdr("会员类别") Then
                                    Dt.Rows(i)("折扣") = CDec(Rdr("折扣"))
                                End If
                            Next
                        End If
                    Loop
                End If
            End If
            ' Only 折扣 stays editable, which matches the validation in DGVhylbzk_CellValidating.
            obj.OC_Dt_To_Dgv()
            DGVhylbzk.ReadOnly = False
            DGVhylbzk.Columns("序号").ReadOnly = True
            DGVhylbzk.Columns("会员类别").ReadOnly = True
        Catch ex As Exception
            MsgBox("装入会员折扣失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Opens the frmlb category picker for Item_Type with editing disabled. On OK, the list is
    ''' refilled and the chosen node text is taken. Otherwise the list is still refilled, and the
    ''' earlier text is kept only if Check_arr_samp_strval finds it in SysVal_Splb_name; if not, the
    ''' text is cleared.
    ''' </summary>
    Private Sub BtnLb_GEt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLb_GEt.Click
        Try
            Dim Antr As frmlb = Nothing

            ' Errors from the dialog are reported here. The outer Finally still returns focus to
            ' CmbLb.
            Try
                Antr = New frmlb
                If Antr Is Nothing OrElse Antr.IsDisposed Then Exit Sub
                Antr.Set_Item_Type = Item_Type
                Antr.Allow_Edit = False

                If Antr.ShowDialog = DialogResult.OK Then
                    Fill_Splb(CmbLb)
                    CmbLb.Text = Antr.Get_SelectNode_Text
                Else
                    Dim t As String = CmbLb.Text
                    Fill_Splb(CmbLb)
                    If Check_arr_samp_strval(SysVal_Splb_name, t) Then
                        CmbLb.Text = t
                    Else
                        CmbLb.Text = ""
                    End If
                End If
            Catch ex As Exception
                MsgBox("选择商品类别失败！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Finally
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here on every path.
                If Antr IsNot Nothing Then Antr.Dispose()
            End Try
            ' Leaving from inside Try still runs the outer Finally. The same holds for the early
            ' exit after construction, so focus always returns to CmbLb.
            Exit Sub
        Finally
            CmbLb.Focus()
        End Try

    End Sub


    ''' <summary>
    ''' A blank entry, or text that matches an existing item, is accepted. Other text prompts the
    ''' user to add it. Adding needs the 管理商品类别 right and a successful LB_Add; after that,
    ''' SysVal_read("商品") reloads the cached names and the combo items are rebuilt from
    ''' SysVal_Splb_name. Declining clears the text.
    ''' </summary>
    Private Sub CmbLb_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbLb.Validated
        If CmbLb.Text = "" Then Exit Sub
        If OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(CmbLb, CmbLb.Text) = True Then Exit Sub
        If MsgBox("您录入的类别不存在，是否要新增加？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If (OC_Check_Ygqx("管理商品类别", True, "")) = False Then Exit Sub

            If LB_Add(CmbLb.Text, Item_Type) = False Then Exit Sub
            SysVal_read("商品")

            CmbLb.Items.Clear()
            For i As Integer = 0 To SysVal_Splb_name.GetUpperBound(0)
                CmbLb.Items.Add(SysVal_Splb_name(i))
            Next
            CmbLb.Focus()
        Else
            CmbLb.Text = ""
            CmbLb.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Same pattern as CmbLb_Validated. Here the list is 其它属性, the right is 管理商品辅助信息, and items
    ''' come from SysVal_Qtsx_name.
    ''' </summary>
    Private Sub cmbqtsx_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbqtsx.Validated
        If cmbqtsx.Text = "" Then Exit Sub
        If OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(cmbqtsx, cmbqtsx.Text) = True Then Exit Sub
        If MsgBox("您录入的其它属性【" & cmbqtsx.Text & "】不存在，是否要新增加？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If (OC_Check_Ygqx("管理商品辅助信息", True, "")) = False Then Exit Sub

            If LB_Add(cmbqtsx.Text, "其它属性") = False Then Exit Sub
            SysVal_read("其它属性")

            cmbqtsx.Items.Clear()
            For i As Integer = 0 To SysVal_Qtsx_name.GetUpperBound(0)
                cmbqtsx.Items.Add(SysVal_Qtsx_name(i))
            Next
            cmbqtsx.Focus()
        Else
            cmbqtsx.Text = ""
            cmbqtsx.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When Txtdpj holds a number, it is copied into Txtlsj and Txthyj, but only where those boxes
    ''' are non-numeric or zero. Example: Txtdpj 12, Txtlsj blank, Txthyj 10 gives Txtlsj 12 and
    ''' Txthyj 10.
    ''' </summary>
    Private Sub Txtdpj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtdpj.LostFocus
        If IsNumeric(Txtdpj.Text) Then
            If Not IsNumeric(Txtlsj.Text) Then
                Txtlsj.Text = Txtdpj.Text
            ElseIf CDec(Txtlsj.Text) = 0 Then
                Txtlsj.Text = Txtdpj.Text
            End If

            If Not IsNumeric(Txthyj.Text) Then
                Txthyj.Text = Txtdpj.Text
            ElseIf CDec(Txthyj.Text) = 0 Then
                Txthyj.Text = Txtdpj.Text
            End If

        End If
    End Sub

    Private Sub Txtlsj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtlsj.LostFocus
        '默认会员价=零售价
        If IsNumeric(Txtlsj.Text) Then
            ' A non-zero numeric value already in Txthyj is left unchanged.
            If Not IsNumeric(Txthyj.Text) Then
                Txthyj.Text = Txtlsj.Text
            ElseIf CDec(Txthyj.Text) = 0 Then
                Txthyj.Text = Txtlsj.Text
            End If

        End If
    End Sub

    ''' <summary>
    ''' One handler serves nine price and stock boxes; when the check fails, focus returns to the
    ''' box. Txtkcsx and Txtkcxx are also handled below, so both checks run on those two boxes.
    ''' </summary>
    Private Sub Txtlsj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    Txthyj.Validated, Txtlsj.Validated, Txtpfj.Validated, Txtdpj.Validated, Txtjhj.Validated, txtzhjhj.Validated, Txtcbj.Validated, Txtkcsx.Validated, Txtkcxx.Validated
        If Check_TextBox_To_DjJe(sender) = False Then CType(sender, TextBox).Focus()
    End Sub

    Private Sub Txtkcsx_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtkcxx.Validated, Txtkcsx.Validated
        If Check_TextBox_To_Decimal(sender) = False Then CType(sender, TextBox).Focus()
    End Sub


    ''' <summary>
    ''' Discount and rate boxes are checked with the same routine as the grid's 折扣 column.
    ''' </summary>
    Private Sub Txtlszk_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtfdl.Validated, Txtzdlszk.Validated, Txtlszk.Validated
        If Check_TextBox_To_ZK(sender) = False Then CType(sender, TextBox).Focus()
    End Sub
    Private Sub Btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class
