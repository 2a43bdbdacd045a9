' Shows one of several local RDLC reports in a ReportViewer, chosen by reportIndex and fed with
' rows from the first table of dSetRelatorio. On load, the viewer's built-in loading label and
' toolbar tooltips are relabelled in Portuguese by walking its child controls, and only then is
' the report built. PreencherReport resets the viewer, sets the .rdlc path, binds one named data
' source and passes report parameters before refreshing. The parameters are the company values,
' plus client or period values for some reports. Resizing the form keeps the panel around the
' viewer tracking the client area.
Option Compare Text
Imports Microsoft.Reporting.WinForms
Public Class frmRelatorio

    Private Sub frmRelatorio_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ClientSizeChanged
        ' Keeps a 10-pixel margin on width and 20 on height, so an 800x600 client area gives a
        ' 790x580 panel.
        Panel1.Width = Me.ClientSize.Width - 10
        Panel1.Height = Me.ClientSize.Height - 20

    End Sub

    Private Sub frmRelatorio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Relabelling runs before the report is built, so the loading label already carries the
        ' Portuguese text while the refresh started by PreencherReport is processing.
        customizeReportViewer(rpvClientesSaldos)
        PreencherReport()


    End Sub

    ''' <summary>
    ''' Depth-first walk of ctrl's whole control tree, so the relabelling works however deeply the
    ''' label and toolbar are nested inside the viewer.
    ''' </summary>
    Sub customizeReportViewer(ByVal ctrl As Control)
        For Each c As Control In ctrl.Controls
            If TypeOf c Is Label Then
                Dim l As Label = CType(c, Label)
                ' Under Option Compare Text this string Select Case is case-insensitive, so
                ' "lblgeneratingreport" would also match; other labels fall to the empty Case Else
                ' and keep their text.
                Select Case l.Name
                    Case "LblGeneratingReport"
                        l.Text = "Relatório carregando. Aguarde, por favor... "
                    Case Else

                End Select
            End If

            If TypeOf c Is ToolStrip Then
                Dim t As ToolStrip = CType(c, ToolStrip)
                ' Items are addressed by fixed position, so any ToolStrip found must hold at least
                ' 25 items or Items(24) throws ArgumentOutOfRangeException; positions 0 to 2, 6,
                ' 10, 14, 19, 20 and 23 keep their original tooltips.
                t.Items(3).ToolTipText = "Primeira Página"
                t.Items(4).ToolTipText = "Página Anterior"
                t.Items(5).ToolTipText = "Página Atual"
                t.Items(7).ToolTipText = "Total de páginas"
                t.Items(8).ToolTipText = "Próxima Página"
                t.Items(9).ToolTipText = "Última Página"
                t.Items(11).ToolTipText = "Voltar ao relatório original"
                t.Items(12).ToolTipText = "Parar"
                t.Items(13).ToolTipText = "Refazer"
                t.Items(15).ToolTipText = "Imprimir"
                t.Items(16).ToolTipText = "Preview"
                t.Items(17).ToolTipText = "Configurar Página"
                t.Items(18).ToolTipText = "Salvar Relatório"
                t.Items(21).ToolTipText = "Texto a pesquisar"
                t.Items(22).ToolTipText = "Pesquisar"
                ' Items 22 and 24 also get a visible Text, not just a tooltip, so their on-screen
                ' captions change.
                t.Items(22).Text = "Pesquisar"
                t.Items(24).ToolTipText = "Pesquisar próximo"
                t.Items(24).Text = "Próximo"


            End If

            ' Recursion comes after the type checks, so a ToolStrip's own child controls are
            ' visited too.
            If c.HasChildren Then
                customizeReportViewer(c) ' recursive
            End If
        Next c
    End Sub

    Sub PreencherReport()
        ' Reset drops the report, data sources and parameters the viewer held, so a later call
        ' does not pile extra entries onto DataSources.
        rpvClientesSaldos.Reset()
        rpvClientesSaldos.ProcessingMode = ProcessingMode.Local
        ' Most reports are loaded from .rdlc files beside the executable; only case 111 rewrites
        ' this path.
        Dim AppStartPath As String = Application.StartupPath
        ' Any index not listed sets no report path, data source or parameters, so the refresh at
        ' the end runs on the empty viewer left by Reset.
        Select Case reportIndex
            Case 1
                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptMovimento.rdlc"
                ' The data source name must match the dataset name declared inside the .rdlc file,
                ' and it differs per report ("reportMov", "Modelo", "clienteMensal" and so on).
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("reportMov", dSetRelatorio.Tables(0)))
                ' Parameter names must likewise match those declared in the report; this array
                ' holds the three client values followed by the three company values.
                Dim parms(5) As ReportParameter
                parms(0) = New ReportParameter("parNome", reportClienteNome)
                parms(1) = New ReportParameter("parEnd", reportClienteEndereco)
                parms(2) = New ReportParameter("parCpf", reportClienteCpf)
                parms(3) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(4) = New ReportParameter("parEndE", strEndEmpresa)
                parms(5) = New ReportParameter("parInfE", strInfEmpresa)
                rpvClientesSaldos.LocalReport.SetParameters(parms)


            Case 111
                ' Removes every "\bin" substring from the startup path, so C:\App\bin\Debug
                ' becomes C:\App\Debug and this report is looked up there rather than beside the
                ' executable.
                AppStartPath = Replace(Application.StartupPath, "\bin", "")

                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptMovimentoPeriodo.rdlc"
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("dSourceMovPeriodo", dSetRelatorio.Tables(0)))
                ' The dates go to the report as text with a two-digit day and month and a
                ' four-digit year, not as date values.
                Dim pDi As String = Format(dteInicial, "dd/MM/yyyy")
                Dim pDf As String = Format(dteFinal, "dd/MM/yyyy")
                Dim parms(4) As ReportParameter
                parms(0) = New ReportParameter("parDiaI", pDi)
                parms(1) = New ReportParameter("parDiaF", pDf)
                parms(2) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(3) = New ReportParameter("parEndE", strEndEmpresa)
                parms(4) = New ReportParameter("parInfE", strInfEmpresa)
                rpvClientesSaldos.LocalReport.SetParameters(parms)
            Case 2

                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptMovimentoGeral.rdlc"
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("reportMov", dSetRelatorio.Tables(0)))
                Dim parms(2) As ReportParameter
                parms(0) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(1) = New ReportParameter("parEndE", strEndEmpresa)
                parms(2) = New ReportParameter("parInfE", strInfEmpresa)
                rpvClientesSaldos.LocalReport.SetParameters(parms)
            ' These three indexes share rptSaldos.rdlc and its "Modelo" dataset and differ only in
            ' the titulo parameter.
            Case 3, 4, 5
                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptSaldos.rdlc"
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("Modelo", dSetRelatorio.Tables(0)))
                Dim parms(3) As ReportParameter
                ' Slots 1 to 3 hold the company values; slot 0 is filled by the matching branch
                ' below, just before SetParameters runs.
                parms(1) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(2) = New ReportParameter("parEndE", strEndEmpresa)
                parms(3) = New ReportParameter("parInfE", strInfEmpresa)
                If reportIndex = 3 Then
                    parms(0) = New ReportParameter("titulo", "Saldos e pagamentos...")
                    rpvClientesSaldos.LocalReport.SetParameters(parms)
                ElseIf reportIndex = 4 Then
                    parms(0) = New ReportParameter("titulo", "Maiores saldos devedores")
                    rpvClientesSaldos.LocalReport.SetParameters(parms)
                ElseIf reportIndex = 5 Then
                    parms(0) = New ReportParameter("titulo", "Últimos pagamentos")
                    rpvClientesSaldos.LocalReport.SetParameters(parms)
                End If


            ' Indexes 51 and 52 share rptPagamentoGeral.rdlc and differ only in parTitulo: 51 gets
            ' the forecast title, while 52, the only other value reaching here, gets the overdue
            ' title.
            Case 51, 52
                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptPagamentoGeral.rdlc"
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("TodosPagamentos", dSetRelatorio.Tables(0)))
                Dim parms(3) As ReportParameter
                parms(0) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(1) = New ReportParameter("parEndE", strEndEmpresa)
                parms(2) = New ReportParameter("parInfE", strInfEmpresa)
                If reportIndex = 51 Then
                    parms(3) = New ReportParameter("parTitulo", "Previsão de pagamentos...")

                Else
                    parms(3) = New ReportParameter("parTitulo", "Pagamentos vencidos...")
                End If
                rpvClientesSaldos.LocalReport.SetParameters(parms)
            Case 6
                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptCadastro.rdlc"
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("reportCad", dSetRelatorio.Tables(0)))
                Dim parms(2) As ReportParameter
                parms(0) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(1) = New ReportParameter("parEndE", strEndEmpresa)
                parms(2) = New ReportParameter("parInfE", strInfEmpresa)
                rpvClientesSaldos.LocalReport.SetParameters(parms)

            Case 61
                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptCadastroItens.rdlc"
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("reportCadItem", dSetRelatorio.Tables(0)))
                Dim parms(2) As ReportParameter
                parms(0) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(1) = New ReportParameter("parEndE", strEndEmpresa)
                parms(2) = New ReportParameter("parInfE", strInfEmpresa)
                rpvClientesSaldos.LocalReport.SetParameters(parms)


            ' Passes the same six parameters as case 1, but to rptClienteMensal.rdlc with the
            ' "clienteMensal" dataset.
            Case 7
                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptClienteMensal.rdlc"

                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("clienteMensal", dSetRelatorio.Tables(0)))
                Dim parms(5) As ReportParameter
                parms(0) = New ReportParameter("parNome", reportClienteNome)
                parms(1) = New ReportParameter("parEnd", reportClienteEndereco)
                parms(2) = New ReportParameter("parCpf", reportClienteCpf)
                parms(3) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(4) = New ReportParameter("parEndE", strEndEmpresa)
                parms(5) = New ReportParameter("parInfE", strInfEmpresa)
                rpvClientesSaldos.LocalReport.SetParameters(parms)
            Case 8
                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptClientesMensal.rdlc"
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("clientesMensal", dSetRelatorio.Tables(0)))
                Dim parms(2) As ReportParameter
                parms(0) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(1) = New ReportParameter("parEndE", strEndEmpresa)
                parms(2) = New ReportParameter("parInfE", strInfEmpresa)
                rpvClientesSaldos.LocalReport.SetParameters(parms)

            ' Like cases 2, 6, 61 and 8, this report takes only the three company parameters.
            Case 9
                rpvClientesSaldos.LocalReport.ReportPath = AppStartPath & "\rptVendasResumo.rdlc"
                rpvClientesSaldos.LocalReport.DataSources.Add(New ReportDataSource("VendasGeral", dSetRelatorio.Tables(0)))
                Dim parms(2) As ReportParameter
                parms(0) = New ReportParameter("parNomeE", strNomeEmpresa)
                parms(1) = New ReportParameter("parEndE", strEndEmpresa)
                parms(2) = New ReportParameter("parInfE", strInfEmpresa)
                rpvClientesSaldos.LocalReport.SetParameters(parms)


        End Select
        ' Renders whatever was configured above; in local mode it reads the rows already held in
        ' dSetRelatorio.Tables(0).
        rpvClientesSaldos.RefreshReport()
    End Sub

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
End Class
