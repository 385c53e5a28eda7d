' Holds shared settings: Access database file names and their backup names, a timestamped backup
' path, a command timeout, the SQL script path and a default database name.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Module Module1
    ''' <summary>
    ''' The timestamp is read once, when the module is first used, so all backups in one run share
    ''' this path.
    ''' </summary>
    Public MdbDb_Bak_Path As String = "c:\数据备份_" & Now.ToString("yyyy_MM_dd_HH_mm_ss")

    Public Main_Mdb_Filename As String = "fzdb.mdb"
    Public Sys_Mdb_Filename As String = "fzsys.mdb"

    Public Main_Mdb_Bak_Fn As String = "fzdb.bak"
    Public Sys_Mdb_Bak_Fn As String = "fzsys.bak"

    Public Con_CommandTimeout As Integer = 150
    Public New_Sql_FN As String = Application.StartupPath & "\creat_sqldb.sql"
    Public SQl_Default_DbName As String = "fzsale_net"

End Module
