Option Compare Text

Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub LerFiadoConfig()
        Try
            ' dSetConfig is cleared before each read, so a second call does not keep rows from the
            ' first. Only row 0 of the empresa table in the application folder's file is used.
            dSetConfig.Clear()
            dSetConfig.ReadXml(Application.StartupPath & "\fiadoConfig.xml")
            With dSetConfig.Tables("empresa").Rows(0)
                strNomeEmpresa = .Item("nome").ToString()
                strEndEmpresa = .Item("endereco").ToString()
                strInfEmpresa = .Item("info").ToString()
                strServidor = .Item("servidor").ToString()
            End With
            ' A non-empty servidor shows and enables the network menu entries; with an empty one
            ' this code leaves them as they were.
            If strServidor <> "" Then
                MenuItem17.Visible = True
                mnuNetAcesso.Enabled = True
                mnuNetMovimento.Enabled = True
                mnuNetCliente.Enabled = True
                mnuMyCliente.Visible = True
            End If
        Catch ex As Exception
            ' A missing file, table or column ends here with a message, and fields read before the
            ' failure keep their new values.
            MsgBox("FALHA ao ler o arquivo de configuração." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO em fiadoConfig.xml")
        End Try
    End Sub

    Private Sub PosicionaPanel(ByVal strPanel As String)
        ' Example: cmbNome at Left 10 and 200 wide puts the active panel at Left 220, ten pixels
        ' right of the combo box.
        Dim esquerda As Integer = cmbNome.Left + cmbNome.Width + 10
        ' Option Compare Text makes this test ignore case, and any value other than conta shows
        ' the register panels.
        If strPanel = "conta" Then
            pnlConta.Left = esquerda
            pnlPrevisao.Left = cmbNome.Left
            pnlDown.Left = pnlPrevisao.Left + pnlPrevisao.Width + 10
            ' The panels of the other view are moved to Left 2250, far to the right of the active
            ' ones.
            pnlCadastro.Left = 2250
            pnlCadastroDown.Left = 2250
            focoConta = True
        Else
            pnlCadastro.Left = esquerda
            pnlCadastroDown.Left = cmbNome.Left
            pnlConta.Left = 2250
            pnlPrevisao.Left = 2250
            pnlDown.Left = 2250
            focoConta = False
        End If
        ' posPanel and focoConta record which view is showing, for later reads.
        posPanel = strPanel
    End Sub

    ''' <summary>
    ''' Loads the client list again as frmMain_Load builds it: every client with a valid serial,
    ''' else the first 20 by name.
    ''' </summary>
    Public Sub RecarregarClientes()
        Dim sSQL As String = "SELECT CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
        ' Without a valid serial, only the first 20 clients by name are listed.
        If Not serialValido Then sSQL = "SELECT TOP 20 CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
        ' The client list is table 0 of dSetNewMovimento and the movements are table 1
        ' (NewMovimentoDoCliente), so this list must be filled before any movement list. Clearing
        ' first keeps Fill from adding the rows to those already there.
        If dSetNewMovimento.Tables.Count > 0 Then dSetNewMovimento.Tables(0).Clear()
        Try
            myConexao.Open()
            objAdaptador.SelectCommand = New OleDbCommand(sSQL, myConexao)
            objAdaptador.Fill(dSetNewMovimento, "CodNome")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            ' On failure the combo box keeps its previous list.
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        ' Names are added in row order, so an index of cmbNome is also a row of table 0, whose
        ' column 0 holds the client code.
        cmbNome.Items.Clear()
        For j As Integer = 0 To dSetNewMovimento.Tables(0).Rows.Count - 1
            cmbNome.Items.Add(dSetNewMovimento.Tables(0).Rows(j)(1))
        Next
    End Sub

    Public Sub ConfigurarNovoCadastro()
        novoCadastro = True
        ' intCodCliente 0 marks that no saved client is selected, so btnSalvarM_Click and
        ' btnSalvarP_Click refuse to save until a client is chosen.
        intCodCliente = 0
        lblNovoCadastro.Visible = True
        txtDiaCadastro.Text = Format(Now, "dd/MM/yyyy")
        txtLimite.Text = "0,00"
        txtJuros.Text = "0,00"
        rdCPF.Checked = True
        txtNome.Text = ""
        txtEndereco.Text = ""
        txtCidade.Text = ""
        cmbUF.SelectedIndex = -1
        cmbUF.Text = ""
        txtCep.Text = ""
        txtTelefone.Text = ""
        txtAniversario.Text = ""
        txtComentario.Text = ""
        txtInternet.Text = ""
        txtCpf.Text = ""
        txtRG.Text = ""
        txtAnotar.Text = ""
        ' Delete and Zerar need an existing client, and they stay disabled until
        ' ConfigurarCadastro loads one.
        btnExcluirC.Enabled = False
        btnZerar.Enabled = False
        cadastroEditado = False
    End Sub

    Public Sub ConfigurarCadastro(ByVal codCliente As Long)
        ' This reads row 0 of dSetCadastro; with no table or no row, the form is left unchanged.
        If dSetCadastro.Tables.Count = 0 OrElse dSetCadastro.Tables(0).Rows.Count = 0 Then Exit Sub
        With dSetCadastro.Tables(0).Rows(0)
            txtNome.Text = .Item("NomeCliente").ToString()
            txtEndereco.Text = .Item("EnderecoCliente").ToString()
            txtCidade.Text = .Item("Cidade").ToString()
            cmbUF.Text = .Item("Estado").ToString()
            txtCep.Text = .Item("Cep").ToString()
            txtTelefone.Text = .Item("TelefoneCliente").ToString()
            txtDiaCadastro.Text = Format(.Item("DiaCadastro"), "dd/MM/yyyy")
            If IsDBNull(.Item("NascimentoCliente")) Then
                txtAniversario.Text = ""
            Else
                txtAniversario.Text = Format(.Item("NascimentoCliente"), "dd/MM/yyyy")
            End If
            txtComentario.Text = .Item("Comentario").ToString()
            txtInternet.Text = .Item("Internet").ToString()
            ' A NULL limit or interest rate shows as 0.
            txtLimite.Text = Format(If(IsDBNull(.Item("limite")), 0, .Item("limite")), "###,###,##0.00")
            txtJuros.Text = Format(If(IsDBNull(.Item("juros")), 0, .Item("juros")), "##0.00")
            ' A NULL cnpj marks a CPF client, and the number is padded with zeros to 11 digits, so
            ' 1234567890 shows as 01234567890. Otherwise the CNPJ is shown, padded to 14 digits.
            If IsDBNull(.Item("cnpj")) Then
                rdCPF.Checked = True
                txtCpf.Text = If(IsDBNull(.Item("cpf")), "", Format(.Item("cpf"), "00000000000"))
            Else
                rdCnpj.Checked = True
                txtCpf.Text = Format(.Item("cnpj"), "00000000000000")
            End If
            txtRG.Text = .Item("rg").ToString()
        End With
        ' novoCadastro False marks the shown register as an existing client.
        novoCadastro = False
        lblNovoCadastro.Visible = False
        btnExcluirC.Enabled = True
        btnZerar.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs one statement on its own connection. The Criando methods use it: a CREATE of a table
    ''' that already exists fails, and the table and its rows are left as they are.
    ''' </summary>
    Private Function ExecutarComando(ByVal strSql As String) As Boolean
        ' Errors are swallowed here, and the caller gets only True or False, with no message.
        Dim comando As New OleDbCommand(strSql, myConexao)
        Try
            myConexao.Open()
            comando.ExecuteNonQuery()
        Catch ex As Exception
            Return False
        Finally
            myConexao.Close()
        End Try
        Return True
    End Function

    Public Sub CriandoCliente2new()
        ' As in the other Criando methods, the result is ignored, so a table that already exists
        ' is left as it is.
        ExecutarComando("CREATE TABLE Cliente2 (codcliente LONG, limite DOUBLE, juros SINGLE, cpf DOUBLE, rg TEXT(20), cnpj DOUBLE)")
    End Sub

    Public Sub CriandoAnotar()
        ExecutarComando("CREATE TABLE anotar (codcliente LONG, anotacao MEMO)")
    End Sub

    Public Sub CriandoPrevisaoPagamento()
        ' The column names and the 50-character history match the queries and parameters of the
        ' forecast code in frmMain.Conta.vb.
        ExecutarComando("CREATE TABLE previsao (IdPrevisao COUNTER PRIMARY KEY, CodCliente LONG, " & _
                        "diaPagamento DATETIME, valorPagamento DOUBLE, historicoPagamento TEXT(50))")
    End Sub

    Public Sub CriarTabelaItem()
        ' SELECT * returns these columns in this order. PreencherComboItem reads NomeItem as
        ' column 1, and txtHistorico_SelectedIndexChanged reads ValorItem by name.
        ExecutarComando("CREATE TABLE item (IdItem COUNTER PRIMARY KEY, NomeItem TEXT(45), ValorItem DOUBLE)")
    End Sub

    Public Sub CriandoTipoPagamento()
        ' The SELECT, run as a non-query, is a probe that fails when the column is absent. Only
        ' then is TipoPagamento added, as TEXT(4) to match parTipoPagamento in GravarMovimento.
        If Not ExecutarComando("SELECT TipoPagamento FROM NewMovimento") Then
            ExecutarComando("ALTER TABLE NewMovimento ADD COLUMN TipoPagamento TEXT(4)")
        End If
    End Sub

    Public Sub PreencherComboItem()
        ' Clearing the DataSet first keeps Fill from adding the items again on a second call.
        If dSetItem.Tables.Count > 0 Then dSetItem.Clear()
        Dim comItem As New OleDbCommand("SELECT * FROM item ORDER BY NomeItem", myConexao)
        Try
            myConexao.Open()
            objAdaptador.SelectCommand = comItem
            objAdaptador.Fill(dSetItem, "item")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        ' Items go in the row order of the NomeItem sort, which txtHistorico_SelectedIndexChanged
        ' relies on to map an index to its row. On a database error the list keeps its earlier
        ' items.
        txtHistorico.Items.Clear()
        For i As Integer = 0 To dSetItem.Tables(0).Rows.Count - 1
            txtHistorico.Items.Add(dSetItem.Tables(0).Rows(i).Item(1))
        Next
    End Sub

    Public Sub NewMovimentoDoCliente(ByVal codCliente As Long)
        ' Table 1 holds the movements, after the client list in table 0, and it is cleared only
        ' once it exists.
        If dSetNewMovimento.Tables.Count > 1 Then dSetNewMovimento.Tables(1).Clear()
        Dim strMov As String = "SELECT IdMovimento, DiaMovimento, Historico, Compra, Pagamento, TipoPagamento " & _
                               "FROM NewMovimento WHERE CodCliente=parCodCliente ORDER BY DiaMovimento, IdMovimento"
        Dim comMov As New OleDbCommand(strMov, myConexao)
        comMov.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = codCliente
        Try
            myConexao.Open()
            objAdaptador.SelectCommand = comMov
            objAdaptador.Fill(dSetNewMovimento, "Movimento")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Exit Sub
        Finally
            myConexao.Close()
            ' The cursor is reset to the default on both success and failure.
            Cursor.Current = Cursors.Default
        End Try

        ' The flag keeps dGridViewMovimento_SelectionChanged from loading rows into the editor
        ' while the grid is bound and formatted.
        NotClickGridItem = True
        dGridViewMovimento.DataSource = dSetNewMovimento.Tables(1)
        With dGridViewMovimento
            ' Columns are addressed by position, which follows the SELECT list: IdMovimento is
            ' hidden and Compra is titled Venda.
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Data"
            .Columns(1).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(2).HeaderText = "Histórico"
            .Columns(3).HeaderText = "Venda"
            .Columns(4).HeaderText = "Pagamento"
            .Columns(5).HeaderText = "Tipo"
            .Columns(3).DefaultCellStyle.Format = "###,###,##0.00"
            .Columns(4).DefaultCellStyle.Format = "###,###,##0.00"
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .ClearSelection()
        End With
        NotClickGridItem = False

        ' The totals skip NULL amounts. Example: purchases of 100 and 50 and a payment of 30 give
        ' dblSaldo 120, the amount the client owes.
        Dim totalVenda, totalPagamento As Double
        For Each linha As DataRow In dSetNewMovimento.Tables(1).Rows
            If Not IsDBNull(linha("Compra")) Then totalVenda += CDbl(linha("Compra"))
            If Not IsDBNull(linha("Pagamento")) Then totalPagamento += CDbl(linha("Pagamento"))
        Next
        dblSaldo = totalVenda - totalPagamento
        lblTotalVenda.Text = Format(totalVenda, "###,###,##0.00")
        lblTotalPagamento.Text = Format(totalPagamento, "###,###,##0.00")
        txtSaldo.Text = Format(dblSaldo, "###,###,##0.00")
        ' O crédito disponível segue o saldo. O Fill acima pode ter posto a primeira linha no
        ' editor (SelectionChanged): ele volta a ser um movimento novo.
        Call LimiteDisponivel()
        btnNovoM.PerformClick()
    End Sub

    ''' <summary>
    ''' This uses row 0 of dSetCadastro for the limit and the monthly rate, and with no register row
    ''' both stay 0. dblSaldo must be current, as NewMovimentoDoCliente sets it just before calling.
    ''' </summary>
    Public Sub LimiteDisponivel()
        Dim limite, juros As Double
        If dSetCadastro.Tables.Count > 0 AndAlso dSetCadastro.Tables(0).Rows.Count > 0 Then
            With dSetCadastro.Tables(0).Rows(0)
                If Not IsDBNull(.Item("limite")) Then limite = CDbl(.Item("limite"))
                If Not IsDBNull(.Item("juros")) Then juros = CDbl(.Item("juros"))
            End With
        End If
        lblLimite.Text = Format(limite, "###,###,##0.00")
        ' Example: a limit of 500 and a balance of 120 leave 380 available. The rate is monthly,
        ' so 3 shows as 0.10 a day and 36 a year.
        lblDisponivel.Text = Format(limite - dblSaldo, "###,###,##0.00")
        lblJurosDia.Text = Format(juros / 30, "##0.00")
        lblJurosMes.Text = Format(juros, "##0.00")
        lblJurosAno.Text = Format(juros * 12, "##0.00")
        ' The interest calculator button appears only for a positive rate.
        picJuros.Visible = juros > 0
    End Sub

    Public Sub PrevisaoPagamento(ByVal codCliente As Long)
        ' The forecast list is table 0 of dSetPagamento, and it is cleared so Fill does not add
        ' the rows again.
        If dSetPagamento.Tables.Count > 0 Then dSetPagamento.Tables(0).Clear()
        Dim strPrev As String = "SELECT IdPrevisao, CodCliente, diaPagamento, valorPagamento, historicoPagamento " & _
                                "FROM previsao WHERE CodCliente=parCodCliente ORDER BY diaPagamento"
        Dim comPrev As New OleDbCommand(strPrev, myConexao)
        comPrev.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = codCliente
        Try
            myConexao.Open()
            objAdaptador.SelectCommand = comPrev
            objAdaptador.Fill(dSetPagamento, "Previsao")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        dGridPagamento.DataSource = dSetPagamento.Tables(0)
        With dGridPagamento
            ' IdPrevisao and CodCliente stay in the table but are hidden, and
            ' dGridPagamento_SelectionChanged still reads IdPrevisao by name.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderText = "Data"
            .Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns(3).HeaderText = "Valor"
            .Columns(3).DefaultCellStyle.Format = "###,###,##0.00"
            .Columns(4).HeaderText = "Histórico"
            ' With no row selected, dGridPagamento_SelectionChanged returns at its count check and
            ' the fields are not filled from the list.
            .ClearSelection()
        End With
    End Sub

    Public Sub MostrarAnotacao(ByVal codCliente As Long)
        Dim comNota As New OleDbCommand("SELECT anotacao FROM anotar WHERE codcliente=parCodCliente", myConexao)
        comNota.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = codCliente
        Try
            myConexao.Open()
            ' ExecuteScalar gives Nothing when the client has no anotar row and DBNull when the
            ' note is NULL. Both show as empty text, and a database error also just empties it.
            Dim nota As Object = comNota.ExecuteScalar()
            txtAnotar.Text = If(nota Is Nothing OrElse IsDBNull(nota), "", nota.ToString())
        Catch ex As Exception
            txtAnotar.Text = ""
        Finally
            myConexao.Close()
        End Try
    End Sub

    Public Function GetNewCliente() As Long
        ' This returns the highest client code in Cliente.
        Dim comCod As New OleDbCommand("SELECT MAX(CodCliente) FROM Cliente", myConexao)
        Try
            myConexao.Open()
            ' On an empty table MAX gives NULL, which Convert.ToInt64 cannot convert, so it lands
            ' in the Catch and the result is 0. Finally closes the connection after the Return.
            Return Convert.ToInt64(comCod.ExecuteScalar())
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Return 0
        Finally
            myConexao.Close()
        End Try
    End Function

    ''' <summary>
    ''' Saves the shown register of intCodCliente with the field rules of SalvarNovoCadastro. The
    ''' Cliente2 and anotar rows are updated, or inserted when the client has none.
    ''' </summary>
    Public Function SalvarCadastroModificado() As Boolean
        Dim strUpdate1 As String = _
        "UPDATE Cliente SET NomeCliente=parNomeCliente, EnderecoCliente=parEnderecoCliente, Cidade=parCidade, " & _
        "Estado=parEstado, Cep=parCep, TelefoneCliente=parTelefoneCliente, NascimentoCliente=parNascimentoCliente, " & _
        "Comentario=parComentario, Internet=parInternet WHERE CodCliente=parCodCliente"
        Dim cmmdUpdate1 As New OleDbCommand(strUpdate1, myConexao)
        cmmdUpdate1.Parameters.Add("parNomeCliente", OleDbType.VarChar, 45).Value = txtNome.Text
        cmmdUpdate1.Parameters.Add("parEnderecoCliente", OleDbType.VarChar, 45).Value = txtEndereco.Text
        cmmdUpdate1.Parameters.Add("parCidade", OleDbType.VarChar, 45).Value = txtCidade.Text
        cmmdUpdate1.Parameters.Add("parEstado", OleDbType.VarChar, 2).Value = cmbUF.Text
        ' With literals excluded, the text holds only what was typed, and an empty result means no
        ' CEP. The mask is then restored, so a typed CEP is saved with its literals, and an empty
        ' one is saved as an empty string instead of the bare mask.
        txtCep.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim cepVazio As Boolean = (txtCep.Text = "")
        txtCep.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        cmmdUpdate1.Parameters.Add("parCep", OleDbType.VarChar, 9).Value = If(cepVazio, "", txtCep.Text)
        cmmdUpdate1.Parameters.Add("parTelefoneCliente", OleDbType.VarChar, 35).Value = txtTelefone.Text
        ' An empty birthday is stored as NULL. A typed one must pass ValidaDia, and a failure
        ' returns False before anything is written.
        txtAniversario.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        If txtAniversario.Text = "" Then
            cmmdUpdate1.Parameters.Add("parNascimentoCliente", OleDbType.Date).Value = DBNull.Value
        Else
            txtAniversario.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
            If Not ValidaDia(txtAniversario) Then Return False
            cmmdUpdate1.Parameters.Add("parNascimentoCliente", OleDbType.Date).Value = _
                Format(DateValue(txtAniversario.Text), "dd/MM/yyyy")
        End If
        ' Both branches end with the mask restored to include literals, so the field shows its
        ' full text again.
        txtAniversario.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        cmmdUpdate1.Parameters.Add("parComentario", OleDbType.VarChar, 40).Value = txtComentario.Text
        cmmdUpdate1.Parameters.Add("parInternet", OleDbType.VarChar, 45).Value = txtInternet.Text
        ' The parameters are bound by position, so their order follows the placeholders of the
        ' UPDATE, ending with the client code.
        cmmdUpdate1.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = intCodCliente

        Try
            myConexao.Open()
            ' Exactly one Cliente row must change; otherwise nothing more is saved.
            If cmmdUpdate1.ExecuteNonQuery() <> 1 Then
                MsgBox("ERRO! Cadastro NÃO foi alterado.", MsgBoxStyle.Critical, "ERRO...")
                Return False
            End If
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Return False
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try

        Dim limite As Double = 0
        Dim juros As Single = 0
        ' Limit or interest text that does not parse is saved as 0.
        Double.TryParse(txtLimite.Text, limite)
        Single.TryParse(txtJuros.Text, juros)
        ' The document is read as digits only, and empty or non-numeric text leaves documento as
        ' NULL.
        txtCpf.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim strDoc As String = Trim(txtCpf.Text)
        txtCpf.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        Dim documento As Object = DBNull.Value
        Dim dblDoc As Double
        If Double.TryParse(strDoc, dblDoc) Then documento = dblDoc

        Dim strUpdate2 As String = "UPDATE Cliente2 SET limite=parLimite, juros=parJuros, cpf=parCpf, rg=parRg, " & _
                                   "cnpj=parCnpj WHERE codcliente=parCodCliente"
        Dim strInsert2 As String = "INSERT INTO Cliente2 (limite, juros, cpf, rg, cnpj, codcliente) VALUES " & _
                                   "(parLimite, parJuros, parCpf, parRg, parCnpj, parCodCliente)"
        Dim strUpdate3 As String = "UPDATE anotar SET anotacao=parAnotacao WHERE codcliente=parCodCliente"
        Dim strInsert3 As String = "INSERT INTO anotar (anotacao, codcliente) VALUES (parAnotacao, parCodCliente)"
        Try
            myConexao.Open()
            ' The UPDATE runs first and the INSERT runs only when the UPDATE changed no row, so a
            ' client without a Cliente2 row gets one. Exit For stops after the first statement
            ' that touches a row.
            For Each strSql As String In New String() {strUpdate2, strInsert2}
                Dim cmmd2 As New OleDbCommand(strSql, myConexao)
                cmmd2.Parameters.Add("parLimite", OleDbType.Double).Value = limite
                cmmd2.Parameters.Add("parJuros", OleDbType.Single).Value = juros
                ' Only the column of the chosen document type gets the number, and the other is
                ' NULL. Example: with rdCnpj checked and 12345678901234 typed, cnpj gets that
                ' number and cpf is NULL, which ConfigurarCadastro later shows as a CNPJ.
                cmmd2.Parameters.Add("parCpf", OleDbType.Double).Value = If(rdCPF.Checked, documento, DBNull.Value)
                cmmd2.Parameters.Add("parRg", OleDbType.VarChar, 20).Value = Trim(txtRG.Text)
                cmmd2.Parameters.Add("parCnpj", OleDbType.Double).Value = If(rdCnpj.Checked, documento, DBNull.Value)
                cmmd2.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = intCodCliente
                If cmmd2.ExecuteNonQuery() > 0 Then Exit For
            Next
            For Each strSql As String In New String() {strUpdate3, strInsert3}
                ' A blank note is never inserted, so a client without an anotar row still gets
                ' none, while an existing note is updated, here to empty text.
                If strSql Is strInsert3 And Trim(txtAnotar.Text) = "" Then Exit For
                Dim cmmd3 As New OleDbCommand(strSql, myConexao)
                cmmd3.Parameters.Add("parAnotacao", OleDbType.VarChar).Value = Trim(txtAnotar.Text)
                cmmd3.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = intCodCliente
                If cmmd3.ExecuteNonQuery() > 0 Then Exit For
            Next
        Catch ex As Exception
            ' The Cliente update above is already written when this block fails, and False is
            ' returned with that update kept.
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Return False
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try

        MsgBox("Sucesso ao alterar Cadastro.", MsgBoxStyle.Information, "Cadastro Alterado...")
        ' cadastroEditado False marks the register as matching the database again.
        cadastroEditado = False
        Return True
    End Function

End Class
