' Moves tabular data between a DataTable and Excel workbooks through NPOI. ReadDataTableToExcel
' writes a .xls (HSSF) file with a header row of column names and one sheet row per DataRow. When
' an image column name is given, it also writes a leading picture column, which Insert_Pic fills
' per row from bytes fetched through Class_SP. ReadExcelToDatatable reads the first sheet of a
' .xls or .xlsx file, taking row 0 as column names and each later row as text values. Both show a
' file dialog when no path is passed, and both report failures with a message box and return "" or
' Nothing.
Option Compare Text

#Region "这是什么，WindowsApplication1.ExcelProc.Mdl_npoi"
'这是模块，WindowsApplication1.ExcelProc.Mdl_npoi
'-veriable---------------------------------------------------------------------------------
#End Region


Namespace ExcelProc
Module Mdl_npoi

    '读取DataTable出到EXCEL文档（前提要有NPOI.dll和NPOI.Core.dll两个文件，NPOI不是一个不错的东西）
    Public Function ReadDataTableToExcel(ByRef SourceTable As DataTable, ByVal OutPic_Cpbh_ColName As String, Optional ByVal FN As String = "") As String
        Try
            If FN = "" Then
                Dim sad As New SaveFileDialog
                sad.Filter = "xls文件|*.xls"
                If sad.ShowDialog <> DialogResult.OK Then
                    Return ""
                End If
                FN = sad.FileName
            End If
            ' FileMode.Create truncates any existing file here, before any sheet content is built.
            ' The workbook is serialized to memory first, and its bytes are copied into this
            ' stream at the end.
            Dim fileContent As IO.FileStream = New IO.FileStream(FN, IO.FileMode.Create, IO.FileAccess.Write)
            Dim book As NPOI.HSSF.UserModel.HSSFWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook()
            Dim ms As IO.MemoryStream = New IO.MemoryStream()
            Dim sheet As NPOI.HSSF.UserModel.HSSFSheet
            Dim Row As NPOI.HSSF.UserModel.HSSFRow
            sheet = book.CreateSheet()
            Row = sheet.CreateRow(0)  '创建头行
            ' Data columns always start at Ordinal + 1, so without an image column the first sheet
            ' column stays empty. The width unit is 1/256 of a character, so 20 * 256 makes the
            ' column 20 characters wide.
            If OutPic_Cpbh_ColName <> "" Then Row.CreateCell(0).SetCellValue("图片") : sheet.SetColumnWidth(0, 20 * 256)
            For Each column As DataColumn In SourceTable.Columns
                Row.CreateCell(column.Ordinal + 1).SetCellValue(column.ColumnName)
            Next
            Dim row_num As Integer = 1

            For Each sourcerow As DataRow In SourceTable.Rows


                Row = sheet.CreateRow(row_num)

                If OutPic_Cpbh_ColName <> "" Then
                    ' Row height is in twips (1/20 point), so 75 * 20 = 1500 gives a 75-point row
                    ' to hold the picture.
                    Row.Height = 75 * 20
                    Insert_Pic(sourcerow(OutPic_Cpbh_ColName).ToString, book, sheet, row_num, 0)
                End If

                For Each column As DataColumn In SourceTable.Columns

                    ' Every value is written as text through ToString, so numbers and dates lose
                    ' their cell types, and DBNull becomes an empty cell.
                    Row.CreateCell(column.Ordinal + 1).SetCellValue(sourcerow(column).ToString)
                Next

                row_num = row_num + 1
            Next
            book.Write(ms)
            ms.Flush()     '刷新此流的所有缓冲区，并将所有缓冲数据写入基础设备。
            ms.Position = 0
            sheet = Nothing
            Row = Nothing
            book = Nothing
            Dim dd As Byte()
            dd = ms.ToArray()
            fileContent.Write(dd, 0, dd.Length)
            fileContent.Flush()
            fileContent.Close()
            fileContent = Nothing
            Return FN
        Catch ex As Exception
            MessageBox.Show("导出生成xls文件失败！" & vbCrLf & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Anchors one picture to exactly one cell. The anchor runs from (ColNum, RowNum) to (ColNum +
    ''' 1, RowNum + 1) with zero offsets, so the image is stretched to fill that cell. The bytes are
    ''' registered as PNG whatever their actual format is. When SP_Read_Pic_To_Byte returns Nothing,
    ''' the cell is left empty.
    ''' </summary>
    Private Sub Insert_Pic(ByVal cpbh As String, ByRef workbook As NPOI.HSSF.UserModel.HSSFWorkbook, ByRef sheet As NPOI.HSSF.UserModel.HSSFSheet, ByVal RowNum As Integer, ByVal ColNum As Integer)
        '加载图片
        Dim sp As New Class_SP
        Dim dd As Byte()

        dd = sp.SP_Read_Pic_To_Byte(cpbh)
        If dd Is Nothing Then Exit Sub
        Dim index As Integer = workbook.AddPicture(dd, NPOI.SS.UserModel.PictureType.PNG)
        Dim patriarch As NPOI.HSSF.UserModel.HSSFPatriarch = sheet.CreateDrawingPatriarch()
        Dim anchor As NPOI.HSSF.UserModel.HSSFClientAnchor = New NPOI.HSSF.UserModel.HSSFClientAnchor(0, 0, 0, 0, ColNum, RowNum, ColNum + 1, RowNum + 1)
        Dim picture As NPOI.HSSF.UserModel.HSSFPicture = patriarch.CreatePicture(anchor, index)
        dd = Nothing
    End Sub


    '从EXCEL读取出DataTable
    Public Function ReadExcelToDatatable(Optional ByVal XlsFN As String = "") As DataTable
        Try
            If XlsFN = "" Then
                Dim ofd As New OpenFileDialog
                ofd.Filter = "Excel文件|*.xls;*.xlsx"
                If ofd.ShowDialog <> DialogResult.OK Then Return Nothing
                XlsFN = ofd.FileName
            End If
            Dim fs As New IO.FileStream(XlsFN, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)

            Dim type As String = IO.Path.GetExtension(XlsFN)
            Dim IWorkbook As NPOI.SS.UserModel.IWorkbook
            ' The extension picks the format: HSSF for .xls and XSSF for .xlsx. Any other
            ' extension closes the stream and returns Nothing without a message.
            Select Case type.ToUpper
                Case ".xls".ToUpper
                    IWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
                Case ".xlsx".ToUpper
                    IWorkbook = New NPOI.XSSF.UserModel.XSSFWorkbook(fs)
                Case Else
                    fs.Close()
                    Return Nothing
            End Select

            Dim sheet As NPOI.SS.UserModel.ISheet = IWorkbook.GetSheetAt(0)
            Dim Table As New DataTable
            Dim HeadRow As NPOI.SS.UserModel.IRow = sheet.GetRow(0)
            ' LastCellNum is one past the last cell index. A gap, a non-text cell or a duplicate
            ' name in the header row throws an exception, which the Catch reports.
            Dim headcellCount As Integer = HeadRow.LastCellNum
            For i As Integer = HeadRow.FirstCellNum To headcellCount - 1
                Dim column As New DataColumn(HeadRow.GetCell(i).StringCellValue)
                Table.Columns.Add(column)
            Next
            Dim rowCount As Integer = sheet.LastRowNum
            ' LastRowNum is inclusive. A row missing from the sheet still adds an all-empty
            ' DataRow, so table positions keep matching sheet rows.
            For i As Integer = sheet.FirstRowNum + 1 To sheet.LastRowNum
                Dim SourceRow As NPOI.SS.UserModel.IRow = sheet.GetRow(i)
                Dim DestinationRow As DataRow = Table.NewRow
                If IsNothing(SourceRow) = False Then
                    For d As Integer = HeadRow.FirstCellNum To headcellCount - 1
                        If IsNothing(SourceRow.GetCell(d)) = False Then

                            ' Cell index d counts from the first header cell, as the columns do.
                            DestinationRow(d - HeadRow.FirstCellNum) = SourceRow.GetCell(d).ToString
                        End If
                    Next
                End If
                Table.Rows.Add(DestinationRow)
            Next
            IWorkbook = Nothing
            sheet = Nothing
            fs.Close()
            Return Table
        Catch ex As Exception
            MessageBox.Show("读取xls文件失败！" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function

End Module
End Namespace
