Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyDJ
''' <summary>
''' Supplier payment form: it lists a supplier's unsettled purchase, other-income and expense
''' documents in one grid, lets the user enter a payment and a rounding amount per document, keeps
''' running totals in the text boxes and a summary row, and saves a payment document inside a
''' transaction. Load_Dj shows a saved payment read-only.
''' </summary>
Public Class frmfk
    ''' <summary>
    ''' Grid loader shared between Find_sp and the column-header sort handler, so sorting works on
    ''' the table that Find_sp last bound.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim SqlStr As New Text.StringBuilder
    Dim Dt As New DataTable
    ''' <summary>
    ''' Supplier number whose documents are currently listed. Check_Save compares it with the
    ''' selected supplier, so a save cannot post one supplier's rows against another.
    ''' </summary>
    Dim Cur_Gysbh As String = ""
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' Without view permission the form closes and Exit Sub skips Clear_val. Without edit
        ' permission the form stays open but saving is disabled.
        If OC_Check_Ygqx("采购付款_查看", True) = False Then Me.Close() : Exit Sub
        If OC_Check_Ygqx("采购付款") = False Then Me.BtnSave.Enabled = False
        Clear_val()
    End Sub
    ''' <summary>
    ''' Resets the form for a new payment. Every amount box is set to a formatted zero before
    ''' JE_Row_Chg runs, because update_yfje converts txtyfje, txthjfk, txtdqqk and txthjql with
    ''' CDec and would fail on empty text.
    ''' </summary>
    Private Sub Clear_val()
        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Fkd)
        Fill_JSFS(cmbjsfs, YwDj_Type.Jh_zsd, False)
        DTPrq.Value = Now()
        cmbdjbz.Text = ""
        txtStoreName.Text = OC_Curr_StoreName
        txtgh.Text = OC_Curr_Gh
        Fill_Ywdjbz(cmbdjbz)
        Uc_Gys1.Fill_Val(False, btndisp)
        txtcgqk.Text = 0.ToString(LOA_Str_dj_xsd)
        txtyfje.Text = 0.ToString(LOA_Str_dj_xsd)
        txtdqqk.Text = 0.ToString(LOA_Str_dj_xsd)
        txthjfk.Text = 0.ToString(LOA_Str_dj_xsd)
        txthjql.Text = 0.ToString(LOA_Str_dj_xsd)
        txtjyqk.Text = 0.ToString(LOA_Str_dj_xsd)
        ' Mode 5 leaves the totals unchanged. It only copies them into the summary row when rows
        ' exist and then refreshes the prepayment labels.
        JE_Row_Chg(5, Nothing, 0, 0)
        txtYdd_je.Text = ""
        txtYdd_num.Text = ""
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The layout key Me.Name & "." & DGV.Name is the same one given to the grid loader as
        ' T_table_Name, so printing and display refer to the same grid settings.
        Dim Dlg As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "采购付款", "")
        If Dlg Is Nothing OrElse Dlg.IsDisposed Then
        Else
            Dlg.ShowDialog()
            Dlg.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Lists the selected supplier's open documents and sets up the editable grid. Totals are
    ''' refreshed first, then the pending-review summary is read, then the combined listing is
    ''' built; each step reuses the same reader variable, closing it before the next query.
    ''' </summary>
    Public Sub Find_sp()
        ' Recording the supplier here is what later lets Check_Save detect a supplier change made
        ' after listing.
        Cur_Gysbh = Uc_Gys1.GetBh()
        If Cur_Gysbh = "" Then
            MsgBox("请先选择供应商！")
            Exit Sub
        End If

        Txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Fkd)
        Dim Sj_Jhzje As Decimal, sj_yfk As Decimal, sjqlje As Decimal, sj_dkkje As Decimal, sj_zhye As Decimal
        Dim GysCls As New Class_GYS
        GysCls.Get_Gys_Je(Uc_Gys1.GetBh(), Sj_Jhzje, sj_yfk, sjqlje, sj_dkkje, sj_zhye)
        ' Purchase debt is gross purchases less paid and deducted amounts, e.g. 1000 - 300 - 50
        ' shows 650.
        txtcgqk.Text = (Sj_Jhzje - sj_yfk - sj_dkkje).ToString(LOA_Str_dj_xsd)
        ' This box is the prepayment balance that update_yfje and save_dj draw on first.
        txtyfje.Text = (sjqlje).ToString(LOA_Str_dj_xsd)
        txtdqqk.Text = (sj_zhye).ToString(LOA_Str_dj_xsd)
        txthjfk.Text = 0.ToString(LOA_Str_dj_xsd)
        txthjql.Text = 0.ToString(LOA_Str_dj_xsd)
        ' Payment and rounding totals were just zeroed, so this shows the untouched balance and
        ' the full prepayment.
        update_yfje()
        Dim m As String
        m = "单据编号"
        Dim bHjcol() As String
        ' Columns summed into the summary row, including the three input columns added after the
        ' table is filled.
        bHjcol = New String() {"合计金额", "已付金额", "去零金额", "未付金额", "本次付款", "本次去零", "剩余欠款"}
        '-----------------------------------------------
        Dim StrSql As String = ""
        Dim cmd As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            '带审核单总表 
            StrSql = "" : StrSql = "select count(单据编号) as djnum,sum(合计金额) as je"
            StrSql &= " from   [进货待审核单总表] "
            StrSql &= " where [供应商编号]='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
            If Not IsNothing(cmd) Then cmd.Close()
            CNmain.RunSql(StrSql.ToString, cmd)
            cmd.Read()
            txtYdd_je.Text = OC_DbFiledVal_Ret_DecimalVal(cmd("je")).ToString(LOA_Str_dj_xsd)
            txtYdd_num.Text = OC_DbFiledVal_Ret_IntegetVal(cmd("djnum")).ToString()
            '进货总表
            StrSql = "" : StrSql = "select 日期,  业务类型,单据编号,付款期限,合计金额,已付款 as 已付金额,去零 as 去零金额,应付款 as 未付金额,单据备注"
            StrSql &= " from   [进货总表] "
            StrSql &= " where [供应商编号]='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
            ' Unless "show all" is ticked, fully settled documents are left out.
            If chkdisp_all.Checked = False Then StrSql &= " and [应付款]<>0"
            If TxtJh_Djbh.Text <> "" Then StrSql &= " and [单据编号] ='" & Replace(TxtJh_Djbh.Text, "'", "''") & "'"
            StrSql &= " and [作废]='" & YwDj_Zt.YXDJ & "'"
            '其它收入---生成付款单
            Dim StrSql_qt As String = ""
            ' Other-income rows are labelled with the Qtsr type constant, which save_dj later uses
            ' to route the update to the right table.
            StrSql_qt = "" : StrSql_qt = "select distinct 日期,'" & YwDj_Type.Qtsr & "' as 业务类型,单据编号  ,'' as 收款期限,合计金额,已收款 as 已收金额,去零 as 去零金额,应收款 as 未收金额,单据备注"
            StrSql_qt &= " from   [其它收入] "
            StrSql_qt &= " where 单位类型='供应商' and 单位类型_单位编号='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
            If chkdisp_all.Checked = False Then StrSql_qt &= " and [应收款]<>0"
            If TxtJh_Djbh.Text <> "" Then StrSql_qt &= " and [单据编号] ='" & Replace(TxtJh_Djbh.Text, "'", "''") & "'"
            '费用支出
            Dim StrSql_Fy As String = ""
            ' Expense amounts are negated so that money owed to the supplier offsets purchase
            ' debt. For example, an expense with 200 outstanding appears as -200 and lowers the
            ' summary total.
            StrSql_Fy = "" : StrSql_Fy = "select distinct 日期,'" & YwDj_Type.Fyzc & "' as 业务类型,单据编号  ,'' as 收款期限,合计金额 * -1,已付款 * -1 as 已收金额,去零 * -1 as 去零金额,应付款 * -1 as 未收金额,单据备注"
            StrSql_Fy &= " from   [费用支出] "
            StrSql_Fy &= " where 单位类型='供应商' and 单位类型_单位编号='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
            If chkdisp_all.Checked = False Then StrSql_Fy &= " and [应付款]<>0"
            If TxtJh_Djbh.Text <> "" Then StrSql_Fy &= " and [单据编号] ='" & Replace(TxtJh_Djbh.Text, "'", "''") & "'"

            StrSql = "(" & StrSql & ") union all (" & StrSql_qt & ") union all (" & StrSql_Fy & ")"
            StrSql &= " order by [日期],[单据编号]"
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            If Not IsNothing(cmd) Then cmd.Close()
            CNmain.RunSql(StrSql.ToString, cmd)
            ' A new table per listing, so columns added below never duplicate those of an earlier
            ' run.
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt : CLass_Dgv.T_SQLreader = cmd
            CLass_Dgv.T_Dgv = DGV : CLass_Dgv.T_Sumcol_Text = m : CLass_Dgv.T_Sumcol_hjcols = bHjcol : CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_SQLreader_fill_DT()

            ' The input and result columns are added after the reader fills the table but before
            ' the summary row is appended, so the summary row also receives these columns.
            Dt.Columns.Add("本次付款", GetType(Decimal))
            Dt.Columns.Add("本次去零", GetType(Decimal))
            Dt.Columns.Add("剩余欠款", GetType(Decimal)) : Dt.Columns.Add("点击结清", GetType(String))
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            DGV.ReadOnly = False
            Dim K As Integer
            ' Only the two amount columns are opened for input. Every other column is locked here,
            ' and the remark column is reconsidered just below.
            For K = 0 To DGV.Columns.Count - 1
                Select Case DGV.Columns(K).Name
                    Case "本次付款", "本次去零"
                        DGV.Columns(K).ReadOnly = False
                    Case Else
                        DGV.Columns(K).ReadOnly = True
                End Select
            Next
            ' The last row is the summary row; it stays read-only and is rewritten only by
            ' JE_Row_Chg.
            DGV.Rows(DGV.Rows.Count - 1).ReadOnly = True
            ' Each row starts with no payment and no rounding, so its remaining debt equals its
            ' unpaid amount. The summary row takes the unpaid total the same way but gets no
            ' per-row settle label.
            For K = 0 To DGV.Rows.Count - 1
                DGV.Rows(K).Cells("本次付款").Value = 0 : DGV.Rows(K).Cells("本次去零").Value = 0
                DGV.Rows(K).Cells("剩余欠款").Value = DGV.Rows(K).Cells("未付金额").Value
                If K <> DGV.Rows.Count - 1 Then DGV.Rows(K).Cells("点击结清").Value = "点击结清"
            Next
            ' The remark column becomes editable only for users with the remark-edit right. The
            ' colouring call after it depends on this setting.
            DGV.Columns("单据备注").ReadOnly = Not OC_Check_Ygqx("采购进货_正式单_修改备注")
            OC_Set_DGV_InputCol_Backcolor()
            ' Writes the zeroed totals into the summary row before its settle-all label is set.
            JE_Row_Chg(5, Nothing, 0, 0)
            DGV.Rows(DGV.Rows.Count - 1).Cells("点击结清").Value = "点击全部结清"
            DGV.Columns("单据备注").DisplayIndex = DGV.ColumnCount - 1
        Catch ex As Exception
            MsgBox("查找付款单出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(cmd) Then cmd.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub
    Private Sub BtnLook_Ydd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLook_Ydd.Click
        Find_ydd()
    End Sub
    ''' <summary>
    ''' Shows this supplier's purchase documents awaiting review in a separate read-only dialog;
    ''' nothing on the payment form changes except the Dt field.
    ''' </summary>
    Private Sub Find_ydd()
        Cur_Gysbh = Uc_Gys1.GetBh()
        If Cur_Gysbh = "" Then
            MsgBox("请先选择供应商！")
            Exit Sub
        End If
        '-----------------------------------------------
        Dim bHjcol() As String
        '-----------------------------------------------
        Dim m As String, n As String = ""
        m = "单据编号" : bHjcol = New String() {"合计金额"}
        Dim cmd As OleDb.OleDbDataReader = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try

            Dim Dlg_Dgv As New frmDgv(YwDj_Type.Jh_ydd)

            Dim StrSql_pgd As String = ""
            StrSql_pgd = "" : StrSql_pgd = "select 日期,  业务类型,单据编号,付款期限,合计金额 "
            StrSql_pgd &= " from   [进货待审核单总表] "
            StrSql_pgd &= " where [供应商编号]='" & Replace(Uc_Gys1.GetBh(), "'", "''") & "'"
            StrSql_pgd &= " and [作废]='" & YwDj_Zt.YXDJ & "'"
            StrSql_pgd &= " order by [日期],[单据编号]"
            CNmain.RunSql(StrSql_pgd.ToString, cmd)
            ' A local loader is used, so the field that the main grid's header sort relies on is
            ' left untouched.
            Dim CLass_Dgv As New Class_SQLRD_DT_DGV
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt : CLass_Dgv.T_SQLreader = cmd
            CLass_Dgv.T_Dgv = Dlg_Dgv.DGV : CLass_Dgv.T_Sumcol_Text = m : CLass_Dgv.T_Sumcol_hjcols = bHjcol : CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            Dlg_Dgv.DGV.ReadOnly = True
            Dlg_Dgv.Text = Uc_Gys1.Getmc() & "的采购待审核单"
            Dlg_Dgv.LBmain.Text = Dlg_Dgv.Text
            Dlg_Dgv.ShowDialog()
            Dlg_Dgv.Dispose()

        Catch ex As Exception
            MsgBox("列出预订单失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(cmd) Then cmd.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Greys every column the user cannot type into. It must run after the remark column's
    ''' read-only flag is set, because it reads that flag.
    ''' </summary>
    Private Sub OC_Set_DGV_InputCol_Backcolor()
        Dim K As Integer
        For K = 0 To DGV.Columns.Count - 1
            If DGV.Columns(K).Name <> "本次付款" And DGV.Columns(K).Name <> "本次去零" And DGV.Columns(K).Name <> "单据备注" Then
                DGV.Columns(K).DefaultCellStyle.BackColor = Color.WhiteSmoke
            End If
        Next
        If DGV.Columns("单据备注").ReadOnly = True Then
            DGV.Columns("单据备注").DefaultCellStyle.BackColor = Color.WhiteSmoke
        End If
    End Sub
    Private Sub DGV_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.CellMouseClick
        ' After Lock_All the grid is read-only, so settle clicks on a loaded payment are ignored.
        If DGV.ReadOnly = True Then Exit Sub
        Dim i As Integer = e.RowIndex
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim ColName As String = DGV.Columns(e.ColumnIndex).Name.ToString

        If ColName = "点击结清" Then

            Try
                ' A click in the summary row settles every row. The summary row is visited too,
                ' but JE_Row_Chg rewrites it from the text-box totals afterwards.
                If e.RowIndex = DGV.Rows.Count - 1 Then
                    For Each dr As DataGridViewRow In DGV.Rows
                        ' Rounding is cleared before the full unpaid amount is paid, so the
                        ' remaining debt becomes unpaid - unpaid - 0 = 0.
                        Dr_ql(dr, 0)
                        Dr_Js(dr, dr.Cells("未付金额").Value)
                    Next
                Else
                    Dr_ql(DGV.Rows(e.RowIndex), 0)
                    Dr_Js(DGV.Rows(e.RowIndex), DGV.Rows(e.RowIndex).Cells("未付金额").Value)
                End If


            Catch ex As Exception
                MsgBox("点击结清错误:", MsgBoxStyle.Information)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Sets a row's payment and recomputes its remaining debt with the row's current rounding. The
    ''' old payment and rounding are read first and passed to JE_Row_Chg so the totals change by the
    ''' difference only. Example: unpaid 500, old payment 100, rounding 20, new payment 300 gives
    ''' remaining 180 and raises the payment total by 200.
    ''' </summary>
    Private Sub Dr_Js(ByVal Dr As DataGridViewRow, ByVal Jsje As Decimal)
        Dim Bcfk As Decimal = 0, Bcql As Decimal = 0
        If IsNumeric(Dr.Cells("本次付款").Value) Then Bcfk = CDec(Dr.Cells("本次付款").Value)
        If IsNumeric(Dr.Cells("本次去零").Value) Then Bcql = CDec(Dr.Cells("本次去零").Value)
        Dr.Cells("本次付款").Value = Jsje : Dr.Cells("剩余欠款").Value = Dr.Cells("未付金额").Value - Jsje - Bcql
        JE_Row_Chg(3, Dr, Bcfk, Bcql)
    End Sub
    ''' <summary>
    ''' Mirror of Dr_Js for the rounding column: the remaining debt becomes unpaid - current payment
    ''' - new rounding, and the totals move by the change.
    ''' </summary>
    Private Sub Dr_ql(ByVal Dr As DataGridViewRow, ByVal Qlje As Decimal)
        Dim Bcfk As Decimal = 0, Bcql As Decimal = 0
        If IsNumeric(Dr.Cells("本次付款").Value) Then Bcfk = CDec(Dr.Cells("本次付款").Value)
        If IsNumeric(Dr.Cells("本次去零").Value) Then Bcql = CDec(Dr.Cells("本次去零").Value)
        Dr.Cells("本次去零").Value = Qlje : Dr.Cells("剩余欠款").Value = Dr.Cells("未付金额").Value - Bcfk - Qlje
        JE_Row_Chg(3, Dr, Bcfk, Bcql)
    End Sub
    ''' <summary>
    ''' Runs before the edited value is committed, so it works from FormattedValue rather than the
    ''' cell value. An empty entry counts as 0.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If DGV.ReadOnly = True Then Exit Sub
        Dim djfk As Decimal = 0
        Try
            Dim ColName As String
            ColName = DGV.Columns(e.ColumnIndex).Name.ToString
            Select Case ColName
                Case "本次付款"
                    If e.FormattedValue.ToString <> "" Then djfk = CDec(e.FormattedValue.ToString)
                    Dr_Js(DGV.Rows(e.RowIndex), djfk)
                Case "本次去零"
                    If e.FormattedValue.ToString <> "" Then djfk = CDec(e.FormattedValue.ToString)
                    Dr_ql(DGV.Rows(e.RowIndex), djfk)
            End Select
        Catch ex As Exception
            ' Any conversion failure cancels validation, which keeps the user in the cell until a
            ' number is entered.
            e.Cancel = True : MsgBox("要求录入数字！", MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the payment and rounding totals in step with row edits. Mode 1 adds a row, 2 subtracts
    ''' it, 3 swaps the old amounts for the row's current ones, 4 zeroes the totals and 5 changes
    ''' nothing. In every mode the totals are then copied into the summary row and the prepayment
    ''' split is refreshed.
    ''' </summary>
    Private Sub JE_Row_Chg(ByVal Row_Proc As Integer, ByVal dr As DataGridViewRow, ByVal Soufkje As Decimal, ByVal Souqlje As Decimal)
        Dim Bcfk As Decimal = 0, Bcql As Decimal = 0
        Dim hjfk As Decimal = 0, hjql As Decimal = 0
        If IsNumeric(txthjfk.Text) Then hjfk = CDec(txthjfk.Text)
        If IsNumeric(txthjql.Text) Then hjql = CDec(txthjql.Text)
        Select Case Row_Proc
            Case 1
                If IsNumeric(dr.Cells("本次付款").Value) Then Bcfk = CDec(dr.Cells("本次付款").Value)
                If IsNumeric(dr.Cells("本次去零").Value) Then Bcql = CDec(dr.Cells("本次去零").Value)
                txthjfk.Text = (hjfk + Bcfk).ToString(LOA_Str_dj_xsd)
                txthjql.Text = (hjql + Bcql).ToString(OC_format_Num)
            Case 3
                If IsNumeric(dr.Cells("本次付款").Value) Then Bcfk = CDec(dr.Cells("本次付款").Value)
                If IsNumeric(dr.Cells("本次去零").Value) Then Bcql = CDec(dr.Cells("本次去零").Value)
                ' Mode 3 example: total 800, row changed from 100 to 300, so the total becomes 800
                ' - 100 + 300 = 1000.
                txthjfk.Text = (hjfk - Soufkje + Bcfk).ToString(LOA_Str_dj_xsd)
                txthjql.Text = (hjql - Souqlje + Bcql).ToString(OC_format_Num)
            Case 2
                If IsNumeric(dr.Cells("本次付款").Value) Then Bcfk = CDec(dr.Cells("本次付款").Value)
                If IsNumeric(dr.Cells("本次去零").Value) Then Bcql = CDec(dr.Cells("本次去零").Value)
                txthjfk.Text = (hjfk - Bcfk).ToString(LOA_Str_dj_xsd)
                txthjql.Text = (hjql - Bcql).ToString(OC_format_Num)
            Case 4
                txthjfk.Text = 0.ToString(LOA_Str_dj_xsd)
                txthjql.Text = 0.ToString(OC_format_Num)
            Case 5
        End Select
        ' The summary row's remaining debt is unpaid total - payment total - rounding total, using
        ' the values just written.
        If DGV.Rows.Count > 0 Then
            DGV.Rows(DGV.Rows.Count - 1).Cells("本次付款").Value = CDec(txthjfk.Text) : DGV.Rows(DGV.Rows.Count - 1).Cells("本次去零").Value = CDec(txthjql.Text)
            DGV.Rows(DGV.Rows.Count - 1).Cells("剩余欠款").Value = DGV.Rows(DGV.Rows.Count - 1).Cells("未付金额").Value - DGV.Rows(DGV.Rows.Count - 1).Cells("本次付款").Value - DGV.Rows(DGV.Rows.Count - 1).Cells("本次去零").Value
        End If
        update_yfje()
    End Sub
    ''' <summary>
    ''' Splits the payment total between prepayment and cash and shows the balance that will remain.
    ''' Only the cash beyond the prepayment, plus the rounding, lowers the current balance. Example:
    ''' prepayment 300, payment 500, rounding 10, balance 2000 gives 300 from prepayment, 200
    ''' actually paid and 2000 - 10 - 200 = 1790 left.
    ''' </summary>
    Private Sub update_yfje()
        lbyfje_use1.Text = "" : lbyfje_use2.Text = ""
        Dim sjset_yfje As Decimal = CDec(txtyfje.Text), Sjzfje As Decimal = CDec(txthjfk.Text), Souql As Decimal = CDec(txtdqqk.Text), setql As Decimal = CDec(txthjql.Text)
        If sjset_yfje > 0 Then
            If Sjzfje >= sjset_yfje Then
                lbyfje_use1.Text = "【从预付款扣:" & txtyfje.Text
                lbyfje_use2.Text = "【实际只付出:" & (Sjzfje - sjset_yfje).ToString(LOA_Str_dj_xsd) & "】"
                txtjyqk.Text = (Souql - setql - (Sjzfje - sjset_yfje)).ToString(LOA_Str_dj_xsd)
            Else
                lbyfje_use1.Text = "【从预付款扣:" & Sjzfje.ToString(LOA_Str_dj_xsd)
                lbyfje_use2.Text = "【实际只付出:" & 0.ToString(LOA_Str_dj_xsd) & "】"
                txtjyqk.Text = (Souql - setql).ToString(LOA_Str_dj_xsd)
            End If
            ' The remaining prepayment is shown as "0.00" once the payment uses it up.
            lbyfje_use1.Text &= "，预付款剩余:" & IIf(sjset_yfje - Sjzfje <= 0, "0.00", (sjset_yfje - Sjzfje).ToString(LOA_Str_dj_xsd)) & "】"
        Else
            ' With no prepayment the whole payment is cash: balance - payment - rounding.
            txtjyqk.Text = (Souql - Sjzfje - setql).ToString(LOA_Str_dj_xsd)
        End If

    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Sorting is delegated to the loader configured by Find_sp.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim Dlg As New frmDgvMenu(Me, DGV)
        ' The settings menu opens at the mouse pointer.
        Dlg.Left = MousePosition.X
        Dlg.Top = MousePosition.Y
        Dlg.ShowDialog()
        Dlg.Dispose()
    End Sub

    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlook.Click
        Dim djbh As String = ""
        If IsNothing(DGV.CurrentRow) Then MsgBox("请先在表格中选择一行！") : Exit Sub
        ' The summary row is not a document, so it is rejected like having no row selected.
        If DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then MsgBox("请先在表格中选择一行！") : Exit Sub
        ' A loaded payment shows the detail column 业务单据编号, while a fresh listing shows 单据编号, so
        ' the column that exists picks the number to open.
        If Check_DGV_ColName_Exist_Flag(DGV, "业务单据编号") Then djbh = DGV.CurrentRow.Cells("业务单据编号").Value.ToString() Else djbh = DGV.CurrentRow.Cells("单据编号").Value.ToString()
        Dim ywlx As String = DGV.CurrentRow.Cells("业务类型").Value.ToString()
        Look_YWDJ(ywlx, djbh, False, False)
    End Sub

    Private Sub btndisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndisp.Click
        Find_sp()
    End Sub
    ''' <summary>
    ''' Save preconditions: a supplier exists, it is the supplier whose documents are listed, a
    ''' settlement method is chosen, and the grid holds at least one document row besides the
    ''' summary row.
    ''' </summary>
    Private Function Check_Save() As Boolean
        If Not Uc_Gys1.Check_gys_Exist Then MsgBox("您还没有选择供应商，不能保存！") : Uc_Gys1.cmbgys.Focus() : Return False
        If Uc_Gys1.GetBh() <> Cur_Gysbh Then
            MessageBox.Show("您当前选择的供应商与表格中的单据不相符，请重新列出单据 或是 选择单据的供应商！")
            Uc_Gys1.cmbgys.Focus() : Return False
        End If
        If cmbjsfs.Text = "" Then MsgBox("您还没有选择结算方式，不能保存！") : cmbjsfs.Focus() : Return False
        If DGV.DataSource Is Nothing Or DGV.Rows.Count <= 1 Then MessageBox.Show("您还没有列出单据，不能保存！") : btndisp.Focus() : Return False
        Return True
    End Function

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            ' Guards against a second click while a save is still running.
            If BtnSave.Enabled = False Then Exit Sub
            BtnSave.Enabled = False '防止重复点击
            save_dj()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("单据保存操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            BtnSave.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Validates, asks for confirmation, then updates every listed source document and adds the
    ''' payment document and the supplier amounts in one transaction. Any failure rolls everything
    ''' back.
    ''' </summary>
    Private Function save_dj() As Boolean
        If Check_Save() = False Then Return False
        If END_QCJZ() = False Then Return False
        If Check_JZ_Date(DTPrq.Value) = False Then Return False
        If MessageBox.Show("您确认保存吗？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return False
        Me.Cursor = Cursors.WaitCursor
        ' The transaction begins only after every check and the confirmation, so an early Return
        ' leaves nothing open.
        CNmain.BeginTransaction()
        Try
            ' Sjzfje here holds the prepayment balance from txtyfje, not the cash paid.
            Dim Sjzfje As Decimal = CDec(txtyfje.Text), hjfk As Decimal = CDec(txthjfk.Text), hjql As Decimal = CDec(txthjql.Text)
            Dim Djstru As _DJStruct_Fkd_ZB = Nothing
            Djstru.djbh = ""
            Djstru.DjType = YwDj_Type.Fkd
            Djstru.DjType_djbh = ""
            Djstru.DwType = YwDj_DwType.Gys
            Djstru.DwType_Dwbh = Cur_Gysbh
            ' The payment draws on the prepayment first. Example: prepayment 300, total payment
            ' 500 gives cash 200 and prepayment 300. With a prepayment of 600, cash is 0 and 500
            ' comes from the prepayment.
            If Sjzfje <= 0 Then
                Djstru.Fkje = hjfk
                Djstru.Dec_YFkje = 0
            Else
                If Sjzfje >= hjfk Then
                    Djstru.Fkje = 0
                    Djstru.Dec_YFkje = hjfk
                Else
                    Djstru.Fkje = hjfk - Sjzfje
                    Djstru.Dec_YFkje = Sjzfje
                End If
            End If
            Djstru.StoreName = OC_Curr_StoreName
            Djstru.Jsr = OC_Curr_Gh
            Djstru.Jsfs = cmbjsfs.Text
            Djstru.Qlje = hjql
            Djstru.DjJe = 0
            Djstru.Rq = DTPrq.Value
            Djstru.Jqbh = OC_Curr_jqbh

            ' The remark records how much came from the prepayment, using the same three cases as
            ' the amount split above.
            If Sjzfje <= 0 Then
                Djstru.Bz = cmbdjbz.Text
            Else
                If Sjzfje >= hjfk Then
                    Djstru.Bz = "从预付款中扣除:" & txthjfk.Text & ",  " & cmbdjbz.Text
                Else
                    Djstru.Bz = "从预付款中扣除:" & txtyfje.Text & ",实际只付出:" & (hjfk - Sjzfje).ToString(LOA_Str_dj_xsd) & "  " & cmbdjbz.Text
                End If
            End If

            ' The upper bound Rows.Count - 2 gives one detail entry per document row and leaves
            ' out the summary row.
            Dim Djstru_mx(DGV.Rows.Count - 2) As _DJStruct_Fkd_mx
            Dim i As Integer, Dr As DataGridViewRow
            For i = 0 To DGV.Rows.Count - 2
                Dr = DGV.Rows(i)
                Djstru_mx(i).BcFkje = Dr.Cells("本次付款").Value
                Djstru_mx(i).BcQlje = Dr.Cells("本次去零").Value
                Djstru_mx(i).djbh = ""
                Djstru_mx(i).Fkqx = CType(Dr.Cells("付款期限").Value, String)
                Djstru_mx(i).Ywlx = Dr.Cells("业务类型").Value.ToString()
                Djstru_mx(i).Ywlx_djbh = Dr.Cells("单据编号").Value.ToString()
                Djstru_mx(i).New_Qkje = Dr.Cells("剩余欠款").Value
                Djstru_mx(i).Rq = Dr.Cells("日期").Value
                Djstru_mx(i).Sou_Qkje = Dr.Cells("未付金额").Value
                Djstru_mx(i).Xh = i
                Djstru_mx(i).Zje = Dr.Cells("合计金额").Value
                SqlStr = New Text.StringBuilder()
                ' Each row's type chooses the source table to update. Paid and rounding amounts
                ' are added to what is already recorded, and the outstanding amount is overwritten
                ' with the row's remaining debt.
                Select Case Djstru_mx(i).Ywlx
                    Case YwDj_Type.Qtsr
                        SqlStr.Append("update [其它收入] set [已收款]=[已收款]+" & Djstru_mx(i).BcFkje & " ,[去零]=[去零]+" & Djstru_mx(i).BcQlje & " ,[应收款]=" & Djstru_mx(i).New_Qkje & ",单据备注='" & Replace(Dr.Cells("单据备注").Value.ToString(), "'", "''") & "',结算方式='" & Replace(cmbjsfs.Text, "'", "''") & "' where [单据编号]='" & Replace(Djstru_mx(i).Ywlx_djbh, "'", "''") & "'")
                    Case YwDj_Type.Fyzc
                        ' Expense rows were negated when listed, so they are negated back. A
                        ' listed payment of -200 adds 200 to the expense's paid amount.
                        SqlStr.Append("update [费用支出] set [已付款]=[已付款]+" & Djstru_mx(i).BcFkje * -1 & " ,[去零]=[去零]+" & Djstru_mx(i).BcQlje * -1 & " ,[应付款]=" & Djstru_mx(i).New_Qkje * -1 & ",单据备注='" & Replace(Dr.Cells("单据备注").Value.ToString(), "'", "''") & "',结算方式='" & Replace(cmbjsfs.Text, "'", "''") & "' where [单据编号]='" & Replace(Djstru_mx(i).Ywlx_djbh, "'", "''") & "'")
                    Case Else
                        SqlStr.Append("update [进货总表] set [已付款]=[已付款]+" & Djstru_mx(i).BcFkje & " ,[去零]=[去零]+" & Djstru_mx(i).BcQlje & " ,[应付款]=" & Djstru_mx(i).New_Qkje & ",单据备注='" & Replace(Dr.Cells("单据备注").Value.ToString(), "'", "''") & "',结算方式='" & Replace(cmbjsfs.Text, "'", "''") & "' where [单据编号]='" & Replace(Djstru_mx(i).Ywlx_djbh, "'", "''") & "'")
                End Select
                CNmain.RunSql(SqlStr.ToString)
            Next
            Dim SK_DJBH As String = ""
            ' An empty number from Fkd_Add means the payment was not added, and the already
            ' updated source documents are rolled back.
            SK_DJBH = Fkd_Add(Djstru, Djstru_mx)
            If SK_DJBH = "" Then GoTo Save_rollback
            Me.Txtdjbh.Text = SK_DJBH
            Dim GysCls As New Class_GYS
            If Sjzfje > 0 Then
                ' The third argument is the payment total and the fourth is minus the prepayment
                ' consumed, e.g. -300 when a prepayment of 300 covers part of a payment of 500.
                If GysCls.Gys_Je_Chg(Cur_Gysbh, 0, hjfk, IIf(Sjzfje >= hjfk, hjfk * -1, Sjzfje * -1), hjql) = False Then GoTo Save_rollback '更新供应商待付款
            Else
                If GysCls.Gys_Je_Chg(Cur_Gysbh, 0, hjfk, 0, hjql) = False Then GoTo Save_rollback '更新供应商待付款
            End If

            CNmain.Commit()
            MsgBox("单据保存操作成功！")
            ' Relisting after the commit shows the new balances and a fresh document number.
            btndisp_Click(btndisp, Nothing)
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("单据保存操作失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
' Reached only by the GoTo jumps above. Leaving the Try this way still runs its Finally before the
' rollback here.
Save_rollback:
        CNmain.Rollback()
        Me.Cursor = Cursors.Default
        Return False
    End Function
    ''' <summary>
    ''' Shows a saved payment document read-only: the header fills the input fields, and the detail
    ''' rows fill the grid with their own column names and a summary row.
    ''' </summary>
    Public Function Load_Dj(ByVal Djbh As String) As Boolean

        SqlStr = New Text.StringBuilder()
        SqlStr.Append("select * from [付款单]")
        SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("'")
        Me.Cursor = Cursors.WaitCursor
        Dim Retva As _Ret_Input_Val = Nothing, Sjzfje As Decimal = 0, setql As Decimal = 0
        Dim GysCls As New Class_GYS
        Dim cmd As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(SqlStr.ToString, cmd)
            ' An unknown number ends the load early. The Finally block still closes the reader and
            ' locks the form.
            If cmd.HasRows = False Then
                If Not IsNothing(cmd) Then cmd.Close()
                Me.Cursor = Cursors.Default
                MsgBox("单据编号不存在，读取单据失败！")
                Return False
            End If
            cmd.Read()
            Uc_Gys1.SetBh(cmd("单位类型_单位编号"))
            Txtdjbh.Text = CType(cmd("单据编号"), String)
            cmbdjbz.Text = CType(cmd("单据备注"), String)
            cmbjsfs.Text = CType(cmd("结算方式"), String)
            DTPrq.Value = CType(cmd("日期"), String)
            txtgh.Text = CType(cmd("经手人"), String)
            txtStoreName.Text = CType(cmd("门店名称"), String)
            ' The saved total is shown as the payment total. The prepayment labels are hidden
            ' because the split is not recomputed for a saved document.
            Sjzfje = CType(cmd("付款金额"), Decimal)
            txthjfk.Text = Sjzfje.ToString(LOA_Str_dj_xsd)
            setql = CType(cmd("去零金额"), Decimal)
            txthjql.Text = setql.ToString(LOA_Str_dj_xsd)
            lbyfje_use1.Visible = False : lbyfje_use2.Visible = False

            ' The header reader is closed before the same variable is reused for the detail query.
            cmd.Close()

            SqlStr = New Text.StringBuilder()
            SqlStr.Append("select 日期,业务类型,业务单据编号,付款期限,总金额,原欠款金额,本次付款,本次去零,余下欠款 from [付款单明细]")
            SqlStr.Append(" where [单据编号]='").Append(Replace(Djbh, "'", "''")).Append("' order by [序号]")
            CNmain.RunSql(SqlStr.ToString, cmd)
            Dim CLass_Dgv As New Class_SQLRD_DT_DGV
            Dim m1 As String = "业务单据编号"
            Dim bHjcol() As String = New String() {"总金额", "原欠款金额", "本次付款", "本次去零", "余下欠款"}
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt : CLass_Dgv.T_SQLreader = cmd
            CLass_Dgv.T_Dgv = DGV : CLass_Dgv.T_Sumcol_Text = m1 : CLass_Dgv.T_Sumcol_hjcols = bHjcol
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = False

            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Lock_All()
            Return True
        Catch ex As Exception
            MsgBox("读取单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            Me.Cursor = Cursors.Default
            If Not IsNothing(cmd) Then cmd.Close()
            ' Locking also runs after a failed load, so the form can never save from a partly
            ' filled state.
            Lock_All()
        End Try


    End Function
    ''' <summary>
    ''' Hides the save and listing controls and makes the grid read-only, which also makes the
    ''' grid's click and validation handlers exit at once.
    ''' </summary>
    Private Sub Lock_All()
        BtnSave.Visible = False
        btndisp.Visible = False
        chkdisp_all.Visible = False
        DTPrq.Enabled = False
        cmbjsfs.Enabled = False
        cmbdjbz.Enabled = False
        TxtJh_Djbh.Enabled = False
        DGV.ReadOnly = True
        Uc_Gys1.LockAll()

    End Sub
    Private Sub btnreadme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhelp.Click
        Show_Help("采购业务")
    End Sub

    Private Sub btnFind_dj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind_dj.Click
        Dim Dlg As New Frmfk_find
        If Dlg Is Nothing OrElse Dlg.IsDisposed Then
        Else
            ' The search form is shown without a modal loop and is not disposed here.
            Dlg.Show()
        End If
    End Sub

    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                ' F5 opens the search only while its button is visible and enabled.
                If btnFind_dj.Visible = True And btnFind_dj.Enabled = True Then btnFind_dj_Click(Me, Nothing)
        End Select
    End Sub
End Class
