''' <summary>
''' Plays a sound file through the Windows winmm PlaySound function without blocking the caller, and
''' shows any exception from the call to the user in a message box.
''' </summary>
Public Class Class_PlaySound
    Private Declare Function PlaySound Lib "winmm.dll" Alias "PlaySound" (ByVal lpszSoundName As String, ByVal hModule As Int32, ByVal dwFlags As Int32) As Int32
    Const SND_FILENAME As Int32 = &H20000
    Const SND_ALIAS As Int32 = &H10000
    Const SND_SYNC As Int32 = &H0
    Const SND_ASYNC As Int32 = &H1
    Const SND_LOOP As Int32 = &H8
    Public Sub PlayWav(ByVal SoundFn As String)
        Try
            ' SND_ASYNC makes the call return at once while the sound plays; the returned status
            ' is ignored, so only thrown exceptions reach the Catch.
            PlaySound(SoundFn, 0, SND_ASYNC)
        Catch ex As Exception
            MessageBox.Show("播放声音失败！" + vbNewLine + ex.Message)
        End Try

    End Sub
End Class
