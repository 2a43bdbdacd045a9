Option Compare Text

Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-reading first makes each InputBox default to the values currently stored in the file.
    ''' </summary>
    Private Sub mnuCadEmpresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCadEmpresa.Click
        ' fiadoConfig.xml may have just been created by frmMain_Load and not read yet.
        Call LerFiadoConfig()
        ' InputBox returns "" on Cancel, so cancelling one box and then answering Yes saves that
        ' field as empty.
        Dim nome As String = InputBox("Nome da empresa:", "Dados da empresa...", strNomeEmpresa)
        Dim endereco As String = InputBox("Endereço da empresa:", "Dados da empresa...", strEndEmpresa)
        Dim info As String = InputBox("Informações (telefone, e-mail...):", "Dados da empresa...", strInfEmpresa)
        Dim servidor As String = InputBox("Servidor na Internet:", "Dados da empresa...", strServidor)
        ' Only Yes writes; No leaves both dSetConfig and the file unchanged.
        If MsgBox("Salvar os dados da empresa?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Dados da empresa...") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            ' If the "empresa" table or its first row is missing, this throws, the Catch reports
            ' it, and nothing is written.
            With dSetConfig.Tables("empresa").Rows(0)
                .Item("nome") = nome
                .Item("endereco") = endereco
                .Item("info") = info
                .Item("servidor") = servidor
            End With
            ' WriteXml rewrites the whole file from dSetConfig, including tables not edited here.
            dSetConfig.WriteXml(Application.StartupPath & "\fiadoConfig.xml")
        Catch ex As Exception
            MsgBox("FALHA ao gravar o arquivo de configuração." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO em fiadoConfig.xml")
            Exit Sub
        End Try
        ' Reloads so the strNomeEmpresa, strEndEmpresa, strInfEmpresa and strServidor fields match
        ' what was just saved.
        Call LerFiadoConfig()
    End Sub

    Private Sub mnuSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSenha.Click
        Dim frmSenha As New frmSenhaMaster
        frmSenha.ShowDialog()
    End Sub

    Private Sub mnuCopiarBanco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                mnuCopiarBanco.Click, tstCopiarBD.Click
        Dim dlgSalvar As New SaveFileDialog
        dlgSalvar.Title = "Copiar banco de dados..."
        dlgSalvar.Filter = "Banco de dados (*.accdb)|*.accdb"
        ' The suggested name carries today's date as year, month and day digits, so copies sort by
        ' date.
        dlgSalvar.FileName = "fiado_" & Format(Now, "yyyyMMdd") & ".accdb"
        If dlgSalvar.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            ' Overwrite is True, so the user's confirmation in the dialog is the only guard
            ' against replacing an existing copy.
            File.Copy(Application.StartupPath & "\fiado.accdb", dlgSalvar.FileName, True)
        Catch ex As Exception
            MsgBox("ERRO ao copiar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        End Try
        MsgBox("Cópia do banco de dados gravada em:" & vbCrLf & dlgSalvar.FileName, MsgBoxStyle.Information, "Copiar banco de dados...")
    End Sub

    Private Sub mnuRestaurarBanco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestaurarBanco.Click
        Dim dlgAbrir As New OpenFileDialog
        dlgAbrir.Title = "Restaurar banco de dados..."
        dlgAbrir.Filter = "Banco de dados (*.accdb)|*.accdb"
        If dlgAbrir.ShowDialog() <> DialogResult.OK Then Exit Sub
        If MsgBox("O banco de dados atual será substituído pela cópia:" & vbCrLf & dlgAbrir.FileName & vbCrLf & _
                  "Os dados gravados depois dessa cópia serão perdidos. Continuar?", _
                  MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Restaurar banco de dados...") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            ' The chosen copy replaces fiado.accdb in place; a copy error such as a locked file
            ' leaves the current database and the screen unchanged.
            File.Copy(dlgAbrir.FileName, Application.StartupPath & "\fiado.accdb", True)
        Catch ex As Exception
            MsgBox("ERRO ao restaurar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        End Try
        ' The shown client may not exist in the restored copy.
        Call ConfigurarNovoCadastro()
        ' Refills the client list from the restored file.
        Call RecarregarClientes()
    End Sub

    Private Sub mnuCalculadora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                mnuCalculadora.Click, tstCalculadora.Click
        Try
            ' Process.Start resolves calc.exe through the system search path; if it cannot be
            ' started, the error is shown instead of being thrown.
            Process.Start("calc.exe")
        Catch ex As Exception
            MsgBox("Não foi possível abrir a calculadora." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Calculadora...")
        End Try
    End Sub

    Private Sub mnuCalendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                mnuCalendario.Click, tstCalendario.Click
        ' A form shown with ShowDialog is hidden, not disposed, when closed, so the same frmCalend
        ' instance can be shown again.
        frmCalend.ShowDialog()
    End Sub

    Private Sub tstPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstPesquisar.Click
        Dim frmPesquisa As New frmPesquisar
        frmPesquisa.ShowDialog()
    End Sub

    Private Sub tstSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSair.Click
        ' Close raises the form's closing events, just as the window's own close button does.
        Me.Close()
    End Sub

    Private Sub mnuSobre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSobre.Click
        frmS.ShowDialog()
    End Sub

    Private Sub mnuSerialAtual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSerialAtual.Click
        frmSerialAtual.ShowDialog()
    End Sub

    Private Sub mnuObterSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuObterSerial.Click
        ' The installation number is what the supplier needs to issue a serial; the same value is
        ' written to author.dll below.
        MsgBox("Para obter o Serial de ativação do AgendaME, envie ao seu fornecedor o número desta instalação:" & _
               vbCrLf & vbCrLf & "          " & strNumeroInstalacaoFuthor & vbCrLf & vbCrLf & _
               "Ao receber o Serial, digite-o no menu Serial/Entrada do Serial.", MsgBoxStyle.Information, "Obter Serial...")
    End Sub

    Private Sub mnuEntrarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEntrarSerial.Click
        Dim strSerial As String = Trim(InputBox("Digite o Serial de ativação:", "Entrada do Serial..."))
        If strSerial = "" Then Exit Sub
        ' ValidaKeyME takes no argument and checks strNumeroSerial, so the candidate is placed
        ' there first and the old value is kept to restore on every failure path.
        Dim strSerialAnterior As String = strNumeroSerial
        Dim aceito As Boolean
        strNumeroSerial = strSerial
        Try
            aceito = ValidaKeyME()
        Catch ex As Exception
            ' A malformed serial (not hexadecimal, too short or too long) is refused as well.
            aceito = False
        End Try
        If Not aceito Then
            strNumeroSerial = strSerialAnterior
            MsgBox(MsgSerial, MsgBoxStyle.Information, "Serial...")
            Exit Sub
        End If
        ' Starts as Nothing so the Finally closes the writer only if its constructor succeeded.
        Dim objWriter As StreamWriter = Nothing
        Try
            ' Overwrites author.dll with two lines: the serial passed through CodificarStringHex,
            ' then the installation number.
            objWriter = New StreamWriter(Application.StartupPath & "\author.dll", False)
            objWriter.WriteLine(CodificarStringHex(strNumeroSerial))
            objWriter.WriteLine(strNumeroInstalacaoFuthor)
        Catch ex As Exception
            ' A write failure also undoes the in-memory serial, so memory and file never disagree.
            strNumeroSerial = strSerialAnterior
            MsgBox(MsgSerial & vbCrLf & "O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "Serial...")
            Exit Sub
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try
        ' These flags change only after the serial was both accepted and written to disk.
        serialValido = True
        mnuEntrarSerial.Enabled = False
        frmSerialAtual.lblAviso.Visible = False
        ' Reloads the list, which the licence text says shows only the first 20 clients without a
        ' valid serial.
        Call RecarregarClientes()
        MsgBox("Serial aceito. Obrigado por registrar o AgendaME.", MsgBoxStyle.Information, "Serial...")
    End Sub

    Private Sub mnuLicenca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicenca.Click
        MsgBox("LICENÇA DE USO DO AgendaME" & vbCrLf & vbCrLf & _
               "Sem um Serial válido, o programa funciona como versão não registrada: a lista mostra apenas os 20 primeiros clientes." & vbCrLf & _
               "Para registrar, peça o Serial de ativação no menu Serial/Obter Serial.", _
               MsgBoxStyle.Information, "Licença de Uso...")
    End Sub

    Private Sub mnuTutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTutorial.Click
        MsgBox("COMO USAR O AgendaME" & vbCrLf & vbCrLf & _
               "1. Cadastro: clique em Novo, preencha os dados do cliente (limite de crédito e juros, se houver) e clique em Salvar." & vbCrLf & _
               "2. Conta Corrente: escolha o cliente na lista; marque Venda ou Pagamento, digite a data, o histórico e o valor e clique em Salvar." & vbCrLf & _
               "3. Previsão de Pagamento: anote as datas e os valores de pagamento combinados com o cliente." & vbCrLf & _
               "4. Relatórios, Vendas e Pesquisar mostram vendas, pagamentos, saldos e históricos." & vbCrLf & _
               "5. Menu Banco de Dados: faça cópias do banco de dados com frequência.", _
               MsgBoxStyle.Information, "Tutorial...")
    End Sub

    Private Sub mnuObter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuObter.Click
        ' The installation number shown here is the same one used for obtaining a serial.
        MsgBox("Para obter suporte, entre em contato com o fornecedor do AgendaME." & vbCrLf & _
               "Informe a versão (menu Ajuda/Sobre) e o número desta instalação: " & strNumeroInstalacaoFuthor & vbCrLf & _
               "e descreva o problema e a mensagem de erro que apareceu.", MsgBoxStyle.Information, "Obter suporte...")
    End Sub

End Class
