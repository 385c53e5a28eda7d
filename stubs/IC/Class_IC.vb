' Stand-in for the IC card reader's vendor library (the serial reader DLL behind Class_IC:
' ic_init, ic_exit, get_status, srd_ver, asc_hex, hex_asc). No reader is attached to this
' machine: the "reader" on port N is the file COM<N>.card in the folder named by the
' environment variable FZSALE_IC_DIR (default: the folder ICReader beside the program).
' When that file does not exist there is no reader and ic_init fails, as an unplugged reader
' does. The file holds the SLE4442 card: 256 bytes of main memory, 3 bytes of PSC (the card
' password) and 1 byte of remaining password tries. A missing or short file part reads as a
' blank card (FF bytes, PSC FFFFFF, 3 tries).
Option Strict Off
Imports System.IO

Public Class Class_IC
    Friend Const Card_Mem_Len As Integer = 256
    Friend Const Card_File_Len As Integer = 260
    Private Shared Devs As New Dictionary(Of Integer, String)
    Friend Shared Pass_Ok As New Dictionary(Of Integer, Boolean)
    Private Shared Next_Dev As Integer = 1

    Friend Shared Function Reader_Dir() As String
        Dim d As String = Environment.GetEnvironmentVariable("FZSALE_IC_DIR")
        If String.IsNullOrEmpty(d) Then d = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ICReader")
        Return d
    End Function

    Friend Shared Function Card_File(ByVal icdev As Integer) As String
        If Not Devs.ContainsKey(icdev) Then Return ""
        Return Devs(icdev)
    End Function

    ''' <summary>Reads the whole card (260 bytes), padding a blank card where the file is short.</summary>
    Friend Shared Function Card_Read(ByVal icdev As Integer) As Byte()
        Dim f As String = Card_File(icdev)
        If f = "" OrElse Not File.Exists(f) Then Return Nothing
        Dim b() As Byte = File.ReadAllBytes(f)
        Dim r(Card_File_Len - 1) As Byte
        For i As Integer = 0 To Card_File_Len - 1
            If i < b.Length Then
                r(i) = b(i)
            Else
                r(i) = IIf(i = Card_File_Len - 1, CByte(3), CByte(&HFF))
            End If
        Next
        Return r
    End Function

    Friend Shared Function Card_Write(ByVal icdev As Integer, ByVal b() As Byte) As Boolean
        Dim f As String = Card_File(icdev)
        If f = "" Then Return False
        File.WriteAllBytes(f, b)
        Return True
    End Function

    ''' <summary>Opens the reader on COM(port); returns a device handle above 0, or -1 without a reader.</summary>
    Public Shared Function ic_init(ByVal port As Object, ByVal baud As Object) As Integer
        Try
            Dim f As String = Path.Combine(Reader_Dir(), "COM" & CInt(port).ToString & ".card")
            If Not File.Exists(f) Then Return -1
            Dim h As Integer = Next_Dev
            Next_Dev += 1
            Devs(h) = f
            Pass_Ok(h) = False
            Return h
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Public Shared Function ic_exit(ByVal icdev As Integer) As Short
        If Not Devs.ContainsKey(icdev) Then Return -1
        Devs.Remove(icdev)
        Pass_Ok.Remove(icdev)
        Return 0
    End Function

    ''' <summary>state = 1 when a card is in the reader (its file is present).</summary>
    Public Shared Function get_status(ByVal icdev As Integer, ByRef state As Short) As Short
        Dim f As String = Card_File(icdev)
        If f = "" Then Return -1
        state = IIf(File.Exists(f), 1, 0)
        Return 0
    End Function

    Public Shared Function srd_ver(ByVal icdev As Integer, ByVal len As Integer, ByVal data() As Byte) As Short
        If Card_File(icdev) = "" Then Return -1
        Dim v() As Byte = System.Text.Encoding.ASCII.GetBytes("FILE-READER 1.0")
        For i As Integer = 0 To Math.Min(len, data.Length) - 1
            data(i) = If(i < v.Length, v(i), CByte(0))
        Next
        Return 0
    End Function

    ''' <summary>Packs len bytes from 2*len hex characters ("A1B2" gives A1 B2).</summary>
    Public Shared Sub asc_hex(ByVal asc() As Byte, ByVal hex() As Byte, ByVal len As Integer)
        For i As Integer = 0 To len - 1
            hex(i) = Convert.ToByte(ChrW(asc(2 * i)) & ChrW(asc(2 * i + 1)), 16)
        Next
    End Sub

    ''' <summary>Writes len bytes as 2*len upper-case hex characters.</summary>
    Public Shared Sub hex_asc(ByVal hex() As Byte, ByVal asc() As Byte, ByVal len As Integer)
        For i As Integer = 0 To len - 1
            Dim s As String = hex(i).ToString("X2")
            asc(2 * i) = AscW(s(0))
            asc(2 * i + 1) = AscW(s(1))
        Next
    End Sub
End Class
