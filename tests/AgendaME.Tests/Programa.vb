' Test helper: starts the program as Sub Main does, in the program's folder, and answers its
' dialogs. Under dotnet test, Application.StartupPath is the test host's folder: the tests use it
' as the program's folder, clearing the program's files there and copying its shipped files in.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Programa
    ''' <summary>Texts of the message boxes and names of the other dialogs, in the order shown.</summary>
    Public Mensagens As New List(Of String)
    ''' <summary>The button a message box is answered with.</summary>
    Public Resposta As DialogResult = DialogResult.OK
    ''' <summary>Optional: handles a dialog other than a message box; True when it handled it.</summary>
    Public AoAbrirDialogo As Func(Of Form, Boolean)
    Private WithEvents relogio, caixas As Timer
    Private aoMostrar As Action(Of frmMain)

    Public ReadOnly Property Pasta As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>A fresh program folder: no database, configuration, password or serial yet.</summary>
    Public Sub PrepararPasta()
        For Each nome As String In {"fiado.accdb", "fiadoConfig.xml", "autor.dll", "author.dll", "access.dll", "exthor.dll"}
            File.Delete(Path.Combine(Pasta, nome))
        Next
        Dim origem As String = AppDomain.CurrentDomain.BaseDirectory
        For Each arquivo As String In Directory.GetFiles(origem, "*.rdlc")
            File.Copy(arquivo, Path.Combine(Pasta, Path.GetFileName(arquivo)), True)
        Next
        File.Copy(Path.Combine(origem, "fiado.sql"), Path.Combine(Pasta, "fiado.sql"), True)
    End Sub

    Private Sub Reiniciar()
        Mensagens.Clear()
        Resposta = DialogResult.OK
        AoAbrirDialogo = Nothing
        dSetNewMovimento = New DataSet : dSetCadastro = New DataSet : dSetPagamento = New DataSet
        dSetItem = New DataSet : dSetRelatorio = New DataSet : dSetConfig = New DataSet
        intCodCliente = 0
        relogio = New Timer With {.Interval = 50}
        caixas = New Timer With {.Interval = 50}
        relogio.Start()
        caixas.Start()
    End Sub

    ''' <summary>Runs Module1.Main, calls acao once the main window is shown, then closes it.</summary>
    Public Sub Executar(ByVal acao As Action(Of frmMain))
        Reiniciar()
        aoMostrar = acao
        Module1.Main()
        relogio.Stop()
        caixas.Stop()
    End Sub

    ''' <summary>Shows the program's main window (its Load runs, as under Sub Main) and returns it.</summary>
    Public Function AbrirPrograma(Optional ByVal pastaNova As Boolean = True, Optional ByVal aoAbrir As Func(Of Form, Boolean) = Nothing) As frmMain
        If pastaNova Then PrepararPasta()
        Reiniciar()
        AoAbrirDialogo = aoAbrir
        Dim principal As frmMain = agenda.My.MyProject.Forms.frmMain
        principal.Show()
        Return principal
    End Function

    Public Sub FecharPrograma()
        relogio.Stop()
        caixas.Stop()
        agenda.My.MyProject.Forms.frmMain.Dispose()
    End Sub

    ' Message boxes are answered by a timer of their own: Mono's timer does not tick inside its
    ' own Tick, so a message box that a dialog handler opens is answered all the same.
    Private Sub caixas_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles caixas.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.GetType().Name = "MessageBoxForm" Then
                Mensagens.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Resposta
            End If
        Next
    End Sub

    Private Sub relogio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles relogio.Tick
        Dim principal As frmMain = Nothing
        ' The newest form first: a dialog over the main window is handled before the window's action.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Return
            ElseIf f.Modal Then
                If AoAbrirDialogo Is Nothing OrElse Not AoAbrirDialogo(f) Then
                    Mensagens.Add(f.Name)
                    f.Close()
                End If
                Return
            ElseIf TypeOf f Is frmMain Then
                principal = CType(f, frmMain)
            End If
        Next
        ' The main window's own action runs only once no dialog is open, so its Load has ended.
        If aoMostrar Is Nothing OrElse principal Is Nothing Then Return
        Dim acao As Action(Of frmMain) = aoMostrar
        aoMostrar = Nothing
        Try
            acao(principal)
        Finally
            principal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Chooses a client with a click in cmbNome's list, raising what Mono raises: the index changes,
    ''' then SelectionChangeCommitted; no MouseDown.
    ''' </summary>
    Public Sub EscolherCliente(ByVal f As frmMain, ByVal nome As String)
        f.cmbNome.SelectedIndex = f.cmbNome.Items.IndexOf(nome)
        Evento(f.cmbNome, "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    ''' <summary>Raises a protected On* event method of a control, as the user's mouse or key would.</summary>
    Public Sub Evento(ByVal controle As Control, ByVal metodo As String, ByVal args As EventArgs)
        controle.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {args})
    End Sub

    ''' <summary>Runs one statement on the program's database.</summary>
    Public Function Sql(ByVal comando As String, ParamArray valores() As Object) As Object
        Dim cmd As Object = Novo("OleDbCommand", comando, myConexao)
        For i As Integer = 0 To valores.Length - 1
            Dim tipo As String = If(TypeOf valores(i) Is Date, "Date", If(TypeOf valores(i) Is String, "VarChar", "Double"))
            cmd.Parameters.Add("p" & i, TipoOleDb(tipo)).Value = valores(i)
        Next
        Try
            myConexao.Open()
            If comando.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then Return cmd.ExecuteScalar()
            Return cmd.ExecuteNonQuery()
        Finally
            myConexao.Close()
        End Try
    End Function

    Public Function Tabela(ByVal consulta As String) As DataTable
        Dim ds As New DataSet
        Dim adaptador As Object = Novo("OleDbDataAdapter")
        adaptador.SelectCommand = Novo("OleDbCommand", consulta, myConexao)
        Try
            myConexao.Open()
            adaptador.Fill(ds, "t")
        Finally
            myConexao.Close()
        End Try
        Return ds.Tables(0)
    End Function

    ' The program's OleDb types are those of the database stand-in compiled into it; here they
    ' share their names with System.Data's, so the tests reach them through the program's assembly.
    Public Function Novo(ByVal tipo As String, ParamArray args() As Object) As Object
        Return Activator.CreateInstance(GetType(frmMain).Assembly.GetType("System.Data.OleDb." & tipo), args)
    End Function

    Public Function TipoOleDb(ByVal nome As String) As Object
        Return [Enum].Parse(GetType(frmMain).Assembly.GetType("System.Data.OleDb.OleDbType"), nome)
    End Function
End Module
