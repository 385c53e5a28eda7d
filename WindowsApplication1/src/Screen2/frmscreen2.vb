Option Compare Text
Imports System.IO

Namespace Screen2
    ''' <summary>
    ''' 第二屏窗体:左边显示购物清单与合计金额，右边显示商品图片或广告图片
    ''' </summary>
    Public Class frmscreen2
        ''' <summary>
        ''' Shows pictures on the second screen: in 动态 mode Load collects the image files of one
        ''' folder and Timer1 steps through them with the left panel hidden; otherwise one fixed
        ''' picture is loaded once. Pictures are read into memory before display, and closing clears
        ''' MdlScreen2.Fscreen2 so a new form can be opened.
        ''' </summary>
        Private Pic_Files() As String = New String() {}
        Private Pic_Index As Integer = -1

        Public Sub New()
            InitializeComponent()
            SetIcon(Me)
        End Sub

        Private Sub frmscreen2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' Seconds per picture, defaulting to 3 when the setting is 0 or less, e.g. 5 gives
            ' 5000 ms; the timer stays off here.
            Timer1.Interval = IIf(LOC_Int_Screen2_GGPicDispSPEED > 0, LOC_Int_Screen2_GGPicDispSPEED, 3) * 1000
            Timer1.Enabled = False
            If LOC_Str_Screen2_Pic_Disp_Mode = "动态" Then
                Try
                    If LOC_Str_Screen2_picpath <> "" AndAlso Directory.Exists(LOC_Str_Screen2_picpath) Then
                        Dim L As New List(Of String)
                        For Each f As String In Directory.GetFiles(LOC_Str_Screen2_picpath)
                            Select Case Path.GetExtension(f).ToLower
                                Case ".jpg", ".jpeg", ".png", ".bmp", ".gif"
                                    L.Add(f)
                            End Select
                        Next
                        ' Sorting fixes the display order by file path.
                        L.Sort()
                        Pic_Files = L.ToArray
                    End If
                Catch ex As Exception
                End Try
            Else
                '固定图片
                Load_Pic(LOC_Str_Screen2_Pic_Disp_gz_picfilename)
            End If
        End Sub

        ''' <summary>
        ''' 轮播广告图片:隐藏清单，全屏显示下一张图片
        ''' </summary>
        Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
            If Pic_Files.Length = 0 Then Timer1.Enabled = False : Exit Sub
            Panleft.Visible = False
            ' Pic_Index starts at -1 so the first tick shows file 0; with 3 files the order runs
            ' 0, 1, 2, 0.
            Pic_Index = (Pic_Index + 1) Mod Pic_Files.Length
            Load_Pic(Pic_Files(Pic_Index))
        End Sub

        Private Sub Load_Pic(ByVal FileName As String)
            Try
                If FileName = "" OrElse File.Exists(FileName) = False Then Exit Sub
                Dim Old As Image = Pic.Image
                ' Copying the file into a MemoryStream lets the FileStream close at once, so the
                ' picture file is not held open while it is shown.
                Using fs As New FileStream(FileName, FileMode.Open, FileAccess.Read)
                    Pic.Image = Image.FromStream(New MemoryStream(ReadAll(fs)))
                End Using
                ' The old image is disposed only after the new one is in place; a missing file or
                ' a load error keeps the current picture.
                If Not IsNothing(Old) Then Old.Dispose()
            Catch ex As Exception
            End Try
        End Sub

        Private Function ReadAll(ByVal fs As Stream) As Byte()
            Using ms As New MemoryStream
                fs.CopyTo(ms)
                Return ms.ToArray
            End Using
        End Function

        Private Sub frmscreen2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
            Timer1.Enabled = False
            If MdlScreen2.Fscreen2 Is Me Then MdlScreen2.Fscreen2 = Nothing
        End Sub
    End Class
End Namespace
