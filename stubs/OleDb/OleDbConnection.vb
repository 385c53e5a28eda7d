' Stand-in for System.Data.OleDb.OleDbConnection (Jet / SQL Server OLE DB). It opens the SQLite database
' the connection string names (see OleDbSqliteBridge) through Mono.Data.Sqlite. Jet lets other connections
' to the same file work while one holds an open transaction, where SQLite would lock them out: so while a
' transaction is open, the commands of every connection to that file run inside it (RunTx).
Imports System.Collections.Generic
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Implements IDisposable

        Private m_ConnectionString As String = ""
        Friend Sqlite As SqliteConnection
        Friend CurrentTransaction As OleDbTransaction
        Friend Info As OleDbSqliteBridge.ConnInfo
        ''' <summary>The open transaction of each database file, by full path.</summary>
        Friend Shared ReadOnly FileTx As New Dictionary(Of String, OleDbTransaction)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>The transaction a command runs in: this connection's own, else the one open on its file.</summary>
        Friend ReadOnly Property RunTx As OleDbTransaction
            Get
                If CurrentTransaction IsNot Nothing OrElse Info Is Nothing Then Return CurrentTransaction
                Dim tx As OleDbTransaction = Nothing
                FileTx.TryGetValue(Info.FilePath, tx)
                Return tx
            End Get
        End Property

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            m_ConnectionString = If(connectionString, "")
        End Sub

        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                If State = ConnectionState.Open Then Throw New InvalidOperationException("连接已打开，不能更改连接字符串。")
                m_ConnectionString = If(value, "")
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite IsNot Nothing AndAlso Sqlite.State = ConnectionState.Open Then Return ConnectionState.Open
                Return ConnectionState.Closed
            End Get
        End Property

        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("连接已经打开。")
            Dim ci = OleDbSqliteBridge.GetConnInfo(m_ConnectionString)
            ci.FilePath = IO.Path.GetFullPath(ci.FilePath)
            ' A missing file or database raises InvalidOperationException or FileNotFoundException
            ' here, while the real provider reports both as an OleDbException, so a Catch on
            ' OleDbException does not see them.
            If Not IO.File.Exists(ci.FilePath) Then
                If ci.IsSqlServer Then
                    Throw New InvalidOperationException("无法打开登录所请求的数据库 """ & ci.Catalog & """。登录失败。(" & ci.FilePath & ")")
                End If
                Throw New IO.FileNotFoundException("找不到文件 '" & ci.FilePath & "'。", ci.FilePath)
            End If
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = ci.FilePath
            b("Version") = 3
            ' Connect Timeout becomes the SQLite connection's default timeout, held between 2 and
            ' 5 seconds (the default 30 gives 5, 1 gives 2), instead of the login timeout it is
            ' for the real provider.
            b.DefaultTimeout = Math.Min(Math.Max(2, ci.TimeoutSec), 5)
            Dim c As New SqliteConnection(b.ConnectionString)
            c.Open()
            Try
                ' fails here when the file is not a database (one with an open transaction is)
                If Not FileTx.ContainsKey(ci.FilePath) Then
                    Using cmd As SqliteCommand = c.CreateCommand()
                        cmd.CommandText = "select count(*) from sqlite_master"
                        cmd.ExecuteScalar()
                    End Using
                End If
            Catch
                c.Close()
                c.Dispose()
                Throw
            End Try
            Sqlite = c
            Info = ci
        End Sub

        Public Sub Close()
            If CurrentTransaction IsNot Nothing Then
                Try
                    CurrentTransaction.Rollback()
                Catch
                End Try
                CurrentTransaction = Nothing
            End If
            If Sqlite IsNot Nothing Then
                Try
                    Sqlite.Close()
                    Sqlite.Dispose()
                Catch
                End Try
                Sqlite = Nothing
            End If
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("连接没有打开。")
            If CurrentTransaction IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection 不支持并行事务。")
            CurrentTransaction = New OleDbTransaction(Me, Sqlite.BeginTransaction())
            If Not FileTx.ContainsKey(Info.FilePath) Then FileTx(Info.FilePath) = CurrentTransaction
            Return CurrentTransaction
        End Function

        ''' <summary>
        ''' GetSchema("tables", {catalog, schema, table, type}): TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME,
        ''' TABLE_TYPE ("TABLE" or "VIEW"), as the Jet provider gives them.
        ''' </summary>
        Public Function GetSchema(ByVal collectionName As String, ByVal restrictionValues() As String) As DataTable
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("连接没有打开。")
            ' Only the Tables collection is served, with four columns and no system tables. The
            ' real provider offers many collections (Columns, Indexes, Views and more) and adds
            ' TABLE_GUID, DESCRIPTION, DATE_CREATED and other columns to Tables.
            If Not String.Equals(collectionName, "tables", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("不支持的架构集合: " & collectionName)
            End If
            Dim dt As New DataTable("Tables")
            dt.Columns.Add("TABLE_CATALOG", GetType(String))
            dt.Columns.Add("TABLE_SCHEMA", GetType(String))
            dt.Columns.Add("TABLE_NAME", GetType(String))
            dt.Columns.Add("TABLE_TYPE", GetType(String))
            Dim wantName As String = Nothing, wantType As String = Nothing
            If restrictionValues IsNot Nothing Then
                If restrictionValues.Length > 2 Then wantName = restrictionValues(2)
                If restrictionValues.Length > 3 Then wantType = restrictionValues(3)
            End If
            Dim tx = RunTx
            Using cmd As SqliteCommand = If(tx IsNot Nothing, tx.Connection.Sqlite, Sqlite).CreateCommand()
                If tx IsNot Nothing Then cmd.Transaction = tx.Sqlite
                cmd.CommandText = "select name, type from sqlite_master where type in ('table','view') and name not like 'sqlite\_%' escape '\' order by name"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim nm As String = r.GetString(0)
                        Dim tp As String = If(r.GetString(1) = "view", "VIEW", "TABLE")
                        If wantName IsNot Nothing AndAlso Not String.Equals(wantName, nm, StringComparison.OrdinalIgnoreCase) Then Continue While
                        If wantType IsNot Nothing AndAlso Not String.Equals(wantType, tp, StringComparison.OrdinalIgnoreCase) Then Continue While
                        dt.Rows.Add(Nothing, Nothing, nm, tp)
                    End While
                End Using
            End Using
            Return dt
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public NotInheritable Class OleDbTransaction
        Implements IDisposable

        Friend Sqlite As SqliteTransaction
        Private m_Connection As OleDbConnection

        Friend Sub New(ByVal cn As OleDbConnection, ByVal tx As SqliteTransaction)
            m_Connection = cn
            Sqlite = tx
        End Sub

        Public ReadOnly Property Connection As OleDbConnection
            Get
                Return m_Connection
            End Get
        End Property

        Public Sub Commit()
            If Sqlite Is Nothing Then Throw New InvalidOperationException("事务已经完成。")
            Sqlite.Commit()
            Finish()
        End Sub

        Public Sub Rollback()
            If Sqlite Is Nothing Then Throw New InvalidOperationException("事务已经完成。")
            Sqlite.Rollback()
            Finish()
        End Sub

        Private Sub Finish()
            Try
                Sqlite.Dispose()
            Catch
            End Try
            Sqlite = Nothing
            If m_Connection IsNot Nothing AndAlso m_Connection.CurrentTransaction Is Me Then m_Connection.CurrentTransaction = Nothing
            If m_Connection IsNot Nothing AndAlso m_Connection.Info IsNot Nothing Then
                Dim tx As OleDbTransaction = Nothing
                If OleDbConnection.FileTx.TryGetValue(m_Connection.Info.FilePath, tx) AndAlso tx Is Me Then OleDbConnection.FileTx.Remove(m_Connection.Info.FilePath)
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Sqlite IsNot Nothing Then
                Try
                    Rollback()
                Catch
                End Try
            End If
        End Sub
    End Class
End Namespace
