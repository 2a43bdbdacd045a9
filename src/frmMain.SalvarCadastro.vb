' Loads one client's registration and account list from an OLE DB database into shared DataSets,
' and saves the client form as a new or modified record. Saving starts in btnSalvarC_Click, which
' checks the name, birthday and postal code, then calls SalvarNovoCadastro or
' SalvarCadastroModificado depending on novoCadastro and intCodCliente. After a save it reloads
' the code/name list into cmbNome and reselects the saved client. Every query opens the shared
' myConexao just before use and closes it in Finally, so each method expects the connection closed
' on entry, and the queries share objAdaptador by swapping its SelectCommand. The masked boxes are
' toggled between ExcludePromptAndLiterals, to test for blank input, and IncludePromptAndLiterals,
' for the stored text.
Option Compare Text

Imports System.Data
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the "DadosCliente" table with the Cliente row joined to its cliente2 row for
    ''' intCodCliente, then copies the second column of the first result row into txtNome.
    ''' </summary>
    Public Sub DataSetDadosCliente()
        ' Cuidar para não duplicar Dataset
        If dSetCadastro.Tables.Count > 0 Then
            ' Clearing the existing table before Fill makes Fill reload the same "DadosCliente"
            ' table instead of appending a second copy of the rows.
            dSetCadastro.Tables(0).Clear()
        End If
        ' Preenche Dataset - DadosCliente
        Dim strDadosCliente As String = _
        "SELECT Cliente.*, cliente2.* FROM Cliente " & _
        "LEFT JOIN cliente2 ON Cliente.CodCliente=cliente2.CodCliente WHERE Cliente.CodCliente=parCodCliente"
        Dim comDadosCliente As New OleDbCommand(strDadosCliente, myConexao)
        ' OleDb binds parameters by the order they are added, not by name; parCodCliente is the
        ' only placeholder in the query.
        comDadosCliente.Parameters.Add("parCodCliente", OleDbType.Numeric).Value() = intCodCliente
        Try
            myConexao.Open()
            objAdaptador.SelectCommand = comDadosCliente

            ' Preenche o DataSet com o Resultado da Consulta SQL
            objAdaptador.Fill(dSetCadastro, "DadosCliente")

        Catch e As Exception
            MsgBox(e.Message & vbCrLf & _
                                        "Banco de dados não pode ser aberto." & vbCrLf & _
                                        "Avise ao administrador do sistema.", MsgBoxStyle.Critical, _
                                        "Banco de dados...")
            ' Exit Sub still runs the Finally block, so the connection is closed on the error path
            ' too, but the name box is then left unchanged.
            Exit Sub
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try
        'Carrega Dados deste Cliente
        Me.txtNome.Text = dSetCadastro.Tables(0).Rows(0).Item(1).ToString()

    End Sub
    ''' <summary>
    ''' Fills "ContasCliente" in dSetMovimento with the settled flag, id and date of each account of
    ''' intCodCliente, ordered by id.
    ''' </summary>
    Public Sub DataSetContasCliente()

        ' Cuidar para não duplicar Dataset
        If dSetMovimento.Tables.Count > 1 Then
            ' Index 1 is cleared on the assumption that ContasCliente is the second table in
            ' dSetMovimento, after the table at index 0.
            dSetMovimento.Tables(1).Clear()
        End If
        Dim strConta As String = _
        "SELECT Liquidada,IdConta,DiaConta  FROM Conta WHERE CodCliente=parCodCliente ORDER BY IdConta"
        Dim comConta As New OleDbCommand(strConta, myConexao)
        comConta.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = intCodCliente

        Try
            myConexao.Open()
            objAdaptador.SelectCommand = comConta

            ' Preenche o DataSet com o Resultado da Consulta SQL
            objAdaptador.Fill(dSetMovimento, "ContasCliente")

        Catch e As Exception
            MsgBox("ERRO ao criar/preencher a DataTable ContasCliente." & vbCrLf & _
                e.Message, MsgBoxStyle.Critical, "Erro no DataTable ContasCliente...")
            Exit Sub
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Validates the form, saves it as new or modified, then rebuilds cmbNome and selects the saved
    ''' client in it.
    ''' </summary>
    Private Sub btnSalvarC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarC.Click
        ' Se não digitou Nome do Cliente/Raz. Social  Retorna 
        If txtNome.Text.Length <= 0 Or Trim(txtNome.Text) = "" Then
            ' Trim also rejects a name made only of spaces, which the length test alone would
            ' accept.
            MsgBox("Obrigatório o Nome do Cliente!", MsgBoxStyle.Critical, "Corrigir...")
            txtNome.Focus()
            Exit Sub
        End If

        Dim aniversarioVazio As Boolean = False

        '' Valida txtAniversário se não estiver em branco
        Dim boolResultado As Boolean
        ' With prompts and literals excluded, Text holds only the typed digits, so an untouched
        ' birthday mask reads as an empty string.
        txtAniversario.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        If txtAniversario.Text = "" Then
            aniversarioVazio = True
        End If
        If Not aniversarioVazio Then
            ' ValidaDia decides whether a typed birthday is acceptable; on failure the text is
            ' selected and focus returned so the user can correct it before any save.
            boolResultado = ValidaDia(txtAniversario)
            If boolResultado Then

            Else
                'retorno o foco para o campo de aniversario
                'e seleciono todo o texto, para o usuario corrigir.
                txtAniversario.SelectAll()
                txtAniversario.Focus()
                Exit Sub
            End If
        End If


        ' Restores the full masked text, with separators, which SalvarNovoCadastro expects when it
        ' reads the birthday again.
        txtAniversario.TextMaskFormat = MaskFormat.IncludePromptAndLiterals

        ' Grava um valor válido em txtCep se não estiver em branco
        Dim cepVazio As Boolean = False
        ' Same blank test as the birthday: digits only, so an empty CEP mask reads as "".
        txtCep.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        If txtCep.Text = "" Then
            txtCep.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
            cepVazio = True
        End If

        If Not cepVazio Then
            Dim I64 As Int64
            Try
                ' The CEP digits are read as a number so the lower bound can be tested
                ' numerically.
                I64 = Convert.ToInt64(txtCep.Text)
                ' Eight digits "00999999" give 999999 and are rejected, while "01000000" gives
                ' 1000000 and is accepted.
                If I64 < 1000000 Then
                    ' CEP deve ser maior que 01000-000
                    MsgBox("CEP deve ser maior que 01000-000. Corrija, por favor.", MsgBoxStyle.Information, "Corrigir CEP...")
                    txtCep.SelectAll()
                    txtCep.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
                ' Digits that do not convert to Int64 are replaced by "-" and the save goes on.
                txtCep.Text = "-"
            End Try
        End If

        'Salva Cadastro - Novo ou Alterado
        Dim boolSalvo As Boolean
        ' A new record requires novoCadastro with no code yet; any nonzero code goes to the modify
        ' path. With novoCadastro False and code 0, boolSalvo stays False and the handler exits
        ' without saving.
        If novoCadastro = True And intCodCliente = 0 Then
            boolSalvo = SalvarNovoCadastro()
        ElseIf intCodCliente <> 0 Then
            boolSalvo = SalvarCadastroModificado()
        End If
        If Not boolSalvo Then
            Exit Sub
        End If

        ' Se chegou aqui, guardou dados sem erro
        ' Logo, pode alterar contexto, deixando de armazenar
        lblNovoCadastro.Visible = False
        'se salvo entao a rotina salvar cadastro é vdd
        salvarCadastro = True

        '' Recarrega ComboBox para acessar Novo ou Atualizado Cliente

        ''ComboBox de Movimento - Cliente
        Dim strLeqCodigoNome As String
        ' When serialValido is False only the first 20 clients by name are loaded, so a saved
        ' client outside those 20 is not reselected below.
        If serialValido Then
            strLeqCodigoNome = "SELECT CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
        Else
            strLeqCodigoNome = "SELECT TOP 20 CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
        End If

        Dim comLeqCodigoNome As New OleDbCommand(strLeqCodigoNome, myConexao)

        ' Cuidar para não duplicar Dataset
        If dSetNewMovimento.Tables.Count > 0 Then
            ' Clears the old code/name rows so Fill into "CodNome" does not add the list a second
            ' time.
            dSetNewMovimento.Tables(0).Clear()
        End If

        Try
            myConexao.Open()
            objAdaptador.SelectCommand = comLeqCodigoNome

            ' Preenche o DataSet com o Resultado da Consulta SQL
            objAdaptador.Fill(dSetNewMovimento, "CodNome")

        Catch ex As Exception
            MsgBox("Erro de acesso ao Banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO de acesso...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        ' For a modified record the code to reselect is the current intCodCliente.
        Dim codCliente As Long = intCodCliente

        If novoCadastro Then

            ' A new client's code is taken as the largest CodCliente in the table, which assumes
            ' the row just inserted has the highest code.
            Dim strcodCadastro As String = "SELECT MAX(CodCliente)FROM Cliente"
            Dim comCodigoCadastro As New OleDbCommand(strcodCadastro, myConexao)
            Try
                myConexao.Open()
                codCliente = Convert.ToInt32(comCodigoCadastro.ExecuteScalar())
            Catch ex As Exception
                ' If the lookup fails the code falls back to intCodCliente, which is 0 on the
                ' new-record path, so no item matches and nothing is selected.
                codCliente = intCodCliente
            Finally
                myConexao.Close()
                Cursor.Current = Cursors.Default
            End Try
            'clienteRecemIncluido serve verificar se é novo cliente neste cadastro
            'a ultima alteração consultada só é atualizada(pelo load dok) se for true
            'e, neste caso, continua true até retornar para false no final deste segundo if
            clienteRecemIncluido = True
        End If

        ' Recarrega ComboNome com Nova Relação de CodCliente - NomeCliente

        If cmbNome.Items.Count > 0 Then
            ' The combo is refilled from scratch so its item indexes line up with the row indexes
            ' of the CodNome table.
            cmbNome.Items.Clear()
        End If
        Dim i As Integer

        ' Each name is added before its code is compared, so SelectedIndex = i always points to
        ' the item just added.
        For i = 0 To dSetNewMovimento.Tables(0).Rows.Count - 1
            cmbNome.Items.Add(dSetNewMovimento.Tables(0).Rows(i).Item(1))
            'comparando CODcliente para manter cliente no campo
            If CInt(dSetNewMovimento.Tables(0).Rows(i).Item(0)) = codCliente Then
                ' cmbNomeMouseDown is set before changing the selection so the combo's own
                ' handlers treat it as a user choice.
                cmbNomeMouseDown = True     'carrega o cliente salvo, como escolhido na lista
                Me.cmbNome.SelectedIndex = i
                Me.cmbNome.SelectedItem = Me.DisplayRectangle
                ' Triggers the btnNovoM click handler for the client just selected, while
                ' clienteRecemIncluido is still True for a new client.
                btnNovoM.PerformClick()
            End If

        Next
        ' Resets the new-record flags only after the combo has been rebuilt, so the next save is
        ' treated as a modification.
        clienteRecemIncluido = False
        lblNovoCadastro.Visible = False
        novoCadastro = False
        cmbNome.Focus()

    End Sub
    ''' <summary>
    ''' Inserts the Cliente row, then the Cliente2 row and the optional anotar row under the code
    ''' from GetNewCliente. Returns False when any of the inserts fails.
    ''' </summary>
    Public Function SalvarNovoCadastro() As Boolean


        ' Column and parameter lists must stay in the same order, since OleDb fills placeholders
        ' by position in the order parameters are added below.
        Dim strInsert1 As String = _
       "INSERT INTO Cliente (" & _
       " NomeCliente, EnderecoCliente, Cidade, Estado, Cep, TelefoneCliente, DiaCadastro," & _
       " NascimentoCliente, Comentario, Internet " & _
                    ")VALUES (" & _
       "parNomeCliente, parEnderecoCliente, parCidade, parEstado, parCep, parTelefoneCliente," & _
       " parDiaCadastro, parNascimentoCliente, parComentario, parInternet)"

        Dim cmmdInsert1 As New OleDbCommand(strInsert1, myConexao)

        ' The VarChar sizes are the longest text each parameter will send; longer box text is cut
        ' to that size.
        cmmdInsert1.Parameters.Add("parNomeCliente", OleDbType.VarChar, 45).Value() = txtNome.Text
        cmmdInsert1.Parameters.Add("parEnderecoCliente", OleDbType.VarChar, 45).Value() = txtEndereco.Text
        cmmdInsert1.Parameters.Add("parCidade", OleDbType.VarChar, 45).Value() = txtCidade.Text
        cmmdInsert1.Parameters.Add("parEstado", OleDbType.VarChar, 2).Value() = cmbUF.Text

        ' A blank CEP is stored as ""; otherwise the masked text with its separators, such as
        ' "01000-000", which fits the 9-character size.
        txtCep.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        If txtCep.Text = "" Then
            cmmdInsert1.Parameters.Add("parCep", OleDbType.VarChar, 9).Value() = ""
        Else
            txtCep.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
            cmmdInsert1.Parameters.Add("parCep", OleDbType.VarChar, 9).Value() = txtCep.Text
        End If


        cmmdInsert1.Parameters.Add("parTelefoneCliente", OleDbType.VarChar, 35).Value() = txtTelefone.Text
        ' The registration day is sent as a day/month/year text string, not a Date value, for the
        ' Date parameter.
        cmmdInsert1.Parameters.Add("parDiaCadastro", OleDbType.Date).Value() = Format(Now, "dd/MM/yyyy")


        ' A blank birthday is stored as DBNull rather than as a date.
        txtAniversario.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        If txtAniversario.Text = "" Then
            cmmdInsert1.Parameters.Add("parNascimentoCliente", OleDbType.Date).Value() = DBNull.Value
        Else
            txtAniversario.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
            ' The birthday is validated again here, so this function returns False without
            ' inserting when ValidaDia rejects it.
            If Not ValidaDia(txtAniversario) Then Return False
            Dim ANIVERSARIO As Date
            ' DateValue parses the masked text with the current culture; the result is then sent
            ' as a dd/MM/yyyy string.
            ANIVERSARIO = DateValue(txtAniversario.Text)
            cmmdInsert1.Parameters.Add("parNascimentoCliente", OleDbType.Date).Value() = Format(ANIVERSARIO, "dd/MM/yyyy")
        End If

        cmmdInsert1.Parameters.Add("parComentario", OleDbType.VarChar, 40).Value() = txtComentario.Text
        cmmdInsert1.Parameters.Add("parInternet", OleDbType.VarChar, 45).Value() = txtInternet.Text

        Dim numLin As Integer
        Try
            myConexao.Open()
            numLin = 1
            numLin = cmmdInsert1.ExecuteNonQuery()
            ' Exactly one inserted row counts as success; any other count shows an error and
            ' returns False.
            If Not numLin = 1 Then
                MsgBox("ERRO! Cadastro NÃO foi incluído.", MsgBoxStyle.Critical, "ERRO...")
                Return False
            End If
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Return False
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try

        '~~~~FINALIZOU ABA CADASTRODOCLIENTE
        'PASSOU PARA O SEGUNDO INSERT A QUAL SE RELACIONAN
        'AS DUAS TABELAS COM O CODIGO NO CADASTRO RECEM INSERIDO
        'OBS - IMPORTANTE RECUPERAR O CODCLIENTE APÓS ESTE PRIMEIRO INSERT
        Dim CodCliente As Long

        ' The code from GetNewCliente is the foreign key for both the Cliente2 and anotar inserts,
        ' so it must be read after the first insert has been committed.
        CodCliente = GetNewCliente()

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Dim dblLimiteV As Double
        Dim sngJurosV As Single
        Dim dblCpfV As Double
        Dim strDoc As String

        Dim strInsert2 As String = _
       "INSERT INTO Cliente2 (" & _
       "codcliente, limite, juros, cpf, rg, cnpj" & _
                    ")VALUES (" & _
       "parCodCliente, parLimite, parJuros, parCpf, parRg, parCnpj)"

        Dim cmmdInsert2 As New OleDbCommand(strInsert2, myConexao)
        cmmdInsert2.Parameters.Add("parCodCliente", OleDbType.Numeric).Value() = CodCliente
        ' Each Add sits after its Parse inside the Try, so a parse failure adds nothing and the
        ' Catch adds exactly one parameter. This keeps the positional order intact, with blank or
        ' non-numeric text stored as 0.
        Try
            dblLimiteV = Double.Parse(txtLimite.Text)
            cmmdInsert2.Parameters.Add("parLimite", OleDbType.Double).Value() = dblLimiteV
        Catch ex As Exception
            cmmdInsert2.Parameters.Add("parLimite", OleDbType.Double).Value() = 0
        End Try

        Try
            sngJurosV = Single.Parse(txtJuros.Text)
            cmmdInsert2.Parameters.Add("parJuros", OleDbType.Single).Value() = sngJurosV
        Catch ex As Exception
            cmmdInsert2.Parameters.Add("parJuros", OleDbType.Single).Value() = 0
        End Try
        'Verifica o tipo de documento selecionado
        strDoc = String.Empty
        ' Only the typed digits are kept for the document number; the mask format is restored
        ' right after.
        txtCpf.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        strDoc = Trim(txtCpf.Text)
        txtCpf.TextMaskFormat = MaskFormat.IncludePromptAndLiterals

        ' The same digits go to parCpf or parCnpj depending on the checked radio button; the other
        ' column gets DBNull. Text that does not parse also stores DBNull.
        If rdCPF.Checked() = True Then
            Try
                dblCpfV = Double.Parse(strDoc)
                cmmdInsert2.Parameters.Add("parCpf", OleDbType.Double).Value() = dblCpfV
            Catch ex As Exception
                cmmdInsert2.Parameters.Add("parCpf", OleDbType.Double).Value() = DBNull.Value
            End Try
        Else
            cmmdInsert2.Parameters.Add("parCpf", OleDbType.Double).Value() = DBNull.Value
        End If
        ' parRg is added between parCpf and parCnpj to match the cpf, rg, cnpj order of the column
        ' list.
        cmmdInsert2.Parameters.Add("parRg", OleDbType.VarChar, 20).Value() = Trim(txtRG.Text)
        If rdCnpj.Checked() = True Then
            Try
                dblCpfV = Double.Parse(strDoc)
                cmmdInsert2.Parameters.Add("parCnpj", OleDbType.Double).Value() = dblCpfV
            Catch ex As Exception
                cmmdInsert2.Parameters.Add("parCnpj", OleDbType.Double).Value() = DBNull.Value
            End Try
        Else
            cmmdInsert2.Parameters.Add("parCnpj", OleDbType.Double).Value() = DBNull.Value
        End If

        Dim numLin2 As Integer
        ' Unlike the first insert, the row count is not checked here; only an exception returns
        ' False. Each insert opens and closes the connection on its own, so rows from earlier
        ' inserts stay when a later one fails.
        Try
            myConexao.Open()
            numLin2 = cmmdInsert2.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Return False
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try



        ' Se chegou aqui, guardou dados de cliente, inclusive tabela CLIENTES2 .
        ' segundo INSERT
        ''~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        'inserçao de uma nota se o cliente informar
        If Not Trim(txtAnotar.Text) = "" Then
            ' The note is inserted only when txtAnotar holds text other than spaces; the VarChar
            ' parameter has no size, so the full trimmed text is sent.
            Dim strInsert3 As String = _
       "INSERT INTO anotar (" & _
       "codcliente,anotacao " & _
                    ")VALUES (" & _
       "parCodCliente, parAnotacao)"

            Dim cmmdInsert3 As New OleDbCommand(strInsert3, myConexao)
            cmmdInsert3.Parameters.Add("parCodCliente", OleDbType.Numeric).Value() = CodCliente
            cmmdInsert3.Parameters.Add("parAnotacao", OleDbType.VarChar).Value() = Trim(txtAnotar.Text)

            Dim numLin3 As Integer
            Try
                myConexao.Open()
                numLin3 = cmmdInsert3.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
                Return False
            Finally
                myConexao.Close()
                Cursor.Current = Cursors.Default
            End Try

        End If


        ' cadastroEditado is cleared only after every insert has succeeded.
        MsgBox("Sucesso ao incluir Cadastro.", MsgBoxStyle.Information, "Cadastro Incluído...")
        cadastroEditado = False
        Return True

    End Function
    ''' <summary>
    ''' Inserts the Cliente row using a Provincia column and the masked CEP as typed, then reloads
    ''' the name list and selects the first entry starting with the saved name.
    ''' </summary>
    Public Function OLDDSalvarNovoCadastro() As Boolean
        Cursor.Current = Cursors.WaitCursor

        Dim strInsert1 As String
        strInsert1 = _
         "INSERT INTO Cliente " & _
         " (NomeCliente, EnderecoCliente, " & _
         " Cidade, Provincia, Cep, TelefoneCliente, DiaCadastro, NascimentoCliente," & _
         " Comentario, Internet) VALUES" & _
         "(parNomeCliente, parEnderecoCliente, parCidade, parProvincia, parCep, parTelefoneCliente, parDiaCadastro, parNascimentoCliente, parComentario, " & _
         "parInternet)"

        Dim cmmdInsert1 As New OleDbCommand(strInsert1, myConexao)

        cmmdInsert1.Parameters.Add("parNomeCliente", OleDbType.VarChar, 45).Value() = txtNome.Text
        cmmdInsert1.Parameters.Add("parEnderecoCliente", OleDbType.VarChar, 45).Value() = txtEndereco.Text
        cmmdInsert1.Parameters.Add("parCidade", OleDbType.VarChar, 45).Value() = txtCidade.Text
        cmmdInsert1.Parameters.Add("parProvincia", OleDbType.VarChar, 2).Value() = cmbUF.Text
        cmmdInsert1.Parameters.Add("parCep", OleDbType.VarChar, 10).Value() = txtCep.Text
        cmmdInsert1.Parameters.Add("parTelefoneCliente", OleDbType.VarChar, 35).Value() = txtTelefone.Text
        cmmdInsert1.Parameters.Add("parDiaCadastro", OleDbType.Date).Value() = Format(Now, "dd/MM/yyyy")

        ' Here the birthday is treated as blank only when its text, with whatever mask format is
        ' current, trims to "".
        If Trim(txtAniversario.Text) = "" Then
            cmmdInsert1.Parameters.Add("parNascimentoCliente", OleDbType.Date).Value() = DBNull.Value
        Else
            ' A date DateValue cannot parse shows the expected formats, selects the text and
            ' returns False before any insert.
            Try
                Dim Nascimento As Date
                Nascimento = DateValue(txtAniversario.Text)
                cmmdInsert1.Parameters.Add("parNascimentoCliente", OleDbType.Date).Value() = Nascimento
            Catch ex As Exception
                MsgBox("Data incorreta. Use o formato:" & vbCrLf & _
                                    "dd/mm/yyyy ou dd/mm/yy" & vbCrLf & _
                                    "ou deixe em branco.", MsgBoxStyle.Critical, "Data com formato incorreto...")
                txtAniversario.SelectAll()
                txtAniversario.Focus()
                Return False
            End Try
        End If


        cmmdInsert1.Parameters.Add("parComentario", OleDbType.VarChar, 40).Value() = txtComentario.Text
        cmmdInsert1.Parameters.Add("parInternet", OleDbType.VarChar, 45).Value() = txtInternet.Text

        ' Only an exception from the insert returns False; the affected row count is not checked
        ' here.
        Dim numLin As Integer
        Try
            myConexao.Open()
            numLin = cmmdInsert1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "ATENÇÃO: Cadastro NÃO incluido!!", MsgBoxStyle.Critical, "ERRO em Salvar Cadastro...")
            Return False
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try

        ' Recarrega ComboNome com Nova Relação de CodCliente - NomeCliente
        Dim strLeqCodigoNome As String = "SELECT CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
        Dim comLeqCodigoNome As New OleDbCommand(strLeqCodigoNome, myConexao)

        Try
            myConexao.Open()
            objAdaptador.SelectCommand = comLeqCodigoNome

            ' Preenche o DataSet com o Resultado da Consulta SQL
            dSetMovimento.Tables(0).Clear()
            ' Table 0 of dSetMovimento is cleared before Fill so the CodNome rows replace the old
            ' list.
            objAdaptador.Fill(dSetMovimento, "CodNome")

        Catch e As Exception
            ' The client was already inserted, so a failure while reloading the list still returns
            ' True and leaves the combo unchanged.
            Return True
        Finally

            myConexao.Close()
        End Try

        ' The combo is refilled with names only, in the same order as the CodNome rows.
        cmbNome.Items.Clear()

        Dim i As Integer
        For i = 0 To dSetMovimento.Tables(0).Rows.Count - 1
            cmbNome.Items.Add(dSetMovimento.Tables(0).Rows(i).Item(1))
        Next

        Dim nomes As Integer
        ' FindString returns the first item starting with the saved name, ignoring case; it
        ' returns -1 when none matches, which clears the selection.
        nomes = cmbNome.FindString(txtNome.Text)
        cmbNome.SelectedIndex = nomes
        Return True
    End Function

End Class
