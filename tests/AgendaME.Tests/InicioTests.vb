''' <summary>
''' Starts the program through the Programa helpers and checks what startup and the table-creating
''' methods leave behind. A first start in a fresh folder shows frmShare, writes the database and
''' configuration, and lists no clients. With serialValido False, a second start lists only 20 of 25
''' clients. Calling the item, previsao and payment-type creators again keeps the existing rows.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub PrimeiroInicioCriaBancoEConfigEListaNoMaximo20Clientes()
        PrepararPasta()
        Dim itens As Integer = -1
        Executar(Sub(f) itens = f.cmbNome.Items.Count)
        Assert.Contains("frmShare", Mensagens)
        Assert.True(File.Exists(Path.Combine(Pasta, "fiado.accdb")))
        Assert.True(File.Exists(Path.Combine(Pasta, "fiadoConfig.xml")))
        Assert.Equal(0, itens)

        ' Inserted from 25 down to 1 and padded to two digits, so the expected first and twentieth
        ' names show a list sorted by text, not by insertion.
        For i As Integer = 25 To 1 Step -1
            Sql("INSERT INTO Cliente (NomeCliente) VALUES (parNome)", "Cliente " & Format(i, "00"))
        Next
        Dim nomes As New List(Of String)
        Executar(Sub(f) nomes.AddRange(f.cmbNome.Items.Cast(Of Object).Select(Function(o) o.ToString())))
        Assert.Equal(20, nomes.Count)
        Assert.Equal("Cliente 01", nomes(0))
        Assert.Equal("Cliente 20", nomes(19))
        Assert.False(serialValido)
    End Sub

    <Fact>
    Public Sub CriandoDeixaTabelaExistenteESuasLinhas()
        Dim f As frmMain = AbrirPrograma()
        Try
            Sql("INSERT INTO item (NomeItem, ValorItem) VALUES (parNome, parValor)", "Arroz", 12.5)
            Sql("INSERT INTO previsao (CodCliente, valorPagamento) VALUES (parCod, parValor)", 1.0, 3.0)
            f.CriarTabelaItem()
            f.CriandoPrevisaoPagamento()
            f.CriandoTipoPagamento()
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM item")))
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM previsao")))
        Finally
            FecharPrograma()
        End Try
    End Sub

End Class
