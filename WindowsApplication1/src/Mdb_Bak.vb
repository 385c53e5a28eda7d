Option Compare Text
Imports System.IO
Imports WindowsApplication1.MyVal

Namespace Mdb_Bak
    ''' <summary>
    ''' Backup of the main database (by hand, on exit, by TimerAutoBak, before importing old data). The copy
    ''' goes into the backup folder of the settings (备份数据库路径): with 备份方式 覆盖 always the same file,
    ''' otherwise a new file stamped with date and time, and then copies older than the set number of days are
    ''' deleted when 删除早期备份文件 is on.
    ''' </summary>
    Public Module mdb_bak
        ''' <summary>
        ''' Copies the main database into Bak_Path (a folder, or a full file name ending in .mdb/.bak/.db).
        ''' Access: the .mdb file is copied. SQL Server: the server writes a backup of the database
        ''' (BACKUP DATABASE ... TO DISK). True when the copy is made.
        ''' </summary>
        Public Function Bak_Db(ByVal Bak_Path As String) As Boolean
            Try
                If IsNothing(Bak_Path) OrElse Bak_Path.Trim = "" Then
                    MessageBox.Show("没有设置数据库的备份目录！", "提示")
                    Return False
                End If
                Bak_Path = Bak_Path.Trim
                Dim Is_Access As Boolean = (LOC_Str_DbType = "access" OrElse IsNothing(LOC_Str_DbType) OrElse LOC_Str_DbType = "")
                Dim Ext As String = IIf(Is_Access, Path.GetExtension(Main_Mdb_Filename), ".bak")
                Dim Name_Head As String = IIf(Is_Access, Path.GetFileNameWithoutExtension(Main_Mdb_Filename), LOC_Str_SQLDBname)
                Dim Bak_Folder As String, Bak_FN As String
                Dim Ext_In As String = Path.GetExtension(Bak_Path).ToLower
                If Ext_In = ".mdb" OrElse Ext_In = ".bak" OrElse Ext_In = ".db" Then
                    Bak_FN = Bak_Path
                    Bak_Folder = Path.GetDirectoryName(Bak_Path)
                Else
                    Bak_Folder = Bak_Path.TrimEnd("\"c, "/"c)
                    If Bak_Folder = "" OrElse Bak_Folder.EndsWith(":") Then Bak_Folder &= "\"
                    If LOC_Str_bak_mode = "覆盖" Then
                        Bak_FN = Path.Combine(Bak_Folder, Name_Head & "_bak" & Ext)
                    Else
                        Bak_FN = Path.Combine(Bak_Folder, Name_Head & "_" & Now.ToString("yyyyMMdd_HHmmss") & Ext)
                    End If
                End If
                If Bak_Folder <> "" AndAlso Not Directory.Exists(Bak_Folder) Then Directory.CreateDirectory(Bak_Folder)

                If Is_Access Then
                    Dim Sou_FN As String = IIf(IsNothing(LOC_Str_dbpath) OrElse LOC_Str_dbpath = "", Application.StartupPath, LOC_Str_dbpath).ToString.TrimEnd("\"c) & "\" & Main_Mdb_Filename
                    If Not File.Exists(Sou_FN) Then
                        MessageBox.Show("数据库文件不存在，不能备份！" & vbCrLf & Sou_FN, "提示")
                        Return False
                    End If
                    If String.Compare(Path.GetFullPath(Sou_FN), Path.GetFullPath(Bak_FN), True) = 0 Then
                        MessageBox.Show("备份文件不能与数据库文件相同！" & vbCrLf & Bak_FN, "提示")
                        Return False
                    End If
                    File.Copy(Sou_FN, Bak_FN, True)
                Else
                    CNmain.RunSql("backup database [" & LOC_Str_SQLDBname & "] to disk='" & Bak_FN.Replace("'", "''") & "'")
                End If

                ' 删除早期备份文件 (only dated copies: the 覆盖 file is always the newest)
                If LOC_Int_Bak_new_del_flag = 1 AndAlso LOC_Str_bak_mode <> "覆盖" AndAlso Bak_Folder <> "" Then
                    For Each Old_FN As String In Directory.GetFiles(Bak_Folder, Name_Head & "_*" & Ext)
                        If String.Compare(Old_FN, Bak_FN, True) = 0 Then Continue For
                        If File.GetLastWriteTime(Old_FN) < Now.AddDays(-LOC_Int_Bak_new_del_day) Then
                            Try
                                File.Delete(Old_FN)
                            Catch
                            End Try
                        End If
                    Next
                End If
                Return True
            Catch ex As Exception
                MessageBox.Show("数据库备份失败！" & vbCrLf & ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function
    End Module
End Namespace
