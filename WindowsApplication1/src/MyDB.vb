Option Compare Text
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

''' <summary>
''' The program's database wrapper (DBInterface) over OLE DB: one connection, to an Access .mdb (DbType
''' "access") or a SQL Server database (DbType "sqlserveroledb"), and at most one open transaction that every
''' RunSql on this object joins. The SQL the program writes is Access SQL with the date marker ###: RunSql
''' turns ### into # (Access date literal) or ' (SQL Server), and for SQL Server also drops the "*" of
''' "delete * from" and writes true/false as 1/0.
''' </summary>
Public Class MyDB
    Implements DBInterface

    Private Cn As OleDbConnection
    Private Tr As OleDbTransaction
    Private Cur_DbType As String = "access"
    Private Cur_ConnString As String = ""

    ''' <summary>The OLE DB connection string of the open database ("" before OpenDb).</summary>
    Public ReadOnly Property ConnString As String
        Get
            Return Cur_ConnString
        End Get
    End Property

#Region "打开/关闭数据库"
    ''' <summary>
    ''' Opens the database. DbType "access": DbName is the .mdb path and Password the database password.
    ''' Any other DbType (sqlserveroledb): DbName is the database, UserName/Password the SQL login and
    ''' ServerName the server. Returns True when open; a failed open throws, as OleDb does.
    ''' </summary>
    Public Function OpenDb(ByVal DbType As String, ByVal DbName As String, ByVal UserName As String, ByVal Password As String, ByVal ServerName As String) As Boolean
        Close()
        If DbType Is Nothing Then DbType = ""
        Dim Str As String
        If DbType = "access" Then
            Str = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DbName & ";User ID=" & IIf(UserName = "", "admin", UserName) & ";Jet OLEDB:Database Password=" & Password & ";"
        ElseIf DbType = "sqlserveroledb" OrElse DbType = "sqlserver" Then
            Str = "Provider=SQLOLEDB;Data Source=" & ServerName & ";Initial Catalog=" & DbName & ";User ID=" & UserName & ";Password=" & Password & ";"
        Else
            Return False
        End If
        Dim NewCn As New OleDbConnection(Str)
        NewCn.Open()
        Cn = NewCn
        Cur_DbType = IIf(DbType = "access", "access", "sqlserveroledb")
        Cur_ConnString = Str
        Return True
    End Function

    ''' <summary>Rolls back a transaction left open and closes the connection. Harmless when closed.</summary>
    Public Sub Close() Implements DBInterface.Close
        If Not IsNothing(Tr) Then
            Try
                Tr.Rollback()
            Catch
            End Try
            Tr = Nothing
        End If
        If Not IsNothing(Cn) Then
            Try
                Cn.Close()
            Catch
            End Try
            Cn = Nothing
        End If
    End Sub

    ''' <summary>Hands out the open connection (for commands with parameters, e.g. pictures).</summary>
    Public Function Get_Oledb(ByRef Cn As OleDbConnection) As Boolean Implements DBInterface.Get_Oledb
        Cn = Me.Cn
        Return Not IsNothing(Me.Cn) AndAlso Me.Cn.State = ConnectionState.Open
    End Function
#End Region

#Region "执行SQL"
    ''' <summary>Access SQL with ### date marks -> the SQL of the open database type.</summary>
    Private Function Sql_Proc(ByVal sql As String) As String
        If sql Is Nothing Then Return ""
        If Cur_DbType = "access" Then
            Return sql.Replace("###", "#")
        End If
        sql = sql.Replace("###", "'")
        ' outside the quoted literals only (even pieces of a split at ')
        Dim Parts() As String = sql.Split("'"c)
        For I As Integer = 0 To Parts.GetUpperBound(0) Step 2
            Parts(I) = Regex.Replace(Parts(I), "\bdelete\s+\*\s*from\b", "delete from", RegexOptions.IgnoreCase)
            Parts(I) = Regex.Replace(Parts(I), "(?<![\w\[\.])true(?![\w\]])", "1", RegexOptions.IgnoreCase)
            Parts(I) = Regex.Replace(Parts(I), "(?<![\w\[\.])false(?![\w\]])", "0", RegexOptions.IgnoreCase)
        Next
        Return String.Join("'", Parts)
    End Function

    Private Function New_Cmd(ByVal sql As String) As OleDbCommand
        If IsNothing(Cn) OrElse Cn.State <> ConnectionState.Open Then
            Throw New InvalidOperationException("数据库没有打开！")
        End If
        Dim Cmd As New OleDbCommand
        Cmd.Connection = Cn
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = Sql_Proc(sql)
        If Not IsNothing(Tr) Then Cmd.Transaction = Tr
        Return Cmd
    End Function

    ''' <summary>Runs a statement that returns no rows.</summary>
    Public Sub RunSql(ByVal sql As String) Implements DBInterface.RunSql
        New_Cmd(sql).ExecuteNonQuery()
    End Sub

    ''' <summary>Runs the statement and returns its rows in Reader; a reader passed in still open is closed first.</summary>
    Public Sub RunSql(ByVal sql As String, ByRef Reader As OleDbDataReader)
        If Not IsNothing(Reader) AndAlso Not Reader.IsClosed Then Reader.Close()
        Reader = Nothing
        Reader = New_Cmd(sql).ExecuteReader()
    End Sub

    Public Sub RunSql(ByVal sql As String, ByRef Reader As IDataReader) Implements DBInterface.RunSql
        Dim Rd As OleDbDataReader = TryCast(Reader, OleDbDataReader)
        If IsNothing(Rd) AndAlso Not IsNothing(Reader) AndAlso Not Reader.IsClosed Then Reader.Close()
        RunSql(sql, Rd)
        Reader = Rd
    End Sub

    ''' <summary>Runs the statement and returns its rows as the first table of pds.</summary>
    Public Sub RunSql(ByVal sql As String, ByRef pds As DataSet) Implements DBInterface.RunSql
        Dim Rd As OleDbDataReader = Nothing
        RunSql(sql, Rd)
        If IsNothing(pds) Then pds = New DataSet
        Dim Dt As New DataTable
        Dt.Load(Rd)
        pds.Tables.Add(Dt)
    End Sub

    ''' <summary>Runs the statement and returns the number of rows it changed (update-else-insert).</summary>
    Public Sub RunSql(ByVal sql As String, ByRef RowNum As Integer) Implements DBInterface.RunSql
        RowNum = New_Cmd(sql).ExecuteNonQuery()
    End Sub

    ''' <summary>The first column of the first row, or Nothing when there is no row.</summary>
    Public Function GetOneData(ByVal sql As String) As Object Implements DBInterface.GetOneData
        Return New_Cmd(sql).ExecuteScalar()
    End Function
#End Region

#Region "事务"
    ''' <summary>Opens the transaction that the following RunSql calls join. With one already open it is kept.</summary>
    Public Sub BeginTransaction() Implements DBInterface.BeginTransaction
        If Not IsNothing(Tr) Then Exit Sub
        If IsNothing(Cn) OrElse Cn.State <> ConnectionState.Open Then Throw New InvalidOperationException("数据库没有打开！")
        Tr = Cn.BeginTransaction()
    End Sub

    Public Sub Commit() Implements DBInterface.Commit
        If IsNothing(Tr) Then Exit Sub
        Try
            Tr.Commit()
        Finally
            Tr = Nothing
        End Try
    End Sub

    ''' <summary>Undoes the open transaction; without one (error paths call it freely) nothing happens.</summary>
    Public Sub Rollback() Implements DBInterface.Rollback
        If IsNothing(Tr) Then Exit Sub
        Try
            Tr.Rollback()
        Catch
        Finally
            Tr = Nothing
        End Try
    End Sub
#End Region

#Region "表和字段"
    Public Function DB_Table_Check_exist(ByVal TabName As String) As Object Implements DBInterface.DB_Table_Check_exist
        Dim Names() As String = Nothing
        If DB_Ret_ALL_TableName(Names) = False Then Return False
        For Each Nm As String In Names
            If String.Compare(Nm, TabName, True) = 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Field_name(0) holds the column count as text; columns are 1..count with their types in Field_type
    ''' (Access: "autoincrement(1,1) primary key", SQL Server: "int PRIMARY KEY IDENTITY", "nvarchar(255) NULL", ...).
    ''' </summary>
    Public Function DB_Table_add(ByVal TabName As String, ByVal Field_name() As String, ByVal Field_type() As String) As Object Implements DBInterface.DB_Table_add
        Dim Num As Integer = Field_name.GetUpperBound(0)
        If Val(Field_name(0)) > 0 AndAlso Val(Field_name(0)) <= Num Then Num = CInt(Val(Field_name(0)))
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("create table [").Append(TabName).Append("] (")
        For I As Integer = 1 To Num
            If I > 1 Then Sql.Append(",")
            Sql.Append("[").Append(Field_name(I)).Append("] ").Append(Field_type(I).Trim)
        Next
        Sql.Append(")")
        RunSql(Sql.ToString)
        Return True
    End Function

    Public Function DB_Table_del(ByVal TabName As String) As Object Implements DBInterface.DB_Table_del
        RunSql("drop table [" & TabName & "]")
        Return True
    End Function

    Public Function DB_Field_Check_exist(ByVal TabName As String, ByVal Field_name As String) As Object Implements DBInterface.DB_Field_Check_exist
        Dim Rd As OleDbDataReader = Nothing
        Try
            RunSql("select * from [" & TabName & "] where 1=0", Rd)
            For I As Integer = 0 To Rd.FieldCount - 1
                If String.Compare(Rd.GetName(I), Field_name, True) = 0 Then Return True
            Next
            Return False
        Finally
            If Not IsNothing(Rd) Then Rd.Close()
        End Try
    End Function

    Public Function DB_field_add(ByVal TabName As String, ByVal Field_name As String, ByVal Field_type As String) As Object Implements DBInterface.DB_field_add
        If Cur_DbType = "access" Then
            RunSql("alter table [" & TabName & "] add column [" & Field_name & "] " & Field_type)
        Else
            RunSql("alter table [" & TabName & "] add [" & Field_name & "] " & Field_type)
        End If
        Return True
    End Function

    Public Function DB_field_del(ByVal TabName As String, ByVal Field_name As String) As Object Implements DBInterface.DB_field_del
        RunSql("alter table [" & TabName & "] drop column [" & Field_name & "]")
        Return True
    End Function

    ''' <summary>The names of all user tables of the open database.</summary>
    Public Function DB_Ret_ALL_TableName(ByRef TableName() As String) As Boolean Implements DBInterface.DB_Ret_ALL_TableName
        If IsNothing(Cn) OrElse Cn.State <> ConnectionState.Open Then Return False
        Dim Dt As DataTable = Cn.GetSchema("tables", New String() {Nothing, Nothing, Nothing, "TABLE"})
        ReDim TableName(Dt.Rows.Count - 1)
        For I As Integer = 0 To Dt.Rows.Count - 1
            TableName(I) = Dt.Rows(I)("TABLE_NAME").ToString
        Next
        Return True
    End Function
#End Region

End Class
