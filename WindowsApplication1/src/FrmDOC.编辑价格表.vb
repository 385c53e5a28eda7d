' Edits one product record on a form: Enter-key navigation across the entry fields, lookup of
' existing products, per-customer and per-supplier price grids, a picture, stock changes and
' printing of the color/size grid. An Enter in an entry field cleans its text and reruns
' Disp_DGVFZB for that column. Picking a row in that lookup grid loads the product through
' Load_Spxx, and Cur_skip may then move the cursor to the retail price. The form-level Dt and
' SqlStr members are overwritten by several methods, so neither keeps a value between calls.
' Option Compare Text makes every string "=" and Select Case here ignore case.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyDB
Imports System.Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYGXX.Mdl_相关函数_员工
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    Private Sub focusmove_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSpbh.KeyDown, CmbLb.KeyDown, Txtlsj.KeyDown, Txtspmc.KeyDown, TxtTxm.KeyDown, CmbDw.KeyDown, Txthyj.KeyDown, Txtpfj.KeyDown, Txtdpj.KeyDown, Txtjhj.KeyDown, Txtfdl.KeyDown, Txtzdlszk.KeyDown, Txtlszk.KeyDown, Chkjfsp_flag.KeyDown, Chkfdsp_flag.KeyDown, Chkstop_flag.KeyDown, Cmbcd.KeyDown, Cmbhjh.KeyDown, txtzhjhj.KeyDown, Txtcbj.KeyDown, Txtkcsx.KeyDown, Txtkcxx.KeyDown, cmbpp.KeyDown, Chktjsp_flag.KeyDown, cmbqtsx.KeyDown, txtpic_filename.KeyDown, cmbjj.KeyDown
        ' Only the "up" and "down" results of Proc_Cmb_Key are acted on; any other result does
        ' nothing here.
        Select Case Proc_Cmb_Key(Me, sender, e)
            Case "up"

                ' On "up", only the product number box gets extra handling, and it takes focus
                ' back; other senders get nothing more here.
                If sender.Name.ToUpper = TxtSpbh.Name.ToUpper Then
                    TxtSpbh.Focus()
                End If
            Case "down"
                '显示出对照正确的名称的控件
                Select Case sender.Name.ToUpper
                    ' Each name is upper-cased on both sides, so the match does not depend on how
                    ' the designer cased the control names.
                    Case "txtspbh".ToUpper

                        TxtSpbh.Text = OC_Str_Rules(TxtSpbh.Text)
                        Disp_DGVFZB("商品编号", TxtSpbh.Text)
                        If TxtSpbh.Text <> "" Then
                            ' A product is loaded only for a non-empty number, but the lookup grid
                            ' is refreshed even for an empty one; Disp_DGVFZB then returns at
                            ' once.
                            Load_Spxx(TxtSpbh.Text, IIf(Work_State_str = "增加商品", False, True)) '是不是正式的有效的不同而处理不同的
                        End If

                        ' Focus goes to the barcode first, and Cur_skip may then move it on to the
                        ' retail price.
                        TxtTxm.Focus()
                        Cur_skip()

                    Case "txttxm".ToUpper
                        TxtTxm.Text = OC_Str_Rules(TxtTxm.Text)
                        Disp_DGVFZB("条形码", TxtTxm.Text)
                    Case "txtspmc".ToUpper
                        Txtspmc.Text = OC_Str_Rules(Txtspmc.Text)
                        Disp_DGVFZB("商品名称", Txtspmc.Text)
                        CmbLb.Focus()
                    Case "cmblb".ToUpper
                        CmbLb.Text = OC_Str_Rules(CmbLb.Text)
                        Disp_DGVFZB("类别", CmbLb.Text)
                        ' Focus goes to the first empty field in this order: number, then name.
                        ' Only when both are filled does it go to the unit box; an empty category
                        ' leaves focus where it is.
                        If CmbLb.Text <> "" Then '不等于空
                            If TxtSpbh.Text <> "" And Txtspmc.Text <> "" Then '而且还不等于空
                                CmbDw.Focus() '那进入CmbDw
                            ElseIf TxtSpbh.Text = "" Then
                                TxtSpbh.Focus()
                            ElseIf Txtspmc.Text = "" Then
                                Txtspmc.Focus()
                            End If
                        End If
                    ' This case label is computed at run time from the control's own name rather
                    ' than written as a literal.
                    Case txtpic_filename.Name.ToUpper
                        PanBtn.Focus()
                End Select
            Case Else

        End Select

    End Sub

    Private Sub BtnCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCls.Click
        Clear_Val(False)
    End Sub


    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click

        If TxtSpbh.Text = "" Then
            MsgBox("请先选取一个商品！")
            Exit Sub
        End If
        If MsgBox("您确认要删除这个商品吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' SP_Del takes an array of numbers, so the single current product is wrapped in a
        ' one-element array. The form is cleared only when SP_Del reports success.
        Dim ShqBh(-1) As String
        ReDim ShqBh(0)
        ShqBh(0) = TxtSpbh.Text
        If SP.SP_Del(ShqBh) Then
            MsgBox("商品已被删除！")
            Clear_Val(False)
        End If
    End Sub


    ''' <summary>
    ''' The barcode box holds several barcodes separated by spaces. The dialog shows them one per
    ''' line, and on OK the lines are joined again with spaces, so lines "A" and "B" come back as "A
    ''' B ", with a trailing space.
    ''' </summary>
    Private Sub Btntxm_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim frm As New Frmdoc_txm
            If frm Is Nothing OrElse frm.IsDisposed Then Exit Try
            frm.RTBtxm.Text = ""
            Dim str() As String
            Dim _str As String
            Dim i As Int32
            str = TxtTxm.Text.Split(" ")
            For i = 0 To str.Length - 1
                _str = str(i)
                frm.RTBtxm.Text &= _str & vbCrLf
            Next
            If frm.ShowDialog() = DialogResult.OK Then
                TxtTxm.Text = ""
                str = frm.RTBtxm.Text.Split(vbLf)
                For i = 0 To str.Length - 1
                    _str = str(i)
                    ' Empty pieces from blank lines or consecutive line feeds are dropped, so no
                    ' double spaces come back.
                    If _str <> "" Then
                        TxtTxm.Text &= _str & " "
                    End If
                Next

            End If
            frm.Dispose()
        Catch ex As Exception
        Finally
            ' Any exception is swallowed; focus still returns to the barcode box.
            TxtTxm.Focus()
        End Try
    End Sub


#Region "客户分管价格"
    '客户价格
    Private Sub Btnkhjg_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnkhjg_add.Click
        ' After each successful add, the dialog is disposed and a fresh one opens so several
        ' customers can be entered in a row. A duplicate keeps the same dialog up for a retry;
        ' Cancel ends the loop.
        Dim frm As frmDoc_khjg
        While 1
            frm = New frmDoc_khjg
            If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
            Do While frm.ShowDialog() = DialogResult.OK
                If DgvKhdj_add_row(frm.Uc_kh1.GetBh, frm.Uc_kh1.Getmc, frm.Txtdj.Text) Then frm.Dispose() : Continue While '重复不允许退出只允许重试
            Loop
            Exit While
        End While
        frm.Dispose()
    End Sub
    Private Function DgvKhdj_add_row(ByVal bh As String, ByVal mc As String, ByVal dj As Decimal) As Boolean

        ' The excluded-row argument is -1 here, whereas the change path passes the edited row's
        ' index.
        If Is_Exist_Dgv_Have_Val(DGVkhjg, "客户编号", bh, -1) Then
            MsgBox("这个客户已经增加了，不可以重复增加！")
            Return False
        End If
        ' The new row goes into the table already bound to the grid, so it shows without
        ' rebuilding the binding.
        Dt = New DataTable
        Dt = DGVkhjg.DataSource
        Dim dr As DataRow
        dr = Dt.Rows.Add()
        ' The sequence number is the row count after the add, so a grid with 3 rows gives the new
        ' row 4. Deletions do not renumber the rows.
        dr("序号") = Dt.Rows.Count
        dr("客户编号") = bh
        dr("客户名称") = mc
        dr("单价") = dj
        dr("客户购买数") = 0
        DGVkhjg.DataSource = Dt
        DGVkhjg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True
    End Function
    Private Sub Btnkhjg_chg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnkhjg_chg.Click


        If DGVkhjg.CurrentRow Is Nothing Then MsgBox("请先在表格中选中行！") : Exit Sub
        Dim frm As New frmDoc_khjg
        If frm Is Nothing OrElse frm.IsDisposed Then Exit Sub
        ' The dialog is preloaded with the current row's customer and price. The same instance is
        ' shown again after a duplicate, so the user's input is kept for the retry.
        frm.Set_Cur_Dgv_row = DGVkhjg.CurrentRow.Index
        frm.Write_val(DGVkhjg.CurrentRow.Cells("客户编号").Value.ToString, DGVkhjg.CurrentRow.Cells("单价").Value)
        While 1
            If frm.ShowDialog() = DialogResult.OK Then
                ' An OK whose customer already sits in another row reopens the dialog; Cancel or a
                ' successful change leaves the loop.
                If Not DgvKhdj_Chg_row(DGVkhjg.CurrentRow.Index, frm.Uc_kh1.GetBh, frm.Uc_kh1.Getmc, frm.Txtdj.Text) Then Continue While '重复不允许退出只允许重试
            End If
            Exit While
        End While
        frm.Dispose()
        DGVkhjg.Focus()

    End Sub
    Private Function DgvKhdj_Chg_row(ByVal RowNum As Integer, ByVal bh As String, ByVal mc As String, ByVal dj As Decimal) As Boolean
        If Is_Exist_Dgv_Have_Val(DGVkhjg, "客户编号", bh, RowNum) Then
            MsgBox("这个客户已经增加过了，不可以重复！")
            Return False
        End If
        DGVkhjg.Rows(RowNum).Cells("客户编号").Value = bh
        DGVkhjg.Rows(RowNum).Cells("客户名称").Value = mc
        DGVkhjg.Rows(RowNum).Cells("单价").Value = dj
        DGVkhjg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True
    End Function

    Private Sub Btnkhjg_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnkhjg_del.Click
        If DGVkhjg.CurrentRow Is Nothing Then MsgBox("请先在表格中选中行！") : Exit Sub
        ' Removing a row leaves the other rows' sequence numbers unchanged.
        DGVkhjg.Rows.Remove(DGVkhjg.CurrentRow)
    End Sub

    Private Sub Btnkhjg_cls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnkhjg_cls.Click
        ' Clears every row of the bound table while keeping its columns, so later adds still find
        ' the expected column names.
        Dt = New DataTable
        Dt = DGVkhjg.DataSource
        Dt.Rows.Clear()
        DGVkhjg.DataSource = Dt
    End Sub
#End Region

#Region "供应商分管价格"
    ''' <summary>
    ''' Works the same way as the customer add loop, using the supplier dialog and grid.
    ''' </summary>
    Private Sub Btngysjg_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngysjg_add.Click
        Dim frm As frmDoc_gysjg
        While 1
            frm = New frmDoc_gysjg
            Do While frm.ShowDialog() = DialogResult.OK
                If Dgvgysdj_add_row(frm.Uc_Gys1.GetBh, frm.Uc_Gys1.Getmc, frm.Txtdj.Text) Then frm.Dispose() : Continue While '重新循环
            Loop
            Exit While
        End While
        frm.Dispose()
    End Sub
    Private Function Dgvgysdj_add_row(ByVal bh As String, ByVal mc As String, ByVal dj As Decimal) As Boolean

        If Is_Exist_Dgv_Have_Val(DGVgysjg, "供应商编号", bh, -1) Then
            MsgBox("这个供应商已经增加了，不可以重复增加！")
            Return False
        End If
        Dt = New DataTable
        Dt = DGVgysjg.DataSource
        Dim dr As DataRow
        dr = Dt.Rows.Add()
        ' Same numbering as the customer grid: the row count after the add.
        dr("序号") = Dt.Rows.Count
        dr("供应商编号") = bh
        dr("供应商") = mc
        dr("单价") = dj
        dr("供应商采购数") = 0

        DGVgysjg.DataSource = Dt
        DGVgysjg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True
    End Function
    ''' <summary>
    ''' Same retry flow as the customer change: the dialog stays open until the change is accepted
    ''' or cancelled.
    ''' </summary>
    Private Sub Btngysjg_chg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngysjg_chg.Click
        If DGVgysjg.CurrentRow Is Nothing Then MsgBox("请先在表格中选中行！") : Exit Sub
        Dim frm As New frmDoc_gysjg
        frm.Set_Cur_Dgv_row = DGVgysjg.CurrentRow.Index
        frm.Write_val(DGVgysjg.CurrentRow.Cells("供应商编号").Value.ToString, DGVgysjg.CurrentRow.Cells("单价").Value)
        While 1
            If frm.ShowDialog() = DialogResult.OK Then
                If Not Dgvgysdj_Chg_row(DGVgysjg.CurrentRow.Index, frm.Uc_Gys1.GetBh, frm.Uc_Gys1.Getmc, frm.Txtdj.Text) Then Continue While '重新循环输入
            End If
            Exit While
        End While
        frm.Dispose()
        DGVgysjg.Focus()
    End Sub
    Private Function Dgvgysdj_Chg_row(ByVal RowNum As Integer, ByVal bh As String, ByVal mc As String, ByVal dj As Decimal) As Boolean
        If Is_Exist_Dgv_Have_Val(DGVgysjg, "供应商编号", bh, RowNum) Then
            MsgBox("这个供应商已经增加过了，不可以重复！")
            Return False
        End If

        DGVgysjg.Rows(RowNum).Cells("供应商编号").Value = bh
        DGVgysjg.Rows(RowNum).Cells("供应商").Value = mc
        DGVgysjg.Rows(RowNum).Cells("单价").Value = dj
        DGVgysjg.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Return True
    End Function

    Private Sub Btngysjg_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngysjg_del.Click
        If DGVgysjg.CurrentRow Is Nothing Then MsgBox("请先在表格中选中行！") : Exit Sub
        DGVgysjg.Rows.Remove(DGVgysjg.CurrentRow)
    End Sub
    Private Sub Btngysjg_cls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngysjg_cls.Click
        Dt = New DataTable
        Dt = DGVgysjg.DataSource
        Dt.Rows.Clear()
        DGVgysjg.DataSource = Dt
    End Sub
#End Region

#Region "辅助查询表"

    ''' <summary>
    ''' Find_Type names the column to search, and Find_str is the text to match. The special value
    ''' "1=0" only builds an empty grid with the lookup columns, and that happens even when the grid
    ''' is locked or hidden.
    ''' </summary>
    Private Sub Disp_DGVFZB(ByVal Find_Type As String, ByVal Find_str As String)
        If Find_str = "1=0" Then
            Dt = New DataTable
            Dt.Columns.Add("序号", GetType(Int32))
            Dt.Columns.Add("商品编号", GetType(String))
            Dt.Columns.Add("商品名称", GetType(String))
            Dt.Columns.Add("条形码", GetType(String))
            Dt.Columns.Add("类别", GetType(String))
            Dt.Columns.Add("零售价", GetType(Decimal))
            Dim sqlrd_dt_dgv = New Class_SQLRD_DT_DGV
            sqlrd_dt_dgv.T_SQLreader = Nothing
            sqlrd_dt_dgv.T_Dt = Dt
            sqlrd_dt_dgv.T_Dgv = DGVfzb
            sqlrd_dt_dgv.T_Add_NO = True
            sqlrd_dt_dgv.T_RowHeadersVisible = False
            sqlrd_dt_dgv.T_Sumcol_Text = ""
            sqlrd_dt_dgv.T_Sumcol_hjcols = {}
            ' The layout key "formname.gridname" is the same one BtnDgvSet_Click passes to the
            ' column menu, so both share saved settings.
            sqlrd_dt_dgv.T_table_Name = Me.Name & "." & DGVfzb.Name
            sqlrd_dt_dgv.OC_Dt_To_Dgv()
            Exit Sub
        End If
        ' A locked, hidden or empty-text lookup keeps the rows already shown.
        If Chkfzb_Lock.Checked Then Exit Sub
        If DGVfzb.Visible = False Then Exit Sub
        If Find_str = "" Then Exit Sub
        SqlStr = New Text.StringBuilder
        SqlStr.Append("select [商品编号],[商品名称],[条形码],[类别],[零售价] from [新商品信息] ")
        ' Doubling single quotes keeps a name such as O'Neil inside the SQL literal.
        Dim Find_val As String = Find_str.Replace("'", "''")

        Select Case Find_Type
            Case "商品编号"
                SqlStr.Append(" where [商品编号] like '%").Append(Find_val).Append("%'")
            Case "商品名称"
                ' Name lookup is skipped once both number and category are filled.
                If TxtSpbh.Text <> "" And CmbLb.Text <> "" Then Exit Sub
                SqlStr.Append(" where [商品名称] like '%").Append(Find_val).Append("%'")
            Case "类别"
                ' VB evaluates And before Or, so this skips when a product number is filled, or
                ' when barcode and name are both filled.
                If TxtSpbh.Text <> "" Or TxtTxm.Text <> "" And Txtspmc.Text <> "" Then Exit Sub
                SqlStr.Append(" where [类别] = '").Append(Find_val).Append("'")
            Case "条形码"
                ' Likewise, this skips when a number is filled, or when name and category are both
                ' filled.
                If (TxtSpbh.Text <> "") Or (Txtspmc.Text <> "") And (CmbLb.Text <> "") Then Exit Sub
                SqlStr.Append(" where [条形码] like '%").Append(Find_val).Append("%'")
            Case Else

                ' Any other Find_Type is taken as a ready-made condition and appended unchanged.
                SqlStr.Append(" where ").Append(Find_str)

        End Select
        ' Every path that reaches here has already added a where clause, so the deleted-flag
        ' filter is joined with "and".
        SqlStr.Append(" and [删除]=0").Append(" order by [商品编号]")
        Dim dr As OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString, dr)
            Dt = New DataTable
            Dim sqlrd_dt_dgv = New Class_SQLRD_DT_DGV
            sqlrd_dt_dgv.T_Add_NO = True
            sqlrd_dt_dgv.T_Dgv = DGVfzb
            sqlrd_dt_dgv.T_Dt = Dt
            sqlrd_dt_dgv.T_RowHeadersVisible = False
            sqlrd_dt_dgv.T_SQLreader = dr
            sqlrd_dt_dgv.T_Sumcol_Text = ""
            sqlrd_dt_dgv.T_Sumcol_hjcols = {}
            sqlrd_dt_dgv.T_table_Name = Me.Name & "." & DGVfzb.Name
            sqlrd_dt_dgv.OC_Sqlrd_To_Dgv()
            DGVHeight_Add()
        Catch ex As Exception
            MsgBox("填写辅助查询表失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed whether the fill succeeded or failed.
            If IsNothing(dr) = False Then dr.Close()
        End Try
    End Sub
    Private Sub DGVHeight_Add()
        ' Heights are integers, so each product is converted back with VB rounding: 22 becomes 33,
        ' and 23 × 1.5 = 34.5 becomes 34, since halves round to even.
        Dim bc As Decimal = 1.5
        For i As Integer = 0 To DGVfzb.Rows.Count - 1
            DGVfzb.Rows(i).Height = DGVfzb.Rows(i).Height * bc
        Next
    End Sub
    Private Sub DGVfzb_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVfzb.DoubleClick
        Try
            If DGVfzb.CurrentRow Is Nothing Then Exit Sub
            ' False marks a product loaded from the lookup grid, unlike the number box, which
            ' passes True outside the add-product state.
            Load_Spxx(DGVfzb.CurrentRow.Cells("商品编号").Value.ToString, False)
            Cur_skip()
        Catch ex As Exception
            MsgBox("读取商品信息失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' This parses as (Text = "") = False, so focus returns only when a number was loaded.
            If TxtSpbh.Text = "" = False Then TxtSpbh.Focus()
        End Try
    End Sub

    Private Sub DGVfzb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVfzb.KeyDown
        ' Enter in the lookup grid acts like a double-click; the handler ignores its event
        ' arguments.
        If e.KeyCode = Keys.Enter Then DGVfzb_DoubleClick(Me, Nothing)
    End Sub
#End Region

    Private Sub btnSet_DOC_spbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDOC_Set.Click
        ' The settings menu opens at the cursor's screen position.
        ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)

    End Sub

    ''' <summary>
    ''' Both menu items share this handler, and each flips only its own check mark.
    ''' </summary>
    Private Sub Save_xx_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_xx_ToolStripMenuItem.Click, bh_Add_1_ToolStripMenuItem.Click
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        item.Checked = Not item.Checked
    End Sub


    Private Sub BtnChg_kc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChg_kc.Click
        Dim spbh As String = TxtSpbh.Text
        ' A number not yet stored must first be saved as a new product; declining or a failed save
        ' stops the stock change.
        If SP.is_Exist_Spbh(spbh) = False Then
            If MessageBox.Show("当前商品编号【" & spbh & "】不存在，是否要保存为新商品？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
            If Save_Add(False, True) = False Then Exit Sub
        End If
        '原始数据得出：括号
        Dim sp_spbh As String = ""
        Dim sp_ywyid As Int32 = -1
        Dim sp_ywymc() As String = Nothing
        Dim sp_cklx_mc As String = ""
        Dim sp_cklx_id As Int32 = -1
        Dim sp_cklx() As String = Nothing
        ' The values read from the color/size grid are passed back to it when it is refreshed
        ' after the dialog.
        get_yscm_from_dgv(sp_ywyid, sp_spbh, sp_ywymc, sp_cklx_id, sp_cklx_mc, sp_cklx)
        '调用
        Dim frm As New frmDoc_Chgkcsl(TxtSpbh.Text, cmbck.Text)
        ' The color/size grid is refreshed in table or row mode depending on the option button.
        ' The cost price is copied from the dialog, but only on OK with a non-empty number.
        If frm.ShowDialog() = DialogResult.OK And TxtSpbh.Text <> "" Then
            DgvYsCm.Disp_Data(IIf(optdisp_table.Checked, "表格", "行"), "单选", spbh, cmbck.Text, True, True, False, True, sp_cklx, sp_ywymc)
            Txtcbj.Text = frm.Txtcbj.Text
        End If
        frm.Dispose()
    End Sub

    Private Sub Timelivdog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timelivdog.Tick
        ' Each tick calls Check_Liv_Flag(True).
        WindowsApplication1.MyLiv.living.Check_Liv_Flag(True)
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click

        WindowsApplication1.MyProg.Mdl_公共子程序.Show_Help("商品档案")
    End Sub

    Private Sub Btnhelp_FDJG_Use_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnhelp_FDJG_Use.Click
        WindowsApplication1.MyProg.Mdl_公共子程序.Show_Help("门店说明")
    End Sub


    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim frm As frmDgvMenu
        ' Opens the column settings menu for the lookup grid at the cursor, under the same layout
        ' key used when the grid is filled.
        frm = New frmDgvMenu(Me, DGVfzb, Name & "." & DGVfzb.Name, Nothing, Nothing)
        frm.Left = MousePosition.X
        frm.Top = MousePosition.Y
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Chkfzb_Lock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkfzb_Lock.CheckedChanged
        Try

            ' Checking or unchecking the lock returns focus to the lookup grid; any error from
            ' Focus is ignored.
            DGVfzb.Focus()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub 光标模式更改零售价ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 光标模式更改零售价方式ToolStripMenuItem.Click
        光标模式更改零售价方式ToolStripMenuItem.Checked = Not 光标模式更改零售价方式ToolStripMenuItem.Checked

    End Sub
    ''' <summary>
    ''' Focus jumps to the retail price only when the form is visible, the price box is enabled, the
    ''' cursor-mode menu item is checked, and both number and name are filled.
    ''' </summary>
    Private Sub Cur_skip()
        If Me.Visible = True And Txtlsj.Enabled = True Then
            If 光标模式更改零售价方式ToolStripMenuItem.Checked = True Then
                If TxtSpbh.Text <> "" And Txtspmc.Text <> "" Then Txtlsj.Focus()
            End If
        End If
    End Sub
#Region "图片控制"
    Private Sub btnpic_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpic_select.Click
        Dim frm As New OpenFileDialog
        ' The dialog starts from the current picture path. Cancel leaves both the path and the
        ' picture unchanged.
        frm.InitialDirectory = txtpic_filename.Text
        frm.Filter = "图片文件|*.jpg;*.bmp;*.gif;*.png"
        frm.FilterIndex = 1
        If frm.ShowDialog() = DialogResult.OK Then
            txtpic_filename.Text = frm.FileName
        Else
            Exit Sub
        End If
        Disp_pic()

    End Sub
    ''' <summary>
    ''' A file that fails to load clears the picture, and the function still returns True because
    ''' the inner Catch handles the error.
    ''' </summary>
    Private Function Disp_pic() As Boolean

        Try
            Try
                picsp.Load(txtpic_filename.Text)
            Catch ex As Exception
                picsp.Image = Nothing
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function

    Private Sub btnpic_cls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpic_cls.Click
        picsp.Image = Nothing
        txtpic_filename.Text = ""

    End Sub

    Private Sub btnpic_allscreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpic_allscreen.Click
        ' The full-screen viewer shares the same Image object and size mode as the small picture
        ' box, so nothing is reloaded from disk.
        Dim frm As New Form
        Dim pic As New PictureBox
        frm.Controls.Add(pic)
        pic.Image = picsp.Image
        pic.Dock = DockStyle.Fill
        frm.WindowState = FormWindowState.Maximized
        pic.SizeMode = picsp.SizeMode
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnlook_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook_all.Click
        Dim frm As New frmFrom_Report
        frm.pandisp_text.Visible = False
        ' The report form binds the same data source as the color/size grid, and its heading shows
        ' the product number and name.
        frm.DGV.DataSource = DgvYsCm.DataSource
        frm.Text = "颜色尺码"
        frm.LBmain.Text = TxtSpbh.Text & "," & Txtspmc.Text
        frm.ShowDialog()
        frm.Dispose()

    End Sub
#End Region

    Private Sub BtnPrnyscm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrnyscm.Click
        ' The layout key ends with the table-mode flag, as in "...DgvYsCmTrue", so table and row
        ' display keep separate print settings.
        Dim FRM_PRNDGV As New frmprndgv(DgvYsCm, Name & "." & DgvYsCm.Name & optdisp_table.Checked.ToString, "颜色尺码", "")
        If FRM_PRNDGV Is Nothing OrElse FRM_PRNDGV.IsDisposed Then Exit Sub
        ' Export to Excel is enabled only when OC_Check_Ygqx grants the "导出商品" permission.
        FRM_PRNDGV.btnoutxls.Enabled = OC_Check_Ygqx("导出商品", False, "")
        FRM_PRNDGV.ShowDialog()

        FRM_PRNDGV.Dispose()
    End Sub

End Class
