' The current account panel: movements, items, forecast payments.

Public Class ContaTests

    ''' <summary>Adds a client with its credit limit to the database and to cmbNome.</summary>
    Private Shared Function NovoCliente(ByVal f As frmMain, ByVal nome As String, Optional ByVal limite As Double = 0) As Double
        Sql("INSERT INTO Cliente (NomeCliente, DiaCadastro) VALUES (parNome, parDia)", nome, Today)
        ' The largest code is taken as the new client's code, which assumes generated codes only
        ' increase.
        Dim cod As Double = CDbl(Sql("SELECT MAX(CodCliente) FROM Cliente"))
        ' The credit limit is stored with zero interest.
        Sql("INSERT INTO Cliente2 (codcliente, limite, juros) VALUES (parCod, parLimite, 0)", cod, limite)
        ' The client list is reloaded so that EscolherCliente can find the new name.
        f.RecarregarClientes()
        Return cod
    End Function

    ''' <summary>A key typed in a control: KeyDown, then KeyPress; True when KeyPress swallowed it.</summary>
    Private Shared Function Tecla(ByVal c As Control, ByVal codigo As Keys, ByVal car As Char) As Boolean
        Evento(c, "OnKeyDown", New KeyEventArgs(codigo))
        Dim args As New KeyPressEventArgs(car)
        Evento(c, "OnKeyPress", args)
        ' True means the control's KeyPress handler refused the character.
        Return args.Handled
    End Function

    <Fact>
    Public Sub VendaEPagamentoMudamSaldoELimiteDisponivel()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            Dim cod As Double = NovoCliente(f, "Ana", 500.5)
            EscolherCliente(f, "Ana")
            ' mnuConta shows the account panel.
            f.mnuConta.PerformClick()
            ' The window is laid out: the movement grid fills its panel beside picConta.
            Assert.Equal(New Drawing.Size(f.pnlUp.ClientSize.Width - f.picConta.Width, f.pnlUp.ClientSize.Height), f.dGridViewMovimento.Size)
            f.txtHistorico.Text = "Camisa"
            f.txtDinheiro.Text = "120,50"
            ' A new movement is a purchase by default. The balance becomes 120,50, and the
            ' available credit is 500,50 − 120,50 = 380,00.
            f.btnSalvarM.PerformClick()
            Assert.Equal("120,50", f.txtSaldo.Text)
            Assert.Equal("500,50", f.lblLimite.Text)
            Assert.Equal("380,00", f.lblDisponivel.Text)
            ' A new movement starts after saving.
            Assert.Equal("0,00", f.txtDinheiro.Text)
            Assert.True(f.chkCompra.Checked)

            f.chkPagamento.Checked = True
            f.cmbTipo.Text = "CHEQ"
            f.txtHistorico.Text = "Pagamento"
            ' The amount is typed with a thousands separator.
            f.txtDinheiro.Text = "1.100,00"
            f.btnSalvarM.PerformClick()
            ' The payment lowers the balance: 120,50 − 1.100,00 = −979,50. The available credit
            ' rises to 500,50 + 979,50 = 1.480,00.
            Assert.Equal("-979,50", f.txtSaldo.Text)
            Assert.Equal("1.480,00", f.lblDisponivel.Text)
            ' Ordering by IdMovimento returns the rows in the order they were saved.
            Dim t As DataTable = Tabela("SELECT Compra, Pagamento, TipoPagamento, DiaMovimento FROM NewMovimento WHERE CodCliente=" & cod & " ORDER BY IdMovimento")
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal(0.0, CDbl(t.Rows(1)("Compra")))
            Assert.Equal(1100.0, CDbl(t.Rows(1)("Pagamento")))
            Assert.Equal("CHEQ", t.Rows(1)("TipoPagamento"))
            ' A purchase stores no payment type.
            Assert.True(IsDBNull(t.Rows(0)("TipoPagamento")))
            Assert.Equal(Today, CDate(t.Rows(0)("DiaMovimento")))
            Assert.Empty(Mensagens)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub MovimentoEscolhidoNoGridEAlteradoEExcluido()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            Dim cod As Double = NovoCliente(f, "Bia")
            ' The purchase is dated the 5th and the payment the 6th. The grid is expected to list
            ' them by date.
            Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (parCod, parDia, 'Arroz', 10, 0)", cod, New Date(2024, 3, 5))
            Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento, TipoPagamento) VALUES (parCod, parDia, 'Pago', 0, 4, 'DINH')", cod, New Date(2024, 3, 6))
            EscolherCliente(f, "Bia")
            ' Choosing the client scrolls the grid from code: the editor stays a new movement.
            Assert.True(novoMovimento)
            Assert.Equal("0,00", f.txtDinheiro.Text)

            ' Moving the current cell loads that movement into the editor and turns off
            ' novoMovimento.
            f.dGridViewMovimento.CurrentCell = f.dGridViewMovimento.Rows(1).Cells(2)
            Assert.False(novoMovimento)
            Assert.Equal("06/03/2024", f.txtDia.Text)
            Assert.Equal("Pago", f.txtHistorico.Text)
            Assert.Equal("4,00", f.txtDinheiro.Text)
            Assert.True(f.chkPagamento.Checked)
            Assert.Equal("DINH", f.cmbTipo.Text)

            f.dGridViewMovimento.CurrentCell = f.dGridViewMovimento.Rows(0).Cells(2)
            Assert.True(f.chkCompra.Checked)
            ' Saving after choosing a row updates that row. The count stays 2, and the balance
            ' becomes 15 − 4 = 11,00.
            f.txtDinheiro.Text = "15,00"
            f.txtDia.Text = "07/03/2024"
            f.btnSalvarM.PerformClick()
            Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM NewMovimento")))
            Assert.Equal(15.0, CDbl(Sql("SELECT Compra FROM NewMovimento WHERE Historico='Arroz'")))
            Assert.Equal(New Date(2024, 3, 7), CDate(Sql("SELECT DiaMovimento FROM NewMovimento WHERE Historico='Arroz'")))
            Assert.Equal("11,00", f.txtSaldo.Text)

            ' Rows are ordered by date: Pago (06/03) first, Arroz (07/03) second.
            f.dGridViewMovimento.CurrentCell = f.dGridViewMovimento.Rows(1).Cells(2)
            Resposta = DialogResult.OK
            f.btnExcluirM.PerformClick()
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM NewMovimento WHERE Historico='Arroz'")))
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM NewMovimento")))
            ' The available credit follows the balance: limit 0 less -4,00.
            Assert.Equal("4,00", f.lblDisponivel.Text)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub SemClienteValorZeroOuDataFuturaSaoRecusados()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            NovoCliente(f, "Caio")
            EscolherCliente(f, "Caio")
            f.txtHistorico.Text = "Camisa"
            ' The amount is still 0,00, so the value check refuses the save.
            f.btnSalvarM.PerformClick()
            f.txtDinheiro.Text = "10,00"
            f.txtDia.Text = Format(Today.AddDays(1), "dd/MM/yyyy")
            ' Tomorrow's date is refused.
            f.btnSalvarM.PerformClick()
            f.txtDia.Text = "31/02/2024"
            ' 31 February is refused as an invalid date.
            f.btnSalvarM.PerformClick()
            f.txtDia.Text = Format(Today, "dd/MM/yyyy")
            ' A history of only blanks counts as missing.
            f.txtHistorico.Text = " "
            f.btnSalvarM.PerformClick()
            ' A new register (btnNovoC) leaves no client chosen.
            f.txtHistorico.Text = "Camisa"
            f.btnNovoC.PerformClick()
            f.btnSalvarM.PerformClick()
            ' Each refusal gives exactly one message, in the order tried. The count below shows
            ' that none of them saved a row.
            Assert.Equal({"Valor deve ser maior que zero.", "Data  maior que hoje.", "Data não está no formato válido.",
                          "Obrigatório o Histórico!", "Selecione um cliente."}, Mensagens)
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM NewMovimento")))
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub ItemEscolhidoDaValorUnitarioEQuantidadeDaOTotal()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            Sql("INSERT INTO item (NomeItem, ValorItem) VALUES (parNome, parValor)", "Feijão", 1250.5)
            Sql("INSERT INTO item (NomeItem, ValorItem) VALUES (parNome, parValor)", "Arroz", 12.5)
            f.PreencherComboItem()
            ' Arroz is at index 0 and Feijão at index 1, although Feijão was inserted first, so
            ' the item list is in name order.
            f.txtHistorico.SelectedIndex = 1
            Assert.Equal("1.250,50", f.txtValorUnitario.Text)
            ' Choosing an item fills both the unit value and the amount.
            Assert.Equal("1.250,50", f.txtDinheiro.Text)

            f.txtHistorico.SelectedIndex = 0
            f.txtQuantidade.Text = "3"
            ' The total is the unit value times the quantity: 12,50 × 3 = 37,50.
            Evento(f.picTotal, "OnClick", EventArgs.Empty)
            Assert.Equal("37,50", f.txtDinheiro.Text)

            ' Quantity takes whole numbers only; Enter gives the total.
            Assert.True(Tecla(f.txtQuantidade, Keys.OemPeriod, "."c))
            Assert.True(Tecla(f.txtQuantidade, Keys.D1 Or Keys.Shift, "!"c))
            Assert.False(Tecla(f.txtQuantidade, Keys.D5, "5"c))
            f.txtQuantidade.Text = "4"
            ' Enter also computes the total: 12,50 × 4 = 50,00.
            Tecla(f.txtQuantidade, Keys.Enter, ChrW(13))
            Assert.Equal("50,00", f.txtDinheiro.Text)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub PrevisaoSalvaEfetivadaOuExcluida()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            Dim cod As Double = NovoCliente(f, "Davi", 100)
            EscolherCliente(f, "Davi")
            Dim futuro As Date = Today.AddDays(10)
            ' The calendar beside the date field fills it.
            Evento(f.picP, "OnClick", EventArgs.Empty)
            Assert.True(f.pnlCalendario.Visible)
            ' A click on the day already selected fills the field too.
            Evento(f.calendario, "OnDateSelected", New DateRangeEventArgs(f.calendario.SelectionStart, f.calendario.SelectionStart))
            Assert.Equal(Format(f.calendario.SelectionStart, "dd/MM/yyyy"), f.txtDiaP.Text)
            ' Moving the calendar to the future date fills txtDiaP with it, and Promessa is saved
            ' with that date.
            f.calendario.SetDate(futuro)
            Evento(f.picFecharCalendario, "OnClick", EventArgs.Empty)
            Assert.False(f.pnlCalendario.Visible)
            For Each h As String In {"Promessa", "Outra"}
                If h = "Outra" Then f.txtDiaP.Text = Format(futuro, "dd/MM/yyyy")
                f.txtDinheiroP.Text = "80,00"
                f.txtHistoricoP.Text = h
                f.btnSalvarP.PerformClick()
            Next
            f.txtDinheiroP.Text = "0,00"
            f.txtHistoricoP.Text = "Zero"
            ' The date field as left after the previous save is refused. This message comes before
            ' the value message, so the date is checked first.
            f.btnSalvarP.PerformClick()
            f.txtDiaP.Text = Format(futuro, "dd/MM/yyyy")
            ' With a valid date, the zero amount is refused next.
            f.btnSalvarP.PerformClick()
            Assert.Equal({"Data não está no formato válido.", "Valor deve ser maior que zero."}, Mensagens)
            Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM previsao WHERE CodCliente=" & cod)))
            Assert.Equal(futuro, CDate(Sql("SELECT diaPagamento FROM previsao WHERE historicoPagamento='Promessa'")))
            Assert.Equal(2, f.dGridPagamento.Rows.Count)

            ' Both are dated alike, so the grid keeps insertion order.
            f.dGridPagamento.CurrentCell = f.dGridPagamento.Rows(0).Cells(2)
            Assert.Equal("Promessa", f.txtHistoricoP.Text)
            Assert.True(f.btnEfetivar.Enabled)
            ' Making the forecast effective deletes it and saves an 80,00 payment dated today.
            f.btnEfetivar.PerformClick()
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM previsao WHERE historicoPagamento='Promessa'")))
            Dim t As DataTable = Tabela("SELECT DiaMovimento, Compra, Pagamento FROM NewMovimento WHERE Historico='Promessa'")
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(Today, CDate(t.Rows(0)("DiaMovimento")))
            Assert.Equal(80.0, CDbl(t.Rows(0)("Pagamento")))
            ' The balance becomes −80,00, and the available credit is 100 + 80 = 180,00.
            Assert.Equal("-80,00", f.txtSaldo.Text)
            Assert.Equal("180,00", f.lblDisponivel.Text)
            Assert.Equal(1, f.dGridPagamento.Rows.Count)
            ' No forecast is chosen after it is made effective, so the button is disabled.
            Assert.False(f.btnEfetivar.Enabled)
            ' The editor is ready for a new movement: a sale saved next is a row of its own.
            f.txtHistorico.Text = "Camisa"
            f.txtDinheiro.Text = "5,00"
            f.btnSalvarM.PerformClick()
            ' The sale saved next did not overwrite the Promessa payment; it became a separate,
            ' second row.
            Assert.Equal(80.0, CDbl(Sql("SELECT Pagamento FROM NewMovimento WHERE Historico='Promessa'")))
            Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM NewMovimento")))

            f.dGridPagamento.CurrentCell = f.dGridPagamento.Rows(0).Cells(2)
            Resposta = DialogResult.Cancel
            ' Cancel keeps the forecast; the OK that follows deletes it and empties the grid.
            f.btnExcluirP.PerformClick()
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM previsao")))
            Resposta = DialogResult.OK
            f.btnExcluirP.PerformClick()
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM previsao")))
            Assert.Equal(0, f.dGridPagamento.Rows.Count)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub ItemIncluidoAlteradoEExcluidoNoCadastro()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            Sql("INSERT INTO item (NomeItem, ValorItem) VALUES ('Arroz', 5)")
            f.PreencherComboItem()
            Dim vistos As New List(Of String)
            ' estado lists the item table as "name=value" in name order, then "|", then the items
            ' in txtHistorico, so one string shows both the database and the combo.
            Dim estado = Function() String.Join(";", Tabela("SELECT NomeItem, ValorItem FROM item ORDER BY NomeItem").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "=" & r(1))) &
                                    "|" & String.Join(";", f.txtHistorico.Items.Cast(Of Object))
            ' First typed in the blank form; opened again, the form shows it, to change and delete.
            AoAbrirDialogo = Function(d)
                                 Dim i As frmItem = CType(d, frmItem)
                                 Try
                                     ' Nothing has been recorded at the first opening. At the
                                     ' second opening, the form's fields are recorded before they
                                     ' are changed.
                                     If vistos.Count > 0 Then vistos.Add(i.txtNomeItem.Text & "=" & i.txtValorItem.Text)
                                     If vistos.Count = 0 Then i.txtNomeItem.Text = "Sabão"
                                     i.txtValorItem.Text = If(vistos.Count = 0, "12,50", "20,00")
                                     ' The first save adds Sabão at 12,50; the second changes it
                                     ' to 20,00.
                                     i.btnSalvarItem.PerformClick()
                                     vistos.Add(estado())
                                     ' The first opening, from picItem, ends after its save.
                                     If vistos.Count = 1 Then Return True
                                     Resposta = DialogResult.Cancel
                                     ' The delete is first cancelled, then confirmed, so only one
                                     ' of the two prompts removes Sabão.
                                     i.btnExcluirItem.PerformClick()
                                     Resposta = DialogResult.OK
                                     i.btnExcluirItem.PerformClick()
                                     vistos.Add(estado())
                                 Finally
                                     ' The dialog is closed in Finally so that a failed step
                                     ' inside the hook still returns control to the test.
                                     i.Close()
                                 End Try
                                 Return True
                             End Function
            Evento(f.picItem, "OnClick", EventArgs.Empty)
            f.mnuCadItem.PerformClick()
            ' The table shows 12,5 and 20 as numbers. The middle entry shows the item the second
            ' opening displayed, with the value as the form's text.
            Assert.Equal({"Arroz=5;Sabão=12,5|Arroz;Sabão", "Sabão=12,50", "Arroz=5;Sabão=20|Arroz;Sabão", "Arroz=5|Arroz"}, vistos)
            Dim excluir As String = "O item selecionado será excluído." & vbNewLine & "Confirma a exclusão?"
            Assert.Equal({"Item gravado com sucesso!", "Item gravado com sucesso!", excluir, excluir}, Mensagens)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub JurosPorAtrasoVoltamAoValor()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            ' Edu's interest rate is 3.
            Sql("UPDATE Cliente2 SET juros=3 WHERE codcliente=parCod", NovoCliente(f, "Edu"))
            EscolherCliente(f, "Edu")
            f.txtDinheiro.Text = "200,00"
            Dim lido As String = Nothing
            AoAbrirDialogo = Function(d)
                                 Dim j As frmCalcularJuros = CType(d, frmCalcularJuros)
                                 Try
                                     ' The rate comes from the client, and the starting value is
                                     ' copied from the amount, 200,00. The letter typed in the
                                     ' value field is refused, so the result is True.
                                     lido = j.txtTaxa.Text & "|" & j.txtValorI.Text & "|" & Tecla(j.txtValorI, Keys.A, "a"c)
                                     ' OK calculates first: a refused calculation writes nothing back.
                                     j.btnOk.PerformClick()
                                     lido &= "|" & f.txtDinheiro.Text
                                     ' Dates picked in the calendar: the due date, then the start date.
                                     Evento(j.picF, "OnClick", EventArgs.Empty)
                                     j.calendario.SetDate(New Date(2024, 3, 16))
                                     Evento(j.picI, "OnClick", EventArgs.Empty)
                                     j.calendario.SetDate(New Date(2024, 3, 16))
                                     ' Equal dates are refused: the start date must be before the
                                     ' due date.
                                     j.btnCalcular.PerformClick()
                                     j.calendario.SetDate(New Date(2024, 3, 1))
                                     ' From 1 March to 16 March is 15 days.
                                     lido &= "|" & j.txtDias.Text
                                     j.btnCalcular.PerformClick()
                                     ' The principal changed after Calcular: OK gives the new result.
                                     j.txtValorI.Text = "300,00"
                                     j.btnOk.PerformClick()
                                 Finally
                                     j.Close()
                                 End Try
                                 Return True
                             End Function
            Evento(f.picJuros, "OnClick", EventArgs.Empty)
            ' This is the rate, the starting value, the refused letter, the amount after the
            ' refused OK, and the day count, in that order.
            Assert.Equal("3,00|200,00|True|200,00|15", lido)
            ' 300 + (3 / 3000 × 300) × 15 days
            Assert.Equal("304,50", f.txtDinheiro.Text)
            ' The two refusals come from the first OK and from the calculation with equal dates.
            Assert.Equal({"Uma das datas não foi aceita. Corrigir.", "Data inicial maior ou igual que a final. Corrigir."}, Mensagens)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub JanelaCabeNaTelaETotaisAoLadoDasLegendas()
        PrepararPasta()
        Dim cabe As Boolean
        Dim totais As New List(Of String)
        Executar(Sub(f)
                     ' The main panel must lie wholly inside the window's client area.
                     cabe = f.ClientRectangle.Contains(f.pnlMain.Bounds)
                     Using g As Drawing.Graphics = f.pnlTotal.CreateGraphics()
                         For Each par As Label() In {({f.lblTotalVenda, f.Label28}), ({f.lblTotalPagamento, f.Label29}), ({f.txtSaldo, f.Label19})}
                             Dim valor As Label = par(0), legenda As Label = par(1)
                             ' The value starts where its caption's text ends, and covers no other label.
                             Dim fimLegenda As Single = legenda.Left + g.MeasureString(legenda.Text, legenda.Font).Width
                             Dim sobre As IEnumerable(Of String) = From c As Control In f.pnlTotal.Controls
                                                                   Where c IsNot valor AndAlso c IsNot legenda AndAlso c.Bounds.IntersectsWith(valor.Bounds) Select c.Name
                             ' The recorded entry is the label's name, whether it starts at or
                             ' after its caption's text end, and the names of any other controls
                             ' it overlaps. No overlaps are expected.
                             totais.Add(valor.Name & (valor.Left >= fimLegenda) & String.Join(",", sobre))
                         Next
                     End Using
                 End Sub)
        Assert.True(cabe)
        Assert.Equal({"lblTotalVendaTrue", "lblTotalPagamentoTrue", "txtSaldoTrue"}, totais)
    End Sub

End Class
