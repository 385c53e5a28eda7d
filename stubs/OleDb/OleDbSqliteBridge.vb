' Stand-in for the OLE DB providers (Microsoft.Jet.OLEDB.4.0 / ACE and SQLOLEDB) behind System.Data.OleDb.
' Neither engine runs here, so every connection is a SQLite database reached through Mono.Data.Sqlite:
' a Jet "Data Source" is a SQLite file; a SQL Server "Initial Catalog" is <folder>\<name>.db, where the
' folder is the environment variable FZSALE_SQLDIR (default: the program folder).
' This file holds the shared pieces: connection-string parsing, paths, the SQL dialect translation
' (Jet / T-SQL -> SQLite) and the conversion of values to the types Jet returns.
Imports System.Globalization
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class OleDbSqliteBridge

        Private Sub New()
        End Sub

#Region "Connection string"
        Friend Class ConnInfo
            Public IsSqlServer As Boolean
            Public FilePath As String = ""
            Public Catalog As String = ""
            Public Server As String = ""
            Public TimeoutSec As Integer = 30
        End Class

        ''' <summary>Splits "k=v;k2=v2" into a case-insensitive dictionary (values may be quoted).</summary>
        Friend Shared Function ParseConnString(ByVal cs As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If cs Is Nothing Then Return d
            Dim i As Integer = 0
            While i < cs.Length
                Dim eq As Integer = cs.IndexOf("="c, i)
                If eq < 0 Then Exit While
                Dim key As String = cs.Substring(i, eq - i).Trim().Trim(";"c).Trim()
                Dim j As Integer = eq + 1
                While j < cs.Length AndAlso cs(j) = " "c
                    j += 1
                End While
                Dim value As String
                If j < cs.Length AndAlso (cs(j) = """"c OrElse cs(j) = "'"c) Then
                    Dim q As Char = cs(j)
                    Dim k As Integer = cs.IndexOf(q, j + 1)
                    If k < 0 Then k = cs.Length
                    value = cs.Substring(j + 1, k - j - 1)
                    Dim semi As Integer = cs.IndexOf(";"c, Math.Min(k + 1, cs.Length))
                    i = If(semi < 0, cs.Length, semi + 1)
                Else
                    Dim semi As Integer = cs.IndexOf(";"c, j)
                    If semi < 0 Then semi = cs.Length
                    value = cs.Substring(j, semi - j).Trim()
                    i = semi + 1
                End If
                If key <> "" Then d(key) = value
            End While
            Return d
        End Function

        Friend Shared Function GetConnInfo(ByVal cs As String) As ConnInfo
            Dim d = ParseConnString(cs)
            Dim info As New ConnInfo
            Dim prov As String = ""
            d.TryGetValue("Provider", prov)
            prov = If(prov, "").ToUpperInvariant()
            Dim cat As String = ""
            If Not d.TryGetValue("Initial Catalog", cat) Then d.TryGetValue("Database", cat)
            Dim src As String = ""
            If Not d.TryGetValue("Data Source", src) Then d.TryGetValue("Server", src)
            Dim t As String = ""
            If d.TryGetValue("Connect Timeout", t) OrElse d.TryGetValue("Connection Timeout", t) Then
                Integer.TryParse(t, info.TimeoutSec)
            End If
            If prov.Contains("SQLOLEDB") OrElse prov.Contains("SQLNCLI") OrElse prov.Contains("MSOLEDBSQL") _
               OrElse (prov = "" AndAlso Not String.IsNullOrEmpty(cat)) Then
                info.IsSqlServer = True
                info.Server = If(src, "")
                info.Catalog = If(cat, "").Trim()
                If info.Catalog = "" Then Throw New InvalidOperationException("没有指定数据库名称 (Initial Catalog)。")
                Dim folder As String = Environment.GetEnvironmentVariable("FZSALE_SQLDIR")
                If String.IsNullOrEmpty(folder) Then folder = AppDomain.CurrentDomain.BaseDirectory
                info.FilePath = IO.Path.Combine(NativePath(folder), info.Catalog & ".db")
            Else
                If String.IsNullOrEmpty(src) Then Throw New InvalidOperationException("没有指定数据库文件 (Data Source)。")
                info.FilePath = NativePath(src)
            End If
            Return info
        End Function
#End Region

#Region "Paths"
        ''' <summary>
        ''' Windows paths as the program writes them ("C:\x\fzdb.mdb", "/opt/app\fzdb.mdb") become paths this
        ''' machine can open natively (SQLite opens files itself, so MONO_IOMAP does not help it): the drive
        ''' letter goes, backslashes become slashes, and each part is matched without case when the exact
        ''' name is missing.
        ''' </summary>
        Friend Shared Function NativePath(ByVal p As String) As String
            If p Is Nothing Then Return ""
            p = p.Trim().Trim(""""c)
            If IO.Path.DirectorySeparatorChar = "\"c Then Return p
            If p.Length >= 2 AndAlso p(1) = ":"c AndAlso Char.IsLetter(p(0)) Then p = p.Substring(2)
            p = p.Replace("\"c, "/"c)
            While p.Contains("//")
                p = p.Replace("//", "/")
            End While
            If p = "" Then Return p
            If IO.File.Exists(p) OrElse IO.Directory.Exists(p) Then Return p
            Dim parts() As String = p.Split("/"c)
            Dim cur As String = If(p.StartsWith("/"), "/", "")
            For n As Integer = 0 To parts.Length - 1
                Dim part As String = parts(n)
                If part = "" Then Continue For
                Dim baseDir As String = If(cur = "", ".", cur)
                Dim candidate As String = If(cur = "" , part, If(cur.EndsWith("/"), cur & part, cur & "/" & part))
                If Not (IO.File.Exists(candidate) OrElse IO.Directory.Exists(candidate)) AndAlso IO.Directory.Exists(baseDir) Then
                    Try
                        For Each entry As String In IO.Directory.GetFileSystemEntries(baseDir)
                            Dim nm As String = IO.Path.GetFileName(entry)
                            If String.Equals(nm, part, StringComparison.OrdinalIgnoreCase) Then
                                candidate = If(cur = "", nm, If(cur.EndsWith("/"), cur & nm, cur & "/" & nm))
                                Exit For
                            End If
                        Next
                    Catch
                    End Try
                End If
                cur = candidate
            Next
            Return cur
        End Function
#End Region

#Region "SQL translation"
        Friend Enum TK
            Ws
            Str
            Ident
            Bracket
            Num
            Punct
        End Enum

        Friend Class Tok
            Public Kind As TK
            Public Text As String
            Public Sub New(ByVal k As TK, ByVal t As String)
                Kind = k : Text = t
            End Sub
            Public Function Word(ByVal w As String) As Boolean
                Return Kind = TK.Ident AndAlso String.Equals(Text, w, StringComparison.OrdinalIgnoreCase)
            End Function
            Public Function IsP(ByVal p As String) As Boolean
                Return Kind = TK.Punct AndAlso Text = p
            End Function
        End Class

        Private Shared ReadOnly DateFormats() As String = {
            "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd H:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
            "yyyy/M/d HH:mm:ss", "yyyy/M/d H:mm:ss", "yyyy/M/d", "yyyy-M-d H:mm:ss", "yyyy-M-d",
            "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm:ss tt", "M/d/yyyy", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF"}

        ''' <summary>Reads a date written by the program or by Jet (#...#) or kept as text.</summary>
        Friend Shared Function TryParseDate(ByVal s As String, ByRef d As DateTime) As Boolean
            If s Is Nothing Then Return False
            s = s.Trim()
            If s = "" Then Return False
            If DateTime.TryParseExact(s, DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            If DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            Return DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        Friend Shared Function DateText(ByVal d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function IsIdentChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "$"c OrElse Char.IsSurrogate(c)
        End Function

        Friend Shared Function Tokenize(ByVal sql As String) As List(Of Tok)
            Dim L As New List(Of Tok)
            Dim n As Integer = sql.Length
            Dim i As Integer = 0
            While i < n
                Dim c As Char = sql(i)
                Dim st As Integer = i
                If Char.IsWhiteSpace(c) Then
                    While i < n AndAlso Char.IsWhiteSpace(sql(i))
                        i += 1
                    End While
                    L.Add(New Tok(TK.Ws, sql.Substring(st, i - st)))
                ElseIf c = "'"c Then
                    i += 1
                    While i < n
                        If sql(i) = "'"c Then
                            If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                                i += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        i += 1
                    End While
                    i = Math.Min(i + 1, n)
                    L.Add(New Tok(TK.Str, sql.Substring(st, i - st)))
                ElseIf c = """"c Then
                    Dim k As Integer = sql.IndexOf(""""c, i + 1)
                    If k < 0 Then k = n - 1
                    i = k + 1
                    L.Add(New Tok(TK.Str, sql.Substring(st, i - st)))
                ElseIf c = "["c Then
                    Dim k As Integer = sql.IndexOf("]"c, i + 1)
                    If k < 0 Then k = n - 1
                    i = k + 1
                    L.Add(New Tok(TK.Bracket, sql.Substring(st, i - st)))
                ElseIf c = "#"c Then
                    ' Jet date literal #...#  -> 'yyyy-MM-dd HH:mm:ss'
                    Dim k As Integer = sql.IndexOf("#"c, i + 1)
                    Dim d As DateTime
                    If k > i AndAlso k - i < 40 AndAlso TryParseDate(sql.Substring(i + 1, k - i - 1), d) Then
                        i = k + 1
                        L.Add(New Tok(TK.Str, "'" & DateText(d) & "'"))
                    Else
                        i += 1
                        L.Add(New Tok(TK.Punct, "#"))
                    End If
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c)
                        i += 1
                    End While
                    If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse ((sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) AndAlso i + 2 < n AndAlso Char.IsDigit(sql(i + 2)))) Then
                        i += 2
                        While i < n AndAlso Char.IsDigit(sql(i))
                            i += 1
                        End While
                    End If
                    ' a name that starts with digits (e.g. 2号仓) stays one name
                    If i < n AndAlso IsIdentChar(sql(i)) AndAlso Not Char.IsDigit(sql(i)) Then
                        While i < n AndAlso IsIdentChar(sql(i))
                            i += 1
                        End While
                        L.Add(New Tok(TK.Ident, sql.Substring(st, i - st)))
                    Else
                        L.Add(New Tok(TK.Num, sql.Substring(st, i - st)))
                    End If
                ElseIf IsIdentChar(c) Then
                    While i < n AndAlso IsIdentChar(sql(i))
                        i += 1
                    End While
                    L.Add(New Tok(TK.Ident, sql.Substring(st, i - st)))
                ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                    Dim k As Integer = sql.IndexOf(ControlChars.Lf, i)
                    If k < 0 Then k = n
                    i = k
                    L.Add(New Tok(TK.Ws, " "))
                Else
                    Dim two As String = If(i + 1 < n, sql.Substring(i, 2), "")
                    If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "||" Then
                        i += 2
                        L.Add(New Tok(TK.Punct, two))
                    Else
                        i += 1
                        L.Add(New Tok(TK.Punct, c.ToString()))
                    End If
                End If
            End While
            Return L
        End Function

        Private Shared Function NextNonWs(ByVal L As List(Of Tok), ByVal i As Integer) As Integer
            Dim j As Integer = i + 1
            While j < L.Count AndAlso (L(j).Kind = TK.Ws OrElse L(j).Text = "")
                j += 1
            End While
            Return j
        End Function

        Private Shared Function PrevNonWs(ByVal L As List(Of Tok), ByVal i As Integer) As Integer
            Dim j As Integer = i - 1
            While j >= 0 AndAlso (L(j).Kind = TK.Ws OrElse L(j).Text = "")
                j -= 1
            End While
            Return j
        End Function

        Private Shared Function TokAt(ByVal L As List(Of Tok), ByVal i As Integer) As Tok
            If i >= 0 AndAlso i < L.Count Then Return L(i)
            Return New Tok(TK.Ws, "")
        End Function

        ''' <summary>Index of the ")" that closes the "(" at index open, and the top-level commas between.</summary>
        Private Shared Function MatchParen(ByVal L As List(Of Tok), ByVal open As Integer, ByVal commas As List(Of Integer)) As Integer
            Dim depth As Integer = 0
            For t As Integer = open To L.Count - 1
                If L(t).IsP("(") Then
                    depth += 1
                ElseIf L(t).IsP(")") Then
                    depth -= 1
                    If depth = 0 Then Return t
                ElseIf depth = 1 AndAlso L(t).IsP(",") AndAlso commas IsNot Nothing Then
                    commas.Add(t)
                End If
            Next
            Return -1
        End Function

        Private Shared Function Join(ByVal L As List(Of Tok)) As String
            Dim sb As New Text.StringBuilder
            For Each t As Tok In L
                sb.Append(t.Text)
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Jet / T-SQL text as the program writes it -> SQLite text.</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            If String.IsNullOrEmpty(sql) Then Return sql
            Dim L As List(Of Tok) = Tokenize(sql)
            FixDeleteStar(L)
            FixFunctions(L)
            FixConcat(L)
            FixDivideAndBool(L)
            FixDateText(L)
            FixTop(L)
            L = FixCompound(L, True)
            Dim s As String = Join(L)
            s = FixDdl(s)
            Return s
        End Function

        ' delete * from t  ->  delete from t
        Private Shared Sub FixDeleteStar(ByVal L As List(Of Tok))
            For i As Integer = 0 To L.Count - 1
                If L(i).Word("delete") Then
                    Dim j As Integer = NextNonWs(L, i)
                    If TokAt(L, j).IsP("*") AndAlso TokAt(L, NextNonWs(L, j)).Word("from") Then L(j).Text = ""
                End If
                ' Jet DISTINCTROW is DISTINCT for these queries
                If L(i).Word("distinctrow") Then L(i).Text = "distinct"
                ' T-SQL N'..' unicode literal
                If L(i).Kind = TK.Ident AndAlso (L(i).Text = "N" OrElse L(i).Text = "n") AndAlso TokAt(L, i + 1).Kind = TK.Str AndAlso TokAt(L, i + 1).Text.StartsWith("'") Then L(i).Text = ""
            Next
        End Sub

        ' Jet/T-SQL functions the SQLite engine names differently
        Private Shared Sub FixFunctions(ByVal L As List(Of Tok))
            For i As Integer = 0 To L.Count - 1
                If L(i).Kind <> TK.Ident Then Continue For
                Dim open As Integer = NextNonWs(L, i)
                If Not TokAt(L, open).IsP("(") Then Continue For
                Dim commas As New List(Of Integer)
                Dim close As Integer = MatchParen(L, open, commas)
                If close < 0 Then Continue For
                Dim empty As Boolean = (NextNonWs(L, open) = close)
                Dim nargs As Integer = If(empty, 0, commas.Count + 1)
                Select Case L(i).Text.ToLowerInvariant()
                    Case "isnull"
                        If nargs = 1 Then
                            ' isnull(x) becomes (x IS NULL): the name is blanked and the closing
                            ' parenthesis gets IS NULL. SQLite gives 1 for true, where Jet's
                            ' IsNull gives -1.
                            L(i).Text = "" : L(close).Text = " IS NULL)"
                        Else
                            L(i).Text = "ifnull"
                        End If
                    Case "nz"
                        L(i).Text = "ifnull"
                        If nargs = 1 Then L(close).Text = ",0)"
                    Case "len" : L(i).Text = "length"
                    Case "mid" : L(i).Text = "substr"
                    ' SQLite's built-in upper and lower change only ASCII letters, while Jet's
                    ' UCase and LCase change all letters.
                    Case "ucase" : L(i).Text = "upper"
                    Case "lcase" : L(i).Text = "lower"
                    ' datetime(...) yields text 'yyyy-MM-dd HH:mm:ss'. A bare Now() or Date()
                    ' result column has no declared type, so the reader returns it as String where
                    ' Jet returns a Date.
                    Case "getdate", "now"
                        If nargs = 0 Then
                            L(i).Text = "datetime('now','localtime')" : L(open).Text = "" : L(close).Text = ""
                        End If
                    Case "date"
                        If nargs = 0 Then
                            L(i).Text = "datetime('now','localtime','start of day')" : L(open).Text = "" : L(close).Text = ""
                        End If
                    Case "left"
                        If nargs = 2 Then L(i).Text = "substr" : L(commas(0)).Text = ",1,"
                    Case "right"
                        If nargs = 2 Then L(i).Text = "substr" : L(commas(0)).Text = ",-(" : L(close).Text = "))"
                End Select
            Next
        End Sub

        ' 'a' + x  ->  'a' || x   (Jet and SQL Server join text with +);  a & b -> a || b (Jet)
        Private Shared Sub FixConcat(ByVal L As List(Of Tok))
            For i As Integer = 0 To L.Count - 1
                If L(i).IsP("+") Then
                    ' Only a + next to a string literal becomes ||. Two text columns joined with +
                    ' are still added as numbers in SQLite, while Jet joins them.
                    If TokAt(L, PrevNonWs(L, i)).Kind = TK.Str OrElse TokAt(L, NextNonWs(L, i)).Kind = TK.Str Then L(i).Text = "||"
                ElseIf L(i).IsP("&") Then
                    ' Jet's & treats Null as an empty string, so Null & 'a' is 'a'. SQLite's ||
                    ' gives NULL when either side is NULL.
                    L(i).Text = "||"
                End If
            Next
        End Sub

        ''' <summary>
        ''' a / b: Jet divides as floating point, SQLite as integers when both are whole numbers -> a*1.0/b.
        ''' col = true / col = false in conditions (not in the SET list of an update): Jet keeps True as -1, so
        ''' any non-zero counts -> col <> 0 / col = 0.
        ''' </summary>
        Private Shared Sub FixDivideAndBool(ByVal L As List(Of Tok))
            Dim inSet As Boolean = False
            Dim setDepth As Integer = 0, depth As Integer = 0
            For i As Integer = 0 To L.Count - 1
                Dim t As Tok = L(i)
                If t.IsP("(") Then
                    depth += 1
                ElseIf t.IsP(")") Then
                    depth -= 1
                    If inSet AndAlso depth < setDepth Then inSet = False
                ElseIf t.Word("set") Then
                    inSet = True : setDepth = depth
                ElseIf inSet AndAlso depth = setDepth AndAlso (t.Word("where") OrElse t.Word("from")) Then
                    inSet = False
                ElseIf t.IsP("/") Then
                    t.Text = "*1.0/"
                ElseIf Not inSet AndAlso (t.IsP("=") OrElse t.IsP("<>") OrElse t.IsP("!=")) Then
                    Dim j As Integer = NextNonWs(L, i)
                    Dim v As Tok = TokAt(L, j)
                    If v.Word("true") OrElse v.Word("false") Then
                        Dim isTrue As Boolean = v.Word("true")
                        Dim eq As Boolean = t.IsP("=")
                        t.Text = If(eq = isTrue, "<>", "=")
                        v.Text = "0"
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' A date written into the SQL in this machine's own format ('2024/1/5 10:11:12', '1/5/2024 10:11:12 AM',
        ''' e.g. a date read back and concatenated as text) is stored and compared as 'yyyy-MM-dd HH:mm:ss', the
        ''' form every other date of the program has.
        ''' </summary>
        Private Shared ReadOnly CultureDateRx As New Regex("^'\d{1,4}[/.-]\d{1,2}[/.-]\d{1,4}( \d{1,2}:\d{2}(:\d{2})?( ?[AaPp][Mm])?)?'$")
        Private Shared ReadOnly IsoRx As New Regex("^'\d{4}-\d{2}-\d{2}( \d{2}:\d{2}:\d{2})?'$")
        Private Shared Sub FixDateText(ByVal L As List(Of Tok))
            For Each t As Tok In L
                If t.Kind <> TK.Str OrElse t.Text.Length < 8 OrElse t.Text.Length > 26 Then Continue For
                If Not CultureDateRx.IsMatch(t.Text) OrElse IsoRx.IsMatch(t.Text) Then Continue For
                Dim d As DateTime
                If TryParseDate(t.Text.Substring(1, t.Text.Length - 2), d) Then t.Text = "'" & DateText(d) & "'"
            Next
        End Sub

        ' select [distinct] top N ...  ->  select [distinct] ... limit N   (at the end of that select)
        Private Shared Sub FixTop(ByVal L As List(Of Tok))
            For s As Integer = L.Count - 1 To 0 Step -1
                If Not L(s).Word("select") Then Continue For
                Dim j As Integer = NextNonWs(L, s)
                If TokAt(L, j).Word("distinct") OrElse TokAt(L, j).Word("all") Then j = NextNonWs(L, j)
                If Not TokAt(L, j).Word("top") Then Continue For
                Dim k As Integer = NextNonWs(L, j)
                Dim n As String
                If TokAt(L, k).Kind = TK.Num Then
                    n = L(k).Text : L(j).Text = "" : L(k).Text = ""
                ElseIf TokAt(L, k).IsP("(") Then
                    Dim close As Integer = MatchParen(L, k, Nothing)
                    If close < 0 Then Continue For
                    Dim sb As New Text.StringBuilder
                    For t As Integer = k To close
                        sb.Append(L(t).Text) : L(t).Text = ""
                    Next
                    n = sb.ToString() : L(j).Text = ""
                Else
                    Continue For
                End If
                Dim p As Integer = NextNonWs(L, k)
                ' PERCENT is dropped, so TOP 10 PERCENT keeps 10 rows, not a tenth of the rows as
                ' in Jet.
                If TokAt(L, p).Word("percent") Then L(p).Text = ""
                Dim depth As Integer = 0
                Dim e As Integer = L.Count
                For t As Integer = s + 1 To L.Count - 1
                    If L(t).IsP("(") Then
                        depth += 1
                    ElseIf L(t).IsP(")") Then
                        If depth = 0 Then e = t : Exit For
                        depth -= 1
                    ElseIf depth = 0 AndAlso (L(t).Word("union") OrElse L(t).Word("except") OrElse L(t).Word("intersect") OrElse L(t).IsP(";")) Then
                        e = t : Exit For
                    End If
                Next
                ' LIMIT cuts at exactly N rows, while Jet's TOP also returns the rows that tie
                ' with the last one on the ORDER BY.
                L.Insert(e, New Tok(TK.Ws, " limit " & n & " "))
            Next
        End Sub

        Private Shared Function HasTopLevelWord(ByVal L As List(Of Tok), ByVal ParamArray words() As String) As Boolean
            Dim depth As Integer = 0
            For Each t As Tok In L
                If t.IsP("(") Then
                    depth += 1
                ElseIf t.IsP(")") Then
                    depth -= 1
                ElseIf depth = 0 AndAlso t.Kind = TK.Ident Then
                    For Each w As String In words
                        If t.Word(w) Then Return True
                    Next
                End If
            Next
            Return False
        End Function

        Private Shared Function Trimmed(ByVal L As List(Of Tok)) As List(Of Tok)
            Dim a As Integer = 0, b As Integer = L.Count - 1
            While a <= b AndAlso (L(a).Kind = TK.Ws OrElse L(a).Text = "")
                a += 1
            End While
            While b >= a AndAlso (L(b).Kind = TK.Ws OrElse L(b).Text = "")
                b -= 1
            End While
            Return L.GetRange(a, b - a + 1)
        End Function

        ''' <summary>
        ''' "(select ..) union all (select ..) order by x": SQLite takes no parentheses around the members of a
        ''' compound select. A member in parentheses loses them, or becomes "select * from (..)" when it has its
        ''' own order by / limit; so does a plain member (not the last) that has a limit.
        ''' </summary>
        Private Shared Function FixCompound(ByVal src As List(Of Tok), ByVal isTop As Boolean) As List(Of Tok)
            ' inner groups first
            Dim L As New List(Of Tok)
            Dim i As Integer = 0
            While i < src.Count
                If src(i).IsP("(") Then
                    Dim close As Integer = MatchParen(src, i, Nothing)
                    If close < 0 Then
                        L.Add(src(i)) : i += 1 : Continue While
                    End If
                    L.Add(src(i))
                    L.AddRange(FixCompound(src.GetRange(i + 1, close - i - 1), False))
                    L.Add(src(close))
                    i = close + 1
                Else
                    L.Add(src(i)) : i += 1
                End If
            End While
            ' split at this level
            Dim members As New List(Of List(Of Tok))
            Dim seps As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            Dim depth As Integer = 0
            i = 0
            While i < L.Count
                Dim t As Tok = L(i)
                If t.IsP("(") Then depth += 1
                If t.IsP(")") Then depth -= 1
                If depth = 0 AndAlso (t.Word("union") OrElse t.Word("except") OrElse t.Word("intersect")) Then
                    members.Add(cur) : cur = New List(Of Tok)
                    Dim sep As New List(Of Tok) From {New Tok(TK.Ws, " "), t}
                    Dim j As Integer = NextNonWs(L, i)
                    If TokAt(L, j).Word("all") Then
                        sep.Add(New Tok(TK.Ws, " ")) : sep.Add(L(j)) : i = j
                    End If
                    sep.Add(New Tok(TK.Ws, " "))
                    seps.Add(sep)
                    i += 1
                    Continue While
                End If
                cur.Add(t)
                i += 1
            End While
            members.Add(cur)
            If members.Count = 1 Then
                ' a whole statement in parentheses: "(select ...)" -> "select ..."
                If isTop Then
                    Dim m = Trimmed(L)
                    If m.Count >= 2 AndAlso m(0).IsP("(") AndAlso MatchParen(m, 0, Nothing) = m.Count - 1 Then
                        Dim inner = Trimmed(m.GetRange(1, m.Count - 2))
                        If inner.Count > 0 AndAlso inner(0).Word("select") Then Return FixCompound(inner, True)
                    End If
                End If
                Return L
            End If
            Dim outL As New List(Of Tok)
            For k As Integer = 0 To members.Count - 1
                Dim m = Trimmed(members(k))
                Dim tail As New List(Of Tok)
                If m.Count >= 2 AndAlso m(0).IsP("(") Then
                    Dim close As Integer = MatchParen(m, 0, Nothing)
                    If close > 0 Then
                        Dim inner = Trimmed(m.GetRange(1, close - 1))
                        tail = m.GetRange(close + 1, m.Count - close - 1)
                        If inner.Count > 0 AndAlso inner(0).Word("select") Then
                            If HasTopLevelWord(inner, "order", "limit") Then
                                outL.Add(New Tok(TK.Ws, "select * from ("))
                                outL.AddRange(inner)
                                outL.Add(New Tok(TK.Ws, ")"))
                            Else
                                outL.AddRange(inner)
                            End If
                            outL.AddRange(tail)
                            If k < seps.Count Then outL.AddRange(seps(k))
                            Continue For
                        End If
                    End If
                End If
                If k < members.Count - 1 AndAlso HasTopLevelWord(m, "order", "limit") Then
                    outL.Add(New Tok(TK.Ws, "select * from ("))
                    outL.AddRange(m)
                    outL.Add(New Tok(TK.Ws, ")"))
                Else
                    outL.AddRange(m)
                End If
                If k < seps.Count Then outL.AddRange(seps(k))
            Next
            Return outL
        End Function

        ''' <summary>
        ''' The result columns of a compound select ("a union all b ...", members in parentheses or not) that some
        ''' member gives as a text literal ('' as 收款期限). Jet types such a column as text whatever the other
        ''' members give, while SQLite reports the declared type of the first member's column; the reader
        ''' returns these columns as String, '' staying ''.
        ''' </summary>
        Friend Shared Function UnionTextColumns(ByVal sql As String) As HashSet(Of Integer)
            Dim cols As New HashSet(Of Integer)
            If String.IsNullOrEmpty(sql) Then Return cols
            ' most queries are not compound: they are not tokenized again
            If Not {"union", "except", "intersect"}.Any(Function(w) sql.IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0) Then Return cols
            Dim members As New List(Of List(Of Tok))
            SplitMembers(Trimmed(Tokenize(sql)), members)
            If members.Count < 2 Then Return cols
            For Each m In members
                If m.Count = 0 OrElse Not m(0).Word("select") Then Continue For
                Dim j As Integer = NextNonWs(m, 0)
                If TokAt(m, j).Word("distinct") OrElse TokAt(m, j).Word("distinctrow") OrElse TokAt(m, j).Word("all") Then j = NextNonWs(m, j)
                If TokAt(m, j).Word("top") Then j = NextNonWs(m, NextNonWs(m, j))
                ' the select list, item by item up to "from" at its own level
                Dim col As Integer = 0, depth As Integer = 0
                Dim item As New List(Of Tok)
                For k As Integer = j To m.Count
                    Dim t As Tok = TokAt(m, k)
                    If t.IsP("(") Then depth += 1
                    If t.IsP(")") Then depth -= 1
                    If k < m.Count AndAlso Not (depth = 0 AndAlso (t.IsP(",") OrElse t.Word("from"))) Then
                        If t.Kind <> TK.Ws AndAlso t.Text <> "" Then item.Add(t)
                        Continue For
                    End If
                    ' 'text' | 'text' alias | 'text' as alias
                    If item.Count > 0 AndAlso item(0).Kind = TK.Str AndAlso (item.Count = 1 _
                       OrElse (item.Count = 2 AndAlso (item(1).Kind = TK.Ident OrElse item(1).Kind = TK.Bracket)) _
                       OrElse (item.Count = 3 AndAlso item(1).Word("as"))) Then cols.Add(col)
                    If k = m.Count OrElse t.Word("from") Then Exit For
                    col += 1 : item = New List(Of Tok)
                Next
            Next
            Return cols
        End Function

        ' the members of a compound select at this level; parentheses around a member (or a compound) are left out
        Private Shared Sub SplitMembers(ByVal L As List(Of Tok), ByVal members As List(Of List(Of Tok)))
            Dim parts As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            Dim depth As Integer = 0
            For Each t As Tok In L
                If t.IsP("(") Then depth += 1
                If t.IsP(")") Then depth -= 1
                If depth = 0 AndAlso (t.Word("union") OrElse t.Word("except") OrElse t.Word("intersect")) Then
                    parts.Add(cur) : cur = New List(Of Tok)
                    Continue For
                End If
                cur.Add(t)
            Next
            parts.Add(cur)
            For Each p In parts
                Dim m = Trimmed(p)
                If m.Count > 0 AndAlso m(0).Word("all") Then m = Trimmed(m.GetRange(1, m.Count - 1))
                If m.Count >= 2 AndAlso m(0).IsP("(") Then
                    Dim close As Integer = MatchParen(m, 0, Nothing)
                    If close > 0 Then
                        SplitMembers(Trimmed(m.GetRange(1, close - 1)), members)
                        Continue For
                    End If
                End If
                members.Add(m)
            Next
        End Sub

        ''' <summary>
        ''' CREATE TABLE / ALTER TABLE .. ADD: Access "autoincrement(1,1) primary key"/"counter" and SQL Server
        ''' "int PRIMARY KEY IDENTITY" become "INTEGER PRIMARY KEY AUTOINCREMENT"; text columns compare
        ''' without case like Jet (COLLATE NOCASE); memo becomes TEXT.
        ''' </summary>
        Private Shared Function FixDdl(ByVal s As String) As String
            Dim m = Regex.Match(s, "^\s*(create\s+table|alter\s+table)\b", RegexOptions.IgnoreCase)
            If Not m.Success Then Return s
            Dim opt = RegexOptions.IgnoreCase
            Dim AUTO As String = ChrW(1)
            s = Regex.Replace(s, "\bint(eger)?\s+(primary\s+key\s+)?identity(\s*\(\s*\d+\s*,\s*\d+\s*\))?(\s+primary\s+key)?", AUTO, opt)
            s = Regex.Replace(s, "\b(autoincrement|counter|identity)(\s*\(\s*\d+\s*,\s*\d+\s*\))?(\s+primary\s+key)?", AUTO, opt)
            s = s.Replace(AUTO, "INTEGER PRIMARY KEY AUTOINCREMENT")
            s = Regex.Replace(s, "\b(memo|longtext)\b", "TEXT", opt)
            ' text types: add COLLATE NOCASE once, after the type (and its size)
            s = Regex.Replace(s, "\b(?>(n?varchar|n?char|n?text|text|string)\b(\s*\(\s*(\d+|max)\s*\))?)(?![^,()]*\bcollate\b)", "$0 COLLATE NOCASE", opt)
            Return s
        End Function

        ''' <summary>"backup database x to disk='file'" (SQL Server) -> a SQLite copy of the database in that file.</summary>
        Friend Shared Function TryBackup(ByVal sql As String, ByRef target As String) As Boolean
            Dim m = Regex.Match(If(sql, ""), "^\s*backup\s+database\s+\S+\s+to\s+disk\s*=\s*N?'((?:[^']|'')*)'", RegexOptions.IgnoreCase)
            If Not m.Success Then Return False
            target = NativePath(m.Groups(1).Value.Replace("''", "'"))
            Return True
        End Function

        ''' <summary>Positional parameters: "@name" (outside literals) -> "?".</summary>
        Friend Shared Function NamedToPositional(ByVal sql As String) As String
            Dim L = Tokenize(sql)
            For i As Integer = 0 To L.Count - 2
                If L(i).IsP("@") AndAlso L(i + 1).Kind = TK.Ident Then
                    L(i).Text = "?" : L(i + 1).Text = ""
                End If
            Next
            Return Join(L)
        End Function
#End Region

#Region "Values"
        ''' <summary>The .NET type Jet reports for a column declared with this type name (Nothing: decided by value).</summary>
        Friend Shared Function MapDeclType(ByVal decl As String) As Type
            If String.IsNullOrEmpty(decl) Then Return Nothing
            Dim d As String = decl.ToUpperInvariant()
            If d.Contains("BLOB") OrElse d.Contains("BINARY") OrElse d.Contains("IMAGE") OrElse d.Contains("OLE") Then Return GetType(Byte())
            If d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.Contains("CLOB") OrElse d.Contains("MEMO") OrElse d.Contains("STRING") Then Return GetType(String)
            If d.StartsWith("BIT") OrElse d.Contains("BOOL") OrElse d.Contains("YESNO") OrElse d.Contains("LOGICAL") Then Return GetType(Boolean)
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return GetType(DateTime)
            If d.Contains("MONEY") OrElse d.Contains("CURRENCY") OrElse d.Contains("DEC") OrElse d.Contains("NUMERIC") OrElse d.Contains("NUMBER") Then Return GetType(Decimal)
            If d.Contains("DOUBLE") OrElse d.Contains("FLOAT") OrElse d.Contains("REAL") Then Return GetType(Double)
            If d.Contains("SINGLE") Then Return GetType(Single)
            If d.Contains("BIGINT") Then Return GetType(Long)
            ' SMALLINT, TINYINT and BYTE columns map to Integer here, where the Jet provider
            ' returns Int16 for SMALLINT and Byte for BYTE.
            If d.Contains("INT") OrElse d.Contains("COUNTER") OrElse d.Contains("AUTOINCREMENT") OrElse d.Contains("IDENTITY") OrElse d.Contains("LONG") OrElse d.Contains("BYTE") Then Return GetType(Integer)
            Return Nothing
        End Function

        ''' <summary>The stored value as SQLite holds it (the provider's own conversion is not trusted for '' in dates).</summary>
        Friend Shared Function RawValue(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            Try
                Return r.GetValue(i)
            Catch
                Try
                    Return r.GetString(i)
                Catch
                    Return DBNull.Value
                End Try
            End Try
        End Function

        Friend Shared Function ToJet(ByVal v As Object, ByVal t As Type) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim inv = CultureInfo.InvariantCulture
            If t Is Nothing Then
                ' expressions (sum, count, ...): whole numbers as Integer, others as Decimal like Jet money sums
                If TypeOf v Is Long Then
                    Dim l As Long = CLng(v)
                    If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                    Return l
                End If
                ' Every non-whole numeric expression, such as an average or a quotient, comes back
                ' as Decimal, where Jet returns Double. For example, 7/2 (sent as 7*1.0/2) is
                ' Decimal 3.5.
                If TypeOf v Is Double Then
                    Dim x As Double = CDbl(v)
                    If Not Double.IsNaN(x) AndAlso Not Double.IsInfinity(x) AndAlso Math.Abs(x) < 7.9E+27 Then Return CDec(x)
                    Return x
                End If
                Return v
            End If
            Try
                If t Is GetType(String) Then
                    If TypeOf v Is String Then Return v
                    If TypeOf v Is DateTime Then Return DateText(CDate(v))
                    If TypeOf v Is Byte() Then Return Text.Encoding.UTF8.GetString(CType(v, Byte()))
                    If TypeOf v Is Double Then Return CDbl(v).ToString("R", inv)
                    If TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(Nothing, inv)
                    Return v.ToString()
                ElseIf t Is GetType(Boolean) Then
                    If TypeOf v Is Boolean Then Return v
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v).Trim()
                        If s = "" Then Return DBNull.Value
                        Dim b As Boolean
                        If Boolean.TryParse(s, b) Then Return b
                        If s.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("on", StringComparison.OrdinalIgnoreCase) Then Return True
                        If s.Equals("no", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("off", StringComparison.OrdinalIgnoreCase) Then Return False
                        Dim dd As Double
                        If Double.TryParse(s, NumberStyles.Float, inv, dd) Then Return dd <> 0
                        Return DBNull.Value
                    End If
                    Return Convert.ToDouble(v, inv) <> 0
                ElseIf t Is GetType(DateTime) Then
                    If TypeOf v Is DateTime Then Return v
                    Dim d As DateTime
                    If TypeOf v Is String Then
                        If TryParseDate(CStr(v), d) Then Return d
                        Return DBNull.Value
                    End If
                    If TypeOf v Is Double OrElse TypeOf v Is Long Then Return DateTime.FromOADate(Convert.ToDouble(v, inv))
                    Return DBNull.Value
                ElseIf t Is GetType(Decimal) Then
                    If TypeOf v Is Decimal Then Return v
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v).Trim()
                        Dim dm As Decimal
                        If Decimal.TryParse(s, NumberStyles.Float, inv, dm) Then Return dm
                        Dim dd As Double
                        If Double.TryParse(s, NumberStyles.Float, inv, dd) Then Return CDec(dd)
                        Return DBNull.Value
                    End If
                    If TypeOf v Is Boolean Then Return If(CBool(v), -1D, 0D)
                    Return Convert.ToDecimal(v, inv)
                ElseIf t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Integer) OrElse t Is GetType(Long) Then
                    Dim x As Object = v
                    If TypeOf v Is String Then
                        Dim s As String = CStr(v).Trim()
                        Dim dd As Double
                        If Not Double.TryParse(s, NumberStyles.Float, inv, dd) Then Return DBNull.Value
                        x = dd
                    ElseIf TypeOf v Is Boolean Then
                        x = If(CBool(v), -1, 0)
                    End If
                    If t Is GetType(Integer) Then
                        Dim l As Long = Convert.ToInt64(x, inv)
                        If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                        Return l
                    End If
                    Return Convert.ChangeType(x, t, inv)
                ElseIf t Is GetType(Byte()) Then
                    If TypeOf v Is Byte() Then Return v
                    If TypeOf v Is String Then Return Text.Encoding.UTF8.GetBytes(CStr(v))
                    Return DBNull.Value
                End If
            Catch
                Return DBNull.Value
            End Try
            Return v
        End Function
#End Region

    End Class
End Namespace
