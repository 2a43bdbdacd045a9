' A stand-in for the Access OLE DB provider (Microsoft.ACE.OLEDB.12.0) of System.Data.OleDb,
' which Mono does not implement. It hands the work to SQLite through Mono.Data.Sqlite: the
' "Data Source" of the connection string is a SQLite database file (fiado.accdb), created from
' the Access SQL script fiado.sql when missing. Access SQL is turned into SQLite's by AccessSql
' (AccessSql.vb). Only the members the program uses are here.

Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        Empty
        SmallInt
        [Integer]
        [Single]
        [Double]
        Currency
        [Date]
        BSTR
        [Boolean]
        [Decimal]
        TinyInt
        UnsignedTinyInt
        UnsignedSmallInt
        UnsignedInt
        BigInt
        UnsignedBigInt
        Guid
        Binary
        [Char]
        WChar
        Numeric
        DBDate
        DBTime
        DBTimeStamp
        VarChar
        LongVarChar
        VarWChar
        LongVarWChar
        VarBinary
        LongVarBinary
        [Variant]
    End Enum

    Public Class OleDbException
        Inherits Common.DbException
        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ' SQLite's message without its first line "SQLite error".
        Friend Sub New(inner As SqliteException)
            MyBase.New(inner.Message.Substring(inner.Message.IndexOf(ControlChars.Lf) + 1).Trim(), inner)
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Private cn As SqliteConnection
        Private tables As Dictionary(Of String, HashSet(Of String))

        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(cn Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The database file named by "Data Source" in the connection string.</summary>
        Public ReadOnly Property DataSource As String
            Get
                For Each part As String In ConnectionString.Split(";"c)
                    Dim eq As Integer = part.IndexOf("="c)
                    If eq > 0 AndAlso String.Equals(part.Substring(0, eq).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Dim file As String = part.Substring(eq + 1).Trim().Trim(""""c, "'"c)
                        If Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\"c, "/"c)
                        Return file
                    End If
                Next
                Return ""
            End Get
        End Property

        Public Sub Open()
            If cn IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim file As String = DataSource
            If file = "" Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            AccessSql.RegisterFunctions()
            Dim create As Boolean = Not IO.File.Exists(file)
            Dim script As String = Nothing
            If create Then
                script = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(file)), "fiado.sql")
                If Not IO.File.Exists(script) Then script = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fiado.sql")
                If Not IO.File.Exists(script) Then Throw New OleDbException("Could not find file '" & file & "'.", Nothing)
            End If
            Dim c As New SqliteConnection("Data Source=" & file & ";Version=3;Pooling=False")
            Try
                c.Open()
            Catch ex As SqliteException
                Throw New OleDbException(ex)
            End Try
            cn = c
            tables = Nothing
            If create Then
                Try
                    For Each statement As String In AccessSql.SplitScript(IO.File.ReadAllText(script))
                        Using cmd As New OleDbCommand(statement, Me)
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                Catch ex As Exception
                    Close()
                    IO.File.Delete(file)
                    Throw
                End Try
            End If
        End Sub

        Public Sub Close()
            If cn Is Nothing Then Return
            cn.Close()
            cn.Dispose()
            cn = Nothing
            tables = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                Return cn
            End Get
        End Property

        ''' <summary>Tables (and views) of the database with their column names, read once per Open.</summary>
        Friend ReadOnly Property Schema As Dictionary(Of String, HashSet(Of String))
            Get
                If tables Is Nothing Then
                    Dim t As New Dictionary(Of String, HashSet(Of String))(StringComparer.OrdinalIgnoreCase)
                    Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type IN ('table','view')", cn)
                        Using r As SqliteDataReader = cmd.ExecuteReader()
                            While r.Read()
                                t(r.GetString(0)) = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                            End While
                        End Using
                    End Using
                    For Each name As String In t.Keys
                        Using cmd As New SqliteCommand("PRAGMA table_info(""" & name.Replace("""", """""") & """)", cn)
                            Using r As SqliteDataReader = cmd.ExecuteReader()
                                While r.Read()
                                    t(name).Add(CStr(r("name")))
                                End While
                            End Using
                        End Using
                    Next
                    tables = t
                End If
                Return tables
            End Get
        End Property

        Friend Sub SchemaChanged()
            tables = Nothing
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Size As Integer
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String, type As OleDbType, Optional size As Integer = 0)
            ParameterName = name
            OleDbType = type
            Me.Size = size
        End Sub

        ''' <summary>The value as SQLite stores it: dates as AccessSql.DateFormat text, Yes as -1.</summary>
        Friend Function SqliteValue() As Object
            Dim v As Object = Value
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Select Case OleDbType
                Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp, OleDbType.DBTime
                    If TypeOf v Is String Then
                        If CStr(v).Trim() = "" Then Return DBNull.Value
                        Return AccessSql.DateText(DateTime.Parse(CStr(v), Globalization.CultureInfo.CurrentCulture))
                    End If
                    If TypeOf v Is DateTime Then Return AccessSql.DateText(CType(v, DateTime))
                    Return AccessSql.DateText(DateTime.FromOADate(Convert.ToDouble(v)))
                Case OleDbType.Integer, OleDbType.BigInt, OleDbType.SmallInt, OleDbType.TinyInt,
                     OleDbType.UnsignedTinyInt, OleDbType.UnsignedSmallInt, OleDbType.UnsignedInt, OleDbType.UnsignedBigInt
                    Return Convert.ToInt64(v)
                Case OleDbType.Numeric
                    Dim d As Decimal = Convert.ToDecimal(v)
                    If d = Decimal.Truncate(d) Then Return Convert.ToInt64(d)
                    Return Convert.ToDouble(d)
                Case OleDbType.Double, OleDbType.Single, OleDbType.Currency, OleDbType.Decimal
                    Return Convert.ToDouble(v)
                Case OleDbType.Boolean
                    Return If(Convert.ToBoolean(v), -1L, 0L)
                Case OleDbType.Binary, OleDbType.VarBinary, OleDbType.LongVarBinary
                    Return v
                Case OleDbType.Empty, OleDbType.[Variant]
                    If TypeOf v Is DateTime Then Return AccessSql.DateText(CType(v, DateTime))
                    If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
                    Return v
                Case Else
                    If TypeOf v Is DateTime Then Return AccessSql.DateText(CType(v, DateTime))
                    Return Convert.ToString(v)
            End Select
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly list As New List(Of OleDbParameter)

        Public Function Add(name As String, type As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(name, type))
        End Function

        Public Function Add(name As String, type As OleDbType, size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(name, type, size))
        End Function

        Public Function Add(p As OleDbParameter) As OleDbParameter
            list.Add(p)
            Return p
        End Function

        ''' <summary>Adds a parameter whose type follows the value (Variant: dates stay dates).</summary>
        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Dim p As OleDbParameter = Add(name, OleDbType.[Variant])
            p.Value = value
            Return p
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As OleDbParameter
            Get
                Return list(index)
            End Get
        End Property

        Public Sub Clear()
            list.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>The SQLite command for CommandText, with the parameter values bound by position.</summary>
        Friend Function ToSqlite(method As String) As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException(method & " requires an open and available Connection. The connection's current state is closed.")
            End If
            Dim n As Integer
            Dim sql As String = AccessSql.Translate(CommandText, Connection.Schema, Parameters.Count, n)
            Dim cmd As New SqliteCommand(sql, Connection.Sqlite)
            For i As Integer = 1 To n
                If i > Parameters.Count Then
                    cmd.Dispose()
                    Throw New OleDbException("No value given for one or more required parameters.", Nothing)
                End If
                cmd.Parameters.Add(New SqliteParameter("@p" & i, Parameters(i - 1).SqliteValue()))
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite("ExecuteNonQuery")
                Try
                    Dim n As Integer = cmd.ExecuteNonQuery()
                    Dim head As String = cmd.CommandText.TrimStart().ToUpperInvariant()
                    If head.StartsWith("CREATE") OrElse head.StartsWith("ALTER") OrElse head.StartsWith("DROP") Then
                        Connection.SchemaChanged()
                    End If
                    Return n
                Catch ex As SqliteException
                    Throw New OleDbException(ex)
                End Try
            End Using
        End Function

        ''' <summary>First column of the first row; date text from an expression (MAX of a date) comes back as Date.</summary>
        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = ToSqlite("ExecuteScalar")
                Try
                    Dim v As Object = cmd.ExecuteScalar()
                    Dim d As DateTime
                    If TypeOf v Is String AndAlso CStr(v).Length = AccessSql.DateFormat.Length AndAlso
                            AccessSql.IsStoredDate(CStr(v), d) Then Return d
                    Return v
                Catch ex As SqliteException
                    Throw New OleDbException(ex)
                End Try
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        ''' <summary>
        ''' Adds the rows of the query to the table tableName of dataSet, creating the table (or
        ''' missing columns) as needed. Opens and closes the connection itself when it is closed.
        ''' </summary>
        Public Function Fill(dataSet As DataSet, tableName As String) As Integer
            If dataSet.Tables.Contains(tableName) Then Return Fill(dataSet.Tables(tableName))
            Dim t As DataTable = Query()
            t.TableName = tableName
            dataSet.Tables.Add(t)
            Return t.Rows.Count
        End Function

        Public Function Fill(dataTable As DataTable) As Integer
            Dim t As DataTable = Query()
            For Each c As DataColumn In t.Columns
                If Not dataTable.Columns.Contains(c.ColumnName) Then dataTable.Columns.Add(c.ColumnName, c.DataType)
            Next
            dataTable.BeginLoadData()
            For Each r As DataRow In t.Rows
                Dim nr As DataRow = dataTable.NewRow()
                For Each c As DataColumn In t.Columns
                    nr(c.ColumnName) = r(c)
                Next
                dataTable.Rows.Add(nr)
                nr.AcceptChanges()
            Next
            dataTable.EndLoadData()
            Return t.Rows.Count
        End Function

        ' Runs the query into a new table. Text columns of an expression (no declared type; Object
        ' when the first row is Null) whose values are all stored dates become Date columns, as
        ' Access returns them.
        Private Function Query() As DataTable
            Dim conn As OleDbConnection = SelectCommand.Connection
            Dim opened As Boolean = conn IsNot Nothing AndAlso conn.State = ConnectionState.Closed
            If opened Then conn.Open()
            Try
                Dim t As New DataTable()
                Using cmd As SqliteCommand = SelectCommand.ToSqlite("Fill")
                    Try
                        Using a As New SqliteDataAdapter(cmd)
                            a.Fill(t)
                        End Using
                    Catch ex As SqliteException
                        Throw New OleDbException(ex)
                    End Try
                End Using
                For i As Integer = 0 To t.Columns.Count - 1
                    If (t.Columns(i).DataType IsNot GetType(String) AndAlso t.Columns(i).DataType IsNot GetType(Object)) OrElse t.Rows.Count = 0 Then Continue For
                    Dim dates As Integer = 0
                    Dim d As DateTime
                    For Each r As DataRow In t.Rows
                        If IsDBNull(r(i)) Then Continue For
                        If Not TypeOf r(i) Is String OrElse CStr(r(i)).Length <> AccessSql.DateFormat.Length OrElse Not AccessSql.IsStoredDate(CStr(r(i)), d) Then
                            dates = -1
                            Exit For
                        End If
                        dates += 1
                    Next
                    If dates > 0 Then
                        Dim name As String = t.Columns(i).ColumnName
                        Dim dc As New DataColumn(name & "_date", GetType(DateTime))
                        t.Columns.Add(dc)
                        For Each r As DataRow In t.Rows
                            If Not IsDBNull(r(i)) Then
                                AccessSql.IsStoredDate(CStr(r(i)), d)
                                r(dc) = d
                            End If
                        Next
                        t.Columns.RemoveAt(i)
                        dc.SetOrdinal(i)
                        dc.ColumnName = name
                        t.AcceptChanges()
                    End If
                Next
                Return t
            Finally
                If opened Then conn.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
