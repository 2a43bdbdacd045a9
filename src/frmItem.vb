' Maintains a list of items, each with a name and a unit value, through a grid bound to the first
' table of dSetItem plus text boxes for id, name and value, and it also refreshes the main form's
' history list. Picking a grid row copies that row into the boxes and into intIdItem. New sets
' intIdItem to -1, so Save inserts a row; any other id makes Save update that item, and Delete
' removes it. Code that changes the grid's selection itself sets NotClickGridItem to True
' beforehand, so the selection handler does not overwrite the boxes. The value box accepts only
' digits and shows them as a currency amount.
Imports System.Data.OleDb

Public Class frmItem
    ''' <summary>
    ''' Set by txtValorItem_KeyDown and read by txtValorItem_KeyPress for the same keystroke,
    ''' because setting e.Handled in KeyDown alone does not stop the KeyPress event.
    ''' </summary>
    Private nonNumberEntered As Boolean
    ''' <summary>
    ''' Records whether focus left btnSalvarItem because of Tab, so that btnSalvarItem_Leave can run
    ''' the save.
    ''' </summary>
    Private tabClicada As Boolean

    Private Sub frmItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'popular o grid
        If dSetItem.Tables.Count <= 0 Then
            Exit Sub
        End If
        ' Binding and clearing the selection raise SelectionChanged, and this flag keeps that
        ' handler from loading a row into the boxes.
        NotClickGridItem = True
        Me.dGridViewItem.DataSource = dSetItem.Tables(0)
        Me.dGridViewItem.ClearSelection()

        Me.ConfigurarGridItem()

        txtIdItem.Text = ""
        txtNomeItem.Text = ""
        ' The blank amount uses a comma as the decimal mark, as the value-entry handlers do.
        txtValorItem.Text = "0,00"

        Me.btnExcluirItem.Enabled = False
        btnNovoItem.Enabled = True
        btnSalvarItem.Enabled = True

        'encontra o item selecionado
        If intIdItem < 0 Then
            NotClickGridItem = False
            Exit Sub
        End If

        Dim intIdLinha As Int64
        For iItem As Integer = 0 To dGridViewItem.Rows.Count - 1
            intIdLinha = Convert.ToInt64(dGridViewItem.Rows(iItem).Cells(0).Value)

            If intIdLinha = intIdItem Then
                dGridViewItem.ClearSelection()
                ' Column 0 is hidden by ConfigurarGridItem, and a hidden cell cannot become the
                ' current cell, so the value column is used.
                dGridViewItem.CurrentCell = dGridViewItem.Rows(iItem).Cells(2)
                dGridViewItem.Rows(iItem).Selected = True
                NotClickGridItem = True
                ' Select a row.
                dGridViewItem.Rows(iItem).Selected = True
                txtIdItem.Text = Convert.ToString(dGridViewItem.Rows(iItem).Cells(0).Value)
                txtNomeItem.Text = Convert.ToString(dGridViewItem.Rows(iItem).Cells(1).Value)
                txtValorItem.Text = Convert.ToString(dGridViewItem.Rows(iItem).Cells(2).FormattedValue)
                Exit For
            End If
        Next
        ' Delete is enabled even when the loop found no row with intIdItem.
        Me.btnExcluirItem.Enabled = True
        NotClickGridItem = False
    End Sub


    Private Sub btnNovoItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoItem.Click
        Me.dGridViewItem.ClearSelection()
        ' With -1, btnSalvarItem_Click takes the insert branch instead of updating the item that
        ' was shown before.
        intIdItem = -1
        txtIdItem.Text = ""
        txtNomeItem.Text = ""
        txtValorItem.Text = "0,00"

        btnExcluirItem.Enabled = False
        btnNovoItem.Enabled = True
        btnSalvarItem.Enabled = True
        txtNomeItem.Focus()
    End Sub

    Private Sub btnExcluirItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirItem.Click
        'excluir o item que está selecionado
        Dim iRows As Integer = Me.dGridViewItem.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' Zero or several selected rows both count as no choice, and Delete is disabled until a
        ' row is picked again.
        If iRows <> 1 Then
            MsgBox("Selecione um item para excluir.", MsgBoxStyle.Information, "Selecionar item...")
            Me.btnExcluirItem.Enabled = False
            Exit Sub
        End If
        Dim iSelectedIndex As Integer = Me.dGridViewItem.SelectedRows(0).Index

        Dim strItem As String = Convert.ToString(dGridViewItem.Rows(iSelectedIndex).Cells("IdItem").Value)
        intIdItem = Convert.ToInt64(strItem)
        Dim estilo As MsgBoxStyle, resposta As MsgBoxResult
        estilo = MsgBoxStyle.OkCancel Or MsgBoxStyle.Information
        resposta = MsgBox("O item selecionado será excluído." & vbNewLine & "Confirma a exclusão?", estilo, _
                            "Confirmar exclusão de item...")
        ' Only Cancel stops here; OK goes on to the delete.
        If resposta = vbCancel Then
            Exit Sub
        End If
        Dim cmd As OleDbCommand
        Dim strEXC As String
        strEXC = "DELETE * FROM item WHERE IdItem=parIdItem"
        Dim intRetExc As Integer
        cmd = New OleDbCommand(strEXC, myConexao)
        ' OleDb matches parameters by position rather than by name, so this single parameter
        ' supplies the one placeholder in the statement.
        cmd.Parameters.Add("parIdItem", OleDbType.Numeric).Value = intIdItem
        Try
            myConexao.Open()
            intRetExc = cmd.ExecuteNonQuery
            ' Any count other than exactly one deleted row is reported as a failure; leaving the
            ' sub here still runs Finally, which closes the connection.
            If intRetExc <> 1 Then
                MsgBox("Item NÃO foi excluído!", MsgBoxStyle.Critical, "ERRO...")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Item NÃO foi excluído!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try

        'recarrega o datagrid

        NotClickGridItem = True
        Dim strSELECT As String
        strSELECT = "SELECT * FROM item ORDER BY NomeItem"
        Dim comando As New OleDbCommand(strSELECT, myConexao)

        If dSetItem.Tables.Count > 0 Then
            ' Clear empties the rows but keeps the tables, so Fill loads fresh rows and Tables(0)
            ' stays usable.
            dSetItem.Clear()
        End If

        Try

            myConexao.Open()

            objAdaptador.SelectCommand = comando
            objAdaptador.Fill(dSetItem, "item")

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbNewLine & ex.Message, _
                   MsgBoxStyle.Critical, _
                   "ERRO no banco de dados...")
            NotClickGridItem = False
            Exit Sub
        Finally
            myConexao.Close()
            ' Resets the cursor whether the load succeeded or failed.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

        Me.dGridViewItem.DataSource = dSetItem.Tables(0)

        NotClickGridItem = False
        PreencherHistorico()
        ' Clears the boxes and sets intIdItem to -1, so a later Save does not try to update the
        ' item that was just deleted.
        btnNovoItem.PerformClick()
    End Sub

    Private Sub ConfigurarGridItem()
        ' Column 0 holds the id, which the code reads but the user never sees; the widths follow
        ' the grid width, so a 400-pixel grid gives 240 pixels for the name and 100 for the value.
        dGridViewItem.AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        Me.dGridViewItem.Columns(0).Visible = False
        With Me.dGridViewItem
            With Me.dGridViewItem.Columns(1)
                .HeaderText = "Descrição do item"
                .Width = CInt(0.6 * Me.dGridViewItem.Width)
            End With
            With Me.dGridViewItem.Columns(2)
                .HeaderText = "Valor unitário"
                .Width = CInt(0.25 * Me.dGridViewItem.Width)
                ' Adds group separators and always two decimals, for example 1234.5 shows as
                ' 1.234,50 in a culture that uses a comma as the decimal mark.
                .DefaultCellStyle.Format = "###,###,##0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Disabling sorting keeps rows in the NomeItem order of the SELECT.
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
    End Sub

    Private Sub dGridViewItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dGridViewItem.SelectionChanged
        ' Skipped while another method is changing the grid itself, since those methods fill the
        ' boxes on their own.
        If NotClickGridItem Then
            Exit Sub
        End If
        If Me.dGridViewItem.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim iRow As Integer = dGridViewItem.CurrentRow.Index

        'popular os campos

        Dim strID As String
        If Not Me.dGridViewItem.Rows(iRow).Cells("IdItem") Is Nothing Then
            strID = CStr(Me.dGridViewItem.Rows(iRow).Cells("IdItem").Value)
            ' Keeping intIdItem in step with the selected row makes the next Save an update of
            ' this item.
            intIdItem = Convert.ToInt64(strID)
            txtIdItem.Text = strID
        End If

        txtNomeItem.Text = String.Empty
        If Not Me.dGridViewItem.Rows(iRow).Cells("NomeItem") Is Nothing Then
            txtNomeItem.Text = CStr(Me.dGridViewItem.Rows(iRow).Cells("NomeItem").Value)
            txtNomeItem.Text = Trim(txtNomeItem.Text)
        End If

        txtValorItem.Text = "0,00"
        ' A null value keeps the 0,00 set above; otherwise the grid's formatted text is copied, so
        ' the box shows the same separators as the grid.
        If System.DBNull.Value.Equals(dGridViewItem.Rows(iRow).Cells("ValorItem").Value) Then
        Else
            If Not dGridViewItem.Rows(iRow).Cells("ValorItem").Value Is Nothing Then
                txtValorItem.Text = dGridViewItem.Rows(iRow).Cells("ValorItem").FormattedValue
            End If
        End If

        btnExcluirItem.Enabled = True
        btnNovoItem.Enabled = True
        btnSalvarItem.Enabled = True
        txtNomeItem.SelectionStart = 0
        ' Selecting the whole name lets typing replace it at once.
        txtNomeItem.SelectAll()
        txtNomeItem.Focus()
    End Sub

    Private Sub txtValorItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorItem.Click
        ' Selecting all the text lets the next digit or Backspace replace the whole amount in
        ' txtValorItem_KeyDown.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub txtValorItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorItem.GotFocus
    End Sub
    Private Sub txtValorItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValorItem.KeyDown
        ' Reset on every key, so the flag only ever affects the KeyPress of the key that set it.
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter and Tab leave the flag False, so txtValorItem_KeyPress can move focus to
                ' Save.
                Exit Sub
            Case Keys.Back
                ' Backspace with all text selected resets the amount to 0,00, and the flag stops
                ' KeyPress from then removing another digit.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                End If
            Case Keys.D0 To Keys.D9
                ' A digit typed over a full selection starts from an empty box, so the new amount
                ' is built from that digit alone.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If
            Case Keys.NumPad0 To Keys.NumPad9
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If
            Case Keys.Tab
                Exit Sub
            Case Else
                ' Any other key is flagged so its character is also dropped in KeyPress.
                nonNumberEntered = True
                e.Handled = True
        End Select
    End Sub

    Private Sub txtValorItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorItem.KeyPress
        If nonNumberEntered = True Then
            e.Handled = True
        Else
            Select Case e.KeyChar
                Case ChrW(Keys.Back) 'BACKSPACE
                    ' Backspace drops the last digit and divides by 100: a digit string 12345
                    ' becomes 1234, shown as 12,34.
                    Dim valorAtual As String = Trim(CType(sender, TextBox).Text)
                    Dim strDigitos As String = RetiraFormatacao(valorAtual)
                    Dim strCent As String = strDigitos.Remove(strDigitos.Length - 1, 1)
                    Dim iValor As Long = Long.Parse(strCent)
                    Dim valor As Double = iValor / 100

                    CType(sender, TextBox).Text = Format(valor, "###,###,##0.00")
                    ' A start past the end puts the caret after the last character, so digits
                    ' always enter from the right.
                    CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                    e.Handled = True
                    Exit Select
                Case ChrW(Keys.Tab)
                    Me.btnSalvarItem.Focus()
                    e.Handled = True
                    Exit Select
                Case ChrW(Keys.Enter)
                    ' Enter moves on to Save and is marked handled, so the box does not beep.
                    If CType(sender, TextBox).Name.Equals("txtValorItem") Then
                        Me.btnSalvarItem.Focus()
                        e.Handled = True
                    End If
                    Exit Sub
                Case "0"c To "9"c
                    Dim digito As Char = e.KeyChar

                    Dim valorAtual As String = Trim(CType(sender, TextBox).Text)

                    ' The string from InsereDigito is read as whole cents: 123 becomes 1.23.
                    Dim strCent As String = InsereDigito(digito, valorAtual)

                    Dim valor As Double

                    Try
                        valor = Convert.ToInt64(strCent) / 100
                    Catch ex As Exception
                        ' If the digits cannot be read as an Int64, for example when there are too
                        ' many, the key is ignored and the amount stays the same.
                        e.Handled = True
                        Exit Sub
                    End Try
                    CType(sender, TextBox).Text = Format(valor, "###,###,##0.00")
                    CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                    e.Handled = True
                    Exit Select

                Case Else
                    ' Any other character is dropped and the caret stays at the end.
                    CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                    e.Handled = True
                    Exit Select
            End Select
        End If
    End Sub

    Private Sub btnSalvarItem_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles btnSalvarItem.PreviewKeyDown
        tabClicada = False
        ' PreviewKeyDown runs before focus moves, so the flag is set by the time Leave fires.
        If e.KeyCode = Keys.Tab Then tabClicada = True
    End Sub

    Private Sub btnSalvarItem_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalvarItem.Leave
        If tabClicada Then
            tabClicada = False
            ' The flag is cleared before the click, so leaving the button again does not save a
            ' second time.
            btnSalvarItem.PerformClick()
        End If
    End Sub

    Private Sub btnSalvarItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarItem.Click

        ' Only the name is required; a name of spaces alone fails this check.
        If Trim(txtNomeItem.Text).Length <= 0 Then
            MsgBox("Descreva o item a incluir. O valor pode ser Zero.", MsgBoxStyle.Information, "Cadastrar o item ...")
            txtNomeItem.Focus()
            Exit Sub
        End If

        Dim strNome As String = Trim(txtNomeItem.Text)
        Dim fValor As Single
        Dim strValor As String
        Try
            ' The conversion only checks the text: the trimmed text itself is saved, and text that
            ' fails to convert is saved as 0,00.
            fValor = Convert.ToSingle(txtValorItem.Text)
            strValor = Trim(txtValorItem.Text)
        Catch ex As Exception
            strValor = "0,00"
        End Try
        Dim bSalvar As Boolean
        ' Zero or more updates the item in intIdItem; -1 inserts a new row.
        If intIdItem >= 0 Then
            bSalvar = SalvarItemSelecionado(intIdItem, strNome, strValor)
            If bSalvar = False Then
                Exit Sub
            End If
        Else
            Dim lngiditem As Long
            lngiditem = SalvarNovoItem(strNome, strValor)
            ' A negative id from SalvarNovoItem stops the save before the success message, and
            ' intIdItem stays -1.
            If lngiditem < 0 Then
                Exit Sub
            End If
            ' Storing the new id lets PreencherGridItem find and select the row just inserted.
            intIdItem = lngiditem
        End If
        MsgBox("Item gravado com sucesso!", MsgBoxStyle.Information, "Item Salvo...")

        ' Reloads from the database and then selects intIdItem again, so the saved item stays
        ' shown.
        PreencherGridItem()
        PreencherHistorico()
    End Sub

    Private Sub PreencherGridItem()
        NotClickGridItem = True
        Dim strSELECT As String
        strSELECT = "SELECT * FROM item ORDER BY NomeItem"
        Dim comando As New OleDbCommand(strSELECT, myConexao)

        If dSetItem.Tables.Count > 0 Then
            dSetItem.Clear()
        End If

        Try

            myConexao.Open()

            objAdaptador.SelectCommand = comando
            objAdaptador.Fill(dSetItem, "item")

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbNewLine & ex.Message, _
                   MsgBoxStyle.Critical, _
                   "ERRO no banco de dados...")
            NotClickGridItem = False
            Exit Sub
        Finally
            myConexao.Close()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

        ' Rebinding after the flag is set keeps SelectionChanged from loading the first row into
        ' the boxes.
        Me.dGridViewItem.DataSource = dSetItem.Tables(0)

        'encontra o item selecionado
        NotClickGridItem = True
        Dim intId As Int64
        For iItem As Integer = 0 To dGridViewItem.Rows.Count - 1
            intId = Convert.ToInt64(dGridViewItem.Rows(iItem).Cells(0).Value)

            If intId = intIdItem Then
                ' Column 1, not the hidden id column, must be used for the current cell.
                dGridViewItem.CurrentCell = dGridViewItem.Rows(iItem).Cells(1)
                ' Select a row.
                dGridViewItem.Rows(iItem).Selected = True
                txtIdItem.Text = Convert.ToString(dGridViewItem.Rows(iItem).Cells(0).Value)
                txtNomeItem.Text = Convert.ToString(dGridViewItem.Rows(iItem).Cells(1).Value)
                txtValorItem.Text = Convert.ToString(dGridViewItem.Rows(iItem).Cells(2).FormattedValue)

                Exit For
            End If
        Next
        ' Delete is enabled even if intIdItem was not found, for example when it is -1.
        Me.btnExcluirItem.Enabled = True
        NotClickGridItem = False
    End Sub

    Private Sub txtNomeItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomeItem.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                Me.txtValorItem.Focus()
                e.Handled = True
                Exit Select
        End Select
    End Sub

    Public Sub PreencherHistorico()
        Dim iRows As Integer = frmMain.dGridViewMovimento.Rows.GetRowCount(DataGridViewElementStates.Selected)
        Dim iSelectedIndex As Integer
        If iRows = 1 Then
            iSelectedIndex = frmMain.dGridViewMovimento.SelectedRows(0).Index
        Else
            iSelectedIndex = -1
        End If

        Dim intIdMovimento As Int64
        If iSelectedIndex >= 0 Then
            Dim strIdMovimento As String = Convert.ToString(frmMain.dGridViewMovimento.Rows(iSelectedIndex).Cells(0).Value)
            intIdMovimento = Convert.ToInt64(strIdMovimento)
        Else
            intIdMovimento = -1
        End If


        ' The main form's history list is rebuilt from column 1 of every item row, in NomeItem
        ' order; it needs dSetItem to hold at least one table.
        frmMain.txtHistorico.Items.Clear()
        For iItem As Integer = 0 To dSetItem.Tables(0).Rows.Count - 1
            frmMain.txtHistorico.Items.Add(dSetItem.Tables(0).Rows(iItem).Item(1))
        Next
    End Sub

    Private Sub DesselecionarGridItem()
        For iItem As Integer = 0 To dGridViewItem.Rows.Count - 1
            dGridViewItem.Rows(iItem).Selected = False
        Next
    End Sub


End Class
