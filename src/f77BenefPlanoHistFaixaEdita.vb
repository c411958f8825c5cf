' Dialog that creates or edits one value band of a historical benefit plan. The key is company,
' benefit, competence, plan, beneficiary type and band number, and all of it except the type and
' band comes from the shared B_BEN module state. Form_Load reads B_BEN.P_ModoOperacao to choose
' edit mode, which loads the band through oPlnVlr.MontaSet, or insert mode, where the type comes
' from the PL1 picklist and the band number from oPlnVlr.GetProximaFaixa. The lfLoading flag stops
' the Change handlers from touching the toolbar while Load fills the fields; after that, any edit
' calls CR_SetBarra("00011"). Saving validates the fields, copies them into oPlnVlr, calls Salva
' with lfModoEdicao, audits a success and reports the outcome to the caller through
' B_BEN.P_CodRetorno before unloading.
Partial Friend Class f77BenefPlanoHistFaixaEdita
    Inherits VBLibrary.VB6Form

    '+---------------------------------------------------------------------------+
    '| Variáveis da Instância                                                    |
    '+---------------------------------------------------------------------------+
    Private oPlnVlr As New o77BenefPlanoHistValor
    ''' <summary>
    ''' True only while Form_Load fills the fields; every Change handler returns at once while it is
    ''' set, so loaded values neither alter the toolbar nor trigger the band lookup in
    ''' txTpBenef_Change.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' 0 in edit mode and 1 in insert mode, set by Form_Load; passed to oPlnVlr.Salva and used to
    ''' pick the "Inclui/" or "Edita/" audit text.
    ''' </summary>
    Private lfModoEdicao As Short

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Click do botão cmdPlst                                            |
    '+---------------------------------------------------------------------------+
    Private Sub cmdPlst_Click() Handles cmdPlst.Click
        ' The hourglass stays until PL1 raises Change or TrapError, and both of those handlers
        ' restore the default pointer.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.cr77TipoPickList
        PL1.Titulo = "Tipos de Beneficiários"
        PL1.Sql = "TIPBENEF"
        Call PL1.Ativa()
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: O usuário clicou em um botão da Toolbar                           |
    '+---------------------------------------------------------------------------+
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any runtime error in this handler, including a failed numeric conversion or a failure
        ' inside oPlnVlr, jumps to Trata_Erro, which shows the message and resumes at Finaliza to
        ' restore the pointer.
        On Error GoTo Trata_Erro

        Dim vlValor As Double, vlResp As Short, vlCrit1 As Short, vlCrit2 As Short, vlCrit3 As String

        Select Case button.Key

            Case "SAI"
                ' Unloading raises Form_QueryUnload, which may cancel the unload and start a save
                ' instead.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            ' Fields are checked in screen order; the first failure shows its message, focuses the
            ' field and stops the save, leaving the form open.
            Case "SALVA"

                ' -----------------------
                ' --- Validica Campos ---
                ' -----------------------

                With txTpBenef
                    ' Only emptiness is checked here; the type code itself is not looked up.
                    If Trim(.Text) = "" Then
                        vlCrit1 = 478   ' Tipo de Beneficiário não foi informado
                        vlCrit2 = vbCritical
                        vlCrit3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                        cmdPlst.SetFocus()
                        Exit Sub
                    End If
                End With

                With txValor
                    ' A blank field becomes 0 so the later conversions succeed; setting Text here
                    ' also raises txValor_Change, which re-applies the "00011" toolbar state.
                    If Trim(.Text) = "" Then .Text = 0

                    If Not VBLibrary.VB6Methods.IsNumeric6(.Text) Then
                        vlCrit2 = vbCritical
                        vlCrit1 = 168    ' Valor inválido.
                        vlCrit3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                        .SetFocus()
                        Exit Sub
                    End If
                End With

                With txIdadeInicial
                    If Trim(.Text) = "" Then .Text = 0

                    If Not VBLibrary.VB6Methods.IsNumeric6(.Text) Then
                        vlCrit1 = 168    ' Valor inválido.
                        vlCrit2 = vbCritical
                        vlCrit3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                        .SetFocus()
                        Exit Sub
                    End If
                End With

                With txIdadeLimite
                    If Trim(.Text) = "" Then .Text = 0

                    If Not VBLibrary.VB6Methods.IsNumeric6(.Text) Then
                        vlCrit2 = vbCritical
                        vlCrit1 = 168    ' Valor inválido.
                        vlCrit3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                        .SetFocus()
                        Exit Sub
                    End If
                End With

                ' An upper age of 0 skips this check; otherwise the upper age must not be below
                ' the start age. Example: start 60 with limit 50 fails with 477, while start 60
                ' with limit 0 or 65 passes.
                If (Val(txIdadeLimite.Text) <> 0) And (Val(txIdadeLimite.Text) < Val(txIdadeInicial.Text)) Then
                    vlCrit1 = 477    ' Idade Inicial maior que idade limite.
                    vlCrit2 = vbCritical
                    vlCrit3 = "Crítica"
                    CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                    txIdadeLimite.SetFocus()
                    Exit Sub
                End If

                With txPercEmp
                    If Trim(.Text) = "" Then .Text = 0

                    If Not VBLibrary.VB6Methods.IsNumeric6(.Text) Then
                        vlCrit2 = vbCritical
                        vlCrit1 = 168    ' Valor inválido.
                        vlCrit3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                        .SetFocus()
                        Exit Sub
                    Else
                        ' Both ends are allowed: 0 and 100 pass, while -1 or 100.5 fail with 479.
                        vlValor = CDbl(.Text)
                        If vlValor < 0 Or vlValor > 100 Then
                            vlCrit1 = 479    ' Percentual deve estar entre 0 e 100.
                            vlCrit2 = vbCritical
                            vlCrit3 = "Crítica"
                            CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                            .SetFocus()
                            Exit Sub
                        End If
                    End If
                End With

                With txNroPontos
                    If Trim(.Text) = "" Then .Text = 0

                    If Not VBLibrary.VB6Methods.IsNumeric6(.Text) Then
                        vlCrit2 = vbCritical
                        vlCrit1 = 670    ' Número de pontos é obrigatório.
                        vlCrit3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                        .SetFocus()
                        Exit Sub
                    End If

                    ' Numeric text can still be negative, so negatives are rejected here
                    ' separately; a value beyond the Short range makes CShort raise an error that
                    ' goes to Trata_Erro.
                    If CShort(.Text) < 0 Then
                        vlCrit1 = 670    ' Número de pontos é obrigatório.
                        vlCrit2 = vbCritical
                        vlCrit3 = "Crítica"
                        CR77Lib.oErr.CR_Msg(vlCrit1, vlCrit2, vlCrit3)
                        .SetFocus()
                        Exit Sub

                    End If
                End With


                ' Montando Chave de Gravação
                '   CodEmpresa ,CodPlano ,TipoBeneficio ,CodCategoria
                '   Salário Inicial ,Salário Limite
                '   Num Pontos
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' The key fields come from B_BEN and the company from CR77Lib.P_EmpBenef; the rest
                ' come from the text boxes, and each conversion can raise an error that aborts the
                ' save through Trata_Erro.
                With oPlnVlr
                    .CodEmpresa = CR77Lib.P_EmpBenef
                    .CodBeneficio = B_BEN.P_besCodigo
                    .Competencia = B_BEN.P_besCompetencia
                    .CodPlano = B_BEN.P_plnCodigo
                    .TipoBeneficiario = txTpBenef.Text
                    ' txNroFaixa is not covered by the checks above, so an empty band number, left
                    ' when GetProximaFaixa found none, makes CShort raise an error here.
                    .NroFaixa = CShort(txNroFaixa.Text)
                    .VALOR = CDbl(txValor.Text)
                    .IdadeInicial = CShort(txIdadeInicial.Text)
                    .IdadeLimite = CShort(txIdadeLimite.Text)
                    .PercEmpresa = CSng(txPercEmp.Text)
                    .NroPontos = CShort(txNroPontos.Text)

                    ' Retorno 0 is taken as success; any other value is reported back only as
                    ' P_CodRetorno False, with no message from this form.
                    .Salva(lfModoEdicao)
                    Select Case .Retorno
                        Case 0
                            ' The audit text reads, for an insert, "Faixa de Pl. de Benef.
                            ' Históricos/Inclui/Bnf.:" followed by the benefit, plan, type/band
                            ' and the competence from P_besCompetEdita, not the P_besCompetencia
                            ' value written to the record.
                            CR77Lib.oAudit.CR_Registra("Faixa de Pl. de Benef. Históricos/" _
                             & If(lfModoEdicao = 1, "Inclui/", "Edita/") _
                            & "Bnf.:" & B_BEN.P_besCodigo _
                            & "/Plano:" & B_BEN.P_plnCodigo _
                            & "/fx.:" & txTpBenef.Text & "/" & txNroFaixa.Text _
                            & "/Competência: " & B_BEN.P_besCompetEdita)
                            ' Tells the calling code that the band was stored.
                            B_BEN.P_CodRetorno = True
                        Case Else
                            B_BEN.P_CodRetorno = False
                    End Select
                End With

                ' Save is disabled before exit is clicked so that QueryUnload, raised through the
                ' SAI case, does not ask again; this runs whether or not Salva succeeded.
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr77TBSalva, CRToolBar80.crEnumTBBotaoStatus.cr77TBBotaoDesabilitado)
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr77TBSaida)
                Exit Sub

            ' Cancel restores the "00022" toolbar string that Form_Load sets, but leaves the field
            ' contents as typed.
            Case "CANCELA"
                ' Volta toolbar a situação anterior
                Call CRTBAR1.CR_SetBarra("00022")

        End Select
' Reached by CANCELA, by falling out of the Select, and by Resume from the error path; SAI and a
' completed save leave earlier.
Finaliza:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        vlResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Finaliza

    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Quando o form é carregado pelo sistema                            |
    '+---------------------------------------------------------------------------+
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)

        ' Seta pontos de cada botão
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' This is the same toolbar string CANCELA restores; any later edit replaces it with
        ' "00011".
        CRTBAR1.CR_SetBarra("00022")

        lblTpBenef.Caption = ""

        ' The connection must be set before MontaSet and GetProximaFaixa query through oPlnVlr.
        oPlnVlr.BD = CR77LibLogin.HSIS.BDConexao

        lfLoading = True

        ' Defaults to not saved, so closing without a successful save reports False.
        B_BEN.P_CodRetorno = False

        With stBar
            ' Example: a form width of 9000 gives a status bar width of 600 - 1 = 599.
            .Width = Me.Width / 15 - 1
            .Panels.Item(1).Text = B_BEN.P_plnCodigo
            .Panels.Item(2).Text = B_BEN.P_plnDenom
        End With

        ' When the benefit sets a non-zero points-per-band flag, points are forced to 0 and
        ' locked; otherwise the user types them.
        If B_BEN.P_bnfPontosPorFaixa = 0 Then
            txNroPontos.Enabled = True
        Else
            txNroPontos.Text = 0
            txNroPontos.Enabled = False
        End If

        ' P_ModoOperacao 0 means edit; any other value is treated as insert.
        If B_BEN.P_ModoOperacao = 0 Then
            lblTitulo.Caption = "Edita Faixa de Valor do Plano"
            stBar.Panels.Item(3).Text = "Edição"

            ' Edição
            cmdPlst.Enabled = False
            lfModoEdicao = 0

            ' Filled while lfLoading is True, so txTpBenef_Change does not replace the stored band
            ' number with the next free one.
            txTpBenef.Text = B_BEN.P_plnTpBeneficiario
            lblTpBenef.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("TIPBENEF", txTpBenef.Text)
            txNroFaixa.Text = B_BEN.P_plnNroFaixa

            With oPlnVlr
                .CodEmpresa = CR77Lib.P_EmpBenef
                .CodBeneficio = B_BEN.P_besCodigo
                .CodPlano = B_BEN.P_plnCodigo
                .Competencia = B_BEN.P_besCompetencia
                .TipoBeneficiario = txTpBenef.Text
                .NroFaixa = CShort(txNroFaixa.Text)
                ' If this lookup fails (Retorno not 0), the value fields keep their designer
                ' text and are disabled, so Save is never enabled for them.
                .MontaSet(2)
                If .Retorno = 0 Then
                    ' Values are shown with the same five-decimal patterns that the LostFocus
                    ' handlers of txValor and txPercEmp apply.
                    txValor.Text = VBLibrary.VB6Methods.Format6(.VALOR, "#,##0.00000", 0, 0)
                    txIdadeInicial.Text = .IdadeInicial
                    txIdadeLimite.Text = .IdadeLimite
                    txPercEmp.Text = VBLibrary.VB6Methods.Format6(.PercEmpresa, "##0.00000", 0, 0)
                    txNroPontos.Text = .NroPontos
                Else
                    txValor.Enabled = False
                    txIdadeInicial.Enabled = False
                    txIdadeLimite.Enabled = False
                    txPercEmp.Enabled = False
                    txNroPontos.Enabled = False
                End If
            End With
        Else
            lblTitulo.Caption = "Inclui Faixa de Valor do Plano"
            stBar.Panels.Item(3).Text = "Inclusão"

            ' The type and band number can be chosen only in insert mode; edit mode keeps the key
            ' loaded from B_BEN.
            cmdPlst.Enabled = True

            lfModoEdicao = 1
            ' A blank value or blank ages left by the user are turned into 0 by the save
            ' validation.
            txValor.Text = ""
            txIdadeInicial.Text = ""
            txIdadeLimite.Text = ""
            txPercEmp.Text = 0
            txNroPontos.Text = 0
        End If

        lfLoading = False

    End Sub


    '+---------------------------------------------------------------------------+
    '| Evento: QueryUnload                                                       |
    '+---------------------------------------------------------------------------+
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        Dim vlResp As Short
        ' The prompt appears only while the toolbar Save button is active; the save path disables
        ' it before clicking exit, so that close does not ask.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.cr77TBSalva) Then
            vlResp = CR77Lib.oErr.CR_Msg(1, vbYesNo + vbQuestion, "Saída")
            If vlResp = vbYes Then
                ' Yes cancels this unload and runs the save handler; after Salva, successful or
                ' not, that handler clicks exit itself, while a validation failure leaves the form
                ' open.
                Cancel = True
                ' Simula clique do botão SALVA
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr77TBSalva)
            Else
                ' No lets the unload go on with the result marked as not saved.
                B_BEN.P_CodRetorno = False
            End If
        End If

    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Unload                                                            |
    '+---------------------------------------------------------------------------+
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub


    '+---------------------------------------------------------------------------+
    '| Tratamento de Picklist                                                    |
    '+---------------------------------------------------------------------------+
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status False keeps the current type. Setting txTpBenef raises txTpBenef_Change, which
        ' looks up the next band number for the chosen type.
        If Status Then
            txTpBenef.Text = PL1.Retorno1
            lblTpBenef.Caption = PL1.Retorno2
        End If
        ' Restores the pointer set to hourglass in cmdPlst_Click, whether or not a choice was
        ' made.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Shows the picklist error and resets the pointer left as hourglass by cmdPlst_Click.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Change do componente txIdadeInicial                               |
    '+---------------------------------------------------------------------------+
    Private Sub txIdadeInicial_Change() Handles txIdadeInicial.Change
        ' Skipped during Form_Load; after that, any change puts the toolbar in the "00011" state
        ' shared by all the edit handlers.
        If lfLoading Then Exit Sub
        Call CRTBAR1.CR_SetBarra("00011")
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: KeyPress do componente txIdadeInicial                             |
    '+---------------------------------------------------------------------------+
    Private Sub txIdadeInicial_KeyPress(ByRef KeyAscii As Short) Handles txIdadeInicial.KeyPress
        ' Enter (ASCII 13) is swallowed so it puts nothing into the field.
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Change do componente txIdadeLimite                                |
    '+---------------------------------------------------------------------------+
    Private Sub txIdadeLimite_Change() Handles txIdadeLimite.Change
        If lfLoading Then Exit Sub
        Call CRTBAR1.CR_SetBarra("00011")
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: KeyPress do componente txIdadeLimite                             |
    '+---------------------------------------------------------------------------+
    Private Sub txIdadeLimite_KeyPress(ByRef KeyAscii As Short) Handles txIdadeLimite.KeyPress
        ' Same Enter suppression as txIdadeInicial.
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Change do componente txNroFaixa                                   |
    '+---------------------------------------------------------------------------+
    Private Sub txNroFaixa_Change() Handles txNroFaixa.Change
        ' Also raised when txTpBenef_Change clears the band number or writes the one it looked up.
        If lfLoading Then Exit Sub
        Call CRTBAR1.CR_SetBarra("00011")
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Change do componente txNroPontos                                  |
    '+---------------------------------------------------------------------------+
    Private Sub txNroPontos_Change() Handles txNroPontos.Change
        If lfLoading Then Exit Sub
        Call CRTBAR1.CR_SetBarra("00011")
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: KeyPress do componente txNroPontos                                |
    '+---------------------------------------------------------------------------+
    Private Sub txNroPontos_KeyPress(ByRef KeyAscii As Short) Handles txNroPontos.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        ' Dots (46) and commas (44) are both dropped, so only whole numbers can be typed, matching
        ' the CShort conversion on save.
        If KeyAscii = 46 Or KeyAscii = 44 Then
            KeyAscii = 0
        End If

    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Change do componente txPercEmp                                    |
    '+---------------------------------------------------------------------------+
    Private Sub txPercEmp_Change() Handles txPercEmp.Change
        If lfLoading Then Exit Sub
        Call CRTBAR1.CR_SetBarra("00011")
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: KeyPress do componente txPercEmp                                  |
    '+---------------------------------------------------------------------------+
    Private Sub txPercEmp_KeyPress(ByRef KeyAscii As Short) Handles txPercEmp.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        ' A typed dot becomes a comma, so the decimal separator keyed in is the comma.
        If KeyAscii = 46 Then KeyAscii = 44

    End Sub


    '+---------------------------------------------------------------------------+
    '| Evento: LostFocus do componente txPercEmp                                 |
    '+---------------------------------------------------------------------------+
    Private Sub txPercEmp_LostFocus() Handles txPercEmp.LostFocus
        ' Reformats to five decimals; when this changes the text it raises txPercEmp_Change and
        ' re-applies the "00011" toolbar state.
        txPercEmp.Text = VBLibrary.VB6Methods.Format6(txPercEmp.Text, "##0.00000", 0, 0)
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Change do componente txTpBenef                                    |
    '+---------------------------------------------------------------------------+
    Private Sub txTpBenef_Change() Handles txTpBenef.Change
        ' Exibição do Beneficiário
        If lfLoading Then Exit Sub

        ' Cleared first so a failed lookup leaves no band number from the previous type.
        txNroFaixa.Text = ""

        Dim vlNroFaixa As Short

        With oPlnVlr
            .CodEmpresa = CR77Lib.P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .Competencia = B_BEN.P_besCompetencia
            .CodPlano = B_BEN.P_plnCodigo
            .TipoBeneficiario = txTpBenef.Text
            ' Uses the key fields just set on the shared oPlnVlr object; the save later overwrites
            ' them with the full record.
            vlNroFaixa = .GetProximaFaixa()

            ' A result of 0 or less means no band number was found; the toolbar is then reset to
            ' "00022", and the band field stays empty.
            If vlNroFaixa > 0 Then
                txNroFaixa.Text = CStr(vlNroFaixa)
            Else
                Call CRTBAR1.CR_SetBarra("00022")
            End If
        End With

    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: Change do componente txValor                                      |
    '+---------------------------------------------------------------------------+
    Private Sub txValor_Change() Handles txValor.Change
        If lfLoading Then Exit Sub
        Call CRTBAR1.CR_SetBarra("00011")
    End Sub


    '+---------------------------------------------------------------------------+
    '| Evento: KeyPress do componente txValor                                    |
    '+---------------------------------------------------------------------------+
    Private Sub txValor_KeyPress(ByRef KeyAscii As Short) Handles txValor.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        ' Same dot-to-comma conversion as txPercEmp_KeyPress.
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub

    '+---------------------------------------------------------------------------+
    '| Evento: LostFocus do componente txValor                                   |
    '+---------------------------------------------------------------------------+
    Private Sub txValor_LostFocus() Handles txValor.LostFocus
        ' Uses the thousands-grouped five-decimal pattern that Form_Load also uses for the stored
        ' VALOR.
        txValor.Text = VBLibrary.VB6Methods.Format6(txValor.Text, "#,##0.00000", 0, 0)
    End Sub
End Class
