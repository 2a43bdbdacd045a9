' Reports: the chooser that tstRelatorio and tstVendas open, the rows each report's query gives
' and the layout frmRelatorio loads for it.

Public Class RelatorioTests

    Private selecionado As Integer
    Private linhasGrade As Integer
    Private parametros As String
    Private primeiraLinha As String

    ' Clicks botao (tstRelatorio by default); in the chooser picks report indice (0: leaves the
    ' selection) and the period, clicks Abrir, and reads the viewer of the frmRelatorio shown.
    Private Sub Abrir(ByVal f As frmMain, ByVal indice As Byte, Optional ByVal botao As ToolStripButton = Nothing,
                      Optional ByVal ini As Date = #1/1/2024#, Optional ByVal fim As Date = #1/31/2024#)
        ' Sentinels are reset on each call, so -2 means the chooser never appeared and -1 means no
        ' viewer was read; the tests rely on these values to tell where a run stopped.
        selecionado = -2 : linhasGrade = -1 : parametros = Nothing
        ' Every dialog shown during the click comes through here: the chooser is filled in and
        ' confirmed, and any other dialog is treated as the frmRelatorio viewer and closed after
        ' being read.
        AoAbrirDialogo = Function(d)
                             If TypeOf d Is frmEscolherRelatorio Then
                                 With CType(d, frmEscolherRelatorio)
                                     ' relatorios holds report numbers such as 111 or 52, so
                                     ' IndexOf turns the number into a list position before it is
                                     ' selected.
                                     If indice > 0 Then .lstRelatorio.SelectedIndex = Array.IndexOf(.relatorios, indice)
                                     selecionado = .lstRelatorio.SelectedIndex
                                     .dtpInicial.Value = ini : .dtpFinal.Value = fim
                                     .btnOk.PerformClick()
                                 End With
                             Else
                                 Dim rpv As Control = CType(d, frmRelatorio).rpvClientesSaldos
                                 ' Single throws unless the viewer holds exactly one grid, so a
                                 ' layout with none or two fails here.
                                 Dim grade As DataGridView = rpv.Controls.OfType(Of DataGridView)().Single()
                                 linhasGrade = grade.Rows.Count
                                 ' The first row as the viewer shows it, each field in its layout's Format.
                                 If linhasGrade > 0 Then primeiraLinha = String.Join(";", grade.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue))
                                 ' The viewer's one label lists its parameters, for example
                                 ' "parNome: Ana" for report 1.
                                 parametros = rpv.Controls.OfType(Of Label)().Single().Text
                                 d.Close()
                             End If
                             Return True
                         End Function
        ' Without a botao, the tstRelatorio button opens the chooser.
        Call If(botao, f.tstRelatorio).PerformClick()
    End Sub

    ' The rows of dSetRelatorio.Tables(0), one string each: values joined by ";", dates dd/MM/yyyy.
    Private Function Linhas() As String()
        ' DBNull values become empty fields, so a purchase row reads "10/01/2024;Arroz;100;" with
        ' the payment left blank.
        Return dSetRelatorio.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(";",
            r.ItemArray.Select(Function(v) If(TypeOf v Is Date, Format(v, "dd/MM/yyyy"), v.ToString())))).ToArray()
    End Function

    ' Ana: sale 100 (Jan), payment 30 (Jan), sale 50 (Feb); Bruno: sale 200 (Jan). A forecast of
    ' Ana's is due, one of Bruno's is not. Two items.
    Private Sub Dados(ByVal f As frmMain)
        ' Bruno is inserted first and Ana second, so the movements below use CodCliente 1 for
        ' Bruno and 2 for Ana.
        Sql("INSERT INTO Cliente (NomeCliente, EnderecoCliente, Cidade, DiaCadastro) VALUES (parN, parE, parC, parD)", "Bruno", "Rua B", "Rio", #3/1/2023#)
        Sql("INSERT INTO Cliente (NomeCliente, EnderecoCliente, Cidade, DiaCadastro) VALUES (parN, parE, parC, parD)", "Ana", "Rua A", "Natal", #2/1/2023#)
        Dim mov As String = "INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (parCod, parDia, parH, parC, parP)"
        Sql(mov, 2.0, #1/10/2024#, "Arroz", 100.0, DBNull.Value)
        Sql(mov, 1.0, #1/15/2024#, "Feijão", 200.0, DBNull.Value)
        Sql(mov, 2.0, #1/20/2024#, "Pagamento", DBNull.Value, 30.0)
        Sql(mov, 2.0, #2/5/2024#, "Arroz", 50.0, DBNull.Value)
        Dim prev As String = "INSERT INTO previsao (CodCliente, diaPagamento, valorPagamento, historicoPagamento) VALUES (parCod, parDia, parV, parH)"
        ' Forecast dates are relative to Today, so Ana's stays overdue and Bruno's stays in the
        ' future whenever the test runs.
        Sql(prev, 2.0, Today.AddDays(-1), 40.0, "parcela")
        Sql(prev, 1.0, Today.AddDays(10), 60.0, "parcela")
        Sql("INSERT INTO item (NomeItem, ValorItem) VALUES (parNome, parValor)", "Feijão", 8.0)
        Sql("INSERT INTO item (NomeItem, ValorItem) VALUES (parNome, parValor)", "Arroz", 12.5)
        ' The new clients are reloaded into the form so EscolherCliente can find them.
        f.RecarregarClientes()
    End Sub

    <Fact>
    Public Sub RelatoriosAbreEscolhaEVendasAbreNoResumoDeVendas()
        Dim f As frmMain = AbrirPrograma()
        Try
            Dados(f)
            Mensagens.Clear()
            Abrir(f, 0)
            ' With indice 0 the chooser opens with nothing selected, and linhasGrade staying -1
            ' shows that no viewer opened.
            Assert.Equal(-1, selecionado)
            Assert.Equal(-1, linhasGrade)

            Abrir(f, 0, f.tstVendas)
            ' Vendas skips the list and goes straight to report 9, one row per month: January is
            ' 100 + 200 = 300 and February is 50.
            Assert.Equal(9, reportIndex)
            Assert.Equal({"2024;1;300", "2024;2;50"}, Linhas())
            Assert.Equal(2, linhasGrade)
            Assert.Empty(Mensagens)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub CadaRelatorioDaSuasLinhasEAbreSeuLayout()
        Dim f As frmMain = AbrirPrograma()
        Try
            Dados(f)
            Mensagens.Clear()
            ' Ana is selected because reports 1 and 7 return only the chosen client's movements.
            EscolherCliente(f, "Ana")
            Dim ontem As String = Format(Today.AddDays(-1), "dd/MM/yyyy")
            ' Report 3 for Ana reads purchases 100 + 50 = 150, paid 30, balance 120, last payment
            ' 20/01/2024, while Bruno has no payment date. Report 111 covers all clients within
            ' the January period, so the 05/02 sale is left out. Report 52 keeps only the overdue
            ' forecast.
            Dim esperado As New Dictionary(Of Byte, String()) From {
                {1, {"10/01/2024;Arroz;100;", "20/01/2024;Pagamento;;30", "05/02/2024;Arroz;50;"}},
                {111, {"10/01/2024;Ana;Arroz;100;", "15/01/2024;Bruno;Feijão;200;", "20/01/2024;Ana;Pagamento;;30"}},
                {3, {"Ana;150;30;120;20/01/2024", "Bruno;200;0;200;"}},
                {4, {"Bruno;200;0;200;", "Ana;150;30;120;20/01/2024"}},
                {5, {"Ana;150;30;120;20/01/2024", "Bruno;200;0;200;"}},
                {52, {ontem & ";Ana;40;parcela"}},
                {6, {"Ana;Rua A;Natal;;;01/02/2023", "Bruno;Rua B;Rio;;;01/03/2023"}},
                {61, {"Arroz;12,5", "Feijão;8"}},
                {7, {"2024;1;100;30", "2024;2;50;0"}},
                {8, {"Ana;2024;1;100;30", "Ana;2024;2;50;0", "Bruno;2024;1;200;0"}}}
            For Each relatorio In esperado
                Abrir(f, relatorio.Key)
                Assert.Equal(relatorio.Value, Linhas())
                ' The grid must show exactly as many rows as the query returned.
                Assert.Equal(relatorio.Value.Length, linhasGrade)
            Next
            Abrir(f, 3)
            ' The grid applies the layout's two-decimal Format, so the raw 150 is shown as 150,00.
            Assert.Equal("Ana;150,00;30,00;120,00;20/01/2024", primeiraLinha)
            Abrir(f, 1)
            Assert.Contains("parNome: Ana", parametros)
            Abrir(f, 111)
            ' The final date defaults to 31/01/2024 when fim is not given.
            Assert.Contains("parDiaF: 31/01/2024", parametros)
            Abrir(f, 2)
            Assert.Equal(4, linhasGrade)
            Abrir(f, 51)
            Assert.Equal(2, linhasGrade)
            Assert.Empty(Mensagens)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub SemClientePeriodoInvertidoOuSemLinhasDaoMensagem()
        Dim f As frmMain = AbrirPrograma()
        Try
            ' No data is loaded and no client is chosen, so each of the three opens stops with its
            ' own message, in this order.
            Mensagens.Clear()
            Abrir(f, 1)
            Abrir(f, 111, ini:=#2/1/2024#, fim:=#1/31/2024#)
            Abrir(f, 2)
            Assert.Equal({"Selecione um cliente para este relatório.", "A data inicial é maior que a data final.",
                          "Não há registros para este relatório."}, Mensagens)
            ' None of the three attempts reached the viewer.
            Assert.Equal(-1, linhasGrade)
        Finally
            FecharPrograma()
        End Try
    End Sub

End Class
