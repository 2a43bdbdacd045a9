' The client register: the panel, typing, saving, deleting a client and zeroing an account.

Public Class CadastroTests

    ''' <summary>
    ''' Tests count this question in Mensagens to tell whether a step marked the register as edited,
    ''' because it appears only when the register was changed.
    ''' </summary>
    Private Const Salvar As String = "O cadastro foi modificado." & vbCrLf & "Salvar???"

    ''' <summary>A key as Mono gives it: KeyDown, then KeyPress with its character (none in a MaskedTextBox).</summary>
    Private Shared Sub Tecla(ByVal controle As Control, ByVal k As Keys)
        ' Tecla sends KeyDown before KeyPress. ChrW(k) turns the key code into its character:
        ' Keys.A (65) gives "A", Keys.D1 (49) gives "1", and Keys.Enter (13) gives a carriage
        ' return.
        Evento(controle, "OnKeyDown", New KeyEventArgs(k))
        If Not TypeOf controle Is MaskedTextBox Then Evento(controle, "OnKeyPress", New KeyPressEventArgs(ChrW(k)))
    End Sub

    ''' <summary>Two clients, Ana (SP, limit 500) and Bia, each with Cliente2, a note, movements and a forecast.</summary>
    Private Shared Sub DoisClientes(ByVal f As frmMain)
        For Each nome As String In {"Ana", "Bia"}
            ' Only Ana gets a state, so loading her fills cmbUF and loading Bia does not. Both are
            ' registered with today's date.
            Sql("INSERT INTO Cliente (NomeCliente, Estado, DiaCadastro) VALUES (parNome, parUF, parDia)", nome, If(nome = "Ana", "SP", ""), Today)
            ' The generated code is read back by name, which works because the two test names
            ' differ.
            Dim cod As Double = CDbl(Sql("SELECT CodCliente FROM Cliente WHERE NomeCliente=parNome", nome))
            ' Both clients get limit 500 and zero interest. ZerarApagaSoOMovimento relies on Ana's
            ' 500 for the available credit.
            Sql("INSERT INTO Cliente2 (codcliente, limite, juros) VALUES (parCod, 500, 0)", cod)
            Sql("INSERT INTO anotar (codcliente, anotacao) VALUES (parCod, 'nota')", cod)
            Sql("INSERT INTO previsao (CodCliente, diaPagamento, valorPagamento, historicoPagamento) VALUES (parCod, parDia, 10, 'p')", cod, Today)
            ' Two purchases of 100 and 30 give each client a balance of 130,00 and two movement
            ' rows in the grid.
            For Each valor As Double In {100.0, 30.0}
                Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (parCod, parDia, 'x', parC, 0)", cod, Today, valor)
            Next
        Next
        ' The rows went straight into the database, so the form must reload its client list before
        ' a client can be chosen by name.
        f.RecarregarClientes()
    End Sub

    Private Shared Function Linhas(ByVal tabela As String, ByVal nome As String) As Integer
        ' The subquery turns a name into its code, so one helper counts rows in any table keyed by
        ' codcliente. This only works while the named client still exists.
        Return CInt(Sql("SELECT COUNT(*) FROM " & tabela & " WHERE codcliente IN (SELECT CodCliente FROM Cliente WHERE NomeCliente=parNome)", nome))
    End Function

    <Fact>
    Public Sub MenuEBarraMostramCadastroEEnterSalvaNovoCliente()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            ' The register can be opened from three places: the menu, the submenu and the toolbar.
            ' Each one is tried in turn.
            For Each abrir As Action In {Sub() f.mnuCadastro.PerformClick(), Sub() f.mnuCadCliente.PerformClick(), Sub() f.tstCadastro.PerformClick()}
                ' The panel is pushed off to 2250 before each opening, so each assert proves that
                ' this particular entry moved it back beside cmbNome. pnlConta is expected to stay
                ' at 2250.
                f.pnlCadastro.Left = 2250
                abrir()
                Assert.Equal(f.cmbNome.Right + 10, f.pnlCadastro.Left)
                Assert.Equal(2250, f.pnlConta.Left)
            Next
            f.txtNome.Text = "Zeca"
            ' This CPF passes the check-digit test. The same number ending in 6 is refused in
            ' CpfErradoRecusadoECertoAceito.
            f.txtCpf.Text = "11144477735"
            ' The limit is typed with a decimal comma, and it is stored as 150.0.
            f.txtLimite.Text = "150,00"
            f.txtAnotar.Text = "paga no dia 10"
            ' Pressing Enter on the save button saves, just as a click does.
            Tecla(f.btnSalvarC, Keys.Enter)
            Assert.Contains("Sucesso ao incluir Cadastro.", Mensagens)
            Assert.Contains("Zeca", f.cmbNome.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            ' The inner joins return a row only if the new client has rows in Cliente2 and in
            ' anotar. A count of 1 shows that both were written once.
            Dim t As DataTable = Tabela("SELECT Cliente2.limite, Cliente2.cpf, anotar.anotacao FROM (Cliente INNER JOIN Cliente2 ON Cliente.CodCliente=Cliente2.codcliente) INNER JOIN anotar ON Cliente.CodCliente=anotar.codcliente WHERE NomeCliente='Zeca'")
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(150.0, CDbl(t.Rows(0)(0)))
            Assert.Equal(11144477735.0, CDbl(t.Rows(0)(1)))
            Assert.Equal("paga no dia 10", t.Rows(0)(2).ToString())
            ' The saved client is the one shown and worked on: edited and saved again, its one row changes.
            Assert.True(f.btnExcluirC.Enabled)
            f.txtEndereco.Text = "Rua 1"
            ' A second save of the same client reports "alterar", not "incluir". The count below
            ' shows that it updated the client's row instead of adding a new one.
            f.btnSalvarC.PerformClick()
            Assert.Equal("Sucesso ao alterar Cadastro.", Mensagens.Last())
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM Cliente WHERE NomeCliente='Zeca'")))
            Assert.Equal("Rua 1", Sql("SELECT EnderecoCliente FROM Cliente WHERE NomeCliente='Zeca'"))
            ' A new client whose limits (Cliente2) can't be stored is no success.
            Sql("ALTER TABLE Cliente2 RENAME TO Cliente2x")
            ' With Cliente2 renamed, the new client's limits cannot be written.
            f.btnNovoC.PerformClick()
            f.txtNome.Text = "Lia"
            ' Mensagens is cleared so that Single proves exactly one message: the error, with no
            ' success reported alongside it.
            Mensagens.Clear()
            f.btnSalvarC.PerformClick()
            Assert.StartsWith("ERRO ao acessar o banco de dados.", Mensagens.Single())
        Finally
            ' Closing happens in Finally so that a failed assert still shuts the program down
            ' before the next test.
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub EscolhaNaListaCarregaOClienteEIndiceDadoPeloCodigoNao()
        Dim f As frmMain = AbrirPrograma()
        Try
            DoisClientes(f)
            ' Setting the index from code is not a user choice, so no client is loaded and txtNome
            ' stays empty.
            f.cmbNome.SelectedIndex = 1
            Assert.Equal("", f.txtNome.Text)
            ' Choosing by name loads Bia's fields and her two movements.
            EscolherCliente(f, "Bia")
            Assert.Equal("Bia", f.txtNome.Text)
            Assert.Equal(2, f.dGridViewMovimento.Rows.Count)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub EnterNasDatasPassaAoCampoSeguinteEAniversarioMarcaEditado()
        Dim f As frmMain = AbrirPrograma()
        Try
            DoisClientes(f)
            EscolherCliente(f, "Ana")
            Mensagens.Clear()
            f.txtAniversario.Text = "01/02/1990"
            ' Enter in each date field moves focus to the next field: birthday to limit, movement
            ' day to history, and forecast day to forecast amount.
            Tecla(f.txtAniversario, Keys.Enter)
            Assert.Same(f.txtLimite, f.ActiveControl)
            Tecla(f.txtDia, Keys.Enter)
            Assert.Same(f.txtHistorico, f.ActiveControl)
            Tecla(f.txtDiaP, Keys.Enter)
            Assert.Same(f.txtDinheiroP, f.ActiveControl)
            ' Answering Yes to the save question makes btnNovoC save Ana first. That is why the
            ' messages are the question followed by the success.
            Resposta = DialogResult.Yes
            f.btnNovoC.PerformClick()
            Assert.Equal({Salvar, "Sucesso ao alterar Cadastro."}, Mensagens)
            ' "01/02/1990" is read day first, so the stored date is 1 February; the literal
            ' #2/1/1990# is month/day.
            Assert.Equal(#2/1/1990#, CDate(Sql("SELECT NascimentoCliente FROM Cliente WHERE NomeCliente='Ana'")))
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub CnpjSalvoECarregadoDeNovoFicaInteiro()
        Dim f As frmMain = AbrirPrograma()
        Try
            DoisClientes(f)
            EscolherCliente(f, "Ana")
            f.rdCnpj.Checked = True
            ' Fourteen digits, entered after switching to CNPJ mode.
            f.txtCpf.Text = "11222333000181"
            f.btnSalvarC.PerformClick()
            EscolherCliente(f, "Bia")
            ' Loading a client without a CNPJ puts the form back in CPF mode.
            Assert.True(f.rdCPF.Checked)
            EscolherCliente(f, "Ana")
            Assert.True(f.rdCnpj.Checked)
            ' When reloaded, the CNPJ is shown with its punctuation.
            Assert.Equal("11.222.333/0001-81", f.txtCpf.Text)
            ' Saving the formatted text again must still store the whole number in cnpj and leave
            ' cpf null.
            f.btnSalvarC.PerformClick()
            Dim t As DataTable = Tabela("SELECT cpf, cnpj FROM Cliente2 WHERE codcliente=(SELECT CodCliente FROM Cliente WHERE NomeCliente='Ana')")
            Assert.True(IsDBNull(t.Rows(0)("cpf")))
            Assert.Equal(11222333000181.0, CDbl(t.Rows(0)("cnpj")))
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub ClienteEditadoESalvoGuardaAsAlteracoes()
        Dim f As frmMain = AbrirPrograma()
        Try
            DoisClientes(f)
            EscolherCliente(f, "Bia")
            f.txtEndereco.Text = "Rua Nova, 5"
            f.txtAnotar.Text = "outra nota"
            f.cmbUF.Text = "MG"
            f.btnSalvarC.PerformClick()
            Assert.Contains("Sucesso ao alterar Cadastro.", Mensagens)
            Assert.Equal("Rua Nova, 5", Sql("SELECT EnderecoCliente FROM Cliente WHERE NomeCliente='Bia'"))
            Assert.Equal("MG", Sql("SELECT Estado FROM Cliente WHERE NomeCliente='Bia'"))
            Assert.Equal("outra nota", Sql("SELECT anotacao FROM anotar WHERE codcliente=(SELECT CodCliente FROM Cliente WHERE NomeCliente='Bia')"))
            ' The save updates Bia's existing Cliente2 row instead of adding a second one.
            Assert.Equal(1, Linhas("Cliente2", "Bia"))
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub DigitarMarcaEditadoEOutroClientePedeParaSalvar()
        Dim f As frmMain = AbrirPrograma()
        Try
            DoisClientes(f)
            ' Loading a client (Ana's UF fills cmbUF) and Enter are no edits: no question.
            EscolherCliente(f, "Ana")
            ' Enter, like loading a client, must not mark the register as edited.
            Tecla(f.txtNome, Keys.Enter)
            f.btnNovoC.PerformClick()
            Assert.DoesNotContain(Salvar, Mensagens)
            ' Each field, the note and the UF mark the register edited; btnNovoC then asks.
            Dim campos As Control() = {f.txtNome, f.txtEndereco, f.txtCidade, f.txtTelefone, f.txtInternet, f.txtComentario, f.txtRG, f.txtCep, f.txtCpf, f.txtAniversario, f.txtAnotar}
            ' Each save question that follows is answered No.
            Resposta = DialogResult.No
            For Each campo As Control In campos
                ' Masked fields get a digit and the others a letter. Each key is followed by
                ' btnNovoC, which should ask once per field.
                Tecla(campo, If(TypeOf campo Is MaskedTextBox, Keys.D1, Keys.A))
                f.btnNovoC.PerformClick()
            Next
            ' Delete arrives only as KeyDown, and it must still count as an edit.
            Evento(f.txtCidade, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            f.btnNovoC.PerformClick()
            f.cmbUF.SelectedIndex = 3
            f.btnNovoC.PerformClick()
            ' There are 11 fields, plus Delete, plus the UF change, so 13 questions are expected.
            Assert.Equal(campos.Length + 2, Mensagens.Where(Function(m) m = Salvar).Count())
            ' Typing in a shown client, then choosing another: Yes saves the first one.
            EscolherCliente(f, "Ana")
            Mensagens.Clear()
            ' The key marks the field as edited, and the text is then set directly because Tecla
            ' does not change it.
            Tecla(f.txtTelefone, Keys.D9)
            f.txtTelefone.Text = "9999-0000"
            Resposta = DialogResult.Yes
            ' Choosing another client while Ana is edited asks first. Yes saves Ana and then shows
            ' Bia.
            EscolherCliente(f, "Bia")
            Assert.Equal({Salvar, "Sucesso ao alterar Cadastro."}, Mensagens)
            Assert.Equal("9999-0000", Sql("SELECT TelefoneCliente FROM Cliente WHERE NomeCliente='Ana'"))
            Assert.Equal("Bia", f.txtNome.Text)
            ' Yes with a wrong birthday: refused as Salvar refuses it.
            Tecla(f.txtAniversario, Keys.D3)
            ' 31 February is not a real date, so choosing Ana triggers the question and then the
            ' same refusal that saving gives.
            f.txtAniversario.Text = "31/02/1990"
            Mensagens.Clear()
            EscolherCliente(f, "Ana")
            Assert.Equal({Salvar, "Data não está no formato válido."}, Mensagens)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub CpfErradoRecusadoECertoAceito()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            ' The last check digit is wrong.
            f.txtCpf.Text = "11144477736"
            ' The CPF is checked when Enter is pressed.
            Tecla(f.txtCpf, Keys.Enter)
            ' A short number is refused the same way, and the program goes on.
            f.txtCpf.Text = "1"
            Tecla(f.txtCpf, Keys.Enter)
            ' A wrong number and a too-short number both give "CPF inválido.", and the program
            ' keeps running.
            Assert.Equal({"CPF inválido.", "CPF inválido."}, Mensagens)
            ' A right number, an empty field and a CNPJ are not refused.
            f.txtCpf.Text = "11144477735"
            Tecla(f.txtCpf, Keys.Enter)
            f.txtCpf.Text = ""
            Tecla(f.txtCpf, Keys.Enter)
            ' In CNPJ mode the CPF check is skipped, so the same number is not refused.
            f.rdCnpj.Checked = True
            f.txtCpf.Text = "11144477736"
            Tecla(f.txtCpf, Keys.Enter)
            Assert.Equal(2, Mensagens.Count)
            f.txtCpf.SelectionStart = 6
            ' Clicking the field moves the caret back to the start.
            Evento(f.txtCpf, "OnClick", EventArgs.Empty)
            Assert.Equal(0, f.txtCpf.SelectionStart)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub ExcluirClienteApagaSuasLinhasNasCincoTabelas()
        Dim f As frmMain = AbrirPrograma()
        Try
            DoisClientes(f)
            EscolherCliente(f, "Ana")
            ' Ana's code is read before deleting her, because her name is gone afterwards and
            ' Linhas could no longer find her rows.
            Dim cod As Long = intCodCliente
            ' Cancel on the confirmation keeps the client.
            Resposta = DialogResult.Cancel
            f.btnExcluirC.PerformClick()
            Assert.Equal(1, Linhas("Cliente", "Ana"))
            Resposta = DialogResult.OK
            f.btnExcluirC.PerformClick()
            For Each tabela As String In {"Cliente", "Cliente2", "anotar", "NewMovimento", "previsao"}
                ' Each of the five tables must have no rows left for Ana's code, while Bia keeps
                ' hers, including both movements.
                Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM " & tabela & " WHERE codcliente=parCod", CDbl(cod))))
                Assert.Equal(If(tabela = "NewMovimento", 2, 1), Linhas(tabela, "Bia"))
            Next
            ' After the delete, the form shows a blank new register.
            Assert.Equal({"Bia"}, f.cmbNome.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
            Assert.Equal("", f.txtNome.Text)
            Assert.True(f.lblNovoCadastro.Visible)
            Assert.False(f.btnExcluirC.Enabled)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub ZerarApagaSoOMovimento()
        Dim f As frmMain = AbrirPrograma()
        Try
            DoisClientes(f)
            EscolherCliente(f, "Ana")
            ' The balance is 100 + 30.
            Assert.Equal("130,00", f.txtSaldo.Text)
            Resposta = DialogResult.Cancel
            ' Cancel must leave both movements in place.
            f.btnZerar.PerformClick()
            Assert.Equal(2, Linhas("NewMovimento", "Ana"))
            Resposta = DialogResult.OK
            ' Zeroing deletes only Ana's movements. Her register, limits, note and forecast
            ' remain.
            f.btnZerar.PerformClick()
            Assert.Equal(0, Linhas("NewMovimento", "Ana"))
            Assert.Equal(2, Linhas("NewMovimento", "Bia"))
            For Each tabela As String In {"Cliente", "Cliente2", "anotar", "previsao"}
                Assert.Equal(1, Linhas(tabela, "Ana"))
            Next
            Assert.Equal("Ana", f.txtNome.Text)
            Assert.Equal(0, f.dGridViewMovimento.Rows.Count)
            Assert.Equal("0,00", f.txtSaldo.Text)
            ' The available credit is the limit minus the balance: 500 − 0 = 500,00.
            Assert.Equal("500,00", f.lblDisponivel.Text)
        Finally
            FecharPrograma()
        End Try
    End Sub

End Class
