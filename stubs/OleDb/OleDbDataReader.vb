' Stand-in for System.Data.OleDb.OleDbDataReader. The rows come from SQLite (Mono.Data.Sqlite) and are read
' in full when the command runs, each value converted to the type Jet returns for the column's declared
' type: Decimal for money/decimal/numeric, Date for date/time, Boolean for bit/yes-no, Integer for int and
' counters, String for text, Byte() for images, DBNull for null. A union column that a member gives as a text
' literal is text, as in Jet.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private m_Names() As String
        Private m_Types() As Type
        Private m_Decl() As String
        Private m_Rows As List(Of Object())
        Private m_Pos As Integer = -1
        Private m_Closed As Boolean
        Private m_RecordsAffected As Integer = -1

        Private Sub New()
        End Sub

        ''' <param name="textCols">columns to return as String whatever their declared type (OleDbSqliteBridge.UnionTextColumns)</param>
        Friend Shared Function FromSqlite(ByVal r As SqliteDataReader, Optional ByVal textCols As HashSet(Of Integer) = Nothing) As OleDbDataReader
            Dim d As New OleDbDataReader
            Dim n As Integer = r.FieldCount
            ReDim d.m_Names(n - 1) : ReDim d.m_Types(n - 1) : ReDim d.m_Decl(n - 1)
            Dim mapped(n - 1) As Type
            For i As Integer = 0 To n - 1
                d.m_Names(i) = r.GetName(i)
                Dim decl As String = ""
                Try
                    decl = r.GetDataTypeName(i)
                Catch
                End Try
                If textCols IsNot Nothing AndAlso textCols.Contains(i) Then decl = "TEXT"
                d.m_Decl(i) = If(decl, "")
                mapped(i) = OleDbSqliteBridge.MapDeclType(decl)
            Next
            ' Every row is read and converted here, before the command and its SQLite reader are
            ' disposed. So this reader stays readable after its connection closes, and NextResult
            ' only ends it, unlike the real reader, which streams rows from the open connection.
            d.m_Rows = New List(Of Object())
            While r.Read()
                Dim row(n - 1) As Object
                For i As Integer = 0 To n - 1
                    row(i) = OleDbSqliteBridge.ToJet(OleDbSqliteBridge.RawValue(r, i), mapped(i))
                Next
                d.m_Rows.Add(row)
            End While
            ' columns without a declared type (expressions): the type of their values
            For i As Integer = 0 To n - 1
                If mapped(i) IsNot Nothing Then
                    d.m_Types(i) = mapped(i)
                    Continue For
                End If
                Dim t As Type = Nothing
                For Each row In d.m_Rows
                    If row(i) Is Nothing OrElse TypeOf row(i) Is DBNull Then Continue For
                    Dim vt As Type = row(i).GetType()
                    If t Is Nothing Then
                        t = vt
                    ElseIf t IsNot vt Then
                        If (t Is GetType(Integer) OrElse t Is GetType(Decimal) OrElse t Is GetType(Long)) AndAlso (vt Is GetType(Integer) OrElse vt Is GetType(Decimal) OrElse vt Is GetType(Long)) Then
                            t = GetType(Decimal)
                        Else
                            t = GetType(Object)
                        End If
                    End If
                Next
                If t Is Nothing Then t = GetType(String)
                If t Is GetType(Decimal) Then
                    For Each row In d.m_Rows
                        If row(i) IsNot Nothing AndAlso Not TypeOf row(i) Is DBNull AndAlso Not TypeOf row(i) Is Decimal Then row(i) = Convert.ToDecimal(row(i))
                    Next
                End If
                d.m_Types(i) = t
            Next
            d.m_RecordsAffected = r.RecordsAffected
            Return d
        End Function

        Private Sub CheckOpen()
            If m_Closed Then Throw New InvalidOperationException("阅读器关闭时尝试调用 Read 无效。")
        End Sub

        Private Function CurRow() As Object()
            CheckOpen()
            If m_Pos < 0 OrElse m_Pos >= m_Rows.Count Then Throw New InvalidOperationException("行/列中不存在任何数据。")
            Return m_Rows(m_Pos)
        End Function

        Public Overrides Function Read() As Boolean
            CheckOpen()
            If m_Pos < m_Rows.Count Then m_Pos += 1
            Return m_Pos < m_Rows.Count
        End Function

        Public Overrides Function NextResult() As Boolean
            m_Pos = m_Rows.Count
            Return False
        End Function

        Public Overrides Sub Close()
            m_Closed = True
        End Sub

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return m_Closed
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return m_Rows.Count > 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return m_Names.Length
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return m_RecordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return m_Names(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            For i As Integer = 0 To m_Names.Length - 1
                If String.Equals(m_Names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return m_Types(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            If m_Decl(ordinal) <> "" Then Return m_Decl(ordinal)
            Return m_Types(ordinal).Name
        End Function

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return CurRow()(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim row = CurRow()
            Dim n As Integer = Math.Min(values.Length, row.Length)
            Array.Copy(row, values, n)
            Return n
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Dim v = GetValue(ordinal)
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        ''' <summary>
        ''' These typed getters convert with Convert, so GetInt32 on a Decimal 3.5 gives 4 and
        ''' GetString on a number gives its text, where the real reader throws InvalidCastException
        ''' when the column's type is not the one asked for.
        ''' </summary>
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim b = CType(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return b.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToString(GetValue(ordinal))(0)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim s As String = Convert.ToString(GetValue(ordinal))
            If buffer Is Nothing Then Return s.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return New Guid(Convert.ToString(GetValue(ordinal)))
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me, False)
        End Function

        ''' <summary>The columns as DataTable.Load needs them (no keys: Jet reports none for these queries).</summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Dim st As New DataTable("SchemaTable")
            st.Columns.Add("ColumnName", GetType(String))
            st.Columns.Add("ColumnOrdinal", GetType(Integer))
            st.Columns.Add("ColumnSize", GetType(Integer))
            st.Columns.Add("NumericPrecision", GetType(Short))
            st.Columns.Add("NumericScale", GetType(Short))
            st.Columns.Add("DataType", GetType(Type))
            st.Columns.Add("ProviderType", GetType(Integer))
            st.Columns.Add("IsLong", GetType(Boolean))
            st.Columns.Add("AllowDBNull", GetType(Boolean))
            st.Columns.Add("IsReadOnly", GetType(Boolean))
            st.Columns.Add("IsRowVersion", GetType(Boolean))
            st.Columns.Add("IsUnique", GetType(Boolean))
            st.Columns.Add("IsKey", GetType(Boolean))
            st.Columns.Add("IsAutoIncrement", GetType(Boolean))
            st.Columns.Add("BaseSchemaName", GetType(String))
            st.Columns.Add("BaseCatalogName", GetType(String))
            st.Columns.Add("BaseTableName", GetType(String))
            st.Columns.Add("BaseColumnName", GetType(String))
            For i As Integer = 0 To m_Names.Length - 1
                Dim t As Type = m_Types(i)
                ' ColumnSize is always -1, ProviderType 0, precision and scale null, AllowDBNull
                ' true, and the key, unique and base table entries false or null, while the real
                ' provider fills them from the table's definition.
                st.Rows.Add(m_Names(i), i, -1, DBNull.Value, DBNull.Value, t, 0,
                            t Is GetType(Byte()), True, False, False, False, False, False,
                            DBNull.Value, DBNull.Value, DBNull.Value, m_Names(i))
            Next
            Return st
        End Function
    End Class
End Namespace
