' Main MDI window of the benefits module. On load it starts the session, loads the user's
' companies, customizations and options, and shows itself; if any step fails it flags a load error
' and unloads. Menus and toolbar stay disabled until a company is chosen in the picSelEmp panel
' and the access check passes. Two lock paths share the same menu state: a manual File-menu lock
' tracked by fModuloBloqueado and the lock item's Tag, and a timer lock for inactivity or
' restricted hours tracked by I_ModBloqInatRestAcesso. Both are released by an internal re-login.
' QueryUnload refuses to close while the module is manually locked, and Unload releases
' customizations and the database connection.
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports VBLibrary.VB6Methods

Partial Friend Class MDIBenef
    ''' <summary>
    ''' True only while the module is locked from the File menu; QueryUnload cancels closing while
    ''' it is set. The timer lock uses I_ModBloqInatRestAcesso instead and never touches this flag.
    ''' </summary>
    Private fModuloBloqueado As Boolean
    ''' <summary>
    ''' Set by MDIForm_Load's error path so that QueryUnload skips the exit confirmation during the
    ''' unload that the load failure itself starts.
    ''' </summary>
    Private fErroCargaMDI As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        mnuArqOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuArqOpc_000, mnuArqOpc_002, mnuArqOpc_003, mnuArqOpc_004, mnuArqOpc_006})
        mnuCadOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuCadOpc_000, mnuCadOpc_002, mnuCadOpc_004})
        mnuIndOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuIndOpc_000, mnuIndOpc_002, mnuIndOpc_003})
        mnuRelOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuRelOpc_000, mnuRelOpc_002})
        mnuCustomOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuCustomOpc_000})
        mnuAjuOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuAjuOpc_000, mnuAjuOpc_002})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' A non-zero pModo enables and zero disables the File items, the main menus and the toolbar
    ''' buttons. Callers pass both True and 0. On Error Resume Next lets the remaining items still
    ''' be updated when one assignment fails.
    ''' </summary>
    Private Sub sSetStatus(ByVal pModo As Short)
        '--------------------------------------------------------------------------------
        ' Habilita os botões de Ação conforme o modo de operação
        '--------------------------------------------------------------------------------
        Dim i As Short
        On Error Resume Next

        '-- Atualiza o status do menu Arquivo
        mnuArqOpc(2).Enabled = IIf(pModo, True, False)
        mnuArqOpc(3).Enabled = IIf(pModo, True, False)
        mnuArqOpc(5).Enabled = IIf(pModo, True, False)
        '-- Atualiza o status dos menus principais
        mnuCadastros.Enabled = IIf(pModo, True, False)
        mnuIndiv.Enabled = IIf(pModo, True, False)
        mnuOpcoes.Enabled = IIf(pModo, True, False)
        mnuRelat.Enabled = IIf(pModo, True, False)
        mnuCustom.Enabled = IIf(pModo, True, False)

        '-- Atualiza o status dos botões da Toolbar
        For i = 1 To Toolbar.Buttons.Count
            ' The button with Index 1 is skipped, so this routine never disables exit.
            If Toolbar.Buttons(i).Index <> 1 Then 'Opcao Sair
                Toolbar.Buttons(i).Enabled = IIf(pModo, True, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs when a company is picked in the selection panel. It stores the company in HSIS, starts
    ''' it, propagates the code to the shared objects and enables the menus allowed by the access
    ''' check.
    ''' </summary>
    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
        '--------------------------------------------------------------------------------
        ' Exibe a tela de Login
        '--------------------------------------------------------------------------------
        MousePointer = MousePointerConstants.vbHourglass
        MousePointer = MousePointerConstants.vbHourglass
        cbEmpresa.ListIndex = cbEmpresa.SelectedIndex
        stBar.Panels(1 + 1).Text = ""
        ' The combo text is split at its first "-" into code and name. For example, "01 - Matriz"
        ' gives CodEmpresa "01" and NomeEmpresa "Matriz", both trimmed.
        HSIS.CodEmpresa = Trim$(Strings.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1))
        HSIS.NomeEmpresa = Trim$(Mid$(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") + 1))
        ' Everything below runs only when starting the company succeeds. Otherwise the status
        ' panel stays blank, the menus keep their state and the selection panel stays open.
        If CR_f77IniciaEmpresa() Then
            stBar.Panels(1 + 1).Text = HSIS.CodEmpresa & "-" & HSIS.NomeEmpresa
            ' Saves the chosen company code as value "Empresa" under "UltimaSelecao" in the
            ' current user's registry, below a subkey that includes HSIS.VERSAO.
            With oRegistry
                .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.CR_HKEY_CURRENT_USER
                .CR_PermanentKey = "SOFTWARE"
                .CR_SubKey = "Mitadex\" & HSIS.VERSAO
                .CR_GravaValor("UltimaSelecao", "Empresa", HSIS.CodEmpresa)
            End With
            With oModObj
                .CR_NroWSAtual = HSIS.NroEstacao
                .CR_CodEmpresa = HSIS.CodEmpresa
                .CR_TipoRestricao = oSegMgr.CR_TipoRestricao(HSIS.CodEmpresa)
            End With
            oAudit.CR_aCodEmpresa = HSIS.CodEmpresa
            ' All menus are enabled first and then disabled again if B_fVerificaAcesso returns
            ' False. The order matters because sSetStatus overwrites every item it covers.
            sSetStatus(True)
            If B_fVerificaAcesso() = False Then
                sSetStatus(False)
            End If
            ' The pending-request warning is checked only when the SOLICITACAO_BENEF table exists
            ' in the company's database.
            If oModObj.CR_f77ExisteColunaTabela("SOLICITACAO_BENEF", "*") Then
                Dim vRet As Short
                vRet = oModObj.CR_fVerifSolicitacaoBENEFs(HSIS.CodEmpresa, 1)
                If vRet = 1 And vRet = 1 Then
                    MsgBox6("Existem solicitações de benefícios!" & vbNewLine, vbCritical, "Aviso")
                End If
            End If
            fVerificaChaveCripto()
            picSelEmp.Visible = False
        End If
        MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdFecha_Click() Handles cmdFecha.Click
        picSelEmp.Visible = False
        Toolbar.Buttons("EMPRESA").Enabled = True
    End Sub

    ''' <summary>
    ''' Each step gates the next. A failed step, or an update-check result outside 0 to 1, falls
    ''' through or jumps to Erro, which sets fErroCargaMDI and unloads the form. Only full success
    ''' reaches the Exit Sub before Erro.
    ''' </summary>
    Private Sub MDIForm_Load() Handles MyBase.Load
        '--------------------------------------------------------------------------------
        CR_s76SetMDI(Me)
        Me.WindowState = FormWindowState.Maximized
        fErroCargaMDI = False
        '-- marca a opção de mostrar títulos das toolbars conforme Registry
        mnuArqOpc(4).Checked = HSIS.MostraTituloTBar
        ' Menus start disabled; they are enabled only after a company is selected.
        sSetStatus(False)
        If CR_f77Inicializa(App6.PrevInstance, Command(), HSIS.NroModulo) Then
            Dim vVerificaAtualizacao As Short
            vVerificaAtualizacao = CR_f77VerificaAtualizacao()
            If vVerificaAtualizacao < 0 Or vVerificaAtualizacao > 1 Then
                GoTo Erro
            End If
            If CR_f76CarregaEmpresasUsuario() = True Then
                fBuscaChaveClienteNaMitadex()
                stBar.Panels(3 + 1).Text = "Versão: " & gVersaoLicenca.Replace("777", "800")
                Dim vCarregaCustomizacoes As Short
                vCarregaCustomizacoes = CR_f77CarregaCustomizacoes()
                Dim psOpcao As String
                psOpcao = ""
                ' When this module option reads back as "1", the toolbar button Toolbar_Button99
                ' is hidden.
                oFAD.CR_fGetOpcaoModulo(9, 26, psOpcao)
                If psOpcao.Trim = "1" Then
                    Toolbar_Button99.Visible = False
                End If

                App6.HelpFile = CR_f76SetCaminhoAjuda("CRBen77.chm")
                setaHelpContextID(Me)
                With oOpcMgr
                    .CR_Conexao = HSIS.BDConexao
                    .CR_NroModulo = HSIS.NroModulo
                    .CR_NomeModulo = CR_vModulo(HSIS.NroModulo).Nome
                    .CR_ClasseBD = HSIS.BDClasse
                    .CR_UserNivel = HSIS.UsrNivel
                    .CR_NomeComputador = HSIS.NomeEstacao
                    .CR_UserID = UCase$(HSIS.UsrNome)
                    .CR_AuditAtiva = HSIS.GeraTrilha
                    ' The options manager is filled from the session before CR_Inicializa. Only if
                    ' it initializes are options loaded, the form shown and the routine ended
                    ' normally.
                    If .CR_Inicializa Then
                        B_sCarregaOpcoes()

                        ' The extra registration item, and the mnuCadOpc(2) entry, are shown only
                        ' for the two custom IDs listed and hidden for every other one.
                        If HSIS.CustomID = "CST0027" Or HSIS.CustomID = "CST0139" Then
                            FMDI.mnuCadOpc_001.Visible = True
                            mnuCadOpc(2).Visible = True
                        Else
                            FMDI.mnuCadOpc_001.Visible = False
                            mnuCadOpc(2).Visible = False
                        End If

                        fModuloBloqueado = False
                        stBar.Panels(2 + 1).Text = "ATIVO"
                        ' Tag "D" marks the lock item as ready to lock; case 3 of mnuArqOpc_click
                        ' reads it to choose between locking and unlocking.
                        mnuArqOpc(3).Tag = "D"
                        With oREMObj
                            .REM_Cnx = HSIS.BDConexao
                            .REM_TpBanco = HSIS.BDClasse
                            .REM_CodEmpresa = HSIS.CodEmpresa
                        End With
                        MousePointer = MousePointerConstants.vbDefault
                        Me.Show(FormShowConstants.vbModeless, Nothing)

                        Exit Sub
                    End If
                End With
            End If
        End If
Erro:
        MousePointer = MousePointerConstants.vbDefault
        fErroCargaMDI = True
        Unload6(Me)
    End Sub

    ''' <summary>
    ''' While the module is manually locked, closing is cancelled with a message. Otherwise the
    ''' confirmation result becomes Cancel, except after a load failure, when Cancel is left alone
    ''' so the unload proceeds without asking.
    ''' </summary>
    Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If fModuloBloqueado Then
            MsgBox6("Desbloqueie o Módulo para encerrar!", vbCritical, "Aviso")
            Cancel = -1
            Return
        End If


        If Not fErroCargaMDI Then
            Cancel = CR_f76ConfirmaEncerramento()
        End If
    End Sub


    ''' <summary>
    ''' On Error Resume Next lets each cleanup step run even if an earlier one fails. Customizations
    ''' are closed before the shared connection is closed and released.
    ''' </summary>
    Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '--------------------------------------------------------------------------------
        On Error Resume Next
        MousePointer = MousePointerConstants.vbHourglass
        Call CR_s77FechaCustomizacoes()
        App6.HelpFile = ""
        HSIS.BDConexao.Close()
        HSIS.BDConexao = Nothing
        oOpcMgr = Nothing
    End Sub

    ''' <summary>
    ''' Index 0 opens help from the file set at load. Index 2 hides the company panel and shows the
    ''' session information modally.
    ''' </summary>
    Private Sub mnuAjuOpc_click(ByRef Index As Short)
        '--------------------------------------------------------------------------------
        Select Case Index
            Case 0 'Procur ajuda
                CR_s77ObtemAjuda(App6.HelpFile)
            Case 2
                picSelEmp.Visible = False
                f77InfoSessao.Show(FormShowConstants.vbModal, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' Handles the File menu and is also the target of the toolbar's exit and company buttons.
    ''' </summary>
    Private Sub mnuArqOpc_click(ByRef Index As Short)
        '--------------------------------------------------------------------------------
        Dim PerfilAcesso As CRLgnMgr80.CRPerfil, bRet As Boolean
        On Error Resume Next
        Select Case Index
            Case 0  'Seleção de empresa
                ' The company cannot be changed while any child form is open. In that case error
                ' 725 is shown and the panel stays hidden.
                If Not (Me.ActiveForm Is Nothing) Then
                    Call oErr.CR_ExibeErros(725, "", 16, "Seleção", 1)
                    Exit Sub
                End If
                picSelEmp.Visible = True
                sSetStatus(0)
            Case 2
                bRet = oLogin.CR_TrocaSenha(HSIS.UsrNome)
                If bRet Then
                    oAudit.CR_Registra("Troca de Senha")
                End If
            Case 3  'Bloqueia/Desbloqueia Módulo
                ' The Tag toggles between "D" (unlocked, so the item locks) and "B" (locked, so
                ' the item unlocks). Locking requires that no child form is open.
                If FMDI.mnuArqOpc(3).Tag = "D" Then
                    If Not FMDI.ActiveForm Is Nothing Then
                        MsgBox6("Feche todas as telas para bloquear o Módulo!", vbCritical,
                                                                                        "Seleção")
                        Exit Sub
                    End If
                    '-- Bloqueia o Modulo
                    sSetStatus(0)
                    FMDI.mnuArqOpc(0).Enabled = False 'Companhia
                    FMDI.mnuArqOpc(2).Enabled = False 'Troca de Senha
                    FMDI.mnuArqOpc(4).Enabled = False 'mostrar títulos
                    FMDI.mnuArqOpc(3).Enabled = True
                    FMDI.mnuArqOpc(3).Caption = "&Desbloqueia Módulo..."
                    FMDI.mnuArqOpc(3).Tag = "B"
                    picSelEmp.Visible = False
                    Toolbar.Buttons("EMPRESA").Enabled = False
                    stBar.Panels(2 + 1).Text = "BLOQUEADO"
                    fModuloBloqueado = True
                Else
                    ' Unlocking needs an internal login for the current user. A Nothing profile or
                    ' an empty user ID leaves the module locked. On success, menus are restored
                    ' subject to the access check.
                    PerfilAcesso = oLogin.CR_LoginInterno(HSIS.UsrNome)
                    If Not (PerfilAcesso Is Nothing) Then
                        If PerfilAcesso.CR_UserID <> "" Then
                            sSetStatus(True)
                            If B_fVerificaAcesso() = False Then
                                sSetStatus(0)
                            End If
                            FMDI.mnuArqOpc(3).Caption = "&Bloqueia Módulo..."
                            FMDI.mnuArqOpc(3).Tag = "D"
                            FMDI.mnuArqOpc(0).Enabled = True
                            FMDI.mnuArqOpc(3).Enabled = True
                            FMDI.mnuArqOpc(2).Enabled = True
                            FMDI.mnuArqOpc(4).Enabled = True
                            fModuloBloqueado = False
                            stBar.Panels(2 + 1).Text = "ATIVO"
                        End If
                    End If
                End If
            Case 4
                '-- mostra titulos toolbars
                mnuArqOpc(4).Checked = Not mnuArqOpc(4).Checked
                HSIS.MostraTituloTBar = mnuArqOpc(4).Checked
            Case 6
                Unload6(Me)
        End Select
    End Sub

    ''' <summary>
    ''' Each entry hides the company panel and opens its child form modeless under an hourglass
    ''' cursor.
    ''' </summary>
    Private Sub mnuCadOpc_Click(ByRef Index As Short)
        '--------------------------------------------------------------------------------
        On Error Resume Next
        MousePointer = MousePointerConstants.vbHourglass
        picSelEmp.Visible = False

        Select Case Index
            Case 0 'benefícios flexíveis
                f77BenefCadGuiaNovo.Show(FormShowConstants.vbModeless, Nothing)
            Case 2 'Tabela de Faixas
                f77TabFaixas.Show(FormShowConstants.vbModeless, Nothing)
            Case 4 'Solicitações de Benefícios
                f77CadSolicBenef.Show(FormShowConstants.vbModeless, Nothing)
        End Select

        MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub mnuCustomOpc_Click(ByRef Index As Short)
        '--------------------------------------------------------------------------------
        Call CR_s77ExecutaCustomizacao(HSIS.NroModulo, mnuCustomOpc(Index).Tag)
    End Sub

    Private Sub mnuIndOpc_Click(ByRef Index As Short)
        '--------------------------------------------------------------------------------
        On Error Resume Next
        MousePointer = MousePointerConstants.vbHourglass
        picSelEmp.Visible = False

        Select Case Index
            Case 0 'Indiv
                f77BenefOpcaoIndivid.Show(FormShowConstants.vbModeless, Nothing)
            Case 2 'Global
                f77BenefProgrGlobal.Show(FormShowConstants.vbModeless, Nothing)
            Case 3 'Alterações programadas
                f77BenefAltProgramadas.Show(FormShowConstants.vbModeless, Nothing)
        End Select

        MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub mnuOpcoes_Click() Handles mnuOpcoes.Click
        '--------------------------------------------------------------------------------
        On Error Resume Next
        MousePointer = MousePointerConstants.vbHourglass

        ' Shows the options dialog with the current title preference, then reloads the options
        ' through B_sCarregaOpcoes so that changes take effect.
        With oOpcMgr
            .CR_MostraTitulo = HSIS.MostraTituloTBar
            .CR_Inicializa()
            .CR_Exibe()
        End With

        Call B_sCarregaOpcoes()

        MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub mnuRelOpc_Click(ByRef Index As Short)
        '--------------------------------------------------------------------------------
        On Error Resume Next
        MousePointer = MousePointerConstants.vbHourglass
        picSelEmp.Visible = False

        Select Case Index
            Case 0
                ' Custom ID CST0139 gets the detailed summary report; every other ID gets the
                ' standard one.
                If HSIS.CustomID = "CST0139" Then
                    f77BenefResumoDetalhe.Show(FormShowConstants.vbModeless, Nothing)
                Else
                    f77BenefResumo.Show(FormShowConstants.vbModeless, Nothing)
                End If
            Case 2 'Especiais
                f77DlgRelatEspecial.Show(FormShowConstants.vbModeless, Nothing)
        End Select

        MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Idle seconds are the ticks since the last input, divided by 1000 and rounded to zero
    ''' decimals; for example, 125400 ms gives 125. While unlocked, an active hour restriction for a
    ''' user of non-zero level locks immediately when CR_f77VerificaRestrHorario returns True.
    ''' Otherwise the module locks once idle time reaches I_TempoMaxInatividade minutes, and a value
    ''' of zero disables the idle lock.
    ''' </summary>
    Private Sub Timer1_Timer() Handles Timer1.Timer
        '--------------------------------------------------------------------------------
        Dim wTempoRestante As Integer,
            PerfilAcesso As CRLgnMgr80.CRPerfil

        Dim LocalLastInputInfo As LASTINPUTINFO
        LocalLastInputInfo.cbSize = Len6(LocalLastInputInfo)
        Call GetLastInputInfo(LocalLastInputInfo)
        wTempoRestante = CInt(FormatNumber(((GetTickCount - LocalLastInputInfo.dwTime) / 1000), 0))
        If Not I_ModBloqInatRestAcesso Then
            ' Records the idle seconds on each unlocked tick, so that a tick that locks leaves
            ' I_TempoAnterior equal to the idle time at the moment of locking.
            I_TempoAnterior = wTempoRestante
            If I_RestricaoHorario = 1 And HSIS.UsrNivel <> 0 Then
                If Not oModObj.CR_f77VerificaRestrHorario(HSIS.UsrNome, I_ProcGeracaoAtivo) Then
                    If I_TempoMaxInatividade > 0 Then
                        ' With I_TempoMaxInatividade = 5, the limit is 300 seconds, so the module
                        ' locks on the first tick that measures 300 or more idle seconds.
                        If wTempoRestante < (I_TempoMaxInatividade * 60) Then
                            Exit Sub
                        End If
                        oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                    Else
                        Exit Sub
                    End If
                Else
                    oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")

                End If
            Else
                If I_TempoMaxInatividade > 0 Then
                    If wTempoRestante < (I_TempoMaxInatividade * 60) Then
                        Exit Sub
                    End If
                    oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                Else
                    Exit Sub
                End If
            End If
            '-- Bloqueia o Modulo
            FMDI.Timer1.Interval = 1000
            I_ModBloqInatRestAcesso = True
            sSetStatus(0)
            FMDI.mnuArqOpc(0).Enabled = False 'Companhia
            FMDI.mnuArqOpc(2).Enabled = False 'Troca de Senha
            FMDI.mnuArqOpc(3).Enabled = False
            FMDI.mnuArqOpc(4).Enabled = False 'Mostrar Títulos
            FMDI.mnuArqOpc(6).Enabled = False 'sair
            picSelEmp.Visible = False
            Toolbar.Buttons("EMPRESA").Enabled = False
            stBar.Panels(2 + 1).Text = "BLOQUEADO"
            Dim vForm As VB6Form
            For Each vForm In Forms6
                If vForm.Visible And vForm.Name <> Me.Name Then
                    vForm.Enabled = False
                End If
            Next
        End If

        ' While a generation process is active, the re-login prompt waits until the idle time
        ' drops below I_TempoAnterior, which means new input has arrived. For example, if the
        ' module locked at 300 s, 301 s is skipped and 0 s after a mouse move prompts.
        If I_ProcGeracaoAtivo > 0 And wTempoRestante >= I_TempoAnterior Then
            Exit Sub
        End If
        ' The flexible login may return a different user. In that case the session's user name,
        ' level and privileges, and the audit user ID, are replaced by the returned profile.
        PerfilAcesso = oLogin.CR_LoginInternoFlexivel(HSIS.UsrNome)

        If Not (PerfilAcesso Is Nothing) Then
            If PerfilAcesso.CR_UserID <> "" Then
                HSIS.UsrNivel = PerfilAcesso.CR_UserNivel
                HSIS.UsrNome = PerfilAcesso.CR_UserID
                HSIS.UsrNomeNivel = PerfilAcesso.CR_UserNomeNivel
                HSIS.UsrPrivilegioNivel = PerfilAcesso.CR_UserPrivilegioNivel
                oAudit.CR_aUserID = UCase$(HSIS.UsrNome)
                sSetStatus(True)
                If B_fVerificaAcesso() = False Then
                    sSetStatus(0)
                End If
                FMDI.mnuArqOpc(0).Enabled = True
                FMDI.mnuArqOpc(3).Enabled = True
                FMDI.mnuArqOpc(2).Enabled = True
                FMDI.mnuArqOpc(4).Enabled = True
                FMDI.mnuArqOpc(6).Enabled = True
                stBar.Panels(2 + 1).Text = "ATIVO"
                Dim vForm As VB6Form
                ' Every disabled form is re-enabled, then the lock flag and reference idle time
                ' are reset so that the next tick starts measuring afresh.
                For Each vForm In Forms6
                    If Not vForm.Enabled Then
                        vForm.Enabled = True
                    End If
                Next
                I_ModBloqInatRestAcesso = False
                FMDI.Timer1.Interval = (1000)  '1 segundo
                I_TempoAnterior = wTempoRestante
                oAudit.CR_Registra("Módulo desbloqueado")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Routes each toolbar button by its Key, mostly to the same menu handlers with the matching
    ''' index. Unknown keys do nothing.
    ''' </summary>
    Private Sub toolBar_ButtonClick(ByVal Button As VBLibrary.VB6Button) Handles Toolbar.ButtonClick
        '--------------------------------------------------------------------------------
        Dim vSelecionou As Short
        Select Case Button.Key
            Case "SAI"
                mnuArqOpc_click(6)   'sair do prog
            Case "EMPRESA"
                mnuArqOpc_click(0)   'muda empresa
            Case "CALENDAR"
                MousePointer = MousePointerConstants.vbHourglass
                I_dArgRet = oCalend.CR_GetData("")
                MousePointer = MousePointerConstants.vbDefault
            Case "CALC"
                MousePointer = MousePointerConstants.vbHourglass
                ' Calculator is launched only when CR_f76Executando returns zero for
                ' "Calculadora". A launch failure is reported through oErr instead of propagating.
                vSelecionou = CR_f76Executando("Calculadora")
                If Not vSelecionou Then
                    Try
                        Call Shell("calc.exe", vbNormalFocus)
                    Catch
                        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Calculadora", 0)
                    End Try
                End If
                MousePointer = MousePointerConstants.vbDefault
            Case "AJUDA"
                mnuAjuOpc_click(0)   'Seleção de ajuda
            Case "BENEF"
                mnuCadOpc_Click(0)
            Case "BNFOPCIND"
                mnuIndOpc_Click(0)
            Case "GRAVATELA"
                Call sAbreGravador()
        End Select
    End Sub
    Private Sub MDIBenef_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

        GetPosMonitor()
    End Sub

    ''' <summary>
    ''' Resizing re-evaluates which monitor holds the window and refreshes the background image for
    ''' the current custom ID.
    ''' </summary>
    Private Sub MDIBenef_Resize() Handles Me.Resize

        GetPosMonitor()
        CR_s76SetaImgFundo(HSIS.CustomID)
    End Sub
    ''' <summary>
    ''' With two or more screens, the window's horizontal centre is compared with the first screen's
    ''' width. For example, X 1500 and width 1000 give centre 2000, which exceeds 1920, so
    ''' FMDINroTela becomes 1. Otherwise, and always with one screen, it is 0.
    ''' </summary>
    Private Sub GetPosMonitor()
        Dim posX As Integer, larguraTela As Integer
        If Screen.AllScreens.Count >= 2 Then
            posX = Me.Location.X + Me.Size.Width \ 2
            larguraTela = Screen.AllScreens(0).Bounds.Width
            If posX > larguraTela Then
                FMDINroTela = 1
            Else
                FMDINroTela = 0
            End If
        Else
            FMDINroTela = 0
        End If
    End Sub

    Private Sub MDIBenef_InputLanguageChanged(sender As Object, e As InputLanguageChangedEventArgs) Handles Me.InputLanguageChanged
    End Sub
End Class
