Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 批量打印单据：选单据类型和日期查询单据，勾选后逐张打开单据（最小化）并用选定的打印机打印
''' </summary>
Public Class Frmprndj_mult
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' Each entry is a YwDj_Type value; Find_Dj passes the selected text to Dj_Zb_TableName and
        ' Dj_Mx_TableName, and it can become the 业务类型 later passed to Look_YWDJ.
        cmbdjlx.Items.AddRange(New String() {YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd, _
            YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd, YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd, YwDj_Type.By_zsd, YwDj_Type.By_ydd, _
            YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd, YwDj_Type.Db_zsd, YwDj_Type.Db_ydd})
        ' Btnfind_Click also handles cmbdjlx.SelectedIndexChanged, so this assignment already runs
        ' Find_Dj, using whatever dates DTP1 and DTP2 hold at that moment.
        cmbdjlx.SelectedIndex = 0
        DTP1.Value = Today
        DTP2.Value = Today
        Load_PrinterList()
        ' Without the 打印、导出 permission the print button stays disabled; btnprn_Click turns it off
        ' and back on only while it prints.
        btnprn.Enabled = OC_Check_Ygqx("打印、导出", False, "")
    End Sub

    Private Sub Load_PrinterList()
        CmbPrinter.Items.Clear()
        Try
            Dim Def As String = ""
            ' One PrinterSettings object is reused: setting PrinterName and then reading
            ' IsDefaultPrinter finds which installed printer is the system default.
            Dim settings As New System.Drawing.Printing.PrinterSettings()
            For Each p As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                CmbPrinter.Items.Add(p)
                settings.PrinterName = p
                If settings.IsDefaultPrinter Then Def = p
            Next
            ' Selects the default printer, else the first one; with no printers installed the box
            ' stays empty and btnprn_Click refuses to print.
            If Def <> "" Then CmbPrinter.Text = Def Else If CmbPrinter.Items.Count > 0 Then CmbPrinter.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btnfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnfind.Click, cmbdjlx.SelectedIndexChanged
        Find_Dj()
    End Sub

    Private Sub Find_Dj()
        Dim DjType As String = cmbdjlx.Text
        Dim TableName As String = Dj_Zb_TableName(DjType)
        If TableName = "" Then Exit Sub
        ' Has_Ywlx is True when the header table differs from the detail table; then 业务类型 is read
        ' from the header table, otherwise the selected type is put into the query as a constant
        ' column.
        Dim Has_Ywlx As Boolean = (TableName = Dj_Mx_TableName(DjType)) = False
        ' The date range covers whole days, from DTP1 at 00:00:00 to DTP2 at 23:59:59; distinct
        ' keeps one row per document.
        Dim SqlStr As String = "select distinct 单据编号," & IIf(Has_Ywlx, "业务类型", "'" & DjType & "' as 业务类型") & ",日期,门店名称,单据备注 from [" & TableName & "]" & _
            " where 日期 between ###" & DTP1.Value.ToString("yyyy-MM-dd") & " 00:00:00### and ###" & DTP2.Value.ToString("yyyy-MM-dd") & " 23:59:59###"
        ' With the 只允许查看自已门店的单据 permission only the current store's documents are listed; quotes
        ' in the store name are doubled for the SQL literal.
        If OC_Check_Ygqx("只允许查看自已门店的单据", False, "") Then
            SqlStr &= " and 门店名称='" & Replace(OC_Curr_StoreName, "'", "''") & "'"
        End If
        SqlStr &= " order by 日期,单据编号"
        Try
            Dim Dt As DataTable = Dj_Sql_To_DataTable(SqlStr)
            ' The 选择 check column is added to the query result and moved to position 0 so it
            ' becomes the first grid column.
            Dim Sel As New DataColumn("选择", GetType(Boolean))
            Sel.DefaultValue = False
            Dt.Columns.Add(Sel)
            Sel.SetOrdinal(0)
            For Each r As DataRow In Dt.Rows
                r("选择") = chkall.Checked
                ' Blank 业务类型 values get the selected type, so btnprn_Click has a type to pass to
                ' Look_YWDJ for every row.
                If Has_Ywlx AndAlso (IsDBNull(r("业务类型")) OrElse r("业务类型").ToString = "") Then r("业务类型") = DjType
            Next
            DGV.DataSource = Dt
            For Each col As DataGridViewColumn In DGV.Columns
                ' Only 选择 can be edited; all other columns are read-only.
                col.ReadOnly = (col.Name <> "选择")
            Next
            If DGV.Columns.Contains("日期") Then DGV.Columns("日期").DefaultCellStyle.Format = OC_format_DateTime
            If DGV.Columns.Contains("单据备注") Then DGV.Columns("单据备注").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            lbinfo.Text = "共 " & Dt.Rows.Count & " 张单据"
        Catch ex As Exception
            MessageBox.Show("查询单据失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    Private Sub chkall_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkall.CheckedChanged
        Dim Dt As DataTable = TryCast(DGV.DataSource, DataTable)
        If Dt Is Nothing Then Exit Sub
        ' Commits a check box still in edit mode before every row is overwritten with the chkall
        ' state.
        DGV.EndEdit()
        For Each r As DataRow In Dt.Rows
            r("选择") = chkall.Checked
        Next
    End Sub

    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click
        Dim Dt As DataTable = TryCast(DGV.DataSource, DataTable)
        If Dt Is Nothing Then Exit Sub
        ' Commits the last check box click so it counts when the checked rows are collected.
        DGV.EndEdit()
        Dim List As New List(Of DataRow)
        For Each r As DataRow In Dt.Rows
            ' A DBNull in 选择 counts as unchecked.
            If Not IsDBNull(r("选择")) AndAlso CBool(r("选择")) Then List.Add(r)
        Next
        If List.Count = 0 Then
            MessageBox.Show("请先勾选要打印的单据！", "提示")
            Exit Sub
        End If
        Dim Printer As String = CmbPrinter.Text.Trim
        If Printer = "" Then
            MessageBox.Show("请选择打印机！", "提示")
            Exit Sub
        End If
        If MessageBox.Show("您确认要打印选中的 " & List.Count & " 张单据（每张 " & NUDcopierNum.Value & " 份）吗？", "批量打印", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim Ok_Num As Integer = 0
        ' The button stays disabled during the loop and is re-enabled in the outer Finally, even
        ' if the loop throws.
        btnprn.Enabled = False
        Try
            For Each r As DataRow In List
                Dim DjType As String = r("业务类型").ToString
                Dim Djbh As String = r("单据编号").ToString
                Prompt_Proc_Disp("正在打印单据：" & Djbh & "，请稍等。。。")
                Dim Frm As Object = Nothing
                Try
                    ' If Look_YWDJ returns Nothing the document is skipped and not counted in
                    ' Ok_Num.
                    Frm = Look_YWDJ(DjType, Djbh, True, False)
                    If Frm Is Nothing Then Continue For
                    ' Prn_Dj is called late-bound once per copy; with 3 copies it runs three
                    ' times, yet Ok_Num grows by only 1 for the document.
                    For c As Integer = 1 To CInt(NUDcopierNum.Value)
                        Frm.Prn_Dj(DjType, Printer)
                    Next
                    Ok_Num += 1
                Catch ex As Exception
                    ' A failure is reported for that document only, and the loop goes on with the
                    ' next one.
                    MessageBox.Show("打印单据 " & Djbh & " 失败！" & vbCrLf & ex.Message, "提示")
                Finally
                    If Not Frm Is Nothing Then
                        ' The opened form is closed even after an error; Close_Window_Prompt_Flag
                        ' is False only during this Close and is set back to True even when Close
                        ' throws.
                        Close_Window_Prompt_Flag = False
                        Try
                            CType(Frm, Form).Close()
                        Catch ex As Exception
                        End Try
                        Close_Window_Prompt_Flag = True
                    End If
                End Try
            Next
        Finally
            ' The prompt window opened by Prompt_Proc_Disp is closed even if the loop is left by
            ' an exception.
            Prompt_Proc_Close()
            btnprn.Enabled = True
        End Try
        MessageBox.Show("已打印 " & Ok_Num & " 张单据。", "批量打印", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
