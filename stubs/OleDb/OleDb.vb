' A stand-in for the Access OLE DB provider (Microsoft.ACE.OLEDB.12.0) of System.Data.OleDb,
' which Mono does not implement. It hands the work to SQLite through Mono.Data.Sqlite: the
' "Data Source" of the connection string is a SQLite database file (fiado.accdb), created from
' the Access SQL script fiado.sql next to it when missing. Access SQL is turned into SQLite's by
' AccessSql (AccessSql.vb). Only the members the program and its tests use are here; SQLite's
' errors reach them as plain exceptions with SQLite's message.

Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer]
        [Single]
        [Double]
        [Date]
        Numeric
        VarChar
    End Enum

    Public Class OleDbConnection
        Private cn As SqliteConnection
        Private tables As Dictionary(Of String, HashSet(Of String))

        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' Friend here, while System.Data.OleDb exposes State publicly; it reports only Open or
        ''' Closed, depending on whether a SQLite connection is held.
        ''' </summary>
        Friend ReadOnly Property State As ConnectionState
            Get
                Return If(cn Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The database file named by "Data Source" in the connection string.</summary>
        Private ReadOnly Property DataSource As String
            Get
                For Each part As String In ConnectionString.Split(";"c)
                    Dim eq As Integer = part.IndexOf("="c)
                    If eq > 0 AndAlso String.Equals(part.Substring(0, eq).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return part.Substring(eq + 1).Trim()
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
            Dim script As String = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(file)), "fiado.sql")
            If create AndAlso Not IO.File.Exists(script) Then Throw New FileNotFoundException("Could not find file '" & file & "'.")
            Dim c As New SqliteConnection("Data Source=" & file & ";Version=3;Pooling=False")
            Try
                c.Open()
            Catch ex As SqliteException
                Throw Failure(ex)
            End Try
            cn = c
            tables = Nothing
            If create Then
                Try
                    For Each statement As String In AccessSql.SplitScript(IO.File.ReadAllText(script))
                        Dim cmd As New OleDbCommand(statement, Me)
                        cmd.ExecuteNonQuery()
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

        ''' <summary>SQLite's error without the first line of its message, "SQLite error".</summary>
        Friend Shared Function Failure(ex As SqliteException) As Exception
            ' Errors surface as a plain Exception carrying SQLite's message, not as the
            ' OleDbException that System.Data.OleDb throws, so a Catch for OleDbException will not
            ' see them.
            Return New Exception(ex.Message.Substring(ex.Message.IndexOf(ControlChars.Lf) + 1).Trim(), ex)
        End Function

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

    ' Values bind by position, so a parameter keeps only its type and value.
    Public Class OleDbParameter
        Private ReadOnly dbType As OleDbType
        Public Property Value As Object

        Friend Sub New(type As OleDbType)
            dbType = type
        End Sub

        ''' <summary>The value as SQLite stores it: dates as AccessSql.DateFormat text.</summary>
        Friend Function SqliteValue() As Object
            Dim v As Object = Value
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Select Case dbType
                Case OleDbType.Date
                    If TypeOf v Is String Then
                        Return AccessSql.DateText(DateTime.Parse(CStr(v), Globalization.CultureInfo.CurrentCulture))
                    End If
                    Return AccessSql.DateText(CType(v, DateTime))
                Case OleDbType.Integer, OleDbType.Numeric
                    Return Convert.ToInt64(v)
                Case OleDbType.Double, OleDbType.Single
                    Return Convert.ToDouble(v)
                Case Else
                    Return Convert.ToString(v)
            End Select
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly list As New List(Of OleDbParameter)

        Public Function Add(name As String, type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter(type)
            list.Add(p)
            Return p
        End Function

        ''' <summary>
        ''' The size argument is ignored, whereas System.Data.OleDb sets the parameter's Size from
        ''' it.
        ''' </summary>
        Public Function Add(name As String, type As OleDbType, size As Integer) As OleDbParameter
            Return Add(name, type)
        End Function

        Friend ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Default Friend ReadOnly Property Item(index As Integer) As OleDbParameter
            Get
                Return list(index)
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String = ""
        ''' <summary>
        ''' Read-only and Friend here, while the library's OleDbCommand.Connection is a public
        ''' property that can be set.
        ''' </summary>
        Friend ReadOnly Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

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
                cmd.Parameters.Add(New SqliteParameter("@p" & i, Parameters(i - 1).SqliteValue()))
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite("ExecuteNonQuery")
                Try
                    Dim n As Integer = cmd.ExecuteNonQuery()
                    Dim head As String = cmd.CommandText.TrimStart().ToUpperInvariant()
                    If head.StartsWith("CREATE") OrElse head.StartsWith("ALTER") Then
                        Connection.SchemaChanged()
                    End If
                    Return n
                Catch ex As SqliteException
                    Throw OleDbConnection.Failure(ex)
                End Try
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = ToSqlite("ExecuteScalar")
                Try
                    Return cmd.ExecuteScalar()
                Catch ex As SqliteException
                    Throw OleDbConnection.Failure(ex)
                End Try
            End Using
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        ''' <summary>
        ''' Adds the rows of the query to the table tableName of dataSet, creating the table as
        ''' needed. The connection must be open.
        ''' </summary>
        Public Function Fill(dataSet As DataSet, tableName As String) As Integer
            ' Throws through ToSqlite when the connection is closed, whereas DbDataAdapter.Fill
            ' opens a closed connection itself and closes it again afterwards.
            If dataSet.Tables.Contains(tableName) Then Return Fill(dataSet.Tables(tableName))
            Dim t As DataTable = Query()
            t.TableName = tableName
            dataSet.Tables.Add(t)
            Return t.Rows.Count
        End Function

        ''' <summary>
        ''' Appends every row of the result, while DbDataAdapter.Fill updates existing rows that
        ''' match the table's primary key instead of adding them.
        ''' </summary>
        Private Function Fill(dataTable As DataTable) As Integer
            Dim t As DataTable = Query()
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
            Dim t As New DataTable()
            Using cmd As SqliteCommand = SelectCommand.ToSqlite("Fill")
                Try
                    Using a As New SqliteDataAdapter(cmd)
                        a.Fill(t)
                    End Using
                Catch ex As SqliteException
                    Throw OleDbConnection.Failure(ex)
                End Try
            End Using
            For i As Integer = 0 To t.Columns.Count - 1
                If (t.Columns(i).DataType IsNot GetType(String) AndAlso t.Columns(i).DataType IsNot GetType(Object)) OrElse t.Rows.Count = 0 Then Continue For
                Dim dates As Integer = 0
                Dim d As DateTime
                For Each r As DataRow In t.Rows
                    If IsDBNull(r(i)) Then Continue For
                    If Not TypeOf r(i) Is String OrElse Not AccessSql.IsStoredDate(CStr(r(i)), d) Then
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
        End Function
    End Class

End Namespace
