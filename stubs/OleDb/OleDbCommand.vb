' Stand-in for System.Data.OleDb.OleDbCommand, OleDbParameter(Collection), OleDbType and OleDbDataAdapter.
' The command text (Jet or SQL Server dialect) is translated to SQLite (OleDbSqliteBridge.Translate) and run
' on the connection's SQLite database, inside the open transaction if there is one (the connection's own or,
' as Jet allows, that of another connection to the same file: OleDbConnection.RunTx).
Imports System.Collections.Generic
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Implements IDisposable

        Private m_Parameters As New OleDbParameterCollection
        Private m_CommandText As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String
            Get
                Return m_CommandText
            End Get
            Set(ByVal value As String)
                m_CommandText = If(value, "")
            End Set
        End Property

        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        Private Function Build() As SqliteCommand
            If Connection Is Nothing Then Throw New InvalidOperationException("ExecuteNonQuery: 尚未初始化 Connection 属性。")
            If Connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteNonQuery 要求已打开且可用的连接。连接的当前状态为已关闭。")
            Dim sql As String = m_CommandText
            Dim target As String = Nothing
            If OleDbSqliteBridge.TryBackup(sql, target) Then
                If IO.File.Exists(target) Then IO.File.Delete(target)
                Dim dir As String = IO.Path.GetDirectoryName(target)
                If dir <> "" AndAlso Not IO.Directory.Exists(dir) Then IO.Directory.CreateDirectory(dir)
                sql = "vacuum into '" & target.Replace("'", "''") & "'"
            Else
                If CommandType = CommandType.TableDirect Then sql = "select * from [" & sql & "]"
                sql = OleDbSqliteBridge.Translate(sql)
                If m_Parameters.Count > 0 Then sql = OleDbSqliteBridge.NamedToPositional(sql)
            End If
            ' The command's Transaction property is never read: the command runs in whatever
            ' transaction RunTx finds, while the real OleDbCommand throws when its connection has
            ' a pending transaction that the command was not given.
            Dim tx = Connection.RunTx
            Dim c As SqliteCommand = If(tx IsNot Nothing, tx.Connection.Sqlite, Connection.Sqlite).CreateCommand()
            c.CommandText = sql
            If tx IsNot Nothing Then c.Transaction = tx.Sqlite
            ' ParameterName and OleDbType are ignored. Values bind in list order as given, with
            ' Date sent as text and Boolean as 1 or 0, while the real provider converts each value
            ' to its OleDbType.
            For Each p As OleDbParameter In m_Parameters.Items
                Dim sp As New SqliteParameter()
                Dim v As Object = p.Value
                If v Is Nothing Then v = DBNull.Value
                If TypeOf v Is Date Then v = OleDbSqliteBridge.DateText(CDate(v))
                If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
                sp.Value = v
                c.Parameters.Add(sp)
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c = Build()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Using c = Build()
                Using r = c.ExecuteReader()
                    Return OleDbDataReader.FromSqlite(r, OleDbSqliteBridge.UnionTextColumns(m_CommandText))
                End Using
            End Using
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            ' The behavior argument is ignored, so CloseConnection or SingleRow have no effect
            ' here.
            Return ExecuteReader()
        End Function

        Public Function ExecuteScalar() As Object
            Dim r = ExecuteReader()
            Try
                If r.FieldCount > 0 AndAlso r.Read() Then Return r.GetValue(0)
                Return Nothing
            Finally
                r.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Enum OleDbType
        Binary = 128
        VarChar = 129
    End Enum

    Public NotInheritable Class OleDbParameter
        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Property ParameterName As String = ""
        Public Property OleDbType As OleDbType = OleDbType.VarChar
        Public Property Value As Object
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, oleDbType)
            Items.Add(p)
            Return p
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return Items(index)
            End Get
        End Property

        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class

    ''' <summary>Declared (never used) by the program; kept so the declaration compiles.</summary>
    Public NotInheritable Class OleDbDataAdapter
        Public Sub New()
        End Sub
    End Class
End Namespace
