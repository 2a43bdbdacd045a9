Option Compare Text

Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Modal, so the main form waits until the access data have been entered or edited.
    ''' </summary>
    Private Sub mnuNetAcesso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNetAcesso.Click
        Dim frmAcessoNet As New frmAcesso
        frmAcessoNet.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shown modeless, so the main form stays usable while frmUsuario is open.
    ''' </summary>
    Private Sub mnuMyCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMyCliente.Click
        Dim frmUsuarioNet As New frmUsuario
        frmUsuarioNet.Show()
    End Sub

    ''' <summary>
    ''' Movimento uploads the movements and forecast payments of every client, Clientes those of
    ''' the selected client, to the page upload.php of the site in access.dll, which frmAcesso
    ''' writes as "site,codigo,senha,login" in hex.
    ''' </summary>
    Private Sub mnuNetMovimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNetMovimento.Click, mnuNetCliente.Click
        ' intCodCliente 0 means no client is selected. Only the Clientes item needs a client; the
        ' Movimento item always passes 0 to send every client.
        If sender Is mnuNetCliente And intCodCliente = 0 Then
            MsgBox("Selecione um cliente para fazer o Upload.", MsgBoxStyle.Information, "Cliente não selecionado...")
            Exit Sub
        End If
        UploadMovimento(If(sender Is mnuNetCliente, intCodCliente, 0))
    End Sub

    ' Uploads the client codCliente, or every client when it is 0 (frmUsuario's Upload too).
    Public Sub UploadMovimento(ByVal codCliente As Long)
        ' Any nonzero code, negative included, filters both queries by that client.
        Dim umCliente As Boolean = (codCliente <> 0)
        ' When VerConexao returns False the method stops before any file is read or anything is
        ' sent.
        If Not VerConexao() Then Exit Sub

        Dim arqDll As String = Application.StartupPath & "\access.dll"
        If Not New FileInfo(arqDll).Exists Then
            MsgBox("Dados AUSENTES - Site, cód.identificador, senha e login - dados de acesso à Internet." & vbCrLf & " Preencher o formulário no menu Internet/Acesso.", MsgBoxStyle.Information, "Dados inexistentes...")
            Exit Sub
        End If
        Dim arrAcesso() As String = New String() {}
        ' Encoding.Default is the system ANSI code page, so each hex pair maps to one character in
        ' that page.
        Dim sr As New StreamReader(arqDll, System.Text.Encoding.Default, False)
        Try
            Dim strLinha As String = Trim(sr.ReadLine())
            Dim strAcesso As String = String.Empty
            ' Each pair of hex digits becomes one character, e.g. "41" gives &H41 = 65 and Chr(65)
            ' = "A". An odd length leaves a final single digit that is read alone. A non-hex pair
            ' throws, the empty Catch swallows it, and arrAcesso stays empty so the length check
            ' below rejects the data.
            For pi As Integer = 1 To Len(strLinha) Step 2
                strAcesso = strAcesso & Chr(CInt("&H" & Mid$(strLinha, pi, 2)))
            Next
            ' A field that itself contains a comma yields more than four parts and is refused as
            ' malformed.
            arrAcesso = strAcesso.Split(",")
        Catch ex As Exception
        Finally
            sr.Close()
        End Try
        'quatro campos - site, codusuario, senha, login
        If arrAcesso.Length <> 4 Then
            MsgBox("Dados de acesso PARECEM mal formatados." & vbCrLf & "Redigite seus dados no menu Internet/Acesso.", MsgBoxStyle.Information, "Verificar dados...")
            Exit Sub
        End If

        Dim strMov As String = "SELECT IdMovimento, CodCliente, DiaMovimento, Historico, Compra, Pagamento, TipoPagamento FROM NewMovimento"
        Dim strPrev As String = "SELECT IdPrevisao, CodCliente, diaPagamento, valorPagamento, historicoPagamento FROM previsao"
        If umCliente Then
            ' Access/OleDb binds parameters by position, not by name; the unknown name
            ' parCodCliente is taken as a parameter, and each query has exactly one.
            strMov = strMov & " WHERE CodCliente=parCodCliente"
            strPrev = strPrev & " WHERE CodCliente=parCodCliente"
        End If
        Dim comMov As New OleDbCommand(strMov & " ORDER BY CodCliente, DiaMovimento, IdMovimento", myConexao)
        Dim comPrev As New OleDbCommand(strPrev & " ORDER BY CodCliente, diaPagamento", myConexao)
        If umCliente Then
            comMov.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = codCliente
            comPrev.Parameters.Add("parCodCliente", OleDbType.Numeric).Value = codCliente
        End If
        ' "conta" becomes the root element of the XML, and each filled table name becomes its row
        ' elements.
        Dim dSetUpload As New DataSet("conta")
        Try
            ' Opening explicitly keeps one connection for both Fill calls, and the Finally closes
            ' it even when a Fill fails.
            myConexao.Open()
            objAdaptador.SelectCommand = comMov
            objAdaptador.Fill(dSetUpload, "NewMovimento")
            objAdaptador.SelectCommand = comPrev
            objAdaptador.Fill(dSetUpload, "previsao")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Exit Sub
        Finally
            myConexao.Close()
        End Try
        Dim swDados As New StringWriter
        ' WriteSchema puts the XSD before the data, so the receiver can rebuild column names and
        ' types.
        dSetUpload.WriteXml(swDados, XmlWriteMode.WriteSchema)

        Dim dadosPost As New System.Collections.Specialized.NameValueCollection
        ' File order is site, user code, senha, login, so index 3 goes to "login" and index 2 to
        ' "senha".
        dadosPost.Add("user", arrAcesso(1))
        dadosPost.Add("login", arrAcesso(3))
        dadosPost.Add("senha", arrAcesso(2))
        dadosPost.Add("dados", swDados.ToString())
        Dim strResposta As String
        Dim clienteWeb As New System.Net.WebClient
        Cursor.Current = Cursors.WaitCursor
        Try
            ' The site is joined directly to "upload.php", so it must end with "/". The response
            ' bytes are read as UTF-8.
            strResposta = System.Text.Encoding.UTF8.GetString(clienteWeb.UploadValues(arrAcesso(0) & "upload.php", "POST", dadosPost))
        Catch ex As Exception
            MsgBox("Site ou conexão inexistente!" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Site não localizado...")
            Exit Sub
        Finally
            clienteWeb.Dispose()
            ' The Finally restores the cursor on both the success path and the failure path.
            Cursor.Current = Cursors.Default
        End Try
        ' Only a body equal to "OK" counts as success; Option Compare Text makes "ok" match too.
        ' Anything else, even "OK" with spaces or a line break, is shown as the error text.
        If strResposta = "OK" Then
            MsgBox("Upload realizado com sucesso.", MsgBoxStyle.Information, "Upload...")
        Else
            MsgBox("Upload NÃO realizado." & vbCrLf & strResposta, MsgBoxStyle.Critical, "ERRO no Upload...")
        End If
    End Sub

End Class
