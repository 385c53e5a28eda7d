Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>
''' Test support: a fresh copy of the shipped empty database for each test, the start-up
''' routines the program runs, the seeded operator logged in, and an answerer for the modal
''' message boxes the code shows (their texts are kept in Msgs).
''' </summary>
Public Module Fz
    Public Msgs As New List(Of String)
    ''' <summary>Answers for the next message boxes, in order; Nothing left means the default button.</summary>
    Public Answers As New Queue(Of DialogResult)
    ''' <summary>Called for each modal form other than a message box that opens while a test waits.</summary>
    Public OnDialog As Action(Of Form)
    Public DbDir As String
    Private WithEvents Tm As Timer

    Public ReadOnly Property ExeDir As String
        Get
            Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Fz).Assembly.Location), "..", "..", "..", "WindowsApplication1", "src", "bin", "Debug"))
        End Get
    End Property

    ''' <summary>Fresh database, settings read as at start, operator 001 logged in.</summary>
    Public Sub Start()
        Msgs.Clear() : Answers.Clear() : OnDialog = Nothing
        DbDir = Path.Combine(Path.GetTempPath(), "fztest_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(DbDir)
        For Each F In {"fzdb.mdb", "fzsys.mdb", "fzdb_emp.mdb"}
            File.Copy(Path.Combine(ExeDir, F), Path.Combine(DbDir, F))
        Next
        CNmain.Close() : CNsys.Close()
        Sys_Mdb_PathFilename = Path.Combine(DbDir, "fzsys.mdb")
        DbSys_open()
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("数据库路径", DbDir)
        read_gsxx()
        LOC_Str_DbType = "access" : LOC_Str_dbpath = DbDir
        DbMain_open()
        Read_sysinfo()
        System_Init_Val()
        Read_Jqbh_Default_Info()
        OC_Curr_Gh = "001"
        OC_Curr_Gh_Qx = MyYgxx.Mdl_相关函数_员工.OC_Read_Ygqx("")
        If Tm Is Nothing Then Tm = New Timer With {.Interval = 50}
        Tm.Start()
    End Sub

    Public Sub [Stop]()
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
            F.Dispose()
        Next
        CNmain.Close() : CNsys.Close()
    End Sub

    ''' <summary>One value of the main database.</summary>
    Public Function Q(ByVal Sql As String) As Object
        Dim R As Object = CNmain.GetOneData(Sql)
        Return R
    End Function

    ''' <summary>stubs/VendorServer's web stand-in, logging to Dir/log.txt and answering from Dir; it prints "port N" first.</summary>
    Public Function Start_Vendor(ByVal Dir As String, ByVal Args As String) As Diagnostics.Process
        Dim Script = Path.GetFullPath(Path.Combine(ExeDir, "..", "..", "..", "..", "stubs", "VendorServer", "vendor_server.py"))
        Return Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("python3", """" & Script & """ """ & Path.Combine(Dir, "log.txt") & """ " & Args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    ''' <summary>Lets the message loop run (timers, shown events) for a while.</summary>
    Public Sub Pump(Optional ByVal Ms As Integer = 200)
        Dim T0 = Now
        Do While (Now - T0).TotalMilliseconds < Ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Every control inside C, of type T.</summary>
    Public Function All_Of(Of T As Control)(ByVal C As Control) As List(Of T)
        Dim L As New List(Of T)
        For Each X As Control In C.Controls
            If TypeOf X Is T Then L.Add(CType(X, T))
            L.AddRange(All_Of(Of T)(X))
        Next
        Return L
    End Function

    ''' <summary>Answers Mono's open or save file dialog with a path.</summary>
    Public Sub Pick_File(ByVal D As Form, ByVal Fn As String)
        Dim Cb = All_Of(Of ComboBox)(D).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
        Cb.Text = Fn
        All_Of(Of Button)(D).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    Private Sub Tm_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tm.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList
            If F.GetType.Name = "MessageBoxForm" Then
                Dim Txt = CStr(F.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F))
                Msgs.Add(Txt)
                Dim Ans As DialogResult = If(Answers.Count > 0, Answers.Dequeue, DialogResult.OK)
                Dim Btns = CType(F.GetType.GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F), Button())
                Dim Done As Boolean = False
                If Btns IsNot Nothing Then
                    For Each B In Btns
                        If B IsNot Nothing AndAlso B.DialogResult = Ans Then B.PerformClick() : Done = True : Exit For
                    Next
                End If
                If Not Done Then F.DialogResult = Ans : F.Close()
            ElseIf F.Modal AndAlso OnDialog IsNot Nothing Then
                Dim A = OnDialog
                A(F)
            End If
        Next
    End Sub
End Module

''' <summary>The main window as the program shows it after login, and the windows its items open.</summary>
Public Module FzMain
    Public Function Main() As frmmain
        Dim F As New frmmain
        F.Show() : Fz.Pump(100)
        Return F
    End Function

    ''' <summary>Clicks an item or button and returns the newly opened form of type T (Nothing if none).</summary>
    Public Function Click_Open(Of T As Form)(ByVal Item As Object) As T
        Dim Before = Application.OpenForms.Cast(Of Form).ToList
        If TypeOf Item Is ToolStripItem Then
            CType(Item, ToolStripItem).PerformClick()
        Else
            Dim M = Item.GetType.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            M.Invoke(Item, New Object() {EventArgs.Empty})
        End If
        Fz.Pump(100)
        Return Application.OpenForms.Cast(Of Form).Where(Function(x) Not Before.Contains(x)).OfType(Of T).FirstOrDefault
    End Function

    ''' <summary>Types a code into the till's barcode box and presses Enter.</summary>
    Public Sub Ring(ByVal F As frmqt, ByVal Code As String)
        F.txtbhtm.Text = Code
        F.GetType.GetMethod("txtbhtm_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {F.txtbhtm, New KeyEventArgs(Keys.Return)})
        Fz.Pump(50)
    End Sub
End Module
