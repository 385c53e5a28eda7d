' Receipt entry for customer debts. The user picks a customer, and Find_sp lists that customer's
' open wholesale, other-income and expense documents in one grid together with the customer's
' balances. Per-row receipt and rounding edits go through Dr_Js and Dr_ql into JE_Row_Chg, which
' keeps the total boxes and the grid's last (sum) row in step. update_ysje then shows how much of
' the receipt comes from prepayment. save_dj writes the receipt, each source document and the
' customer balance in one transaction and then re-lists; Load_Dj instead shows a saved receipt and
' locks the form with Lock_All.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyDJBH.Mdl_单据编号

Public Class frmsk
#Region "变量"
    ''' <summary>
    ''' Grid helper kept as a field because the column-header handler reuses the same instance that
    ''' Find_sp bound to DGV.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim SqlStr As New System.Text.StringBuilder
    ''' <summary>
    ''' Cur_khbh is the customer whose documents are currently in the grid. Check_Save compares it
    ''' with the picker so saving is blocked after the customer is changed without re-listing, and
    ''' save_dj writes against it rather than the picker.
    ''' </summary>
    Dim Dt As New DataTable, Cur_khbh As String = ""
#End Region

    ''' <summary>
    ''' Without the view permission the form closes during construction; with view but without the
    ''' receipt permission it opens with saving disabled.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
        '检查权限
        If Not OC_Check_Ygqx("销售收款_查看", True, "") Then
            Me.Close()
        Else
            If Not OC_Check_Ygqx("销售收款", False, "") Then
                BtnSave.Enabled = False
            End If
        End If
    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Clear_val()
    End Sub

    ''' <summary>
    ''' Resets to a blank receipt: a fresh document number, the current date, store and operator,
    ''' and every amount box set to a formatted zero. JE_Row_Chg(4) zeros the receipt and rounding
    ''' totals, and the later JE_Row_Chg(5) changes no totals but refreshes the sum row and
    ''' prepayment labels from the zeroed boxes.
    ''' </summary>
    Private Sub Clear_val()
        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Skd, False, True)
        Fill_JSFS(cmbjsfs, YwDj_Type.Jh_zsd, False)
        DTPrq.Value = Now()
        cmbdjbz.Text = "" : txtjqbh.Text = ""
        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh
        Fill_Ywdjbz(cmbdjbz)
        Uc_kh1.Fill_Val(False, btndisp)
        JE_Row_Chg(4, Nothing, 0, 0)
        txtxsqk.Text = 0.ToString(LOA_Str_dj_xsd)
        txtysje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtdqqk.Text = 0.ToString(LOA_Str_dj_xsd)
        txthjsk.Text = 0.ToString(LOA_Str_dj_xsd)
        txthjql.Text = 0.ToString(LOA_Str_dj_xsd)
        txtjyqk.Text = 0.ToString(LOA_Str_dj_xsd)
        JE_Row_Chg(5, Nothing, 0, 0)
        txtYdd_je.Text = ""
        txtYdd_num.Text = ""
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' A print form already disposed during construction is skipped instead of shown.
        Dim Frm = New frmprndgv(DGV, Me.Name & "." & DGV.Name, "销售收款", "")
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

#Region "列出单据"

    ''' <summary>
    ''' Lists the selected customer's open documents, resets all receipt and rounding values to zero
    ''' and fills the balance boxes used by update_ysje and save_dj. The grid's last row is always
    ''' the sum row, which later code relies on.
    ''' </summary>
    Public Sub Find_sp()
        ' Cur_khbh is set before the empty check, so an unselected customer also clears it.
        Cur_khbh = Uc_kh1.GetBh
        If Cur_khbh = "" Then
            MsgBox("请先选择客户！")
            Exit Sub
        End If
        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Skd, False, True)
        Dim KH = New Class_Kh, Ysje As Decimal, New_qkje As Decimal, Ysk As Decimal, Qkje As Decimal, Cqqk As Decimal
        ' Get_kh_Je returns the customer amounts by reference. txtxsqk shows Ysje − Ysk − Qkje
        ' (e.g. 1000 − 300 − 50 = 650), while txtysje and txtdqqk receive the two values that
        ' update_ysje and save_dj read as prepayment balance and current debt.
        KH.Get_kh_Je(Uc_kh1.GetBh, Ysje, Ysk, New_qkje, Qkje, Cqqk)
        txtxsqk.Text = (Ysje - Ysk - Qkje).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
        txtysje.Text = New_qkje.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
        txtdqqk.Text = Cqqk.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
        ' Totals restart at zero because every row's receipt and rounding is reset to 0 further
        ' down.
        txthjsk.Text = 0.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
        txthjql.Text = 0.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
        update_ysje()
        Dim Sumcol_Text As String = "单据编号"
        Dim Sumcol_hjcols() As String = {"合计金额", "已收金额", "去零金额", "未收金额", "本次收款", "本次去零", "剩余欠款"}
        Dim SQL_Read As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Sqlstr_zb As String = ""
            '查找预订单信息
            Sqlstr_zb = ""
            ' First query gives the count and total of this customer's pending orders, shown in
            ' the two order boxes.
            Sqlstr_zb = "select count(单据编号) as djnum,sum(合计金额) as je"
            Sqlstr_zb += " from   [批发待审核单总表] "
            Sqlstr_zb += " where [客户编号]='" & Replace(Uc_kh1.GetBh, "'", "''") & "'"
            If Not IsNothing(SQL_Read) Then SQL_Read.Close()
            CNmain.RunSql(Sqlstr_zb.ToString, SQL_Read)
            SQL_Read.Read()
            txtYdd_je.Text = OC_DbFiledVal_Ret_DecimalVal(SQL_Read("je")).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            txtYdd_num.Text = OC_DbFiledVal_Ret_IntegetVal(SQL_Read("djnum")).ToString
            SQL_Read.Close()
            ' Wholesale documents of the customer that are not voided, with received, rounding and
            ' outstanding renamed to the grid's column names. Unless chkdisp_all is ticked only
            ' rows with nonzero outstanding are kept, and a value in TxtPf_Djbh narrows the list
            ' to that one document number.
            Sqlstr_zb = "select 日期, 业务类型,单据编号,收款期限,合计金额,已收款 as 已收金额,去零 as 去零金额,应收款 as 未收金额,单据备注"
            Sqlstr_zb += " from   [批发总表] "
            Sqlstr_zb += " where [客户编号]='" & Replace(Uc_kh1.GetBh, "'", "''") & "'"
            If chkdisp_all.Checked = False Then Sqlstr_zb += " and [应收款]<>0"
            If TxtPf_Djbh.Text <> "" Then Sqlstr_zb += " and [单据编号] ='" & Replace(TxtPf_Djbh.Text, "'", "''") & "'"
            Sqlstr_zb += " and [作废]='" & YwDj_Zt.YXDJ & "'"

            '其它收入资金
            Dim Sqlstr_Qtsr As String = ""
            ' Other-income rows are listed with every amount negated, so a stored outstanding of
            ' 80 appears as −80 and lowers the total owed. save_dj multiplies by −1 again when
            ' writing back.
            Sqlstr_Qtsr = "select distinct 日期,'" & YwDj_Type.Qtsr & "' as 业务类型,单据编号  ,'' as 收款期限,合计金额*-1,已收款*-1 as 已收金额,去零*-1 as 去零金额,应收款*-1 as 未收金额,单据备注"
            Sqlstr_Qtsr += " from   [其它收入] "
            Sqlstr_Qtsr += " where 单位类型='客户' and 单位类型_单位编号='" & Replace(Uc_kh1.GetBh, "'", "''") & "'"
            If chkdisp_all.Checked = False Then Sqlstr_Qtsr += " and [应收款]<>0"
            If TxtPf_Djbh.Text <> "" Then Sqlstr_Qtsr += " and [单据编号] ='" & Replace(TxtPf_Djbh.Text, "'", "''") & "'"

            Dim Sqlstr_Fyzc As String = ""
            ' Expense rows map their paid and payable columns onto the received and outstanding
            ' names so all three selects line up column by column for UNION ALL.
            Sqlstr_Fyzc = "select distinct 日期,'" & YwDj_Type.Fyzc & "' as 业务类型,单据编号  ,'' as 收款期限,合计金额,已付款 as 已收金额,去零 as 去零金额,应付款 as 未收金额,单据备注"
            Sqlstr_Fyzc += " from   [费用支出] "
            Sqlstr_Fyzc += " where 单位类型='客户' and 单位类型_单位编号='" & Replace(Uc_kh1.GetBh, "'", "''") & "'"
            If chkdisp_all.Checked = False Then Sqlstr_Fyzc += " and [应付款]<>0"
            If TxtPf_Djbh.Text <> "" Then Sqlstr_Fyzc += " and [单据编号] ='" & Replace(TxtPf_Djbh.Text, "'", "''") & "'"
            ' The three sets are combined and sorted by date and document number; the combined
            ' column names come from the first select.
            Sqlstr_zb = "(" & Sqlstr_zb & ") union all (" & Sqlstr_Qtsr & ") union all (" & Sqlstr_Fyzc & ")"
            Sqlstr_zb += " order by [日期],[单据编号]"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(Sqlstr_zb.ToString, SQL_Read)
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = SQL_Read
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            '添加“本次收款”列
            Dt.Columns.Add("本次收款", GetType(Decimal))
            Dt.Columns.Add("本次去零", GetType(Decimal))
            Dt.Columns.Add("剩余欠款", GetType(Decimal))
            Dt.Columns.Add("点击结清", GetType(String))
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            '设置可编辑列
            DGV.ReadOnly = False
            Dim coli As Integer
            For coli = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(coli).Name
                    Case "本次收款", "本次去零"
                        DGV.Columns(coli).ReadOnly = False
                    Case Else
                        DGV.Columns(coli).ReadOnly = True
                End Select
            Next
            DGV.Rows(DGV.Rows.Count - 1).ReadOnly = True
            '设置缺省值
            Dim Rowi As Integer
            ' Each row starts with zero receipt and rounding and a remaining debt equal to its
            ' outstanding amount. The sum row gets a different settle caption, set at the end.
            For Rowi = 0 To DGV.Rows.Count - 1
                DGV.Rows(Rowi).Cells("本次收款").Value = 0
                DGV.Rows(Rowi).Cells("本次去零").Value = 0
                DGV.Rows(Rowi).Cells("剩余欠款").Value = DGV.Rows(Rowi).Cells("未收金额").Value
                If Rowi <> DGV.Rows.Count - 1 Then DGV.Rows(Rowi).Cells("点击结清").Value = "点击结清"
            Next

            ' The remark column is editable only with the remark permission. This must be set
            ' before OC_Set_DGV_InputCol_Backcolor, which reads the same flag to pick its colour.
            DGV.Columns("单据备注").ReadOnly = Not OC_Check_Ygqx("批发销售_正式单_修改备注", False, "")
            OC_Set_DGV_InputCol_Backcolor()
            ' Pushes the zero totals into the sum row and recomputes its remaining debt.
            JE_Row_Chg(5, Nothing, 0, 0)
            DGV.Rows(DGV.Rows.Count - 1).Cells("点击结清").Value = "点击全部结清"
            DGV.Columns("单据备注").DisplayIndex = DGV.ColumnCount - 1
        Catch ex As Exception
            MsgBox("查找收款单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed here on both the success and error paths.
            If Not IsNothing(SQL_Read) Then SQL_Read.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
#End Region

    Private Sub BtnLook_Ydd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook_Ydd.Click
        Find_ydd()
    End Sub

    ''' <summary>
    ''' Shows the customer's non-voided pending orders in a separate read-only dialog with a sum row
    ''' over 合计金额. It uses its own helper and DataTable, so the main grid and Dt are left untouched.
    ''' </summary>
    Private Sub Find_ydd()
        Cur_khbh = Uc_kh1.GetBh
        If Cur_khbh = "" Then
            MsgBox("请先选择客户！")
            Exit Sub
        End If
        '添加合计行
        Dim Sumcol_Text As String = "单据编号"
        Dim Sumcol_hjcols() As String = {"合计金额"}
        Dim SQL_Read As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Frm As New frmDgv(YwDj_Type.Pf_ydd)
            Dim Sqlstr_zb As String = ""
            Sqlstr_zb = ""
            Sqlstr_zb = "select 日期,  业务类型,单据编号,收款期限,合计金额 "
            Sqlstr_zb += " from   [批发待审核单总表] "
            Sqlstr_zb += " where [客户编号]='" & Replace(Uc_kh1.GetBh, "'", "''") & "'"
            Sqlstr_zb += " and [作废]='" & YwDj_Zt.YXDJ & "'"
            Sqlstr_zb += " order by [日期],[单据编号]"
            CNmain.RunSql(Sqlstr_zb.ToString, SQL_Read)
            Dim Ydd_Dt As New DataTable
            Dim CLass_Ydd_Dgv As New Class_SQLRD_DT_DGV
            CLass_Ydd_Dgv.T_Dt = Ydd_Dt
            CLass_Ydd_Dgv.T_SQLreader = SQL_Read
            CLass_Ydd_Dgv.T_Dgv = Frm.DGV
            CLass_Ydd_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Ydd_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Ydd_Dgv.T_Add_NO = True
            CLass_Ydd_Dgv.T_RowHeadersVisible = True
            CLass_Ydd_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Ydd_Dgv.OC_SQLreader_fill_DT()
            CLass_Ydd_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Ydd_Dgv.OC_Dt_To_Dgv()
            Frm.DGV.ReadOnly = True
            Frm.Text = Uc_kh1.Getmc & "的销售待审核单"
            Frm.LBmain.Text = Frm.Text
            Frm.ShowDialog()
            Frm.Dispose()
        Catch ex As Exception
            MsgBox("列出预订单失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(SQL_Read) Then SQL_Read.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Greys every column the user cannot type into; the remark column stays white only while its
    ''' ReadOnly flag is off.
    ''' </summary>
    Private Sub OC_Set_DGV_InputCol_Backcolor()
        Dim coli As Integer
        For coli = 0 To DGV.Columns.Count - 1
            If DGV.Columns(coli).Name <> "本次收款" And _
            DGV.Columns(coli).Name <> "本次去零" And _
            DGV.Columns(coli).Name <> "单据备注" Then
                DGV.Columns(coli).DefaultCellStyle.BackColor = Color.WhiteSmoke
            End If
        Next
        If DGV.Columns("单据备注").ReadOnly Then DGV.Columns("单据备注").DefaultCellStyle.BackColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' A click in the settle column on a data row clears its rounding and sets its receipt to the
    ''' full outstanding amount, leaving remaining debt at 0. A click on the sum row does this for
    ''' every row, the sum row included. Dr_ql runs first so Dr_Js computes the remaining debt with
    ''' the rounding already at 0.
    ''' </summary>
    Private Sub DGV_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseClick
        ' The grid is read-only after Load_Dj, which disables settling.
        If DGV.ReadOnly Then Exit Sub
        Dim Rowi As Integer = e.RowIndex
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub '右键点击列头前，先左键单击列头，否则会导致错误
        Dim ColName As String = DGV.Columns(e.ColumnIndex).Name.ToString

        Select Case ColName
            Case "点击结清"
                Dim dr As DataGridViewRow
                Try
                    If e.RowIndex = DGV.Rows.Count - 1 Then
                        For Each dr In DGV.Rows
                            Dr_ql(dr, 0)
                            Dr_Js(dr, dr.Cells("未收金额").Value)
                        Next
                    Else
                        Dr_ql(DGV.Rows(e.RowIndex), 0)
                        Dr_Js(DGV.Rows(e.RowIndex), DGV.Rows(e.RowIndex).Cells("未收金额").Value)
                    End If
                Catch ex As Exception
                    MsgBox("点击结清错误:", MsgBoxStyle.Information)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Sets a row's receipt and recomputes its remaining debt with the row's current rounding.
    ''' Example: outstanding 100, old receipt 30, rounding 5, new receipt 60 gives remaining 100 −
    ''' 60 − 5 = 35, and JE_Row_Chg(3) moves the receipt total by 60 − 30 = 30. Old values are read
    ''' before the cell is overwritten so the delta is correct.
    ''' </summary>
    Private Sub Dr_Js(ByVal Dr As DataGridViewRow, ByVal Jsje As Decimal)
        Dim Jsje_old As Decimal = 0, Qlje_old As Decimal = 0
        If IsNumeric(Dr.Cells("本次收款").Value) Then Jsje_old = Dr.Cells("本次收款").Value
        If IsNumeric(Dr.Cells("本次去零").Value) Then Qlje_old = Dr.Cells("本次去零").Value
        Dr.Cells("本次收款").Value = Jsje
        Dr.Cells("剩余欠款").Value = Dr.Cells("未收金额").Value - Jsje - Qlje_old
        JE_Row_Chg(3, Dr, Jsje_old, Qlje_old)
    End Sub

    ''' <summary>
    ''' Mirror of Dr_Js for the rounding cell: receipt is kept and rounding replaced. Example:
    ''' outstanding 100, receipt 60, new rounding 2 gives remaining 38, and the rounding total moves
    ''' by the difference from the old rounding.
    ''' </summary>
    Private Sub Dr_ql(ByVal Dr As DataGridViewRow, ByVal Qlje As Decimal)
        Dim Jsje_old As Decimal = 0, Qlje_old As Decimal = 0
        If IsNumeric(Dr.Cells("本次收款").Value) Then Jsje_old = Dr.Cells("本次收款").Value
        If IsNumeric(Dr.Cells("本次去零").Value) Then Qlje_old = Dr.Cells("本次去零").Value
        Dr.Cells("本次去零").Value = Qlje
        Dr.Cells("剩余欠款").Value = Dr.Cells("未收金额").Value - Jsje_old - Qlje
        JE_Row_Chg(3, Dr, Jsje_old, Qlje_old)
    End Sub

    ''' <summary>
    ''' Runs as a cell is left, before the typed value is committed, and updates the row using that
    ''' typed value. A blank entry counts as 0. Non-numeric text makes CDec throw, so the edit is
    ''' cancelled and focus stays in the cell.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly Then Exit Sub
        Dim Je As Decimal = 0

        Try
            Dim ColName As String = DGV.Columns(e.ColumnIndex).Name.ToString
            Select Case ColName
                Case "本次收款"
                    If e.FormattedValue.ToString <> "" Then Je = CDec(e.FormattedValue.ToString)
                    Dr_Js(DGV.Rows(e.RowIndex), Je)
                Case "本次去零"
                    If e.FormattedValue.ToString <> "" Then Je = CDec(e.FormattedValue.ToString)
                    Dr_ql(DGV.Rows(e.RowIndex), Je)
            End Select
        Catch ex As Exception
            e.Cancel = True
            MsgBox("要求录入数字！", MsgBoxStyle.Information)
        End Try
    End Sub

    '合计行计算
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Souskje As Decimal, ByVal Souqlje As Decimal)
        ' Row_Proc 1 adds the row's receipt and rounding to the totals and 2 subtracts them. 3
        ' replaces the row's previous values (Souskje, Souqlje) with its current ones, 4 zeros
        ' both totals and 5 changes nothing. Example for 3: total 50, row changed from 20 to 35
        ' gives 50 − 20 + 35 = 65.
        Dim tmp1 As Decimal = 0, tmp2 As Decimal = 0
        Dim zje1 As Decimal = 0, zje2 As Decimal = 0, tmpi As Integer
        ' Running totals live only in the two text boxes; non-numeric text there counts as 0.
        If IsNumeric(txthjsk.Text) Then zje1 = txthjsk.Text
        If IsNumeric(txthjql.Text) Then zje2 = txthjql.Text
        Select Case Row_Proc
            Case 1
                If IsNumeric(dr.Cells("本次收款").Value) Then tmp1 = dr.Cells("本次收款").Value
                If IsNumeric(dr.Cells("本次去零").Value) Then tmp2 = dr.Cells("本次去零").Value
                txthjsk.Text = (zje1 + tmp1).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                ' The rounding total is formatted with OC_format_Num, while the receipt total uses
                ' LOA_Str_dj_xsd.
                txthjql.Text = (zje2 + tmp2).ToString(Mdl_全局变量.OC_format_Num)
            Case 3
                If IsNumeric(dr.Cells("本次收款").Value) Then tmp1 = dr.Cells("本次收款").Value
                If IsNumeric(dr.Cells("本次去零").Value) Then tmp2 = dr.Cells("本次去零").Value
                txthjsk.Text = (zje1 - Souskje + tmp1).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                txthjql.Text = (zje2 - Souqlje + tmp2).ToString(Mdl_全局变量.OC_format_Num)
            Case 2
                If IsNumeric(dr.Cells("本次收款").Value) Then tmp1 = dr.Cells("本次收款").Value
                If IsNumeric(dr.Cells("本次去零").Value) Then tmp2 = dr.Cells("本次去零").Value
                txthjsk.Text = (zje1 - tmp1).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                txthjql.Text = (zje2 - tmp2).ToString(Mdl_全局变量.OC_format_Num)
            Case 4
                txthjsk.Text = 0.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                txthjql.Text = 0.ToString(Mdl_全局变量.OC_format_Num)
            Case 5
                '不执行动作，只更新欠款结余情况
        End Select
        ' Every mode then copies the totals into the sum row and sets its remaining debt to its
        ' outstanding minus receipt minus rounding. The row-count guard covers an empty grid
        ' before any listing.
        If DGV.Rows.Count > 0 Then
            DGV.Rows(DGV.Rows.Count - 1).Cells("本次收款").Value = CDec(txthjsk.Text)
            DGV.Rows(DGV.Rows.Count - 1).Cells("本次去零").Value = CDec(txthjql.Text)
            DGV.Rows(DGV.Rows.Count - 1).Cells("剩余欠款").Value = DGV.Rows(DGV.Rows.Count - 1).Cells("未收金额").Value - DGV.Rows(DGV.Rows.Count - 1).Cells("本次收款").Value - DGV.Rows(DGV.Rows.Count - 1).Cells("本次去零").Value
        End If
        update_ysje()
    End Sub

    ''' <summary>
    ''' Splits the receipt total between prepayment and cash and shows the balance after this
    ''' receipt. Example: prepayment 100, receipt 150, rounding 5, current debt 500 gives 100 from
    ''' prepayment, 50 in cash and a balance of 500 − 5 − 50 = 445. With a receipt of 60 instead,
    ''' cash is 0 and the balance is 500 − 5 = 495.
    ''' </summary>
    Private Sub update_ysje()
        lbysje_use1.Text = ""
        lbysje_use2.Text = ""
        ' These conversions from text throw unless the boxes hold numbers, which Clear_val and
        ' Find_sp ensure by writing formatted values.
        Dim YsjeAL As Decimal = txtysje.Text
        Dim ThJSK As Decimal = txthjsk.Text
        Dim Dqje As Decimal = txtdqqk.Text
        Dim ThQlje As Decimal = txthjql.Text
        If YsjeAL > 0 Then
            If ThJSK >= YsjeAL Then
                lbysje_use1.Text = "【从预收款扣:" & txtysje.Text
                lbysje_use2.Text = "【实际只收到:" & (ThJSK - YsjeAL).ToString(Mdl_全局变量.LOA_Str_dj_xsd) & "】"
                txtjyqk.Text = (Dqje - ThQlje - (ThJSK - YsjeAL)).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            Else
                lbysje_use1.Text = "【从预收款扣:" & ThJSK.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
                lbysje_use2.Text = "【实际只收到:" & 0.ToString(Mdl_全局变量.LOA_Str_dj_xsd) & "】"
                txtjyqk.Text = (Dqje - ThQlje).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            End If
            ' The remaining prepayment never shows as negative; 0.00 is shown once the receipt
            ' uses all of it.
            lbysje_use1.Text += "，预收款剩余:" & IIf((YsjeAL - ThJSK) <= 0, "0.00", (YsjeAL - ThJSK).ToString(Mdl_全局变量.LOA_Str_dj_xsd)) & "】"
        Else
            ' Without prepayment the whole receipt and the rounding reduce the debt: 500 − 150 − 5
            ' = 345.
            txtjyqk.Text = (Dqje - ThJSK - ThQlje).ToString(Mdl_全局变量.LOA_Str_dj_xsd)
        End If
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Passes header clicks to the helper that owns the bound table.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        ' The grid settings menu opens at the mouse position.
        Dim DgvSet_frm = New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        DgvSet_frm.Left = MousePosition.X
        DgvSet_frm.Top = MousePosition.Y
        DgvSet_frm.ShowDialog()
        DgvSet_frm.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the source document of the selected row; the sum row is rejected like no selection.
    ''' Grids from Load_Dj carry 业务单据编号, while those from Find_sp carry 单据编号.
    ''' </summary>
    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlook.Click
        Dim djbh As String = "", Ywlx As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        If DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        If Check_DGV_ColName_Exist_Flag(DGV, "业务单据编号") Then
            djbh = DGV.CurrentRow.Cells("业务单据编号").Value.ToString
        Else
            djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        End If
        Ywlx = DGV.CurrentRow.Cells("业务类型").Value.ToString
        Look_YWDJ(Ywlx, djbh, False, False)
    End Sub

    Private Sub btndisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndisp.Click
        Find_sp()
    End Sub

    ''' <summary>
    ''' Checks in order: customer exists, customer unchanged since listing, settlement method
    ''' chosen, and at least one data row besides the sum row.
    ''' </summary>
    Private Function Check_Save() As Boolean
        If Uc_kh1.Check_kh_Exist() = False Then
            MsgBox("您还没有选择客户，不能保存！")
            Uc_kh1.cmbkh.Focus()
            Return False
        End If
        If Uc_kh1.GetBh() <> Cur_khbh Then
            MessageBox.Show("您当前选择的客户与表格中的单据不相符，请重新列出单据 或是 选择单据的客户！")
            Uc_kh1.cmbkh.Focus()
            Return False
        End If
        If cmbjsfs.Text = "" Then
            MsgBox("您还没有选择结算方式，不能保存！")
            cmbjsfs.Focus()
            Return False
        End If
        If DGV.DataSource Is Nothing Or DGV.Rows.Count <= 1 Then
            MessageBox.Show("您还没有列出单据，不能保存！")
            btndisp.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The button is disabled during the save so a second click cannot start another one, and it is
    ''' re-enabled in Finally whatever the outcome.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            If Not BtnSave.Enabled Then Exit Sub
            BtnSave.Enabled = False
            save_dj()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("单据保存操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            BtnSave.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after commit. Failed checks, a rejected date or a No answer return False
    ''' before any transaction is opened.
    ''' </summary>
    Private Function save_dj() As Boolean

        If Not Check_Save() Then Return False
        If Not END_QCJZ(False) Then Return False
        If Check_JZ_Date(DTPrq.Value) = False Then Exit Function
        If MessageBox.Show("您确认保存吗？", "保存", MessageBoxButtons.YesNo) = DialogResult.No Then Return False
        Cursor = Cursors.WaitCursor
        ' The source-document updates, Skd_Add and Kh_Je_Chg all run in this one transaction.
        ' Save_Err or any exception rolls all of them back.
        CNmain.BeginTransaction()
        Try
            Dim YsjeAL As Decimal = txtysje.Text
            Dim ThJSK As Decimal = txthjsk.Text
            Dim ThQlje As Decimal = txthjql.Text
            '销售收款 主表
            Dim Zb As New _DJStruct_Skd_ZB
            Zb.djbh = ""
            Zb.DjType = YwDj_Type.Skd
            Zb.DjType_djbh = ""
            Zb.DwType = YwDj_DwType.Kh
            Zb.DwType_Dwbh = Cur_khbh
            ' Splits the receipt total between cash (Skje) and prepayment (Dec_YSkje). Prepayment
            ' 100 with receipt 150 gives 50 and 100; prepayment 200 gives 0 and 150; no prepayment
            ' gives 150 and 0.
            If YsjeAL <= 0 Then
                Zb.Skje = ThJSK
                Zb.Dec_YSkje = 0
            ElseIf YsjeAL >= ThJSK Then
                Zb.Skje = 0
                Zb.Dec_YSkje = ThJSK
            Else
                Zb.Skje = ThJSK - YsjeAL
                Zb.Dec_YSkje = YsjeAL
            End If
            Zb.StoreName = OC_Curr_StoreName
            Zb.Jsr = OC_Curr_Gh
            Zb.Jsfs = cmbjsfs.Text
            Zb.Qlje = ThQlje
            Zb.DjJe = 0
            Zb.Rq = DTPrq.Value
            Zb.Jqbh = OC_Curr_jqbh
            '构建备注
            '综合备注
            If YsjeAL <= 0 Then
                Zb.Bz = cmbdjbz.Text
            ElseIf YsjeAL >= ThJSK Then
                Zb.Bz = "从预收款中扣除:" & txthjsk.Text & ",  " & cmbdjbz.Text
            Else
                Zb.Bz = "从预收款中扣除:" & txtysje.Text & ",实际只收取:" & (ThJSK - YsjeAL).ToString(Mdl_全局变量.LOA_Str_dj_xsd) & "  " & cmbdjbz.Text
            End If


            ' Upper bound Rows.Count − 2 excludes the sum row, giving one detail per listed row,
            ' with Xh recording grid order.
            Dim Djmx_dr As DataGridViewRow, Mx(DGV.Rows.Count - 2) As _DJStruct_Skd_mx
            Dim i As Integer
            For i = 0 To DGV.Rows.Count - 2
                Djmx_dr = DGV.Rows(i)
                Mx(i).Bcskje = Djmx_dr.Cells("本次收款").Value
                Mx(i).BcQlje = Djmx_dr.Cells("本次去零").Value
                Mx(i).djbh = ""
                Mx(i).Skqx = Djmx_dr.Cells("收款期限").Value
                Mx(i).Ywlx = Djmx_dr.Cells("业务类型").Value.ToString
                Mx(i).Ywlx_djbh = Djmx_dr.Cells("单据编号").Value.ToString
                Mx(i).New_Qkje = CDec(Djmx_dr.Cells("剩余欠款").Value)
                Mx(i).Rq = CDate(Djmx_dr.Cells("日期").Value)
                Mx(i).Sou_Qkje = CDec(Djmx_dr.Cells("未收金额").Value)
                Mx(i).Xh = i
                Mx(i).Zje = Djmx_dr.Cells("合计金额").Value
                '更新原销售单、其它收入的欠款情况
                SqlStr = New System.Text.StringBuilder
                Select Case Mx(i).Ywlx
                    Case YwDj_Type.Qtsr
                        SqlStr.Append("update [其它收入] set [已收款]=[已收款]+" & Mx(i).Bcskje * -1 & " ,[去零]=[去零]+" & Mx(i).BcQlje * -1 & " ,[应收款]=" & Mx(i).New_Qkje * -1 & ",单据备注='" & Replace(Djmx_dr.Cells("单据备注").Value.ToString, "'", "''") & "',结算方式='" & Replace(cmbjsfs.Text, "'", "''") & "' where [单据编号]='" & Replace(Mx(i).Ywlx_djbh, "'", "''") & "'")
                    Case YwDj_Type.Fyzc
                        SqlStr.Append("update [费用支出] set [已付款]=[已付款]+" & Mx(i).Bcskje & " ,[去零]=[去零]+" & Mx(i).BcQlje & " ,[应付款]=" & Mx(i).New_Qkje & ",单据备注='" & Replace(Djmx_dr.Cells("单据备注").Value.ToString, "'", "''") & "',结算方式='" & Replace(cmbjsfs.Text, "'", "''") & "' where [单据编号]='" & Replace(Mx(i).Ywlx_djbh, "'", "''") & "'")
                    Case Else
                        SqlStr.Append("update [批发总表] set [已收款]=[已收款]+" & Mx(i).Bcskje & " ,[去零]=[去零]+" & Mx(i).BcQlje & " ,[应收款]=" & Mx(i).New_Qkje & ",单据备注='" & Replace(Djmx_dr.Cells("单据备注").Value.ToString, "'", "''") & "',结算方式='" & Replace(cmbjsfs.Text, "'", "''") & "' where [单据编号]='" & Replace(Mx(i).Ywlx_djbh, "'", "''") & "'")
                End Select
                CNmain.RunSql(SqlStr.ToString)
            Next
            '保存单据
            Dim Out_Djbh As String = ""
            ' Skd_Add stores header and details; an empty returned number is treated as failure
            ' and rolls back.
            Out_Djbh = Skd_Add(Zb, Mx)
            If Out_Djbh = "" Then GoTo Save_Err
            Txtdjbh.Text = Out_Djbh
            '更新客户欠款
            Dim kh_class = New Class_Kh
            ' With prepayment, the prepayment change passed is −min(prepayment, receipt), e.g.
            ' −100 for prepayment 100 and receipt 150. Otherwise it is 0.
            If YsjeAL > 0 Then
                If kh_class.Kh_Je_Chg(Cur_khbh, 0, ThJSK, CDec(IIf(YsjeAL >= ThJSK, ThJSK * -1, YsjeAL * -1)), ThQlje) = False Then
                    GoTo Save_Err
                End If
            Else
                If kh_class.Kh_Je_Chg(Cur_khbh, 0, ThJSK, 0, ThQlje) = False Then
                    GoTo Save_Err
                End If
            End If
            CNmain.Commit()
            MsgBox("单据保存操作成功！")
            ' Re-listing after commit shows the new outstanding amounts, and Find_sp also replaces
            ' the saved number in Txtdjbh with a fresh one.
            btndisp_Click(btndisp, Nothing)
            save_dj = True
            Exit Function
' Reached only through GoTo; the success path leaves at the Exit Function above.
Save_Err:
            CNmain.Rollback()
            save_dj = False
            Exit Function
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据保存操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            save_dj = False
            Exit Function
        Finally
            Me.Cursor = Cursors.Default

        End Try
    End Function

    ''' <summary>
    ''' Shows a saved receipt: the header row fills the form, then the details are read in 序号 order
    ''' with a sum row over the five amount columns. An unknown number gives a message and False.
    ''' Lock_All runs in both the Try and the Finally, so the form ends read-only even after a
    ''' failure.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String) As Boolean
        Load_Dj = False
        SqlStr = New System.Text.StringBuilder
        SqlStr.Append("select * from [收款单]")
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
        Me.Cursor = Cursors.WaitCursor
        Dim QkAl As _Ret_Input_Val
        Dim KH = New Class_Kh
        Dim TMP1 As Decimal
        Dim SQLjjrd_tmp As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString(), SQLjjrd_tmp)
            ' A missing receipt is reported here before any field is changed.
            If SQLjjrd_tmp.HasRows = False Then
                If Not IsNothing(SQLjjrd_tmp) Then SQLjjrd_tmp.Close()
                Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Exit Function
            End If
            SQLjjrd_tmp.Read()
            Uc_kh1.SetBh(SQLjjrd_tmp("单位类型_单位编号"))
            Txtdjbh.Text = SQLjjrd_tmp("单据编号")
            cmbdjbz.Text = SQLjjrd_tmp("单据备注")
            cmbjsfs.Text = SQLjjrd_tmp("结算方式")
            DTPrq.Value = SQLjjrd_tmp("日期")
            txtgh.Text = SQLjjrd_tmp("经手人")
            txtStoreName.Text = SQLjjrd_tmp("门店名称")
            txtjqbh.Text = SQLjjrd_tmp("机器编号")

            TMP1 = SQLjjrd_tmp("收款金额") : txthjsk.Text = TMP1.ToString(LOA_Str_dj_xsd)
            TMP1 = SQLjjrd_tmp("去零金额") : txthjql.Text = TMP1.ToString(LOA_Str_dj_xsd)
            ' The prepayment split is not recalculated for a saved receipt, so its labels are
            ' hidden.
            lbysje_use1.Visible = False
            lbysje_use2.Visible = False

            SQLjjrd_tmp.Close()


            SqlStr = New System.Text.StringBuilder
            SqlStr.Append("select 日期,业务类型,业务单据编号,收款期限,总金额,原欠款金额,本次收款,本次去零,余下欠款 from [收款单明细]")
            SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("' order by [序号]")
            CNmain.RunSql(SqlStr.ToString(), SQLjjrd_tmp)
            Dim CLass_Sql_Dgv = New Class_SQLRD_DT_DGV


            Dim Sumcol_Text As String = "业务单据编号"
            Dim Sumcol_hjcols() As String = {"总金额", "原欠款金额", "本次收款", "本次去零", "余下欠款"}
            Dt = New DataTable
            CLass_Sql_Dgv.T_Dt = Dt
            CLass_Sql_Dgv.T_SQLreader = SQLjjrd_tmp
            CLass_Sql_Dgv.T_Dgv = DGV
            CLass_Sql_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Sql_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Sql_Dgv.T_Add_NO = True
            CLass_Sql_Dgv.T_RowHeadersVisible = False
            CLass_Sql_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Sql_Dgv.OC_SQLreader_fill_DT()
            CLass_Sql_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Sql_Dgv.OC_Dt_To_Dgv()


            Lock_All()
            Load_Dj = True
            Exit Function
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Load_Dj = False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(SQLjjrd_tmp) Then SQLjjrd_tmp.Close()
            Lock_All()
        End Try
    End Function

    ''' <summary>
    ''' Switches to view-only mode. The grid click and validating handlers also exit once
    ''' DGV.ReadOnly is set.
    ''' </summary>
    Private Sub Lock_All()
        BtnSave.Visible = False
        btndisp.Visible = False
        chkdisp_all.Visible = False
        DTPrq.Enabled = False
        cmbjsfs.Enabled = False
        cmbdjbz.Enabled = False
        TxtPf_Djbh.Enabled = False
        DGV.ReadOnly = True
        Uc_kh1.LockAll()
    End Sub

    Private Sub btnreadme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhelp.Click
        Show_Help("批发销售")
    End Sub

    Private Sub btnFind_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind_dj.Click
        ' The search form opens non-modally, leaving this form usable.
        Dim Frm = New frmsk_find
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.Show()
    End Sub

    Private Sub me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F5 opens the search only while its button is visible and enabled, so a locked or
            ' restricted form ignores the key.
            Case Keys.F5
                If btnFind_dj.Visible And btnFind_dj.Enabled = True Then
                    btnFind_dj_Click(Me, Nothing)
                End If
        End Select
    End Sub
End Class
