Option Compare Text

Imports System.IO
Imports System.Text

Public Class frmAcesso

    ''' <summary>
    ''' Fills the form from the access file that btnOK_Click writes, if that file exists. It undoes
    ''' that save by turning each pair of hex digits into one character, then splitting the result
    ''' into site, code, password and login.
    ''' </summary>
    Private Sub frmAcesso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim nomearq As String
        Dim caminho As String
        Dim arq As System.IO.FileInfo
        Dim info As System.IO.StreamReader

        caminho = Application.StartupPath
        ' This is the same path btnOK_Click writes to, so this file is the only state the two
        ' handlers share.
        nomearq = caminho & "\access.dll"
        arq = New System.IO.FileInfo(nomearq)

        ' Login and password are cleared before the existence check, so a missing file leaves them
        ' empty while site and code keep their designer values.
        txtLogin.Text = String.Empty
        txtSenha.Text = String.Empty

        Dim strPassaCod As String
        Dim arrTxt() As String
        Dim intI As Integer
        Dim strTexto As String
        Dim strCodigoId As String
        Dim strSenha As String
        Dim strLogin As String
        Dim strSite As String

        If (arq.Exists = False) Then
            Exit Sub
        End If

        strPassaCod = String.Empty

        ' Carrega dados para obter configurações
        ' **********************************************
        Try
            ' If the file cannot be opened, the outer Catch swallows the error and the form stays
            ' as cleared above.
            info = New StreamReader(nomearq, System.Text.Encoding.Default, False)
            Try
                strPassaCod = info.ReadLine
                strPassaCod = Trim(strPassaCod)

                ' The stored line should be one unbroken hex string. A space only raises a
                ' warning, and decoding still goes on.
                arrTxt = strPassaCod.Split(" ")
                If (arrTxt.Length > 1) Then
                    MsgBox("Dados de acesso PARECEM mal formatados." & vbCrLf & "Espaço e vírgula não são aceitos." & vbCrLf & "Contate o provedor dos dados caso não consiga acessar seus dados.", _
                           vbInformation, "Verificar dados...")
                End If

                System.Array.Clear(arrTxt, 0, arrTxt.Length)

                strTexto = String.Empty
                ' Each step reads two characters, so "412C" gives Chr(&H41) and then Chr(&H2C),
                ' which is "A,". An odd trailing digit is parsed alone. A non-hex pair makes CInt
                ' throw into the inner Catch.
                For intI = 1 To Len(strPassaCod) Step 2
                    strTexto &= Chr(CInt("&H" & Mid(strPassaCod, intI, 2)))
                Next

                arrTxt = strTexto.Split(",")

                ' Exactly four comma-separated fields are required, matching the line built in
                ' btnOK_Click. Any other count stops before any field is filled.
                If (arrTxt.Length <> 4) Then
                    MsgBox("Dados de acesso PARECEM mal formatados." & vbCrLf & "Preencha novamente os dados." & vbCrLf & "Clique em OK.", _
                            vbInformation, "Preencher dados...")
                    Return
                End If

                ' The field order is site, code, password, login, the same order as strPassaCod in
                ' btnOK_Click.
                strSite = arrTxt(0)
                strCodigoId = arrTxt(1)
                strSenha = arrTxt(2)
                strLogin = arrTxt(3)


                txtSite.Text = strSite
                txtCodigo.Text = strCodigoId
                txtSenha.Text = strSenha
                txtLogin.Text = strLogin

            Catch bException As Exception
                ' A decoding error quietly ends loading, and fields set earlier keep their values.
                Exit Sub
            Finally
                ' This also runs on Return and Exit Sub, so the reader is closed on every path
                ' once it is open.
                info.Close()
            End Try

        Catch eException As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Validates the four fields, joins them with commas, encodes the line with CodificarStringHex
    ''' and overwrites the file read by frmAcesso_Load.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim intCodigoId As Short
        Dim strSenha As String
        Dim strLogin As String
        Dim strSite As String
        Dim strPassaCod As String
        Dim strTexto As String
        Dim caminho As String
        Dim nomearq As String
        Dim arq As System.IO.FileStream
        Dim info As System.IO.StreamWriter
        Dim arrTxt() As String
        Dim arrTxt2() As String


        Try
            ' Short.Parse throws on empty, non-numeric or too-large input such as "40000". The
            ' Catch reports that with the same message as the range check.
            intCodigoId = Short.Parse(Trim(txtCodigo.Text))
            ' Only 1 to 999 is accepted, so "0" and "1000" are both rejected.
            If (intCodigoId > 0) And (intCodigoId < 1000) Then
                ' Está ok
            Else
                MsgBox("Código identificador deve estar entre 1 e 999" & vbCrLf & "O provedor dos dados deve fornecer o código.", _
                       vbInformation, "Código inválido...")
                txtCodigo.Focus()
                txtCodigo.SelectAll()
                txtCodigo.SelectionStart = 0
                Exit Sub
            End If
        Catch eException As Exception
            MsgBox("Código identificador deve estar entre 1 e 999" & vbCrLf & "O provedor dos dados deve fornecer o código.", _
                       vbInformation, "Código inválido...")
            txtCodigo.Focus()
            txtCodigo.SelectAll()
            txtCodigo.SelectionStart = 0
            Exit Sub
        End Try

        strSenha = Trim(txtSenha.Text)
        ' The comma separates fields in the saved line, and a space is flagged on load. A split on
        ' both therefore yields more than one piece when either character appears.
        arrTxt = strSenha.Split(" "c, ","c)

        If (arrTxt.Length > 1) Then
            MsgBox("Espaço e vírgula não são aceitos." & vbCrLf & "O provedor dos dados deve fornecer a senha e login.", _
                   vbInformation, "Senha inválida...")
            txtSenha.Focus()
            txtSenha.SelectAll()
            txtSenha.SelectionStart = 0
            Exit Sub
        End If

        strLogin = Trim(txtLogin.Text)
        arrTxt2 = strLogin.Split(" "c, ","c)

        If (arrTxt2.Length > 1) Then
            MsgBox("Espaço e vírgula não são aceitos." & vbCrLf & "O provedor dos dados deve fornecer a senha e login.", _
                   vbInformation, "Login inválido...")
            txtLogin.Focus()
            txtLogin.SelectAll()
            txtLogin.SelectionStart = 0
            Exit Sub
        End If

        strSite = Trim(txtSite.Text)

        ' The site may contain spaces but not commas, because a comma would add a fifth field and
        ' loading would then reject the file.
        If strSite.Contains(",") Then
            MsgBox("Vírgula não é aceita no site.", vbInformation, "Site inválido...")
            txtSite.Focus()
            Exit Sub
        End If

        ' A blank site after Trim is replaced by the default address.
        If (strSite = String.Empty) Then
            strSite = "http://www.provedor.example/fiado"
        End If

        strPassaCod = strSite & "," & CStr(intCodigoId) & "," & strSenha & "," & strLogin

        strTexto = CodificarStringHex(strPassaCod)

        caminho = Application.StartupPath
        nomearq = caminho & "\access.dll"


        Try
            ' FileMode.Create truncates any existing file, so each save fully replaces the
            ' previous data.
            arq = New System.IO.FileStream(nomearq, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            info = New StreamWriter(arq)
            info.WriteLine(strTexto)
            info.Close()

        Catch eException As Exception
            MsgBox("ERRO ao tentar gravar seus dados de acesso à Internet." & vbCrLf & _
                     "Se o erro persistir entre em contato com o provedor dos dados." & vbCrLf & _
                     eException.Message, MsgBoxStyle.Critical, "ERROR...")
            Return
        Finally

            ' Closes the writer if the write failed after it was created.
            If info IsNot Nothing Then info.Close()
        End Try

        MsgBox("Seus dados de acesso à Internet foram gravados com Sucesso!.", _
                         vbInformation, "Dados salvos...")

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
