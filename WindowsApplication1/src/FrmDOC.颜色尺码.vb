' Handles the product form's secondary actions. It shows a product's recent purchase or wholesale
' history in a separate report window, and keeps the color-size grid DGVyscmzjm and the stock grid
' DgvYsCm in step with the color and size lists. It also fills attribute combos from pickers,
' generates per-cell barcodes and opens label printing. Most grid handlers follow one path: read
' the current color and size arrays from the grid with get_yscm_from_dgv, let a dialog change one
' of them, then rebuild through Load_Spxx_dgvyscmzjm and/or Disp_dgvyscm. Row and column sizes are
' then reapplied by DGVYsCmHeight_Set. Option Compare Text makes the string comparisons here
' ignore case.
Option Compare Text
Imports WindowsApplication1.MyProg
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

#Region "进货历史记录"
    Private Sub btnlook_jh_history_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook_jh_history.Click
        ' The history is looked up by whatever product number is currently typed in TxtSpbh, even
        ' if that product has not been loaded.
        Load_Spxx_dgvhistory_jh(Me.TxtSpbh.Text)
    End Sub
    ''' <summary>
    ''' Shows up to 100 of the newest purchase rows from the stock movement table. An empty product
    ''' number shows only the column headers.
    ''' </summary>
    Private Sub Load_Spxx_dgvhistory_jh(ByVal Spbh As String)
        '1.加载商品进货历史记录
        Dim dr As OleDb.OleDbDataReader = Nothing
        ' The report window is created and shown before the Try, so it stays open even when the
        ' query fails and the error box appears.
        Dim Table As New frmFrom_Report
        Table.Show()
        Try
            If Spbh <> "" Then
                SqlStr = New System.Text.StringBuilder
                ' Single quotes in the product number are doubled, so A'1 becomes 'A''1' inside
                ' the literal. "top 100" with "order by [日期] desc" keeps the latest 100 movements.
                SqlStr.Append("select top 100 [日期],单价,数量,单据编号,单位名称 as 供应商 " _
                                  & "from [库存动态表] where  [商品编号]='" & Spbh.Replace("'", "''") _
                                  & "' and 业务='" & YwDj_Type.Jh_zsd _
                                  & "' order by [日期] desc ")
                Call CNmain.RunSql(SqlStr.ToString, dr)

                ' Dt is a form-level field, replaced on every load, so it holds the table of the
                ' last history shown.
                Dt = New DataTable
                Dim Cls_SQLRD_DGV As New Class_SQLRD_DT_DGV
                Cls_SQLRD_DGV.T_SQLreader = dr
                Cls_SQLRD_DGV.T_Dt = Dt
                Cls_SQLRD_DGV.T_Dgv = Table.DGV
                Cls_SQLRD_DGV.T_Add_NO = True
                Cls_SQLRD_DGV.T_RowHeadersVisible = False
                Cls_SQLRD_DGV.T_Sumcol_Text = ""
                Cls_SQLRD_DGV.T_Sumcol_hjcols = New String() {}
                Cls_SQLRD_DGV.T_table_Name = ""
                Cls_SQLRD_DGV.OC_Sqlrd_To_Dgv()
            Else '增加空的表头
                ' With no product number, this builds the same column set the query would return,
                ' plus 序号. The grid then shows the headers with no rows, through the DataTable
                ' path instead of the reader path.
                Dt = New DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("日期", GetType(DateTime))
                Dt.Columns.Add("单价", GetType(Decimal))
                Dt.Columns.Add("数量", GetType(Decimal))
                Dt.Columns.Add("单据编号", GetType(String))
                Dt.Columns.Add("供应商", GetType(String))
                Dim Cls_DT_DGV As New Class_SQLRD_DT_DGV
                Cls_DT_DGV.T_SQLreader = Nothing
                Cls_DT_DGV.T_Dt = Dt
                Cls_DT_DGV.T_Dgv = Table.DGV
                Cls_DT_DGV.T_Add_NO = True
                Cls_DT_DGV.T_RowHeadersVisible = False
                Cls_DT_DGV.T_Sumcol_Text = ""
                Cls_DT_DGV.T_Sumcol_hjcols = New String() {}
                Cls_DT_DGV.T_table_Name = ""
                Cls_DT_DGV.OC_Dt_To_Dgv()
            End If
        Catch ex As Exception
            MsgBox("装入进货历史记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        Finally
            ' dr stays Nothing when the product number is empty or RunSql never assigned it.
            ' Otherwise the reader is closed here even after an exception.
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try

    End Sub
#End Region

#Region "装入批发历史记录"
    Private Sub btnlook_pf_history_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook_pf_history.Click
        Load_Spxx_dgvhistory_pf(Me.TxtSpbh.Text)
    End Sub
    ''' <summary>
    ''' Same flow as the purchase history, but filtered on the wholesale business type.
    ''' </summary>
    Private Sub Load_Spxx_dgvhistory_pf(ByVal Spbh As String)
        Dim dr As OleDb.OleDbDataReader = Nothing
        '1.加载商品批发历史记录
        Dim Table As New frmFrom_Report
        Table.Show()
        Try
            If Spbh <> "" Then


                SqlStr = New System.Text.StringBuilder
                ' Quantity is negated in SQL, so a stored -5 shows as 5. The counterparty column
                ' is named 客户 instead of 供应商.
                SqlStr.Append("select top 100 [日期],单价,数量 * -1 as 数量,单据编号,单位名称 as 客户 " _
                                  & "from [库存动态表] where  [商品编号]='" & Spbh.Replace("'", "''") _
                                  & "' and 业务='" & YwDj_Type.Pf_zsd _
                                  & "' order by [日期] desc ")
                Call CNmain.RunSql(SqlStr.ToString, dr)
                Dt = New DataTable
                Dim Cls_SQLRD_DGV As New Class_SQLRD_DT_DGV
                Cls_SQLRD_DGV.T_SQLreader = dr
                Cls_SQLRD_DGV.T_Dt = Dt
                Cls_SQLRD_DGV.T_Dgv = Table.DGV
                Cls_SQLRD_DGV.T_Add_NO = True
                Cls_SQLRD_DGV.T_RowHeadersVisible = False
                Cls_SQLRD_DGV.T_Sumcol_Text = ""
                Cls_SQLRD_DGV.T_Sumcol_hjcols = New String() {}
                Cls_SQLRD_DGV.T_table_Name = ""
                Cls_SQLRD_DGV.OC_Sqlrd_To_Dgv()
            Else '增加空的表头
                Dt = New DataTable
                Dt.Columns.Add("序号", GetType(Integer))
                Dt.Columns.Add("日期", GetType(DateTime))
                Dt.Columns.Add("单价", GetType(Decimal))
                Dt.Columns.Add("数量", GetType(Decimal))
                Dt.Columns.Add("单据编号", GetType(String))
                Dt.Columns.Add("客户", GetType(String))
                Dim Cls_DT_DGV As New Class_SQLRD_DT_DGV
                Cls_DT_DGV.T_SQLreader = Nothing
                Cls_DT_DGV.T_Dt = Dt
                Cls_DT_DGV.T_Dgv = Table.DGV
                Cls_DT_DGV.T_Add_NO = True
                Cls_DT_DGV.T_RowHeadersVisible = False
                Cls_DT_DGV.T_Sumcol_Text = ""
                Cls_DT_DGV.T_Sumcol_hjcols = New String() {}
                Cls_DT_DGV.T_table_Name = ""
                Cls_DT_DGV.OC_Dt_To_Dgv()
            End If
        Catch ex As Exception
            MsgBox("装入进货历史记录失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(dr) Then
                dr.Close()
            End If
        End Try

    End Sub
#End Region
    '----------------------------------------------------------------------------------
    '可以用Validating事件（而不是Validated事件）：c=being validated is cancelled
    '-----------------------------------------------------------------------------------
    Private Sub DGVyscmzjm_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVyscmzjm.CellValidating


        ' A read-only grid skips the copy below entirely.
        If DGVyscmzjm.ReadOnly = True Then Exit Sub
        Dim cc As String = Me.DGVyscmzjm.Columns(e.ColumnIndex).Name.ToString

        ' The first column holds the color names under the 颜色\尺码 header and is left to normal
        ' editing.
        If cc = "颜色\尺码" Then Exit Sub
        ' Copies the typed text into the cell's Value as a plain string before validation
        ' finishes. e.Cancel is never set, so validation never blocks leaving the cell.
        Me.DGVyscmzjm.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString

    End Sub
    Private Sub btnTableSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTableSet_zjm.Click
        ' The settings dialog is opened with "档案". Sizes are reapplied only when it returns OK.
        Dim TableSet As New frmYsCm_Dgv_set("档案")
        If TableSet.ShowDialog = Windows.Forms.DialogResult.OK Then
            DGVYsCmHeight_Set()
        End If

    End Sub
    ''' <summary>
    ''' Applies the stored sizes: DGVyscmzjm takes the _Doc values and DgvYsCm the _Other values.
    ''' Header height reuses each grid's row height.
    ''' </summary>
    Private Sub DGVYsCmHeight_Set()
        '---------------------------------
        '设置行高,列宽
        '---------------------------------
        Dim rate As Decimal = 1
        For i As Integer = 0 To Me.DGVyscmzjm.Rows.Count - 1
            Me.DGVyscmzjm.Rows(i).Height = LOC_Int_DgvYsCm_Row_Heigh_Doc
        Next
        ' Columns start at 1, so the first (color name) column keeps its own width.
        For i As Integer = 1 To Me.DGVyscmzjm.Columns.Count - 1
            Me.DGVyscmzjm.Columns(i).Width = LOC_Int_DgvYsCm_Col_Width_Doc
        Next
        '设置列头行高
        Me.DGVyscmzjm.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        Me.DGVyscmzjm.ColumnHeadersHeight = LOC_Int_DgvYsCm_Row_Heigh_Doc

        For i As Integer = 0 To Me.DgvYsCm.Rows.Count - 1
            Me.DgvYsCm.Rows(i).Height = LOC_Int_DgvYsCm_Row_Heigh_Other
        Next
        For i As Integer = 1 To Me.DgvYsCm.Columns.Count - 1
            Me.DgvYsCm.Columns(i).Width = LOC_Int_DgvYsCm_Col_Width_Other
        Next
        '设置列头行高
        Me.DgvYsCm.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        Me.DgvYsCm.ColumnHeadersHeight = LOC_Int_DgvYsCm_Row_Heigh_Other
    End Sub

    Private Sub btnTableSet_kc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTableSet_kc.Click
        ' Same as the 档案 settings button, but the dialog is opened with an empty argument.
        Dim TableSet As New frmYsCm_Dgv_set("")
        If TableSet.ShowDialog = Windows.Forms.DialogResult.OK Then
            DGVYsCmHeight_Set()
        End If

    End Sub

    Private Sub cmbck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbck.SelectedIndexChanged
        ' Selection changes while the form is not visible do not rebuild the stock grid.
        If Me.Visible = False Then Exit Sub

        Dim ysarr() As String = Nothing
        Dim id_ysarr As Integer = -1
        Dim cmarr() As String = Nothing
        Dim id_cmarr As Integer = -1

        ' The color and size arrays read from the grid are passed unchanged, so only the warehouse
        ' changes in the redisplay.
        get_yscm_from_dgv(id_ysarr, "", ysarr, id_cmarr, "", cmarr)
        Disp_dgvyscm(cmarr, ysarr)
    End Sub
    Private Sub optdisp_table_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdisp_table.CheckedChanged

        If Me.Visible = False Then Exit Sub
        ' CheckedChanged fires on both radio buttons when switching. Exiting on the unchecked one
        ' means the grid is rebuilt once per switch.
        If Me.optdisp_table.Checked = False Then Exit Sub

        Dim ysarr() As String = Nothing
        Dim id_ysarr As Integer = -1
        Dim cmarr() As String = Nothing
        Dim id_cmarr As Integer = -1

        get_yscm_from_dgv(id_ysarr, "", ysarr, id_cmarr, "", cmarr)
        Disp_dgvyscm(cmarr, ysarr)
    End Sub

    Private Sub optdisp_row_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optdisp_row.CheckedChanged

        If Me.Visible = False Then Exit Sub
        If Me.optdisp_row.Checked = False Then Exit Sub


        Dim ysarr() As String = Nothing
        Dim id_ysarr As Integer = -1
        Dim cmarr() As String = Nothing
        Dim id_cmarr As Integer = -1
        get_yscm_from_dgv(id_ysarr, "", ysarr, id_cmarr, "", cmarr)
        Disp_dgvyscm(cmarr, ysarr)
    End Sub
    ''' <summary>
    ''' Refreshes DgvYsCm for the current product and warehouse, limited to the given sizes and
    ''' colors. Nothing happens while Disp_dgv_Flag is False.
    ''' </summary>
    Private Sub Disp_dgvyscm(ByVal cmarr() As String, ByVal ysarr() As String)
        '显示补助信息
        If Disp_dgv_Flag = False Then Exit Sub

        ' The display mode is 表格 when the table radio button is checked, otherwise 行.
        Me.DgvYsCm.Disp_Data(IIf(Me.optdisp_table.Checked = True, "表格", "行"), "单选", Me.TxtSpbh.Text, Me.cmbck.Text, True, True, False, True, cmarr, ysarr)
        ' Sizes are reapplied after Disp_Data, so they cover the rows and columns just displayed.
        DGVYsCmHeight_Set()
    End Sub

#Region "属性选择"
    Private Sub btnselectdw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectdw.Click
        ' An empty result from Select_info leaves the unit combo's current text unchanged. The
        ' pickers below follow the same rule.
        Dim val = Select_info("商品单位")
        If val <> "" Then Me.CmbDw.Text = val
    End Sub

    Private Sub btnselectcd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectcd.Click
        Dim val = Select_info("商品产地")
        If val <> "" Then Me.Cmbcd.Text = val

    End Sub

    Private Sub btnselectpp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectpp.Click
        Dim val = Select_info("商品品牌")
        If val <> "" Then Me.cmbpp.Text = val
    End Sub

    Private Sub btnselectjj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectjj.Click
        Dim val = Select_info("商品季节")
        If val <> "" Then Me.cmbjj.Text = val
    End Sub

    Private Sub btnselecthjh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselecthjh.Click
        Dim val = Select_info("商品货架号")
        If val <> "" Then Me.Cmbhjh.Text = val

    End Sub


    Private Sub btnselectqtsx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectqtsx.Click
        Dim frm As New frmlb
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If

        ' Opens the category picker on the 其它属性 list with editing disabled.
        frm.Set_Item_Type = "其它属性"
        frm.Allow_Edit = False
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' On OK the combo list is refilled first, so the selected node text is among its items
            ' when it is assigned.
            Fill_Qtsx(Me.cmbqtsx)
            Me.cmbqtsx.Text = frm.Get_SelectNode_Text

        Else '没有增加新的类别：返回变动前
            ' On cancel the list is still refilled. The previous text is restored only if
            ' Check_arr_samp_strval reports it in SysVal_Qtsx_name, otherwise the combo is
            ' cleared.
            Dim val As String = Me.cmbqtsx.Text
            Fill_Qtsx(Me.cmbqtsx)
            If Check_arr_samp_strval(SysVal_Qtsx_name, val) = True Then
                Me.cmbqtsx.Text = val
            Else
                Me.cmbqtsx.Text = ""
            End If

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm.Dispose()
    End Sub
#End Region
    Private Sub btnsetysz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetysz.Click
        Dim ysarr() As String = Nothing
        Dim id_ysarr As Integer = -1
        Dim cmarr() As String = Nothing
        Dim id_cmarr As Integer = -1

        ' Both current arrays are read first, so the sizes survive while only the colors are
        ' replaced.
        get_yscm_from_dgv(id_ysarr, "", ysarr, id_cmarr, "", cmarr)


        Dim change_ysz As New frmGroup_Ys("")
        If change_ysz Is Nothing OrElse change_ysz.IsDisposed Then
            Exit Sub
        End If

        If change_ysz.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The grid is rebuilt with the color group's ysarr and the unchanged sizes.
            ysarr = change_ysz.ysarr
            Call Load_Spxx_dgvyscmzjm(Me.TxtSpbh.Text, cmarr, ysarr)
        End If
        change_ysz.Dispose()
    End Sub
    Private Sub btnsetcmz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetcmz.Click
        Dim ysarr() As String = Nothing
        Dim id_ysarr As Integer = -1
        Dim cmarr() As String = Nothing
        Dim id_cmarr As Integer = -1

        ' Mirror of the color-group button: the colors are kept and only cmarr is replaced from
        ' the size-group dialog.
        get_yscm_from_dgv(id_ysarr, "", ysarr, id_cmarr, "", cmarr)

        Dim change_ysz As New frmgroup_Cm("")
        If change_ysz Is Nothing OrElse change_ysz.IsDisposed Then
            Exit Sub
        End If
        If change_ysz.ShowDialog = Windows.Forms.DialogResult.OK Then
            cmarr = change_ysz.cmarr
            Call Load_Spxx_dgvyscmzjm(Me.TxtSpbh.Text, cmarr, ysarr)
        End If
        change_ysz.Dispose()
    End Sub

    Private Sub 点击获取商品新的编号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 点击获取商品新的编号ToolStripMenuItem.Click
        ' Replaces the product number with a new one generated from the current category text.
        TxtSpbh.Text = SP.Get_SP_New_SPBH(CmbLb.Text)
    End Sub

    Private Sub 当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Click
        当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Checked = Not 当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Checked
        ' The menu check state is stored as 1 or 0 and saved as a setting, so the choice persists.
        LOC_Int_Doc_Select_LB_Auto_Get_Spbh = IIf(当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Checked = True, 1, 0)
        write_gsxx_simp_para("选择类别自动获取新商品编号", LOC_Int_Doc_Select_LB_Auto_Get_Spbh.ToString)

    End Sub

    Private Sub btncreat_yscm_txm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncreat_yscm_txm.Click
        Dim frm As New frmDoc_Creat_yscm_txm
        ' Reloads the color and size info before the loops, so GetYs_bh and GetCm_bh look up
        ' current codes.
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Mdl_公共子程序.Read_info_RetTOarr("颜色")
            Mdl_公共子程序.Read_info_RetTOarr("尺码")
            ' Each cell outside column 0 gets base + color code + size code. The color comes from
            ' the row's first cell and the size from the column header. With base A100, color code
            ' 01 and size code M, the cell becomes A10001M. Every row's first cell must hold a
            ' value.
            For i As Integer = 0 To Me.DGVyscmzjm.Rows.Count - 1
                For k As Integer = 1 To DGVyscmzjm.Columns.Count - 1
                    Dim ys As String = Me.DGVyscmzjm.Rows(i).Cells(0).Value.ToString
                    Dim cm As String = DGVyscmzjm.Columns(k).HeaderText
                    Dim ysbh As String = Mdl_公共子程序.GetYs_bh(ys)
                    Dim cmbh As String = Mdl_公共子程序.GetCm_bh(cm)
                    ' The base is the product number when the dialog's choice reads 商品编号; any
                    ' other choice uses the barcode text.
                    Dim Sptxm As String = IIf(frm.cmbspbh_txm.Text = "商品编号", Me.TxtSpbh.Text, Me.TxtTxm.Text)

                    Sptxm &= ysbh & cmbh
                    Me.DGVyscmzjm.Rows(i).Cells(k).Value = Sptxm

                Next
            Next
        End If

    End Sub

    Private Sub btnprn_bjq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn_bjq.Click

        ' Labels can only be printed for a product number already in the form.
        If Me.TxtSpbh.Text = "" Then MessageBox.Show("请先读取商品!") : Exit Sub

        '不加这个，直接=nothing属性不会返回false，为工么呢？因为name不为nothing
        Dim frmName As String = "frmDOC_Tool"
        ' An open frmDOC_Tool is reused if Check_WinForm_Open finds one. Only when none is found
        ' is a new one created in 打印标价签 mode.
        Dim Frm As frmDOC_Tool = Check_WinForm_Open(frmName)
        If IsNothing(Frm) Then Frm = New frmDOC_Tool("打印标价签")

        If Frm Is Nothing OrElse Frm.IsDisposed Then
            '窗口已经关闭
            Exit Sub
        End If

        Frm.Show()
        ' The current product is passed as a one-element array, so it is appended to whatever rows
        ' the tool already holds.
        Dim ss() As String = New String() {Me.TxtSpbh.Text}
        Frm.批量增加行(ss)

    End Sub

    Private Sub btneditspcm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneditspcm.Click

        Dim ysarr() As String = Nothing
        Dim id_ysarr As Integer = -1
        Dim cmarr() As String = Nothing
        Dim id_cmarr As Integer = -1
        get_yscm_from_dgv(id_ysarr, "", ysarr, id_cmarr, "", cmarr)

        ' The size editor starts from the sizes currently in the grid.
        Dim frm_change_cm As New frmdoc_input_yscm("尺码", cmarr)
        If frm_change_cm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' On OK the grid is rebuilt with the returned sizes and the existing colors, then the
            ' stock grid is refreshed with the same pair.
            Me.Load_Spxx_dgvyscmzjm(Me.TxtSpbh.Text, frm_change_cm.ret_arr, ysarr)
            Me.Disp_dgvyscm(frm_change_cm.ret_arr, ysarr)
        End If
        frm_change_cm.Dispose()
    End Sub

    Private Sub btneditspys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneditspys.Click

        Dim ysarr() As String = Nothing
        Dim id_ysarr As Integer = -1
        Dim cmarr() As String = Nothing
        Dim id_cmarr As Integer = -1
        get_yscm_from_dgv(id_ysarr, "", ysarr, id_cmarr, "", cmarr)

        ' Mirror of the size editor: only the colors are edited, and both grids are rebuilt with
        ' the returned colors.
        Dim frm_change_arr As New frmdoc_input_yscm("颜色", ysarr)
        If frm_change_arr.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Load_Spxx_dgvyscmzjm(Me.TxtSpbh.Text, cmarr, frm_change_arr.ret_arr)
            Me.Disp_dgvyscm(cmarr, frm_change_arr.ret_arr)
        End If
        frm_change_arr.Dispose()


    End Sub


End Class
