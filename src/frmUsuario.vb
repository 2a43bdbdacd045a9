' A client-account form that reads clients from a local OleDb database and, for the chosen client,
' shows local purchases and payments with a balance, scheduled payments, and a web address built
' from an encoded access file. It can then fetch that address and show the server's XML answer
' beside the local data. Load fills the client list. Each selection clears and refills the local
' grids, calling MovimentoLocal before PrevisaoPagamentoLocal because the second relies on the
' first having created table 0 of dSetLocal. Both methods and Load share myConexao and
' objAdaptador, opening and closing the connection around each Fill. Option Compare Text makes
' string comparisons, including the server's error codes, ignore case.
Option Compare Text
Imports System.Data
Imports System.IO


Public Class frmUsuario
    ''' <summary>
    ''' Holds one table: CodCliente in column 0 and NomeCliente in column 1. Combo items are added
    ''' in the same row order, so a combo index is also a row index here.
    ''' </summary>
    Private dSetUsuario As New System.Data.DataSet
    ''' <summary>
    ''' Table 0 is "MovLocal" and table 1 is "PagLocal". Both tables persist between selections and
    ''' only have their rows cleared before each refill.
    ''' </summary>
    Private dSetLocal As New System.Data.DataSet
    ''' <summary>
    ''' Filled by btnListar_Click from the XML returned by the site. The first table feeds the
    ''' movement grid and the second feeds the payment grid.
    ''' </summary>
    Private dSetNet As New System.Data.DataSet
    ''' <summary>
    ''' Client code of the current selection. It is used by the upload button and as the client part
    ''' of the site address.
    ''' </summary>
    Private intCodUsuario As Integer

    Private Sub frmUsuario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            myConexao.Open()
            Dim sSQL As String = String.Empty
            ' The result of ValidaKeyME decides between the full client list and only the first 20
            ' clients by name.
            Dim chk As Boolean = ValidaKeyME()
            If chk Then
                sSQL = "SELECT CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
            Else
                sSQL = "SELECT TOP 20 CodCliente,NomeCliente FROM Cliente ORDER BY NomeCliente"
            End If
            Dim command As New System.Data.OleDb.OleDbCommand(sSQL, myConexao)
            objAdaptador.SelectCommand = command
            objAdaptador.Fill(dSetUsuario, "CodNome")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            ' Exit Sub inside the Try still runs the Finally block, so the connection is closed
            ' and the combo stays empty.
            Exit Sub
        Finally
            myConexao.Close()
        End Try

        For r As Integer = 0 To dSetUsuario.Tables(0).Rows.Count - 1
            cmbUsuario.Items.Add(dSetUsuario.Tables(0).Rows(r).Item(1))
        Next

    End Sub

    Private Sub cmbUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUsuario.SelectedIndexChanged
        Dim ind As Integer = cmbUsuario.SelectedIndex
        ' The row is read at the combo's index, which holds only because items were added in row
        ' order with no filtering.
        intCodUsuario = dSetUsuario.Tables(0).Rows(ind).Item(0)
        '----------------------------------------------------------------
        Me.MovimentoLocal(intCodUsuario)
        '-----------------------------------------------------------
        Me.PrevisaoPagamentoLocal(intCodUsuario)
        '----------------------------------------------
        Dim strCodUsuario As String
        '-------------------------------------------------
        '      MOSTRA O SITE A SER ACESSADO
        '-------------------------------------------------------
        Dim pastaDLL As String = Application.StartupPath
        ' The access data is kept as text in this file in the startup folder. If the file is
        ' absent, the Internet/Acesso form has not been filled, and no address is built.
        Dim arqDll As String = pastaDLL & "\access.dll"
        Dim info As New System.IO.FileInfo(arqDll)
        If Not info.Exists Then
            MsgBox("Dados AUSENTES - Site, cód.identificador, senha e login - dados de acesso à Internet." & vbCrLf & " Preencher o formulário no menu Internet/Acesso.", MsgBoxStyle.Information, "Dados inexistentes...")
            Exit Sub
        End If
        Dim Site As String = String.Empty
        Dim strLinha As String = String.Empty
        Try
            ' Encoding.Default is the system ANSI code page. With False, a byte-order mark is not
            ' used to pick the encoding.
            Dim sr As New System.IO.StreamReader(arqDll, System.Text.Encoding.Default, False)
            Try
                ' Only the first line is used. For an empty file, ReadLine gives Nothing and Trim
                ' turns it into an empty string, so the loop does not run and the length check
                ' below shows its message.
                strLinha = sr.ReadLine()
                strLinha = Trim(strLinha)
                Dim strAcesso As String = String.Empty
                ' Each pair of hex digits becomes one character, for example "41" gives &H41 = 65,
                ' which is "A". A non-hex pair makes CInt throw; the empty Catch below absorbs it,
                ' and txtSite is left unchanged.
                For pi As Integer = 1 To Len(strLinha) Step 2
                    strAcesso = strAcesso & Chr(CInt("&H" & Mid$(strLinha, pi, 2)))
                Next
                ' Exactly four comma-separated fields are required. Any comma inside a field
                ' changes the count and leads to the message.
                Dim arrAcesso() As String = strAcesso.Split(",")
                'quatro campos - site, codusuario, login, senha
                If arrAcesso.Length <> 4 Then
                    MsgBox("Dados de acesso PARECEM mal formatados." & vbCrLf & "Redigite seus dados no menu Internet/Acesso.", MsgBoxStyle.Information, "Verificar dados...")
                    Exit Sub
                End If
                Site = arrAcesso(0)
                '------------------------------------------------
                'numero do user, usado no servidor
                Dim numuser As Integer = Convert.ToInt32(arrAcesso(1))
                ' "00#" pads to at least three digits: 7 gives "007", while 1234 stays "1234".
                strCodUsuario = Format(numuser, "00#")
                'numero dos clientes 3 dígitos com zeros
                Dim numcliente As String = Format(intCodUsuario, "00#")
                ' Site is used as a plain prefix, so it must already end where the page name can
                ' follow. For user 5 and client 42, the query becomes user=005042.
                Site = Site & "minhaconta.php?user=" & strCodUsuario & numcliente
                ' When any earlier step throws, this line is not reached, so the box keeps the
                ' address it held before.
                txtSite.Text = Site
            Catch ex As Exception

            Finally
                '   Libera objeto e disco aberto pelo objeto.
                sr.Close()
            End Try
        Catch e1 As Exception
        End Try
        '---------------------------------------------
    End Sub

    Private Sub MostraMovimentoUsuario(ByVal CodUsuario As Integer)

    End Sub


    ''' <summary>
    ''' If the network reports itself available, this returns True without a web request. Only when
    ''' both the network check and IsConnectionAvailable fail is the message shown.
    ''' </summary>
    Private Function ConexaoInternet() As Boolean
        '   Na conexão discada é mais adequado usar essa função do que no cabo.
        Dim Flag As Boolean = My.Computer.Network.IsAvailable
        If Flag = False Then
            Flag = IsConnectionAvailable()
            If Flag = True Then
                Return True
            Else
                MsgBox("Parece haver problemas com a conexão à Internet.", MsgBoxStyle.Information, "Sem conexão...")
                Return False
            End If
        Else
            Return True
        End If
    End Function
    Function IsConnectionAvailable() As Boolean
        ' only recognizes changes RELATED to Internet 
        ' if local word connection is alive but jammed, It doesn't apply
        ' # Checks for connection to Internet (not NEcessarily the Web)
        ' # params: None
        ' # returns: True or False
        Dim objResponse As System.Net.WebResponse = Nothing
        ' # Just Need one Reliable siteurl - Google is best bet for Localization reasons

        Dim objUrl As New System.Uri("http://www.google.com/")

        ' # Setup WebRequest
        Dim objWebReq As System.Net.WebRequest
        ' GetResponse throws WebException for failed connections and for HTTP error statuses, so
        ' both cases return False below.
        objWebReq = System.Net.WebRequest.Create(objUrl)
        Try
            ' # Get Response
            objResponse = objWebReq.GetResponse
            ' # Close Response to free up Resources
            objResponse.Close()
            objWebReq = Nothing
            Return True
        Catch ex As Exception
            ' # Error, WebSite not Available, Close response if required and return False
            If objResponse IsNot Nothing Then
                objResponse.Close()
            End If
            objWebReq = Nothing
            Return False
        End Try
    End Function

    Private Sub frmUsuario_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'ajusta o formulário ao tamanho da tela
        Me.MaximumSize = SystemInformation.PrimaryMonitorSize
        '-------------------------------------------------------
        'este formulário ajusta a resolução a partir de 1024
        'o código sem isso funciona significativamente no
        'tamanho 800 x 600
        If SystemInformation.PrimaryMonitorSize.Width = 800 And _
              SystemInformation.PrimaryMonitorSize.Height = 600 Then
        End If
        '-----------------------------------------------------
        Dim frm As Form = CType(sender, Form)
        '-------------------------------------------------------
        'PANEL DOS GRIDS
        pnlGrid.Height = frm.ClientSize.Height - (pnlSite.Height + pnlSite.Top) - CInt(0.1 * frm.ClientSize.Height)
        ' Assigning a Double to these Integer properties rounds implicitly. With a client height
        ' of 700 and pnlSite spanning 10 to 70, the panel is 700 - 70 - 70 = 560, the movement
        ' grids are 326 and the payment grids are 163.
        dGridMovNet.Height = (0.6 * pnlGrid.Height) - 10
        dGridMovLocal.Height = (0.6 * pnlGrid.Height) - 10

        dGridPagNet.Height = (0.3 * pnlGrid.Height) - 5
        dGridPagLocal.Height = (0.3 * pnlGrid.Height) - 5
        ' The payment grids start below the movement grids, leaving room for the label, which is
        ' then set 3 pixels above them.
        dGridPagNet.Top = dGridMovNet.Top + dGridMovNet.Height + lblPI.Height + 10
        dGridPagLocal.Top = dGridPagNet.Top
        lblPI.Top = dGridPagNet.Top - lblPI.Height - 3
        lblPL.Top = lblPI.Top

        ' With a client width of 1000, the panel is 960 and each grid is 470. The local column
        ' starts 3 pixels right of the Internet column, and its labels and the balance box follow
        ' it.
        pnlGrid.Width = 0.96 * frm.ClientSize.Width
        dGridMovNet.Width = (0.5 * pnlGrid.Width) - 10
        dGridMovLocal.Width = dGridMovNet.Width
        dGridPagNet.Width = dGridMovNet.Width
        dGridPagLocal.Width = dGridMovLocal.Width
        dGridMovLocal.Left = dGridMovNet.Left + dGridMovNet.Width + 3
        dGridPagLocal.Left = dGridMovLocal.Left
        lblML.Left = dGridMovLocal.Left
        lblPL.Left = lblML.Left
        txtSaldo.Left = lblML.Left + lblML.Width + 2
    End Sub

    Public Sub MovimentoLocal(ByVal intCodCliente As Long)

        ' Clear removes only the rows, so the existing "MovLocal" table is reused by Fill below
        ' and stays at index 0.
        Dim nDados As Integer = dSetLocal.Tables.Count
        If nDados > 0 Then
            For r As Integer = 0 To nDados - 1
                dSetLocal.Tables(r).Clear()
            Next
        End If

        Dim strSQLMov As String
        ' Zero purchases or payments come back as a single space, and other values come back as
        ' text formatted by the database, so columns 4 and 5 hold strings. The name parCodCliente
        ' is not a field, so the provider treats it as a parameter, filled by position.
        strSQLMov = "SELECT  NewMovimento.IdMovimento, NewMovimento.CodCliente, " & _
                            "NewMovimento.DiaMovimento, NewMovimento.Historico, " & _
                            "IIf([NewMovimento.Compra]=0, ' ', Format(NewMovimento.Compra, '###,##0.00')) , " & _
                            "IIf([NewMovimento.Pagamento]=0, ' ',Format(NewMovimento.Pagamento, '###,##0.00')), " & _
                            "NewMovimento.TipoPagamento  " & _
                     "FROM  NewMovimento    WHERE(CodCliente = parCodCliente) " & _
                     "ORDER BY DiaMovimento, IdMovimento"


        Dim objCommand As New OleDb.OleDbCommand(strSQLMov, myConexao)
        ' OleDb binds parameters by position, not by name, so this single parameter fills the only
        ' placeholder.
        objCommand.Parameters.Add("parCodCliente", OleDb.OleDbType.Numeric).Value = intCodCliente

        Try
            myConexao.Open()
            objAdaptador.SelectCommand = objCommand
            ' When Fill fails, the grid is not rebound and the balance keeps its earlier value.
            objAdaptador.Fill(dSetLocal, "MovLocal")
        Catch exc As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & exc.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Exit Sub
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try

        ' Grid column indexes follow the SELECT order: Id, CodCliente, date, history, purchase,
        ' payment and type. The two computed columns have no alias, so they are addressed only by
        ' index.
        dGridMovLocal.DataSource = dSetLocal.Tables(0)
        With dGridMovLocal
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke

            .Columns(0).Visible = False 'IdMovimento
            .Columns(1).Visible = False 'CodCliente

            .RowHeadersWidth = 0.03 * .Width
        End With
        '----------------------------------------
        'Id e CodCliente não visíveis
        'IdMovimento, CodCliente, DiaMovimento, Historico, Compra, Pagamento
        'DESCRIÇÃO
        With dGridMovLocal.Columns(2)
            .HeaderText = "Data"
            ' The visible widths add up to 0.9 of the grid, plus 0.03 for row headers, leaving 7%
            ' for borders and the scrollbar.
            .Width = 0.2 * dGridMovLocal.Width
            .DefaultCellStyle.Format = "dd/MM/yyyy"
        End With
        '---------------------------
        'Histórico
        With dGridMovLocal.Columns(3)
            .HeaderText = "Histórico"
            .Width = 0.24 * dGridMovLocal.Width
        End With
        '
        'Compra
        With dGridMovLocal.Columns(4)
            .HeaderText = "Compra"
            .Width = 0.18 * dGridMovLocal.Width
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        'FormaPagamento
        With dGridMovLocal.Columns(5)
            .HeaderText = "Pagamento"
            .Width = 0.18 * dGridMovLocal.Width
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.NullValue = ""
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        'Tipo
        With dGridMovLocal.Columns(6)
            .HeaderText = "Tipo"
            .Width = 0.1 * dGridMovLocal.Width
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        'tira a ordenação nas colunas
        With dGridMovLocal
            ' Sorting is turned off so rows stay in the query order of date, then Id.
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        'Variável acumuladora de compras
        Dim acumCompra As Double = 0
        'Variável acumuladora de Pagamento
        Dim acumPagamento As Double = 0

        'com esse tratamento, não há necessidade de tratar as linhas omitindo últimas ou vazias.
        For t As Integer = 0 To dSetLocal.Tables(0).Rows.Count - 1
            ' Null values and values that trim to empty, such as the space used for zero, are not
            ' summed. The rest are parsed with the current culture, so the database formatting
            ' must use the same group and decimal separators.
            If IsDBNull(dSetLocal.Tables(0).Rows(t).Item(4)) = True Then
            Else
                If IsNothing(dSetLocal.Tables(0).Rows(t).Item(4)) = False Then
                    Dim xValor As String = Trim(dSetLocal.Tables(0).Rows(t).Item(4))
                    If xValor <> "" Then
                        acumCompra = acumCompra + Convert.ToDouble(dSetLocal.Tables(0).Rows(t).Item(4))
                    End If
                End If
            End If
            'pagamento
            If IsDBNull(dSetLocal.Tables(0).Rows(t).Item(5)) = True Then
            Else
                ' Continue For here skips only the payment part, because the purchase was already
                ' added above.
                If IsNothing(dSetLocal.Tables(0).Rows(t).Item(5)) = True Then
                    Continue For
                End If
                Dim xValor As String = Trim(dSetLocal.Tables(0).Rows(t).Item(5))
                If xValor <> "" Then
                    acumPagamento = acumPagamento + Convert.ToDouble(dSetLocal.Tables(0).Rows(t).Item(5))
                End If
            End If
        Next
        'saldo
        Dim Saldo As Double = 0
        ' For example, 150.00 of purchases and 200.00 of payments give -50.00, which is shown in
        ' dark red.
        Saldo = acumCompra - acumPagamento
        If Saldo < 0 Then
            'saldo negativo, mostra em cor vermelha
            txtSaldo.ForeColor = Color.DarkRed
        Else
            txtSaldo.ForeColor = Color.Black
        End If
        txtSaldo.Text = Format(Saldo, "###,###,##0.00")
        dGridMovLocal.ReadOnly = True
    End Sub
    Private Sub PrevisaoPagamentoLocal(ByVal intCodigoCliente As Long)
        dGridPagLocal.ReadOnly = False
        Dim nDados As Integer = dSetLocal.Tables.Count
        ' Table 1 exists only after an earlier successful fill, so the first call has nothing to
        ' clear.
        If nDados > 1 Then
            dSetLocal.Tables(1).Clear()
        End If
        dGridPagLocal.ReadOnly = True

        Dim strSQLPag As String
        ' Situação is 'Vencido' when diaPagamento is earlier than the current date and time, and
        ' empty otherwise.
        strSQLPag = "SELECT IdPrevisao, CodCliente, diaPagamento, valorPagamento, " & _
                    "historicoPagamento,IIF([diaPagamento]<Now, 'Vencido','') AS Situação " & _
                    "FROM(previsao) WHERE(CodCliente = parCodCliente)" & _
                   "ORDER BY diaPagamento"

        Dim objCommand As New OleDb.OleDbCommand(strSQLPag, myConexao)
        objCommand.Parameters.Add("parCodCliente", OleDb.OleDbType.Numeric).Value = intCodigoCliente

        Try
            myConexao.Open()
            objAdaptador.SelectCommand = objCommand
            objAdaptador.Fill(dSetLocal, "PagLocal")
        Catch exc As Exception
            ' A failure here exits silently, leaving the payment grid unchanged.
            Exit Sub
        Finally
            myConexao.Close()
            Cursor.Current = Cursors.Default
        End Try

        ' Index 1 holds "PagLocal" only because MovimentoLocal created table 0 first.
        dGridPagLocal.DataSource = dSetLocal.Tables(1)
        '---------------------
        With dGridPagLocal
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke

            .Columns(0).Visible = False 'IDPrevisão
            .Columns(1).Visible = False 'CodCliente

            .RowHeadersWidth = 0.03 * .Width
        End With
        'Data
        With dGridPagLocal.Columns(2)
            .HeaderText = "Data "
            .Width = 0.2 * dGridPagLocal.Width
            .DefaultCellStyle.Format = "dd/MM/yyyy"
        End With
        ' valor
        With dGridPagLocal.Columns(3)
            .HeaderText = "Valor"
            .Width = 0.2 * dGridPagLocal.Width
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        'descrição
        With dGridPagLocal.Columns(4)
            .HeaderText = "Histórico"
            .Width = 0.3 * dGridPagLocal.Width
        End With
        'Situação
        With dGridPagLocal.Columns(5)
            .HeaderText = "Situação"
            .Width = 0.2 * dGridPagLocal.Width
            ' The whole column is styled. Empty cells show nothing, so only 'Vencido' appears bold
            ' and red.
            .DefaultCellStyle.ForeColor = Color.DarkRed
            .DefaultCellStyle.Font = New Font(dGridPagLocal.Font, FontStyle.Bold)
        End With
        'tira a ordenação nas colunas
        With dGridPagLocal
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        '--------------------------------------------------------------------------------
        Dim acumPagamento As Double = 0
        For t As Integer = 0 To dSetLocal.Tables(1).Rows.Count - 1
            If IsDBNull(dSetLocal.Tables(1).Rows(t).Item(3)) = True Then
                Continue For
            Else
                If IsNothing(dSetLocal.Tables(1).Rows(t).Item(3)) = True Then
                    Continue For
                End If
                Dim xValor As String = Trim(dSetLocal.Tables(1).Rows(t).Item(3))
                If xValor <> "" Then
                    acumPagamento = acumPagamento + Convert.ToDouble(dSetLocal.Tables(1).Rows(t).Item(3))
                End If
            End If
        Next
        dGridPagLocal.ReadOnly = True
    End Sub


    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        If cmbUsuario.SelectedIndex < 0 Then Exit Sub
        ' The current client code is passed on. Nothing is sent when no client is selected.
        frmMain.UploadMovimento(intCodUsuario)
    End Sub

    Private Sub btnListar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListar.Click
        'verifica se o cliente foi selecionado
        If cmbUsuario.SelectedIndex < 0 Then Exit Sub
        'limpa os movimentos de uma possível listagem anterior
        If dSetNet.Tables.Count > 0 Then
            ' The rows are cleared so ReadXml below loads into emptied tables instead of adding to
            ' a previous listing.
            For nd As Integer = 0 To dSetNet.Tables.Count - 1
                dSetNet.Tables(nd).Clear()
            Next
        End If

        Dim url As String
        url = Trim(txtSite.Text)
        Dim objResponse As System.Net.HttpWebResponse
        Try
            '   let's create a request
            Dim objRequest As System.Net.WebRequest = System.Net.WebRequest.Create(url)
            ' DefaultCredentials sends the Windows logon credentials of the running user if the
            ' server asks for authentication.
            objRequest.Credentials = System.Net.CredentialCache.DefaultCredentials
            ' The request and the implicit cast to HttpWebResponse sit inside the Try, so an empty,
            ' malformed or non-HTTP address also ends in this message.
            objResponse = objRequest.GetResponse
        Catch exErro As Exception
            MsgBox("Site ou conexão inexistente!", MsgBoxStyle.Information, "Site não localizado...")
            Exit Sub
        End Try
        Dim objStream As Stream = objResponse.GetResponseStream()
        Dim objReader As New StreamReader(objStream)
        'le todo o conteudo da resposta
        Dim strResultado As String = objReader.ReadToEnd
        objReader.Close()
        objStream.Close()
        objResponse.Close()
        '-----------------------------------------------------------------------
        Select Case strResultado
            '-------------------
            Case "ERRO1"
                ' The server signals errors by sending one of three codes as the whole body. Under
                ' Option Compare Text these match regardless of case, but any extra whitespace
                ' makes the body fall through to XML parsing.
                MsgBox("Não há movimento disponível na Internet." & vbCrLf & "Contate seu fornecedor do AgendaFiado.", MsgBoxStyle.Information, "Sem Internet...")
                Exit Sub
                '-------------------
            Case "ERRO2"
                MsgBox("Fazer UPLOAD do movimento  para a Internet." & vbCrLf & "Use o menu Internet/Movimento ou Internet/Cliente.", MsgBoxStyle.Information, "Falta o Upload...")
                Exit Sub
                '-------------------
            Case "ERRO3"
                MsgBox("Não há movimento, na Internet, para o usuário selecionado." & vbCrLf & "Use o menu Internet/Cliente para fazer o Upload.", MsgBoxStyle.Information, "Sem movimento...")
                Exit Sub
            Case Else
        End Select
        '---------------------------------------------------------------
        Dim doc As New System.Xml.XmlDocument
        ' With no resolver, LoadXml fetches no external DTDs or entities.
        doc.XmlResolver = Nothing
        '--------------------------------------------------
        'carrega o xml recebedio a partir da strResultado,
        'transfere o xml para o arquivo txt movpagcliente.xml
        'armazena esse arquivo na pasta da aplicação
        'passa para DataSet com o método readxml
        'Mostra o conteudo do dataset no datagrid
        '-------------------------------------------------
        Try
            doc.LoadXml(strResultado)
        Catch ex As Exception
            MsgBox("Resposta do site não reconhecida." & vbCrLf & strResultado, MsgBoxStyle.Information, "Site...")
            Exit Sub
        End Try
        ' The relative name puts the file in the current working directory. With a Nothing
        ' encoding, the writer uses UTF-8.
        Dim writer As New System.Xml.XmlTextWriter("movpagcliente.xml", Nothing)
        writer.Formatting = System.Xml.Formatting.Indented
        doc.Save(writer)
        writer.Close()

        ' ReadXml infers tables from the XML structure. The code expects at least two, with
        ' movements first and payments second, and Tables(1) throws if the answer yields only one.
        dSetNet.ReadXml("movpagcliente.xml")
        ' Binding through the DataSet with a DataMember table name shows that table.
        dGridMovNet.DataSource = dSetNet
        dGridMovNet.DataMember = dSetNet.Tables(0).TableName
        dGridMovNet.Refresh()

        dGridPagNet.DataSource = dSetNet
        dGridPagNet.DataMember = dSetNet.Tables(1).TableName
        dGridPagNet.Refresh()

    End Sub

End Class
