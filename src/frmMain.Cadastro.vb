Option Compare Text

Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuCadastro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    mnuCadastro.Click, mnuCadCliente.Click, tstCadastro.Click
        ' The menu item, the client register menu and the toolbar button all show the same
        ' "cadastro" panel.
        Call PosicionaPanel("cadastro")
    End Sub

    Private Sub btnSalvarC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnSalvarC.KeyPress
        Select Case e.KeyChar
            ' Enter on the save button acts as a click, the same as pressing it with the mouse.
            Case ChrW(13) 'se ENTER
                'simula click
                Me.btnSalvarC.PerformClick()
                Return
            Case Else
                '-> nada
        End Select
    End Sub

    Private Sub txtNome_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
    txtNome.KeyDown, txtEndereco.KeyDown, txtCidade.KeyDown, txtTelefone.KeyDown, txtInternet.KeyDown, _
    txtComentario.KeyDown, txtRG.KeyDown, txtCep.KeyDown, txtCpf.KeyDown, cmbUF.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter           'passa ao próximo campo...
                ' Com CPF escolhido, valida o número digitado; vazio não é validado.
                If sender Is txtCpf And rdCPF.Checked Then
                    ' Excluding prompt and literals leaves only the typed digits in Text, for the
                    ' empty check and for ValidaCPF. The format is restored on both exits below.
                    txtCpf.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
                    If Trim(txtCpf.Text) <> "" AndAlso Not ValidaCPF(txtCpf) Then
                        ' The full mask format comes back before focus returns, so the field shows
                        ' its punctuation again while the user corrects it.
                        txtCpf.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
                        txtCpf.Focus()
                        Exit Sub
                    End If
                    txtCpf.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
                End If
                e.SuppressKeyPress = True   'cmbUF_KeyPress não repete o Enter no Windows
                EnterKey(e.KeyValue)
            Case Keys.Delete, Keys.Back, Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
                ' Delete não gera KeyPress; e, sob o Mono, um campo com máscara (txtCep, txtCpf)
                ' não gera KeyPress: apagar ou digitar números modifica o cadastro.
                cadastroEditado = True
        End Select
    End Sub

    Private Sub txtNome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    txtNome.KeyPress, txtEndereco.KeyPress, txtCidade.KeyPress, txtTelefone.KeyPress, txtInternet.KeyPress, _
    txtComentario.KeyPress, txtRG.KeyPress, txtCep.KeyPress, txtCpf.KeyPress
        ' Enter only moves to the next field, so every other character counts as an edit.
        If e.KeyChar <> ChrW(13) Then
            cadastroEditado = True
        End If
    End Sub

    Private Sub cmbUF_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUF.SelectedIndexChanged
        ' Ao carregar o cliente escolhido em cmbNome (cmbNomeClique), a UF não é modificação.
        If Not cmbNomeClique Then
            cadastroEditado = True
        End If
    End Sub

    Private Sub cmbUF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbUF.KeyPress
        ' Sob o Mono, o cmbUF (AutoComplete) não gera KeyDown para o Enter, só este KeyPress.
        If e.KeyChar = ChrW(13) Then EnterKey(13)
    End Sub

    Private Sub rdCPF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdCPF.CheckedChanged
        ' txtCpf recebe o CPF (11 dígitos) ou o CNPJ (14 dígitos), com a máscara do documento escolhido.
        txtCpf.Mask = If(rdCPF.Checked, "000,000,000-00", "00,000,000/0000-00")
    End Sub

    Private Sub txtAnotar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnotar.KeyPress
        ' A anotação é salva com o cadastro.
        cadastroEditado = True
    End Sub

    Private Sub btnExcluirC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirC.Click
        ' A new register, or a client code of 0, means there is no saved client to delete.
        If novoCadastro Or intCodCliente = 0 Then
            MsgBox("Nenhum cliente cadastrado selecionado para excluir.", MsgBoxStyle.Information, "Selecione um cliente...")
            Exit Sub
        End If
        Dim result = MsgBox("O cliente " & txtNome.Text & " e todo o seu movimento SERÃO EXCLUÍDOS!" & vbCrLf & _
                           "Confirma??", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Excluir cliente...")
        ' Only Ok goes on; Cancel leaves every table as it was.
        If result = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Try
            myConexao.Open()
            ' The five tables share one open connection. Each DELETE runs on its own, and an error
            ' stops the loop at that table and shows the message.
            For Each strTabela As String In New String() {"Cliente", "Cliente2", "anotar", "NewMovimento", "previsao"}
                Dim command As New OleDbCommand("DELETE * FROM " & strTabela & " WHERE CodCliente=parCodCliente", myConexao)
                ' Each command gets its own positional parameter carrying the same intCodCliente.
                command.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = intCodCliente
                command.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox("Cliente NÃO foi excluído!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        ' The client list is reloaded so the deleted name leaves cmbNome. The form is then reset
        ' to a blank new register.
        RecarregarClientes()
        ConfigurarNovoCadastro()
    End Sub

    Private Sub btnZerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZerar.Click
        Dim result = MsgBox("Todo o movimento e o saldo de " & txtNome.Text & " SERÃO EXCLUÍDOS!" & vbCrLf & _
                           "O cadastro é mantido. Confirma??", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Zerar conta...")
        If result = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ' Only the movement rows go; the Cliente record, notes and forecasts stay.
        Dim command As New OleDbCommand("DELETE * FROM NewMovimento WHERE CodCliente=parCodCliente", myConexao)
        command.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = intCodCliente
        Try
            myConexao.Open()
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Movimento NÃO foi excluído!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        ' Reloading the movements shows the client's account empty right after the delete.
        NewMovimentoDoCliente(intCodCliente)
    End Sub

End Class
