' Edits one benefit record, or creates a new one, through a form that works with an o76Beneficios
' object. Form_Load connects that object and the PL1 pick list to the shared database. It then
' loads the record named by P_besCodigo when P_ModoOperacao is 0, or clears the fields for a new
' entry. After loading, any edit enables the toolbar's Save button; the toolbar handler checks the
' fields, copies them into the object and saves. Closing while Save is enabled offers to save
' first.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports CRToolBar80
Imports CRPLst80

Partial Friend Class f77BenefEdita
	Inherits VB6Form

    ''' <summary>
    ''' Set only while Form_Load fills the controls, so the change and click handlers it triggers do
    ''' not enable Save for values the user never typed.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' Filled from B_Priv.CadBenef at load and passed to the privilege check before every save.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    Dim oBenef As New o76Beneficios

<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
    MyBase.ObjectIsInitializing = True
    InitializeComponent()
    OptPontos = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {OptPontos_001, OptPontos_000})
    MyBase.ObjectIsInitializing = False
End Sub

Private Sub chkAssistMedica_Click() Handles chkAssistMedica.Click
    ' Unchecking also clears txCodTabela, so no table code is kept for a benefit without medical
    ' assistance.
    If lfLoading Then Exit Sub

    Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.BOTAO_GRAVAR, crEnumTBBotaoStatus.BOTAO_ATIVADO)

    If chkAssistMedica.Value = 1 Then
        frmAssistMedCAP.Enabled = True
    Else
        txCodTabela.Text = ""
        frmAssistMedCAP.Enabled = False
    End If
End Sub

Private Sub chkDesabilitado_Click() Handles chkDesabilitado.Click

    If lfLoading Then Exit Sub

    Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.BOTAO_GRAVAR, crEnumTBBotaoStatus.BOTAO_ATIVADO)

End Sub

Private Sub cmdPlist_Click() Handles cmdPlist.Click

    ' The hourglass stays on until PL1_Change or PL1_TrapError resets it.
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    PL1.Tipo = crEnumTipoPickList.LISTPICK_NORMAL ' Tipo de PickList
    PL1.Titulo = "Fornecedores de Benefícios"
    PL1.Campo1 = "prsCodPrestador"
    PL1.Campo2 = "prsRazaoSocial"
    ' Single quotes in P_EmpPrest are doubled before being placed in the SQL literal, so a quote
    ' in the company code does not end the string early.
    PL1.Sql = "PRESTADOR_BENEFICIO " & _
              "WHERE prsCodEmpresa='" & Replace(P_EmpPrest, "'", "''") & "' " & _
              "AND (prsHabilitado Is Null OR prsHabilitado = 0)"
    PL1.SqlOrdCod = "ORDER BY prsCodPrestador ASC"
    PL1.SqlOrdAlfa = "ORDER BY prsRazaoSocial ASC"
    PL1.Ativa()

End Sub

Private Sub CRTBAR1_Clicado(ByVal button As VB6Button)

    On Error GoTo Trata_Erro

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    Select Case button.Key
        Case "SAI"
            VB6Methods.Unload6(Me)
            Exit Sub
        Case "SALVA"
            ' Creating a record (mode 1) needs the include privilege; any other mode needs the
            ' alter privilege.
            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, IIf(P_ModoOperacao = 1, CRSegMgr80.crEnumPrivilegios.crArquivosIncluir, CRSegMgr80.crEnumPrivilegios.prvAlter), 0) Then GoTo Sai
            If Trim(txCodBenef.Text) = "" Then
                oErr.CR_Msg(475, 16, "Crítica")
                txCodBenef.SetFocus()
                GoTo Sai
            End If
            If Trim(txDenom.Text) = "" Then
                oErr.CR_Msg(14, 16, "Crítica")
                txDenom.SetFocus()
                GoTo Sai
            End If
            If Trim(txCodPrest.Text) = "" Then
                VB6Methods.MsgBox6("Fornecedor não informado!", MsgBoxStyle.Critical, "Crítica")
                cmdPlist.SetFocus()
                GoTo Sai
            End If
            ' A blank point count becomes 0, the same value OptPontos_Click writes when option 0
            ' is chosen.
            If Trim(txNroPontos.Text) = "" Then txNroPontos.Text = 0
            If Not VB6Methods.IsNumeric6(txNroPontos.Text) Then
                oErr.CR_Msg(670, 16, "Crítica")
                txNroPontos.SetFocus()
                GoTo Sai
            End If
            With oBenef
                .CodEmpresa = P_EmpBenef
                .CodBeneficio = Trim(txCodBenef.Text)
                .Denominacao = txDenom.Text
                .CodPrestador = txCodPrest.Text
                .Reserva = txCodTabela.Text
                ' IsNumeric6 accepts numbers such as 70000 that do not fit in a Short; CShort then
                ' raises an error, which goes to Trata_Erro, shows the message and ends at Sai.
                .NroPontos = CShort(txNroPontos.Text)
                ' OptPontos(.PontosPorFaixa) is checked on load, so 0 is points per value band.
                .PontosPorFaixa = IIf(OptPontos(0).Value, 0, 1)
                .Habilitado = chkDesabilitado.Value
                .AssistMedica = chkAssistMedica.Value
                .Salva(P_ModoOperacao)
                ' Codes 15 and 45 are shown here as messages; any other nonzero code also stops
                ' the save, but no message is shown at this point.
                If .Retorno = 15 Or .Retorno = 45 Then oErr.CR_Msg(.Retorno, 16, "Crítica")
                If .Retorno <> 0 Then GoTo Sai
            End With
            ' For example, adding code B01 writes "Benefícios/Inclui/Cód.:B01" to the audit log.
            oAudit.CR_Registra("Benefícios/" & IIf(P_ModoOperacao = 1, "Inclui/", "Edita/") & "Cód.:" & Trim(txCodBenef.Text))
            P_CodRetorno = True
            ' The benefit now exists: later saves edit it, and closing does not ask to save again.
            P_ModoOperacao = 0
            ' The code field is locked once the record is saved, just as in edit mode.
            txCodBenef.Enabled = False
            CRTBAR1.CR_SetBarra("0002")
        Case "CANCELA"
            CRTBAR1.CR_SetBarra("0002")
    End Select

Sai:
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

Trata_Erro:
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Sai
End Sub

Private Sub Form_Load() Handles MyBase.Load

    setaHelpContextID(Me)
	CR_s76CenterForm(Me)
	
	Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
	
	Call CRTBAR1.CR_SetBarra("0002")
	
	' Autoriza Consultas de Tabelas Externas (.DBClasse e .DBConexao precisam ser definidas previamente)
	
	PL1.DBClasse = HSIS.BDClasse
	' Both values must be set before PL1.Ativa is called.
	PL1.DBConexao = HSIS.BDConexao

    With oBenef
        .BD = HSIS.BDConexao
        .TipoBanco = HSIS.BDClasse
    End With
    
    lblPrest.Caption = ""
    lsUsrPrivInd = B_Priv.CadBenef
    
    frmAssistMedCAP.Visible = True
    
	' Stays False unless a save succeeds and sets it at the end of the SALVA branch.
	P_CodRetorno = False
	
    ' Mode 0 loads an existing record; any other value opens an empty form for a new benefit.
    If P_ModoOperacao = 0 Then
        lfLoading = True
        lblTitulo.Caption = "Edita Benefício"
        txCodBenef.enabled = False
        txCodBenef.Text = P_besCodigo
       
        With oBenef
            .CodEmpresa = P_EmpBenef
            .CodEmpPrest = P_EmpPrest
            .CodBeneficio = P_besCodigo
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                txDenom.Text = .Denominacao
                txCodPrest.Text = .CodPrestador
                lblPrest.Caption = .RazaoSocial
                ' Setting the option button runs OptPontos_Click, which enables or disables the
                ' point-count box even while loading.
                OptPontos(.PontosPorFaixa).Value = True
                txNroPontos.Text = .NroPontos
                chkDesabilitado.Value = .Habilitado
                chkAssistMedica.Value = .AssistMedica
                txCodTabela.Text = .Reserva
                ' mostra ou não o código da tabela do benefício
                If chkAssistMedica.Value = 1 Then
                    frmAssistMedCAP.Enabled = True
                Else
                    ' lfLoading is still True here, so clearing the table code does not enable
                    ' Save.
                    txCodTabela.Text = ""
                    frmAssistMedCAP.Enabled = False
                End If
            End If
        End With
        
    Else ' Incluir
        lblTitulo.Caption = "Inclui Benefício"
        txCodBenef.enabled = True
        txCodBenef.Text = ""
        txDenom.Text = ""
        txCodPrest.Text = ""
        lblPrest.Caption = ""
        txNroPontos.Text = ""
        chkDesabilitado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        chkAssistMedica.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
    End If
	
    lfLoading = False
	
End Sub

Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

    ' The Save button being enabled is the only sign that there are unsaved edits.
    If (CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.BOTAO_GRAVAR) = True) Then
        If oErr.CR_ExibeErros(1, "", 36, "Confirmação", 1) = MsgBoxResult.Yes Then
            ' The unload is cancelled, and the save is started by clicking the Save button for the
            ' user. If validation fails, the form stays open.
            Cancel = True
            Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.BOTAO_GRAVAR)
        End If
    End If

End Sub

Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next
End Sub

Private Sub OptPontos_Click(ByRef Index As Short)

    ' The enable/disable step comes before the lfLoading check, so it runs during Form_Load as
    ' well. Only user clicks enable Save.
    If OptPontos(0).Value = True Then
        txNroPontos.Text = 0
        txNroPontos.enabled = False
        Label2.enabled = False
    Else
        txNroPontos.enabled = True
        Label2.enabled = True
    End If
	
    If lfLoading Then Exit Sub

    Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.BOTAO_GRAVAR, crEnumTBBotaoStatus.BOTAO_ATIVADO)
	
End Sub

Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

    ' Pressionou Ok e está retornando valores
    If Status = True Then
        ' Setting txCodPrest fires txCodPrest_Change, which enables Save.
        txCodPrest.Text = PL1.Retorno1
        lblPrest.Caption = PL1.Retorno2
    End If

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

End Sub

Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

    ' Variáveis passadas para o tratamento de erros no VB6:
    '
    ' Tipo        = Tipo do erro (ver abaixo)
    ' CodErro
    ' Descricao
    ' OndeOcorreu
    '
    ' Tipos de Erros possíveis: PL_ERR_USUARIO = 0 ' Erro trapeado
    '                           PL_ERR_SISTEMA = 1 ' Erro não tratado pelo programador, gerado pelo Visual Basic.

    Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    ' The hourglass is reset here too, because a failed pick list never raises Change.
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
End Sub

Private Sub txCodPrest_Change() Handles txCodPrest.Change

    If lfLoading Then Exit Sub

    Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.BOTAO_GRAVAR, crEnumTBBotaoStatus.BOTAO_ATIVADO)

End Sub

Private Sub txCodTabela_Change() Handles txCodTabela.Change

    If lfLoading Then Exit Sub

    Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.BOTAO_GRAVAR, crEnumTBBotaoStatus.BOTAO_ATIVADO)

End Sub

Private Sub txDenom_Change() Handles txDenom.Change

    If lfLoading Then Exit Sub

    Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.BOTAO_GRAVAR, crEnumTBBotaoStatus.BOTAO_ATIVADO)

End Sub

Private Sub txNroPontos_Change() Handles txNroPontos.Change

    If lfLoading Then Exit Sub

    Call CRTBAR1.CR_SetBotao(crEnumTBBotoes.BOTAO_GRAVAR, crEnumTBBotaoStatus.BOTAO_ATIVADO)

End Sub

Private Sub txNroPontos_KeyPress(ByRef KeyAscii As Short) Handles txNroPontos.KeyPress

    ' Setting KeyAscii to 0 drops the key. Blocking Enter, comma and period keeps typed input to
    ' whole numbers, so it can pass the IsNumeric6 and CShort steps on save.
    If KeyAscii = 13 Then KeyAscii = 0 'Enter
    If KeyAscii = 44 Then KeyAscii = 0 'Vírgula
    If KeyAscii = 46 Then KeyAscii = 0 'Ponto

End Sub

End Class
