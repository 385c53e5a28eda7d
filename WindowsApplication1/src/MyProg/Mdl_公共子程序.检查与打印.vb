' Shared helper routines: they read update flags from the command line and from stored settings,
' and check whether document or machine numbers exist in the database through CNmain.RunSql and an
' OleDbDataReader that is closed in Finally. They also scan DataGridView rows and columns, move a
' grid row by repeated one-step moves, print grid contents through FastReport, and write
' barcode-scale import text files. Read_Jqbh_Default_Info fills the module-level OC_Curr_* globals
' that other code reads. Option Compare Text makes every = and Select Case string comparison here
' case-insensitive, so "abc" equals "ABC".
Option Compare Text

Imports System.Data.OleDb
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports System.IO
Imports NPOI.XSSF.UserModel
Imports NPOI.HSSF.Extractor

Namespace MyProg
Partial Module Mdl_公共子程序



    ''' <summary>
    ''' 检查是否软件升级
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Check_SoftUpdate_Flag()
        ' All exceptions are swallowed, so a failure here lets startup continue as if no software
        ' update was requested.
        Try
            ' Arguments are joined with no separator, so "/S" is found anywhere in the text, for
            ' example inside "/Setup" or split across two adjacent arguments such as "x/" and
            ' "Sy".
            Dim temp As String = ""
            For Each Arg In My.Application.CommandLineArgs
                temp += Arg
            Next

            If temp.ToUpper.IndexOf("/S") >= 0 Then
                Dim F As New FrmSet_SoftUpdate
                ' After the update dialog closes, End stops the whole process, so the caller never
                ' continues past this call.
                F.ShowDialog()
                End
            End If

        Catch ex As Exception
        End Try
       
    End Sub

    ''' <summary>
    ''' 检查是否数据库升级
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Check_DbUpdate_Flag() As Boolean
        Try
            Dim temp As String = ""
            For Each Arg In My.Application.CommandLineArgs
                temp += Arg
            Next

            ' A "/U" argument returns True before the stored flag is read, so in that case the
            ' stored "数据库升级" value is left unchanged.
            If temp.ToUpper.IndexOf("/U") >= 0 Then
                Return True
            End If

            Dim DbUpdate_Flag As String = ""
            ' The stored flag is read and then reset to "0" before it is tested, so a stored "1"
            ' triggers an upgrade only once; the next call sees "0".
            DbUpdate_Flag = Read_gsxx_simp_para("数据库升级")
            write_gsxx_simp_para("数据库升级", "0")
            If DbUpdate_Flag = "1" Then
                Return True
            End If

            Return False
        Catch ex As Exception
            ' Any failure, including a failure reading or writing the stored flag, is treated as
            ' "no database upgrade".
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 检查单据编号是否存在
    ''' </summary>
    ''' <param name="Djtype">单据类型</param>
    ''' <param name="djbh">单据编号</param>
    Function Check_Djbh_Exist_Flag(ByVal Djtype As String, ByVal djbh As String) As Boolean
        Dim DjRecords As OleDbDataReader = Nothing
        Dim Sqlstr As String = ""
        Try
            Sqlstr = ""
            ' Maps the document type to the table that holds its numbers. Pending types use the
            ' 待审核 tables, while both transfer types share 调拨单 and both retail types share 零售总表.
            ' Any other type leaves Sqlstr empty, and the method then returns False.
            Select Case Djtype
                Case YwDj_Type.Pd_zsd
                    Sqlstr = "盘点单"
                Case YwDj_Type.Pd_ydd
                    Sqlstr = "盘点待审核单"
                Case YwDj_Type.Zc_zsd
                    Sqlstr = "转仓单"
                Case YwDj_Type.Zc_ydd
                    Sqlstr = "转仓待审核单"
                Case YwDj_Type.Bs_zsd
                    Sqlstr = "报损单"
                Case YwDj_Type.Bs_ydd
                    Sqlstr = "报损待审核单"
                Case YwDj_Type.By_zsd
                    Sqlstr = "报溢单"
                Case YwDj_Type.By_ydd
                    Sqlstr = "报溢待审核单"
                Case YwDj_Type.Db_zsd, YwDj_Type.Db_ydd
                    Sqlstr = "调拨单"
                Case YwDj_Type.Jh_zsd
                    Sqlstr = "进货总表"
                Case YwDj_Type.Jh_ydd
                    Sqlstr = "进货待审核单总表"
                Case YwDj_Type.Pf_zsd
                    Sqlstr = "批发总表"
                Case YwDj_Type.Pf_ydd
                    Sqlstr = "批发待审核单总表"
                Case YwDj_Type.Lsd, YwDj_Type.Lsthd
                    Sqlstr = "零售总表"
                Case Else
            End Select

            If Sqlstr = "" Then
                Return False
            End If

            Sqlstr = "select 单据编号  from " & Sqlstr
            ' Single quotes are doubled so the number stays one SQL literal; for example A'1
            ' becomes 'A''1'.
            Sqlstr = Sqlstr & " where  单据编号='" & Replace(djbh, "'", "''") & "'"

            If Not IsNothing(DjRecords) Then
                DjRecords.Close()
            End If

            ' RunSql fills DjRecords; only HasRows is checked, so any matching row means the
            ' number exists. The Finally block closes the reader on every return path.
            CNmain.RunSql(Sqlstr, DjRecords)
            If DjRecords.HasRows = False Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' A query error is shown to the user and reported as "does not exist", so callers
            ' cannot tell an error from a free number.
            MsgBox("查找单据出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(DjRecords) Then
                DjRecords.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 检查DataTable是否包含传入的列名
    ''' </summary>
    ''' <returns></returns>
    Function Check_Dt_ColName_Exist_Flag(ByRef Dt As DataTable, ByVal ColName As String) As Boolean

        ' A missing table is reported as containing the column, the opposite of what a missing
        ' grid gives in Check_DGV_ColVal_Repeat_Flag.
        If IsNothing(Dt) Then
            Return True
        End If

        ' Matches on ColumnName, case-insensitively; "Name" finds a column called "NAME".
        For i = 0 To Dt.Columns.Count - 1
            If Dt.Columns(i).ColumnName = ColName Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 检查表格指定的列是否有重复值，如果有，反回True，如果没有重复，反回False
    ''' </summary>
    ''' <param name="DGV">表格名称</param>
    ''' <param name="ColName">列名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Check_DGV_ColVal_Repeat_Flag(ByRef DGV As DataGridView, ByVal ColName As String) As Boolean
        ' A missing grid or an empty column name counts as "no duplicates".
        If IsNothing(DGV) Then
            Return False
        End If

        If ColName = "" Then
            Return False
        End If

        ' Each row is compared only with the rows after it, so the outer loop stops one row early.
        ' Example: with values "A", "" and "a", row 0 matches row 2 under text comparison and the
        ' method returns True.
        For i = 0 To DGV.Rows.Count - 2
            ' An empty value is never used as the reference value, so several empty cells do not
            ' count as duplicates.
            If DGV.Rows(i).Cells(ColName).Value.ToString = "" Then Continue For

            For j = i + 1 To DGV.Rows.Count - 1
                If DGV.Rows(i).Cells(ColName).Value.ToString = DGV.Rows(j).Cells(ColName).Value.ToString Then
                    Return True
                End If
            Next
        Next

        Return False
    End Function

    ''' <summary>
    ''' 检查指定的列名是否存在
    ''' </summary>
    ''' <param name="DGV">表格名称</param>
    ''' <param name="ColName">列名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Check_DGV_ColName_Exist_Flag(ByRef DGV As DataGridView, ByVal ColName As String) As Boolean
        ' A missing grid is reported as having the column. The match is on the column Name, not
        ' its header text.
        If IsNothing(DGV) Then
            Return True
        End If

        For i = 0 To DGV.Columns.Count - 1
            If DGV.Columns(i).Name = ColName Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' 查找条码，如果存在行，则反回所在行号，否则，反回-1
    ''' </summary>
    ''' <param name="DGV">表格名称</param>
    ''' <param name="ColName">列名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Check_DGV_RowName_Exist_Flag(ByRef DGV As DataGridView, ByVal ColName As String, ByVal FindStr As String) As Integer
        If IsNothing(DGV) Then
            Return -1
        End If

        ' Returns the index of the first matching row only, using a case-insensitive comparison of
        ' the cell text.
        For i = 0 To DGV.Rows.Count - 1
            If DGV.Rows(i).Cells(ColName).Value.ToString = FindStr Then
                Return i
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' 将表格的指定行移动到指定行数
    ''' </summary>
    ''' <param name="Dgv">表格名称</param>
    ''' <param name="selectedRowIndex">选定行号</param>
    ''' <param name="NewRowIndex">移动到第几行</param>
    ''' <param name="SelectNewRow_Flag">移动后是否选定新行</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Dgv_Row_Move_RowNum(ByRef Dgv As DataGridView, ByVal selectedRowIndex As Integer, ByVal NewRowIndex As Integer, ByVal SelectNewRow_Flag As Boolean) As Boolean
        Try
            With Dgv


                ' An unbound grid or a single-row grid is left as it is and reported as success.
                If .DataSource Is Nothing Then
                    Return True
                End If

                If .Rows.Count = 1 Then Return True

                ' The target is clamped into the row range. Example: with 5 rows, moving row 1 to
                ' row 10 clamps the target to 4, giving MoveRowCount 3, so Dgv_Row_Move_Down is
                ' called three times.
                If NewRowIndex < 0 Then NewRowIndex = 0
                If NewRowIndex > Dgv.Rows.Count - 1 Then NewRowIndex = Dgv.Rows.Count - 1

                ' An out-of-range source row is silently ignored and still returns True.
                If selectedRowIndex < 0 Or selectedRowIndex > Dgv.Rows.Count - 1 Then Return True

                Dim MoveRowCount As Integer = NewRowIndex - selectedRowIndex

                If MoveRowCount > 0 Then
                    ' Each pass moves the row one step and tracks its new index. Passing False
                    ' skips selection on each intermediate step.
                    For i = 1 To MoveRowCount
                        If selectedRowIndex = Dgv.Rows.Count - 1 Then Return True
                        Dgv_Row_Move_Down(Dgv, selectedRowIndex, False)
                        selectedRowIndex += 1
                    Next
                Else
                    ' The loop runs -MoveRowCount times; for example, moving from 4 to 1 runs i =
                    ' -3, -2, -1. When MoveRowCount is 0 it does not run at all.
                    For i = MoveRowCount To -1
                        If selectedRowIndex = 0 Then Return True
                        Dgv_Row_Move_Up(Dgv, selectedRowIndex, False)
                        selectedRowIndex -= 1
                    Next
                End If

                Return True
            End With
        Catch ex As Exception
            MessageBox.Show("表格行移动到指定的行数失败!" + vbCrLf + ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' 打印单据
    ''' </summary>
    ''' <param name="Dgv">要打印的表格名称</param>
    ''' <param name="Bq_Type">选定打印的标签类型</param>
    ''' <param name="_PrinterName">指定打印机名称</param>
    ''' <param name="_Edit_Flag">设定是否进行调整模式的值。</param>
    ''' <param name="_FrxFilename">指定要打印的报表文件名称，如果传入空，则使用缺省的</param>
    ''' <remarks>这是给非零店店务处理专用的</remarks>
    Sub Prn_Dj(ByRef Dgv As DataGridView, ByVal Bq_Type As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim A_Report As FastReport.Report
        ' Builds one DataSet holding the company table and the grid rows, with the names 公司信息 and
        ' 明细记录, and registers it with the report before any report file is loaded.
        Dim A_DS As System.Data.DataSet = New DataSet()
        Dim A_Dt_GS As New DataTable
        Dim A_Dt_Selected_Tmc As New DataTable
        A_Dt_GS.TableName = "公司信息"
        A_DS.Tables.Add(A_Dt_GS)
        A_Dt_Selected_Tmc.TableName = "明细记录"
        A_DS.Tables.Add(A_Dt_Selected_Tmc)
        Fastreport_Prn.Mdl_prn.Prn_Fill_Gsxx(A_Dt_GS)
        Fastreport_Prn.Mdl_prn.Prn_Fill_Dgv_To_DataTable(A_Dt_Selected_Tmc, Dgv)

        A_Report = New FastReport.Report
        Try
        A_Report.RegisterData(A_DS)
        A_Report.PrintSettings.ShowDialog = False

        ' Design mode opens the designer on _FrxFilename and exits without printing; Finally still
        ' disposes the report.
        If _Edit_Flag Then
            A_Report.Load(_FrxFilename)
            A_Report.Design()
            Exit Sub
        End If

        If _PrinterName = "" Then
            ' With no printer given, the dialog is handed the grid, the given report file or the
            ' default LOC_Str_PrnFile_spbq, and the label type. The user picks the report file,
            ' printer and copy count.
            Using F As New frmprndj(Dgv, CStr(IIf(_FrxFilename <> "", _FrxFilename, Mdl_全局变量.LOC_Str_PrnFile_spbq)), Bq_Type)
            F.cmbprnfilename.Visible = True
            If F.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            If F.cmbprnfilename.Text = "" Then Exit Sub
            ' The chosen report file name is resolved relative to the application startup folder.
            A_Report.Load(Application.StartupPath & "\" & F.cmbprnfilename.Text)
            A_Report.PrintSettings.Printer = F.CmbPrinter.Text
            A_Report.PrintSettings.Copies = Convert.ToInt32(F.NUDcopierNum.Value)
            ' Preview shows the report modally and exits without printing.
            If F.Pre_Flag Then
                A_Report.Show(True)
                Exit Sub
            End If
            End Using
        Else
            ' A named printer skips the dialog and prints directly to that printer.
            A_Report.PrintSettings.Printer = _PrinterName
        End If

        A_Report.PrintSettings.ShowDialog = False
        A_Report.Print()
        Finally
            A_Report.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 生成条码秤导入数据文件（逗号分隔格式）
    ''' </summary>
    ''' <param name="Fn">文件名，如果传入空，则弹出保存对话框</param>
    ''' <param name="DGV">表格名称</param>
    ''' <returns>生成的文件名，失败反回空</returns>
    Public Function Creat_Tmc_TxtFileName_For_TLD(ByVal Fn As String, ByRef DGV As DataGridView) As String
        ' Tmc_Count starts at -1, meaning no lines. The array grows by one slot per output line
        ' through ReDim Preserve, so the last valid index is always Tmc_Count.
        Dim Tmc_Lines() As String = {""}
        Dim Tmc_Count As Integer = -1
        Dim Txm As String = ""
        Dim Txm_Arr() As String
        Dim Fs As FileStream
        Dim Sw As StreamWriter
        Dim SaveDlg As SaveFileDialog

        Try
            ' An empty file name opens a save dialog; cancelling it returns "" without creating a
            ' file.
            If Fn = "" Then
                SaveDlg = New SaveFileDialog
                SaveDlg.InitialDirectory = LOC_Str_default_File_Path
                SaveDlg.Filter = "txt文本文件|*.txt"
                SaveDlg.FilterIndex = 1
                If SaveDlg.ShowDialog <> DialogResult.OK Then Return ""
                Fn = SaveDlg.FileName
            End If

            For Each Row As DataGridViewRow In DGV.Rows
                Txm = Row.Cells("条形码").Value.ToString
                If Txm = "" Then Continue For

                ' One barcode cell may hold several codes separated by spaces, and each code
                ' becomes its own line with the same number, price and name. Example: "123 456"
                ' gives two lines. Consecutive spaces produce empty codes.
                Txm_Arr = Txm.Split(" "c)
                For i = 0 To Txm_Arr.GetUpperBound(0)
                    Tmc_Count += 1
                    ReDim Preserve Tmc_Lines(Tmc_Count)
                    Tmc_Lines(Tmc_Count) = Row.Cells("商品编号").Value.ToString
                    Tmc_Lines(Tmc_Count) &= "," & Txm_Arr(i)
                    Tmc_Lines(Tmc_Count) &= ",0"
                    ' The price is written with two decimals, for example 3.5 becomes "3.50",
                    ' using the current culture's decimal separator.
                    Tmc_Lines(Tmc_Count) &= "," & CDec(Row.Cells("零售价").Value).ToString("0.00")
                    Tmc_Lines(Tmc_Count) &= ",0"
                    Tmc_Lines(Tmc_Count) &= ",0"
                    Tmc_Lines(Tmc_Count) &= ",0"
                    Tmc_Lines(Tmc_Count) &= ",30"
                    Tmc_Lines(Tmc_Count) &= ",0"
                    Tmc_Lines(Tmc_Count) &= ",0.000"
                    Tmc_Lines(Tmc_Count) &= ",0"
                    Tmc_Lines(Tmc_Count) &= ",0"
                    Tmc_Lines(Tmc_Count) &= ",0"
                    Tmc_Lines(Tmc_Count) &= "," & Row.Cells("商品名称").Value.ToString
                    ' Each line ends with a trailing comma after the product name.
                    Tmc_Lines(Tmc_Count) &= ","
                Next
            Next

            ' FileMode.Create overwrites an existing file. With no barcodes, an empty file is
            ' still created and its name returned.
            Fs = New FileStream(Fn, FileMode.Create)
            ' Encoding.Default writes in the system's ANSI code page. Closing the StreamWriter
            ' also closes the FileStream.
            Sw = New StreamWriter(Fs, System.Text.Encoding.Default)
            For j = 0 To Tmc_Count
                Sw.WriteLine(Tmc_Lines(j))
            Next
            Sw.Close()

            Return Fn
        Catch ex As Exception
            MessageBox.Show("生成条码秤导入数据文件失败！" & vbCrLf & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 生成条码秤导入数据文件（制表符分隔格式）
    ''' </summary>
    ''' <param name="Fn">文件名，如果传入空，则弹出保存对话框</param>
    ''' <param name="DGV">表格名称</param>
    ''' <returns>生成的文件名，失败反回空</returns>
    Public Function Creat_Tmc_TxtFileName_For_SHYS(ByVal Fn As String, ByRef DGV As DataGridView) As String
        Dim Tmc_Lines() As String = {""}
        Dim Tmc_Count As Integer = -1
        Dim Txm As String = ""
        Dim Txm_Arr() As String
        Dim Fs As FileStream
        Dim Sw As StreamWriter
        Dim SaveDlg As SaveFileDialog

        Try
            ' An empty file name opens a save dialog that suggests JHScaleT.txt; cancelling it
            ' returns "".
            If Fn = "" Then
                SaveDlg = New SaveFileDialog
                SaveDlg.InitialDirectory = LOC_Str_default_File_Path
                SaveDlg.FileName = "JHScaleT.txt"
                SaveDlg.Filter = "JHScaleT.txt|*.txt"
                SaveDlg.FilterIndex = 1
                If SaveDlg.ShowDialog <> DialogResult.OK Then Return ""
                Fn = SaveDlg.FileName
            End If

            For Each Row As DataGridViewRow In DGV.Rows
                Txm = Row.Cells("条形码").Value.ToString
                If Txm = "" Then Continue For

                ' As in the comma format, every space-separated barcode in the cell produces one
                ' line.
                Txm_Arr = Txm.Split(" "c)
                For i = 0 To Txm_Arr.GetUpperBound(0)
                    Tmc_Count += 1
                    ReDim Preserve Tmc_Lines(Tmc_Count)
                    ' Each tab-separated line starts with "PLU", repeats the product number twice,
                    ' and ends with a trailing tab.
                    Tmc_Lines(Tmc_Count) = "PLU"
                    Tmc_Lines(Tmc_Count) &= vbTab & Row.Cells("商品编号").Value.ToString
                    Tmc_Lines(Tmc_Count) &= vbTab & Row.Cells("商品编号").Value.ToString
                    Tmc_Lines(Tmc_Count) &= vbTab & Txm_Arr(i)
                    Tmc_Lines(Tmc_Count) &= vbTab & Row.Cells("商品名称").Value.ToString
                    Tmc_Lines(Tmc_Count) &= vbTab & CDec(Row.Cells("零售价").Value).ToString("0.00")
                    Tmc_Lines(Tmc_Count) &= vbTab & "1"
                    Tmc_Lines(Tmc_Count) &= vbTab & "1"
                    Tmc_Lines(Tmc_Count) &= vbTab & "1"
                    Tmc_Lines(Tmc_Count) &= vbTab
                Next
            Next

            ' The file is overwritten, written in the system ANSI code page, and closed through
            ' the writer.
            Fs = New FileStream(Fn, FileMode.Create)
            Sw = New StreamWriter(Fs, System.Text.Encoding.Default)
            For j = 0 To Tmc_Count
                Sw.WriteLine(Tmc_Lines(j))
            Next
            Sw.Close()

            Return Fn
        Catch ex As Exception
            MessageBox.Show("生成条码秤导入数据文件失败！" & vbCrLf & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 将窗体移动到屏幕中央
    ''' </summary>
    ''' <param name="F">窗体名称</param>
    Public Sub Windows_Center(ByRef F As Form)
        Dim X As Integer
        Dim Y As Integer
        Try
            ' Centres on the primary screen's full bounds, taskbar included, whichever screen the
            ' form is on. Example: screen width 1920 and form width 800 give X = 560. CInt rounds
            ' halves to even, and a form larger than the screen gets a negative position.
            X = Screen.PrimaryScreen.Bounds.Width
            Y = Screen.PrimaryScreen.Bounds.Height
            X = CInt((X - F.Width) / 2)
            Y = CInt((Y - F.Height) / 2)
            F.Location = New Point(X, Y)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 读取当前机器的默认门店及仓库信息
    ''' </summary>
    ''' <returns></returns>
    Public Function Read_Jqbh_Default_Info() As Boolean
        Dim Sqlstr As String = ""
        Dim JqRecords As OleDbDataReader = Nothing

        ' The globals are cleared first, so if no row is found or the query fails they stay empty.
        OC_Curr_CK_Default_LS = ""
        OC_Curr_CK_Default_PF = ""
        OC_Curr_CK_Default_JH = ""
        OC_Curr_StoreName = ""
        OC_Curr_StoreBh = ""

        Try
            Sqlstr = "select * from 默认机器信息 where 机器编号='" & Replace(OC_Curr_jqbh, "'", "''") & "'"
            CNmain.RunSql(Sqlstr, JqRecords)
            ' Only the first matching row is read. The store number is then looked up from the
            ' store name rather than read from this table.
            If JqRecords.HasRows Then
                JqRecords.Read()
                OC_Curr_StoreName = OC_DbFiledVal_Ret_StrVal(JqRecords("门店名称"))
                OC_Curr_StoreBh = Read_StoreBh_Form_StoreName(OC_Curr_StoreName)
                OC_Curr_CK_Default_LS = OC_DbFiledVal_Ret_StrVal(JqRecords("零售仓库"))
                OC_Curr_CK_Default_PF = OC_DbFiledVal_Ret_StrVal(JqRecords("批发仓库"))
                OC_Curr_CK_Default_JH = OC_DbFiledVal_Ret_StrVal(JqRecords("进货仓库"))
            End If

            ' Returns True even when the machine number has no row; only a query error returns
            ' False.
            Return True
        Catch ex As Exception
            MessageBox.Show("读取机器的默认信息出错！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(JqRecords) Then
                JqRecords.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 检查机器编号是否存在
    ''' </summary>
    ''' <param name="Jqbh">机器编号</param>
    ''' <returns></returns>
    Public Function Check_Jqbh_Exist_Flag(ByVal Jqbh As String) As Boolean
        Dim JqRecords As OleDbDataReader = Nothing
        Try
            ' Any row in 默认机器信息 with this machine number counts as existing. A query error is
            ' shown and reported as not existing.
            CNmain.RunSql("select * from 默认机器信息 where 机器编号='" & Replace(Jqbh, "'", "''") & "'", JqRecords)
            If JqRecords.HasRows = False Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("检查机器编号是否存在失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(JqRecords) Then
                JqRecords.Close()
            End If
        End Try
    End Function

End Module
End Namespace
