Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts AdmBen as Sub Main does behind the licence check (BootUp, then Load6 of the MDI form) on a
''' UI thread of its own; tests drive the screens through Ui/UiInicia and answer message boxes through Respostas.</summary>
Public Module Sessao
    Public ReadOnly Raiz As String = AchaRaiz()
    Public ReadOnly Mensagens As New List(Of String)
    Public ReadOnly Respostas As New Queue(Of MsgBoxResult)
    Private mdi As Form
    Private ReadOnly pronto As New ManualResetEventSlim(False)

    Private Function AchaRaiz() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d, "db", "mariadb.sh"))
            d = Path.GetDirectoryName(d)
        End While
        Return d
    End Function

    ''' <summary>Runs a shell command from the project's root and fails the test on error.</summary>
    Public Sub Roda(ByVal comando As String)
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", "-c """ & comando & """") With {
            .WorkingDirectory = Raiz, .UseShellExecute = False, .RedirectStandardError = True})
        Dim erro As String = p.StandardError.ReadToEnd()
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New Exception(comando & ": " & erro)
    End Sub

    ''' <summary>Lays the tables anew (schema, base data) and loads the given data files of tests/data.</summary>
    Public Sub Recarrega(ParamArray arquivos() As String)
        For Each f As String In Directory.GetFiles(Path.Combine(Raiz, "db"), "schema*.sql").OrderBy(Function(x) x)
            Roda("bash db/mariadb.sh load " & f)
        Next
        For Each f As String In Directory.GetFiles(Path.Combine(Raiz, "tests", "data"), "base*.sql").OrderBy(Function(x) x)
            Roda("bash db/mariadb.sh load " & f)
        Next
        For Each f As String In arquivos
            Roda("bash db/mariadb.sh load tests/data/" & f)
        Next
    End Sub

    Private Function Responde(ByVal texto As String, ByVal estilo As MsgBoxStyle, ByVal titulo As String) As MsgBoxResult
        SyncLock Mensagens
            Mensagens.Add(texto)
            If Respostas.Count > 0 Then Return Respostas.Dequeue()
        End SyncLock
        Select Case estilo And 7
            Case MsgBoxStyle.YesNo, MsgBoxStyle.YesNoCancel : Return MsgBoxResult.Yes
            Case MsgBoxStyle.OkCancel : Return MsgBoxResult.Ok
            Case MsgBoxStyle.RetryCancel : Return MsgBoxResult.Cancel
            Case MsgBoxStyle.AbortRetryIgnore : Return MsgBoxResult.Abort
            Case Else : Return MsgBoxResult.Ok
        End Select
    End Function

    ''' <summary>Message boxes shown since the last call, then forgotten.</summary>
    Public Function UltimasMensagens() As String
        SyncLock Mensagens
            Dim s As String = String.Join(" | ", Mensagens)
            Mensagens.Clear()
            Return s
        End SyncLock
    End Function

    ''' <summary>Answers message boxes and keeps the stand-ins' windows from blocking.</summary>
    Public Sub PreparaTeste()
        VBLibrary.VB6Methods.MsgBoxHook = AddressOf Responde
        CRRelMgr80.CRGerenciadorRelatorios.NaoExibe = True
        CRResMgr80.CRGerenciadorResumos.NaoBloqueia = True
    End Sub

    ''' <summary>The program as Sub Main leaves it after the licence check: MDIBenef loaded and its loop running.</summary>
    Public Sub Inicia()
        If pronto.IsSet Then
            FechaTelas()
            Return
        End If
        PreparaTeste()
        Recarrega()
        Dim t As New Thread(AddressOf Principal)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not pronto.Wait(120000) Then Throw New TimeoutException("MDIBenef did not open: " & UltimasMensagens())
    End Sub

    ''' <summary>Unloads every screen but the MDI form, so that each test starts from the MDI form alone.</summary>
    Public Sub FechaTelas()
        Ui(Sub()
               For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x IsNot MDIBenef).Reverse().ToList()
                   If TypeOf f Is VBLibrary.VB6Form Then VBLibrary.VB6Methods.Unload6(f) Else f.Close()
               Next
           End Sub)
        ' the session's user, and its company started for the objects in use (a test may have logged in again)
        If Ui(Function() HSIS.UsrNome) <> "ADMIN" Then InicioTests.Entra("ADMIN")
        Ui(Sub()
               If HSIS.CodEmpresa <> "" AndAlso oModObj.CR_CodEmpresa <> HSIS.CodEmpresa Then InicioTests.Seleciona(HSIS.CodEmpresa)
           End Sub)
        UltimasMensagens()
    End Sub

    Private Sub Principal()
        VisualBasic6_Support.EnsureVB6LibraryInitialization()
        B_BEN.oOpcMgr = New CROpcMgr80.CRGerenciadorOpcoes
        HSIS.NroModulo = 2
        HSIS.NroChaveModKey = 120100002
        HSIS.VERSAO = App6.Major & "." & App6.Minor
        If Not (CR_f77BuscaConfiguracao() AndAlso CR_f77AbreConexao(0, False, 0, False, "", "") AndAlso
                CR_f77Login(False, False, "") AndAlso CR_f77BootUp()) Then Return
        AddHandler Application.ThreadException, Sub(o, e) Responde("Exceção: " & e.Exception.Message, MsgBoxStyle.OkOnly, "")
        AddHandler Application.Idle, AddressOf Aberto
        VBLibrary.VB6Methods.Load6(Telas.MDIBenef)
    End Sub

    Private Sub Aberto(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Application.Idle, AddressOf Aberto
        mdi = Telas.MDIBenef
        pronto.Set()
    End Sub

    ''' <summary>The program's default form instances (My.Forms of AdmBen) of the calling thread: use inside Ui.</summary>
    Friend ReadOnly Property Telas As AdmBen.My.MyProject.MyForms
        Get
            Return AdmBen.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs f on the UI thread and returns its result (the screens are the UI thread's default instances).
    ''' A call the UI thread doesn't finish in 90 s (a window left open waiting) fails, and the modal windows are closed.</summary>
    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        If Not mdi.InvokeRequired Then Return f()
        Dim r As IAsyncResult = mdi.BeginInvoke(f)
        If Not r.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(90)) Then
            mdi.BeginInvoke(New Action(Sub()
                                           For Each j As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                               j.Close()
                                           Next
                                       End Sub))
            Throw New TimeoutException("the UI thread did not finish: " & UltimasMensagens())
        End If
        Return CType(mdi.EndInvoke(r), T)
    End Function

    Public Sub Ui(ByVal a As Action)
        Ui(Function()
               a()
               Return True
           End Function)
    End Sub

    ''' <summary>Starts a on the UI thread without waiting (for what opens a modal window).</summary>
    Public Sub UiInicia(ByVal a As Action)
        mdi.BeginInvoke(a)
    End Sub

    ''' <summary>Waits until cond (run on the UI thread) holds.</summary>
    Public Sub Espera(ByVal cond As Func(Of Boolean), Optional ByVal segundos As Integer = 20)
        Dim fim As Date = Now.AddSeconds(segundos)
        While Not Ui(cond)
            If Now > fim Then Throw New TimeoutException("condition not met: " & UltimasMensagens())
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>The open form of that type, on the UI thread.</summary>
    Public Function Aberta(Of F As Form)() As F
        Return Application.OpenForms.OfType(Of F)().FirstOrDefault()
    End Function

    ''' <summary>The column V of the first row of sql, read through the program's connection on the UI thread.</summary>
    Public Function Valor(ByVal sql As String) As Object
        Return Ui(Function()
                      Dim rs As ADODB.Recordset = HSIS.BDConexao.Execute(sql)
                      If rs.EOF Then Return Nothing
                      Return rs.Fields("V").Value
                  End Function)
    End Function

    ''' <summary>Picks the company in the MDI selector unless the session has it already: use inside Ui.</summary>
    Public Sub EscolheEmpresa(ByVal codigo As String)
        With Telas.MDIBenef.cbEmpresa
            If HSIS.CodEmpresa <> codigo Then .ListIndex = Enumerable.Range(0, .ListCount).First(Function(i) .List(i).StartsWith(codigo))
        End With
    End Sub

    ''' <summary>A toolbar button as the user clicks it: only when it is enabled (a modal window it opens does not block).</summary>
    Public Sub Botao(ByVal barra As Func(Of CRToolBar80.CRTBAR), ByVal b As CRToolBar80.crEnumTBBotoes)
        Assert.True(Ui(Function() barra().CR_BotaoAtivo(b)), "botão " & b.ToString & " desabilitado")
        UiInicia(Sub() barra().CR_ClicaBotao(b))
        Ui(Sub() Application.DoEvents())
    End Sub

    ''' <summary>Clicks a button that opens form F modally and waits for it.</summary>
    Public Function AbreModal(Of F As Form)(ByVal clique As Action) As F
        UiInicia(clique)
        Espera(Function() Aberta(Of F)() IsNot Nothing)
        Return Ui(Function() Aberta(Of F)())
    End Function

    ''' <summary>The column x of the rows of sql, sorted, joined by "; ".</summary>
    Public Function Linhas(ByVal sql As String) As String
        Return Valor("SELECT GROUP_CONCAT(x ORDER BY x SEPARATOR '; ') AS V FROM (" & sql & ") t") & ""
    End Function
End Module
