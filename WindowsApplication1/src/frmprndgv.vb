' Lets the user pick columns and rows of a source DataGridView and then print, preview, design or
' export them. The constructor fills the column list, the printer list and the saved page
' settings. Every output path goes through Prn, which saves settings and column choices, then
' calls DGVPRN_GetVal_From_DGV. That method calls GetPrnRow to parse the row selection into PrnRow
' and PrnRowNum, and copies the chosen cells into the DGVPRN grid. From DGVPRN the data goes to a
' tab-separated text file, to ReadDataTableToExcel, or into DataSet tables registered with a
' FastReport report; column exclusions and page settings persist in two database tables through
' CNsys.RunSql, and Option Compare Text makes this class's string comparisons case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.ExcelProc
Public Class frmprndgv
    ''' <summary>
    ''' Source grid. Its rows, column names and DataSource feed every output path, and
    ''' DGVPRN_GetVal_From_DGV expects that DataSource to be a DataTable.
    ''' </summary>
    Private SOUDGV As DataGridView
    ''' <summary>
    ''' Key for the 表格不打印项 rows. When it is empty, every column starts checked and Save_DGVPRNCOL
    ''' writes nothing.
    ''' </summary>
    Private Dgv_Name As String = ""
    ''' <summary>
    ''' 1-based source row numbers to print, in the order entered. Index 0 is never filled, and a
    ''' row number appears as often as the user entered it.
    ''' </summary>
    Private PrnRow() As Integer
    ''' <summary>
    ''' Count of entries used in PrnRow. It is -1 until GetPrnRow first runs.
    ''' </summary>
    Private PrnRowNum As Integer = -1
    ''' <summary>
    ''' Parses the row selection into PrnRow and PrnRowNum and returns False when it is invalid,
    ''' usually after a message. Range mode takes every number from start to end: start 3 and end 5
    ''' give PrnRow(1..3) = 3,4,5 and PrnRowNum 3. Manual mode takes a comma-separated list of
    ''' single numbers and a-b ranges, so "1,3-5" gives 1,3,4,5 and PrnRowNum 4.
    ''' </summary>
    Private Function GetPrnRow() As Boolean
        ' Sized to the row count plus one slot, which is enough for range mode. Manual mode grows
        ' it further below when repeated rows make the list longer.
        ReDim PrnRow(SOUDGV.Rows.Count)

        If optrowfromto.Checked Then
            '如果选择的是“从。。。到。。。”时
            If nudrow_end.Value < nudrow_start.Value Then
                MessageBox.Show("行范围值输入错误！")
                Return False
            Else
                Dim di, i As Integer
                di = 0
                For i = Convert.ToInt32(nudrow_start.Value) To Convert.ToInt32(nudrow_end.Value)
                    di = di + 1
                    PrnRow(di) = i
                Next
                ' Both ends are inclusive, so this equals the number of slots the loop filled.
                PrnRowNum = nudrow_end.Value - nudrow_start.Value + 1
                Return True
            End If
        End If


        ' Manual mode. An empty text box returns False without any message.
        Dim str1 As String = txtrow.Text


        If str1 = "" Then
            Return False
        End If
        ' Full-width commas count as separators, so "1，2" behaves like "1,2".
        str1 = str1.Replace("，", ",").Trim()

        Dim strrow() As String
        strrow = str1.Split(",")
        Dim j As Long
        Dim strrowStart() As String
        PrnRowNum = 0




        For j = 0 To strrow.GetUpperBound(0)
            '遍历录入的所有行范围


            '判断用-区分的子元素个数，0个表示录入时没加“-”，大于一个表示有错

            strrowStart = strrow(j).Split("-") '将每个子元素根据-进行切分。


            ' Exactly one dash makes a range. A piece with two or more dashes falls to the
            ' single-number branch, fails IsNumeric there and is rejected.
            If strrowStart.GetUpperBound(0) = 1 Then
                '判断用-分隔符分隔的部分个数是不是2个，
                '如果是 表示指定的是一个范围。 该元素包含–分隔。    可以实现按范围录入行

                If Not IsNumeric(strrowStart(0)) Or Not IsNumeric(strrowStart(1)) Then
                    '判断子元素分隔的两个部分是不是数字，如果不是就提出警告
                    MessageBox.Show("打印行范围录入有误:" & strrow(j) & vbCr & " 要求是数字")
                    Return False
                Else
                    Dim k1, k2, k3 As Long

                    k1 = CInt(strrowStart(0))
                    k2 = CInt(strrowStart(1))
                    ' When the first number is larger than the second, as in "5-3", the loop runs
                    ' zero times and the piece adds nothing, without a message.
                    For k3 = k1 To k2
                        If k3 <= 0 Then
                            MessageBox.Show("打印范围录入有误:" & strrow(j) & vbCr & "不能小于等于0")
                            Return False
                        End If
                        ' nudrow_end.Maximum was set to the source row count in the constructor,
                        ' so it serves as the upper row limit.
                        If k3 > nudrow_end.Maximum Then
                            MessageBox.Show("打印范围录入有误:" & strrow(j) & vbCr & "不能超过表格的总行数(" & nudrow_end.Maximum & ")")
                            Return False
                        End If

                        PrnRowNum = PrnRowNum + 1
                        ' ReDim Preserve keeps the earlier entries while adding one slot each time
                        ' the list outgrows its current size.
                        If PrnRowNum > PrnRow.GetUpperBound(0) Then ReDim Preserve PrnRow(PrnRowNum)
                        PrnRow(PrnRowNum) = k3
                    Next
                End If
            Else
                If Not IsNumeric(strrow(j)) Then
                    MessageBox.Show("打印行范围录入有误:" & strrow(j) & vbCr & " 要求是数字")
                    Return False
                End If
                If CInt(strrow(j)) <= 0 Then
                    MessageBox.Show("打印行范围录入有误:" & strrow(j) & vbCr & "不能小于等于0")
                    Return False
                End If
                If CInt(strrow(j)) > nudrow_end.Maximum Then
                    MessageBox.Show("打印行范围录入有误:" & strrow(j) & vbCr & "不能超过表格的总行数(" & nudrow_end.Maximum & ")")
                    Return False
                End If

                PrnRowNum = PrnRowNum + 1
                If PrnRowNum > PrnRow.GetUpperBound(0) Then ReDim Preserve PrnRow(PrnRowNum)
                ' The string is converted to Integer implicitly on assignment; it already passed
                ' the numeric and range checks.
                PrnRow(PrnRowNum) = strrow(j)
            End If
        Next

        Dim i1 As Long
        ' Logs each zero-based source index to the console, which is why one is subtracted from
        ' the 1-based value.
        For i1 = 1 To PrnRowNum
            Console.WriteLine("a:" & (PrnRow(i1) - 1).ToString)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Order matters here. SOUDGV must be set before the row limits and the column list, and
    ''' Dgv_Name must be set before Load_DGVPRNCOL, which uses it to look up excluded columns. Saved
    ''' page settings are read last and override the default orientation chosen here.
    ''' </summary>
    Public Sub New(ByVal _DGV As DataGridView, ByVal _Dgv_Name As String, ByVal _MainTitle As String, Optional ByVal _SecondTitle As String = "")
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SOUDGV = _DGV

        ' The default selection is every row, from 1 to the row count, and both limits use that
        ' count as their maximum.
        optrowfromto.Checked = True
        nudrow_start.Value = 1
        nudrow_start.Maximum = SOUDGV.Rows.Count
        nudrow_end.Value = SOUDGV.Rows.Count
        nudrow_end.Maximum = SOUDGV.Rows.Count
        txtrow.Text = ""

        Dgv_Name = _Dgv_Name
        Load_DGVPRNCOL()

        txtmaintitle.Text = _MainTitle
        txtsectitle.Text = _SecondTitle
        optfx_zx.Checked = True

        Load_PrinterList()

        Prn_Para_Read_InIFile()

    End Sub

    Private Sub frmprndgv_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated


        ' Re-evaluated on each activation. Printing needs at least one installed printer plus the
        ' 打印、导出 permission check; preview needs only the permission.
        btnprn.Enabled = PrinterSettings.InstalledPrinters.Count > 0 AndAlso Mdl_相关函数_员工.OC_Check_Ygqx("打印、导出", False, "")
        ' The Excel button is checked only while it is enabled, so this handler can turn it off
        ' but never back on.
        If btnoutxls.Enabled Then
            btnoutxls.Enabled = Mdl_相关函数_员工.OC_Check_Ygqx("打印、导出", False, "")
        End If

        btnpre.Enabled = Mdl_相关函数_员工.OC_Check_Ygqx("打印、导出", False, "")


    End Sub
    ''' <summary>
    ''' Copies the checked columns of the selected rows from SOUDGV into a new DataTable bound to
    ''' DGVPRN. Columns follow the order shown in DGVPRNCOL and take their header texts as names,
    ''' and each one then gets its source column's style and width. Returns False when no column is
    ''' checked or the row selection is invalid.
    ''' </summary>
    Private Function DGVPRN_GetVal_From_DGV() As Boolean
        Dim SOUDGV_Filed_Name, DGVPRN_Filed_Name As String
        Dim DGVPRN_Col_Num As Integer
        Dim DGVPRN_Col_CnName(), DGVPRN_Col_EnName() As String

        Dim ANydgvrowValue As Object
        Dim mrow As DataRow
        Dim Dt_DGVPRN As DataTable


        Dim sourceTable As DataTable

        Dim IsHaveChoose As Boolean = False
        Dim DI1, DI2 As Integer
        For DI1 = 0 To DGVPRNCOL.Rows.Count - 1

            If DGVPRNCOL.Rows(DI1).Cells("打印").Value = True Then
                IsHaveChoose = True
            End If
        Next
        If Not IsHaveChoose Then
            MessageBox.Show("您没有选择打印列，请先选择需要打印的列！")
            Return False
        End If

        ' GetPrnRow shows its own messages, so failure simply returns here.
        If GetPrnRow() = False Then
            Return False
        End If


        sourceTable = New DataTable()

        ' Replaces the empty table. The DataSource must be a DataTable whose column names match
        ' the grid column names, because column data types are looked up by those names below.
        sourceTable = SOUDGV.DataSource


        Dt_DGVPRN = New DataTable

        SOUDGV_Filed_Name = ""
        ANydgvrowValue = Nothing
        DGVPRN_Col_Num = -1


        ' The arrays are sized to all listed columns. DGVPRN_Col_Num ends as the index of the last
        ' checked column.
        ReDim DGVPRN_Col_CnName(DGVPRNCOL.Rows.Count)
        ReDim DGVPRN_Col_EnName(DGVPRNCOL.Rows.Count)


        For DI1 = 0 To DGVPRNCOL.Rows.Count - 1
            If DGVPRNCOL.Rows(DI1).Cells("打印").Value = True Then
                DGVPRN_Col_Num = DGVPRN_Col_Num + 1
                DGVPRN_Col_CnName(DGVPRN_Col_Num) = DGVPRNCOL.Rows(DI1).Cells("列名称").Value
                DGVPRN_Col_EnName(DGVPRN_Col_Num) = DGVPRNCOL.Rows(DI1).Cells("列name").Value


                ' Columns are named by header text, so two checked columns with the same header
                ' would collide in Dt_DGVPRN.
                Dt_DGVPRN.Columns.Add(DGVPRN_Col_CnName(DGVPRN_Col_Num), sourceTable.Columns(DGVPRN_Col_EnName(DGVPRN_Col_Num)).DataType)
            End If
        Next

        DGVPRN_Filed_Name = ""

        For DI1 = 1 To PrnRowNum
            mrow = Dt_DGVPRN.NewRow

            For DI2 = 0 To Dt_DGVPRN.Columns.Count - 1

                ' PrnRow holds 1-based numbers, hence the -1. Cells are read from the grid rather
                ' than from sourceTable, so the grid's current row order decides which record a
                ' given row number means.
                mrow(DGVPRN_Col_CnName(DI2)) = SOUDGV.Rows(PrnRow(DI1) - 1).Cells(DGVPRN_Col_EnName(DI2)).Value

            Next
            Dt_DGVPRN.Rows.Add(mrow)
        Next


        DGVPRN.DataSource = Nothing
        DGVPRN.DataSource = Dt_DGVPRN


        ' Relies on DGVPRN generating its columns from Dt_DGVPRN in the same order as the name
        ' arrays, so index DI1 lines up in both.
        For DI1 = 0 To DGVPRN.Columns.Count - 1

            DGVPRN_Filed_Name = DGVPRN_Col_CnName(DI1)
            SOUDGV_Filed_Name = DGVPRN_Col_EnName(DI1)
            DGVPRN.Columns(DI1).DefaultCellStyle = SOUDGV.Columns(SOUDGV_Filed_Name).DefaultCellStyle
            DGVPRN.Columns(DI1).DefaultCellStyle.Alignment = SOUDGV.Columns(SOUDGV_Filed_Name).DefaultCellStyle.Alignment
            DGVPRN.Columns(DI1).DefaultCellStyle.Format = SOUDGV.Columns(SOUDGV_Filed_Name).DefaultCellStyle.Format
            DGVPRN.Columns(DI1).DefaultCellStyle.Font = SOUDGV.Columns(SOUDGV_Filed_Name).DefaultCellStyle.Font
            DGVPRN.Columns(DI1).Width = SOUDGV.Columns(SOUDGV_Filed_Name).Width

        Next

        DGVPRN.ReadOnly = True
        ' Removes the blank new-row line, so Rows.Count here and in ExportTxt counts only copied
        ' rows.
        DGVPRN.AllowUserToAddRows = False
        DGVPRN.Refresh()
        Return True


    End Function
    ''' <summary>
    ''' Fills DGVPRNCOL with one row per visible source column, holding the print flag, the header
    ''' text and the hidden grid column name. Any exception is swallowed, which can leave the list
    ''' empty.
    ''' </summary>
    Private Sub Load_DGVPRNCOL()
        DGVPRNCOL.DataSource = Nothing


        Dim ds As DataTable
        ds = New DataTable()
        ds.Columns.Add("打印", GetType(Boolean))
        ds.Columns.Add("列名称", GetType(String))
        ds.Columns.Add("列name", GetType(String))

        Dim i1 As Integer
        Dim colname As String

        Dim drxx As DataRow

        colname = ""
        Dim WD_dr_TBNoPrnItem As OleDbDataReader = Nothing
        Try
            ' The outer loop walks display positions and the inner loop finds the column at each
            ' position, so the list follows the on-screen order rather than the collection order.
            For i1 = 0 To Me.SOUDGV.ColumnCount - 1
                For i2 As Integer = 0 To Me.SOUDGV.ColumnCount - 1
                    If Me.SOUDGV.Columns(i2).DisplayIndex = i1 Then


                        If Me.SOUDGV.Columns(i2).Visible = False Then
                            Continue For
                        End If

                        colname = Me.SOUDGV.Columns(i2).Name
                        drxx = ds.NewRow

                        If Dgv_Name <> "" Then

                            ' The previous reader is closed before RunSql opens the next one for
                            ' this column.
                            If Not IsNothing(WD_dr_TBNoPrnItem) Then
                                WD_dr_TBNoPrnItem.Close()
                            End If

                            ' Single quotes are doubled so the names stay inside the SQL string
                            ' literals.
                            Mdl_数据库相关.CNsys.RunSql("select * from 表格不打印项 where 表格名称='" & Replace(Dgv_Name, "'", "''") & "' and 不打印列名称='" & Replace(colname, "'", "''") & "'", WD_dr_TBNoPrnItem)

                            ' A column starts checked unless a matching exclusion row exists.
                            drxx("打印") = Not WD_dr_TBNoPrnItem.HasRows
                        Else
                            drxx("打印") = True
                        End If
                        drxx("列名称") = Me.SOUDGV.Columns(i2).HeaderText
                        drxx("列name") = Me.SOUDGV.Columns(i2).Name

                        ds.Rows.Add(drxx)
                        Exit For
                    End If
                Next

            Next

            DGVPRNCOL.DataSource = ds

            DGVPRNCOL.ReadOnly = False
            ' Header text is editable, so the user can rename output columns. The grid column name
            ' stays read-only and hidden because it keys the source lookups.
            DGVPRNCOL.Columns("列名称").ReadOnly = False
            DGVPRNCOL.Columns("打印").Width = 80
            DGVPRNCOL.Columns("列名称").Width = 200
            DGVPRNCOL.Columns("列name").ReadOnly = True
            DGVPRNCOL.Columns("列name").Visible = False
        Catch ex As Exception
        Finally
            If Not IsNothing(WD_dr_TBNoPrnItem) Then
                WD_dr_TBNoPrnItem.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Replaces this grid's exclusion rows. It deletes all of them, then inserts one row per
    ''' unchecked column, so checked columns have no row.
    ''' </summary>
    Private Sub Save_DGVPRNCOL()
        If Dgv_Name = "" Then
            Exit Sub
        End If

        If Me.DGVPRNCOL.Rows.Count <= 0 Then
            Exit Sub
        End If


        Dim ltrim As String = ""
        Mdl_数据库相关.CNsys.RunSql("delete * from 表格不打印项 where 表格名称='" & Replace(Dgv_Name, "'", "''") & "'")

        For i1 As Integer = 0 To Me.DGVPRNCOL.Rows.Count - 1
            ltrim = Me.DGVPRNCOL.Rows(i1).Cells("列name").Value
            If Me.DGVPRNCOL.Rows(i1).Cells("打印").Value = False Then
                Mdl_数据库相关.CNsys.RunSql("insert into 表格不打印项  (表格名称,不打印列名称) values ('" & Replace(Dgv_Name, "'", "''") & "','" & Replace(ltrim, "'", "''") & "')")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists the installed printers and preselects the default one by testing each name with
    ''' IsDefaultPrinter. With no printer, a placeholder text is shown and printing is disabled.
    ''' </summary>
    Private Sub Load_PrinterList()

        Me.CmbPrinter.Items.Clear()
        If PrinterSettings.InstalledPrinters.Count <= 0 Then
            CmbPrinter.Items.Add("没找到打印机 ")
            btnprn.Enabled = False
        Else
            Dim lstr As String = ""
            Dim Printer As New PrinterSettings
            For Each str As String In PrinterSettings.InstalledPrinters

                Printer.PrinterName = str
                If Printer.IsDefaultPrinter Then
                    lstr = str
                End If

                Me.CmbPrinter.Items.Add(str)
            Next
            Me.CmbPrinter.Text = lstr
        End If
    End Sub
    ''' <summary>
    ''' Runs the output mode named by Proc_mode: 打印, 预览, 修改, 导出xls, 导出txt or 导出npoi.
    ''' OutPic_Cpbh_ColName is used only by the npoi path, which passes it to ReadDataTableToExcel.
    ''' Errors outside the inner xls export handler are reported as a print failure.
    ''' </summary>
    Public Sub Prn(ByVal Proc_mode As String _
                   , ByVal OutPic_Cpbh_ColName As String)
        Dim frm As FastReport.Report '新建资源控件
        Dim page As FastReport.ReportPage ''报表页
        Dim ds As DataSet '数据集"

        Try


            ' Settings and column choices are saved before the data is built, so they persist even
            ' when validation then stops the run.
            Prn_Para_Save_InIFile()
            Save_DGVPRNCOL()


            If Not DGVPRN_GetVal_From_DGV() Then
                Exit Sub
            End If

            '往ds中倒入主数据，就是表格，在fastreport中是用 表格.字段名 表示

            If Proc_mode.ToUpper = "导出txt".ToUpper Then
                ExportTxt(DGVPRN)
                Exit Sub
            End If

            ' The report file refers to the data by table name, so 表格, 列宽, 对齐 and 参数 must match
            ' the names used in the loaded report.
            ds = New DataSet
            Dim DTBG As New DataTable
            DTBG.TableName = "表格"
            ds.Tables.Add(DTBG)


            ' Both the npoi export and the FastReport paths work from this copy of DGVPRN rather
            ' than from the grid itself.
            Fastreport_Prn.Mdl_prn.Prn_Fill_Dgv_To_DataTable(DTBG, DGVPRN)


            If Proc_mode.ToUpper = "导出npoi".ToUpper Then

                Dim retfile As String

                retfile = ReadDataTableToExcel(DTBG, OutPic_Cpbh_ColName, "")

                If Not retfile = "" Then
                    If MessageBox.Show("数据导出成功！" & vbNewLine & vbNewLine & "您现在要打开查看吗？", "导出成功", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        Open_File_Xls(retfile)
                    End If
                End If


                Exit Sub
            End If


            ' The report gets two extra tables keyed by column name. 列宽 holds each width formatted
            ' like "120.00", and 对齐 holds -1, 0 or 1 for left, centre or right.
            Dim DTBGColWidth As New DataTable
            DTBGColWidth.TableName = "列宽"
            ds.Tables.Add(DTBGColWidth)

            Dim DT_ColLeft As DataTable
            DT_ColLeft = New DataTable
            DT_ColLeft.TableName = "对齐"
            ds.Tables.Add(DT_ColLeft)

            Dim leftval As String = ""

            For int1 As Integer = 0 To Me.DGVPRN.Columns.Count - 1

                Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTBGColWidth, Me.DGVPRN.Columns(int1).Name, Me.DGVPRN.Columns(int1).Width.ToString("0.00"))



                ' An alignment of NotSet matches no case, so leftval keeps the previous column's
                ' value, or an empty string for the first column.
                Select Case Me.DGVPRN.Columns(int1).DefaultCellStyle.Alignment
                    Case DataGridViewContentAlignment.BottomLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.TopLeft
                        leftval = "-1"
                    Case DataGridViewContentAlignment.BottomCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.TopCenter
                        leftval = "0"
                    Case DataGridViewContentAlignment.BottomRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.TopRight
                        leftval = "1"
                End Select
                Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DT_ColLeft, Me.DGVPRN.Columns(int1).Name, leftval)

            Next

            Dim DTBGgsxx As New DataTable
            DTBGgsxx.TableName = "参数"
            ds.Tables.Add(DTBGgsxx)
            ' 参数 holds the company data from Prn_Fill_Gsxx, the two titles, the print time, the
            ' layout options as 是/否 text and the row height factor.
            Fastreport_Prn.Mdl_prn.Prn_Fill_Gsxx(DTBGgsxx)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTBGgsxx, "主标题", Me.txtmaintitle.Text)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTBGgsxx, "副标题", Me.txtsectitle.Text)
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTBGgsxx, "打印时间", Now.ToString(OC_format_DateTime))


            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTBGgsxx, "自适应纸张宽度", IIf(Me.chkAutoWidth.Checked, "是", "否"))
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTBGgsxx, "自动列宽", IIf(Me.optcolwidth_auto.Checked, "是", "否"))
            Fastreport_Prn.Mdl_prn.Dt_Add_ColAndVal_Str(DTBGgsxx, "行高倍数", Me.NudRowHeighBs.Value.ToString())



            frm = New FastReport.Report
            '加载资源控件

            frm.Load(LOC_Str_PrnFile_report)

            frm.RegisterData(ds)


            frm.PrintSettings.Printer = Me.CmbPrinter.Text


            page = New FastReport.ReportPage '初始化page
            ' Replaces the newly created page with the report's first page, so the settings below
            ' apply to the layout loaded from the report file.
            page = frm.Pages(0)


            Select Case Proc_mode
                Case "导出xls"
                    ' The xls export ignores the user's paper, orientation and margin settings and
                    ' uses these fixed dimensions instead.
                    page.PaperWidth = 2000
                    page.PaperHeight = 300000
                Case Else

                    page.PaperWidth = Me.NUDpaper_Width.Value
                    page.PaperHeight = Me.NUDpaper_Heigh.Value

                    page.Landscape = IIf(Me.optfx_hx.Checked, True, False)

                    page.TopMargin = Me.NUDbj_top.Value
                    page.BottomMargin = Me.NUDbj_bottom.Value
                    page.LeftMargin = Me.NUDbj_left.Value
                    page.RightMargin = Me.NUDbj_right.Value

            End Select

            Select Case Proc_mode

                Case "打印"
                    ' Prints straight to the selected printer without the FastReport print dialog.
                    frm.PrintSettings.ShowDialog = False
                    frm.Print()
                Case "预览"
                    frm.Show()
                Case "修改"
                    frm.Design()
                Case "导出xls"
                    Try

                        Dim sfd As New SaveFileDialog()
                        sfd.Filter = "xlsx文件|*.xlsx"
                        Dim savefile As String = ""
                        If sfd.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                        ' Prepare builds the report pages before Export writes them. Cancelling
                        ' the save dialog exits before that.
                        frm.Prepare()
                        '生成xls文件
                        Dim xls_export As New FastReport.Export.OoXML.Excel2007Export()
                        frm.Export(xls_export, sfd.FileName)
                    Catch ex As Exception
                        MessageBox.Show("导出文件失败！" & vbNewLine & ex.Message)
                    End Try

            End Select
        Catch ex As Exception
            MessageBox.Show("打印失败！" & vbNewLine & ex.Message)
        End Try


    End Sub

    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click
        Prn("打印", "")
    End Sub

    ''' <summary>
    ''' Shows the Excel export menu at the mouse position. The picture export entry appears only
    ''' while a column named 商品编号 is checked.
    ''' </summary>
    Private Sub btnoutxls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnoutxls.Click

        Excel快速导出包含产品图片ToolStripMenuItem.Visible = False

        For Each drr As DataGridViewRow In DGVPRNCOL.Rows
            If drr.Cells("打印").Value = True And drr.Cells("列name").Value = "商品编号" Then
                Excel快速导出包含产品图片ToolStripMenuItem.Visible = True
                Exit For
            End If
        Next
        Me.ContextMenuStrip_Excel.Show(MousePosition.X, MousePosition.Y)

    End Sub

    Private Sub btnpre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpre.Click
        Prn("预览", "")
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the grid as tab-separated text in the system default encoding, under an .xls name.
    ''' The first line holds the file path and the time, the second holds the column names, and each
    ''' following line holds one row of formatted cell values. Returns True only after a file is
    ''' written.
    ''' </summary>
    Public Function ExportTxt(ByVal datagrid As DataGridView) As Boolean
        Dim strsavefile As New SaveFileDialog
        strsavefile.Filter = "xls文件|*.xls"

        Dim outfilename As String = ""
        If strsavefile.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Return False
        End If

        outfilename = strsavefile.FileName

        Try
            Dim lci As Integer
            Dim lcj As Integer
            If datagrid Is Nothing Then
                MessageBox.Show("没有记录不能导出数据", "CysaLia", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If datagrid.Rows.Count > 0 Then

                Dim ltrim As String

                ltrim = Strings.Right(outfilename, 4)

                If ltrim = "" Then
                    Return False
                End If

                Dim fs As New System.IO.FileStream(outfilename, FileMode.Create)
                Dim sw As New StreamWriter(fs, System.Text.Encoding.Default)
                sw.WriteLine(vbTab & outfilename & vbTab & System.DateTime.Now)
                Dim strtemp As String

                strtemp = ""
                For lci = 0 To datagrid.Columns.Count - 1
                    strtemp = datagrid.Columns(lci).Name

                    sw.Write(strtemp & vbTab)
                Next
                sw.Write(vbNewLine)


                For lci = 0 To datagrid.Rows.Count - 1
                    For lcj = 0 To datagrid.Columns.Count - 1
                        Dim txtval As String

                        txtval = IIf(datagrid.Rows(lci).Cells(lcj) Is DBNull.Value, "", datagrid.Rows(lci).Cells(lcj).FormattedValue.ToString)


                        ' Only string columns are checked. Numeric-looking text that starts with 0
                        ' or is longer than 6 characters gets a leading apostrophe: "00123"
                        ' becomes "'00123" and "1234567" becomes "'1234567", while "12345" stays
                        ' as it is. Empty text is not numeric, so Substring never sees an empty
                        ' string.
                        If datagrid.Columns(lcj).ValueType Is GetType(String) Then
                            '是字符串类型的数据才进行检查，如果是日期、数字类型的数据不检查。
                            If IsNumeric(txtval) Then
                                If txtval.Substring(0, 1) = "0" Or txtval.Length > 6 Then
                                    '不用文本格式的话后面的0不显示，前面的0也不显示
                                    '对前面的字符串进行特殊处理。
                                    txtval = "'" & txtval
                                End If

                            End If
                        End If

                        sw.Write(txtval & vbTab)
                    Next
                    ' Data lines end with a bare line feed, while the header line ended with
                    ' vbNewLine.
                    sw.Write(vbLf)
                Next

                ' The writer and the stream are closed before the user is offered to open the
                ' file.
                sw.Close()
                fs.Close()

                If MessageBox.Show("数据导出成功！" & vbNewLine & vbNewLine & "您现在要打开查看吗？", "导出成功", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    Open_File_Xls(outfilename)
                End If
                Return True
            Else
                MessageBox.Show("没有记录不能导出数据", "导出失败", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("导出失败" & vbNewLine & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Stores the page settings in 表格打印参数 as item/value text rows, replacing all existing rows. The
    ''' table has no grid name, so every grid printed through this form shares these settings.
    ''' Orientation and width mode are stored as text labels, and auto width as 1 or 0.
    ''' </summary>
    Private Sub Prn_Para_Save_InIFile()

        Try


            Mdl_数据库相关.CNsys.RunSql("delete * from 表格打印参数")
            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('纸张打印方向','" & IIf(Me.optfx_hx.Checked, "横向", "纵向") & "')")
            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('纸张宽','" & Me.NUDpaper_Width.Value.ToString & "')")
            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('纸张高','" & Me.NUDpaper_Heigh.Value.ToString & "')")

            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('自适应纸张宽度','" & IIf(Me.chkAutoWidth.Checked, "1", "0") & "')")
            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('左边距','" & Me.NUDbj_left.Value.ToString & "')")
            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('右边距','" & Me.NUDbj_right.Value.ToString & "')")
            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('上边距','" & Me.NUDbj_top.Value.ToString & "')")
            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('下边距','" & Me.NUDbj_bottom.Value.ToString & "')")

            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('列宽','" & IIf(Me.optcolwidth_display.Checked, "显示效果", "自动计算") & "')")

            Mdl_数据库相关.CNsys.RunSql("insert into 表格打印参数 (项目,值) values ('行高倍数','" & Me.NudRowHeighBs.Value.ToString & "')")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Resets every control to its default first: portrait, 210 by 297, margins of 10, row height
    ''' 1.3 and displayed widths. Each stored row is then applied, so missing rows keep their
    ''' defaults. Any exception ends reading silently, and the values already applied stay.
    ''' </summary>
    Private Sub Prn_Para_Read_InIFile()
        Dim dread As OleDbDataReader = Nothing
        Try
            Me.optfx_zx.Checked = True
            Me.NUDpaper_Width.Value = 210
            Me.NUDpaper_Heigh.Value = 297

            Me.chkAutoWidth.Checked = False
            Me.NUDbj_left.Value = 10
            Me.NUDbj_right.Value = 10
            Me.NUDbj_top.Value = 10
            Me.NUDbj_bottom.Value = 10
            Me.NudRowHeighBs.Value = 1.3
            Me.optcolwidth_display.Checked = True
            Dim paravalue As Decimal = 0
            Mdl_数据库相关.CNsys.RunSql("select * from 表格打印参数", dread)

            While dread.Read
                Dim filedname As String = OC_DbFiledVal_Ret_StrVal(dread("项目"))
                If filedname = "纸张打印方向" Then
                    Dim pvalue As String
                    pvalue = OC_DbFiledVal_Ret_StrVal(dread("值"))

                    If pvalue = "纵向" Then
                        Me.optfx_zx.Checked = True
                    ElseIf pvalue = "横向" Then
                        Me.optfx_hx.Checked = True
                    End If

                ElseIf filedname = "列宽" Then
                    Dim pvalue As String
                    pvalue = OC_DbFiledVal_Ret_StrVal(dread("值"))

                    If pvalue = "显示效果" Then
                        Me.optcolwidth_display.Checked = True
                    ElseIf pvalue = "自动计算" Then
                        Me.optcolwidth_auto.Checked = True
                    End If

                ElseIf filedname = "左边距" Then
                    paravalue = OC_DbFiledVal_Ret_DecimalVal(dread("值"))
                    ' Margins outside 0 to the paper size become 0. The check uses the paper size
                    ' set so far, which depends on whether the 纸张宽 or 纸张高 row has already been
                    ' read.
                    Me.NUDbj_left.Value = IIf(paravalue < 0 Or paravalue > Me.NUDpaper_Width.Value, 0, paravalue)

                ElseIf filedname = "右边距" Then
                    paravalue = OC_DbFiledVal_Ret_DecimalVal(dread("值"))
                    Me.NUDbj_right.Value = IIf(paravalue < 0 Or paravalue > Me.NUDpaper_Width.Value, 0, paravalue)

                ElseIf filedname = "上边距" Then
                    paravalue = OC_DbFiledVal_Ret_DecimalVal(dread("值"))
                    Me.NUDbj_top.Value = IIf(paravalue < 0 Or paravalue > Me.NUDpaper_Heigh.Value, 0, paravalue)

                ElseIf filedname = "下边距" Then
                    paravalue = OC_DbFiledVal_Ret_DecimalVal(dread("值"))
                    Me.NUDbj_bottom.Value = IIf(paravalue < 0 Or paravalue > Me.NUDpaper_Heigh.Value, 0, paravalue)

                ElseIf filedname = "行高倍数" Then
                    paravalue = OC_DbFiledVal_Ret_DecimalVal(dread("值"))
                    ' A row height factor outside 0.5 to 5 falls back to 1.3.
                    Me.NudRowHeighBs.Value = IIf(paravalue < 0.5 Or paravalue > 5, 1.3, paravalue)

                ElseIf filedname = "纸张宽" Then
                    ' Paper sizes are applied without a check. A value outside the control's range
                    ' throws and ends the loop through the empty Catch.
                    Me.NUDpaper_Width.Value = OC_DbFiledVal_Ret_DecimalVal(dread("值"))

                ElseIf filedname = "纸张高" Then
                    Me.NUDpaper_Heigh.Value = OC_DbFiledVal_Ret_DecimalVal(dread("值"))

                ElseIf filedname = "自适应纸张宽度" Then
                    ' Any stored value other than "0" turns auto width on.
                    Me.chkAutoWidth.Checked = IIf(OC_DbFiledVal_Ret_StrVal(dread("值")) = "0", False, True)


                End If
            End While
        Catch ex As Exception
        Finally
            If Not IsNothing(dread) Then dread.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Moves the selected column one place up. It copies the row's three values into a new row,
    ''' removes the old row, inserts the copy one index earlier and reselects it. Only the first
    ''' selected row moves, and the list order becomes the output column order.
    ''' </summary>
    Private Sub btnmoveup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmoveup.Click
        If DGVPRNCOL.SelectedRows.Count <= 0 Then
            MessageBox.Show("请先选择表格中要上移的行!")
            Exit Sub
        End If
        If DGVPRNCOL.SelectedRows(0).Index = 0 Then
            MessageBox.Show("已经到最顶行！")
            Exit Sub
        End If

        Dim Rindex As Integer = DGVPRNCOL.SelectedRows(0).Index
        Dim dt As New DataTable
        dt = DGVPRNCOL.DataSource

        Dim chk As Boolean = dt.Rows(Rindex)(0)
        Dim colname As String = dt.Rows(Rindex)(1)
        Dim colename As String = dt.Rows(Rindex)(2)

        Dim mrow As DataRow = dt.NewRow
        mrow(0) = chk
        mrow(1) = colname
        mrow(2) = colename
        dt.Rows.RemoveAt(Rindex)
        dt.Rows.InsertAt(mrow, Rindex - 1)
        DGVPRNCOL.DataSource = dt
        DGVPRNCOL.ClearSelection()
        DGVPRNCOL.Rows(Rindex - 1).Selected = True


    End Sub

    ''' <summary>
    ''' Works like moving up, but one place down. The last row cannot move.
    ''' </summary>
    Private Sub btnmovedown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmovedown.Click
        If DGVPRNCOL.SelectedRows.Count <= 0 Then
            MessageBox.Show("请先选择表格中要下移的行!")
            Exit Sub
        End If
        If DGVPRNCOL.SelectedRows(0).Index = DGVPRNCOL.RowCount - 1 Then
            MessageBox.Show("已经到最末尾行！")
            Exit Sub
        End If

        Dim Rindex As Integer = DGVPRNCOL.SelectedRows(0).Index
        Dim dt As New DataTable
        dt = DGVPRNCOL.DataSource

        Dim chk As Boolean = dt.Rows(Rindex)(0)
        Dim colname As String = dt.Rows(Rindex)(1)
        Dim colename As String = dt.Rows(Rindex)(2)

        Dim mrow As DataRow = dt.NewRow
        mrow(0) = chk
        mrow(1) = colname
        mrow(2) = colename
        dt.Rows.RemoveAt(Rindex)
        dt.Rows.InsertAt(mrow, Rindex + 1)
        DGVPRNCOL.DataSource = dt
        DGVPRNCOL.ClearSelection()
        DGVPRNCOL.Rows(Rindex + 1).Selected = True

    End Sub

    ''' <summary>
    ''' Focusing either range box switches to range mode, and focusing the text box switches to
    ''' manual mode, so GetPrnRow parses whichever input the user touched last.
    ''' </summary>
    Private Sub nudrow_start_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudrow_start.GotFocus, nudrow_end.GotFocus
        optrowfromto.Checked = True

    End Sub

    Private Sub txtrow_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrow.GotFocus
        optrowman.Checked = True
    End Sub

    Private Sub ToolStripMenuItem_2003excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_2003excel.Click
        ' This menu entry runs the tab-separated text export through Prn.
        Prn("导出txt", "")
    End Sub

    Private Sub Excel快速导出_Click(sender As Object, e As EventArgs) Handles Excel快速导出.Click
        Prn("导出npoi", "")
    End Sub

    Private Sub Excel快速导出包含产品图片ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Excel快速导出包含产品图片ToolStripMenuItem.Click
        ' Runs the same npoi export, passing 商品编号 as OutPic_Cpbh_ColName.
        Prn("导出npoi", "商品编号")
    End Sub
End Class
