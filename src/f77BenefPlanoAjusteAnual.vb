' Runs the annual readjustment of a benefit plan's value bands in two stages. The adjust button
' reads each band of the selected company, benefit and plan. It computes a new value from the
' typed percentage and an optional additional amount, then stages the result in a temporary set
' along with the old value. The commit button later copies the staged bands back into the live
' set. Every object is keyed on the same three codes from shared globals and walked with a
' MontaSet, Retorno = 0, LeProximo loop. Form_Load must run first, since it binds the database
' connection and decides whether the additional amount is used.
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports VBLibrary.VBRUN

Friend Class f77BenefPlanoAjusteAnual

    ''' <summary>
    ''' Live value bands of the plan: the source when computing an adjustment and the target when
    ''' committing one.
    ''' </summary>
    Private oPlnValor As New o76BenefPlanoValor
    ''' <summary>
    ''' Plan header, read only in Form_Load to learn whether an additional amount applies.
    ''' </summary>
    Private oPlano As New oBenefPlano
    ''' <summary>
    ''' Staged, adjusted bands that exist between computing an adjustment and committing it.
    ''' </summary>
    Private oPlnValorTemp As New o77BenefPlanoValorTemp

    Private lfLoading As Boolean
    '***********************************************************************************************
    '***********************************************************************************************
    Private lfModoEdicao As Short '0-Edição/ 1-Inclusão
    ''' <summary>
    ''' Replaced by a new instance in Form_Load.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    '***********************************************************************************************
    Private Sub cmdEfetiva_Click() Handles cmdEfetiva.Click

        ' Copies the staged bands into the live bands, one record at a time.
        On Error GoTo Same_Err
        With oPlnValorTemp
            .CodEmpresa = CR77Lib.P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .CodPlano = B_BEN.P_plnCodigo
            ' Retorno other than 0 here means the temporary set holds no rows for this plan, so
            ' there is nothing to commit.
            .MontaSet(0)
            If .Retorno <> 0 Then
                MsgBox6("Não há reajuste calculado para ser efetivado!")
                Exit Sub
            Else
                If MsgBox6("Confirma efetivação do reajuste do plano selecionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Continuar") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

        End With

        MousePointer = MousePointerConstants.vbHourglass

        ' The set is opened again with the same keys so the copy starts from the first staged
        ' band.
        With oPlnValorTemp
            .CodEmpresa = CR77Lib.P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .CodPlano = B_BEN.P_plnCodigo
            .MontaSet(0)

            Do While .Retorno = 0

                With oPlnValor
                    .CodEmpresa = CR77Lib.P_EmpBenef
                    .CodBeneficio = B_BEN.P_besCodigo
                    .CodPlano = B_BEN.P_plnCodigo
                    .TipoBeneficiario = oPlnValorTemp.TipoBeneficiario
                    .NroFaixa = oPlnValorTemp.NroFaixa
                    .Valor = oPlnValorTemp.Valor
                    .IdadeInicial = oPlnValorTemp.IdadeInicial
                    .IdadeLimite = oPlnValorTemp.IdadeLimite
                    .PercEmpresa = oPlnValorTemp.PercEmpresa
                    .NroPontos = oPlnValorTemp.NroPontos
                    ' Each band keeps its type, band number, ages, company share and points; only
                    ' the value comes from the staged calculation.
                    .Salva(0)
                End With

                .LeProximo()
            Loop

            MsgBox6("Efetivação realizada com sucesso!")

        End With

        oAudit.CR_Registra("Efetivação Benefício/Plano: " & B_BEN.P_besCodigo & "-" & B_BEN.P_plnCodigo & "-" & B_BEN.P_plnDenom)

' Reached on success and after errors, so the cursor is always restored.
Same_Exit:

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Same_Err:

        oErr.CR_TrataErros(Err().Number, ErrorToString(), 0, "Efetiva Reajuste")
        Resume Same_Exit

    End Sub

    ''' <summary>
    ''' Computes the adjusted value of every live band and stores it in the temporary set, replacing
    ''' any earlier staged adjustment after confirmation.
    ''' </summary>
    Private Sub cmdReajuste_Click() Handles cmdReajuste.Click

        Dim Resp As Object
        Dim Soma As Double   'Para iniciar nova var conter valoquando valor adicional não é preenchido

        On Error GoTo Same_Err

        ' Val only reads a period as the decimal point, so the comma typed by the user is swapped
        ' first for the zero test; the locale-aware IsNumeric6 check follows.
        If Trim$(txPercentual.Text) = "" Or Val(Replace(Trim$(txPercentual.Text), ",", ".")) = 0 Then
            oErr.CR_Msg(24, MsgBoxStyle.Critical, "Crítica")
            txPercentual.SetFocus()
            Exit Sub
        End If

        If Not IsNumeric6(txPercentual.Text) Then
            oErr.CR_Msg(168, MsgBoxStyle.Critical, "Crítica")
            txPercentual.SetFocus()
            Exit Sub
        End If

        ' When the plan uses no additional amount, the field is hidden and Form_Load set it to 0,
        ' which the later CDbl calls rely on.
        If txValorAdicional.Visible Then
            If Trim$(txValorAdicional.Text) = "" Or Val(Replace(Trim$(txValorAdicional.Text), ",", ".")) = 0 Then
                oErr.CR_Msg(24, MsgBoxStyle.Critical, "Crítica")
                txValorAdicional.SetFocus()
                Exit Sub
            End If
            If Not IsNumeric6(txValorAdicional.Text) Then
                oErr.CR_Msg(168, MsgBoxStyle.Critical, "Crítica")
                txValorAdicional.SetFocus()
                Exit Sub
            End If
        End If

        With oPlnValorTemp
            .CodEmpresa = CR77Lib.P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .CodPlano = B_BEN.P_plnCodigo
            .MontaSet(0)
            If .Retorno = 0 Then
                If MsgBox6("Já existe um reajuste para este plano, deseja substituir o reajuste atual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Continuar") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' The old staged adjustment is deleted before the new one is written, so only one
                ' exists per plan.
                .Exclui()
            End If
        End With

        MousePointer = MousePointerConstants.vbHourglass

        With oPlnValor
            .CodEmpresa = CR77Lib.P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .CodPlano = B_BEN.P_plnCodigo
            .MontaSet(0)

            Do While .Retorno = 0
                With oPlnValorTemp
                    ' Example: value 100.00, percentage 10, additional 5 gives Soma 10.00, then
                    ' 15.00, and a new value of 115.00; with no additional amount the result is
                    ' 110.00.
                    Soma = oPlnValor.VALOR
                    If CDbl(txValorAdicional.Text) <> 0 Then
                        ' The percentage part is rounded to two decimals before the additional
                        ' amount is added, and the total is rounded again.
                        Soma = Format6(Soma * CDbl(txPercentual.Text) / 100, "0.00")
                        Soma = Format6(Soma + CDbl(txValorAdicional.Text), "0.00")
                    Else
                        Soma = Format6(Soma * CDbl(txPercentual.Text) / 100, "0.00")
                    End If
                    Resp = Soma + oPlnValor.VALOR
                    .CodEmpresa = CR77Lib.P_EmpBenef
                    .CodBeneficio = B_BEN.P_besCodigo
                    .CodPlano = B_BEN.P_plnCodigo
                    .TipoBeneficiario = oPlnValor.TipoBeneficiario
                    .NroFaixa = oPlnValor.NroFaixa
                    .Valor = Format6(Resp, "0.00")
                    .IdadeInicial = oPlnValor.IdadeInicial
                    .IdadeLimite = oPlnValor.IdadeLimite
                    .PercEmpresa = oPlnValor.PercEmpresa
                    .NroPontos = oPlnValor.NroPontos
                    ' The old value, percentage and additional amount are staged with each band,
                    ' so the staged record shows how its new value was derived.
                    .ValorAntigo = oPlnValor.VALOR
                    If CDbl(txValorAdicional.Text) <> 0 Then
                        .ValorAdicional = txValorAdicional.Text
                    Else
                        .ValorAdicional = 0
                    End If
                    .Percentual = txPercentual.Text
                    .Salva(1)
                End With

                .LeProximo()
            Loop
            MsgBox6("Reajuste Realizado com sucesso!")

        End With

        oAudit.CR_Registra("Reajuste Benefício/Plano: " & B_BEN.P_besCodigo & "-" & B_BEN.P_plnCodigo & "-" & B_BEN.P_plnDenom)

Same_Exit:
        ' The button is enabled again on every exit path through this label, including after an
        ' error.
        cmdReajuste.Enabled = True

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Same_Err:

        oErr.CR_TrataErros(Err().Number, ErrorToString(), 0, "Calcula Reajuste")
        Resume Same_Exit

    End Sub

    Private Sub cmdVisualiza_Click() Handles cmdVisualiza.Click
        f77VisualizaReajuste.Show(1)
    End Sub

    ''' <summary>
    ''' Prints the benefit report through the report manager, filtered on the benefit company, the
    ''' provider company and the selected benefit code.
    ''' </summary>
    Private Sub sImprime()

        Dim sSelect As String

        On Error GoTo Same_Err

        sSelect = ""

        MousePointer = MousePointerConstants.vbHourglass

        ' Overrides the preview title set in Form_Load.
        CR_s77SetRPreviewDim(Report1, "Benefícios")

        Call Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        sSelect = "{BENEFICIO.bnfCodEmpresa} = '" & P_EmpBenef & "'"
        sSelect = sSelect & " AND " & "{PRESTADOR_BENEFICIO.prsCodEmpresa} = '" & P_EmpPrest & "'"
        sSelect = sSelect & " AND " & "{BENEFICIO.bnfCodBeneficio} = '" & B_BEN.P_besCodigo & "'"

        Report1.SelectionFormula = sSelect

        Call Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'")

        Report1.ReportFileName = CR_f76MontaNomeExterno("rbbeesT")

        ' A False result from the print action is shown using the manager's own error code and
        ' message.
        If Not Report1.Action(1) Then
            Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão")
        End If

Same_Exit:

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Same_Err:

        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Impressão")
        Resume Same_Exit

    End Sub

    ''' <summary>
    ''' Handles the toolbar buttons by key. Keys that match no case are ignored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado

        On Error GoTo Same_Err

        Select Case Button.Key

            Case "SAI"
                Unload6(Me)

            Case "SALVA"
                With oPlnValorTemp
                    .CodEmpresa = CR77Lib.P_EmpBenef
                    .CodBeneficio = B_BEN.P_besCodigo
                    .CodPlano = B_BEN.P_plnCodigo
                    ' lfModoEdicao is still 0 here, because Form_Load sets no other value.
                    .Salva(lfModoEdicao)
                End With

                ' The cancel button is disabled before the exit click, so Form_QueryUnload does
                ' not ask about pending changes.
                Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancela, CRToolBar80.crEnumTBBotaoStatus.tbStatusDisabled)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSai)

            Case "IMPRIME"
                ' Printing needs only the consult privilege on plan benefits.
                If Not CR_f76ChecaUsrPriv(B_Priv.PlanBenef, CRSegMgr80.crEnumPrivilegios.crPrivConsulta) Then Exit Sub
                Call sImprime()

            Case "CANCELA"
                CRTBAR1.CR_SetBarra("00022")

        End Select

Same_Exit:

        MousePointer = MousePointerConstants.vbDefault
        Exit Sub

Same_Err:

        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Operação")
        Resume Same_Exit

    End Sub

    ''' <summary>
    ''' Sets up the form, binds all three data objects to the shared connection and loads the plan
    ''' header.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        CR_s77SetRPreviewDim(Report1, "Tabelas de Faixas de Valores")

        oPlnValorTemp.BD = HSIS.BDConexao
        oPlnValor.BD = HSIS.BDConexao
        oPlano.BD = HSIS.BDConexao

        With oPlano
            .CodEmpresa = CR77Lib.P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .CodPlano = B_BEN.P_plnCodigo
            .TotalSet = False
            .MontaSet()  'mult.registros
        End With


        ' A plan with UsaValorAdicional = 0 hides the additional amount and forces its text to 0,
        ' so no additional amount is applied.
        If oPlano.UsaValorAdicional = 0 Then
            txValorAdicional.Visible = False
            txValorAdicional.Text = 0
            lblValAdicional.Visible = False
        Else
            txValorAdicional.Visible = True
            lblValAdicional.Visible = True
        End If

        lfLoading = True
        ' P_CodRetorno is reset to False when the form opens.
        B_BEN.P_CodRetorno = False
        stBar.Panels.Item(1).Text = B_BEN.P_plnCodigo
        stBar.Panels.Item(2).Text = B_BEN.P_plnDenom

        ' Only operation mode 0 loads the staged adjustment, through MontaSet(2).
        If B_BEN.P_ModoOperacao = 0 Then
            lblTitulo.Caption = "Ajusta Valor Anual do Plano"
            lfModoEdicao = 0 'Edição
            With oPlnValorTemp
                stBar.Panels.Item(3).Text = "Edita"
                .CodEmpresa = CR77Lib.P_EmpBenef
                .CodBeneficio = B_BEN.P_besCodigo
                .CodPlano = B_BEN.P_plnCodigo
                .MontaSet(2)
            End With
        End If

        lfLoading = False

    End Sub

    ''' <summary>
    ''' Asks before closing while the cancel button is active. On Yes, the close is stopped by
    ''' Cancel = -1 and a cancel click is run instead.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.tbCancela) Then
            If oErr.CR_Msg(1, 36, "Saída") = MsgBoxResult.Yes Then
                Cancel = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancela)
            Else
                B_BEN.P_CodRetorno = False
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

    Private Sub txPercentual_KeyPress(ByRef KeyAscii As Short) Handles txPercentual.KeyPress

        ' ASCII 46 (period) becomes 44 (comma), so the decimal separator stays a comma. Enter (13)
        ' checks the value and formats it to five decimals.
        If KeyAscii = 46 Then KeyAscii = 44

        If KeyAscii = 13 Then

            If Not IsNumeric6(txPercentual.Text) Then
                oErr.CR_Msg(168, MsgBoxStyle.Critical, "Crítica")
                txPercentual.SetFocus()
                Exit Sub
            Else
                txPercentual.Text = Format6(txPercentual.Text, "##0.00000")
            End If

        End If

    End Sub

    Private Sub txPercentual_LostFocus() Handles txPercentual.LostFocus

        ' A blank field becomes 0, so after leaving the field the adjust button's blank check
        ' turns into its zero check.
        If Trim$(txPercentual.Text) = "" Then
            txPercentual.Text = 0
        End If

        If Not IsNumeric6(txPercentual.Text) Then
            oErr.CR_Msg(168, MsgBoxStyle.Critical, "Crítica")
            txPercentual.SetFocus()
        Else
            txPercentual.Text = Format6(txPercentual.Text, "##0.00000")
        End If

    End Sub

    Private Sub txValorAdicional_KeyPress(ByRef KeyAscii As Short) Handles txValorAdicional.KeyPress

        ' Same period-to-comma mapping and Enter validation as the percentage field.
        If KeyAscii = 46 Then KeyAscii = 44

        If KeyAscii = 13 Then

            If Not IsNumeric6(txValorAdicional.Text) Then
                oErr.CR_Msg(168, MsgBoxStyle.Critical, "Crítica")
                txValorAdicional.SetFocus()
                Exit Sub
            Else
                txValorAdicional.Text = Format6(txValorAdicional.Text, "##0.00000")
            End If

        End If

    End Sub

    Private Sub txValorAdicional_LostFocus() Handles txValorAdicional.LostFocus

        ' A blank field becomes 0, so a visible but blank additional amount is rejected by the
        ' adjust button's zero check.
        If Trim$(txValorAdicional.Text) = "" Then
            txValorAdicional.Text = 0
        End If

        If Not IsNumeric6(txValorAdicional.Text) Then
            oErr.CR_Msg(168, MsgBoxStyle.Critical, "Crítica")
            txValorAdicional.SetFocus()
        Else
            txValorAdicional.Text = Format6(txValorAdicional.Text, "##0.00000")
        End If
    End Sub

End Class
