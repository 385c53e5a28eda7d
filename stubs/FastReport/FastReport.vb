' Stand-in for FastReport .NET (report engine, designer and renderer by Fast Reports Inc.), which is
' not available here. Only the members the program calls are declared.
' What it does: Load reads the named .frx template file (a missing file throws as the real engine
' does); RegisterData keeps the data tables; Print, Show (preview) and Export write what would be
' printed, data rows included, as plain text to a file named after the printer in the folder given
' by the environment variable FZSALE_PRINT_DIR (default: <temp>/fzsale_print). Each job is appended.
' Design shows no designer: it records the request (the loaded template) in 设计器.txt in the same
' folder. Excel2007Export hands the data on to NPOI and writes a real .xlsx file.
Option Strict Off
Imports System.IO
Imports System.Text

Namespace Global.FastReport

    Public Class ReportSettings
        Public Property ShowProgress As Boolean = True
    End Class

    Public Class EnvironmentSettings
        Private Shared _ReportSettings As New ReportSettings
        Public Property ReportSettings As ReportSettings
            Get
                Return _ReportSettings
            End Get
            Set(value As ReportSettings)
                _ReportSettings = value
            End Set
        End Property
    End Class

    Public Class PrintSettings
        Public Property Printer As String = ""
        Public Property Copies As Integer = 1
        Public Property ShowDialog As Boolean = True
    End Class

    Public Class Base
        Public Property Name As String = ""
    End Class

    Public Class ReportPage
        Inherits Base
        Public Property PaperWidth As Single = 210
        Public Property PaperHeight As Single = 297
        Public Property Landscape As Boolean = False
        Public Property LeftMargin As Single = 10
        Public Property TopMargin As Single = 10
        Public Property RightMargin As Single = 10
        Public Property BottomMargin As Single = 10
    End Class

    Public Class PageCollection
        Private ReadOnly _List As New List(Of ReportPage)
        Default Public ReadOnly Property Item(index As Integer) As ReportPage
            Get
                Return _List(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _List.Count
            End Get
        End Property
        Public Sub Add(p As ReportPage)
            _List.Add(p)
        End Sub
    End Class

    Public Class Report
        Implements IDisposable

        Public ReadOnly Property PrintSettings As New PrintSettings
        Public ReadOnly Property Pages As New PageCollection
        Public Property FileName As String = ""
        Private ReadOnly _Tables As New List(Of DataTable)
        Private _Prepared As Boolean = False

        Public Sub New()
            Pages.Add(New ReportPage With {.Name = "Page1"})
        End Sub

        ''' <summary>Path as the program writes it (backslashes, maybe relative to the program folder).</summary>
        Friend Shared Function Local_Path(ByVal p As String) As String
            If p Is Nothing Then Return ""
            Dim s As String = p
            If Path.DirectorySeparatorChar <> "\"c Then s = s.Replace("\"c, Path.DirectorySeparatorChar)
            If Not Path.IsPathRooted(s) AndAlso Not File.Exists(s) Then
                Dim s2 As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, s)
                If File.Exists(s2) Then s = s2
            End If
            Return s
        End Function

        Friend Shared Function Local_Path_Out(ByVal p As String) As String
            If p Is Nothing Then Return ""
            If Path.DirectorySeparatorChar <> "\"c Then Return p.Replace("\"c, Path.DirectorySeparatorChar)
            Return p
        End Function

        Public Sub Load(ByVal filename As String)
            Dim s As String = Local_Path(filename)
            If s = "" OrElse Not File.Exists(s) Then
                Throw New FileNotFoundException("报表模板文件不存在: " & filename, filename)
            End If
            ' Only checks that the template is readable; nothing is built from the .frx, so Pages
            ' keeps the single Page1, unlike FastReport, which loads the report from the file.
            File.ReadAllText(s) ' the template must be readable
            Me.FileName = s
            _Prepared = False
        End Sub

        Public Sub RegisterData(ByVal data As DataSet)
            If data Is Nothing Then Exit Sub
            For Each t As DataTable In data.Tables
                RegisterData(t, t.TableName)
            Next
        End Sub

        ''' <summary>
        ''' The name is ignored here and each table keeps its own TableName, whereas FastReport
        ''' registers the data under the given name.
        ''' </summary>
        Public Sub RegisterData(ByVal data As DataSet, ByVal name As String)
            RegisterData(data)
        End Sub

        Public Sub RegisterData(ByVal data As DataTable, ByVal name As String)
            If data Is Nothing Then Exit Sub
            If name <> "" Then data.TableName = name
            For i As Integer = _Tables.Count - 1 To 0 Step -1
                If _Tables(i).TableName = data.TableName Then _Tables.RemoveAt(i)
            Next
            _Tables.Add(data)
        End Sub

        Public ReadOnly Property Tables As List(Of DataTable)
            Get
                Return _Tables
            End Get
        End Property

        ''' <summary>
        ''' Always returns True without running any engine; FastReport's Prepare builds the report
        ''' pages.
        ''' </summary>
        Public Function Prepare() As Boolean
            _Prepared = True
            Return True
        End Function

        ''' <summary>
        ''' Appends text to a file instead of printing and ignores ShowDialog, unlike FastReport,
        ''' which prints to the printer and shows the print dialog when ShowDialog is True.
        ''' </summary>
        Public Sub Print()
            Write_Job("打印")
        End Sub

        Public Sub Show()
            Write_Job("预览")
        End Sub

        ''' <summary>
        ''' modal is ignored here, while FastReport uses it to open the preview modally or not.
        ''' </summary>
        Public Sub Show(ByVal modal As Boolean)
            Write_Job("预览")
        End Sub

        ''' <summary>The designer is not available: records that it was asked for the loaded template.</summary>
        Public Function Design() As Boolean
            ' Always returns False and never opens a designer, unlike FastReport, which opens its
            ' report designer.
            File.AppendAllText(Printer_File("设计器"), Job_Text("设计"), Encoding.UTF8)
            Return False
        End Function

        Public Sub Export(ByVal export As Global.FastReport.Export.ExportBase, ByVal filename As String)
            If export Is Nothing Then Throw New ArgumentNullException("export")
            export.Export(Me, filename)
        End Sub

        Public Shared Function Output_Dir() As String
            Dim d As String = Environment.GetEnvironmentVariable("FZSALE_PRINT_DIR")
            If d Is Nothing OrElse d.Trim = "" Then d = Path.Combine(Path.GetTempPath(), "fzsale_print")
            If Not Directory.Exists(d) Then Directory.CreateDirectory(d)
            Return d
        End Function

        Public Shared Function Printer_File(ByVal printer As String) As String
            Dim n As String = If(printer, "").Trim
            If n = "" Then n = "默认打印机"
            For Each c As Char In Path.GetInvalidFileNameChars()
                n = n.Replace(c, "_"c)
            Next
            n = n.Replace("\"c, "_"c).Replace("/"c, "_"c)
            Return Path.Combine(Output_Dir(), n & ".txt")
        End Function

        Friend Function Job_Text(ByVal action As String) As String
            Dim sb As New StringBuilder
            sb.AppendLine("==== " & action & " ====")
            sb.AppendLine("模板: " & If(Me.FileName = "", "(未加载)", Path.GetFileName(Me.FileName)))
            sb.AppendLine("打印机: " & Me.PrintSettings.Printer)
            sb.AppendLine("份数: " & Me.PrintSettings.Copies.ToString)
            sb.AppendLine("时间: " & Now.ToString("yyyy-MM-dd HH:mm:ss"))
            For Each t As DataTable In _Tables
                sb.AppendLine("[" & t.TableName & "] 行数: " & t.Rows.Count.ToString)
                Dim cols As New List(Of String)
                For Each c As DataColumn In t.Columns
                    cols.Add(c.ColumnName)
                Next
                sb.AppendLine("列: " & String.Join(vbTab, cols.ToArray))
                For r As Integer = 0 To t.Rows.Count - 1
                    Dim vals As New List(Of String)
                    For Each c As DataColumn In t.Columns
                        Dim v As Object = t.Rows(r)(c)
                        vals.Add(If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v)).Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " "))
                    Next
                    sb.AppendLine("行" & (r + 1).ToString & ": " & String.Join(vbTab, vals.ToArray))
                Next
            Next
            sb.AppendLine("==== 结束 ====")
            Return sb.ToString
        End Function

        Private Sub Write_Job(ByVal action As String)
            Dim copies As Integer = Math.Max(1, Me.PrintSettings.Copies)
            Dim txt As String = Job_Text(action)
            Dim f As String = Printer_File(Me.PrintSettings.Printer)
            If action = "打印" Then
                For i As Integer = 1 To copies
                    File.AppendAllText(f, txt, Encoding.UTF8)
                Next
            Else
                File.AppendAllText(f, txt, Encoding.UTF8)
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _Tables.Clear()
        End Sub
    End Class

End Namespace

Namespace Global.FastReport.Export
    Public MustInherit Class ExportBase
        Public MustOverride Sub Export(ByVal report As Global.FastReport.Report, ByVal filename As String)
    End Class
End Namespace

Namespace Global.FastReport.Export.OoXML
    ''' <summary>Excel export: every registered table becomes a sheet of a .xlsx written with NPOI.</summary>
    Public Class Excel2007Export
        Inherits Global.FastReport.Export.ExportBase

        ''' <summary>
        ''' Writes the raw registered tables, one sheet each with a header row, rather than the
        ''' prepared report pages that FastReport's Excel2007Export renders.
        ''' </summary>
        Public Overrides Sub Export(ByVal report As Global.FastReport.Report, ByVal filename As String)
            Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook()
            Dim names As New List(Of String)
            For Each t As DataTable In report.Tables
                Dim sn As String = If(t.TableName = "", "Sheet" & (names.Count + 1).ToString, t.TableName)
                While names.Contains(sn)
                    sn = sn & "_"
                End While
                names.Add(sn)
                Dim sh As NPOI.SS.UserModel.ISheet = wb.CreateSheet(sn)
                Dim hr As NPOI.SS.UserModel.IRow = sh.CreateRow(0)
                For c As Integer = 0 To t.Columns.Count - 1
                    hr.CreateCell(c).SetCellValue(t.Columns(c).ColumnName)
                Next
                For r As Integer = 0 To t.Rows.Count - 1
                    Dim rr As NPOI.SS.UserModel.IRow = sh.CreateRow(r + 1)
                    For c As Integer = 0 To t.Columns.Count - 1
                        Dim v As Object = t.Rows(r)(c)
                        Dim s As String = If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v))
                        Dim d As Double
                        If Not (TypeOf v Is String) AndAlso Double.TryParse(s, d) Then
                            rr.CreateCell(c).SetCellValue(d)
                        Else
                            rr.CreateCell(c).SetCellValue(s)
                        End If
                    Next
                Next
            Next
            If names.Count = 0 Then wb.CreateSheet("Sheet1")
            Using fs As New System.IO.FileStream(Global.FastReport.Report.Local_Path_Out(filename), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub
    End Class
End Namespace
