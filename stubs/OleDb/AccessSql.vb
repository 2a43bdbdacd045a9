' Part of the stand-in for the Access OLE DB provider (Microsoft.ACE.OLEDB.12.0), which hands
' the work to SQLite through Mono.Data.Sqlite. This file turns Access SQL into SQLite's SQL and
' holds the Access functions (IIf, Format, Year, Month) registered with SQLite.
'
' Dates are stored as text in one sortable form, yyyy-MM-dd HH:mm:ss (DateText), which
' Mono.Data.Sqlite reads back as Date from DATETIME columns; Now and #m/d/yyyy# become
' literals in that same form, so comparisons and ORDER BY work on dates.
'
' Parameters follow Access: every distinct name in the text that is not a keyword, function,
' table or column of the tables named in the statement, alias (AS x) or qualifier (x.y) is a
' parameter; the distinct names, in order of first appearance, take the added values by
' position.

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
            "SELECT", "FROM", "WHERE", "AND", "OR", "IN", "IS", "NULL", "BETWEEN", "AS", "ON", "INNER",
            "LEFT", "JOIN", "ORDER", "BY", "GROUP", "DESC", "INSERT", "INTO", "VALUES", "UPDATE", "SET",
            "DELETE"}

        ' Access column types (CREATE TABLE / ALTER TABLE) -> SQLite declared types that
        ' Mono.Data.Sqlite reads back as .NET types (REAL gives Single, INTEGER Long; DOUBLE and
        ' DATETIME stay as written and give Double and Date). Money is kept as Double.
        Private Shared ReadOnly DdlTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"LONG", "INTEGER"}, {"SINGLE", "REAL"}, {"MEMO", "TEXT"}}

        Private Shared ReadOnly TextTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "TEXT", "MEMO"}

        Private Shared registered As Boolean

        ''' <summary>Registers the Access functions with SQLite; call before opening connections.</summary>
        Friend Shared Sub RegisterFunctions()
            If registered Then Return
            registered = True
            SqliteFunction.RegisterFunction(GetType(IIfFunction))
            SqliteFunction.RegisterFunction(GetType(FormatFunction))
            SqliteFunction.RegisterFunction(GetType(YearFunction))
            SqliteFunction.RegisterFunction(GetType(MonthFunction))
            SqliteFunction.RegisterFunction(GetType(TextCollation))
        End Sub

        Friend Shared Function DateText(d As DateTime) As String
            Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>True when s is a date in the stored text form.</summary>
        Friend Shared Function IsStoredDate(s As String, ByRef d As DateTime) As Boolean
            Return DateTime.TryParseExact(s, DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, d)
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
                Case K.Str
                    Return "'" & t.Text & "'"
                Case K.Bracket
                    Dim parts As String() = t.Text.Split("."c)
                    For i As Integer = 0 To parts.Length - 1
                        parts(i) = """" & parts(i) & """"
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
                ElseIf c = "'"c Then
                    While j < n AndAlso sql(j) <> "'"c
                        j += 1
                    End While
                    toks.Add(New Tok(K.Str, sql.Substring(i + 1, j - i - 1)))
                    j = Math.Min(j + 1, n)
                ElseIf c = "["c Then
                    While j < n AndAlso sql(j) <> "]"c
                        j += 1
                    End While
                    toks.Add(New Tok(K.Bracket, sql.Substring(i + 1, j - i - 1)))
                    j = Math.Min(j + 1, n)
                ElseIf c = "#"c Then
                    ' #m/d/yyyy# is a date in US order.
                    Dim e As Integer = sql.IndexOf("#"c, j)
                    toks.Add(New Tok(K.Str, DateText(DateTime.Parse(sql.Substring(j, e - j), CultureInfo.InvariantCulture))))
                    j = e + 1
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
            paramCount = 0
            Dim first As Integer = NextTok(toks, -1)
            If first < toks.Count AndAlso (IsWord(toks(first), "CREATE") OrElse IsWord(toks(first), "ALTER")) Then
                Return TranslateDdl(toks)
            End If

            Dim skip As New HashSet(Of Integer)

            ' DELETE * FROM t -> DELETE FROM t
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

            ' SELECT TOP n ... -> SELECT ... LIMIT n
            Dim limit As String = ""
            For i As Integer = 0 To toks.Count - 1
                If Not IsWord(toks(i), "TOP") Then Continue For
                Dim nx As Integer = NextTok(toks, i)
                If nx >= toks.Count OrElse toks(nx).Kind <> K.Num Then Continue For
                skip.Add(i)
                skip.Add(nx)
                limit = " LIMIT " & toks(nx).Text
            Next

            Dim paramIndex As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            Dim sb As New StringBuilder()
            For i As Integer = 0 To toks.Count - 1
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
                    ' Function calls and keywords stay as they are; Now gives a literal.
                    If t.Kind = K.Word AndAlso (isCall OrElse Keywords.Contains(name)) Then
                        sb.Append(name)
                        Continue For
                    End If
                    If t.Kind = K.Word AndAlso IsWord(t, "Now") Then
                        sb.Append("'" & DateText(DateTime.Now) & "'")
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

                sb.Append(Emit(t))
            Next
            Return sb.ToString() & limit
        End Function

        ' CREATE / ALTER: Access column types -> SQLite's; no parameters.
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
                    expectType = True
                ElseIf expectType AndAlso t.Kind = K.Word Then
                    expectType = False
                    Dim u As String = t.Text.ToUpperInvariant()
                    If u = "COUNTER" Then
                        ' COUNTER [PRIMARY KEY]
                        sb.Append("INTEGER PRIMARY KEY AUTOINCREMENT")
                        Dim j As Integer = NextTok(toks, i)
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
                End If
                sb.Append(Emit(t))
                i += 1
            End While
            Return sb.ToString()
        End Function

    End Class

    ' ---------------------------------------------------------------- Access functions

    ' IIf(condition, yes, no): the condition is SQLite's 1/0 (or Null) of a comparison.
    <SqliteFunction(Name:="IIF", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class IIfFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim c As Object = args(0)
            Dim yes As Boolean = c IsNot Nothing AndAlso Not IsDBNull(c) AndAlso Convert.ToDouble(c) <> 0
            Return If(yes, args(1), args(2))
        End Function
    End Class

    ' Format(value, pattern) as VB's Format under the current culture.
    <SqliteFunction(Name:="FORMAT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class FormatFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Dim v As Object = args(0)
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Return Format(v, CStr(args(1)))
        End Function
    End Class

    ' Year/Month of a stored date; Null otherwise.
    Friend MustInherit Class DatePartFunction
        Inherits SqliteFunction
        Protected MustOverride Function Part(d As DateTime) As Integer
        Public Overrides Function Invoke(args As Object()) As Object
            Dim d As DateTime
            If TypeOf args(0) Is String AndAlso AccessSql.IsStoredDate(CStr(args(0)), d) Then Return CLng(Part(d))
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

    ' Collation of text columns: case-insensitive, accented letters sorted with their base letter.
    <SqliteFunction(Name:=TextCollation.Name, FuncType:=FunctionType.Collation)>
    Friend NotInheritable Class TextCollation
        Inherits SqliteFunction
        Friend Const Name As String = "ACCESSTEXT"
        Public Overrides Function Compare(param1 As String, param2 As String) As Integer
            Return String.Compare(param1, param2, CultureInfo.InvariantCulture, CompareOptions.IgnoreCase)
        End Function
    End Class

End Namespace
