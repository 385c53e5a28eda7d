Option Compare Text
Imports System.Net
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>
''' The download helper of Install_AccessDatabaseEngine: it downloads the installer of the
''' Access (Jet/ACE) database engine and offers to run it. The address comes from a setting, in
''' this order: 新系统信息 "Access引擎下载地址", the environment variable FZSALE_ACE_URL, else the
''' vendor's web host the program holds (OCEAN_http_url) with /down/AccessDatabaseEngine.exe.
''' The file is saved in the update folder under the program folder.
''' </summary>
Public Class FrmDown_Excel
    ''' <summary>
    ''' Client is created anew for each download, and WithEvents binds its progress and completion
    ''' events to the handlers below. FormClosing cancels it if it is still busy.
    ''' </summary>
    Private WithEvents Client As WebClient = Nothing
    ''' <summary>
    ''' This holds the full path of the file being downloaded. btndown_Click sets it before the
    ''' transfer starts, and the completion handler and Del_Part_File read it.
    ''' </summary>
    Private Save_Filename As String = ""

    Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    ''' <summary>The download address from the settings (see the class notes).</summary>
    Public Shared Function Get_Down_Url() As String
        Dim Url As String = ""
        Try
            Url = Mdl_读系统表.Read_gsxx_simp_para("Access引擎下载地址")
        Catch ex As Exception
            Url = ""
        End Try
        If IsNothing(Url) OrElse Url.Trim = "" OrElse Url = Con_NotStr Then Url = Environment.GetEnvironmentVariable("FZSALE_ACE_URL")
        If IsNothing(Url) OrElse Url.Trim = "" Then Url = "http://" & OCEAN_http_url & "/down/AccessDatabaseEngine.exe"
        Return Url.Trim
    End Function

    Private Sub FrmDown_Excel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The box only holds the default address; the user may edit it before pressing download.
        TxtUrl.Text = Get_Down_Url()
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100
        ProgressBar1.Value = 0
        lbstate.Text = ""
    End Sub

    Private Sub btndown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndown.Click
        ' A second click while a transfer is running is ignored rather than starting a parallel
        ' download.
        If Not IsNothing(Client) AndAlso Client.IsBusy Then Exit Sub
        Dim Url As Uri = Nothing
        ' Only absolute URIs are accepted, so a bare file name or relative path is rejected with a
        ' message.
        If Not Uri.TryCreate(TxtUrl.Text.Trim, UriKind.Absolute, Url) Then
            MessageBox.Show("下载地址不正确:" & vbCrLf & TxtUrl.Text, "提示")
            Exit Sub
        End If
        Try
            Dim DownPath As String = System.IO.Path.Combine(Application.StartupPath, "update")
            If Not System.IO.Directory.Exists(DownPath) Then System.IO.Directory.CreateDirectory(DownPath)
            Dim Fn As String = System.IO.Path.GetFileName(Url.LocalPath)
            If Fn = "" Then Fn = "AccessDatabaseEngine.exe"
            Save_Filename = System.IO.Path.Combine(DownPath, Fn)
            ' A leftover file from an earlier run is removed first. If the file is locked, the
            ' delete throws and the Catch re-enables the button.
            If System.IO.File.Exists(Save_Filename) Then System.IO.File.Delete(Save_Filename)
            Client = New WebClient
            ProgressBar1.Value = 0
            lbstate.Text = "正在下载，请稍等。。。"
            ' The button stays disabled until DownloadFileCompleted runs, whatever the outcome.
            btndown.Enabled = False
            ' DownloadFileAsync returns at once. Success, failure or cancellation arrives later in
            ' Client_DownloadFileCompleted.
            Client.DownloadFileAsync(Url, Save_Filename)
        Catch ex As Exception
            btndown.Enabled = True
            lbstate.Text = ""
            MessageBox.Show("下载失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    Private Sub Client_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles Client.DownloadProgressChanged
        ' The value is clamped to the bar's 0–100 range, because ProgressBar throws on an
        ' out-of-range Value.
        ProgressBar1.Value = Math.Max(0, Math.Min(100, e.ProgressPercentage))
        ' Sizes use integer division by 1024, so 1,536,000 bytes shows as 1500 KB. The total is
        ' added only when the server reported a positive size.
        lbstate.Text = "已下载: " & (e.BytesReceived \ 1024).ToString & " KB" & IIf(e.TotalBytesToReceive > 0, " / " & (e.TotalBytesToReceive \ 1024).ToString & " KB", "")
    End Sub

    Private Sub Client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles Client.DownloadFileCompleted
        btndown.Enabled = True
        ' Cancellation comes from CancelAsync in FormClosing. The incomplete file is deleted so it
        ' cannot be mistaken for a finished installer.
        If e.Cancelled Then
            lbstate.Text = "下载已取消。"
            Del_Part_File()
            Exit Sub
        End If
        If Not IsNothing(e.Error) Then
            lbstate.Text = "下载失败！"
            Del_Part_File()
            MessageBox.Show("下载失败！" & vbCrLf & e.Error.Message, "提示")
            Exit Sub
        End If
        ProgressBar1.Value = 100
        lbstate.Text = "下载完成: " & Save_Filename
        If MessageBox.Show("下载完成，现在安装吗？" & vbCrLf & Save_Filename, "提示", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                ' Starting the .exe path through the shell launches the installer. If that fails,
                ' the path is shown so the user can run it by hand.
                Process.Start(Save_Filename)
            Catch ex As Exception
                MessageBox.Show("运行安装程序失败！" & vbCrLf & ex.Message & vbCrLf & "请手动运行: " & Save_Filename, "提示")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Errors are swallowed because this is only cleanup after a cancelled or failed transfer.
    ''' </summary>
    Private Sub Del_Part_File()
        Try
            If Save_Filename <> "" AndAlso System.IO.File.Exists(Save_Filename) Then System.IO.File.Delete(Save_Filename)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub FrmDown_Excel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling here makes DownloadFileCompleted run with Cancelled set, which deletes the
        ' partial file.
        If Not IsNothing(Client) AndAlso Client.IsBusy Then Client.CancelAsync()
    End Sub
End Class
