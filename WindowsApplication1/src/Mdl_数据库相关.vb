Option Compare Text
Imports WindowsApplication1.MyVal

''' <summary>
''' The two open databases: CNmain, the main data (fzdb.mdb in 数据库路径, or the SQL Server database of
''' 新系统信息), and CNsys, the settings file fzsys.mdb in the program folder; and Mdb_Pass, the password of
''' every .mdb the program opens.
''' </summary>
Public Module Mdl_数据库相关
    Public CNmain As New MyDB
    Public CNsys As New MyDB
    ''' <summary>The database password of the program's .mdb files (none is set).</summary>
    Public Mdb_Pass As String = ""

    ''' <summary>
    ''' (Re)opens CNmain with the current settings: LOC_Str_DbType "access" opens LOC_Str_dbpath\fzdb.mdb,
    ''' any other type the SQL Server database LOC_Str_SQLDBname on LOC_Str_SQLServerName. A failure throws.
    ''' </summary>
    Public Sub DbMain_open()
        CNmain.Close()
        If LOC_Str_DbType = "access" Then
            Dim Path As String = LOC_Str_dbpath
            If Path = "" Then Path = Application.StartupPath
            CNmain.OpenDb("access", Path.TrimEnd("\"c) & "\" & Main_Mdb_Filename, "admin", Mdb_Pass, "")
        Else
            CNmain.OpenDb(LOC_Str_DbType, LOC_Str_SQLDBname, LOC_Str_SQLUsername, LOC_Str_SQLPassword, LOC_Str_SQLServerName)
        End If
    End Sub

    ''' <summary>(Re)opens CNsys on the settings file Sys_Mdb_PathFilename. A failure throws.</summary>
    Public Sub DbSys_open()
        CNsys.Close()
        CNsys.OpenDb("access", Sys_Mdb_PathFilename, "admin", Mdb_Pass, "")
    End Sub
End Module
