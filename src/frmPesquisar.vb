' Searches movement records joined to their client names, either by an exact amount or by a single
' day, and shows the matches in a read-only grid. Each button handler checks its input box and
' calls the matching query method. That method refills the one shared DataSet through myConexao
' and objAdaptador, then lays out the grid columns. The amount box is driven by a KeyDown/KeyPress
' pair that share the nonNumberEntered flag, so each keystroke rebuilds the text as a cents-based
' number. A pop-up calendar panel fills the date box but does not run the search itself.
Option Compare Text
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb

Public Class frmPesquisar
    Dim diaInicial As Boolean = False
    ''' <summary>
    ''' Set by KeyDown and read by the KeyPress that follows for the same key; True tells KeyPress
    ''' to swallow the character.
    ''' </summary>
    Dim nonNumberEntered As Boolean

    Private Sub frmPesquisar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the date box at today and the amount box at zero, which btnPesquisarValor_Click
        ' treats as nothing to search.
        txtDiaPesquisar.Text = Format(Now, "dd/MM/yyyy")
        txtDinheiroPesquisar.Text = "0,00"
    End Sub

    ''' <summary>
    ''' Shared by both searches and kept across them; each search empties its first table and
    ''' refills it, so the grid stays bound to the same DataTable.
    ''' </summary>
    Dim dSetPesquisar As New DataSet

    Private Sub PesquisarMovimentoPorValor(ByVal Valor As Double)
        dGridPesquisar.ReadOnly = False
        ' Tables is empty before the first search, so the check avoids indexing a missing table;
        ' later searches clear the old rows so Fill does not add to them.
        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables(0).Clear()
        End If
        dGridPesquisar.ReadOnly = True

        ' Column order here fixes the grid indices ConfigurarGrid uses: 0 name, 1 and 2 the ids it
        ' hides, 3 day, 4 history, 5 purchase, 6 payment. A zero purchase or payment comes back as
        ' a blank string, so only the side that moved shows a figure.
        Dim cSQL As String = "SELECT Cliente.NomeCliente, NewMovimento.IdMovimento, NewMovimento.CodCliente, " & _
                        "NewMovimento.DiaMovimento, NewMovimento.Historico, " & _
                        "IIf([NewMovimento.Compra]=0, ' ', Format(NewMovimento.Compra, '###,##0.00')) , " & _
                        "IIf([NewMovimento.Pagamento]=0, ' ',Format(NewMovimento.Pagamento, '###,##0.00')) " & _
                        " FROM Cliente INNER JOIN NewMovimento ON Cliente.CodCliente=NewMovimento.CodCliente " & _
                        "   WHERE(Compra = parValor Or Pagamento = parValor)" & _
                        "ORDER BY  nomeCliente, diaMovimento"

        Dim oCmd As OleDbCommand = New OleDbCommand(cSQL, myConexao)
        ' The amount goes in as a Double parameter rather than into the SQL text, so the culture's
        ' decimal separator never reaches the query.
        oCmd.Parameters.Add("parValor", OleDbType.Double).Value = Valor

        Try
            myConexao.Open()
            objAdaptador.SelectCommand = oCmd
            objAdaptador.Fill(dSetPesquisar, "Resultado")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            ' Returning from Catch still runs Finally, so the connection is closed and the cursor
            ' restored on failure, and Tables(0) below is not read when Fill did not run.
            Return
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try

        ' When nothing matches, the table was already cleared, so a grid bound by an earlier
        ' search now shows no rows alongside the message.
        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ lançamentos com esse valor.", MsgBoxStyle.Information, "Sem resultados...")
            Return
        End If

        dGridPesquisar.DataSource = dSetPesquisar.Tables(0)

        ConfigurarGrid()
    End Sub

    Private Sub btnPesquisarValor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisarValor.Click
        Dim dblValor As Double
        Try
            ' Double.Parse follows the current culture, so comma-decimal text such as "12,34"
            ' reads as 12.34 there; text that does not parse lands in the Catch.
            dblValor = Double.Parse(txtDinheiroPesquisar.Text)

            ' A zero amount, including the initial "0,00", ends quietly with no message and no
            ' query.
            If dblValor = 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Corrigir valor.", MsgBoxStyle.Information, "Valor inválido...")
            Exit Sub
        End Try

        PesquisarMovimentoPorValor(dblValor)

    End Sub
    Private Sub ConfigurarGrid()
        dGridPesquisar.AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        ' Hides the two id columns, which are fetched but not shown.
        dGridPesquisar.Columns(1).Visible = False
        dGridPesquisar.Columns(2).Visible = False

        With dGridPesquisar
            ' Row header width is 3 percent of the grid: a 600-pixel grid gets 18-pixel row
            ' headers.
            .RowHeadersWidth = Convert.ToInt32(0.03 * dGridPesquisar.Width)
        End With
        With dGridPesquisar.Columns(0)
            .HeaderText = "Nome do Cliente"
        End With
        With dGridPesquisar.Columns(3)
            .HeaderText = "Data"
            .DefaultCellStyle.Format = "dd/MM/yyyy"
        End With
        With dGridPesquisar.Columns(4)
            .HeaderText = "Histórico"
        End With
        With dGridPesquisar.Columns(5)
            .HeaderText = "Compra"
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        With dGridPesquisar.Columns(6)
            .HeaderText = "Pagamento"
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.NullValue = ""
        End With

        With dGridPesquisar
            ' Sorting is turned off on every visible column, so rows keep the query's order by
            ' client name, then day.
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        dGridPesquisar.ReadOnly = True
    End Sub


    Private Sub PesquisarMovimentoPorDia(ByVal Dia As Date)
        dGridPesquisar.ReadOnly = False
        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables(0).Clear()
        End If
        dGridPesquisar.ReadOnly = True

        Dim cSQL As String = "SELECT Cliente.NomeCliente, NewMovimento.IdMovimento, NewMovimento.CodCliente, " & _
                        "NewMovimento.DiaMovimento, NewMovimento.Historico, " & _
                        "IIf([NewMovimento.Compra]=0, ' ', Format(NewMovimento.Compra, '###,##0.00')) , " & _
                        "IIf([NewMovimento.Pagamento]=0, ' ',Format(NewMovimento.Pagamento, '###,##0.00')) " & _
                        " FROM Cliente INNER JOIN NewMovimento ON Cliente.CodCliente=NewMovimento.CodCliente " & _
                        "   WHERE DiaMovimento = parDia ORDER BY nomeCliente, diaMovimento"

        Dim oCmd As OleDbCommand = New OleDbCommand(cSQL, myConexao)
        ' Dia comes from DateValue with its time at midnight, so only rows stored with that exact
        ' date value match.
        oCmd.Parameters.Add("parDia", OleDbType.Date).Value = Dia

        Try
            myConexao.Open()
            objAdaptador.SelectCommand = oCmd
            objAdaptador.Fill(dSetPesquisar, "Resultado")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Return
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try

        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ lançamentos para essa data.", MsgBoxStyle.Information, "Sem resultados...")
            Return
        End If
        ' The calendar panel is hidden only when rows were found; on an empty result it stays open
        ' for another pick.
        pnlCalendario.Visible = False
        dGridPesquisar.DataSource = dSetPesquisar.Tables(0)

        ConfigurarGrid()
    End Sub

    Private Sub btnPesquisarDia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisarDia.Click
        ' Without prompt and literals, an untouched mask yields an empty Text, which is how a
        ' blank date is detected.
        txtDiaPesquisar.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        If txtDiaPesquisar.Text = "" Then
            MsgBox("Informar data para pesquisar.", MsgBoxStyle.Information, "Preencher dia...")
            txtDiaPesquisar.SelectionStart = 0
            txtDiaPesquisar.Focus()
        Else
            ' Slashes are put back so IsDate and DateValue see a full dd/MM/yyyy date.
            txtDiaPesquisar.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
            ' Mono does not implement MaskedTextBox.ValidateText; IsDate reads the text as it would,
            ' and is False for an impossible day.
            If Not IsDate(txtDiaPesquisar.Text) Then
                MsgBox("Data incorreta.", MsgBoxStyle.Critical, "Data incorreta...")
                txtDiaPesquisar.SelectAll()
                txtDiaPesquisar.Focus()
            Else
                Dim Dia As Date

                Dia = DateValue(txtDiaPesquisar.Text)
                ' DateValue leaves the time at midnight, so today passes this check and only later
                ' days are refused.
                If Dia > Now Then
                    MsgBox("Data maior que hoje.", MsgBoxStyle.Critical, "Data incorreta...")
                    txtDiaPesquisar.SelectAll()
                    txtDiaPesquisar.Focus()
                Else
                    PesquisarMovimentoPorDia(Dia)
                End If

            End If
        End If
    End Sub

    Private Sub txtDiaPesquisar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaPesquisar.Click
        ' Puts the caret at the start of the mask so typing fills the day first.
        CType(sender, MaskedTextBox).SelectionStart = 0
    End Sub

    Private Sub txtDiaPesquisar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiaPesquisar.KeyDown

    End Sub

    Private Sub txtDiaPesquisar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiaPesquisar.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' Enter only moves focus to the search button; the search runs when that button is
                ' clicked.
                btnPesquisarDia.Focus()
        End Select
    End Sub

    Private Sub txtDinheiroPesquisar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDinheiroPesquisar.Click
        ' Keeps the caret after the last character, since KeyPress rebuilds the whole text and
        ' digits enter on the right.
        CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
    End Sub

    Private Sub txtDinheiroPesquisar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDinheiroPesquisar.GotFocus
        ' Hides the calendar panel once the user moves to the amount search.
        pnlCalendario.Visible = False
    End Sub

    Private Sub txtDinheiroPesquisar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDinheiroPesquisar.KeyDown
        ' KeyDown runs before KeyPress for the same key; the flag starts False each time and is
        ' set only for keys KeyPress must ignore.
        nonNumberEntered = False
        ' Determine whether the keystroke is a number from the top of the keyboard.
        Select Case e.KeyCode
            Case Keys.Enter
                Exit Sub

            Case Keys.Back
                ' Backspace with the whole text selected resets the box to zero and sets the flag,
                ' so KeyPress does not then remove a digit from the new "0,00".
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                End If
            Case Keys.D0 To Keys.D9
                ' With everything selected, a digit replaces the amount: the text is emptied here
                ' and KeyPress builds the new value from that digit alone.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If

                ' Determine whether the keystroke is a number from the keypad.
            Case Keys.NumPad0 To Keys.NumPad9
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If
            Case Keys.Tab
                Exit Sub

            ' Any other key is flagged so KeyPress drops its character.
            Case Else

                ' A key other than 0-9 or backspace was pressed.
                nonNumberEntered = True
                e.Handled = True
        End Select
    End Sub

    Private Sub txtDinheiroPesquisar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDinheiroPesquisar.KeyPress
        If nonNumberEntered Then e.Handled = True : Exit Sub

        Select Case e.KeyChar
            Case ChrW(Keys.Back)
                ' Backspace drops the last digit of the cents string and reformats, shifting the
                ' value one place right: digits "12345" become "1234", so 1234 / 100 = 12.34,
                ' shown as "12,34" under a comma-decimal culture.
                Dim valorAtual As String = Trim(CType(sender, TextBox).Text)
                Dim strDigitos As String = RetiraFormatacao(valorAtual)

                Dim novoValor As String = strDigitos.Remove(strDigitos.Length - 1, 1)
                Dim intValor As Int64 = Int64.Parse(novoValor)
                Dim resultado As Double = intValor / 100

                CType(sender, TextBox).Text = Format(resultado, "###,###,##0.00")
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            Case ChrW(Keys.Enter)
                btnPesquisarValor.Focus()

            Case "0"c To "9"c
                Dim digito As Char = e.KeyChar
                Dim valorAtual As String = Trim(CType(sender, TextBox).Text)

                ' InsereDigito joins the new digit to the current value and the result is read as
                ' whole cents, so the displayed amount is that count divided by 100.
                Dim novoValor As String = InsereDigito(digito, valorAtual)
                Dim resultado As Double
                Try
                    ' Too many digits overflow Int64 and throw; the Catch drops the keystroke and
                    ' leaves the text unchanged.
                    resultado = Convert.ToInt64(novoValor) / 100
                Catch ex As Exception
                    e.Handled = True
                    Exit Sub
                End Try
                CType(sender, TextBox).Text = Format(resultado, "###,###,##0.00")
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            Case Else
                ' Other characters are swallowed, and only the caret moves back to the end.
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True
        End Select
    End Sub

    Private Sub picC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picC.Click
        pnlCalendario.Visible = True
        ' Places the calendar at the right edge of pnlValor's width, level with that panel's top.
        pnlCalendario.Left = pnlValor.Width - pnlCalendario.Width
        pnlCalendario.Top = pnlValor.Top
    End Sub

    Private Sub calendario_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calendario.DateChanged
        ' e.End is the last day of the picked range; writing it only fills the box, and the search
        ' still waits for btnPesquisarDia.
        txtDiaPesquisar.Text = Format(e.End, "dd/MM/yyyy")
        txtDiaPesquisar.SelectAll()
        txtDiaPesquisar.SelectionStart = 0
        txtDiaPesquisar.Focus()

    End Sub

    Private Sub btnSairPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSairPesquisar.Click
        Me.Close()
    End Sub

    Private Sub picFecharCalendario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFecharCalendario.Click
        pnlCalendario.Visible = False

    End Sub
End Class
