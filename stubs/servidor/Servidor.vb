' Stand-in for the shop provider's server, which can't be had: the site stored by frmAcesso, to
' which the Internet menu uploads the accounts and from which frmUsuario lists them.
'   mono servidor.exe PORT ACCOUNTS-FILE
' listens on http://127.0.0.1:PORT/. The accounts file has one line per account:
' "user code,login,password". Uploaded rows are kept beside it, one file per user code
' (ACCOUNTS-FILE.UUU.xml).
'   POST .../upload.php  user, login, senha, dados (DataSet XML with schema: movements, then
'        forecast payments): "OK", the rows of the uploaded clients replaced; else an error text.
'   GET  .../minhaconta.php?user=UUUCCC  (user code of three digits, then the client code):
'        ERRO1 unknown user, ERRO2 nothing uploaded, ERRO3 nothing for that client, else that
'        client's rows as DataSet XML with schema, movements first.
Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Text
Imports System.Threading

Public Module Provedor

    Public Sub Main(ByVal args() As String)
        Iniciar(CInt(args(0)), args(1))
        Console.WriteLine("Servidor em http://127.0.0.1:" & args(0) & "/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Starts answering on a background thread; Close the listener to stop.</summary>
    Public Function Iniciar(ByVal porta As Integer, ByVal arquivoContas As String) As HttpListener
        Dim ouvinte As New HttpListener()
        ouvinte.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        ouvinte.Start()
        Dim t As New Thread(Sub() Atender(ouvinte, arquivoContas))
        t.IsBackground = True
        t.Start()
        Return ouvinte
    End Function

    Private Sub Atender(ByVal ouvinte As HttpListener, ByVal arquivoContas As String)
        Do
            Dim ctx As HttpListenerContext
            Try
                ctx = ouvinte.GetContext()
            Catch ex As Exception
                Exit Sub
            End Try
            Dim texto As String
            Try
                texto = Responder(ctx.Request, arquivoContas)
            Catch ex As Exception
                texto = "ERRO no servidor: " & ex.Message
            End Try
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(texto)
            ctx.Response.ContentType = "text/plain; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Private Function Responder(ByVal pedido As HttpListenerRequest, ByVal arquivoContas As String) As String
        ' user code -> {login, password}
        Dim contas As New Dictionary(Of Integer, String())
        For Each linha As String In File.ReadAllLines(arquivoContas)
            Dim campos() As String = linha.Trim().Split(","c)
            If campos.Length = 3 Then contas(CInt(campos(0))) = New String() {campos(1), campos(2)}
        Next
        Dim pagina As String = pedido.Url.AbsolutePath
        If pagina.EndsWith("/upload.php") AndAlso pedido.HttpMethod = "POST" Then
            Dim corpo As String = New StreamReader(pedido.InputStream, Encoding.UTF8).ReadToEnd()
            Dim campos As New Dictionary(Of String, String)
            For Each par As String In corpo.Split("&"c)
                Dim nv() As String = par.Split(New Char() {"="c}, 2)
                If nv.Length = 2 Then campos(Decodificar(nv(0))) = Decodificar(nv(1))
            Next
            Dim codigo As Integer
            If Not campos.ContainsKey("user") OrElse Not Integer.TryParse(campos("user"), codigo) OrElse
               Not contas.ContainsKey(codigo) OrElse Not campos.ContainsKey("login") OrElse Not campos.ContainsKey("senha") OrElse
               contas(codigo)(0) <> campos("login") OrElse contas(codigo)(1) <> campos("senha") Then
                Return "ERRO: login ou senha incorretos."
            End If
            Dim recebido As New DataSet()
            recebido.ReadXml(New StringReader(campos("dados")), XmlReadMode.ReadSchema)
            If recebido.Tables.Count <> 2 Then Return "ERRO: os dados devem ter duas tabelas, movimento e previsão."
            Dim clientes As New HashSet(Of String)
            For Each tabela As DataTable In recebido.Tables
                For Each r As DataRow In tabela.Rows
                    clientes.Add(r("CodCliente").ToString())
                Next
            Next
            Dim arquivo As String = ArquivoDados(arquivoContas, codigo)
            Dim guardado As DataSet = recebido.Clone()
            If File.Exists(arquivo) Then
                guardado = New DataSet()
                guardado.ReadXml(arquivo, XmlReadMode.ReadSchema)
            End If
            For i As Integer = 0 To 1
                For Each r As DataRow In guardado.Tables(i).Rows.Cast(Of DataRow).ToList()
                    If clientes.Contains(r("CodCliente").ToString()) Then guardado.Tables(i).Rows.Remove(r)
                Next
                For Each r As DataRow In recebido.Tables(i).Rows
                    guardado.Tables(i).ImportRow(r)
                Next
            Next
            guardado.WriteXml(arquivo, XmlWriteMode.WriteSchema)
            Return "OK"
        ElseIf pagina.EndsWith("/minhaconta.php") Then
            Dim user As String = If(pedido.QueryString("user"), "")
            Dim codigo, cliente As Integer
            If user.Length < 4 OrElse Not Integer.TryParse(user.Substring(0, 3), codigo) OrElse
               Not contas.ContainsKey(codigo) OrElse Not Integer.TryParse(user.Substring(3), cliente) Then Return "ERRO1"
            Dim arquivo As String = ArquivoDados(arquivoContas, codigo)
            If Not File.Exists(arquivo) Then Return "ERRO2"
            Dim guardado As New DataSet()
            guardado.ReadXml(arquivo, XmlReadMode.ReadSchema)
            Dim resposta As DataSet = guardado.Clone()
            For i As Integer = 0 To 1
                For Each r As DataRow In guardado.Tables(i).Rows
                    If r("CodCliente").ToString() = cliente.ToString() Then resposta.Tables(i).ImportRow(r)
                Next
            Next
            If resposta.Tables(0).Rows.Count + resposta.Tables(1).Rows.Count = 0 Then Return "ERRO3"
            Dim sw As New StringWriter()
            resposta.WriteXml(sw, XmlWriteMode.WriteSchema)
            Return sw.ToString()
        End If
        Return "ERRO: página inexistente."
    End Function

    Private Function ArquivoDados(ByVal arquivoContas As String, ByVal codigo As Integer) As String
        Return arquivoContas & "." & codigo.ToString("000") & ".xml"
    End Function

    Private Function Decodificar(ByVal texto As String) As String
        Return Uri.UnescapeDataString(texto.Replace("+", " "))
    End Function

End Module
