' Edits one benefit plan, either an existing one or a new one. Form_Load reads P_ModoOperacao (0
' edits, anything else adds) into lfModoEdicao, then loads the plan through oPlano or clears the
' fields. While lfLoading is set, the change handlers leave the toolbar alone; afterwards any user
' edit switches the toolbar to "00011". The toolbar's SALVA button checks the fields, saves
' through oPlano, writes an audit entry and sets P_CodRetorno. QueryUnload offers to save when the
' save button is still active, and picklist PL1 fills in the unit code and its description.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports VBLibrary
Imports ADODB
Imports CRCfgMgr80
'Conversão VB6-VB8 (UpgradeWizard) - Sumário:
'-  1 objeto(s) necessitaram de alterações por serem elementos de código inacessíveis em VB.Net
'
Friend Class f77BenefPlanoEdita
	
	
	'--------------------------------------------------------------------------------
	'fPlanoEdita
	
	
	Private oPlano As New oBenefPlano
    
	'// Flag de controle de carga do form
	Private lfLoading As Boolean
	    
	'// Variavel de controle de modo de edicao
	Private lfModoEdicao As Short
	
    ''' <summary>
    ''' CRTBAR1_Clicado has no Handles clause, so it only receives toolbar clicks through the
    ''' AddHandler below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opAdmLim = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAdmLim_001, opAdmLim_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub chkValorAdicional_Click() Handles chkValorAdicional.Click
        ' The lfLoading guard stops Form_Load's own assignment of the checkbox from counting as a
        ' user edit.
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")
    End Sub


    '-----------------------------------------------------------------------------------------
    Private Sub cmdPlst_Click() Handles cmdPlst.Click
        ' The hourglass set here is reset in PL1_Change or PL1_TrapError, not in this method.
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        '--
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.eTpPL_PickList
        PL1.Titulo = "Unidades de Benefícios"
        PL1.Sql = "UNBENEF"
        PL1.Ativa()
    End Sub

    '-----------------------------------------------------------------
    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button)

        On Error GoTo Trata_Erro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Every path after this point reaches Sai, which restores the pointer, except SAI, which
        ' returns before reaching it.
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "SALVA"
                ' The fields are checked in order: code, denomination, unit. The first one that is
                ' empty after trimming stops the save. For the unit, focus goes to the picklist
                ' button, because txUnidade is filled from PL1_Change.
                If Trim(txCodPlano.Text) = "" Then
                    oErr.CR_Msg(476, vbInformation, "Crítica")
                    txCodPlano.SetFocus()
                    GoTo Sai
                End If
                If Trim(txDenom.Text) = "" Then
                    oErr.CR_Msg(14, vbInformation, "Crítica")
                    txDenom.SetFocus()
                    GoTo Sai
                End If
                If Trim(txUnidade.Text) = "" Then
                    oErr.CR_Msg(24, vbInformation, "Crítica")
                    cmdPlst.SetFocus()
                    GoTo Sai
                End If
                With oPlano
                    .CodEmpresa = P_EmpBenef
                    .CodBeneficio = P_besCodigo
                    .CodPlano = Trim(txCodPlano.Text)
                    .Denominacao = txDenom.Text
                    .Unidade = txUnidade.Text
                    ' The checkbox value is copied even when Form_Load hid its frame because the
                    ' table has no bnpUsaValorAdicional column.
                    .UsaValorAdicional = chkValorAdicional.Value
                    ' Form_Load checks opAdmLim(.AnoMes), so 0 is the first option.
                    .AnoMes = IIf(opAdmLim(0).Value = True, 0, 1)
                    .Salva(lfModoEdicao)
                    ' Only return codes 15 and 45 show a message. Any other nonzero code leaves
                    ' silently, with no audit and with lfModoEdicao unchanged, so a retry uses the
                    ' same mode.
                    If .Retorno = 15 Or .Retorno = 45 Then oErr.CR_Msg(.Retorno, 16, "Crítica")
                    If .Retorno <> 0 Then GoTo Sai
                End With
                ' For example, adding plan "A1" with P_besCodigo 5 records "Planos de
                ' Benefício/Inclui/Cód.:5/Plano:A1". An edit uses "Edita/" instead.
                oAudit.CR_Registra("Planos de Benefício/" & IIf(lfModoEdicao = 1, "Inclui/", "Edita/") & "Cód.:" & P_besCodigo & "/Plano:" & Trim(txCodPlano.Text))
                ' This tells the caller that at least one save succeeded. QueryUnload resets it to
                ' False if the user later declines to save.
                P_CodRetorno = True
                ' The plan now exists: later saves edit it, and closing does not ask to save again.
                lfModoEdicao = 0
                txCodPlano.Enabled = False
                CRTBAR1.CR_SetBarra("00022")
            Case "CANCELA"
                ' Cancel only resets the toolbar. The edited values stay in the boxes and are not
                ' reloaded.
                CRTBAR1.CR_SetBarra("00022")
        End Select

Sai:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any runtime error in the handler is shown and then joins the normal exit, so the pointer is
' still restored.
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Sai
    End Sub

    '-----------------------------------------------------------------
    Private Sub Form_Load() Handles MyBase.Load
        ' oPlano.BD must be assigned before MontaSet, as the original setup comment requires.
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CR_s76CenterForm(Me)
        '-------------------
        '-- Ajusta Barra Ferramentas
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00022")
        '-------------------
        '-- Limpa descrição da unidade
        lblUnidade.Caption = ""
        '-------------------
        '-- Configura oObj antes de usar qualquer metodo
        oPlano.BD = HSIS.BDConexao
        '-------------------
        '-- Esta em carga
        lfLoading = True
        '--
        P_CodRetorno = False
        '-------------------
        '--Compatibilidade com base sem campo de valor adicional
        If Not (oModObj.CR_f77ExisteColunaTabela("BNF_BENEFICIO_PLANO", "bnpUsaValorAdicional")) Then
            ' Hiding the frame keeps the form usable on databases created before the additional
            ' value column existed.
            fraValorAdicional.Visible = False
        End If
        '-------------------
        '-- Verifica modo de operacao..
        '-- 0 = Edicao
        '-- 1 = Inclusao
        If P_ModoOperacao = 0 Then
            '-- Modo de edição
            lblTitulo.Caption = "Edita Plano de Benefício"
            lfModoEdicao = 0
            '--
            ' Carrega dados do Plano
            '--
            'Chave do plano..
            txCodPlano.Enabled = False
            ' In edit mode the code box is locked, so the key saved later is always P_plnCodigo.
            txCodPlano.Text = P_plnCodigo
            '--
            With oPlano
                .CodEmpresa = P_EmpBenef
                .CodBeneficio = P_besCodigo
                .CodPlano = P_plnCodigo
                .TotalSet = False
                ' The fields are copied only when Retorno is 0. Otherwise the form shows just the
                ' plan code, with blank denomination and unit.
                .MontaSet()
                '--
                If .Retorno = 0 Then
                    '--
                    txDenom.Text = .Denominacao
                    txUnidade.Text = .Unidade
                    '--
                    lblUnidade.Caption = oModObj.CR_fGetDescrCarac("UNBENEF", txUnidade.Text)
                    '--
                    chkValorAdicional.Value = .UsaValorAdicional
                    ' The stored AnoMes is used directly as the option index, matching the 0/1
                    ' mapping written on save.
                    opAdmLim(.AnoMes).Value = True
                End If
            End With
        Else
            '--
            ' Inclusão..
            '--
            lblTitulo.Caption = "Inclui Plano de Benefício"
            ' In add mode the first option is preselected, so a save without touching the options
            ' stores AnoMes 0.
            lfModoEdicao = 1
            '--
            txCodPlano.Enabled = True
            txCodPlano.Text = ""
            txDenom.Text = ""
            txUnidade.Text = ""
            opAdmLim(0).Value = True
        End If
        'FIM carga de dados
        '-------------------
        lfLoading = False
        '-------
    End Sub

    '-----------------------------------------------------------------
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        '--
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.eTBSalvar) Then
            ' The question is asked only while the toolbar's save button is active.
            If oErr.CR_Msg(1, 36, "Saída") = MsgBoxResult.Yes Then
                ' Setting Cancel to True keeps the form open, and the toolbar is then asked to
                ' click its own save button. The user has to close the form again after saving.
                Cancel = True
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.eTBSalvar)
            Else
                ' Declining discards the pending edits and reports False, even if an earlier save
                ' in this session had set it to True.
                P_CodRetorno = False
            End If
        End If
    End Sub

    '-----------------------------------------------------------------
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
	'
	'----------------- Aqui sai!!! -------------------------------------------
	'
    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub opAdmLim_Click(ByRef Index As Short)
        ' Same load guard as the other change handlers, so Form_Load selecting an option does not
        ' mark the plan as edited.
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A False status leaves the unit unchanged, and only the pointer is restored.
        If Status = True Then
            txUnidade.Text = PL1.Retorno1
            lblUnidade.Caption = PL1.Retorno2
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist failures are routed to oErr, and the hourglass set in cmdPlst_Click is cleared.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")
    End Sub

    ''' <summary>
    ''' PL1_Change fills this box, so choosing a unit from the picklist after loading also marks the
    ''' plan as edited.
    ''' </summary>
    Private Sub txUnidade_Change() Handles txUnidade.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("00011")
    End Sub
    
End Class
