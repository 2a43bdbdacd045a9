Option Compare Text

Imports System.IO
Imports System.Text

''' <summary>
''' Tela de entrada de senha de acesso ao sistema
''' </summary>
Public Class frmSenhaMaster

    Private tabClicada As Boolean

    Private Sub frmSenhaMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        '
        'Verificar se já foi criada uma senha inicial
        '-----------------------------------------------------------------
        s = LerSenha() 'este é o resultado da leitura atual do arquivo autor.dll
        If s = strSenhaMaster Then
            Me.pnlSenha.Visible = False
            Me.pnlSenhaInicial.Visible = True
        Else
            Me.pnlSenha.Visible = True
            Me.pnlSenhaInicial.Visible = False
        End If
        senhaMasterOk = False 'para começar a pedir senha e validar senha digitada
        '
        txtSenha.Focus()
        txtSenha.Select()
        '
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.txtSenha.Text = ""
        Me.txtSenha1.Text = ""
        Me.txtSenha2.Text = ""
        'indicar que não houve alterações de senha
        senhaMasterOk = False
        Me.Close() 'sai sem fazer nada
    End Sub
    '

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim Senha As String
        If Trim(Me.txtSenha.Text) = "" Then
            Return
        End If
        Dim OK As Boolean
        Dim strSenha As String = String.Empty
        'primeiro validar a senha principal
        '-----------------------------------
        strSenha = Trim(Me.txtSenha.Text)
        OK = False
        If strSenha.Length >= 6 Then
            If strSenha.Length <= 17 Then
                OK = True
                Senha = strSenha
            End If
        End If
        If Not OK Then
            MsgBox("Senha deve ter entre 6 e 17 caracteres/números.", MsgBoxStyle.Information, "Corrigir senha...")
            Me.txtSenha.SelectAll()
            Me.txtSenha.SelectionStart = 0
            'operação cancelada
            Me.txtSenha.Focus()
            Return
        End If
        '--------------------------------------------------------------
        'Verificar se já foi criada uma senha inicial
        '-----------------------------------------------------------------
        'Se ainda não foi, é preciso digitar a nova senha e repetir.
        Dim s As String = LerSenha() 'este é o resultado da leitura atual do arquivo autor.dll
        OK = (s = strSenhaMaster)
        If OK Then
            '   nada
        Else
            'a senha atual digitada deve conferir com a gravada em disco
            If Not ValidaSenha(CodificarSenha(strSenha)) Then
                Me.txtSenha.SelectAll()
                Me.txtSenha.SelectionStart = 0
                'operação cancelada
                Me.txtSenha.Focus()
                Return
            End If
            Dim st As String = Trim(Me.txtSenha1.Text)
            If st.Length >= 6 And st.Length <= 17 Then
                'ok
            Else
                MsgBox("Senha deve ter entre 6 e 17 caracteres/números.", MsgBoxStyle.Information, "Corrigir senha...")
                Me.txtSenha1.SelectAll()
                Me.txtSenha1.SelectionStart = 0
                'operação cancelada
                Me.txtSenha1.Focus()
                Return
            End If
            Dim sr As String = Trim(Me.txtSenha2.Text)
            'nova senha e repetir devem estar iguais
            If st <> sr Then
                MsgBox("Corrigir Nova Senha e Repetir Nova Senha - devem ser iguais.", MsgBoxStyle.Information, "Corrigir nova senha...")
                Me.txtSenha1.SelectAll()
                Me.txtSenha1.SelectionStart = 0
                'operação cancelada
                Me.txtSenha1.Focus()
                Return
            End If
            Senha = sr 'igual a st
        End If

        '4 - nova senha(capturada) - repetir senha 
        '   => codificar e gravar
        Dim dadosEntrada2 As String = String.Empty
        'Vamos codificar a senha
        '-----------------------------------------------------------------------
        '
        For i As Integer = 1 To Len(Senha)
            dadosEntrada2 &= Hex(Asc(Mid(Senha, i, 1)))
        Next
        'gravar a nova senha em disco
        '-----------------------------------------------------------------------
        '
        Dim OkWrite = GravarSenha(dadosEntrada2)
        If OkWrite = True Then
            MsgBox("Nova Senha gravada com sucesso!!", vbInformation, "Gravar senha...")
            Me.txtSenha.Text = ""
            Me.txtSenha1.Text = ""
            Me.txtSenha2.Text = ""
            Me.Close()
        Else
            Me.txtSenha.Focus()
            '
        End If
    End Sub

    Private Sub btnOk_ClickOLD(ByVal sender As Object, ByVal e As EventArgs)
        '1.1 validar a senha principal.
        '------------------------------------------
        'não podem existir senhas fracas ou fora dos critérios
        Dim ok As Boolean = CriticarSenha(Trim(Me.txtSenha.Text))
        If Not ok Then 'não tem o formato correto 
            Me.txtSenha.Focus()
            Me.txtSenha.SelectAll()
            Return
        End If
        '2 - codificar a senha de entrada
        '----------------------------------------
        '
        Dim dadosEntrada As String = String.Empty
        dadosEntrada = CodificarSenha(Trim(Me.txtSenha.Text))
        '
        If Trim(Me.txtSenha.Text) = "<senha-master>" Then
            'gravar a nova senha em disco
            '-----------------------------------------------------------------------
            '
            Dim OkWrite = GravarSenha(dadosEntrada)
            If Not OkWrite Then
                Me.txtSenha.Focus()
                Return
            End If
            'operação validada => limpar
            '------------------------------
            Me.txtSenha.Text = ""
            Me.txtSenha1.Text = ""
            Me.txtSenha2.Text = ""
            Me.Close()
        Else
            If Me.pnlSenhaInicial.Visible Then 'primeira senha(inicial)
                'gravar a nova senha em disco
                '-----------------------------------------------------------------------
                '
                Dim OkWrite = GravarSenha(dadosEntrada)
                If Not OkWrite Then
                    Me.txtSenha.Focus()
                    Return
                End If
                MsgBox("Senha gravada com sucesso!" & vbCrLf & "Reinicie  o programa." & vbCrLf & _
                "Será exigida a entrada da senha de acesso.", vbInformation, "Senha incluída...")
                'operação validada => limpar
                '------------------------------
                Me.txtSenha.Text = ""
                Me.txtSenha1.Text = ""
                Me.txtSenha2.Text = ""
                Me.Close()
            End If
            '3 => validar a senha de entrada com o que está gravado em disco.
            '----------------------------------------------
            ok = ValidaSenha(dadosEntrada)
            If Not ok Then
                Me.txtSenha.Focus()
                Me.txtSenha.SelectAll()
                Return
            End If
        End If

        '4 - nova senha(capturada) - repetir senha 
        '   => codificar e gravar
        Dim st As String = Trim(Me.txtSenha1.Text)
        Dim sr As String = Trim(Me.txtSenha2.Text)

        ok = ModificarSenha(st, sr)
        '
        If Not ok Then
            Return
        End If
        Me.txtSenha.Text = ""
        Me.txtSenha1.Text = ""
        Me.txtSenha2.Text = ""
        Me.Close()
    End Sub

    Function CriticarSenha(ByVal senha As String) As Boolean
        Dim tam As Integer
        'senha : mínimo de 6 e máximo de 14 caracteres (letras e números)
        '
        '
        tam = Trim(senha).Length
        If tam > 14 Or tam < 6 Then
            'mensagem de erro caso tente fazer entrada com senha fora da formatação exigida
            '---------------------------------------------------------
            MsgBox("A senha deve ter de 6 a 14 caracteres.", MsgBoxStyle.Information, "Senha inválida...")

            Return False 'não está ok
        Else
            Return True
        End If
        '
    End Function


    Function GravarSenha(ByVal senha As String) As Boolean

        Dim objFileInfo As System.IO.FileInfo
        Dim fName As String
        Dim objFileStream As System.IO.FileStream
        Dim objStreamWriter As System.IO.StreamWriter

        Dim appPath = System.Windows.Forms.Application.StartupPath
        fName = appPath & "\autor.dll"
        objFileInfo = New FileInfo(fName)
        Try 'gravar a senha (já codificada antes da chamada desta rotina de gravação)
            objFileStream = New FileStream(fName, FileMode.Create, FileAccess.Write) 'criar o arquivo para gravar senha
            'Declare and create a StreamWriter object to write to the file
            objStreamWriter = New StreamWriter(objFileStream)
            'Add some text to the file (ie: Write a line of text)
            objStreamWriter.WriteLine(senha)
            '
            Return True
        Catch ex As Exception
            MsgBox("ERRO ao gravar a senha(GravarSenha)." & vbCrLf & _
                            "O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "ERROR...")
            Return False
        Finally
            'Close the file
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
        End Try
    End Function

    'para gravar a senha codificada
    Function CodificarSenha(ByVal senha As String) As String
        'criptografar senha
        'entrada = string senha2codificar ; retorno string codificada
        '--------------------------------------------------
        Dim dadosEntrada As String = String.Empty
        For i As Integer = 1 To senha.Length
            dadosEntrada &= Hex(Asc(Mid(senha, i, 1)))
        Next
        Return dadosEntrada
    End Function

    Function ValidaSenha(ByRef hexSenha As String) As Boolean
        'ler o arquivo da senha e validar - comparar com o arquivo de senha lido em disco
        Dim sSenha As String 'para receber a senha lida no arquivo de autores
        Dim objFileInfo As System.IO.FileInfo
        Dim fName As String
        Dim appPath = System.Windows.Forms.Application.StartupPath
        fName = appPath & "\autor.dll"
        objFileInfo = New FileInfo(fName)
        If Not objFileInfo.Exists Then
            MsgBox("Senha inválida.", MsgBoxStyle.Information, "Senha...")
            Return False 'não existe
        End If
        '
        'verifica a igualdade das senhas digitadas pelo usuário (codificada)
        'para ler o arquivo com a senha codificada
        '-------------------------------------------------------------------------
        sSenha = String.Empty
        '
        '
        'ler o arquivo com a senha codificada para validação do acesso.
        Try
            Dim sr As StreamReader = New StreamReader(fName, Encoding.Default, False)
            Try
                sSenha = sr.ReadLine() 'só vai existir uma linha com a senha codificada
                sSenha = Trim(sSenha)
                'compara a senha codificada
                '-------------------------------
                If sSenha = hexSenha Then
                    Return True
                End If
                MsgBox("Senha inválida.", MsgBoxStyle.Information, "Senha...")
                Return False
            Catch ex As Exception
                Return False
            Finally
                sr.Close()
            End Try
        Catch ex As Exception
            Return False
        End Try

    End Function

    Function ModificarSenha(ByVal senha1 As String, ByVal senha2 As String) As Boolean
        'é necessário fazer o processo de validação antegermente, inclusive a digitação de repetição da senha.
        '-----------------------------------------------------------------------------------------
        '
        'senha 1 e senha 2 são iguais?  
        '--------------------------
        '1 - um dos campos está em branco ?
        Dim ok As Boolean
        If Trim(senha1) = "" Or Trim(senha2) = "" Then
            If Trim(senha2) = Trim(senha1) Then 'as duas senhas estão em brancos
                'a senha é igual à original existente e caso tenha sido cadastrada, está ok.
                '========================
                senhaMasterOk = True
                Return True
            Else
                MsgBox("Preencher a nova senha e repetir." & vbCrLf & "Ou as deixe em branco.", _
                                    MsgBoxStyle.Information, "Modificar senha...")
                Me.txtSenha1.Focus()
                Me.txtSenha1.SelectAll()
                Return False
            End If
        Else 'os 2 textos estão preenchidos 
            If Trim(senha1) <> Trim(senha2) Then
                MsgBox("Os textos -Nova senha- e -Repetir nova senha- estão diferentes." & vbCrLf & _
                "Preencher os 2 textos com a mesma senha. Ou deixe-os em branco.", MsgBoxStyle.Information, _
                "Modificar senha...")
                Me.txtSenha1.Focus()
                Me.txtSenha1.SelectAll()
                Return False

            Else ' os 2 textos estão iguais
                'devem estar na faixa de 6-14 caracteres
                '------------------
                ok = CriticarSenha(Trim(senha1))
                If Not ok Then
                    Me.txtSenha1.Focus()
                    Me.txtSenha1.Select()
                    Return False
                End If
                'não podem existir senhas fracas ou fora dos critérios
                ok = CriticarSenha(Trim(senha2))
                If Not ok Then
                    Me.txtSenha2.Focus()
                    Me.txtSenha2.Select()
                    Return False
                End If
            End If
            '
        End If
        '
        '====================================================================
        'Tudo certo até aqui, agora vamos codificar e gravar a senha
        '----------------------------------------------------------------------
        '3 - => codificar e gravar no arquivo
        Dim dadosEntrada2 As String = String.Empty
        dadosEntrada2 = CodificarSenha(Trim(senha1))
        'gravar a nova senha em disco
        '-----------------------------------------------------------------------
        '
        ok = GravarSenha(dadosEntrada2)
        If ok Then
            MsgBox("Senha modificada com sucesso!", MsgBoxStyle.Information, "Senha modificada...")
        Else
            MsgBox("ERRO ao tentar modificar a senha!" & vbCrLf & "Tente modificar na próxima vez que executar o programa.", _
            MsgBoxStyle.Information, "Erro na tentativa de mudar a senha...")
        End If
        senhaMasterOk = True
        Return True
        '
    End Function

    Private Sub btnOk_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles btnOk.PreviewKeyDown
        Me.tabClicada = False
        If e.KeyCode = System.Windows.Forms.Keys.Tab Then
            Me.tabClicada = True
        End If
    End Sub
    ''

    Private Sub btnOk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Leave
        If Me.tabClicada Then 'se a tecla pressionada é TAB
            Me.tabClicada = False
            Me.btnOk.PerformClick()
        End If
    End Sub
    ''

    Private Sub btnOk_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnOk.KeyPress
        Select Case e.KeyChar
            Case ChrW(13) 'se ENTER
                'simula click
                '--------------------
                Me.btnOk.PerformClick()
                Return
            Case Else
                '-> nada
        End Select
    End Sub
    '
    Private Sub txtSenha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSenha.KeyPress
        Select Case e.KeyChar
            Case ChrW(13) 'se ENTER
                'passa o foco para o botão OK
                '--------------------
                Me.btnOk.Focus()
                Return
            Case Else
                '-> nada
        End Select
    End Sub


End Class
