' Stand-in for the Windows SAPI text-to-speech COM object "SAPI.SpVoice".
' There is no COM under Mono: CreateObject("sapi.spvoice") makes the program's class whose
' ProgId attribute fits, which is this one. Speak hands the text on to the espeak-ng program
' when it is installed (Mandarin voice "cmn"), and otherwise does nothing.
Imports System.Runtime.InteropServices

<ComVisible(True)>
<ProgId("sapi.spvoice")>
Public Class SpVoice
    Public Rate As Integer = 0
    Public Volume As Integer = 100

    ''' <summary>
    ''' Speaks the text and waits until it has been spoken, as SAPI does without the async flag.
    ''' Returns 0 like SAPI's stream number when nothing could be spoken.
    ''' </summary>
    Public Function Speak(ByVal Text As String, Optional ByVal Flags As Integer = 0) As Integer
        If String.IsNullOrEmpty(Text) Then Return 0
        Dim Exe As String = Find_Espeak()
        If Exe = "" Then Return 0
        Try
            Dim Psi As New System.Diagnostics.ProcessStartInfo(Exe)
            Dim Speed As Integer = 175 + Rate * 20
            If Speed < 80 Then Speed = 80
            Psi.Arguments = "-v cmn -s " & Speed & " -a " & Math.Max(0, Math.Min(200, Volume * 2)) & " --stdin"
            Psi.UseShellExecute = False
            Psi.RedirectStandardInput = True
            Psi.CreateNoWindow = True
            Using P As System.Diagnostics.Process = System.Diagnostics.Process.Start(Psi)
                Dim B() As Byte = New System.Text.UTF8Encoding(False).GetBytes(Text)
                P.StandardInput.BaseStream.Write(B, 0, B.Length)
                P.StandardInput.Close()
                P.WaitForExit(60000)
            End Using
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Shared Function Find_Espeak() As String
        Dim PathVar As String = Environment.GetEnvironmentVariable("PATH")
        If String.IsNullOrEmpty(PathVar) Then Return ""
        For Each D As String In PathVar.Split(System.IO.Path.PathSeparator)
            If D = "" Then Continue For
            For Each N As String In New String() {"espeak-ng", "espeak-ng.exe"}
                Dim F As String = System.IO.Path.Combine(D, N)
                If System.IO.File.Exists(F) Then Return F
            Next
        Next
        Return ""
    End Function
End Class
