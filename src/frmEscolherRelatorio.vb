Option Compare Text

Imports System.Data.OleDb

Public Class frmEscolherRelatorio

    ' The reports of frmRelatorio.PreencherReport, in the order of the titles in lstRelatorio.
    Friend relatorios() As Byte = {1, 111, 2, 3, 4, 5, 51, 52, 6, 61, 7, 8, 9}

    ' Runs after the chooser is closed with Abrir (btnOk): checks the choice, fills dSetRelatorio
    ' with the report's rows and opens frmRelatorio on them.
    Public Sub AbrirRelatorio()
        ' With nothing chosen in lstRelatorio the method returns without touching reportIndex or
        ' the DataSet.
        If lstRelatorio.SelectedIndex < 0 Then Exit Sub
        ' The list position picks the report code. For example, index 1 gives 111 and index 6
        ' gives 51. reportIndex is set before the checks below, so it keeps the new code even when
        ' a check exits.
        reportIndex = relatorios(lstRelatorio.SelectedIndex)

        Dim strMovimento As String = "SELECT NewMovimento.DiaMovimento, Cliente.NomeCliente, NewMovimento.Historico, " & _
            "NewMovimento.Compra, NewMovimento.Pagamento FROM NewMovimento INNER JOIN Cliente ON NewMovimento.CodCliente = Cliente.CodCliente "
        ' IIf turns a Null Compra into 0.0, so a client with only payments sums to 0 instead of
        ' Null. The same holds for Pagamento below.
        Dim strVendas As String = "Sum(IIf(Compra Is Null, 0.0, Compra))"
        Dim strPagamentos As String = "Sum(IIf(Pagamento Is Null, 0.0, Pagamento))"
        Dim strMes As String = "Year(DiaMovimento), Month(DiaMovimento)"
        Dim strMensal As String = "Year(DiaMovimento) AS Ano, Month(DiaMovimento) AS Mes, " & strVendas & " AS Vendas, " & _
            strPagamentos & " AS Pagamentos "
        Dim comRelatorio As New OleDbCommand("", myConexao)

        Select Case reportIndex
            Case 1, 7
                ' A reportClienteCod of 0 means no client is chosen. Reports 1 and 7 need one
                ' client, so they stop here.
                If reportClienteCod = 0 Then
                    MsgBox("Selecione um cliente para este relatório.", MsgBoxStyle.Information, "Relatório do cliente...")
                    Exit Sub
                End If
                If reportIndex = 1 Then
                    comRelatorio.CommandText = "SELECT DiaMovimento, Historico, Compra, Pagamento FROM NewMovimento " & _
                        "WHERE CodCliente=parCodCliente ORDER BY DiaMovimento, IdMovimento"
                Else
                    comRelatorio.CommandText = "SELECT " & strMensal & "FROM NewMovimento WHERE CodCliente=parCodCliente " & _
                        "GROUP BY " & strMes & " ORDER BY " & strMes
                End If
                ' OLE DB binds parameters by position, so this single Add fills the one
                ' placeholder parCodCliente in either query.
                comRelatorio.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = reportClienteCod
            Case 111
                dteInicial = dtpInicial.Value.Date
                dteFinal = dtpFinal.Value.Date
                ' Only the date parts are compared, and BETWEEN includes both ends, so an equal
                ' start and end date gives that single day.
                If dteInicial > dteFinal Then
                    MsgBox("A data inicial é maior que a data final.", MsgBoxStyle.Information, "Período incorreto...")
                    Exit Sub
                End If
                comRelatorio.CommandText = strMovimento & "WHERE NewMovimento.DiaMovimento BETWEEN parDiaI AND parDiaF " & _
                    "ORDER BY NewMovimento.DiaMovimento, NewMovimento.IdMovimento"
                ' These two Adds must stay in the order parDiaI, parDiaF, because the provider
                ' matches them to the SQL by position.
                comRelatorio.Parameters.Add("parDiaI", OleDbType.Date).Value = dteInicial
                comRelatorio.Parameters.Add("parDiaF", OleDbType.Date).Value = dteFinal
            Case 2
                comRelatorio.CommandText = strMovimento & "ORDER BY NewMovimento.DiaMovimento, NewMovimento.IdMovimento"
            Case 3, 4, 5
                ' The balance is purchases minus payments. For example, 500.00 bought and 200.00
                ' paid gives a Saldo of 300.00.
                Dim strSaldo As String = strVendas & " - " & strPagamentos
                ' This is the latest day with a positive payment. A client who never paid gets
                ' Null, because Max ignores Nulls.
                Dim strUltimo As String = "Max(IIf(Pagamento > 0, DiaMovimento, Null))"
                Dim strOrdem As String = "Cliente.NomeCliente"
                ' Report 3 keeps name order, report 4 lists the largest balance first, and report
                ' 5 lists the most recent payer first.
                If reportIndex = 4 Then strOrdem = strSaldo & " DESC"
                If reportIndex = 5 Then strOrdem = strUltimo & " DESC"
                ' The inner join means only clients with at least one movement appear in these
                ' reports.
                comRelatorio.CommandText = "SELECT Cliente.NomeCliente, " & strVendas & " AS Vendas, " & strPagamentos & _
                    " AS Pagamentos, " & strSaldo & " AS Saldo, " & strUltimo & " AS UltimoPagamento " & _
                    "FROM Cliente INNER JOIN NewMovimento ON Cliente.CodCliente = NewMovimento.CodCliente " & _
                    "GROUP BY Cliente.CodCliente, Cliente.NomeCliente ORDER BY " & strOrdem
            Case 51, 52
                comRelatorio.CommandText = "SELECT previsao.diaPagamento, Cliente.NomeCliente, previsao.valorPagamento, " & _
                    "previsao.historicoPagamento FROM previsao INNER JOIN Cliente ON previsao.CodCliente = Cliente.CodCliente "
                ' Report 52 keeps only forecasts due today or earlier. Report 51 lists them all.
                If reportIndex = 52 Then
                    comRelatorio.CommandText &= "WHERE previsao.diaPagamento <= parHoje "
                    comRelatorio.Parameters.Add("parHoje", OleDbType.Date).Value = Today
                End If
                comRelatorio.CommandText &= "ORDER BY previsao.diaPagamento"
            Case 6
                comRelatorio.CommandText = "SELECT NomeCliente, EnderecoCliente, Cidade, Estado, TelefoneCliente, DiaCadastro " & _
                    "FROM Cliente ORDER BY NomeCliente"
            Case 61
                comRelatorio.CommandText = "SELECT NomeItem, ValorItem FROM item ORDER BY NomeItem"
            Case 8
                comRelatorio.CommandText = "SELECT Cliente.NomeCliente, " & strMensal & _
                    "FROM Cliente INNER JOIN NewMovimento ON Cliente.CodCliente = NewMovimento.CodCliente " & _
                    "GROUP BY Cliente.CodCliente, Cliente.NomeCliente, " & strMes & " ORDER BY Cliente.NomeCliente, " & strMes
            Case 9
                ' The WHERE Compra > 0 drops Null and zero purchases, so this sum needs no IIf.
                comRelatorio.CommandText = "SELECT Year(DiaMovimento) AS Ano, Month(DiaMovimento) AS Mes, Sum(Compra) AS Vendas " & _
                    "FROM NewMovimento WHERE Compra > 0 GROUP BY " & strMes & " ORDER BY " & strMes
        End Select

        ' Each report has its own columns, so the previous report's table leaves the DataSet.
        dSetRelatorio.Tables.Clear()
        Try
            ' The connection stays open only for the Fill. Finally closes it even on the error
            ' path's Exit Sub.
            myConexao.Open()
            objAdaptador.SelectCommand = comRelatorio
            objAdaptador.Fill(dSetRelatorio, "Relatorio")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        ' Tables was cleared before the Fill, so Tables(0) is the "Relatorio" table just filled.
        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("Não há registros para este relatório.", MsgBoxStyle.Information, "Relatório vazio...")
            Exit Sub
        End If

        Dim frmReport As New frmRelatorio
        ' ShowDialog keeps the chooser's code waiting until the report window is closed.
        frmReport.ShowDialog()
    End Sub

End Class
