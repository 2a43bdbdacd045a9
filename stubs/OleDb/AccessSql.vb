' Part of the stand-in for the Access OLE DB provider (Microsoft.ACE.OLEDB.12.0), which hands
' the work to SQLite through Mono.Data.Sqlite. This file turns Access SQL into SQLite's SQL and
' holds the Access functions (IIf, Format, Year, Month, Day, Nz) registered with SQLite.
'
' Dates are stored as text in one sortable form, yyyy-MM-dd HH:mm:ss (DateText), which
' Mono.Data.Sqlite reads back as Date from DATETIME columns; Now, Date() and #m/d/yyyy# become
' literals in that same form, so comparisons and ORDER BY work on dates.
'
' Parameters follow Access: every distinct name in the text that is not a keyword, function,
' table or column of the tables named in the statement, alias (AS x) or qualifier (x.y) is a
' parameter; the distinct names, in order of first appearance, take the added values by
' position. Each "?" is a parameter of its own.

Imports System.Globalization
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class AccessSql

        Friend Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"

        Private Enum K
            Space
            Word
            Bracket
            Str
            Num
            DateLit
            Punct
        End Enum

        Private Class Tok
            Public Kind As K
            Public Text As String
            Public Source As String ' the text as written in the statement
            Public Sub New(kind As K, text As String)
                Me.Kind = kind
                Me.Text = text
            End Sub
        End Class

        Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "DISTINCT", "DISTINCTROW", "ALL", "TOP", "PERCENT", "FROM", "WHERE", "AND", "OR",
            "NOT", "IN", "IS", "NULL", "LIKE", "BETWEEN", "AS", "ON", "INNER", "LEFT", "RIGHT", "OUTER",
            "JOIN", "FULL", "CROSS", "ORDER", "BY", "GROUP", "HAVING", "ASC", "DESC", "INSERT", "INTO",
            "VALUES", "UPDATE", "SET", "DELETE", "UNION", "EXISTS", "CASE", "WHEN", "THEN", "ELSE",
            "END", "TRUE", "FALSE", "LIMIT", "OFFSET", "MOD", "ANY", "SOME", "ESCAPE", "XOR", "EQV",
            "IMP", "COLLATE"}

        ' Access function -> SQLite function of the same meaning.
        Private Shared ReadOnly Renamed As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"UCase", "upper"}, {"LCase", "lower"}, {"Len", "length"}, {"Mid", "substr"}}

        ' Access column types (CREATE TABLE / ALTER TABLE) -> SQLite declared types that
        ' Mono.Data.Sqlite reads back as .NET types (REAL gives Single, DOUBLE Double, BIT Boolean,
        ' INTEGER Long, DATETIME Date). Money is kept as Double.
        Private Shared ReadOnly DdlTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"LONG", "INTEGER"}, {"INT", "INTEGER"}, {"SHORT", "SMALLINT"}, {"BYTE", "TINYINT"},
            {"SINGLE", "REAL"}, {"CURRENCY", "DOUBLE"}, {"MONEY", "DOUBLE"}, {"NUMBER", "DOUBLE"},
            {"FLOAT", "DOUBLE"}, {"MEMO", "TEXT"}, {"LONGTEXT", "TEXT"}, {"LONGCHAR", "TEXT"},
            {"NOTE", "TEXT"}, {"YESNO", "BIT"}, {"LOGICAL", "BIT"}, {"BOOLEAN", "BIT"},
            {"DATE", "DATETIME"}, {"TIME", "DATETIME"}, {"TIMESTAMP", "DATETIME"},
            {"OLEOBJECT", "BLOB"}, {"LONGBINARY", "BLOB"}, {"BINARY", "BLOB"}}

        Private Shared ReadOnly TextTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "TEXT", "VARCHAR", "CHAR", "NCHAR", "NVARCHAR", "STRING", "MEMO", "LONGTEXT", "LONGCHAR", "NOTE"}

        Private Shared registered As Boolean

        ''' <summary>Registers the Access functions with SQLite; call before opening connections.</summary>
        Friend Shared Sub RegisterFunctions()
            If registered Then Return
            registered = True
            SqliteFunction.RegisterFunction(GetType(IIfFunction))
            SqliteFunction.RegisterFunction(GetType(FormatFunction))
            SqliteFunction.RegisterFunction(GetType(YearFunction))
            SqliteFunction.RegisterFunction(GetType(MonthFunction))
            SqliteFunction.RegisterFunction(GetType(DayFunction))
            SqliteFunction.RegisterFunction(GetType(NzFunction))
            SqliteFunction.RegisterFunction(GetType(TextCollation))
        End Sub

        Friend Shared Function DateText(d As DateTime) As String
            Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>True when s is a date in the stored text form (or another ISO 8601 form).</summary>
        Friend Shared Function IsStoredDate(s As String, ByRef d As DateTime) As Boolean
            Return DateTime.TryParseExact(s.Trim(), {DateFormat, "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd",
                    "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF"},
                    CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        End Function

        ''' <summary>Reads a date from a SQLite value (stored text, Date or an Access day number).</summary>
        Friend Shared Function ToDate(v As Object, ByRef d As DateTime) As Boolean
            If v Is Nothing OrElse IsDBNull(v) Then Return False
            If TypeOf v Is DateTime Then
                d = CType(v, DateTime)
                Return True
            End If
            If TypeOf v Is String Then
                If IsStoredDate(CStr(v), d) Then Return True
                Return DateTime.TryParse(CStr(v), CultureInfo.CurrentCulture, DateTimeStyles.None, d)
            End If
            Try
                d = DateTime.FromOADate(Convert.ToDouble(v))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ' ---------------------------------------------------------------- script

        ''' <summary>Splits a script into statements at ";" outside quotes, dropping -- comments.</summary>
        Friend Shared Function SplitScript(script As String) As List(Of String)
            Dim result As New List(Of String)
            Dim sb As New StringBuilder()
            For Each t As Tok In Tokenize(script)
                If t.Kind = K.Punct AndAlso t.Text = ";" Then
                    If sb.ToString().Trim() <> "" Then result.Add(sb.ToString())
                    sb.Clear()
                Else
                    sb.Append(t.Source)
                End If
            Next
            If sb.ToString().Trim() <> "" Then result.Add(sb.ToString())
            Return result
        End Function

        ' Writes a token back as SQLite text.
        Private Shared Function Emit(t As Tok) As String
            Select Case t.Kind
                Case K.Str, K.DateLit
                    Return "'" & t.Text.Replace("'", "''") & "'"
                Case K.Bracket
                    Dim parts As String() = t.Text.Split("."c)
                    For i As Integer = 0 To parts.Length - 1
                        parts(i) = """" & parts(i).Replace("""", """""") & """"
                    Next
                    Return String.Join(".", parts)
                Case Else
                    Return t.Text
            End Select
        End Function

        ' ---------------------------------------------------------------- tokens

        Private Shared Function Tokenize(sql As String) As List(Of Tok)
            Dim toks As New List(Of Tok)
            Dim i As Integer = 0
            Dim n As Integer = sql.Length
            While i < n
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If Char.IsWhiteSpace(c) Then
                    While j < n AndAlso Char.IsWhiteSpace(sql(j))
                        j += 1
                    End While
                    toks.Add(New Tok(K.Space, sql.Substring(i, j - i)))
                ElseIf c = "-"c AndAlso j < n AndAlso sql(j) = "-"c Then
                    While j < n AndAlso sql(j) <> ControlChars.Lf
                        j += 1
                    End While
                    toks.Add(New Tok(K.Space, " "))
                ElseIf c = "'"c OrElse c = """"c Then
                    ' Access takes both '...' and "..." as text; a doubled quote is one quote.
                    Dim sb As New StringBuilder()
                    While j < n
                        If sql(j) = c Then
                            If j + 1 < n AndAlso sql(j + 1) = c Then
                                sb.Append(c)
                                j += 2
                            Else
                                Exit While
                            End If
                        Else
                            sb.Append(sql(j))
                            j += 1
                        End If
                    End While
                    j = Math.Min(j + 1, n)
                    toks.Add(New Tok(K.Str, sb.ToString()))
                ElseIf c = "["c Then
                    While j < n AndAlso sql(j) <> "]"c
                        j += 1
                    End While
                    toks.Add(New Tok(K.Bracket, sql.Substring(i + 1, j - i - 1)))
                    j = Math.Min(j + 1, n)
                ElseIf c = "#"c AndAlso sql.IndexOf("#"c, j) > 0 Then
                    ' #m/d/yyyy [h:mm:ss]# is a date in US order.
                    Dim e As Integer = sql.IndexOf("#"c, j)
                    Dim d As DateTime
                    If DateTime.TryParse(sql.Substring(j, e - j), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                        toks.Add(New Tok(K.DateLit, DateText(d)))
                        j = e + 1
                    Else
                        toks.Add(New Tok(K.Punct, "#"))
                    End If
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < n AndAlso Char.IsDigit(sql(j))) Then
                    While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c)
                        j += 1
                    End While
                    toks.Add(New Tok(K.Num, sql.Substring(i, j - i)))
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    toks.Add(New Tok(K.Word, sql.Substring(i, j - i)))
                Else
                    If j < n AndAlso Array.IndexOf({"<>", "<=", ">=", "!=", "||"}, sql.Substring(i, 2)) >= 0 Then j += 1
                    toks.Add(New Tok(K.Punct, sql.Substring(i, j - i)))
                End If
                toks(toks.Count - 1).Source = sql.Substring(i, j - i)
                i = j
            End While
            Return toks
        End Function

        Private Shared Function IsWord(t As Tok, word As String) As Boolean
            Return t.Kind = K.Word AndAlso String.Equals(t.Text, word, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function IsPunct(t As Tok, p As String) As Boolean
            Return t.Kind = K.Punct AndAlso t.Text = p
        End Function

        ' Index of the next non-space token after i, or toks.Count.
        Private Shared Function NextTok(toks As List(Of Tok), i As Integer) As Integer
            Dim j As Integer = i + 1
            While j < toks.Count AndAlso toks(j).Kind = K.Space
                j += 1
            End While
            Return j
        End Function

        Private Shared Function PrevTok(toks As List(Of Tok), i As Integer) As Integer
            Dim j As Integer = i - 1
            While j >= 0 AndAlso toks(j).Kind = K.Space
                j -= 1
            End While
            Return j
        End Function

        ' ---------------------------------------------------------------- translation

        ''' <summary>
        ''' Turns one Access statement into SQLite's. schema maps each table name to its column
        ''' names. Parameter names become @p1, @p2 ... in order of first appearance; names beyond
        ''' valuesGiven stay as they are (SQLite then reports them). paramCount receives the number
        ''' of @p parameters used.
        ''' </summary>
        Friend Shared Function Translate(sql As String, schema As Dictionary(Of String, HashSet(Of String)),
                                         valuesGiven As Integer, ByRef paramCount As Integer) As String
            Dim toks As List(Of Tok) = Tokenize(sql)
            ' Drop trailing ";" so LIMIT can go at the end.
            While toks.Count > 0 AndAlso (toks(toks.Count - 1).Kind = K.Space OrElse IsPunct(toks(toks.Count - 1), ";"))
                toks.RemoveAt(toks.Count - 1)
            End While
            paramCount = 0
            Dim first As Integer = NextTok(toks, -1)
            If first < toks.Count AndAlso (IsWord(toks(first), "CREATE") OrElse IsWord(toks(first), "ALTER") OrElse IsWord(toks(first), "DROP")) Then
                Return TranslateDdl(toks)
            End If

            Dim skip As New HashSet(Of Integer)
            Dim before As New Dictionary(Of Integer, String)
            Dim addBefore = Sub(at As Integer, s As String)
                                If before.ContainsKey(at) Then before(at) &= s Else before(at) = s
                            End Sub

            ' DELETE * FROM t / DELETE t.* FROM t -> DELETE FROM t
            If first < toks.Count AndAlso IsWord(toks(first), "DELETE") Then
                Dim j As Integer = NextTok(toks, first)
                While j < toks.Count AndAlso Not IsWord(toks(j), "FROM")
                    skip.Add(j)
                    j = NextTok(toks, j)
                End While
            End If

            ' Names that are not parameters: aliases (AS x), qualifiers (x.), tables and their columns.
            Dim aliases As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim columns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To toks.Count - 1
                Dim t As Tok = toks(i)
                If t.Kind <> K.Word AndAlso t.Kind <> K.Bracket Then Continue For
                Dim p As Integer = PrevTok(toks, i)
                Dim nx As Integer = NextTok(toks, i)
                If p >= 0 AndAlso IsWord(toks(p), "AS") Then aliases.Add(t.Text)
                If nx < toks.Count AndAlso IsPunct(toks(nx), ".") Then aliases.Add(t.Text)
                If schema.ContainsKey(t.Text) Then columns.UnionWith(schema(t.Text))
            Next

            ' Access names unaliased expressions of the SELECT list Expr1000, Expr1001 ...
            NameExpressions(toks, addBefore)

            ' SELECT TOP n ... -> SELECT ... LIMIT n, at the end of the (sub)query.
            For i As Integer = 0 To toks.Count - 1
                If Not IsWord(toks(i), "TOP") Then Continue For
                Dim nx As Integer = NextTok(toks, i)
                If nx >= toks.Count OrElse toks(nx).Kind <> K.Num Then Continue For
                skip.Add(i)
                skip.Add(nx)
                Dim depth As Integer = 0
                Dim e As Integer = nx + 1
                While e < toks.Count
                    If IsPunct(toks(e), "(") Then depth += 1
                    If IsPunct(toks(e), ")") Then
                        depth -= 1
                        If depth < 0 Then Exit While
                    End If
                    e += 1
                End While
                addBefore(e, " LIMIT " & toks(nx).Text & " ")
            Next

            Dim paramIndex As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            Dim sb As New StringBuilder()
            For i As Integer = 0 To toks.Count - 1
                If before.ContainsKey(i) Then sb.Append(before(i))
                If skip.Contains(i) Then Continue For
                Dim t As Tok = toks(i)
                Dim p As Integer = PrevTok(toks, i)
                Dim nx As Integer = NextTok(toks, i)
                Dim afterDot As Boolean = p >= 0 AndAlso IsPunct(toks(p), ".")
                Dim isCall As Boolean = nx < toks.Count AndAlso IsPunct(toks(nx), "(")
                Dim name As String = t.Text
                Dim isName As Boolean = (t.Kind = K.Word OrElse (t.Kind = K.Bracket AndAlso Not name.Contains(".")))

                If isName AndAlso Not afterDot AndAlso Not aliases.Contains(name) AndAlso
                        Not columns.Contains(name) AndAlso Not schema.ContainsKey(name) Then
                    If t.Kind = K.Word AndAlso isCall Then
                        ' Function call: Now() and Date() give literals, some names change.
                        If IsWord(t, "Now") OrElse IsWord(t, "Date") Then
                            Dim close As Integer = NextTok(toks, nx)
                            If close < toks.Count AndAlso IsPunct(toks(close), ")") Then
                                sb.Append(NowLiteral(IsWord(t, "Date")))
                                skip.Add(nx)
                                skip.Add(close)
                                Continue For
                            End If
                        End If
                        sb.Append(If(Renamed.ContainsKey(name), Renamed(name), name))
                        Continue For
                    End If
                    If t.Kind = K.Word AndAlso IsWord(t, "Now") Then
                        sb.Append(NowLiteral(False))
                        Continue For
                    End If
                    If t.Kind = K.Word AndAlso Keywords.Contains(name) Then
                        If IsWord(t, "TRUE") Then
                            sb.Append("-1")
                        ElseIf IsWord(t, "FALSE") Then
                            sb.Append("0")
                        ElseIf IsWord(t, "DISTINCTROW") Then
                            sb.Append("DISTINCT")
                        ElseIf IsWord(t, "MOD") Then
                            sb.Append("%")
                        Else
                            sb.Append(name)
                        End If
                        Continue For
                    End If
                    ' A parameter.
                    If Not paramIndex.ContainsKey(name) Then
                        If paramCount >= valuesGiven Then
                            sb.Append(Emit(t))
                            Continue For
                        End If
                        paramCount += 1
                        paramIndex(name) = paramCount
                    End If
                    sb.Append("@p" & paramIndex(name))
                    Continue For
                End If

                If IsPunct(t, "?") Then
                    paramCount += 1
                    sb.Append("@p" & paramCount)
                ElseIf IsPunct(t, "&") Then
                    sb.Append("||")
                Else
                    sb.Append(Emit(t))
                End If
            Next
            If before.ContainsKey(toks.Count) Then sb.Append(before(toks.Count))
            Return sb.ToString()
        End Function

        Private Shared Function NowLiteral(dateOnly As Boolean) As String
            Dim d As DateTime = If(dateOnly, DateTime.Today, DateTime.Now)
            Return "'" & DateText(d) & "'"
        End Function

        ' Adds "AS Expr1000" ... to the unaliased expressions of the outer SELECT list.
        Private Shared Sub NameExpressions(toks As List(Of Tok), addBefore As Action(Of Integer, String))
            Dim s As Integer = -1
            Dim depth As Integer = 0
            For i As Integer = 0 To toks.Count - 1
                If IsPunct(toks(i), "(") Then depth += 1
                If IsPunct(toks(i), ")") Then depth -= 1
                If depth = 0 AndAlso IsWord(toks(i), "SELECT") Then
                    s = i
                    Exit For
                End If
            Next
            If s < 0 Then Return
            Dim j As Integer = NextTok(toks, s)
            While j < toks.Count AndAlso (IsWord(toks(j), "DISTINCT") OrElse IsWord(toks(j), "DISTINCTROW") OrElse
                    IsWord(toks(j), "ALL") OrElse IsWord(toks(j), "TOP") OrElse IsWord(toks(j), "PERCENT") OrElse
                    (toks(j).Kind = K.Num AndAlso IsWord(toks(PrevTok(toks, j)), "TOP")))
                j = NextTok(toks, j)
            End While
            Dim exprNo As Integer = 1000
            Dim item As New List(Of Integer)
            depth = 0
            While True
                Dim ends As Boolean = j >= toks.Count
                If Not ends Then
                    If IsPunct(toks(j), "(") Then depth += 1
                    If IsPunct(toks(j), ")") Then depth -= 1
                    ends = depth < 0 OrElse (depth = 0 AndAlso (IsPunct(toks(j), ",") OrElse IsWord(toks(j), "FROM") OrElse
                        IsWord(toks(j), "UNION") OrElse IsWord(toks(j), "INTO")))
                End If
                If ends Then
                    Dim c As Integer = item.Count
                    Dim simple As Boolean = c = 0 OrElse
                        (c = 1 AndAlso (toks(item(0)).Kind = K.Word OrElse toks(item(0)).Kind = K.Bracket OrElse IsPunct(toks(item(0)), "*"))) OrElse
                        (c = 3 AndAlso IsPunct(toks(item(1)), ".")) OrElse
                        (c >= 2 AndAlso IsWord(toks(item(c - 2)), "AS"))
                    If Not simple Then
                        addBefore(item(c - 1) + 1, " AS Expr" & exprNo & " ")
                        exprNo += 1
                    End If
                    item.Clear()
                    If j >= toks.Count OrElse Not IsPunct(toks(j), ",") Then Exit While
                ElseIf toks(j).Kind <> K.Space Then
                    item.Add(j)
                End If
                j += 1
            End While
        End Sub

        ' CREATE / ALTER / DROP: Access column types -> SQLite's; no parameters.
        Private Shared Function TranslateDdl(toks As List(Of Tok)) As String
            Dim isCreate As Boolean = IsWord(toks(NextTok(toks, -1)), "CREATE")
            Dim sb As New StringBuilder()
            Dim depth As Integer = 0
            Dim expectName As Boolean = False
            Dim expectType As Boolean = False
            Dim i As Integer = 0
            While i < toks.Count
                Dim t As Tok = toks(i)
                If IsPunct(t, "(") Then
                    depth += 1
                    If isCreate AndAlso depth = 1 Then expectName = True
                ElseIf IsPunct(t, ")") Then
                    depth -= 1
                ElseIf IsPunct(t, ",") AndAlso depth = 1 AndAlso isCreate Then
                    expectName = True
                ElseIf Not isCreate AndAlso depth = 0 AndAlso (IsWord(t, "ADD") OrElse IsWord(t, "COLUMN")) Then
                    expectName = True
                    sb.Append(t.Text)
                    i += 1
                    Continue While
                ElseIf expectName AndAlso (t.Kind = K.Word OrElse t.Kind = K.Bracket) Then
                    expectName = False
                    expectType = Not (t.Kind = K.Word AndAlso Array.IndexOf({"CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "CHECK"}, t.Text.ToUpperInvariant()) >= 0)
                ElseIf expectType AndAlso t.Kind = K.Word Then
                    expectType = False
                    Dim u As String = t.Text.ToUpperInvariant()
                    If u = "COUNTER" OrElse u = "AUTOINCREMENT" OrElse u = "IDENTITY" Then
                        ' COUNTER [(seed, step)] [CONSTRAINT name] [PRIMARY KEY]
                        sb.Append("INTEGER PRIMARY KEY AUTOINCREMENT")
                        Dim j As Integer = NextTok(toks, i)
                        If j < toks.Count AndAlso IsPunct(toks(j), "(") Then
                            While j < toks.Count AndAlso Not IsPunct(toks(j), ")")
                                j += 1
                            End While
                            i = j
                            j = NextTok(toks, j)
                        End If
                        If j < toks.Count AndAlso IsWord(toks(j), "CONSTRAINT") Then
                            i = NextTok(toks, j)
                            j = NextTok(toks, i)
                        End If
                        If j < toks.Count AndAlso IsWord(toks(j), "PRIMARY") Then
                            i = NextTok(toks, j)
                        End If
                        i += 1
                        Continue While
                    End If
                    If TextTypes.Contains(u) Then
                        ' Text compares and sorts as in Access: without case, accents next to
                        ' their letters.
                        sb.Append(If(DdlTypes.ContainsKey(u), DdlTypes(u), t.Text))
                        Dim j As Integer = NextTok(toks, i)
                        If j < toks.Count AndAlso IsPunct(toks(j), "(") Then
                            While j < toks.Count AndAlso Not IsPunct(toks(j), ")")
                                j += 1
                            End While
                            For k As Integer = i + 1 To Math.Min(j, toks.Count - 1)
                                sb.Append(Emit(toks(k)))
                            Next
                            i = j
                        End If
                        sb.Append(" COLLATE " & TextCollation.Name)
                        i += 1
                        Continue While
                    End If
                    If DdlTypes.ContainsKey(u) Then
                        sb.Append(DdlTypes(u))
                        i += 1
                        Continue While
                    End If
                ElseIf IsWord(t, "WITH") AndAlso NextTok(toks, i) < toks.Count AndAlso
                        toks(NextTok(toks, i)).Text.ToUpperInvariant().StartsWith("COMP") Then
                    ' WITH COMPRESSION (Unicode compression of text columns) has no SQLite meaning.
                    i = NextTok(toks, i) + 1
                    Continue While
                End If
                sb.Append(Emit(t))
                i += 1
            End While
            Return sb.ToString()
        End Function

    End Class

    ' ---------------------------------------------------------------- Access functions

    <SqliteFunction(Name:="IIF", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class IIfFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim c As Object = args(0)
            Dim yes As Boolean = False
            If c IsNot Nothing AndAlso Not IsDBNull(c) Then
                Dim d As Double
                If TypeOf c Is String Then
                    yes = Double.TryParse(CStr(c), NumberStyles.Float, CultureInfo.InvariantCulture, d) AndAlso d <> 0
                Else
                    yes = Convert.ToDouble(c) <> 0
                End If
            End If
            Return If(yes, args(1), args(2))
        End Function
    End Class

    ' Format(value, pattern) as VB's Format under the current culture; stored dates format as dates.
    <SqliteFunction(Name:="FORMAT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class FormatFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim v As Object = args(0)
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Dim pattern As String = If(IsDBNull(args(1)), "", CStr(args(1)))
            Dim d As DateTime
            If TypeOf v Is String AndAlso AccessSql.IsStoredDate(CStr(v), d) Then
                Return Format(d, DatePattern(pattern))
            End If
            Return Format(v, pattern)
        End Function

        ' Access date patterns: m is the month except next to hours or seconds, n is the minute,
        ' h is 0-23 unless AM/PM is given.
        Private Shared Function DatePattern(p As String) As String
            If p = "" OrElse Array.IndexOf({"general date", "long date", "medium date", "short date", "long time",
                    "medium time", "short time"}, p.ToLowerInvariant()) >= 0 Then Return p
            Dim ampm As Boolean = p.ToUpperInvariant().Contains("AM/PM")
            Dim sb As New Text.StringBuilder()
            Dim i As Integer = 0
            While i < p.Length
                Dim c As Char = p(i)
                Dim j As Integer = i
                While j < p.Length AndAlso Char.ToLowerInvariant(p(j)) = Char.ToLowerInvariant(c)
                    j += 1
                End While
                Dim run As String = p.Substring(i, j - i)
                Select Case Char.ToLowerInvariant(c)
                    Case "m"c
                        Dim prev As String = p.Substring(0, i).TrimEnd(":"c, " "c).ToLowerInvariant()
                        Dim nxt As String = p.Substring(j).TrimStart(":"c, " "c).ToLowerInvariant()
                        Dim minute As Boolean = run.Length <= 2 AndAlso (prev.EndsWith("h") OrElse nxt.StartsWith("s"))
                        sb.Append(If(minute, run.ToLowerInvariant(), run.ToUpperInvariant()))
                    Case "n"c
                        sb.Append(New String("m"c, run.Length))
                    Case "h"c
                        sb.Append(If(ampm, run.ToLowerInvariant(), run.ToUpperInvariant()))
                    Case "a"c
                        If p.Substring(i).ToUpperInvariant().StartsWith("AM/PM") Then
                            sb.Append("tt")
                            j = i + 5
                        Else
                            sb.Append(run)
                        End If
                    Case Else
                        sb.Append(run)
                End Select
                i = j
            End While
            Return sb.ToString()
        End Function
    End Class

    Friend MustInherit Class DatePartFunction
        Inherits SqliteFunction
        Protected MustOverride Function Part(d As DateTime) As Integer
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d As DateTime
            If AccessSql.ToDate(args(0), d) Then Return CLng(Part(d))
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class YearFunction
        Inherits DatePartFunction
        Protected Overrides Function Part(d As DateTime) As Integer
            Return d.Year
        End Function
    End Class

    <SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class MonthFunction
        Inherits DatePartFunction
        Protected Overrides Function Part(d As DateTime) As Integer
            Return d.Month
        End Function
    End Class

    <SqliteFunction(Name:="DAY", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class DayFunction
        Inherits DatePartFunction
        Protected Overrides Function Part(d As DateTime) As Integer
            Return d.Day
        End Function
    End Class

    ' Collation of text columns: case-insensitive, accented letters sorted with their base letter.
    <SqliteFunction(Name:=TextCollation.Name, FuncType:=FunctionType.Collation)>
    Friend NotInheritable Class TextCollation
        Inherits SqliteFunction
        Friend Const Name As String = "ACCESSTEXT"
        Public Overrides Function Compare(param1 As String, param2 As String) As Integer
            Return String.Compare(param1, param2, CultureInfo.InvariantCulture, CompareOptions.IgnoreCase)
        End Function
    End Class

    ' Nz(value, ifNull): the value, or ifNull when it is Null.
    <SqliteFunction(Name:="NZ", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class NzFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            If args(0) Is Nothing OrElse IsDBNull(args(0)) Then Return args(1)
            Return args(0)
        End Function
    End Class

End Namespace
