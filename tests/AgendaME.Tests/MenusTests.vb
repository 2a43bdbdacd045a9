' The menus and toolbar of frmMain: company data, backup and restore, calculator, serial, windows.
Public Class MenusTests

    ''' <summary>
    ''' Every control under pai, each followed depth-first by its own descendants; a control with no
    ''' children gives an empty sequence.
    ''' </summary>
    Private Shared Function Controles(ByVal pai As Control) As IEnumerable(Of Control)
        Return pai.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controles(c)))
    End Function

    ' Answers InputBox (a form with a Label, a TextBox and OK) by the first words of its prompt.
    Private Shared Function Digitar(ByVal respostas As Dictionary(Of String, String)) As Func(Of Form, Boolean)
        Return Function(dlg)
                   ' InputBox's prompt is taken as the first Label found; without one no key can
                   ' match, and the helper records the dialog's name and closes it.
                   Dim rotulo As Label = Controles(dlg).OfType(Of Label).FirstOrDefault()
                   ' Keys are tried in the dictionary's order, and a prompt matches a key it
                   ' starts with; the empty key matches every prompt, as the second company step
                   ' uses.
                   Dim chave As String = respostas.Keys.FirstOrDefault(Function(k) rotulo IsNot Nothing AndAlso rotulo.Text.StartsWith(k))
                   If chave Is Nothing Then Return False
                   Controles(dlg).OfType(Of TextBox).First().Text = respostas(chave)
                   CType(dlg.AcceptButton, Button).PerformClick()
                   Return True
               End Function
    End Function

    ' Answers a file dialog with a file name, or Cancel when arquivo is Nothing.
    Private Shared Function Escolher(ByVal arquivo As String) As Func(Of Form, Boolean)
        Return Function(dlg)
                   ' A file dialog is recognised by its editable file-name ComboBox; any other
                   ' dialog returns False and is recorded and closed by the helper.
                   Dim nome As ComboBox = Controles(dlg).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If nome Is Nothing Then Return False
                   If arquivo Is Nothing Then
                       CType(dlg.CancelButton, Button).PerformClick()
                   Else
                       nome.Text = arquivo
                       CType(dlg.AcceptButton, Button).PerformClick()
                   End If
                   Return True
               End Function
    End Function

    Private Shared Function PastaTemporaria() As String
        ' Mono's file dialogs open on the Desktop folder and stop with a message when it is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim p As String = Path.Combine(Path.GetTempPath(), "agendame_menus")
        ' Deleted and made again on each call, so files another test left in this shared folder,
        ' such as copia.accdb or calc.exe, are gone.
        If Directory.Exists(p) Then Directory.Delete(p, True)
        Directory.CreateDirectory(p)
        Return p
    End Function

    <Fact>
    Public Sub DadosDaEmpresaSaoGravadosELidosDeNovo()
        Dim f As frmMain = AbrirPrograma()
        Try
            AoAbrirDialogo = Digitar(New Dictionary(Of String, String) From {
                {"Nome", "Mercadinho São José"}, {"Endereço", "Rua A, 10"}, {"Informações", "Tel 1234"}, {"Servidor", "srv.example"}})
            Resposta = DialogResult.Yes
            f.mnuCadEmpresa.PerformClick()
            Assert.Equal("Mercadinho São José", strNomeEmpresa)
            Assert.Equal("srv.example", strServidor)

            ' Answering No to saving keeps the file and the globals.
            AoAbrirDialogo = Digitar(New Dictionary(Of String, String) From {{"", "outro"}})
            Resposta = DialogResult.No
            f.mnuCadEmpresa.PerformClick()
            ' A new DataSet, so the values checked below come from reading fiadoConfig.xml again.
            dSetConfig = New DataSet
            f.LerFiadoConfig()
            Assert.Equal({"Mercadinho São José", "Rua A, 10", "Tel 1234", "srv.example"},
                         {strNomeEmpresa, strEndEmpresa, strInfEmpresa, strServidor})
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub CopiaERestauraOBancoDeDados()
        Dim f As frmMain = AbrirPrograma()
        Dim copia As String = Path.Combine(PastaTemporaria(), "copia.accdb")
        Try
            Sql("INSERT INTO Cliente (NomeCliente) VALUES (parNome)", "Ana")
            Sql("INSERT INTO Cliente (NomeCliente) VALUES (parNome)", "Bruno")
            ' The menu's dialog is cancelled, so nothing is copied; the toolbar button then
            ' copies, which exercises both entry points.
            AoAbrirDialogo = Escolher(Nothing)
            f.mnuCopiarBanco.PerformClick()
            Assert.False(File.Exists(copia))

            AoAbrirDialogo = Escolher(copia)
            f.tstCopiarBD.PerformClick()
            ' The copy is opened on its own connection, built through Novo like the program's own
            ' OleDb types, and must hold both clients.
            Dim conexao As Object = Novo("OleDbConnection", "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & copia)
            Dim contar As Object = Novo("OleDbCommand", "SELECT COUNT(*) FROM Cliente", conexao)
            conexao.Open()
            Try
                Assert.Equal(2, CInt(contar.ExecuteScalar()))
            Finally
                conexao.Close()
            End Try

            ' Bruno is deleted only from the live database after the copy, and the list is
            ' reloaded so it shows Ana alone.
            Sql("DELETE * FROM Cliente WHERE NomeCliente=parNome", "Bruno")
            f.RecarregarClientes()
            ' Yes confirms the restore, and Escolher(copia), still set, picks the copy, so the
            ' list afterwards holds both names again.
            Resposta = DialogResult.Yes
            f.mnuRestaurarBanco.PerformClick()
            Assert.Equal({"Ana", "Bruno"}, f.cmbNome.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub SerialRecusadoDeixaAuthorDllEOLimite()
        Dim f As frmMain = AbrirPrograma()
        Try
            ' 21 clients, one more than the 20 the list shows without a valid serial.
            For i As Integer = 1 To 21
                Sql("INSERT INTO Cliente (NomeCliente) VALUES (parNome)", "Cliente " & i)
            Next
            Dim authorDll As String = Path.Combine(Pasta, "author.dll")
            Dim antes As Byte() = File.ReadAllBytes(authorDll)
            Dim serialAntes As String = strNumeroSerial
            ' ValidaKeyME reads the global, so it is set for the call and put back at once; False
            ' shows the last loop entry is refused on this installation.
            strNumeroSerial = "AM00000001"
            Dim aceitaNestaInstalacao As Boolean = ValidaKeyME()
            strNumeroSerial = serialAntes
            Assert.False(aceitaNestaInstalacao)

            For Each entrada As String In {"", "XYZ", "AMzz", "AM00000001"}
                Mensagens.Clear()
                AoAbrirDialogo = Digitar(New Dictionary(Of String, String) From {{"Digite o Serial", entrada}})
                f.mnuEntrarSerial.PerformClick()
                ' The empty entry shows no MsgSerial; each other entry shows it exactly once.
                Assert.Equal(If(entrada = "", 0, 1), Mensagens.Where(Function(m) m = MsgSerial).Count())
                ' A refused serial leaves author.dll byte for byte, the global serial and
                ' serialValido as they were.
                Assert.Equal(antes, File.ReadAllBytes(authorDll))
                Assert.Equal(serialAntes, strNumeroSerial)
                Assert.False(serialValido)
            Next
            f.RecarregarClientes()
            Assert.Equal(20, f.cmbNome.Items.Count)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub CalculadoraIniciaCalcExeDoPath()
        Dim pasta As String = PastaTemporaria()
        Dim marca As String = Path.Combine(pasta, "iniciada")
        ' A shell script named calc.exe that only creates the marker file; chmod makes it
        ' runnable, so this test needs a Unix shell and chmod.
        File.WriteAllText(Path.Combine(pasta, "calc.exe"), "#!/bin/sh" & vbLf & "touch '" & marca & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(pasta, "calc.exe")).WaitForExit()
        Dim caminho As String = Environment.GetEnvironmentVariable("PATH")
        Dim f As frmMain = AbrirPrograma()
        Try
            Mensagens.Clear()
            ' The script's folder goes first on PATH only after startup, with ':' as the Unix
            ' separator.
            Environment.SetEnvironmentVariable("PATH", pasta & ":" & caminho)
            f.tstCalculadora.PerformClick()
            ' The marker is polled every 100 ms for up to ten seconds, because the script runs in
            ' its own process.
            Dim limite As Date = Now.AddSeconds(10)
            While Not File.Exists(marca) AndAlso Now < limite
                Threading.Thread.Sleep(100)
            End While
            Assert.True(File.Exists(marca))
            Assert.Empty(Mensagens)

            ' Without calc.exe on PATH the user is told so.
            File.Delete(Path.Combine(pasta, "calc.exe"))
            ' PATH now holds only the emptied folder, so no calc.exe is found, and exactly one
            ' message box reports it.
            Environment.SetEnvironmentVariable("PATH", pasta)
            f.mnuCalculadora.PerformClick()
            Assert.Single(Mensagens)
            Assert.StartsWith("Não foi possível abrir a calculadora.", Mensagens(0))
        Finally
            ' PATH belongs to the whole test process, so it is restored even when an assertion
            ' fails.
            Environment.SetEnvironmentVariable("PATH", caminho)
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub MenusEBotoesAbremSuasJanelasEMensagens()
        Dim f As frmMain = AbrirPrograma()
        Try
            ' Clears what startup recorded, so the positions asserted below count only these
            ' clicks.
            Mensagens.Clear()
            ' No dialog handler is set, so each modal window is recorded by name and closed;
            ' frmCalendario appears twice, from the menu and from the toolbar.
            f.mnuCalendario.PerformClick()
            f.tstCalendario.PerformClick()
            f.tstPesquisar.PerformClick()
            f.mnuSobre.PerformClick()
            f.mnuSerialAtual.PerformClick()
            f.mnuSenha.PerformClick()
            f.mnuObterSerial.PerformClick()
            Assert.Equal({"frmCalendario", "frmCalendario", "frmPesquisar", "frmSobre", "frmSerialAtual", "frmSenhaMaster"}, Mensagens.Take(6).ToArray())
            ' The seventh entry is mnuObterSerial's message box, which must include the
            ' installation number.
            Assert.Contains(strNumeroInstalacaoFuthor, Mensagens(6))
            f.mnuLicenca.PerformClick()
            f.mnuTutorial.PerformClick()
            f.mnuObter.PerformClick()
            ' The last three items add three entries, ten in all.
            Assert.Equal(10, Mensagens.Count)
            f.tstSair.PerformClick()
            Assert.True(f.IsDisposed)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub PesquisarAchaMovimentosPorDiaEPorValor()
        Dim f As frmMain = AbrirPrograma()
        Try
            Mensagens.Clear()
            Sql("INSERT INTO Cliente (NomeCliente) VALUES ('Ana')")
            ' A Date argument makes Sql pass the parameter as an OleDb Date.
            Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (1, parDia, 'Arroz', 7, 0)", New Date(2024, 3, 5))
            Sql("INSERT INTO NewMovimento (CodCliente, DiaMovimento, Historico, Compra, Pagamento) VALUES (1, parDia, 'Pago', 0, 7)", New Date(2024, 3, 6))
            Dim porDia, porValor As Integer
            AoAbrirDialogo = Function(d)
                                 Dim p As frmPesquisar = CType(d, frmPesquisar)
                                 ' The day search matches only Arroz, the 5 March row; the value
                                 ' 7,00 matches both rows, the purchase of 7 and the payment of 7.
                                 p.txtDiaPesquisar.Text = "05/03/2024"
                                 p.btnPesquisarDia.PerformClick()
                                 porDia = CType(p.dGridPesquisar.DataSource, DataTable).Rows.Count
                                 p.txtDinheiroPesquisar.Text = "7,00"
                                 p.btnPesquisarValor.PerformClick()
                                 porValor = CType(p.dGridPesquisar.DataSource, DataTable).Rows.Count
                                 ' Closing the window and returning True keeps its name out of
                                 ' Mensagens, which must stay empty.
                                 p.Close()
                                 Return True
                             End Function
            f.tstPesquisar.PerformClick()
            Assert.Equal(1, porDia)
            Assert.Equal(2, porValor)
            Assert.Empty(Mensagens)
        Finally
            FecharPrograma()
        End Try
    End Sub

    <Fact>
    Public Sub SenhaGravadaEPedidaNoProximoInicio()
        Dim f As frmMain = AbrirPrograma()
        Try
            AoAbrirDialogo = Function(d)
                                 Dim m As frmSenhaMaster = CType(d, frmSenhaMaster)
                                 m.txtSenha.Text = "segredo1"
                                 m.btnOk.PerformClick()
                                 If m.Visible Then m.btnCancelar.PerformClick()
                                 Return True
                             End Function
            ' While another program holds autor.dll, the error is shown and the program goes on.
            Using trava As New FileStream(Path.Combine(Pasta, "autor.dll"), FileMode.Open, FileAccess.Read, FileShare.None)
                f.mnuSenha.PerformClick()
            End Using
            Assert.StartsWith("ERRO ao gravar a senha(GravarSenha).", Mensagens.Last())
            f.mnuSenha.PerformClick()
            Assert.Equal("Nova Senha gravada com sucesso!!", Mensagens.Last())
        Finally
            FecharPrograma()
        End Try
        For Each digitada As String In {"errada1", "segredo1"}
            ' False keeps the folder and the saved password; only frmSenhaCheck is answered, and
            ' other dialogs get the helper's default handling.
            f = AbrirPrograma(False, Function(d)
                                         Dim c As frmSenhaCheck = TryCast(d, frmSenhaCheck)
                                         If c Is Nothing Then Return False
                                         c.txtSenha.Text = digitada
                                         c.btnOk.PerformClick()
                                         ' A rejected password leaves the check window open, so
                                         ' Cancel is clicked to let startup go on.
                                         If c.Visible Then c.btnCancelar.PerformClick()
                                         Return True
                                     End Function)
            Try
                ' Only the right password enables the register button, and only the wrong one
                ' shows the invalid-password message.
                Assert.Equal(digitada = "segredo1", f.tstCadastro.Enabled)
                Assert.Equal(digitada = "errada1", Mensagens.Contains("Senha não é válida."))
            Finally
                FecharPrograma()
            End Try
        Next
    End Sub

End Class
