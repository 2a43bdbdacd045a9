' Runs the main form's startup, screen layout and keyboard entry. On load it allows only one
' running copy, creates or reads the config file, checks the password and the license files, then
' fills cmbNome with client names from the database file and builds the working tables. A client
' is loaded only when cmbNomeMouseDown marks the selection as the user's, after offering to save a
' register edit flagged by cadastroEditado. Date and money boxes share KeyDown/KeyPress handlers
' linked through nonNumberEntered: KeyDown, which runs first, decides whether a key is allowed,
' and KeyPress rebuilds the text. Money is handled as whole cents shown with two decimals.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridView

Partial Public Class frmMain
    Inherits Form

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Forces the form to the primary monitor's size, then fits pnlMain to the client area with
    ''' 10-pixel margins. The inner panels are laid out only on screens wider than 1024 pixels. Each
    ''' one is placed from the values just given to the one before, so the order of the steps
    ''' matters. Example: with a client width of 1264, pnlMain is 1244 wide, cmbNome gets
    ''' Convert.ToInt32(248.8) = 249, and pnlConta starts at 269 with width 1244 - 269 - 10 = 965.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim frm As Form
        Dim clientHt, clientWd As Integer
        Dim altMenor As Double
        Dim largMenor As Double
        ' Each resize sets MaximumSize, Width and Height back to the primary monitor's size, so
        ' dragging the border cannot leave the form larger or smaller than that screen.
        Me.MaximumSize = SystemInformation.PrimaryMonitorSize
        largMenor = SystemInformation.PrimaryMonitorSize.Width
        altMenor = SystemInformation.PrimaryMonitorSize.Height
        If largMenor = 800 And altMenor = 600 Then
        End If
        Me.Width = Convert.ToInt32(largMenor)
        Me.Height = Convert.ToInt32(altMenor)
        ' The handler is bound to Me.Resize, so sender is this form and ClientSize is the area
        ' inside its borders.
        frm = CType(sender, Form)
        clientWd = frm.ClientSize.Width
        clientHt = frm.ClientSize.Height
        pnlMain.Width = clientWd - 20
        pnlMain.Left = 10
        If pnlMain.Left < 0 Then pnlMain.Left = 5
        ' The panel's height is whatever lies below its own Top, less a 10-pixel bottom margin.
        pnlMain.Height = clientHt - pnlMain.Top - 10
        ' At 1024 pixels wide or less, the inner panels keep their designer layout and only
        ' pnlMain was resized above.
        If largMenor <= 1024 Then
        Else
            ' cmbNome takes a fifth of pnlMain's width and 60% of its height. pnlConta and
            ' pnlCadastro fill the rest of that band to its right.
            cmbNome.Width = Convert.ToInt32(pnlMain.Width / 5)
            cmbNome.Left = 10
            cmbNome.Height = Convert.ToInt32(pnlMain.Height * 0.6)

            pnlConta.Left = cmbNome.Left + cmbNome.Width + 10
            pnlConta.Width = pnlMain.Width - pnlConta.Left - 10
            pnlConta.Height = cmbNome.Height

            ' pnlPrevisao sits under pnlConta and takes the left half. pnlDown takes the same top
            ' and height and fills the right side.
            pnlPrevisao.Top = pnlConta.Top + pnlConta.Height + 10
            pnlPrevisao.Height = pnlMain.Height - pnlPrevisao.Top - 10
            pnlPrevisao.Left = cmbNome.Left
            pnlPrevisao.Width = Convert.ToInt32(pnlMain.Width / 2.0)

            ' The grid's left margin is 1/40 of the panel width. For example, a 622-pixel panel
            ' gives Convert.ToInt32(15.55) = 16.
            dGridPagamento.Left = Convert.ToInt32(pnlPrevisao.Width / 40)
            dGridPagamento.Width = pnlPrevisao.Width - dGridPagamento.Left - 10

            pnlEditarP.Left = dGridPagamento.Left
            pnlEditarP.Width = Convert.ToInt32(dGridPagamento.Width / 2)
            ' pnlBtnP goes after pnlEditarP with a gap of twice the grid's left margin.
            pnlBtnP.Left = pnlEditarP.Left + pnlEditarP.Width + 2 * pnlEditarP.Left
            txtHistoricoP.Width = pnlEditarP.Width - txtHistoricoP.Left - pnlEditarP.Left

            pnlDown.Top = pnlPrevisao.Top
            pnlDown.Height = pnlPrevisao.Height
            pnlDown.Left = pnlPrevisao.Left + pnlPrevisao.Width + 10
            pnlDown.Width = pnlMain.Width - pnlDown.Left - 10

            pnlRd.Left = 10
            pnlEditarContainer.Left = pnlRd.Left
            pnlEditarContainer.Width = Convert.ToInt32(pnlDown.Width * 0.6)
            ' pnlEditarV keeps its own width and is pushed to the right edge of
            ' pnlEditarContainer.
            pnlEditarV.Left = pnlEditarContainer.Width - pnlEditarV.Width
            pnlBtnV.Left = pnlEditarContainer.Left + pnlEditarContainer.Width + pnlRd.Left

            ' pnlUp and pnlTotal share one width. pnlUp's height must be set before pnlTotal.Top,
            ' because pnlTotal is stacked directly under pnlUp inside pnlConta's height.
            pnlUp.Width = pnlConta.Width - pnlUp.Left - 5
            pnlTotal.Width = pnlUp.Width
            pnlUp.Height = pnlConta.Height - pnlUp.Top - pnlTotal.Height
            pnlTotal.Top = pnlUp.Top + pnlUp.Height

            ' pnlCadastro gets the same left, width and height as pnlConta.
            pnlCadastro.Left = cmbNome.Left + cmbNome.Width + 10
            pnlCadastro.Height = cmbNome.Height
            pnlCadastro.Width = pnlMain.Width - pnlCadastro.Left - 10

            pnlCadastroUp.Height = pnlCadastro.Height - 10
            pnlCadastroUp.Width = Convert.ToInt32(pnlCadastro.Width * 0.7)

            pnlCadastroDown.Top = cmbNome.Top + cmbNome.Height + 10
            pnlCadastroDown.Height = pnlMain.Height - pnlCadastroDown.Top - 10
            pnlCadastroDown.Left = cmbNome.Left
            pnlCadastroDown.Width = pnlMain.Width - 20
            pnlAnotar.Left = 10
            ' pnlAnotar takes 60% of pnlCadastroDown's width, less its own left margin and a fixed
            ' 204 pixels. pnlBtnC is placed just to its right.
            pnlAnotar.Width = Convert.ToInt32(pnlCadastroDown.Width * 0.6) - pnlAnotar.Left - 204
            ' pnlAnotar takes half of pnlCadastroDown's height, counted from its top. pnlInfo
            ' below gets what remains.
            pnlAnotar.Height = Convert.ToInt32(pnlCadastroDown.Height / 2) - pnlAnotar.Top
            txtAnotar.Width = pnlAnotar.Width - txtAnotar.Left - 10
            txtAnotar.Height = pnlAnotar.Height - txtAnotar.Top - 10

            pnlInfo.Left = 10
            pnlInfo.Top = pnlAnotar.Top + pnlAnotar.Height + 10
            pnlInfo.Width = pnlAnotar.Width
            pnlInfo.Height = pnlCadastroDown.Height - pnlInfo.Top - 10

            pnlBtnC.Top = pnlAnotar.Top
            pnlBtnC.Left = pnlAnotar.Left + pnlAnotar.Width + 10

            ' PosicionaPanel runs only after all sizes are set, with the panel name chosen by
            ' focoConta.
            If focoConta Then
                Call PosicionaPanel("conta")
            Else
                Call PosicionaPanel("cadastro")
            End If
        End If
        ' A grade do movimento ocupa o pnlUp, ao lado de picConta.
        dGridViewMovimento.Size = New Drawing.Size(pnlUp.ClientSize.Width - picConta.Width, pnlUp.ClientSize.Height)

    End Sub
    ''' <summary>
    ''' pnlUp's starting height and width, and an offset from pnlConta and pnlDown, are recorded
    ''' before anything else runs.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        topEntradaMovimento = pnlConta.Height - pnlDown.Top
        hInicial = pnlUp.Height                 'tamanho inicial para cabeçalho da conta
        wInicial = pnlUp.Width
        Dim currentPrcs As Process = Process.GetCurrentProcess()
        Dim formId As Integer = currentPrcs.Id
        ' GetProcessesByName also returns this process. More than one match means another copy is
        ' already running, so that copy is activated and this form closes.
        Dim OldProcesses() As Process = Process.GetProcessesByName("AgendaME")
        Dim newProcess As Integer

        If OldProcesses.Length > 1 Then         'verifica se já está rodando
            Dim i As Integer
            For i = 0 To OldProcesses.Length - 1
                ' The loop always exits on its first pass. If the first process listed is this
                ' one, the second is taken; otherwise the first is. With exactly two copies
                ' running, this picks the other copy.
                If formId = OldProcesses(0).Id Then
                    newProcess = OldProcesses(1).Id
                    Exit For
                Else
                    newProcess = OldProcesses(0).Id
                    Exit For
                End If
            Next
            AppActivate(newProcess)
            Me.Close()
        Else
            ' The company fields and the server are emptied first, so they stay empty unless
            ' LerFiadoConfig fills them.
            strNomeEmpresa = String.Empty
            strEndEmpresa = String.Empty
            strInfEmpresa = String.Empty
            strServidor = String.Empty
            Dim strDiretorio = Application.StartupPath
            Dim strConfigFile As String = strDiretorio & "\fiadoConfig.xml"
            Dim infoConfig As New FileInfo(strConfigFile)
            ' A missing fiadoConfig.xml is created from txtConfig's text. Only an existing file is
            ' read by LerFiadoConfig, so a newly written file is not read back during this load.
            If Not infoConfig.Exists Then
                Dim fileConfig As New FileStream(strConfigFile, FileMode.Create, FileAccess.Write)
                Dim swConfig As New StreamWriter(fileConfig)
                Try
                    Dim configLine As String
                    configLine = txtConfig.Text
                    swConfig.WriteLine(configLine)
                Catch ex As Exception
                    MsgBox("FALHA ao tentar criar arquivo de configuração. Avise ao administrador do sistema." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao criar fiadoConfig.xml")
                Finally
                    ' Closing the StreamWriter also closes its FileStream. This runs even when
                    ' writing fails.
                    swConfig.Close()
                End Try
            Else
                Call LerFiadoConfig()
            End If
            Dim senhaAtual As String = LerCriarSenha()
            ' A password equal to strSenhaMaster skips the login dialog. Otherwise frmSenhaCheck
            ' runs modally and must leave its outcome in arrSenha before it closes.
            If senhaAtual = strSenhaMaster Then
                '                            existe senha master
            Else
                '       SE TIVER SENHA
                Dim frmSenha As New frmSenhaCheck
                frmSenha.ShowDialog()
                Dim i As Integer = Convert.ToInt32(arrSenha.GetValue(0))    'senha valida?
                Dim acesso As Integer = Convert.ToInt32(arrSenha.GetValue(1))    'tem permissao?
                Dim usuario As Integer = Convert.ToInt32(arrSenha.GetValue(2))    'código do usuario
                ' Only the permission slot gates access. Any value other than 1 disables the first
                ' two menus and both toolbar buttons, then stops loading with an empty client
                ' list.
                If acesso <> 1 Then
                    MainMenu1.MenuItems(0).Enabled = False
                    MainMenu1.MenuItems(1).Enabled = False
                    tstCadastro.Enabled = False
                    tstContaCorrente.Enabled = False
                    ' formLoading is cleared on each exit from here on: access denied, database
                    ' failure and normal end.
                    formLoading = False
                    Exit Sub
                End If
            End If
            'verificar arquivos dlls
            Dim fuOk As Boolean = VerificarFuthorDll()
            ' ValidaKeyME is called only when both DLL checks pass; otherwise serialValido stays
            ' False.
            Dim autOk As Boolean = VerificarAuthorDll()
            serialValido = False
            If fuOk And autOk Then serialValido = ValidaKeyME()
            ' Without a valid serial, frmShare is shown, serial entry is enabled and the warning
            ' label on frmSerialAtual is made visible. Loading then continues in the limited mode
            ' below.
            If Not serialValido Then
                frmShare.ShowDialog()
                mnuEntrarSerial.Enabled = True
                frmSerialAtual.lblAviso.Visible = True
            End If
            Call ConfigurarNovoCadastro()
            Cursor.Current = Cursors.WaitCursor
            ' The database is fiado.accdb in the startup folder. In this file, myConexao is opened
            ' for each use and closed in Finally.
            sConnString = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source="
            sConnString = sConnString & Application.StartupPath & "/fiado.accdb"  'nome banco de dados
            myConexao.ConnectionString = sConnString
            Try
                myConexao.Open()
                Dim sSQL As String = String.Empty
                ' Without a valid serial, only the first 20 clients in name order are loaded.
                If serialValido Then
                    sSQL = "SELECT CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
                Else
                    sSQL = "SELECT TOP 20 CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
                End If
                Dim command As New OleDbCommand(sSQL, myConexao)
                objAdaptador.SelectCommand = command
                ' The cmbNome loop and cmbNome_SelectedIndexChanged read this data as Tables(0).
                ' They rely on CodNome being the first table and on combo item i matching row i.
                objAdaptador.Fill(dSetNewMovimento, "CodNome")
            Catch ex As Exception
                MsgBox("Banco de dados com problemas." & vbCrLf & ex.Message,
                       MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
                formLoading = False
                Exit Sub
            Finally
                myConexao.Close()
            End Try
            Dim j As Integer
            For j = 0 To dSetNewMovimento.Tables(0).Rows.Count - 1
                ' Column 1 is NomeCliente. Items are added in row order, which keeps the
                ' index-to-row mapping.
                Me.cmbNome.Items.Add(dSetNewMovimento.Tables(0).Rows(j)(1))
            Next
            ConfigurarNovoCadastro()
            Call PosicionaPanel("conta")
            Me.AutoScrollPosition = New Drawing.Point(0, 0)

            CriandoCliente2new()
            CriandoTipoPagamento()
            CriandoAnotar()
            CriandoPrevisaoPagamento()                     'Criando TabelaPagamento
            CriarTabelaItem()                              ' criando TabelaItem

            ' The payment entry is reset to the date mask and to zero in the comma-decimal form
            ' used by the money fields. Its buttons stay disabled until choosing a client enables
            ' btnNovoP.
            Me.txtDiaP.Text = "//"
            Me.txtDinheiroP.Text = "0,00"
            Me.txtHistoricoP.Text = ""
            If dSetPagamento.Tables.Count > 0 Then dSetPagamento.Tables(0).Clear()
            Me.btnNovoP.Enabled = False
            Me.btnSalvarP.Enabled = False
            Me.btnExcluirP.Enabled = False
            Me.btnEfetivar.Enabled = False
            formLoading = False
            PreencherComboItem()
        End If

    End Sub

    ''' <summary>
    ''' Marks the next SelectedIndexChanged as caused by the user, not by code.
    ''' </summary>
    Private Sub cmbNome_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbNome.MouseDown
        cmbNomeMouseDown = True
    End Sub
    Private Sub cmbNome_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNome.SelectionChangeCommitted
        ' Sob o Mono, o clique na lista não gera MouseDown e o índice já mudou: a escolha do
        ' usuário carrega o cliente aqui, e o SelectedIndexChanged que vier depois não a repete.
        cmbNomeMouseDown = True
        cmbNome_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cmbNome_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNome.SelectedIndexChanged
        ' Index changes made from code are ignored; only a selection that follows a mouse press on
        ' cmbNome, the user's choice in the list (SelectionChangeCommitted) or a client just saved
        ' loads a client.
        If Not cmbNomeMouseDown Then
            Exit Sub
        End If
        ' On Yes, a new register with no client code is saved by SalvarNovoCadastro and an
        ' existing one by SalvarCadastroModificado. If neither case applies, salvou keeps its
        ' default False. On No, the edit is simply dropped.
        If cadastroEditado Then          'se o cadastro for modificado?
            Dim result = MsgBox("O cadastro foi modificado." & vbCrLf & "Salvar???", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Salvar cadastro...")
            If result = MsgBoxResult.Yes Then           'salvar?
                Dim salvou As Boolean
                If novoCadastro And intCodCliente = 0 Then      'salvar cadastro?
                    salvou = SalvarNovoCadastro()
                ElseIf intCodCliente <> 0 Then
                    salvou = SalvarCadastroModificado()
                End If
                ' Not saved: the edited register stays on screen, still marked edited.
                If Not salvou Then cmbNomeMouseDown = False : Exit Sub
                cadastroEditado = False
            ElseIf result = MsgBoxResult.No Then
                cadastroEditado = False
            End If
        End If
        Me.btnSalvarM.Enabled = True
        Me.btnNovoM.Enabled = True
        Me.btnExcluirM.Enabled = True
        ' cmbNomeClique stays True while the client loads and is cleared at the end.
        cmbNomeClique = True
        Dim indice As Integer = Me.cmbNome.SelectedIndex                  'pegando cod_cliente
        ' SelectedIndex -1 means no item is chosen, so no client is loaded.
        If indice < 0 Then Exit Sub
        ' The combo index selects the matching CodNome row, and column 0 gives CodCliente. For
        ' example, the third name gives row 2's code.
        intCodCliente = CType(dSetNewMovimento.Tables(0).Rows(indice)(0), Integer)
        Call NewMovimentoDoCliente(intCodCliente)
        ' This test reads dSetNewMovimento.Tables(1) after NewMovimentoDoCliente. If that table
        ' has no rows and the client was not just added, btnExcluirM is disabled.
        If dSetNewMovimento.Tables(1).Rows.Count = 0 And Not clienteRecemIncluido Then
            If Not salvarCadastro Then salvarCadastro = False
            Me.btnExcluirM.Enabled = False             ' não for anotação
            Me.btnSalvarM.Enabled = True             ' não for anotação
            Me.btnNovoM.Enabled = True             ' não for anotação
        End If
        ' The client's data set, register fields, limit and forecast load before a blank payment
        ' entry starts. Notes load before a blank movement entry.
        Call DataSetDadosCliente()
        Call ConfigurarCadastro(intCodCliente)
        Call LimiteDisponivel()
        Call PrevisaoPagamento(intCodCliente)
        ' PerformClick raises Click only on a button that can be selected, so each button is
        ' enabled just before it is clicked.
        Me.btnNovoP.Enabled = True
        btnNovoP.PerformClick()
        Call MostrarAnotacao(intCodCliente)
        Me.btnNovoM.Enabled = True
        btnNovoM.PerformClick()
        ' Setting CurrentCell on column 4 of the last row scrolls the grid to the newest movement.
        ' Deselecting that cell then leaves nothing highlighted.
        Dim total As Integer = dGridViewMovimento.Rows.Count
        If total > 0 Then
            dGridViewMovimento.CurrentCell = dGridViewMovimento.Rows(total - 1).Cells(4)
            dGridViewMovimento.Rows(total - 1).Cells(4).Selected = False
        End If
        cmbNomeClique = False
        ' Clearing the flag means any later index change made from code is ignored until the next
        ' mouse press.
        cmbNomeMouseDown = False
    End Sub

    Private Sub txtDia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
       txtDia.Click, txtAniversario.Click, txtCep.Click, txtDiaP.Click, txtCpf.Click
        ' Putting the caret at the start of the mask makes typing fill the first position.
        Dim controle As MaskedTextBox = CType(sender, MaskedTextBox)
        controle.SelectionStart = 0
    End Sub
    ''' <summary>
    ''' Allows Enter, Backspace, Tab and digits from the top row or the keypad. Any other key is
    ''' marked handled and flagged in nonNumberEntered, so the KeyPress that follows also drops its
    ''' character.
    ''' </summary>
    Private Sub txtDia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
      txtDia.KeyDown, txtAniversario.KeyDown, txtDiaP.KeyDown
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Keys.Enter           'confirmando data...
                ' Sob o Mono, a MaskedTextBox não gera KeyPress: o trabalho do Enter em
                ' txtDia_KeyPress é feito aqui, e SuppressKeyPress evita repeti-lo no Windows.
                e.SuppressKeyPress = True
                ' A KeyPressEventArgs carrying character 13 sends the key through KeyPress's Enter
                ' branch.
                txtDia_KeyPress(sender, New KeyPressEventArgs(ChrW(13)))
                Exit Sub
            Case Keys.Back, Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9     ' numeros...
                ' Pela mesma razão, digitar o aniversário modifica o cadastro já aqui.
                If sender Is txtAniversario Then cadastroEditado = True
                Exit Sub
            Case Keys.Tab
                Exit Sub
            Case Else       'ignorar todo o resto
                e.Handled = True
                nonNumberEntered = True  'tecla inválida...
        End Select
    End Sub
    Private Sub txtDia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
      txtDia.KeyPress, txtAniversario.KeyPress, txtDiaP.KeyPress
        ' Set by txtDia_KeyDown for a rejected key, which always runs before this.
        If nonNumberEntered = True Then
            e.Handled = True
            Exit Sub
        End If
        Dim controle As MaskedTextBox = CType(sender, MaskedTextBox)
        If controle.Name.Equals("txtAniversario") Then
            cadastroEditado = True
        End If
        Dim car As Char = e.KeyChar
        ' Enter moves focus from txtDia to txtHistorico, from txtAniversario to txtLimite, and
        ' from txtDiaP to txtDinheiroP.
        If car = ChrW(13) Then
            If controle.Name.Equals("txtDia") Then
                Dim strDia As String = Trim(controle.Text)
                Try
                    Dim intDia As Integer
                    ' Text containing mask slashes or other non-digits makes Convert.ToInt32
                    ' throw. The text is then left as it is and focus still moves on. Example:
                    ' "050324" gives 50324, and "0#/##/##" turns it into "05/03/24"; "01032024"
                    ' gives "01/03/2024".
                    intDia = Convert.ToInt32(strDia)
                    If strDia.Length = 6 Then
                        controle.Text = Format(intDia, "0#/##/##")
                    ElseIf strDia.Length = 8 Then
                        controle.Text = Format(intDia, "0#/##/####")
                    End If
                Catch ex As Exception
                End Try
                txtHistorico.SelectAll()
                txtHistorico.SelectionStart = 0
                txtHistorico.Focus()
            ElseIf controle.Name.Equals("txtAniversario") Then
                txtLimite.SelectAll()
                txtLimite.SelectionStart = 0
                txtLimite.Focus()
            ElseIf controle.Name.Equals("txtDiaP") Then
                txtDinheiroP.SelectAll()
                txtDinheiroP.SelectionStart = 0
                txtDinheiroP.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Formats a partly typed date left to right by digit count. The count is passed separately
    ''' because leading zeros are lost in the Long. Example: 153 with intLen 3 gives "15/3".
    ''' </summary>
    Private Function FormataDia(ByVal intDia As Long, ByVal intLen As Integer) As String
        Select Case intLen
            Case Is = 8
                Return Format(intDia, "##/##/####")
            Case Is = 7
                Return Format(intDia, "##/##/###")
            Case Is = 6
                Return Format(intDia, "##/##/##")
            Case Is = 5
                Return Format(intDia, "##/##/#")
            Case Is = 4
                Return Format(intDia, "##/##/")
            Case Is = 3
                Return Format(intDia, "##/#")
            Case Is = 2
                Return Format(intDia, "##/")
            Case Else
                Return Format(intDia, "##")
        End Select
    End Function
    ''' <summary>
    ''' Groups the digits from the right, so the year stays whole while digits are removed from the
    ''' front. Example: 1032024 with intLen 7 gives "1/03/2024", and 122024 with intLen 6 gives
    ''' "12/2024".
    ''' </summary>
    Private Function FormataDiaDelete(ByVal intDia As Long, ByVal intLen As Integer) As String
        Select Case intLen
            Case Is = 8
                Return Format(intDia, "##/##/####")
            Case Is = 7
                Return Format(intDia, "#/##/####")
            Case Is = 6
                Return Format(intDia, "##/####")
            Case Is = 5
                Return Format(intDia, "#/####")
            Case Is = 4
                Return Format(intDia, "####")
            Case Is = 3
                Return Format(intDia, "###")
            Case Is = 2
                Return Format(intDia, "##")
            Case Else
                Return Format(intDia, "#")
        End Select
    End Function
    Private Sub txtDinheiro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtDinheiro.Click, txtLimite.Click, txtJuros.Click, txtDinheiroP.Click, txtValorUnitario.Click
        Dim controle As TextBox = CType(sender, TextBox)
        ' Putting the caret after the last character makes new digits go onto the cents end.
        controle.SelectionStart = controle.Text.Length + 1
    End Sub
    Private Sub txtDinheiro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
   txtDinheiro.GotFocus, txtDinheiroP.GotFocus, txtValorUnitario.GotFocus, txtHistorico.GotFocus
        ' The calendar panel is hidden whenever a money field or the history gets focus.
        pnlCalendario.Visible = False
    End Sub
    ''' <summary>
    ''' Backspace with the whole text selected resets it to "0,00" and sets the flag, so KeyPress
    ''' does not remove another digit. A digit with the whole text selected clears the text, so the
    ''' value starts again from that digit. An empty box counts as fully selected.
    ''' </summary>
    Private Sub txtDinheiro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
    txtDinheiro.KeyDown, txtLimite.KeyDown, txtJuros.KeyDown, txtDinheiroP.KeyDown, txtValorUnitario.KeyDown
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Keys.Enter           'confirmando valor...
                Exit Sub
            Case Keys.Back
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                End If
            Case Keys.D0 To Keys.D9     ' numeros...
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If
            Case Keys.NumPad0 To Keys.NumPad9
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If
            Case Keys.Tab
                Exit Sub
            Case Else       'ignorar todo o resto
                nonNumberEntered = True  'tecla inválida...
                e.Handled = True
        End Select
    End Sub
    Private Sub txtDinheiro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
       txtDinheiro.KeyPress, txtLimite.KeyPress, txtJuros.KeyPress, txtDinheiroP.KeyPress, txtValorUnitario.KeyPress
        ' Set by txtDinheiro_KeyDown, which has already run for this key.
        If nonNumberEntered = True Then
            e.Handled = True
            Exit Sub
        End If
        ' Only keys that KeyDown let through mark the limit or the interest rate as a register
        ' edit.
        If CType(sender, TextBox).Name.Equals("txtLimite") Or CType(sender, TextBox).Name.Equals("txtJuros") Then
            cadastroEditado = True
        End If
        ' The text is treated as a count of cents. RetiraFormatacao must return digits only,
        ' because Int64.Parse follows. If it yields "1234", removing the last digit gives 123,
        ' shown as 1,23 with the current culture's separators.
        If e.KeyChar = ChrW(8) Then                 'backspace
            Dim mytext As String = Trim(CType(sender, TextBox).Text)  'tirar espaços
            Dim strValor As String = RetiraFormatacao(mytext)
            Dim intValor As Long
            Dim novoValor As String
            novoValor = strValor.Remove(strValor.Length - 1, 1)         'remover último caracter
            intValor = Int64.Parse(novoValor)          'transformar de string para inteiro
            Dim dinheiro = intValor / 100.0           'calcular 2 casas decimais
            CType(sender, TextBox).Text = Format(dinheiro, "###,###,##0.00")   'string para Label com formataçao
            CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
            e.Handled = True
        ElseIf e.KeyChar = ChrW(13) Then               'enter
            If CType(sender, TextBox).Name.Equals("txtDinheiro") Then
                btnSalvarM.Focus()
                e.Handled = True
            ElseIf CType(sender, TextBox).Name.Equals("txtValorUnitario") Then
                txtDinheiro.SelectAll()
                txtDinheiro.SelectionStart = 0
                txtDinheiro.Focus()
                e.Handled = True
            ElseIf CType(sender, TextBox).Name.Equals("txtLimite") Then
                txtJuros.SelectAll()
                txtJuros.SelectionStart = 0
                txtJuros.Focus()
                e.Handled = True
            ElseIf CType(sender, TextBox).Name.Equals("txtJuros") Then
                btnSalvarC.Focus()
                e.Handled = True
            ElseIf CType(sender, TextBox).Name.Equals("txtDinheiroP") Then
                txtHistoricoP.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar >= "0"c And e.KeyChar <= "9"c Then                       'numero
            Dim digito As Char = e.KeyChar
            Dim mytext As String = Trim(CType(sender, TextBox).Text)  'tirar espaços
            Dim strFinal As String = InsereDigito(digito, mytext)
            Dim doubleValor As Double
            Try
                doubleValor = Convert.ToInt64(strFinal) / 100.0   'passando para double
            Catch ex As Exception
                e.Handled = True
                Exit Sub
            End Try
            CType(sender, TextBox).Text = Format(doubleValor, "###,###,##0.00")
            CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
            e.Handled = True
        Else
            CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
            e.Handled = True
        End If
    End Sub
    Private Sub txtDinheiro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDinheiro.Leave
        If IsInputKey(Keys.Tab) Then            'se foi apertado TAB
        End If
    End Sub
    ''' <summary>
    ''' Leaving txtValorUnitario sends focus to txtDinheiro whenever the form's IsInputKey returns
    ''' False for Tab.
    ''' </summary>
    Private Sub txtValorUnitario_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorUnitario.Leave
        If IsInputKey(Keys.Tab) Then            'se foi apertado TAB
        Else
            txtDinheiro.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The action requires exactly one selected grid row. The record deleted is the one whose id is
    ''' in intIdMovimento, so that field must already hold the chosen movement's id.
    ''' </summary>
    Private Sub btnExcluirM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirM.Click
        Dim intRow As Integer
        Dim myrow As Integer = dGridViewMovimento.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If myrow = 1 Then
            intRow = dGridViewMovimento.SelectedRows(0).Index
        Else
            MsgBox("Selecione um movimento para excluir.", MsgBoxStyle.Information, "Selecione um movimento...")
            Exit Sub
        End If
        Dim result = MsgBox("O movimento selecionado SERÁ EXCLUÍDO!" & vbCrLf & _
                           "Confirma??", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Excluir movimento...")
        If result = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ' OleDb binds parameters by position, not by name. The single added parameter fills
        ' parIdMovimento, which the database treats as an unknown name.
        Dim sSQL As String = "DELETE * FROM NewMovimento WHERE IdMovimento=parIdMovimento"
        Dim command As New OleDbCommand(sSQL, myConexao)
        command.Parameters.Add("parIdMovimento", OleDbType.Integer).Value = intIdMovimento
        Dim retorno As Integer
        Try                                        'deletar movimento do banco de dados
            myConexao.Open()
            ' ExecuteNonQuery returns the number of rows affected, and anything other than one is
            ' reported as a failure. Exit Sub inside Try still runs Finally.
            retorno = command.ExecuteNonQuery                 ' 1 = removido, 0 = nao removeu...
            If retorno <> 1 Then
                MsgBox("Movimento NÃO foi excluído!", MsgBoxStyle.Critical, "ERRO ao excluir Movimento...")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Movimento NÃO foi excluído!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        ' After a successful delete, the client's movements are reloaded and a blank movement
        ' entry is started.
        NewMovimentoDoCliente(intCodCliente)
        btnNovoM.PerformClick()
    End Sub
    ''' <summary>
    ''' Offers the same save prompt as choosing a client. If the save does not succeed, the edited
    ''' register stays on screen; otherwise ConfigurarNovoCadastro is called.
    ''' </summary>
    Private Sub btnNovoC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoC.Click
        If cadastroEditado Then          'se o cadastro for modificado?
            Dim result = MsgBox("O cadastro foi modificado." & vbCrLf & "Salvar???", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Salvar cadastro...")
            If result = MsgBoxResult.Yes Then           'salvar?
                Dim salvou As Boolean
                If novoCadastro And intCodCliente = 0 Then      'salvar cadastro?
                    salvou = SalvarNovoCadastro()
                ElseIf intCodCliente <> 0 Then
                    salvou = SalvarCadastroModificado()
                End If
                If Not salvou Then Exit Sub
                cadastroEditado = False
            ElseIf result = MsgBoxResult.No Then
                cadastroEditado = False
            End If
        End If
        ConfigurarNovoCadastro()
    End Sub 'btnNovoC_Click

End Class 'frmMain
