' A plain stand-in for the Microsoft.Reporting.WinForms ReportViewer control, which no package
' registry here serves. It does not render reports: RefreshReport checks the report definition
' (.rdlc) against the data sources and parameters given, as the real viewer does, and shows the
' parameters' values in a label and the data source's rows (the report's fields) in a grid, each
' field with the Format that the layout gives it.
' It holds no ToolStrip, since frmRelatorio.customizeReportViewer indexes the items of every
' ToolStrip it finds.
Imports System.Xml
Imports System.Text.RegularExpressions
Imports System.Collections.Generic
Imports System.Collections.ObjectModel

Namespace Global.Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local = 0
        Remote = 1
    End Enum

    Public Class ReportParameter
        Public Property Name As String
        Public ReadOnly Property Values As New List(Of String)
        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Values.Add(value)
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
        Public Sub New(ByVal name As String, ByVal value As DataTable)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportPath As String = ""
        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)
        Friend ReadOnly Params As New List(Of ReportParameter)

        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                If p Is Nothing Then Throw New ArgumentNullException("parameters", "A report parameter is Nothing.")
                For i As Integer = Params.Count - 1 To 0 Step -1
                    If Params(i).Name = p.Name Then Params.RemoveAt(i)
                Next
                Params.Add(p)
            Next
        End Sub
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly lblParams As New Label With {.Dock = DockStyle.Top, .AutoSize = True}
        Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False}

        ''' <summary>
        ''' Stored but never read: Remote does not switch this viewer to a server report as it does
        ''' in the library's control.
        ''' </summary>
        Public Property ProcessingMode As ProcessingMode = ProcessingMode.Local
        Public ReadOnly Property LocalReport As LocalReport = New LocalReport()

        Public Sub New()
            Controls.Add(grid)
            Controls.Add(lblParams)
        End Sub

        Public Sub Reset()
            _LocalReport = New LocalReport()
            lblParams.Text = ""
            grid.Columns.Clear()
        End Sub

        Public Sub RefreshReport()
            Dim rep As LocalReport = _LocalReport
            lblParams.Text = ""
            grid.Columns.Clear()
            If String.IsNullOrEmpty(rep.ReportPath) Then
                lblParams.Text = "A report definition has not been specified."
                Exit Sub
            End If
            Dim path As String = rep.ReportPath
            If Not IO.File.Exists(path) Then path = path.Replace("\", "/")
            If Not IO.File.Exists(path) Then
                ' A missing file and the mismatches checked below throw from RefreshReport, where
                ' the library's viewer shows processing errors inside the control instead.
                Throw New IO.FileNotFoundException("The report definition '" & rep.ReportPath & "' was not found.", rep.ReportPath)
            End If
            Dim doc As New XmlDocument()
            doc.Load(path)

            ' Declared parameters and data sets (with their fields: Name -> DataField).
            Dim declared As New List(Of String)
            For Each e As XmlElement In Elements(doc.DocumentElement, "ReportParameters", "ReportParameter")
                declared.Add(e.GetAttribute("Name"))
            Next
            Dim dataSets As New Dictionary(Of String, List(Of KeyValuePair(Of String, String)))
            For Each ds As XmlElement In Elements(doc.DocumentElement, "DataSets", "DataSet")
                Dim fields As New List(Of KeyValuePair(Of String, String))
                For Each f As XmlElement In Elements(ds, "Fields", "Field")
                    Dim dataField As String = ""
                    For Each df As XmlElement In Elements(f, "DataField")
                        dataField = df.InnerText.Trim()
                    Next
                    fields.Add(New KeyValuePair(Of String, String)(f.GetAttribute("Name"), dataField))
                Next
                dataSets(ds.GetAttribute("Name")) = fields
            Next

            ' The Format that the layout's textboxes give the fields they show (=Fields!Name.Value).
            Dim formats As New Dictionary(Of String, String)
            For Each tb As XmlElement In doc.GetElementsByTagName("Textbox")
                For Each v As XmlElement In Elements(tb, "Paragraphs", "Paragraph", "TextRuns", "TextRun", "Value")
                    Dim m As Match = Regex.Match(v.InnerText.Trim(), "^=Fields!(\w+)\.Value$")
                    For Each fmt As XmlElement In Elements(tb, "Style", "Format")
                        If m.Success Then formats(m.Groups(1).Value) = fmt.InnerText.Trim()
                    Next
                Next
            Next

            For Each p As ReportParameter In rep.Params
                If Not declared.Contains(p.Name) Then
                    Throw New InvalidOperationException("An attempt was made to set a report parameter '" & p.Name & "' that is not defined in the report '" & rep.ReportPath & "'.")
                End If
            Next
            For Each src As ReportDataSource In rep.DataSources
                If Not dataSets.ContainsKey(src.Name) Then
                    Throw New InvalidOperationException("The data source '" & src.Name & "' is not a DataSet of the report '" & rep.ReportPath & "'.")
                End If
            Next
            For Each name As String In dataSets.Keys
                Dim supplied As Boolean = False
                For Each src As ReportDataSource In rep.DataSources
                    If src.Name = name Then supplied = True
                Next
                If Not supplied Then
                    Throw New InvalidOperationException("A data source instance has not been supplied for the data source '" & name & "'.")
                End If
            Next

            ' Shows the parameters, then the rows of each data source under the report's fields.
            Dim lines As New List(Of String)
            For Each p As ReportParameter In rep.Params
                lines.Add(p.Name & ": " & String.Join(", ", p.Values.ToArray()))
            Next
            lblParams.Text = String.Join(vbCrLf, lines.ToArray())
            For Each src As ReportDataSource In rep.DataSources
                Dim table As DataTable = TryCast(src.Value, DataTable)
                ' Values other than a DataTable are skipped, though the library also binds other
                ' data-source objects such as lists of business objects.
                If table Is Nothing Then Continue For
                Dim fields As List(Of KeyValuePair(Of String, String)) = dataSets(src.Name)
                For Each f As KeyValuePair(Of String, String) In fields
                    If Not table.Columns.Contains(f.Value) Then
                        Throw New InvalidOperationException("The field '" & f.Key & "' of the DataSet '" & src.Name & "' names the column '" & f.Value & "', which is not in the data source's table.")
                    End If
                    Dim col As Integer = grid.Columns.Add(src.Name & "." & f.Key, f.Key)
                    If formats.ContainsKey(f.Key) Then grid.Columns(col).DefaultCellStyle.Format = formats(f.Key)
                Next
                For Each row As DataRow In table.Rows
                    Dim values As New List(Of Object)
                    For Each f As KeyValuePair(Of String, String) In fields
                        values.Add(row(f.Value))
                    Next
                    grid.Rows.Add(values.ToArray())
                Next
            Next
        End Sub

        ' The child elements reached by the path of local names (any XML namespace).
        Private Shared Function Elements(ByVal parent As XmlElement, ByVal ParamArray names As String()) As List(Of XmlElement)
            Dim current As New List(Of XmlElement) From {parent}
            For Each n As String In names
                Dim found As New List(Of XmlElement)
                For Each p As XmlElement In current
                    For Each c As XmlNode In p.ChildNodes
                        If TypeOf c Is XmlElement AndAlso c.LocalName = n Then found.Add(CType(c, XmlElement))
                    Next
                Next
                current = found
            Next
            Return current
        End Function
    End Class

End Namespace
