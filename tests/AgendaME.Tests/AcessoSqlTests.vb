' The Access SQL rules that the program's statements rest on, through the database stand-in.
Public Class AcessoSqlTests

    <Fact>
    Public Sub TopParametrosPorPosicaoEDatasComoTexto()
        Dim f As frmMain = AbrirPrograma()
        Try
            For Each nome As String In {"Carla", "Ana", "Bruno"}
                Dim ins As Object = Novo("OleDbCommand", "INSERT INTO Cliente (NomeCliente, DiaCadastro) VALUES (parNome, parDia)", myConexao)
                ins.Parameters.Add("parNome", TipoOleDb("VarChar")).Value = nome
                ins.Parameters.Add("parDia", TipoOleDb("Date")).Value = "01/02/2024"
                myConexao.Open()
                ins.ExecuteNonQuery()
                myConexao.Close()
            Next
            Dim t As DataTable = Tabela("SELECT TOP 2 CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente")
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal("Ana", t.Rows(0)(1))

            ' A date passed as dd/MM/yyyy text with OleDbType.Date is stored as that date.
            Assert.Equal(New Date(2024, 2, 1), CDate(Sql("SELECT DiaCadastro FROM Cliente WHERE NomeCliente='Ana'")))

            ' Values bind by position: parValor twice is one parameter, whatever name it was added under.
            Sql("INSERT INTO NewMovimento (CodCliente, Historico, Compra, Pagamento) VALUES (1, 'x', parCompra, parPag)", 7.0, 0.0)
            Sql("INSERT INTO NewMovimento (CodCliente, Historico, Compra, Pagamento) VALUES (1, 'y', parCompra, parPag)", 0.0, 7.0)
            Dim cmd As Object = Novo("OleDbCommand", "SELECT COUNT(*) FROM NewMovimento WHERE(Compra = parValor Or Pagamento = parValor)", myConexao)
            cmd.Parameters.Add("parCodCliente", TipoOleDb("Double")).Value = 7.0
            myConexao.Open()
            Try
                Assert.Equal(2, CInt(cmd.ExecuteScalar()))
            Finally
                myConexao.Close()
            End Try
            Sql("DELETE * FROM NewMovimento WHERE Historico=parH", "x")
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM NewMovimento")))
        Finally
            FecharPrograma()
        End Try
    End Sub

End Class
