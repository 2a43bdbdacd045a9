' The client register: the panel, typing, saving, deleting a client and zeroing an account.
Imports System.Reflection

Public Class CadastroTests

    Private Const Salvar As String = "O cadastro foi modificado." & vbCrLf & "Salvar???"

    Private Shared Sub Evento(ByVal controle As Control, ByVal metodo As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {args})
    End Sub

    ''' <summary>A key as the keyboard gives it: KeyDown, then KeyPress with its character.</summary>
    Private Shared Sub Tecla(ByVal controle As Control, ByVal k As Keys)
        Evento(controle, "OnKeyDown", New KeyEventArgs(k))
        Evento(controle, "OnKeyPress", New KeyPressEventArgs(ChrW(k)))
    End Sub

    ''' <summary>Chooses a client in cmbNome as the mouse does.</summary>
    Private Shared Sub Escolher(ByVal f As frmMain, ByVal nome As String)
        f.cmbNome.SelectedIndex = -1
        Evento(f.cmbNome, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        f.cmbNome.SelectedIndex = f.cmbNome.Items.IndexOf(nome)
    End Sub

    ''' <summary>Two clients, Ana (SP, limit 500) and Bia, each with Cliente2, a note, movements and a forecast.</summary>
    Private Shared Sub DoisClientes(ByVal f As frmMain)
        For Each nome As String In {"Ana", "Bia"}
            Sql("INSERT INTO Cliente (NomeCliente, Estado, DiaCadastro) VALUES (parNome, parUF, parDia)", nome, If(nome = "Ana", "SP", ""), Today)
            Dim cod As Double = CDbl(Sql("SELECT CodCliente FROM Cliente WHERE NomeCliente=parNome", nome))
            Sql("INSERT INTO Cliente2 (codcliente, limite, juros) VALUES (parCod, 500, 0)", cod)
            Sql("INSERT INTO anotar (codcliente, anotacao) VALUES (parCod, 'nota')", cod)
            Sql("INSERT INTO previsao (CodCliente, diaPagamento, valorPagamento, historicoPagamento) VALUES (parCod, parDia, 10, 'p')", cod, Today)
            For Each valor As Double In {100.0, 30.0}
                Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (parCod, parDia, 'x', parC, 0)", cod, Today, valor)
            Next
        Next
        f.RecarregarClientes()
    End Sub

    Private Shared Function Linhas(ByVal tabela As String, ByVal nome As String) As Integer
        Return CInt(Sql("SELECT COUNT(*) FROM " & tabela & " WHERE codcliente IN (SELECT CodCliente FROM Cliente WHERE NomeCliente=parNome)", nome))
    End Function

    <Fact>
    Public Sub MenuEBarraMostramCadastroEEnterSalvaNovoCliente()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            For Each abrir As Action In {Sub() f.mnuCadastro.PerformClick(), Sub() f.mnuCadCliente.PerformClick(), Sub() f.tstCadastro.PerformClick()}
                f.pnlCadastro.Left = 2250
                abrir()
                Assert.Equal(f.cmbNome.Right + 10, f.pnlCadastro.Left)
                Assert.Equal(2250, f.pnlConta.Left)
            Next
            f.txtNome.Text = "Zeca"
            f.txtCpf.Text = "11144477735"
            f.txtLimite.Text = "150,00"
            f.txtAnotar.Text = "paga no dia 10"
            Tecla(f.btnSalvarC, Keys.A)
            Assert.Empty(Mensagens)
            Tecla(f.btnSalvarC, Keys.Enter)
            Assert.Contains("Sucesso ao incluir Cadastro.", Mensagens)
            Assert.Contains("Zeca", f.cmbNome.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            Dim t As DataTable = Tabela("SELECT Cliente2.limite, Cliente2.cpf, anotar.anotacao FROM (Cliente INNER JOIN Cliente2 ON Cliente.CodCliente=Cliente2.codcliente) INNER JOIN anotar ON Cliente.CodCliente=anotar.codcliente WHERE NomeCliente='Zeca'")
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal(150.0, CDbl(t.Rows(0)(0)))
            Assert.Equal(11144477735.0, CDbl(t.Rows(0)(1)))
            Assert.Equal("paga no dia 10", t.Rows(0)(2).ToString())
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub ClienteEditadoESalvoGuardaAsAlteracoes()
        Dim f As frmMain = AbrirPrograma()
        Try
            DoisClientes(f)
            Escolher(f, "Bia")
            f.txtEndereco.Text = "Rua Nova, 5"
            f.txtAnotar.Text = "outra nota"
            f.cmbUF.Text = "MG"
            f.btnSalvarC.PerformClick()
            Assert.Contains("Sucesso ao alterar Cadastro.", Mensagens)
            Assert.Equal("Rua Nova, 5", Sql("SELECT EnderecoCliente FROM Cliente WHERE NomeCliente='Bia'"))
            Assert.Equal("MG", Sql("SELECT Estado FROM Cliente WHERE NomeCliente='Bia'"))
            Assert.Equal("outra nota", Sql("SELECT anotacao FROM anotar WHERE codcliente=(SELECT CodCliente FROM Cliente WHERE NomeCliente='Bia')"))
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
            Escolher(f, "Ana")
            Tecla(f.txtNome, Keys.Enter)
            f.btnNovoC.PerformClick()
            Assert.DoesNotContain(Salvar, Mensagens)
            ' Each field, the note and the UF mark the register edited; btnNovoC then asks.
            Dim campos As Control() = {f.txtNome, f.txtEndereco, f.txtCidade, f.txtTelefone, f.txtInternet, f.txtComentario, f.txtRG, f.txtCep, f.txtCpf, f.txtAnotar}
            Resposta = DialogResult.No
            For Each campo As Control In campos
                Tecla(campo, If(TypeOf campo Is MaskedTextBox, Keys.D1, Keys.A))
                f.btnNovoC.PerformClick()
            Next
            Evento(f.txtCidade, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            f.btnNovoC.PerformClick()
            f.cmbUF.SelectedIndex = 3
            f.btnNovoC.PerformClick()
            Assert.Equal(campos.Length + 2, Mensagens.Where(Function(m) m = Salvar).Count())
            ' Typing in a shown client, then choosing another: Yes saves the first one.
            Escolher(f, "Ana")
            Mensagens.Clear()
            Tecla(f.txtTelefone, Keys.D9)
            f.txtTelefone.Text = "9999-0000"
            Resposta = DialogResult.Yes
            Escolher(f, "Bia")
            Assert.Equal({Salvar, "Sucesso ao alterar Cadastro."}, Mensagens)
            Assert.Equal("9999-0000", Sql("SELECT TelefoneCliente FROM Cliente WHERE NomeCliente='Ana'"))
            Assert.Equal("Bia", f.txtNome.Text)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub CpfErradoRecusadoECertoAceito()
        Dim f As frmMain = AbrirPrograma()
        Mensagens.Clear()
        Try
            f.txtCpf.Text = "11144477736"
            Tecla(f.txtCpf, Keys.Enter)
            Assert.Equal({"CPF inválido."}, Mensagens)
            ' A right number, an empty field and a CNPJ are not refused.
            f.txtCpf.Text = "11144477735"
            Tecla(f.txtCpf, Keys.Enter)
            f.txtCpf.Text = ""
            Tecla(f.txtCpf, Keys.Enter)
            f.rdCnpj.Checked = True
            f.txtCpf.Text = "11144477736"
            Tecla(f.txtCpf, Keys.Enter)
            Assert.Single(Mensagens)
            f.txtCpf.SelectionStart = 6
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
            Escolher(f, "Ana")
            Dim cod As Long = intCodCliente
            Resposta = DialogResult.Cancel
            f.btnExcluirC.PerformClick()
            Assert.Equal(1, Linhas("Cliente", "Ana"))
            Resposta = DialogResult.OK
            f.btnExcluirC.PerformClick()
            For Each tabela As String In {"Cliente", "Cliente2", "anotar", "NewMovimento", "previsao"}
                Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM " & tabela & " WHERE codcliente=parCod", CDbl(cod))))
                Assert.Equal(If(tabela = "NewMovimento", 2, 1), Linhas(tabela, "Bia"))
            Next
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
            Escolher(f, "Ana")
            Assert.Equal("130,00", f.txtSaldo.Text)
            Resposta = DialogResult.Cancel
            f.btnZerar.PerformClick()
            Assert.Equal(2, Linhas("NewMovimento", "Ana"))
            Resposta = DialogResult.OK
            f.btnZerar.PerformClick()
            Assert.Equal(0, Linhas("NewMovimento", "Ana"))
            Assert.Equal(2, Linhas("NewMovimento", "Bia"))
            For Each tabela As String In {"Cliente", "Cliente2", "anotar", "previsao"}
                Assert.Equal(1, Linhas(tabela, "Ana"))
            Next
            Assert.Equal("Ana", f.txtNome.Text)
            Assert.Equal(0, f.dGridViewMovimento.Rows.Count)
            Assert.Equal("0,00", f.txtSaldo.Text)
            Assert.Equal("500,00", f.lblDisponivel.Text)
        Finally
            FecharPrograma()
        End Try
    End Sub

End Class
