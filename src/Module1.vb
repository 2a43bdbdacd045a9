Option Compare Text
Option Explicit On
Option Strict On
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Holds the program's shared state and helper routines: the connection, DataSets, flags and ids
''' that forms read and set, plus licence, password and agenda-file checks, input checks and saving
''' of item rows. The licence checks depend on call order. VerificarFuthorDll reads or creates a
''' six-digit installation number in the user's application-data folder. VerificarAuthorDll then
''' reconciles the serial and that number in author.dll next to the executable, and ValidaKeyME
''' tests the serial against the number. Password and agenda names live in autor.dll and exthor.dll,
''' written as hex by CriarArquivoSenha and CriarArquivoExthor and read back by decoding hex pairs,
''' with built-in defaults on failure.
''' </summary>
Module Module1

    Public frmCalend As New frmCalendario
    Public rchDia As New RichTextBox

    Public sConnString As String
    ''' <summary>
    ''' Shared by SalvarNovoItem and SalvarItemSelecionado, which each open and close it around
    ''' every command, so it must be closed when either is called.
    ''' </summary>
    Public myConexao As New OleDbConnection
    Public objAdaptador As New OleDbDataAdapter
    ''' <summary>
    ''' With As New in a list, each name gets its own DataSet instance rather than sharing one.
    ''' </summary>
    Public dSetMovimento, dSetCadastro, dSetNewMovimento As New DataSet
    Public dSetRelatorio, dSetDialog, dSetPagamento As New DataSet
    Public dSetItem, dSetConfig As New DataSet
    Public frmS As New frmSobre

    Public intCodCliente As Long
    Public intIdConta, intRowClicada, intIdMovimento As Integer
    Public intIdPagamento As Long
    Public intTemp As Integer
    Public intIndexItem As Integer
    ' -1 (no item chosen): frmItem's first save inserts; 0 would update no row.
    Public intIdItem As Long = -1

    Public novaCompra As Boolean
    Public novoMovimento, novoPagamento, movimentoSelecionado As Boolean
    Public novoCadastro, cadastroModificadoOLD As Boolean
    Public clienteRecemIncluido As Boolean
    Public cmbNomeClique As Boolean
    Public senhaMasterOk As Boolean

    Public NotClickGridItem As Boolean
    Public dblSaldo As Double

    Public dteInicial, dteFinal As Date
    Public diaInicialFinal As Boolean

    Public reportIndex As Byte
    Public reportClienteCod As Long
    Public reportClienteNome, reportClienteEndereco, reportClienteCpf As String

    ''' <summary>
    ''' Brazilian number format (comma decimal separator); False ignores any user overrides of that
    ''' culture on the machine.
    ''' </summary>
    Public nfi As System.Globalization.NumberFormatInfo = New System.Globalization.CultureInfo( _
                                                "pt-BR", False).NumberFormat

    ''' <summary>
    ''' Three elements, indices 0 to 2.
    ''' </summary>
    Public arrSenha(2) As Integer
    Public strTemp As String

    Public strNomeEmpresa, strEndEmpresa, strInfEmpresa As String

    ''' <summary>
    ''' Used as the password when autor.dll is missing, unreadable or fails the length check in
    ''' LerSenha.
    ''' </summary>
    Public strSenhaMaster As String = "<senha-master>"
    ''' <summary>
    ''' Fallback serial written to author.dll when none is read or the one read does not start with
    ''' "AM".
    ''' </summary>
    Public strSerialStandard As String = "AM12345678"
    Public strNumInstalacaoStandard As String = "123456"
    ''' <summary>
    ''' Filled by VerificarFuthorDll and VerificarAuthorDll; ValidaKeyME reads strNumeroSerial and
    ''' strNumeroInstalacaoFuthor, so those routines must run first.
    ''' </summary>
    Public strServidor, strNumeroSerial, strNumeroInstalacaoAuthor, strNumeroInstalacaoFuthor As String
    Public serialValido As Boolean

    ''' <summary>
    ''' These messages are used as prefixes; the callers append "O sistema retornou: " and the
    ''' exception text.
    ''' </summary>
    Public MsgCorrompido As String = "O Serial de ativação parece corrompido ou inválido" & vbNewLine & _
                    "Só é possível fazer jogos com até 8 dezenas." & vbNewLine & _
                    "Por favor, veja no menu Serial/Obter Serial como proceder."
    Public MsgFuthor As String = "Erro ao configurar o programa (access denied-frmLoad-FU)."
    Public MsgAuthor As String = "Erro ao configurar o programa (access denied-frmLoad-AU)."
    Public MsgSerial As String = "Erro ao configurar o programa (access denied-Serial Input)."

    Public Function VerificarFuthorDll() As Boolean

        Dim vFUTHOR As System.IO.FileInfo

        Dim errorHappened As Boolean = False
        Dim strFuthorPath As String
        strFuthorPath = _
            Path.GetFullPath(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        ' The installation number lives in the per-user application-data folder, separate from
        ' author.dll, which sits beside the executable.
        strFuthorPath += "\futhor.dll"

        vFUTHOR = New System.IO.FileInfo(strFuthorPath)

        If vFUTHOR.Exists Then
            Dim objReader As StreamReader
            Try
                objReader = New StreamReader(strFuthorPath, System.Text.Encoding.Default, False)
                Dim strTempTidally As String
                Dim i As Integer
                Dim intTidallyInstallationNumber As Integer
                Try
                    ' The first line holds the number hex-encoded, two hex digits per character;
                    ' an empty or missing line decodes to an empty string, fails the length test
                    ' and so triggers regeneration.
                    strNumeroInstalacaoFuthor = objReader.ReadLine

                    strTempTidally = String.Empty
                    For i = 1 To Len(strNumeroInstalacaoFuthor) Step 2
                        strTempTidally = strTempTidally & _
                                    Chr(CInt("&H" & Mid(strNumeroInstalacaoFuthor, i, 2)))
                    Next
                    strNumeroInstalacaoFuthor = strTempTidally
                    ' Only a six-character value that Integer.Parse accepts is kept; anything
                    ' else, or any exception while decoding, falls through to rebuilding the file.
                    If strNumeroInstalacaoFuthor.Length = 6 Then
                        intTidallyInstallationNumber = Integer.Parse(strNumeroInstalacaoFuthor)
                    Else
                        errorHappened = True
                    End If

                Catch ex As Exception
                    errorHappened = True
                Finally
                    objReader.Close()
                End Try
            Catch ex As Exception
                errorHappened = True
            End Try
        End If

        ' Reached both for a missing file and for one that failed validation; FileMode.Create
        ' truncates the old content.
        If (Not vFUTHOR.Exists) Or errorHappened Then

            Dim fluxoArquivo As New System.IO.FileStream(strFuthorPath, FileMode.Create, _
                                                       FileAccess.Write)
            Dim objWriter As New System.IO.StreamWriter(fluxoArquivo)

            Dim strNow As String = Now.ToString
            Dim parcela1, parcela2, diaHora, mesMinuto, anoSegundo As Integer
            Dim numeros As String
            ' Builds the number from sums of clock fields. For example, year+second 2071 gives
            ' "71" (its third and fourth digits), month+minute 3+5 gives "08", and day+hour 9+14
            ' gives "23", so the result is "710823". Month+minute is at most 71 and day+hour at
            ' most 54, so each part stays two digits and the whole stays six characters.
            parcela1 = Now.Day
            parcela2 = Now.Hour
            diaHora = parcela1 + parcela2
            parcela1 = Now.Month
            parcela2 = Now.Minute
            mesMinuto = parcela1 + parcela2
            parcela1 = Now.Year
            parcela2 = Now.Second
            anoSegundo = parcela1 + parcela2
            numeros = Convert.ToString(anoSegundo)
            numeros = numeros.Substring(2, 2)
            strNumeroInstalacaoFuthor = numeros
            strNumeroInstalacaoFuthor = strNumeroInstalacaoFuthor & Format(mesMinuto, "0#")
            strNumeroInstalacaoFuthor = strNumeroInstalacaoFuthor & Format(diaHora, "0#")

            Dim i As Integer
            Dim strTemp As String
            strTemp = String.Empty
            ' Stores each character as the hex of its character code, the same encoding the read
            ' branch above decodes.
            For i = 1 To Len(strNumeroInstalacaoFuthor)
                strTemp = strTemp & Hex(Asc(Mid(strNumeroInstalacaoFuthor, i, 1)))
            Next

            Try
                objWriter.WriteLine(strTemp)
                objWriter.Close()
            Catch ex As Exception
                ' On a write failure the session falls back to the standard number, and False
                ' tells the caller the file could not be set up.
                strNumeroInstalacaoFuthor = strNumInstalacaoStandard
                MsgBox(MsgFuthor & "O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                objWriter.Close()
            End Try

        End If

        Return True

    End Function

    ''' <summary>
    ''' Must run after VerificarFuthorDll, because it compares against and copies
    ''' strNumeroInstalacaoFuthor.
    ''' </summary>
    Public Function VerificarAuthorDll() As Boolean

        Dim vDLL As System.IO.FileInfo
        Dim errorHappened As Boolean = False
        Dim strFilePath As String
        strFilePath = Application.StartupPath
        strFilePath += "\author.dll"
        vDLL = New System.IO.FileInfo(strFilePath)

        If vDLL.Exists Then
            Dim objReader As StreamReader
            Try
                objReader = New StreamReader(strFilePath, System.Text.Encoding.Default, False)
                Dim strTempTidally As String
                Dim i As Integer
                Dim intTidallyInstallationNumber As Integer
                Try
                    ' The first line is the serial, hex-encoded; the second is the installation
                    ' number stored as plain digits, not hex.
                    strNumeroSerial = objReader.ReadLine
                    strNumeroInstalacaoAuthor = objReader.ReadLine

                    strTempTidally = String.Empty
                    For i = 1 To Len(strNumeroSerial) Step 2
                        strTempTidally = strTempTidally & _
                                    Chr(CInt("&H" & Mid(strNumeroSerial, i, 2)))
                    Next
                    strNumeroSerial = strTempTidally
                    ' With Option Compare Text, Like ignores case here, so a decoded "am..." also
                    ' passes.
                    If strNumeroSerial Like "AM*" Then
                        'Ok, all right
                    Else
                        strNumeroSerial = strSerialStandard
                        errorHappened = True
                    End If
                    If strNumeroInstalacaoAuthor.Length = 6 Then
                        intTidallyInstallationNumber = Integer.Parse(strNumeroInstalacaoAuthor)
                        ' The number stored with the serial must equal the one in the
                        ' application-data file; a mismatch forces the file to be rewritten with
                        ' the current number.
                        If Not (strNumeroInstalacaoAuthor = strNumeroInstalacaoFuthor) Then
                            errorHappened = True
                        End If
                    Else
                        errorHappened = True
                    End If
                Catch ex As Exception
                    errorHappened = True
                Finally
                    objReader.Close()
                End Try
            Catch ex As Exception
                errorHappened = True
            End Try
        End If

        If (Not vDLL.Exists) Or errorHappened Then

            Dim fluxoArquivo As New System.IO.FileStream(strFilePath, FileMode.Create, _
                                                       FileAccess.Write)
            Dim objWriter As New System.IO.StreamWriter(fluxoArquivo)
            ' The rewrite keeps a decoded serial that passed the "AM" test (or the standard one
            ' that replaced it) and always aligns the installation number with the
            ' application-data copy.
            strNumeroInstalacaoAuthor = strNumeroInstalacaoFuthor
            ' A missing or empty serial falls back to strSerialStandard before encoding.
            If String.IsNullOrEmpty(strNumeroSerial) Then strNumeroSerial = strSerialStandard

            Dim i As Integer
            Dim strTemp As String
            strTemp = String.Empty
            For i = 1 To Len(strNumeroSerial)
                strTemp = strTemp & Hex(Asc(Mid(strNumeroSerial, i, 1)))
            Next

            Try
                objWriter.WriteLine(strTemp)
                objWriter.WriteLine(strNumeroInstalacaoAuthor)
            Catch ex As Exception
                strNumeroSerial = strSerialStandard
                strNumeroInstalacaoAuthor = strNumeroInstalacaoFuthor
                MsgBox(MsgAuthor & "O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                objWriter.Close()
            End Try

        End If

        Return True

    End Function

    ''' <summary>
    ''' Precondition: strNumeroSerial has at least two characters and strNumeroInstalacaoFuthor
    ''' parses to a non-zero integer; the conversions here are not wrapped in Try, so their
    ''' exceptions reach the caller.
    ''' </summary>
    Public Function ValidaKeyME() As Boolean

        Dim strKey, strHi As String
        Dim LongDecKey, LongHex, longResultado As Long
        Dim strAux As String
        strKey = strNumeroSerial
        strAux = strKey.Substring(0, 2)
        ' Option Compare Text makes this comparison case-insensitive.
        If strAux = "AM" Then

        Else
            Return False
        End If
        Dim intLenKey As Integer = strKey.Length ' pra usar mais tarde
        ' Everything after "AM" is read as one hexadecimal number; more than 16 hex digits cannot
        ' fit in a Long and CLng throws.
        strHi = strKey.Substring(2)
        strAux = "&H" & strHi
        LongDecKey = CLng(strAux)
        strAux = "&H73726D6E"
        LongHex = CLng(strAux)
        ' The key is valid only when the serial's value minus the fixed constant is an exact
        ' multiple of the installation number. For example, with installation number 100000, a
        ' difference of 300000 leaves remainder 0 and returns True, while 300001 returns False.
        longResultado = CLng(LongDecKey - LongHex)
        Dim intIC As Integer = Integer.Parse(strNumeroInstalacaoFuthor)
        Dim longResp As Long = longResultado Mod intIC
        If longResp = 0 Then

        Else
            Return False
        End If
        Return True

    End Function

    Public Sub Main()
        ' Visual styles must be enabled before the first form is created, so the call precedes
        ' Application.Run.
        Application.EnableVisualStyles()
        Application.Run(frmMain)
    End Sub

    Public Function InsereDigito(ByVal Digito As Char, ByVal strValor As String) As String
        ' Esta Função insere '0' ou '.' em uma string no formato apropriado.
        '  Parametros "Digito" é o caracter a ser inserido
        '  "strValor" é o valor que vai receber o dígito

        '****************************************************************************
        Dim tamanho As Integer
        Dim strTemp As String
        Dim ParteInteira, Resultado As String

        ParteInteira = strValor
        ' Strips everything except digits, then PadRight to length+1 appends exactly one Digito at
        ' the end. For example, "1.234,5" with '0' becomes "12345" and then "123450".
        strTemp = RetiraFormatacao(ParteInteira)

        tamanho = strTemp.Length
        Resultado = strTemp.PadRight(tamanho + 1, Digito)

        InsereDigito = Resultado
    End Function

    Public Function RetiraFormatacao(ByVal Valor As String) As String

        '   Esta função retorna uma string, no padrão brasileiro, sem formatação
        '   Parametro: "Valor" é o valor a ser tratado

        '*****************************************************************************
        Dim aux As String = ""
        Dim caracter As String
        Dim CaracterInt As Char
        Dim i As Integer

        caracter = Valor

        ' Keeps a character only if Integer.Parse accepts it on its own; every other character
        ' throws and the empty Catch skips it. For example, "R$ 1.234,56" gives "123456", and an
        ' empty input gives an empty string.
        For i = 0 To caracter.Length - 1
            CaracterInt = Convert.ToChar(caracter.Substring(i, 1))
            Dim testInt As Integer
            Try
                testInt = Integer.Parse(CaracterInt)
                aux = aux & CaracterInt
            Catch ex As Exception

            End Try

        Next
        RetiraFormatacao = aux
    End Function

    Public Sub EnterKey(ByRef intTecla As Short)
        'Simula a tecla TAB quando o usuário aperta ENTER

        If intTecla = 13 Then
            ' Key code 13 is Enter; sending TAB moves focus to the next control in tab order.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Public Function ValidaKeyOLD() As Boolean

        Dim vAuth As New System.IO.FileInfo(Application.StartupPath & "\author.dll")
        Dim strAuth As String = Application.StartupPath & "\author.dll"
        Dim longKeyDec As Long
        Dim strKey, strHexa As String
        If Not vAuth.Exists Then
            Return False
        End If

        strKey = String.Empty
        Try
            ' Reads a single hex line as a whole Long and, after subtracting 20, accepts it only
            ' if it is a multiple of the same constant that ValidaKeyME uses.
            Dim objReader As New StreamReader(strAuth, System.Text.Encoding.Default, False)
            Try
                strKey = objReader.ReadLine
                strKey = Trim(strKey)
                If Len(strKey) <= 0 Then
                    Return False
                Else
                    strKey = "&H" & strKey
                    longKeyDec = CLng(strKey)
                End If
            Catch ex As Exception
                Return False
            Finally
                objReader.Close()
            End Try
        Catch ex As Exception
            Return False
        End Try
        longKeyDec = longKeyDec - 20
        Dim longQuociente, longLongHex As Long
        strHexa = "&H73726D6E"
        longLongHex = CLng(strHexa)
        longQuociente = longKeyDec Mod longLongHex
        If longQuociente = 0 Then
            Return True
        Else : Return False
        End If

    End Function

    Public Sub CodigoNaoUsado()
    End Sub

    Public Function ValidaDia(ByVal mskTexto As MaskedTextBox) As Boolean

        ' Literals are included so the text keeps its separators (for example "01/02/2003") for
        ' IsDate and DateValue to parse.
        mskTexto.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        Dim dataOk As Date

        ' Mono does not implement MaskedTextBox.ValidateText; IsDate reads the text as it would.
        If Not IsDate(mskTexto.Text) Then
            MsgBox("Data não está no formato válido.", MsgBoxStyle.Critical Or _
                MsgBoxStyle.OkOnly, "Data incorreta...")
            Return False
        End If

        'convertendo
        dataOk = DateValue(mskTexto.Text)
        If dataOk > Now Then
            MsgBox("Data  maior que hoje.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, _
                        "Data incorreta...")
            Return False
        End If
        Return True
    End Function

    Public Function ValidaCPF(ByVal mskTexto As MaskedTextBox) As Boolean
        ' Verifica a validade matemática de um CPF

        mskTexto.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim cpf, strDigito As String
        cpf = Trim(mskTexto.Text)
        Dim i, j, soma, digitoVer, digitoCalc, impt As Integer

        ' First check digit: walking left from the ninth digit, weights run 9 down to 1. For
        ' example, a weighted sum of 130 gives 130 mod 11 = 9; a remainder of 10 becomes 0.
        soma = 0 : j = 9 : digitoVer = 0 : digitoCalc = 0

        ' Each position must be a digit, otherwise Convert.ToInt32 throws; prompt characters are
        ' excluded by the mask format set above.
        For i = (cpf.Length - 3) To 0 Step -1
            Dim intTemp, multDig As Integer
            strDigito = cpf.Substring(i, 1)
            intTemp = Convert.ToInt32(strDigito)
            multDig = 0
            multDig = (intTemp * j)
            soma = soma + multDig
            j = j - 1
        Next

        digitoVer = soma Mod 11
        If digitoVer > 9 Then digitoVer = 0
        soma = 0 : j = 9

        ' Second check digit: walking left from the tenth digit (the first check digit), weights
        ' run 9 down to 0, so the first digit adds nothing. Remainder 10 again becomes 0.
        For i = (cpf.Length - 2) To 0 Step -1
            strDigito = cpf.Substring(i, 1)
            impt = Convert.ToInt32(strDigito)
            Dim multDig As Integer
            multDig = 0
            multDig = (impt * j)
            soma = soma + multDig
            j = j - 1
        Next

        digitoCalc = soma Mod 11
        If digitoCalc > 9 Then digitoCalc = 0

        ' Inputs shorter than two characters skip both loops and are then refused by the length
        ' test.
        Dim digitosCalculados, digitosInformados As String

        digitosCalculados = Convert.ToString(digitoVer) & Convert.ToString(digitoCalc)
        ' Right não falha num número curto, que é recusado como um errado.
        digitosInformados = Right(cpf, 2)
        If cpf.Length <> 11 OrElse Not (digitosCalculados = digitosInformados) Then
            MsgBox("CPF inválido.", MsgBoxStyle.Critical Or _
                        MsgBoxStyle.OkOnly, "CPF incorreto...")
            Return False
        End If

        Return True
    End Function

    Public Function VerConexao() As Boolean
        ' IsAvailable reports whether any network connection is up; it does not test Internet
        ' reachability.
        If Not My.Computer.Network.IsAvailable Then
            MsgBox("Por favor, conectar à Internet.", MsgBoxStyle.Information, "Sem conexão...")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same encoding the licence, password and agenda files use: the hex code of each character in
    ''' turn. For example, "AM" becomes "414D".
    ''' </summary>
    Public Function CodificarStringHex(ByVal strCod As String) As String

        Dim i As Integer
        Dim strTemp As String

        strTemp = String.Empty
        For i = 1 To strCod.Length
            strTemp = strTemp & Hex(Asc(Mid(strCod, i, 1)))
        Next
        Return strTemp
    End Function

    Public Function SalvarNovoItem(ByVal nome As String, ByVal valor As String) As Long

        ' OleDb binds parameters by position, not by name, so the Add calls below must follow the
        ' order of the placeholders in the SQL.
        Dim strSql As String = "INSERT INTO item ( NomeItem, ValorItem ) VALUES (parNomeItem, parValorItem)"

        Dim comandoSql As OleDbCommand = New OleDbCommand(strSql, myConexao)

        'definindo os parametros 
        comandoSql.Parameters.Add("parNomeItem", OleDbType.VarChar, 45).Value = nome
        ' CDbl runs outside the Try, so a non-numeric valor throws to the caller before the
        ' database is touched; the conversion follows the current culture.
        comandoSql.Parameters.Add("parValorItem", OleDbType.Double).Value = CDbl(valor)

        Try
            myConexao.Open()

            Dim retorno As Integer = comandoSql.ExecuteNonQuery()
            ' Exactly one inserted row is expected; anything else returns -1, the same value
            ' intIdItem uses for "no item".
            If retorno <> 1 Then
                MsgBox("Item  NÃO foi incluído.", MsgBoxStyle.Information, "ERRO...")
                Return -1
            End If

        Catch ex As Exception
            MsgBox("ERRO de acesso ao banco de dados." & vbNewLine & ex.Message & vbNewLine & _
                    "Item não foi incluido." & vbNewLine & "Aviso ao administrador: -SalvarNovoItem-" _
                        , MsgBoxStyle.Critical, "ERRO...")
            Return -1

        Finally
            myConexao.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            'This code sets the current cursor to the Arrow cursor.                        
        End Try

        ' The new id is taken as the highest IdItem after the insert, through a second open and
        ' close of the shared connection.
        strSql = "SELECT MAX(IdItem) FROM item"

        Dim idItemNovo As Long
        comandoSql = New OleDbCommand(strSql, myConexao)
        Try
            myConexao.Open()

            idItemNovo = Convert.ToInt64(comandoSql.ExecuteScalar())
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbNewLine & _
                                ex.Message & vbNewLine & "-SalvarNovoItem-Max IdItem-", _
                               MsgBoxStyle.Critical, "ERRO...")
            Return -1
        Finally
            myConexao.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            'This code sets the current cursor to the Arrow cursor.                        
        End Try

        Return idItemNovo

    End Function

    Public Function SalvarItemSelecionado(ByVal IdItem As Long, ByVal nome As String, _
                                          ByVal valor As String) As Boolean

        ' Parameters are again positional: name, value, then id, matching the SET and WHERE order.
        Dim strSql As String = _
    "UPDATE item SET NomeItem = parNomeItem,  ValorItem = parValorItem WHERE IdItem=parIdItem"

        Dim comandoSql As OleDbCommand = New OleDbCommand(strSql, myConexao)

        'definindo os parametros 
        comandoSql.Parameters.Add("parNomeItem", OleDbType.VarChar, 45).Value = nome
        comandoSql.Parameters.Add("parValorItem", OleDbType.Double).Value = _
                                                                    CDbl(valor)
        ' The row to update is chosen by the module-level intIdItem; when it is -1 no row matches,
        ' retorno is 0 and the function returns False without a message.
        comandoSql.Parameters.Add("parIdItem", OleDbType.Numeric).Value = _
                                                                    intIdItem

        Try
            myConexao.Open()
            Dim retorno As Integer = comandoSql.ExecuteNonQuery()
            If retorno = 1 Then

            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbNewLine & ex.Message & vbNewLine & "-SalvarItemSelecionado-", _
                    MsgBoxStyle.Critical, "ERRO de conexão...")
            Return False

        Finally
            myConexao.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            'This code sets the current cursor to the Arrow cursor.                        
        End Try

        Return True

    End Function

    Public Function VerificarSenhaExiste() As String

        ' autor.dll holds the password, distinct from author.dll, which holds the serial.
        Dim vSenha As New System.IO.FileInfo(Application.StartupPath & "\autor.dll")

        Dim strSenhaPath As String = Application.StartupPath & "\autor.dll"
        If Not vSenha.Exists Then
            ' When the file is absent it is created with the default line, and that default is
            ' returned without reading anything back.
            Dim fluxoArquivo As New System.IO.FileStream(strSenhaPath, FileMode.Create, FileAccess.Write)
            Dim objWriter As New System.IO.StreamWriter(fluxoArquivo)
            Try
                objWriter.WriteLine("<senha-padrao>")
                Return "<senha-padrao>"
            Catch ex As Exception
                MsgBox("ERRO ao acessar a senha." & vbNewLine & ex.Message, MsgBoxStyle.Critical _
                        , "ERROR...")
                Return "<senha-padrao>"
            Finally
                objWriter.Close()
            End Try
        End If

        ' When the file exists, reading and validation are left to LerSenha.
        Return LerSenha()

    End Function

    Public Function LerSenhaOLD() As String
        Dim strSenhaPath As String = Application.StartupPath & "\autor.dll"

        Dim strSenha As String = String.Empty
        Try
            Dim objReader As New StreamReader(strSenhaPath, System.Text.Encoding.Default, False)
            Dim strDecodificada As String
            Dim i As Integer
            Try
                strSenha = objReader.ReadLine
                strSenha = Trim(strSenha)
                Dim strHex As String = strSenha
                strDecodificada = String.Empty
                ' Decodes hex pairs back to characters; any failure, including a missing file,
                ' yields the default password.
                For i = 1 To Len(strHex) Step 2
                    strDecodificada = strDecodificada & _
                                    Chr(CInt("&H" & Mid(strHex, i, 2)))
                Next
                strSenha = strDecodificada
                Return strSenha
            Catch ex As Exception
                Return "<senha-padrao>"
            Finally
                objReader.Close()
            End Try
        Catch ex As Exception
            Return "<senha-padrao>"
        End Try

    End Function

    ''' <summary>
    ''' The file line is compared as stored, so the caller must pass the already hex-encoded
    ''' password (as CodificarStringHex produces); Option Compare Text makes "4a" match "4A".
    ''' </summary>
    Public Function ValidaSenha(ByRef hexSenha As String) As Boolean

        Dim vSenha As New System.IO.FileInfo(Application.StartupPath & "\autor.dll")

        Dim strSenhaPath As String = Application.StartupPath & "\autor.dll"
        If Not vSenha.Exists Then
            MsgBox("Senha inválida.", MsgBoxStyle.Information, "Senha...")
            Return False
        End If
        Dim strSenha As String = String.Empty
        Try
            Dim objReader As New StreamReader(strSenhaPath, System.Text.Encoding.Default, False)
            Try
                strSenha = objReader.ReadLine
                strSenha = Trim(strSenha)
                If strSenha = hexSenha Then
                    Return True
                Else    'ValidaSenha
                    MsgBox("Senha inválida.", MsgBoxStyle.Information, "Senha...")
                    Return False
                End If      'if senha igual
            Catch ex As Exception
                Return False
            Finally
                objReader.Close()
            End Try
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function LerCriarSenha() As String
        Dim vSenha As New System.IO.FileInfo(Application.StartupPath & "\autor.dll")

        If Not vSenha.Exists Then
            ' A first run seeds autor.dll with the master password in hex form and returns it.
            CriarArquivoSenha(strSenhaMaster)
            Return strSenhaMaster

        Else
            Return LerSenha()
        End If

    End Function

    Public Function CriarArquivoSenha(ByVal strSenha As String) As Boolean

        Dim strSenhaPath As String

        Dim strSenhaHex As String = String.Empty

        Dim i As Integer
        ' Each character becomes the hex of its code, the encoding LerSenha decodes in pairs. For
        ' example, "ab" gives "6162".
        For i = 1 To Len(strSenha)
            strSenhaHex = strSenhaHex & Hex(Asc(Mid(strSenha, i, 1)))
        Next
        strSenhaPath = Application.StartupPath & "\autor.dll"

        ' FileMode.Create overwrites any existing password file.
        Dim fluxoArquivo As New System.IO.FileStream(strSenhaPath, FileMode.Create, FileAccess.Write)
        Dim objWriter As New System.IO.StreamWriter(fluxoArquivo)
        Try
            objWriter.WriteLine(strSenhaHex)
        Catch ex As Exception
            Return False
        Finally
            objWriter.Close()
        End Try
        Return True

    End Function

    Public Function LerSenha() As String

        Dim strSenhaPath As String = Application.StartupPath & "\autor.dll"

        Dim strSenha As String = String.Empty
        Dim errorHappened As Boolean
        Try
            Dim objReader As New StreamReader(strSenhaPath, System.Text.Encoding.Default, False)
            Dim strDecodificada As String
            Dim i As Integer
            Try
                strSenha = objReader.ReadLine
                strSenha = Trim(strSenha)
                Dim strHex As String = strSenha
                strDecodificada = String.Empty
                For i = 1 To Len(strHex) Step 2
                    strDecodificada = strDecodificada & _
                                    Chr(CInt("&H" & Mid(strHex, i, 2)))
                Next
                strSenha = strDecodificada

                '   Validação...
                If strSenha.Length > 5 And _
                    strSenha.Length < 18 Then
                    Return strSenha
                Else
                    errorHappened = True
                End If
            Catch ex As Exception
                errorHappened = True
            Finally
                objReader.Close()
            End Try
        Catch ex As Exception
            ' If the file cannot be opened, the master password is returned and nothing is
            ' deleted.
            Return strSenhaMaster
        End Try

        ' An invalid file is removed, so the next LerCriarSenha recreates it with the master
        ' password; a failed delete is ignored.
        If errorHappened Then
            Try
                My.Computer.FileSystem.DeleteFile(strSenhaPath)
            Catch ex As Exception
                Exit Try
            End Try
        End If

        Return strSenhaMaster

    End Function

    Public Function LerCriarExthor() As String

        Dim vExthor As New System.IO.FileInfo(Application.StartupPath & "\exthor.dll")

        Dim strExthorloski As String = Application.StartupPath & "\exthor.dll"

        If Not vExthor.Exists Then
            ' A missing exthor.dll is created with "agenda1", which is also returned directly.
            CriarArquivoExthor("agenda1")
            Return "agenda1"
        End If

        Dim strExthor As String = String.Empty
        strExthor = LerExthor()

        Return strExthor

    End Function

    Public Function LerExthor() As String

        Dim vExthor As New System.IO.FileInfo(Application.StartupPath & "\exthor.dll")

        Dim strExthorloski As String = Application.StartupPath & "\exthor.dll"
        Dim errorHappened As Boolean

        Dim strExthor As String = String.Empty
        Try
            Dim objReader As New StreamReader(strExthorloski, System.Text.Encoding.Default, False)
            Dim strTempTidally As String
            Dim i As Integer
            Try
                strExthor = objReader.ReadLine
                strExthor = Trim(strExthor)
                Dim strHex As String = strExthor
                strTempTidally = String.Empty
                For i = 1 To Len(strHex) Step 2
                    strTempTidally = strTempTidally & _
                                    Chr(CInt("&H" & Mid(strHex, i, 2)))
                Next
                strExthor = strTempTidally

                '   Validação...
                If strExthor Like "agenda*" Then
                    Return strExthor
                Else
                    errorHappened = True
                End If
            Catch ex As Exception
                errorHappened = True
            Finally
                objReader.Close()
            End Try
        Catch ex As Exception
            Return "agenda1"
        End Try

        ' A corrupt exthor.dll is deleted, so the next LerCriarExthor rewrites it with "agenda1";
        ' both failure paths also return "agenda1".
        If errorHappened Then
            Try
                My.Computer.FileSystem.DeleteFile(strExthorloski)
            Catch ex As Exception
                Exit Try
            End Try
        End If

        Return "agenda1"

    End Function

    Public Sub CriarArquivoExthor(ByVal agendaX As String)

        Dim vExthor As System.IO.FileInfo

        Dim strExthorPath As String

        Dim strAgenda As String = String.Empty

        Dim i As Integer
        ' Hex-encodes the agenda name one character at a time, the form LerExthor decodes in
        ' pairs.
        For i = 1 To Len(agendaX)
            strAgenda = strAgenda & Hex(Asc(Mid(agendaX, i, 1)))
        Next
        strExthorPath = Application.StartupPath & "\exthor.dll"
        vExthor = New System.IO.FileInfo(strExthorPath)

        ' FileMode.Create replaces the file's previous content with the new name.
        Dim filestroleiro As New System.IO.FileStream(strExthorPath, FileMode.Create, FileAccess.Write)
        Dim objWriter As New System.IO.StreamWriter(filestroleiro)
        Try
            objWriter.WriteLine(strAgenda)
        Catch ex As Exception
            Exit Sub
        Finally
            objWriter.Close()
        End Try

    End Sub

End Module
