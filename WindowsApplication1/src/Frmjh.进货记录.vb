' Handles the purchase-entry form's side panels and item entry: context-menu commands on the main
' grid, a per-item purchase history grid with a stored-price grid, moving to neighbouring
' documents, and adding item rows from a typed code or a selection button. Clicking a row in DGV
' passes its item code to Dgvjhjr_Load, which caches it in Cur_Spbh so a repeat click on the same
' item skips the query. The checkbox and the summary/detail radio buttons force a reload with the
' cached code. Option Compare Text makes string comparisons in this file, such as Cur_Spbh = spbh,
' case-insensitive.
Option Compare Text
Imports System.Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyTempSave
Imports WindowsApplication1.mdl_业务单据表格
Imports WindowsApplication1.Mdl_数据库相关
Imports WindowsApplication1.Mdl_单据打开_删除
Imports WindowsApplication1.Mdl_全局变量
Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves four menu items by matching the sender's Name against each; an unmatched
    ''' sender leaves tagstr empty when DGV_Mouse_Right is called.
    ''' </summary>
    Private Sub 复制商品编号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
复制商品名称ToolStripMenuItem.Click, 复制商品编号ToolStripMenuItem.Click, _
查看商品ToolStripMenuItem.Click, 复制条形码ToolStripMenuItem.Click
        Dim tagstr As String = ""
        Select Case DirectCast(sender, ToolStripMenuItem).Name
            Case 查看商品ToolStripMenuItem.Name
                tagstr = "查看商品"
            Case 复制商品编号ToolStripMenuItem.Name
                tagstr = "复制商品编号"
            Case 复制商品名称ToolStripMenuItem.Name
                tagstr = "复制商品名称"
            Case 复制条形码ToolStripMenuItem.Name
                tagstr = "复制条形码"
        End Select
        DGV_Mouse_Right(DGV, tagstr)
    End Sub
    ''' <summary>
    ''' Fills dgvjhjr with the item's purchase history and dgvdocjginfo with its stored prices. With
    ''' ReDisp_Flag False the call returns early when spbh equals the cached code, so clicking the
    ''' same row twice runs one query; True forces the reload after a display option changes. An
    ''' empty code or an unchecked box clears both grids but still updates Cur_Spbh, so a later
    ''' forced reload uses the new code.
    ''' </summary>
    Private Sub Dgvjhjr_Load(spbh As String, ReDisp_Flag As Boolean)
        Dim Dr As OleDb.OleDbDataReader = Nothing
        If ReDisp_Flag = False Then
            If Cur_Spbh = spbh Then Exit Sub
        End If
        Cur_Spbh = spbh
        If Cur_Spbh = "" Then '如果是空行
            dgvjhjr.DataSource = Nothing
            dgvdocjginfo.DataSource = Nothing
            Exit Sub
        End If
        If chkdisp_jhjr.Checked = False Then
            dgvjhjr.DataSource = Nothing
            dgvdocjginfo.DataSource = Nothing
            Exit Sub
        End If
        SqlStr = New StringBuilder '生成sql语句
        Try
            Dim MySqlrd_Dt_Dgv As New Class_SQLRD_DT_DGV '中间变量
            Dim Sumcol_Text As String = ""
            Dim Sumcols() As String
            Dim dt As New DataTable
            ' Summary mode reads one row per supplier from the unit-price table joined to supplier
            ' names; detail mode reads the 20 newest stock-movement rows of this document type.
            ' Both modes alias the supplier column as 供应商, so the same Sumcol_Text labels the
            ' total row, and each sums its own quantity column.
            If optdisp_jhjr_hz.Checked Then
                SqlStr = New StringBuilder
                SqlStr.Append("select gys.[供应商],[单价] as [进货价],[数量] as [进货数],[日期] as [最后发生日期]")
                SqlStr.Append(" from [wj进货单价] dj left join [供应商信息] gys on dj.供应商编号=gys.供应商编号")
                ' Single quotes are doubled so that a code like A'1 stays inside the SQL string
                ' literal.
                SqlStr.Append(" where [商品编号]='").Append(Cur_Spbh.Replace("'", "''")).Append("'")
                SqlStr.Append(" order by dj.[供应商编号]")
                Sumcol_Text = "供应商"
                ReDim Sumcols(0)
                Sumcols(0) = "进货数"
            Else
                SqlStr = New StringBuilder
                SqlStr.Append("select top 20 [日期],单位名称 as 供应商,单价,数量,单据编号 from [库存动态表] where  [商品编号]='" & Cur_Spbh.Replace("'", "''") & "' and 业务='" & mdl_全局变量.YwDj_Type.Jh_zsd & "' order by [日期] desc ")
                Sumcol_Text = "供应商"
                ReDim Sumcols(0)
                Sumcols(0) = "数量"
            End If
            CNmain.RunSql(SqlStr.ToString(), Dr)
            dt = New DataTable
            ' The helper gets its table, reader and grid first, then its three steps run in order:
            ' fill the table from the reader, append the total row, then bind the table to the
            ' grid.
            MySqlrd_Dt_Dgv.T_Dt = dt '先放入DT数组
            MySqlrd_Dt_Dgv.T_SQLreader = Dr
            MySqlrd_Dt_Dgv.T_Dgv = dgvjhjr
            MySqlrd_Dt_Dgv.T_Sumcol_Text = Sumcol_Text
            MySqlrd_Dt_Dgv.T_Sumcol_hjcols = Sumcols
            MySqlrd_Dt_Dgv.T_Add_NO = False '是否自动增加序号
            MySqlrd_Dt_Dgv.T_RowHeadersVisible = False  '分组后不需要表头
            MySqlrd_Dt_Dgv.T_table_Name = ""
            MySqlrd_Dt_Dgv.OC_SQLreader_fill_DT() '从DR中读到DT
            MySqlrd_Dt_Dgv.OC_DT_Add_SumRow()
            MySqlrd_Dt_Dgv.OC_Dt_To_Dgv() '再放入DGV
            dgvjhjr.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            '-------------显示进货价格-------
            Dim Myspdoc_dt As DataTable = New DataTable
            ' The price panel is a label/value table with nine fixed rows; counts share the
            ' Decimal value column, so the "0.00" format set below also shows quantities with two
            ' decimals.
            Myspdoc_dt.Columns.Add("档案设定价", GetType(String))
            Myspdoc_dt.Columns.Add("单价", GetType(Decimal))
            Sp.SP_Read(spbh, False)
            Dim row As DataRow = Myspdoc_dt.NewRow
            row("档案设定价") = "进货价"
            row("单价") = Sp.Spxx.Jhj
            Myspdoc_dt.Rows.Add(row)
            row = Myspdoc_dt.NewRow
            row("档案设定价") = "最后进货价"
            row("单价") = Sp.Spxx.Zhjhj
            Myspdoc_dt.Rows.Add(row)
            row = Myspdoc_dt.NewRow
            row("档案设定价") = "总进货数"
            row("单价") = Sp.Spxx.TotalJhSL
            Myspdoc_dt.Rows.Add(row)
            row = Myspdoc_dt.NewRow
            row("档案设定价") = "总销售数"
            row("单价") = Sp.Spxx.TotalSaleSL
            Myspdoc_dt.Rows.Add(row)
            row = Myspdoc_dt.NewRow
            row("档案设定价") = "零售价"
            row("单价") = Sp.Spxx.Lsj
            Myspdoc_dt.Rows.Add(row)
            row = Myspdoc_dt.NewRow
            row("档案设定价") = "零售折扣"
            row("单价") = Sp.Spxx.Lszk
            Myspdoc_dt.Rows.Add(row)
            row = Myspdoc_dt.NewRow
            row("档案设定价") = "最低零售折扣"
            row("单价") = Sp.Spxx.ZdLszk
            Myspdoc_dt.Rows.Add(row)
            row = Myspdoc_dt.NewRow
            row("档案设定价") = "会员价"
            row("单价") = Sp.Spxx.Hyj
            Myspdoc_dt.Rows.Add(row)
            row = Myspdoc_dt.NewRow
            row("档案设定价") = "批发价"
            row("单价") = Sp.Spxx.Pfj
            Myspdoc_dt.Rows.Add(row)

            dgvdocjginfo.DataSource = Myspdoc_dt
            dgvdocjginfo.DefaultCellStyle.Format = "0.00"
            dgvdocjginfo.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            dgvdocjginfo.Columns("档案设定价").Width = 120
            dgvdocjginfo.Columns("单价").Width = 80
        Catch ex As Exception
            MsgBox("显示进货价格信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed whether the load succeeds or fails, and the cursor is reset to
            ' default on both paths.
            If Not IsNothing(Dr) Then Dr.Close()
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub DGV_Click(sender As Object, e As EventArgs) Handles DGV.Click
        If DGV.CurrentRow Is Nothing Then Exit Sub
        ' Passing False means that repeated clicks on the same item reuse what is already shown.
        Dgvjhjr_Load(OC_DbFiledVal_Ret_StrVal(DGV.CurrentRow.Cells("商品编号").Value.ToString), False)
    End Sub
    Private Sub chkdisp_jhjr_CheckedChanged(sender As Object, e As EventArgs) Handles chkdisp_jhjr.CheckedChanged
        ' The grid and both options follow the checkbox. On check, the history reloads with force
        ' for the cached code, because any load made while the box was unchecked only cleared the
        ' grids.
        dgvjhjr.Visible = chkdisp_jhjr.Checked
        optdisp_jhjr_mx.Visible = chkdisp_jhjr.Checked
        optdisp_jhjr_hz.Visible = chkdisp_jhjr.Checked
        If chkdisp_jhjr.Checked Then Dgvjhjr_Load(Cur_Spbh, True)
    End Sub
    Private Sub 查看本单的结算记录ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 查看本单的结算记录ToolStripMenuItem.Click
        Look_Dj_Js_History(YwDj_Type.Jh_zsd, Txtdjbh.Text)
    End Sub

    Private Sub btnFind_dj_Click(sender As Object, e As EventArgs) Handles btnFind_dj.Click
        Dim Fm As New Frmjh_Find
        If Fm Is Nothing OrElse Fm.IsDisposed Then Exit Sub
        ' Show opens the find window modelessly, so this form stays usable while it is open.
        Fm.Show()
    End Sub
    Private Sub Uc_Gys1_TabIndexChanged(sender As Object, e As EventArgs) Handles Uc_Gys1.TabIndexChanged
        ' On a supplier change, lbgys_qkxx and Txtgyslsh are refreshed for the selected code, the
        ' unit name is updated, and the payment deadline becomes the document date plus the
        ' supplier's day count (e.g. 30 gives a date 30 days after DTPrq).
        lbgys_qkxx.Text = GYS.Get_Sqqk(Uc_Gys1.GetBh, Txtdjbh.Text)
        Txtgyslsh.Text = GYS.Get_New_GysLsh(Uc_Gys1.GetBh)
        Chg_dwmc(TempSave_Djbh_Rq, Uc_Gys1.Getmc)
        dtpfkqx.Value = DTPrq.Value.AddDays(GYS.Gys_Read_Fkqx(Uc_Gys1.GetBh))
    End Sub
    Private Sub btnupdj_Click(sender As Object, e As EventArgs) Handles btnupdj.Click
        ' Moves to the document before ("up") or after ("down") the current number within the same
        ' document type.
        Look_dj_UpORDown(YwDj_Type.Jh_zsd, Txtdjbh.Text, "up")
    End Sub

    Private Sub btnnextdj_Click(sender As Object, e As EventArgs) Handles btnnextdj.Click
        Look_dj_UpORDown(YwDj_Type.Jh_zsd, Txtdjbh.Text, "down")
    End Sub

    Private Sub optdisp_jhjr_hz_CheckedChanged(sender As Object, e As EventArgs) Handles optdisp_jhjr_hz.CheckedChanged, optdisp_jhjr_mx.CheckedChanged
        Dim Rd = DirectCast(sender, RadioButton)
        ' Switching options raises CheckedChanged on both buttons, one unchecking and one
        ' checking, so a reload can run twice. Hidden buttons are ignored, so nothing loads while
        ' the history panel is turned off.
        If Not Rd.Visible Then Exit Sub
        Dgvjhjr_Load(Cur_Spbh, True)
    End Sub

    Private Sub TxtSpbh_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSpbh.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TxtSpbh.Text = "" Then Exit Sub
        ' The lookup runs only on Enter with non-empty text. TH_Flag selects 减少 or 增加 as the
        ' direction text and is also passed as the last argument.
        Dim Ret_Val() As _Ret_Input_Val = Spbh_TxtKeyDown(YwDj_Type.Jh_zsd, Uc_Gys1.GetBh, "表格", "多选", IIf(TH_Flag, "减少", "增加"), "like", TxtSpbh.Text, cmbck.Text, False, False, True, True, TH_Flag)
        If Not IsNothing(Ret_Val) Then
            ' Each returned entry is appended as a row; when the lookup returns Nothing, no rows
            ' are added, but the box is still cleared and refocused.
            For i = 0 To Ret_Val.GetUpperBound(0)
                Add_row(Ret_Val(i), False, True)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub

    Private Sub BtnSelect_spbh_Click(sender As Object, e As EventArgs) Handles BtnSelect_spbh.Click
        ' Follows the Enter path with the button's lookup, which takes no "like" match argument;
        ' the box text is passed as it stands, even when empty.
        Dim Ret_Val() As _Ret_Input_Val = Spbh_BtnSelect(YwDj_Type.Jh_zsd, Uc_Gys1.GetBh, "表格", "多选", IIf(TH_Flag, "减少", "增加"), TxtSpbh.Text, cmbck.Text, False, False, True, True, TH_Flag)
        If Not IsNothing(Ret_Val) Then
            For i = 0 To Ret_Val.GetUpperBound(0)
                Add_row(Ret_Val(i), False, True)
            Next
        End If
        TxtSpbh.Text = ""
        TxtSpbh.Focus()
    End Sub
End Class
