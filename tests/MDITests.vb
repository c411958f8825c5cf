Imports System.Threading

''' <summary>
''' The MDI form's own jobs (password, lock, toolbar titles, automatic lock, calendar,
''' calculator, recorder, options, customizations, help, session info). Data:
''' tests/data/mdi.sql (USR07 under restricted hours; customizations C07A, a program of this machine, and C07B,
''' a missing one).
''' </summary>
Public Class MDITests
    Implements IDisposable

    Public Sub New()
        Sessao.Inicia()
        Sessao.Recarrega("mdi.sql")
        CRCalUnv80.CRCalendario.EscolhaAutomatica = Nothing
        CROpcMgr80.CRGerenciadorOpcoes.EscolhaAutomatica = Nothing
        Ui(Sub() InicioTests.Seleciona("001"))
        UltimasMensagens()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               For Each f As Form In Telas.MDIBenef.MdiChildren
                   VBLibrary.VB6Methods.Unload6(f)
               Next
           End Sub)
        If Ui(Function() HSIS.UsrNome) <> "ADMIN" Then InicioTests.Entra("ADMIN")
    End Sub

    Private Shared Sub Executa(ByVal sql As String)
        Ui(Sub() HSIS.BDConexao.Execute(sql))
    End Sub

    Private Shared Function Trilha(ByVal usuario As String, ByVal texto As String) As Long
        Return CLng(Valor("SELECT COUNT(*) AS V FROM SIS_TRILHA_AUDITORIA WHERE traCodUsuario = '" & usuario & "' AND traTexto = '" & texto & "'"))
    End Function

    Private Shared Sub Botao(ByVal chave As String)
        Telas.MDIBenef.Toolbar.Buttons(chave).Item.PerformClick()
    End Sub

    Private Shared Function Janela(ByVal titulo As String) As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text.StartsWith(titulo))
    End Function

    ''' <summary>"Altera a Senha..." is accepted by the sign-in service and leaves its audit row.</summary>
    <Fact>
    Public Sub TrocaDeSenha_RegistraNaTrilha()
        Ui(Sub() Telas.MDIBenef.mnuArqOpc(2).PerformClick())
        Assert.Equal(1L, Trilha("ADMIN", "Troca de Senha"))
    End Sub

    ''' <summary>Locking is refused while a screen is open; locked, the menus are off and the status says so;
    ''' unlocking asks the user (internal login): Cancel keeps it locked, OK turns the menus on again.</summary>
    <Fact>
    Public Sub Bloqueio_RecusadoComTelaAbertaEDesbloqueio()
        Try
            Dim r As Object() = Ui(Function()
                                       With Telas.MDIBenef
                                           .mnuCadOpc(0).PerformClick()
                                           .mnuArqOpc(3).PerformClick()
                                           Dim recusou As Boolean = .stBar.Panels(3).Text = "ATIVO"
                                           For Each f As Form In .MdiChildren
                                               VBLibrary.VB6Methods.Unload6(f)
                                           Next
                                           .mnuArqOpc(3).PerformClick()
                                           Return New Object() {recusou, .stBar.Panels(3).Text, .mnuArqOpc(3).Caption, .mnuCadastros.Enabled,
                                               .mnuArqOpc(0).Enabled Or .mnuArqOpc(2).Enabled Or .mnuArqOpc(4).Enabled, .Toolbar.Buttons("EMPRESA").Enabled}
                                       End With
                                   End Function)
            Assert.Equal(New Object() {True, "BLOQUEADO", "&Desbloqueia Módulo...", False, False, False}, r)
            Assert.Equal("Feche todas as telas para bloquear o Módulo!", UltimasMensagens())
            Respostas.Enqueue(MsgBoxResult.Cancel)
            r = Ui(Function()
                       With Telas.MDIBenef
                           .mnuArqOpc(3).PerformClick()
                           Dim cancelado As String = .stBar.Panels(3).Text
                           .mnuArqOpc(3).PerformClick()
                           Return New Object() {cancelado, .stBar.Panels(3).Text, .mnuArqOpc(3).Caption, .mnuCadastros.Enabled,
                               .mnuArqOpc(0).Enabled And .mnuArqOpc(2).Enabled And .mnuArqOpc(4).Enabled}
                       End With
                   End Function)
            Assert.Equal(New Object() {"BLOQUEADO", "ATIVO", "&Bloqueia Módulo...", True, True}, r)
            Assert.Equal(Pergunta("ADMIN") & " | " & Pergunta("ADMIN"), UltimasMensagens())
        Finally
            Ui(Sub() If Telas.MDIBenef.mnuArqOpc(3).Tag = "B" Then Telas.MDIBenef.mnuArqOpc(3).PerformClick())
        End Try
    End Sub

    ''' <summary>"Mostra títulos Toolbar" off: a screen opened afterwards shows its toolbar without captions.</summary>
    <Fact>
    Public Sub TitulosDaToolbar_LidosPelaTelaQueAbre()
        Try
            Dim r As Object() = Ui(Function()
                                       With Telas.MDIBenef
                                           Dim antes As Boolean = .mnuArqOpc(4).Checked
                                           .mnuArqOpc(4).PerformClick()
                                           .mnuCadOpc(0).PerformClick()
                                           Dim barra As ToolStrip = CType(Aberta(Of f77BenefCadGuiaNovo)().CRTBAR1.Controls(0), ToolStrip)
                                           Return New Object() {antes, .mnuArqOpc(4).Checked, HSIS.MostraTituloTBar,
                                               barra.Items.OfType(Of ToolStripButton)().All(Function(b) b.DisplayStyle = ToolStripItemDisplayStyle.Image)}
                                       End With
                                   End Function)
            Assert.Equal(New Object() {True, False, False, True}, r)
        Finally
            Ui(Sub() If Not Telas.MDIBenef.mnuArqOpc(4).Checked Then Telas.MDIBenef.mnuArqOpc(4).PerformClick())
        End Try
    End Sub

    Private Shared Function Pergunta(ByVal usuario As String) As String
        Return "Módulo bloqueado. Desbloquear para o usuário " & usuario & "?"
    End Function

    ''' <summary>USR07 works under restricted hours, with no idle limit. The start chain's timer leaves the
    ''' module alone outside his period and locks it when the period begins (audit row, menus and Sair off); a
    ''' generation is running, so the login waits for input. The user moves the mouse: the prompt stays open across
    ''' ticks, asked once, the module locked; Cancel keeps it locked and it asks again; OK unlocks it once.</summary>
    <Fact>
    Public Sub BloqueioAutomatico_HorarioRestritoEDesbloqueioNaEntrada()
        Dim pedidos As Integer, resposta As MsgBoxResult = 0
        Try
            InicioTests.Entra("USR07")
            Ui(Sub()
                   InicioTests.Seleciona("001")
                   I_ProcGeracaoAtivo = 1
                   CR_f77Inicializa(False, "", HSIS.NroModulo)
               End Sub)
            Assert.True(Ui(Function() Telas.MDIBenef.Timer1.Enabled))
            VBLibrary.VB6Methods.MsgBoxHook = Function(texto, estilo, titulo)
                                                  If texto = Pergunta("USR07") Then pedidos += 1
                                                  Do While resposta = 0 ' the prompt stays open; the timer ticks
                                                      Application.DoEvents()
                                                      Thread.Sleep(20)
                                                  Loop
                                                  Dim resp As MsgBoxResult = resposta
                                                  resposta = 0
                                                  Return resp
                                              End Function
            Thread.Sleep(2500)
            Assert.Equal("ATIVO", Ui(Function() Telas.MDIBenef.stBar.Panels(3).Text))
            Executa("INSERT INTO SIS_RESTRICAO_HORARIO VALUES ('USR07', 0, '00:00', '24:00')")
            Espera(Function() Telas.MDIBenef.stBar.Panels(3).Text = "BLOQUEADO")
            Thread.Sleep(1500)
            Dim r As Object() = Ui(Function() New Object() {pedidos, Telas.MDIBenef.mnuCadastros.Enabled,
                                                           Telas.MDIBenef.mnuArqOpc(6).Enabled, Telas.MDIBenef.mnuArqOpc(3).Enabled})
            Assert.Equal(New Object() {0, False, False, False}, r)
            Assert.Equal(1L, Trilha("USR07", "Módulo bloqueado por entrada em horário restrito"))

            Executa("DELETE FROM SIS_RESTRICAO_HORARIO WHERE rhoCodUsuario = 'USR07'")
            Ui(Sub()
                   Cursor.Position = Telas.MDIBenef.PointToScreen(New Drawing.Point(150, 150))
                   Cursor.Position = Telas.MDIBenef.PointToScreen(New Drawing.Point(170, 160))
               End Sub)
            Espera(Function() pedidos = 1)
            Ui(Sub() I_ProcGeracaoAtivo = 0)
            Thread.Sleep(2500)
            Assert.Equal("1 BLOQUEADO", Ui(Function() pedidos & " " & Telas.MDIBenef.stBar.Panels(3).Text))
            resposta = MsgBoxResult.Cancel
            Espera(Function() pedidos = 2)
            Assert.Equal("BLOQUEADO", Ui(Function() Telas.MDIBenef.stBar.Panels(3).Text))
            resposta = MsgBoxResult.Ok
            Espera(Function() Telas.MDIBenef.stBar.Panels(3).Text = "ATIVO")
            Thread.Sleep(1500)
            Assert.True(Ui(Function() pedidos = 2 And Telas.MDIBenef.mnuArqOpc(6).Enabled And Telas.MDIBenef.mnuCadastros.Enabled))
            Assert.Equal(1L, Trilha("USR07", "Módulo desbloqueado"))
            Assert.Equal(1L, Trilha("USR07", "Módulo bloqueado por entrada em horário restrito"))
        Finally
            resposta = MsgBoxResult.Ok
            Sessao.PreparaTeste()
            Executa("DELETE FROM SIS_RESTRICAO_HORARIO WHERE rhoCodUsuario = 'USR07'")
            Ui(Sub() I_ProcGeracaoAtivo = 0)
            Espera(Function() Not I_ModBloqInatRestAcesso)
            Ui(Sub() Telas.MDIBenef.Timer1.Enabled = False)
        End Try
    End Sub

    ''' <summary>The calendar opens on today and gives back the day picked.</summary>
    <Fact>
    Public Sub Calendario_DevolveODiaEscolhido()
        UiInicia(Sub() Botao("CALENDAR"))
        Espera(Function() Janela("Calendário") IsNot Nothing)
        Ui(Sub()
               With Janela("Calendário")
                   Dim cal As MonthCalendar = .Controls.OfType(Of MonthCalendar)().First()
                   Assert.Equal(Today, cal.SelectionStart)
                   cal.SetDate(New Date(2024, 5, 17))
                   .Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
               End With
           End Sub)
        Espera(Function() Janela("Calendário") Is Nothing)
        Assert.Equal(New Date(2024, 5, 17), Ui(Function() I_dArgRet))
    End Sub

    ''' <summary>With a "Calculadora" window open nothing is started; otherwise calc.exe is started, and its
    ''' absence on this machine ends in the error message, the module going on.</summary>
    <Fact>
    Public Sub Calculadora_JaAbertaOuAusente()
        Ui(Sub()
               Using f As New Form With {.Text = "Calculadora"}
                   f.Show()
                   Botao("CALC")
               End Using
           End Sub)
        Assert.Equal("", UltimasMensagens())
        Ui(Sub() Botao("CALC"))
        Assert.Equal("Erro 53: File not found.", UltimasMensagens())
        Assert.True(Ui(Function() Telas.MDIBenef.Visible AndAlso Telas.MDIBenef.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault))
    End Sub

    ''' <summary>The screen recorder BIN\GRAVATELA.EXE is not on this machine: the code's error message.
    ''' Module option 9/26 set to "1" hides its button when the module starts.</summary>
    <Fact>
    Public Sub GravadorDeTela_AusenteDaErroEOpcaoOculta()
        Ui(Sub() Botao("GRAVATELA"))
        Assert.Equal("Erro 53: File not found.", UltimasMensagens())
        Assert.Equal("visível", Ui(Function() BotaoGravador()))
        Executa("INSERT INTO SIS_OPCAO_MODULO VALUES (9, 26, '1')")
        Try
            Assert.StartsWith("aberto|oculto|", InicioTests.EmNovaSessao(AddressOf BotaoGravador))
        Finally
            Executa("DELETE FROM SIS_OPCAO_MODULO WHERE opmNroModulo = 9")
        End Try
    End Sub

    Private Shared Function BotaoGravador() As String
        Return If(Telas.MDIBenef.Toolbar.Buttons("GRAVATELA").Item.Available, "visível", "oculto")
    End Function

    ''' <summary>The options dialog saves what the user changed and the module takes it at once (option 2 is
    ''' inverted: checked means no history).</summary>
    <Fact>
    Public Sub Opcoes_GravaERecarrega()
        Try
            UiInicia(Sub() Telas.MDIBenef.mnuOpcoes.PerformClick())
            Espera(Function() Janela("Opções") IsNot Nothing)
            Ui(Sub()
                   With Janela("Opções")
                       Dim lista As CheckedListBox = .Controls.OfType(Of CheckedListBox)().First()
                       Assert.Equal(New Boolean() {False, True, False}, Enumerable.Range(0, 3).Select(Function(i) lista.GetItemChecked(i)).ToArray())
                       lista.SetItemChecked(0, True)
                       lista.SetItemChecked(2, True)
                       .Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                   End With
               End Sub)
            Espera(Function() Janela("Opções") Is Nothing AndAlso B_Opcoes.BenefPorCargo) ' saved and reloaded once CR_Exibe returns
            Assert.Equal("0=1 2=1", CStr(Valor("SELECT GROUP_CONCAT(CONCAT(opmNroOpcao, '=', opmValor) ORDER BY opmNroOpcao SEPARATOR ' ') AS V FROM SIS_OPCAO_MODULO WHERE opmNroModulo = 2")))
            Assert.Equal(New Boolean() {True, True, False}, Ui(Function() New Boolean() {B_Opcoes.BenefPorCargo, B_Opcoes.EditaPontos, B_Opcoes.GeraHistorico}))
        Finally
            Executa("DELETE FROM SIS_OPCAO_MODULO WHERE opmNroModulo = 2")
            Ui(Sub()
                   oOpcMgr.CR_Inicializa()
                   B_sCarregaOpcoes()
               End Sub)
        End Try
    End Sub

    ''' <summary>The Customização menu lists the module's customizations; one runs its program (audit row),
    ''' a missing program ends in the error message.</summary>
    <Fact>
    Public Sub Customizacoes_ListaEExecuta()
        Dim r As Object() = Ui(Function()
                                   Dim n As Short = CR_f77CarregaCustomizacoes()
                                   With Telas.MDIBenef
                                       Dim itens As String = .mnuCustomOpc(0).Caption & "|" & .mnuCustomOpc(1).Caption
                                       .mnuCustomOpc(0).PerformClick()
                                       .mnuCustomOpc(1).PerformClick()
                                       Return New Object() {n, itens}
                                   End With
                               End Function)
        Try
            Assert.Equal(New Object() {2S, "Conferência noturna|Exportação ao banco"}, r)
            Assert.Equal(1L, Trilha("ADMIN", "Customização C07A"))
            Assert.Equal(0L, Trilha("ADMIN", "Customização C07B"))
            Assert.Equal("Erro 53: File not found.", UltimasMensagens())
        Finally
            Ui(Sub() CR_s77FechaCustomizacoes())
        End Try
    End Sub

    ''' <summary>Help (toolbar or menu) opens AJUDA\CRBen77.chm; no such file here: the code's message.</summary>
    <Fact>
    Public Sub Ajuda_SemArquivoDaMensagem()
        Ui(Sub() Botao("AJUDA"))
        Dim msg As String = UltimasMensagens()
        Assert.StartsWith("Erro 53: Arquivo de ajuda não encontrado: ", msg)
        Assert.EndsWith("AJUDA\CRBen77.chm", msg)
    End Sub

    ''' <summary>"Sobre o Mitadex..." shows the session's facts (user, company, database, no password).</summary>
    <Fact>
    Public Sub InfoSessao_MostraOsDadosDaSessao()
        UiInicia(Sub() Telas.MDIBenef.mnuAjuOpc(2).PerformClick())
        Espera(Function() Aberta(Of f77InfoSessao)() IsNot Nothing)
        Dim texto As String = Ui(Function() Aberta(Of f77InfoSessao)().txInfo.Text)
        Ui(Sub() Aberta(Of f77InfoSessao)().cmdOK.PerformClick())
        Espera(Function() Aberta(Of f77InfoSessao)() Is Nothing)
        Assert.Contains("Usuário: ADMIN (Administrador)", texto)
        Assert.Contains("Empresa: 001 - Metalúrgica Horizonte Ltda", texto)
        Assert.Contains("Database=admben", texto)
        Assert.DoesNotContain("Password", texto, StringComparison.OrdinalIgnoreCase)
    End Sub
End Class
