' Grows a principal by simple daily interest between two dates and hands the result back to
' frmMain. Load copies the rate and principal from frmMain's fields. One calendar panel serves
' both date boxes: the diaInicial flag decides which box a picked date fills, and each pick
' refreshes the day count. btnCalcular checks rate, dates and principal in that order and writes
' the total into txtValorF; btnOk reruns it and copies the total to frmMain.txtDinheiro. The
' principal box reads keys through a KeyDown/KeyPress pair that share nonNumberEntered, treating
' typed digits as cents entered from the right.
Option Compare Text

Public Class frmCalcularJuros

    ''' <summary>
    ''' Chooses the target of calendario_DateChanged: True after picI, False after picF. It starts
    ''' False, so picks go to the final date until picI is clicked.
    ''' </summary>
    Dim diaInicial As Boolean = False

    ''' <summary>
    ''' Set by txtValorI_KeyDown on each key and read by txtValorI_KeyPress, which fires after it
    ''' for the same keystroke; True makes KeyPress discard the character.
    ''' </summary>
    Dim nonNumberEntered As Boolean

    Private Sub frmCalcularJuros_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the final date gets a default (today), so the day count stays empty until a start
        ' date is entered or picked.
        txtDiaF.Text = Format(Now, "dd/MM/yyyy")

        txtTaxa.Text = frmMain.txtJuros.Text

        txtValorI.Text = frmMain.txtDinheiro.Text

        txtValorF.Text = "0,00"

        txtDias.Text = ""
    End Sub

    Private Sub picFecharCalendario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picFecharCalendario.Click
        pnlCalendario.Visible = False
    End Sub

    Private Sub calendario_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calendario.DateChanged
        If diaInicial = True Then
            txtDiaI.Text = Format(e.End, "dd/MM/yyyy")

            txtDiaI.SelectAll()

            txtDiaI.SelectionStart = 0

            txtDiaI.Focus()
        Else
            txtDiaF.Text = Format(e.End, "dd/MM/yyyy")

            txtDiaF.SelectAll()

            txtDiaF.SelectionStart = 0

            txtDiaF.Focus()
        End If

        ' The day count is refreshed on every pick; if either box does not parse yet, the error is
        ' swallowed and txtDias keeps its old text.
        Try
            Dim dini, dfin As Date
            Dim total As Long

            dini = Date.Parse(txtDiaI.Text)
            dfin = Date.Parse(txtDiaF.Text)
            ' DateDiff counts day boundaries, so 01/03 to 15/03 gives 14.
            total = DateDiff(DateInterval.Day, dini, dfin)

            txtDias.Text = total

        Catch ex As Exception
        End Try
    End Sub

    Private Sub picI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picI.Click
        diaInicial = True

        pnlCalendario.Visible = True

        PosicionarCalendario()
    End Sub

    Private Sub PosicionarCalendario()
        ' Both date pictures open the panel at this spot, to the right of picI and just below
        ' txtDias; pnlDia's offsets are added because those controls are placed inside pnlDia.
        pnlCalendario.Left = pnlDia.Left + picI.Left + picI.Width + 2
        pnlCalendario.Top = pnlDia.Top + txtDias.Top + txtDias.Height
    End Sub

    Private Sub picF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picF.Click
        diaInicial = False

        pnlCalendario.Visible = True

        PosicionarCalendario()
    End Sub

    Private Sub btnCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcular.Click
        ' Each failed check shows a message, focuses the box to correct and leaves txtValorF
        ' untouched, which btnOk relies on.
        If Trim(txtTaxa.Text) = "" Then
            MsgBox("Informar taxa de juros mensal.", vbInformation + vbOKOnly, "Taxa de juros...")

            txtTaxa.SelectAll()

            txtTaxa.Focus()

            Exit Sub
        Else
            Dim taxa As Double

            Try
                taxa = Double.Parse(txtTaxa.Text)
            Catch ex As Exception
                MsgBox("Taxa de juros inválida.", vbInformation + vbOKOnly, "Taxa de juros...")

                txtTaxa.SelectAll()

                txtTaxa.Focus()

                Exit Sub
            End Try

            Dim diaI, diaF As Date
            Dim dias As Long

            Try
                diaI = Date.Parse(txtDiaI.Text)
                diaF = Date.Parse(txtDiaF.Text)
                dias = DateDiff(DateInterval.Day, diaI, diaF)

                ' Zero days is refused too, so equal start and end dates cannot be calculated.
                If dias <= 0 Then
                    MsgBox("Data inicial maior ou igual que a final. Corrigir.", vbInformation + vbOKOnly, "Corrigir data...")

                    txtDiaI.SelectAll()

                    txtDiaI.Focus()

                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Uma das datas não foi aceita. Corrigir.", vbInformation + vbOKOnly, "Data inválida...")

                txtDiaI.SelectAll()

                txtDiaI.Focus()

                Exit Sub
            End Try

            txtDias.Text = dias

            Dim valor As Double

            Try
                valor = Double.Parse(txtValorI.Text)
                If valor = 0 Then
                    MsgBox("Informar valor do principal.", vbInformation + vbOKOnly, "Valor não informado...")

                    txtValorI.SelectAll()

                    txtValorI.Focus()

                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Valor do principal inválido.", vbInformation + vbOKOnly, "Corrigir valor...")

                txtValorI.SelectAll()

                txtValorI.Focus()

                Exit Sub
            End Try

            Dim total As Double

            ' The rate is monthly, in percent, so dividing by 3000 (100 for percent, 30 days per
            ' month) gives a daily fraction. Example: taxa 3, valor 1000, dias 10 gives 1000 +
            ' 0,001 × 1000 × 10 = 1010,00.
            total = valor + (((taxa / 3000) * valor) * dias)

            txtValorF.Text = Format(total, "###,###,##0.00")
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Calculates again from the current fields, so a changed field or a missed Calcular gives
        ' no stale result; a refused calculation keeps the dialog open and the amount unchanged.
        txtValorF.Text = "0,00"
        btnCalcular_Click(sender, e)
        ' btnCalcular writes txtValorF only when every check passes, so a surviving reset value
        ' means a message was shown.
        If txtValorF.Text = "0,00" Then Exit Sub
        frmMain.txtDinheiro.Text = txtValorF.Text

        frmMain.txtDinheiro.SelectAll()

        frmMain.txtDinheiro.Focus()

        Me.Close()
    End Sub

    Private Sub txtDiaI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaI.Click
        pnlCalendario.Visible = False

        txtDiaI.SelectAll()

        txtDiaI.SelectionStart = 0

        txtDiaI.Focus()
    End Sub

    Private Sub txtValorI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorI.Click
        ' Keeps the caret at the end, so new digits always enter from the right.
        CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
    End Sub

    Private Sub txtValorI_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorI.GotFocus
        pnlCalendario.Visible = False
    End Sub

    Private Sub txtValorI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValorI.KeyDown
        nonNumberEntered = False

        Select Case e.KeyCode
            ' Enter is left to KeyPress, which moves focus to btnCalcular.
            Case Keys.Enter

            Case Keys.Back
                ' Backspace over a full selection resets the box to zero and raises the flag, so
                ' KeyPress does not also drop a digit from the new text.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = "0,00"

                    nonNumberEntered = True
                End If

            ' Typing over a full selection starts a new number.
            Case Keys.D0 To Keys.D9
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If

            Case Keys.NumPad0 To Keys.NumPad9
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If

            Case Keys.Tab
                Exit Select

            Case Else
                ' Any other key raises the flag so that KeyPress discards its character.
                nonNumberEntered = True

                e.Handled = True

        End Select
    End Sub

    Private Sub txtValorI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorI.KeyPress
        If nonNumberEntered = True Then
            e.Handled = True
        Else
            Select Case e.KeyChar
                Case Chr(Keys.Back)
                    Dim valorAtual As String
                    Dim strDigitos As String
                    Dim intValor As Long
                    Dim resultado As Double

                    valorAtual = Trim(CType(sender, TextBox).Text)
                    ' The string from RetiraFormatacao loses its last character and the rest is
                    ' read as cents. For example, 12345 becomes 1234, shown as 12,34.
                    strDigitos = RetiraFormatacao(valorAtual)

                    ' Apaga o último dígito de strDigitos
                    valorAtual = strDigitos.Remove(strDigitos.Length - 1, 1)

                    ' Converte valorAtual em Long
                    intValor = Long.Parse(valorAtual)

                    resultado = intValor / 100

                    CType(sender, TextBox).Text = Format(resultado, "###,###,##0.00")

                    ' Reformatting replaces the whole text, so the caret is put back at the end.
                    CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1

                    e.Handled = True

                Case Chr(Keys.Enter)
                    btnCalcular.Focus()

                    e.Handled = True

                ' Option Compare Text makes this a text-order range test on the typed character.
                Case "0" To "9"
                    Dim digito As Char
                    Dim valorAtual, novoValor As String
                    Dim resultado As Double

                    digito = e.KeyChar

                    valorAtual = Trim(CType(sender, TextBox).Text)

                    ' The string from InsereDigito is read as whole cents, so 12345 shows as
                    ' 123,45. If it cannot become an Int64, the key is dropped and the text stays
                    ' as it was.
                    novoValor = InsereDigito(digito, valorAtual)

                    Try
                        resultado = Convert.ToInt64(novoValor) / 100

                    Catch ex As Exception
                        e.Handled = True

                        Exit Sub
                    End Try

                    CType(sender, TextBox).Text = Format(resultado, "###,###,##0.00")

                    CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1

                    e.Handled = True

                Case Else
                    ' Any other character is swallowed, and the caret is moved back to the end.
                    CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1

                    e.Handled = True

            End Select
        End If
    End Sub
End Class
