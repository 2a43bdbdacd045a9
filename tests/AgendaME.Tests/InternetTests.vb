' The Internet menu and frmUsuario against the provider's server stand-in (stubs/servidor),
' started here on a free loopback port with one account: user 12, login "loja", password "segredo".
Imports System.Net
Imports System.Net.Sockets

Public Class InternetTests
    Implements IDisposable

    ''' <summary>
    ''' Unique per instance, and xUnit builds a new instance for each test, so each test's server
    ''' reads its own accounts file; Dispose removes it with any temp file whose name starts with
    ''' it.
    ''' </summary>
    Private ReadOnly contas As String = Path.Combine(Path.GetTempPath(), "contas" & Guid.NewGuid().ToString("N"))
    Private ReadOnly ouvinte As HttpListener
    Private ReadOnly site As String

    Public Sub New()
        File.WriteAllText(contas, "12,loja,segredo" & vbLf)
        ' Port 0 asks the system for an unused loopback port; the listener is stopped at once so
        ' Provedor.Iniciar can bind that same port.
        Dim livre As New TcpListener(IPAddress.Loopback, 0)
        livre.Start()
        Dim porta As Integer = CType(livre.LocalEndpoint, IPEndPoint).Port
        livre.Stop()
        ouvinte = Global.servidor.Provedor.Iniciar(porta, contas)
        site = "http://127.0.0.1:" & porta & "/"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ouvinte.Close()
        For Each arquivo As String In Directory.GetFiles(Path.GetTempPath(), Path.GetFileName(contas) & "*")
            File.Delete(arquivo)
        Next
    End Sub

    ''' <summary>A fresh folder whose fiadoConfig.xml names a server; clients Ana (1) and Bruno (2).</summary>
    Private Function Abrir(ByVal codigo As String, ByVal senha As String) As frmMain
        PrepararPasta()
        ' Written before startup so Load reads servidor set to the test's site; the first test
        ' shows the Internet menu hidden under the configuration startup makes itself.
        File.WriteAllText(Path.Combine(Pasta, "fiadoConfig.xml"), "<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbCrLf &
            "<empresa><nome></nome><endereco></endereco><info></info><servidor>" & site & "</servidor></empresa>")
        GravarAcesso(codigo, senha)
        ' False skips PrepararPasta, which would delete the configuration and access.dll just
        ' written.
        Dim f As frmMain = AbrirPrograma(False)
        ' In the fresh database Ana gets code 1 and Bruno code 2, the codes the rows below refer
        ' to; the # dates are month first.
        Sql("INSERT INTO Cliente (NomeCliente, DiaCadastro) VALUES ('Ana', #01/02/2024#)")
        Sql("INSERT INTO Cliente (NomeCliente, DiaCadastro) VALUES ('Bruno', #01/02/2024#)")
        Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (1, #01/03/2024#, 'Arroz', 10, 0)")
        Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (2, #02/03/2024#, 'Feijão', 20, 0)")
        Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (2, #03/03/2024#, 'Pago', 0, 5)")
        Sql("INSERT INTO previsao (CodCliente, diaPagamento, valorPagamento, historicoPagamento) VALUES (1, #10/04/2024#, 10, 'Parcela')")
        f.RecarregarClientes()
        Return f
    End Function

    ' access.dll as frmAcesso writes it: site,codigo,senha,login in hex.
    Private Sub GravarAcesso(ByVal codigo As String, ByVal senha As String)
        ' The login is fixed to the account's login and only codigo and senha vary; the
        ' three-field line in the refusal test is what the program calls malformed.
        File.WriteAllText(Path.Combine(Pasta, "access.dll"), CodificarStringHex(site & "," & codigo & "," & senha & ",loja") & vbCrLf)
    End Sub

    Private Function AbrirUsuario(ByVal f As frmMain) As frmUsuario
        f.mnuMyCliente.PerformClick()
        ' PerformClick returns with frmUsuario still open, so it is found among the open forms;
        ' Single fails unless exactly one is open, and Fechar disposes it because FecharPrograma
        ' only disposes frmMain.
        Return Application.OpenForms.OfType(Of frmUsuario)().Single()
    End Function

    ''' <summary>Lists a client in frmUsuario; the site's movement histories, or Nothing.</summary>
    Private Function Listar(ByVal u As frmUsuario, ByVal indice As Integer) As String()
        u.cmbUsuario.SelectedIndex = indice
        ' The helper's timer answers and records message boxes during the click, so a longer
        ' Mensagens afterwards means the listing reported an error and no grid is read.
        Dim antes As Integer = Mensagens.Count
        u.btnListar.PerformClick()
        If Mensagens.Count > antes Then Return Nothing
        ' Each row's Historico cell of the site grid, in row order; for Bruno that is Feijão then
        ' Pago, as inserted.
        Return u.dGridMovNet.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Historico").Value)).ToArray()
    End Function

    Private Sub Fechar()
        ' Copied with ToList because disposing a form removes it from OpenForms during the loop.
        For Each u As frmUsuario In Application.OpenForms.OfType(Of frmUsuario)().ToList()
            u.Dispose()
        Next
        FecharPrograma()
    End Sub

    <Fact>
    Public Sub ServidorPreenchidoMostraMenuInternetEAcessoAbreFrmAcesso()
        Dim f As frmMain = AbrirPrograma()
        Try
            ' AbrirPrograma's fresh folder has no servidor in its configuration, so the Internet
            ' menu starts hidden.
            Assert.False(f.MenuItem17.Visible)
        Finally
            FecharPrograma()
        End Try
        f = Abrir("12", "segredo")
        Try
            Assert.True(f.MenuItem17.Visible And f.mnuMyCliente.Visible)
            Assert.True(f.mnuNetAcesso.Enabled And f.mnuNetMovimento.Enabled And f.mnuNetCliente.Enabled)
            Dim lido As String = Nothing
            AoAbrirDialogo = Function(d)
                                 Dim a As frmAcesso = CType(d, frmAcesso)
                                 ' frmAcesso shows the four fields of access.dll; GravarAcesso's
                                 ' line gives site, 12, segredo and loja.
                                 lido = a.txtSite.Text & "|" & a.txtCodigo.Text & "|" & a.txtSenha.Text & "|" & a.txtLogin.Text
                                 ' OK while another program holds access.dll: the error is shown.
                                 Using trava As New FileStream(Path.Combine(Pasta, "access.dll"), FileMode.Open, FileAccess.Read, FileShare.None)
                                     a.btnOK.PerformClick()
                                 End Using
                                 Return False
                             End Function
            f.mnuNetAcesso.PerformClick()
            Assert.Equal(site & "|12|segredo|loja", lido)
            ' The OK click's error box is recorded first; the handler then returns False, so the
            ' helper adds frmAcesso's name and closes it, leaving the error second last.
            Assert.StartsWith("ERRO ao tentar gravar seus dados de acesso à Internet.", Mensagens(Mensagens.Count - 2))
            Assert.Equal("frmAcesso", Mensagens.Last())
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub UploadDeTodosEListagemDoPrimeiroClienteMostraSiteELocal()
        Dim f As frmMain = Abrir("12", "segredo")
        Try
            f.mnuNetMovimento.PerformClick()
            Assert.Equal("Upload realizado com sucesso.", Mensagens.Last())
            Dim u As frmUsuario = AbrirUsuario(f)
            Assert.Equal({"Arroz"}, Listar(u, 0))
            Assert.Equal(site & "minhaconta.php?user=012001", u.txtSite.Text)
            ' After Ana is listed, the site's payment grid holds her one previsao row, and each
            ' local grid holds her one movement and one forecast.
            Assert.Equal("Parcela", u.dGridPagNet.Rows(0).Cells("historicoPagamento").Value)
            Assert.Equal(1, u.dGridPagNet.Rows.Count)
            Assert.Equal(1, u.dGridMovLocal.Rows.Count)
            Assert.Equal(1, u.dGridPagLocal.Rows.Count)
            Assert.Equal({"Feijão", "Pago"}, Listar(u, 1))
        Finally
            Fechar()
        End Try
    End Sub

    <Fact>
    Public Sub UploadDeUmClienteSubstituiSoAsLinhasDele()
        Dim f As frmMain = Abrir("12", "segredo")
        Try
            f.mnuNetCliente.PerformClick()
            Assert.Equal("Selecione um cliente para fazer o Upload.", Mensagens.Last())
            f.mnuNetMovimento.PerformClick()
            ' Local data changes after the full upload: Ana's movement is renamed, every forecast
            ' is deleted and a Café movement is added for Bruno.
            Sql("UPDATE NewMovimento SET Historico='Leite' WHERE CodCliente=1")
            Sql("DELETE * FROM previsao")
            Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (2, #04/03/2024#, 'Café', 3, 0)")
            EscolherCliente(f, "Ana")
            f.mnuNetCliente.PerformClick()
            Assert.Equal("Upload realizado com sucesso.", Mensagens.Last())
            Dim u As frmUsuario = AbrirUsuario(f)
            ' Only Ana was sent: her site rows now carry Leite and no forecast, while Bruno's
            ' still lack Café.
            Assert.Equal({"Leite"}, Listar(u, 0))
            Assert.Equal(0, u.dGridPagNet.Rows.Count)
            Assert.Equal({"Feijão", "Pago"}, Listar(u, 1))
            ' frmUsuario's own Upload sends the client chosen there.
            u.btnUpload.PerformClick()
            Assert.Equal({"Feijão", "Pago", "Café"}, Listar(u, 1))
        Finally
            Fechar()
        End Try
    End Sub

    <Fact>
    Public Sub SenhaErradaAcessoAusenteOuMalFormadoSaoRecusados()
        Dim f As frmMain = Abrir("12", "errada")
        Try
            f.mnuNetMovimento.PerformClick()
            Assert.Equal("Upload NÃO realizado." & vbCrLf & "ERRO: login ou senha incorretos.", Mensagens.Last())
            ' Three fields, without the login, are reported as malformed.
            File.WriteAllText(Path.Combine(Pasta, "access.dll"), CodificarStringHex(site & ",12,segredo") & vbCrLf)
            f.mnuNetMovimento.PerformClick()
            Assert.StartsWith("Dados de acesso PARECEM mal formatados.", Mensagens.Last())
            ' Removing access.dll gives the third refusal, for absent data.
            File.Delete(Path.Combine(Pasta, "access.dll"))
            f.mnuNetMovimento.PerformClick()
            Assert.StartsWith("Dados AUSENTES", Mensagens.Last())
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub RespostasErro1Erro2Erro3DoSiteDaoSuasMensagens()
        Dim f As frmMain = Abrir("12", "segredo")
        Try
            Dim u As frmUsuario = AbrirUsuario(f)
            ' Nothing has been uploaded for this account yet, so listing Ana reports no movement
            ' and asks for an upload.
            Assert.Null(Listar(u, 0))
            Assert.StartsWith("Fazer UPLOAD do movimento", Mensagens.Last())
            EscolherCliente(f, "Bruno")
            f.mnuNetCliente.PerformClick()
            ' Only Bruno was uploaded, so the account has movement but Ana has none.
            Assert.Null(Listar(u, 0))
            Assert.StartsWith("Não há movimento, na Internet, para o usuário selecionado.", Mensagens.Last())
            GravarAcesso("999", "segredo")
            ' Moving to index 1 first makes Listar's return to index 0 a real change of selection,
            ' so SelectedIndexChanged runs again while access.dll names code 999, an unknown
            ' account.
            u.cmbUsuario.SelectedIndex = 1
            Assert.Null(Listar(u, 0))
            Assert.StartsWith("Não há movimento disponível na Internet.", Mensagens.Last())
            ' A site typed over in the box: empty, or a page that answers no account.
            u.txtSite.Text = ""
            u.btnListar.PerformClick()
            Assert.Equal("Site ou conexão inexistente!", Mensagens.Last())
            u.txtSite.Text = site & "outra.php"
            u.btnListar.PerformClick()
            Assert.StartsWith("Resposta do site não reconhecida.", Mensagens.Last())
        Finally
            Fechar()
        End Try
    End Sub

End Class
