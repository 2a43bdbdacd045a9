Option Compare Text

Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both the menu entry and the toolbar button lead here, and PosicionaPanel then moves the
    ''' account and forecast panels into place and sets focoConta.
    ''' </summary>
    Private Sub mnuConta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    mnuConta.Click, tstContaCorrente.Click
        Call PosicionaPanel("conta")
    End Sub

    '~~~~ MOVIMENTO (NewMovimento)

    Private Sub btnNovoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoM.Click
        ' The editor resets to a blank purchase dated today. novoMovimento True makes
        ' GravarMovimento insert, and intIdMovimento 0 drops the link to any row chosen before.
        novoMovimento = True
        intIdMovimento = 0
        ' The flag makes dGridViewMovimento_SelectionChanged return at once, so clearing the
        ' selection does not copy a row back into the fields. It is lowered right after.
        NotClickGridItem = True
        dGridViewMovimento.ClearSelection()
        NotClickGridItem = False
        txtDia.Text = Format(Now, "dd/MM/yyyy")
        txtHistorico.SelectedIndex = -1
        txtHistorico.Text = ""
        txtQuantidade.Text = "1"
        txtValorUnitario.Text = "0,00"
        txtDinheiro.Text = "0,00"
        chkCompra.Checked = True
        cmbTipo.Text = ""
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, leaving focus on the field to
    ''' correct. A client must be chosen (intCodCliente is 0 after ConfigurarNovoCadastro), the day
    ''' must pass ValidaDia, the history must not be blank and the amount must not be zero.
    ''' </summary>
    Private Sub btnSalvarM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarM.Click
        If intCodCliente = 0 Then
            MsgBox("Selecione um cliente.", MsgBoxStyle.Information, "Selecione um cliente...")
            Exit Sub
        End If
        If Not ValidaDia(txtDia) Then
            txtDia.SelectAll()
            txtDia.Focus()
            Exit Sub
        End If
        If Trim(txtHistorico.Text) = "" Then
            MsgBox("Obrigatório o Histórico!", MsgBoxStyle.Critical, "Corrigir...")
            txtHistorico.Focus()
            Exit Sub
        End If
        Dim valor As Double
        ' When the text does not parse, TryParse leaves valor at 0, so unparsable text is refused
        ' by the same check as a zero amount.
        Double.TryParse(txtDinheiro.Text, valor)
        If valor = 0 Then
            MsgBox("Valor deve ser maior que zero.", MsgBoxStyle.Critical, "Corrigir...")
            txtDinheiro.SelectAll()
            txtDinheiro.Focus()
            Exit Sub
        End If

        ' The payment type is stored only for payments; a purchase writes NULL into TipoPagamento.
        Dim tipo As Object = DBNull.Value
        If chkPagamento.Checked Then tipo = cmbTipo.Text
        ' One amount goes to one column and 0 to the other. With chkPagamento checked and 30,00
        ' typed, Compra is 0, Pagamento is 30 and TipoPagamento takes cmbTipo's text. On failure
        ' GravarMovimento has already shown its message, and the editor keeps the typed values.
        If Not GravarMovimento(novoMovimento, DateValue(txtDia.Text), Trim(txtHistorico.Text), _
                               If(chkCompra.Checked, valor, 0), If(chkPagamento.Checked, valor, 0), tipo) Then
            Exit Sub
        End If
        ' Reloading the client's movements refreshes the grid and totals, and it ends by clicking
        ' btnNovoM, so the editor is blank again after each save.
        Call NewMovimentoDoCliente(intCodCliente)
    End Sub

    ''' <summary>
    ''' Inserts a movement of intCodCliente, or updates the movement intIdMovimento.
    ''' </summary>
    Private Function GravarMovimento(ByVal novo As Boolean, ByVal dia As Date, ByVal historico As String, _
                                     ByVal compra As Double, ByVal pagamento As Double, ByVal tipo As Object) As Boolean
        ' The statement starts as an UPDATE of row intIdMovimento and is swapped for an INSERT
        ' tied to intCodCliente when novo is True.
        Dim sSQL As String = "UPDATE NewMovimento SET DiaMovimento=parDiaMovimento, Historico=parHistorico, " & _
                             "Compra=parCompra, Pagamento=parPagamento, TipoPagamento=parTipoPagamento " & _
                             "WHERE IdMovimento=parIdMovimento"
        If novo Then
            sSQL = "INSERT INTO NewMovimento (DiaMovimento, Historico, Compra, Pagamento, TipoPagamento, CodCliente) " & _
                   "VALUES (parDiaMovimento, parHistorico, parCompra, parPagamento, parTipoPagamento, parCodCliente)"
        End If
        ' OleDb binds these parameters by position, not by name, so the Add calls follow the
        ' placeholder order of both statements. Only the last one differs: CodCliente for the
        ' insert, IdMovimento for the update.
        Dim command As New OleDbCommand(sSQL, myConexao)
        command.Parameters.Add("parDiaMovimento", OleDbType.Date).Value = dia
        command.Parameters.Add("parHistorico", OleDbType.VarChar, 50).Value = historico
        command.Parameters.Add("parCompra", OleDbType.Double).Value = compra
        command.Parameters.Add("parPagamento", OleDbType.Double).Value = pagamento
        ' tipo is DBNull.Value or a string. The size 4 matches the TEXT(4) column that
        ' CriandoTipoPagamento adds.
        command.Parameters.Add("parTipoPagamento", OleDbType.VarChar, 4).Value = tipo
        If novo Then
            command.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = intCodCliente
        Else
            command.Parameters.Add("parIdMovimento", OleDbType.Integer).Value = intIdMovimento
        End If
        Try
            myConexao.Open()
            ' Any row count other than one counts as a failure, for example 0 when the movement
            ' being updated is no longer in the table.
            If command.ExecuteNonQuery() <> 1 Then
                MsgBox("Movimento NÃO foi salvo!", MsgBoxStyle.Critical, "ERRO ao salvar Movimento...")
                Return False
            End If
        Catch ex As Exception
            MsgBox("Movimento NÃO foi salvo!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            ' Finally runs on every exit, including the Return statements inside Try and Catch, so
            ' the shared connection is closed before the next method opens it.
            myConexao.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The flag is cleared on every key and set only for Tab, so btnSalvarM_Leave can tell a Tab
    ''' from a mouse click elsewhere.
    ''' </summary>
    Private Sub btnSalvarM_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles btnSalvarM.PreviewKeyDown
        tabClicada = False
        If e.KeyCode = Keys.Tab Then tabClicada = True
    End Sub

    ''' <summary>
    ''' Leaving the button by Tab saves as if it had been clicked. The flag is cleared before
    ''' PerformClick, so one Tab saves only once.
    ''' </summary>
    Private Sub btnSalvarM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalvarM.Leave
        If tabClicada Then
            tabClicada = False
            btnSalvarM.PerformClick()
        End If
    End Sub

    Private Sub btnSalvarM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnSalvarM.KeyPress
        ' Enter (character 13) saves, and Handled stops any further handling of that key.
        If e.KeyChar = ChrW(13) Then
            btnSalvarM.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub dGridViewMovimento_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dGridViewMovimento.SelectionChanged
        ' Skipped while the grid is filled and scrolled from code (cmbNome_SelectedIndexChanged).
        If NotClickGridItem Or cmbNomeClique Then Exit Sub
        ' Only a single selected row is loaded; with none or several selected, the fields keep
        ' their current values.
        If dGridViewMovimento.SelectedRows.Count <> 1 Then Exit Sub
        With dGridViewMovimento.SelectedRows(0)
            intIdMovimento = CInt(.Cells("IdMovimento").Value)
            txtDia.Text = Format(.Cells("DiaMovimento").Value, "dd/MM/yyyy")
            ' The history goes in before the amount: an item chosen in txtHistorico sets txtDinheiro.
            txtHistorico.Text = .Cells("Historico").Value.ToString()
            Dim pagamento As Object = .Cells("Pagamento").Value
            ' A row with a positive payment is shown as a payment, and any other row, including
            ' one whose Pagamento is NULL, shows its Compra. For Compra 50 and Pagamento 0,
            ' chkCompra is checked and the amount shows 50 with two decimals.
            If Not IsDBNull(pagamento) AndAlso CDbl(pagamento) > 0 Then
                chkPagamento.Checked = True
                txtDinheiro.Text = Format(pagamento, "###,###,##0.00")
            Else
                chkCompra.Checked = True
                txtDinheiro.Text = Format(.Cells("Compra").Value, "###,###,##0.00")
            End If
            ' A NULL TipoPagamento comes back as DBNull, whose ToString is an empty string, so
            ' cmbTipo is cleared.
            cmbTipo.Text = .Cells("TipoPagamento").Value.ToString()
        End With
        ' From here a save updates intIdMovimento instead of inserting.
        novoMovimento = False
        btnExcluirM.Enabled = True
    End Sub

    '~~~~ ITEM, QUANTIDADE E TOTAL

    Private Sub txtHistorico_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHistorico.SelectedIndexChanged
        Dim indice As Integer = txtHistorico.SelectedIndex
        ' Index -1 arrives when the selection is cleared, as in btnNovoM_Click, and it leaves the
        ' unit value as it is.
        If indice < 0 Then Exit Sub
        ' Items were added in the row order of dSetItem, so the index is also the row.
        Dim valor As Object = dSetItem.Tables(0).Rows(indice).Item("ValorItem")
        ' An item without a price counts as 0, so the total shows zero until a value is typed.
        If IsDBNull(valor) Then valor = 0
        txtValorUnitario.Text = Format(valor, "###,###,##0.00")
        Call CalcularTotalItem()
    End Sub

    Private Sub txtHistorico_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHistorico.KeyDown
        ' Enter moves on to the quantity with its text selected, so typing replaces it.
        If e.KeyCode = Keys.Enter Then
            txtQuantidade.SelectAll()
            txtQuantidade.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtQuantidade_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuantidade.KeyDown
        ' KeyDown decides on each keystroke and sets nonNumberEntered, and the KeyPress that
        ' follows reads it. Setting Handled here does not stop that KeyPress, so the flag carries
        ' the rejection over. Enter, Backspace, Tab and the digits of both key rows leave the flag
        ' False.
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Back, Keys.Tab
                Exit Sub
            Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9     ' numeros...
                Exit Sub
            Case Else       'ignorar todo o resto
                nonNumberEntered = True
                e.Handled = True
        End Select
    End Sub

    Private Sub txtQuantidade_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantidade.KeyPress
        If nonNumberEntered = True Then
            e.Handled = True
            Exit Sub
        End If
        ' Enter recalculates the total and moves to the amount field. Apart from digits, only
        ' Backspace (character 8) gets through.
        If e.KeyChar = ChrW(13) Then
            Call CalcularTotalItem()
            txtDinheiro.SelectAll()
            txtDinheiro.Focus()
            e.Handled = True
        ElseIf Not (e.KeyChar >= "0"c And e.KeyChar <= "9"c) And e.KeyChar <> ChrW(8) Then
            ' Shift+1 passes KeyDown as D1 but gives "!".
            e.Handled = True
        End If
    End Sub

    Private Sub picTotal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTotal.Click
        Call CalcularTotalItem()
    End Sub

    ''' <summary>
    ''' txtDinheiro = quantity × unit value.
    ''' </summary>
    Private Sub CalcularTotalItem()
        ' Unparsable text leaves a factor at 0, and a fractional quantity such as 1,5 does not
        ' parse as Integer, so the total shows zero. Example: quantity 3 and unit value 12,50 give
        ' 37.5, shown with two decimals and the culture's separators.
        Dim quantidade As Integer
        Dim unitario As Double
        Integer.TryParse(txtQuantidade.Text, quantidade)
        Double.TryParse(txtValorUnitario.Text, unitario)
        txtDinheiro.Text = Format(quantidade * unitario, "###,###,##0.00")
    End Sub

    Private Sub picItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picItem.Click, mnuCadItem.Click
        Dim frm As New frmItem
        ' ShowDialog opens the item register as a modal dialog, so this handler waits until it is
        ' closed.
        frm.ShowDialog()
    End Sub

    Private Sub picJuros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picJuros.Click
        Dim frm As New frmCalcularJuros
        frm.ShowDialog()
    End Sub

    '~~~~ CALENDÁRIO

    Private Sub picCal2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCal2.Click, picP.Click
        ' getDia: 1 = txtDia (movimento), 2 = txtDiaP (previsão).
        Dim campo As Control = txtDia
        getDia = 1
        ' Only picP selects the forecast field; picCal2 keeps the movement day.
        If sender Is picP Then
            campo = txtDiaP
            getDia = 2
        End If
        ' Beside the field, its bottom level with the field's bottom: on the left, or after the
        ' picture when there is no room on the left.
        Dim ponto As Point = pnlMain.PointToClient(campo.PointToScreen(New Point(0, campo.Height)))
        ' Example: if the field's lower-left corner maps to (300, 200) in pnlMain and the calendar
        ' is 250 by 180, the calendar goes to Left 50, Top 20. With the corner at X 100, Left
        ' would be -150, so it moves to 100 plus the field's width plus 24.
        pnlCalendario.Top = ponto.Y - pnlCalendario.Height
        pnlCalendario.Left = ponto.X - pnlCalendario.Width
        If pnlCalendario.Left < 0 Then pnlCalendario.Left = ponto.X + campo.Width + 24
        pnlCalendario.Visible = True
    End Sub

    Private Sub picFecharCalendario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picFecharCalendario.Click
        pnlCalendario.Visible = False
    End Sub

    Private Sub calendario_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calendario.DateChanged, calendario.DateSelected
        ' e.End is the last day of the selected range, which for a single click is the clicked
        ' day. Both DateChanged and DateSelected write it, and the calendar stays open until
        ' picFecharCalendario is clicked.
        If getDia = 2 Then
            txtDiaP.Text = Format(e.End, "dd/MM/yyyy")
        Else
            txtDia.Text = Format(e.End, "dd/MM/yyyy")
        End If
    End Sub

    '~~~~ PREVISÃO DE PAGAMENTO (previsao)

    Private Sub btnNovoP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoP.Click
        ' This is a blank forecast, and novoPagamento True makes btnSalvarP insert. Delete and
        ' Efetivar stay disabled until dGridPagamento_SelectionChanged loads a row, because both
        ' act on intIdPagamento.
        novoPagamento = True
        intIdPagamento = 0
        ' With no row selected, dGridPagamento_SelectionChanged returns at its count check.
        dGridPagamento.ClearSelection()
        txtDiaP.Text = ""
        txtDinheiroP.Text = "0,00"
        txtHistoricoP.Text = ""
        btnSalvarP.Enabled = True
        btnExcluirP.Enabled = False
        btnEfetivar.Enabled = False
    End Sub

    Private Sub btnSalvarP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarP.Click
        If intCodCliente = 0 Then
            MsgBox("Selecione um cliente.", MsgBoxStyle.Information, "Selecione um cliente...")
            Exit Sub
        End If
        ' Unlike ValidaDia, a forecast may be dated after today.
        txtDiaP.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        If Not IsDate(txtDiaP.Text) Then
            MsgBox("Data não está no formato válido.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Data incorreta...")
            txtDiaP.SelectAll()
            txtDiaP.Focus()
            Exit Sub
        End If
        Dim valor As Double
        Double.TryParse(txtDinheiroP.Text, valor)
        ' Unparsable text leaves valor at 0; zero and negative amounts are both refused.
        If valor <= 0 Then
            MsgBox("Valor deve ser maior que zero.", MsgBoxStyle.Critical, "Corrigir...")
            txtDinheiroP.SelectAll()
            txtDinheiroP.Focus()
            Exit Sub
        End If
        If Trim(txtHistoricoP.Text) = "" Then
            MsgBox("Obrigatório o Histórico!", MsgBoxStyle.Critical, "Corrigir...")
            txtHistoricoP.Focus()
            Exit Sub
        End If

        ' The UPDATE targets intIdPagamento, set by dGridPagamento_SelectionChanged, and an INSERT
        ' replaces it for a new forecast. The parameters below are bound by position, in the
        ' placeholder order of each statement.
        Dim sSQL As String = "UPDATE previsao SET diaPagamento=parDiaPagamento, valorPagamento=parValorPagamento, " & _
                             "historicoPagamento=parHistoricoPagamento WHERE IdPrevisao=parIdPrevisao"
        If novoPagamento Then
            sSQL = "INSERT INTO previsao (diaPagamento, valorPagamento, historicoPagamento, CodCliente) " & _
                   "VALUES (parDiaPagamento, parValorPagamento, parHistoricoPagamento, parCodCliente)"
        End If
        Dim command As New OleDbCommand(sSQL, myConexao)
        command.Parameters.Add("parDiaPagamento", OleDbType.Date).Value = DateValue(txtDiaP.Text)
        command.Parameters.Add("parValorPagamento", OleDbType.Double).Value = valor
        command.Parameters.Add("parHistoricoPagamento", OleDbType.VarChar, 50).Value = Trim(txtHistoricoP.Text)
        If novoPagamento Then
            command.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = intCodCliente
        Else
            command.Parameters.Add("parIdPrevisao", OleDbType.Numeric).Value = intIdPagamento
        End If
        Try
            myConexao.Open()
            ' A count other than one leaves the form as it is, so the user can retry.
            If command.ExecuteNonQuery() <> 1 Then
                MsgBox("Previsão de pagamento NÃO foi salva!", MsgBoxStyle.Critical, "ERRO ao salvar previsão...")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Previsão de pagamento NÃO foi salva!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        ' After a save the grid is reloaded and the fields reset to a new forecast.
        Call PrevisaoPagamento(intCodCliente)
        btnNovoP.PerformClick()
    End Sub

    Private Sub dGridPagamento_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dGridPagamento.SelectionChanged
        If dGridPagamento.SelectedRows.Count <> 1 Then Exit Sub
        With dGridPagamento.SelectedRows(0)
            ' The IdPrevisao column is hidden in the grid, but its value is still read here by
            ' name.
            intIdPagamento = CLng(.Cells("IdPrevisao").Value)
            txtDiaP.Text = Format(.Cells("diaPagamento").Value, "dd/MM/yyyy")
            txtDinheiroP.Text = Format(.Cells("valorPagamento").Value, "###,###,##0.00")
            txtHistoricoP.Text = .Cells("historicoPagamento").Value.ToString()
        End With
        ' The loaded forecast can now be updated, deleted or turned into a payment.
        novoPagamento = False
        btnSalvarP.Enabled = True
        btnExcluirP.Enabled = True
        btnEfetivar.Enabled = True
    End Sub

    Private Sub btnExcluirP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirP.Click
        Dim result = MsgBox("A previsão de pagamento selecionada SERÁ EXCLUÍDA!" & vbCrLf & _
                           "Confirma??", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Excluir previsão...")
        ' Only Cancel aborts. On OK the row intIdPagamento is deleted and the list reloaded.
        If result = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        If Not ExcluirPrevisao() Then Exit Sub
        Call PrevisaoPagamento(intCodCliente)
        btnNovoP.PerformClick()
    End Sub

    ''' <summary>
    ''' Moves the chosen forecast into the account: a payment dated today, then the forecast is
    ''' deleted.
    ''' </summary>
    Private Sub btnEfetivar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEfetivar.Click
        Dim valor As Double
        ' The amount is read back from txtDinheiroP, the value shown for the selected forecast;
        ' text that does not parse gives 0.
        Double.TryParse(txtDinheiroP.Text, valor)
        ' GravarMovimento inserts for intCodCliente with Compra 0 and a NULL payment type. If it
        ' fails, the forecast is kept and nothing else runs.
        If Not GravarMovimento(True, Today, Trim(txtHistoricoP.Text), 0, valor, DBNull.Value) Then Exit Sub
        Call ExcluirPrevisao()
        ' Both lists are reloaded, so the new payment shows in the account with its totals, and
        ' the forecast leaves its grid.
        Call NewMovimentoDoCliente(intCodCliente)
        Call PrevisaoPagamento(intCodCliente)
        btnNovoP.PerformClick()
    End Sub

    Private Function ExcluirPrevisao() As Boolean
        ' This removes the row intIdPagamento, so a row must first be selected through
        ' dGridPagamento_SelectionChanged.
        Dim command As New OleDbCommand("DELETE * FROM previsao WHERE IdPrevisao=parIdPrevisao", myConexao)
        command.Parameters.Add("parIdPrevisao", OleDbType.Numeric).Value = intIdPagamento
        Try
            myConexao.Open()
            ' Deleting anything other than exactly one row is reported as a failure, and Finally
            ' closes the connection on every path.
            If command.ExecuteNonQuery() <> 1 Then
                MsgBox("Previsão de pagamento NÃO foi excluída!", MsgBoxStyle.Critical, "ERRO ao excluir previsão...")
                Return False
            End If
        Catch ex As Exception
            MsgBox("Previsão de pagamento NÃO foi excluída!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            myConexao.Close()
        End Try
        Return True
    End Function

    Private Sub txtHistoricoP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHistoricoP.KeyPress
        ' Enter in the history moves focus to the save button instead of saving at once.
        If e.KeyChar = ChrW(13) Then
            btnSalvarP.Focus()
            e.Handled = True
        End If
    End Sub

End Class
