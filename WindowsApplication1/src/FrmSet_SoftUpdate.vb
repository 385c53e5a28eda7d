Option Compare Text
Imports System.IO
Imports System.Net
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量

Public Class FrmSet_SoftUpdate
    ' ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    ' ''这段代码的功能是实现软件的自动版本更新，它的基本思路是这样的：
    ' ''一个固定的URL，打开这个URL文本，读取其中主程序的版本号、更新文件包名
    ' ''下载文件包到临时更新文件夹，然后执行升级包，退出主程序
    ' ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Private LOA_Int_INTERNET_DEFAULT_FTP_PORT_DSR As Int32
    ''' <summary>
    ''' Shared by downfile and getFileSize. Each call replaces it with a new request, so it holds
    ''' whichever FTP request ran last.
    ''' </summary>
    Private reqftp As FtpWebRequest
    Private oldversion As String
    Private MyThread As System.Threading.Thread

    ''' <summary>
    ''' When True, the form only checks for a new version. Read_txt then suppresses its missing-file
    ''' messages, and softUpdate returns True right after reading a non-empty new version, before
    ''' comparing versions or downloading anything.
    ''' </summary>
    Public Only_Check_NewVer As Boolean = False

    ''' <summary>
    ''' Returns the value stored under the "新版本" key of the downloaded version info file, or "" when
    ''' the file or the key is missing.
    ''' </summary>
    Private Function Get_New_Ver(ByVal Fn As String) As String
        Return Read_txt(Fn, "新版本")
    End Function

    ''' <summary>
    ''' Uses the same lookup as Get_New_Ver for the "升级包" key, which names the update package.
    ''' updateXMl and softUpdate call it several times, and each call rereads the file.
    ''' </summary>
    Private Function Get_New_UpdateFileName(ByVal Fn As String) As String
        Return Read_txt(Fn, "升级包")
    End Function

    Private Function Read_txt(ByVal Fn As String, ByVal ReadItemName As String) As String
        If Fn <> "" Then
            If File.Exists(Fn) = False Then
                If Only_Check_NewVer = False Then
                    MsgBox("版本信息文件不存在,请检查网络是否连接正常！")
                End If
                Return ""
            End If
        Else
            If Only_Check_NewVer = False Then
                MsgBox("版本信息文件不存在,请检查网络是否连接正常！")
            End If
            Return ""
        End If

        Try
            Dim Myreader As New StreamReader(Fn, System.Text.Encoding.Default)

            If Myreader Is Nothing = False Then
                While (Myreader.EndOfStream = False)
                    Dim MyStr As String = Myreader.ReadLine()
                    ' The line is split at every "=", so only the text between the first and
                    ' second "=" is returned. A matching key on a line without "=" has no
                    ' SP_Str(1), so the read-failure message is shown and "" is returned.
                    Dim SP_Str() As String = MyStr.Split("=")

                    ' Apart from case, the key must match exactly, so spaces around a key in the
                    ' file prevent a match.
                    If SP_Str(0).ToUpper = ReadItemName.ToUpper Then
                        Myreader.Close()
                        Return SP_Str(1)
                    End If

                End While
            End If

            Myreader.Close()
            Return ""

        Catch ex As Exception
            MsgBox("读取版本信息失败！", MsgBoxStyle.Critical)
            Return ""
        End Try

    End Function

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        MyProg.Mdl_公共子程序.SetIcon(Me)

        ' Shows the installed program's FileVersion. Getcurversion returns Nothing when that file
        ' is missing or unreadable. The new version stays pending until a check runs.
        lboldversion.Text = Getcurversion(OCEAN_ftp_startpath & "\" & OCEAN_ftp_softname)
        lbnewversion.Text = "待检测。。。"

    End Sub

 
    ''' <summary>
    ''' First asks Class_ocean.Get_ocean_ftp_sql_http_info whether updating is allowed. When it
    ''' returns False, "breakfunction" cancels the click and "endsoft" ends the program through
    ''' End_Soft. Any other value left in Up_Allow falls through, and the update still starts.
    ''' </summary>
    Private Sub btnok_Click(sender As System.Object, e As System.EventArgs) Handles btnok.Click
        Dim Up_Allow As String = "noproc"

        If Class_ocean.Get_ocean_ftp_sql_http_info("softup", Up_Allow) = False Then
            Select Case Up_Allow
                Case "breakfunction"
                    Exit Sub
                Case "endsoft"
                    MyRunTimes.Mdl_加密.End_Soft("")
                    Exit Sub
            End Select
        End If

        ' ''-------------------------使用多线程--------------------------
        MyThread = New System.Threading.Thread(AddressOf sum)
        ' The worker thread only hands softUpdate back to the UI thread through BeginInvoke and
        ' then finishes. The whole check and download therefore run on the UI thread.
        MyThread.Start()
    End Sub
    Private Delegate Sub myDelegate(ByVal myString As String)

    Private Sub sum()
        ' BeginInvoke queues the call and returns at once, so softUpdate's Boolean result is
        ' discarded on this path.
        Me.BeginInvoke(New myDelegate(AddressOf softUpdate), "")
    End Sub

    ''' <summary>
    ''' Runs the update in a fixed order: disable the buttons, clear the old version file and the
    ''' update folder, download the version file, compare versions, ask the user, download the
    ''' package, start it, kill the updater processes, then End the application. Every False return
    ''' leaves the program running, and Finally re-enables the buttons on those returns.
    ''' </summary>
    Public Function softUpdate(ByVal myString As String) As Boolean
        Try
            lbnewversion.Text = ""
            btnok.Enabled = False
            btnLookUpdateHistory.Enabled = False
            btncancel.Enabled = False

            Dim File_path_VerInfoFile As String = Application.StartupPath & "\" & OCEAN_ftp_VerInfoFileName

            If System.IO.File.Exists(File_path_VerInfoFile) = True Then
                System.IO.File.Delete(File_path_VerInfoFile)
            End If

            TextBox1.Text = ""
            ' DeleteDir removes the folder with its contents, so no package from an earlier run
            ' remains; the folder is then recreated empty.
            If Directory.Exists(OCEAN_ftp_updatepath) Then
                DeleteDir(OCEAN_ftp_updatepath)
            End If
            TextBox1.AppendText("创建临时更新文件夹:update" + vbCrLf)
            Directory.CreateDirectory(OCEAN_ftp_updatepath)

            ' downfile's result is not checked here. The empty-version test below is what stops
            ' the update when no version can be read.
            downfile(OCEAN_ftp_listupdate, OCEAN_ftp_LocalVerInfoFileName, ProgressBar1, "得到版本信息")
            lbnewversion.Text = Get_New_Ver(OCEAN_ftp_LocalVerInfoFileName)
            Application.DoEvents()

            If lbnewversion.Text = "" Then
                Return False
            End If

            If Only_Check_NewVer = True Then
                Return True
            End If

            If lbnewversion.Text.ToUpper = lboldversion.Text.ToUpper Then
                MessageBox.Show("当前版本已经是最新版本，不需要再升级！")
                Return False
            End If

            If MessageBox.Show("检测到有新版本 ，您现在要更新软件吗？" & vbCrLf & "当前版本:" & lboldversion.Text & vbCrLf & "最新版本:" & lbnewversion.Text & vbCrLf & vbCrLf & "注:更新过程会自动退出软件，请在更新前做好保存", "更新提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return False

            If updateXMl(OCEAN_ftp_LocalVerInfoFileName) = False Then
                TextBox1.AppendText("下载文件失败，更新失败..." + vbCrLf)
                Return False
            Else
                TextBox1.AppendText("开始执行升级包..." + vbCrLf)
                ' Starts the package by its file name only inside the update folder, which matches
                ' the localPath that updateXMl saved it to.
                Process.Start(OCEAN_ftp_updatepath + "\" & Path.GetFileName(Get_New_UpdateFileName(OCEAN_ftp_LocalVerInfoFileName)))
                TextBox1.AppendText("升级完毕！" + vbCrLf)
            End If

            ' After the package has started, every process with this fixed updater name is killed,
            ' and then End terminates this application.
            Dim Myproc As Process() = Process.GetProcessesByName("DoubleBallUpdate")

            For Each Aproc As Process In Myproc
                Aproc.Kill()
            Next

            End
            Return True
        Catch ex As Exception
            MsgBox("升级失败：" & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            btnok.Enabled = True
            btnLookUpdateHistory.Enabled = True
            btncancel.Enabled = True
        End Try

    End Function

    ''' <summary>
    ''' Streams the FTP file in binary to savepath with reads of up to 1024 bytes, advancing Prog
    ''' toward a maximum taken from a separate SIZE request. FileMode.Create overwrites any existing
    ''' file. Any exception writes a failure note and returns False.
    ''' </summary>
    Private Function downfile(ByVal filepath As String, ByVal savepath As String, ByVal Prog As System.Windows.Forms.ProgressBar, ByVal downname As String) As Boolean
        TextBox1.AppendText("开始下载:" + downname)
        Try
            reqftp = FtpWebRequest.Create(New Uri(filepath))
            reqftp.Method = WebRequestMethods.Ftp.DownloadFile
            reqftp.UseBinary = True
            reqftp.Credentials = New NetworkCredential(OCEAN_ftp_userid, OCEAN_ftp_ftppw)
            Using response As FtpWebResponse = reqftp.GetResponse
            Dim filesize As Long = getFileSize(filepath)
            ' getFileSize returns 0 when its request fails. With a maximum of 0, byteRead is
            ' always larger, so the bar never moves while the file still downloads.
            Prog.Maximum = filesize
            Dim byteRead As Long = 0
            Dim ftpStream As Stream
            Using outPutStream As New FileStream(savepath, FileMode.Create)
            ftpStream = response.GetResponseStream()
            Dim bufferSize As Integer = 1024
            Dim buffer(bufferSize) As Byte
            Dim bytes As Integer
            bytes = ftpStream.Read(buffer, 0, bufferSize)
            Do While bytes > 0
                byteRead = bytes + byteRead
                ' The guard keeps Value within Maximum. For example, with a size of 3000 bytes,
                ' reads of 1024, 1024 and 952 set the values 1024, 2048 and 3000.
                If byteRead <= Prog.Maximum Then Prog.Value = byteRead
                outPutStream.Write(buffer, 0, bytes)
                bytes = ftpStream.Read(buffer, 0, bufferSize)
            Loop
            ftpStream.Close()
            outPutStream.Close()
            End Using
            response.Close()
            End Using
            TextBox1.AppendText(" OK!" + vbCrLf)
            Return True
        Catch ex As Exception
            TextBox1.AppendText(" 失败!" + vbCrLf)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends an FTP SIZE request with the same credentials and returns ContentLength, or 0 if the
    ''' request throws for any reason.
    ''' </summary>
    Private Function getFileSize(ByVal filepath As String) As Long
        Try
            reqftp = FtpWebRequest.Create(New Uri(filepath))
            reqftp.Method = WebRequestMethods.Ftp.GetFileSize
            reqftp.UseBinary = True
            reqftp.Credentials = New NetworkCredential(OCEAN_ftp_userid, OCEAN_ftp_ftppw)
            Using response As FtpWebResponse = reqftp.GetResponse
                Return response.ContentLength
            End Using
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Reads the FileVersion string from the file's version resource and returns Nothing if the
    ''' file is missing or the lookup throws.
    ''' </summary>
    Private Function Getcurversion(ByVal filepath As String) As String
        Try
            Dim cv = System.Diagnostics.FileVersionInfo.GetVersionInfo(filepath).FileVersion.ToString
            Return cv
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Recursively copies every file and subfolder of srcPath into aimPath, overwriting existing
    ''' files. Nothing happens when srcPath does not exist. Any exception is shown in a message box
    ''' and stops the copy at that point.
    ''' </summary>
    Shared Sub CopyDir(ByVal srcPath As String, ByVal aimPath As String)
        Try
            ' 检查目标目录是否以目录分割字符结束如果不是则添加之
            If aimPath(aimPath.Length - 1) <> System.IO.Path.DirectorySeparatorChar Then
                aimPath += System.IO.Path.DirectorySeparatorChar
            End If
            ' 判断目标目录是否存在如果不存在则新建之
            If Not System.IO.Directory.Exists(srcPath) Then
                Return
            End If
            If Not System.IO.Directory.Exists(aimPath) Then
                System.IO.Directory.CreateDirectory(aimPath)
            End If
            ' 得到源目录的文件列表，该里面是包含文件以及目录路径的一个数组
            Dim fileList As String() = System.IO.Directory.GetFileSystemEntries(srcPath)
            ' 遍历所有的文件和目录
            For Each file As String In fileList
                ' 先当作目录处理如果存在这个目录就递归Copy该目录下面的文件
                If System.IO.Directory.Exists(file) Then
                    CopyDir(file, aimPath + System.IO.Path.GetFileName(file))
                Else
                    ' 否则直接Copy文件
                    System.IO.File.Copy(file, aimPath + System.IO.Path.GetFileName(file), True)
                End If
            Next file
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Deletes files one by one and recurses into subfolders, then removes aimPath itself. Errors
    ''' are shown in a message box instead of being thrown, so softUpdate carries on and recreates
    ''' the folder.
    ''' </summary>
    Shared Sub DeleteDir(ByVal aimPath As String)
        Try
            If aimPath(aimPath.Length - 1) <> System.IO.Path.DirectorySeparatorChar Then
                aimPath += System.IO.Path.DirectorySeparatorChar
            End If
            ' 判断目标目录是否存在如果不存在则返回
            If Not System.IO.Directory.Exists(aimPath) Then
                Return
            End If
            ' 得到目标目录的文件列表，该里面是包含文件以及目录路径的一个数组
            Dim fileList As String() = System.IO.Directory.GetFileSystemEntries(aimPath)
            ' 遍历所有的文件和目录
            For Each file As String In fileList
                ' 先当作目录处理如果存在这个目录就递归Delete该目录下面的文件
                If System.IO.Directory.Exists(file) Then
                    DeleteDir(aimPath + System.IO.Path.GetFileName(file))
                Else
                    ' 否则直接Delete文件
                    System.IO.File.Delete(aimPath + System.IO.Path.GetFileName(file))
                End If
            Next
            System.IO.Directory.Delete(aimPath, True)
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Downloads the package named in the version file. For example, a "升级包" value "v2/setup.exe"
    ''' is fetched from OCEAN_ftp_ftppath + "v2/setup.exe" and saved in the update folder as
    ''' setup.exe.
    ''' </summary>
    Public Function updateXMl(ByVal allpath As String) As Boolean
        Dim up As Boolean = False
        TextBox1.AppendText("下载更新包:" + Get_New_UpdateFileName(OCEAN_ftp_LocalVerInfoFileName) + vbCrLf)
        ' Built by plain concatenation, so OCEAN_ftp_ftppath must end with "/" for the package
        ' name to form a valid path.
        Dim DownloadUrl As String = OCEAN_ftp_ftppath + Get_New_UpdateFileName(OCEAN_ftp_LocalVerInfoFileName)
        Dim localPath As String = OCEAN_ftp_updatepath + "\" & Path.GetFileName(Get_New_UpdateFileName(OCEAN_ftp_LocalVerInfoFileName))
        If downfile(DownloadUrl, localPath, ProgressBar1, "下载升级包") = False Then
            Return False
        End If
        Return True
    End Function

    Private Sub btnLookUpdateHistory_Click(sender As System.Object, e As System.EventArgs) Handles btnLookUpdateHistory.Click
        ' Opens the update history page at OCEAN_http_url through the shell, which uses the
        ' default browser.
        Process.Start("http://" & MyVal.Mdl_全局常量.OCEAN_http_url & "/soft_fz_netu.html")
    End Sub


End Class
