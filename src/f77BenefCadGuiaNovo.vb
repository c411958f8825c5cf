' Maintains benefits: a tree of benefits with their provider and points nodes, a tab that links
' job positions (cargos) to the selected benefit, and a tab that copies the current plans and plan
' value ranges into a history stored per competence. Picking a benefit node writes its code, name,
' points mode and table code into the shared B_BEN globals, which the child forms and the later
' handlers read. The bPlanoAberto flag is set when the plans window opens; while it is True,
' toolbar actions, tab clicks, tree clicks and unloading this form are blocked. Data objects get
' their connection in Form_Load, and the handlers assume it is set. Each query follows one
' pattern: set filters, call MontaSet, then loop while Retorno is 0, calling LeProximo to advance.
Imports CRLib80
Imports CRToolBar80
Imports VBLibrary

Friend Class f77BenefCadGuiaNovo
    Private oBenef As New o76Beneficios
    ''' <summary>
    ''' Privilege key used for include, delete and print checks. Form_Load sets it to
    ''' B_Priv.CadBenef; consult-only actions check B_Priv.PlanBenef instead.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    Private oBnfCrg As New o76BenefCargo
    Private oCargo As New o76CadCargos
    Private oAltPrg As New o76BenefAltProgramada
    ''' <summary>
    ''' Set by any click on a non-empty List1 and cleared after sCarregaCargos refills it;
    ''' cmdProcessa does nothing while it is False.
    ''' </summary>
    Private blAlterou As Boolean
    ''' <summary>
    ''' Competence kept twice: as text for CR_fValidaCompetencia, and as a number in llCompetencia
    ''' that becomes the key for the history records.
    ''' </summary>
    Private lsDtCompet As String = ""
    Private llCompetencia As Integer
    Private oPlano As New oBenefPlano
    Private oPlanoHist As New o77BenefHistPlano
    Private oPlnValor As New o76BenefPlanoValor
    Private oPlnValorTemp As New o77BenefPlanoValorTemp
    Private oPlnValorHist As New o77BenefPlanoHistValor

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub chkBeneficiosAtivos_Click() Handles chkBeneficiosAtivos.Click
        sCarregaBenefs()
    End Sub

    Private Sub chkCargosAtivos_Click() Handles chkCargosAtivos.Click
        sCarregaCargos()
    End Sub

    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click
        ' Index over every List1 entry; each one is unselected.
        Dim llPosicao As Short
        For llPosicao = 0 To Me.List1.ListCount - 1 Step 1
            Me.List1.Selected(llPosicao) = False
        Next llPosicao
    End Sub

    Private Sub cmdEditaPlanoHist_Click() Handles cmdEditaPlanoHist.Click
        On Error GoTo L1
        If Not CR_f76ChecaUsrPriv(B_Priv.PlanBenef, crPTConsultar, 0) Then Exit Sub

        ' Both fields are filled from the edit box. An empty box gives 0 and "", which
        ' CR_fValidaCompetencia then judges.
        If CRBiblioteca.GetTextBoxValue(Me.txeCompetEd) <> "" Then
            ' Assigning the text to an Integer relies on implicit conversion; non-numeric text
            ' raises an error, which goes to L1.
            Me.llCompetencia = CRBiblioteca.GetTextBoxValue(Me.txeCompetEd)
            Me.lsDtCompet = CRBiblioteca.GetTextBoxValue(Me.txeCompetEd)
        Else
            Me.llCompetencia = 0
            Me.lsDtCompet = ""
        End If

        ' An invalid competence stops here and returns focus to the box, before any global is
        ' written.
        If oLib.CR_fValidaCompetencia(Me.lsDtCompet) = RETCRIT Then
            oErr.CR_Msg(535, 16, "Crítica")
            Me.txeCompetEd.SetFocus()
            Exit Sub
        End If

        Me.MousePointer = vbHourglass
        ' The history editor gets its input only through these B_BEN globals: the numeric
        ' competence and the box's formatted text.
        B_BEN.P_besCompetencia = Me.llCompetencia
        B_BEN.P_besCompetEdita = Me.txeCompetEd.FormattedText

        f77BenefPlanosHist.Show(vbModal, Nothing)
        Me.MousePointer = vbDefault
L0:
        Me.MousePointer = vbDefault
        Exit Sub

L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Gera Planos Históricos", 0)
        Resume L0
    End Sub

    Private Sub cmdGeraBenef_Click() Handles cmdGeraBenef.Click
        On Error Resume Next
        ' With On Error Resume Next, a failure while opening the child form does not stop the
        ' handler, so the pointer is still reset.
        If Not CR_f76ChecaUsrPriv(B_Priv.PlanBenef, crPTConsultar, 0) Then Exit Sub

        'VERIFICAR SE O CODIGO DA TABELA DE FAIXA DE VALORES UTILIZADA PARA APOIO NO CALCULO DO BENEFICIO DEVERA SER PRECEDIDO DE UM CARACTER ESPECIAL
        If B_BEN.P_besCodTabela <> "" Then
            If Strings.Left(B_BEN.P_besCodTabela, 1) <> "#" And Strings.Left(B_BEN.P_besCodTabela, 1) <> "%" Then
                VB6Methods.MsgBox6("Código da Tabela de Faixas de Valores para apoio no cálculo do benefício não está preenchido de forma correta. Verifique!", vbCritical, "Critica")
                Exit Sub
            End If
        End If

        Me.MousePointer = vbHourglass
        f77DecompBenefESocial.Show(vbModeless, Nothing)
        Me.MousePointer = vbDefault
    End Sub

    Private Sub cmdGerPlanoHist_Click() Handles cmdGerPlanoHist.Click
        On Error GoTo L1
        ' Generating history adds records, so it needs include rights on the benefit key, not just
        ' consult.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPTIncluir, 0) Then Exit Sub

        If CRBiblioteca.GetTextBoxValue(Me.txeCompet) <> "" Then
            Me.llCompetencia = CRBiblioteca.GetTextBoxValue(Me.txeCompet)
            Me.lsDtCompet = CRBiblioteca.GetTextBoxValue(Me.txeCompet)
        Else
            Me.llCompetencia = 0
            Me.lsDtCompet = ""
        End If

        If oLib.CR_fValidaCompetencia(Me.lsDtCompet) = RETCRIT Then
            oErr.CR_Msg(535, 16, "Crítica")
            Me.txeCompet.SetFocus()
            Exit Sub
        End If

        Me.MousePointer = vbHourglass

        ' apaga plano histórico completo
        With Me.oPlanoHist
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .Competencia = Me.llCompetencia
            .TotalSet = True
            .MontaSet()
            If .Retorno = 0 Then
                If VB6Methods.MsgBox6(" Existem ocorrências de Plano Histórico para esta competência!" & _
                         " Remove conteúdo anterior?", vbYesNo + vbQuestion, _
                          "Confirmação") = vbYes Then
                    .ExcluiCompetencia()
                    oAudit.CR_Registra("Exclui Benefício Histórico/Cód.:" & _
                                        B_BEN.P_besCodigo & "/Compet.:" & Me.txeCompet.Text)
                End If
            End If
        End With

        ' Step 2 of 4: the same check and optional delete, for the value-range history of the same
        ' competence.
        With Me.oPlnValorHist
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .Competencia = Me.llCompetencia
            .TotalSet = True
            .MontaSetGeral()
            If .Retorno = 0 Then
                If VB6Methods.MsgBox6(" Existem ocorrências de Plano Histórico para esta competência!" & _
                         " Remove conteúdo anterior?", vbYesNo + vbQuestion, _
                          "Confirmação") = vbYes Then
                    .ExcluiCompetencia()
                    oAudit.CR_Registra("Exclui Benefício Histórico/Cód.:" & _
                                        B_BEN.P_besCodigo & "/Compet.:" & Me.txeCompet.Text)
                End If
            End If
        End With

        ' Step 3 of 4: each current plan of the benefit is copied into oPlanoHist under the chosen
        ' competence. Only inserts that return Retorno 0 are audited.
        With Me.oPlano
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' oPlanoHist is reused as the insert buffer; every key and data field is
                ' reassigned on each pass, so values from the step 1 query do not carry over.
                With Me.oPlanoHist
                    .CodEmpresa = Me.oPlano.CodEmpresa
                    .CodBeneficio = Me.oPlano.CodBeneficio
                    .CodPlano = Me.oPlano.CodPlano
                    .Competencia = Me.llCompetencia
                    .Denominacao = Me.oPlano.Denominacao
                    .Unidade = Me.oPlano.Unidade
                    .AnoMes = Me.oPlano.AnoMes
                    .Salva(1)
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Planos de Benefício Histórico/Inclui/Cód.:" & _
                                            B_BEN.P_besCodigo & "/Plano:" & _
                                            Me.oPlano.CodPlano & "/Compet.:" & Me.txeCompet.Text)
                    End If
                End With
                Me.oPlano.LeProximo()
            Loop
        End With

        ' Step 4 of 4: each value-range row (beneficiary type, range number, value, ages, company
        ' percentage, points) is copied into oPlnValorHist under the same competence.
        With Me.oPlnValor
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .TotalSet = True
            .MontaSetGeral()
            Do While .Retorno = 0
                With Me.oPlnValorHist
                    .CodEmpresa = Me.oPlnValor.CodEmpresa
                    .CodBeneficio = Me.oPlnValor.CodBeneficio
                    .CodPlano = Me.oPlnValor.CodPlano
                    .Competencia = Me.llCompetencia
                    .TipoBeneficiario = Me.oPlnValor.TipoBeneficiario
                    .NroFaixa = Me.oPlnValor.NroFaixa
                    .VALOR = Me.oPlnValor.VALOR
                    .IdadeInicial = Me.oPlnValor.IdadeInicial
                    .IdadeLimite = Me.oPlnValor.IdadeLimite
                    .PercEmpresa = Me.oPlnValor.PercEmpresa
                    .NroPontos = Me.oPlnValor.NroPontos
                    .Salva(1)
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Faixas Planos de Benefício Histórico/Inclui/" & _
                                           "Cód.:" & B_BEN.P_besCodigo & "/Plano:" & _
                                            Me.oPlnValor.CodPlano & _
                                            "/Compet.:" & Me.txeCompet.Text & "/Faixa:" & _
                                            Me.oPlnValor.NroFaixa)
                    End If
                End With
                ' Advancing the source cursor ends the loop once Retorno becomes non-zero.
                Me.oPlnValor.LeProximo()
            Loop
        End With

        ' Refreshes List2 so the new competence is listed on the history tab.
        Call Me.sCarregaCompetencias()
L0:
        CR_sExibeMsg(1, "")
        Me.MousePointer = vbDefault
        Exit Sub

L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Gera Planos Históricos", 0)
        Resume L0
    End Sub

    Private Sub cmdHistFornecedor_Click() Handles cmdHistFornecedor.Click
        On Error Resume Next
        If Not CR_f76ChecaUsrPriv(B_Priv.PlanBenef, crPTConsultar, 0) Then Exit Sub

        Me.MousePointer = vbHourglass
        ' The form is loaded before Exibe so that the properties set in TVBenef_NodeClick can be
        ' used when it is shown.
        VB6Methods.Load6(f77CadBenefFornecedor)

        f77CadBenefFornecedor.Exibe(False, 0)
        Me.MousePointer = vbDefault
    End Sub

    Private Sub cmdHistMovimento_Click() Handles cmdHistMovimento.Click
        On Error Resume Next
        If Not CR_f76ChecaUsrPriv(B_Priv.PlanBenef, crPTConsultar, 0) Then Exit Sub

        Me.MousePointer = vbHourglass
        f77ManutFichaBenef.Show(vbModeless, Nothing)
        Me.MousePointer = vbDefault
    End Sub

    Private Sub cmdHistRubrica_Click() Handles cmdHistRubrica.Click
        On Error Resume Next
        If Not CR_f76ChecaUsrPriv(B_Priv.PlanBenef, crPTConsultar, 0) Then Exit Sub

        Me.MousePointer = vbHourglass
        VB6Methods.Load6(f77CadBenefRubrica)

        f77CadBenefRubrica.Exibe(False, 0)
        Me.MousePointer = vbDefault
    End Sub

    Private Sub cmdImporta_Click() Handles cmdImporta.Click
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPTIncluir, 0) Then Exit Sub
        ' The import screen needs the BNF_IMP_ESTRUT table. Passing "*" as the column asks only
        ' whether the table exists; if it does not, the user is told to run the update service.
        If Not oModObj.CR_f77ExisteColunaTabela("BNF_IMP_ESTRUT", "*") Then
            VB6Methods.MsgBox6("Por favor, execute o serviço de atualização 751", vbCritical, "Crítica")
            Exit Sub
        End If
        'ANTES DE CHAMAR O FORMULARIO VERIFICA SE EXISTEM OS CAMPOS NA tabela BNF_
        f77ManutFichaBenefImportNew.Show(vbModeless, Nothing)
    End Sub

    Private Sub cmdImprVinc_Click() Handles cmdImprVinc.Click
        On Error Resume Next
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPTImprimir, 0) Then Exit Sub

        Me.MousePointer = vbHourglass

        ' After the modal print form closes, DoEvents and Refresh repaint this form before the
        ' pointer is reset.
        f77BenefCargoImprime.Show(vbModal, Nothing)
        VB6Methods.DoEvents6()
        Me.Refresh()

        Me.MousePointer = vbDefault
    End Sub

    Private Sub cmdPlanos_Click() Handles cmdPlanos.Click
        On Error Resume Next

        If Not CR_f76ChecaUsrPriv(B_Priv.PlanBenef, crPTConsultar, 0) Then Exit Sub

        ' Only one plans window is allowed. The flag set here stays True until other code clears
        ' it; this form clears it only in Form_Load.
        If bPlanoAberto Then Exit Sub

        Me.MousePointer = vbHourglass
        bPlanoAberto = True
        f76BenefPlanos.Show(vbModeless, Nothing)

        Me.MousePointer = vbDefault
    End Sub

    Private Sub sCarregaBenefs()
        Dim llNoRoot As VB6Node
        Dim llNoBenefi As VB6Node
        Dim llNoPresta As VB6Node

        On Error GoTo L1
        Me.MousePointer = vbHourglass
        ' The tree is rebuilt from scratch each time, so node keys never collide with earlier
        ' loads.
        Call TVBenef.Nodes.Clear()
        Me.TVBenef.Style = tvwTreelinesPlusMinusPictureText
        Me.TVBenef.Indentation = 2
        Me.TVBenef.ImageList = MDIBenef.ImageList1
        TVBenef.LabelEdit = tvwManual

        ' Node keys encode the node type: "Root", "B"+benefit code, "P"+benefit+provider,
        ' "PT"/"PTS"+benefit. TVBenef_NodeClick relies on the leading "B" to recognise a benefit
        ' node.
        llNoRoot = TVBenef.Nodes.Add(Nothing, tvwNext, "Root", "Benefícios Existentes", 0, 0)
        llNoRoot.Image = 9 'Img_Composto
        llNoRoot.Expanded = True
        ' SELECIONA BENEFICIOS ATIVOS
        With oBenef
            .CodEmpresa = P_EmpBenef
            .CodEmpPrest = P_EmpPrest

            ' A checked box filters with Habilitado 9 and an unchecked one with 0. The label's
            ' status text is chosen from each record's own Habilitado value.
            If chkBeneficiosAtivos.Value = 1 Then
                .Habilitado = 9
            Else
                .Habilitado = 0
            End If

            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' The text is "code-name    (status)". TVBenef_NodeClick takes the code from the
                ' text before the first "-".
                llNoBenefi = TVBenef.Nodes.Add("Root", tvwChild, "B" & .CodBeneficio, .CodBeneficio & "-" & .Denominacao & "    (" & If(.Habilitado = 0, "Habilitado", "Desabilitado") & ")", 0, 0)
                ' The tag is "code@PontosPorFaixa", for example "015@1". TVBenef_NodeClick reads
                ' the part after "@" to get the points mode.
                llNoBenefi.Tag = .CodBeneficio & "@" & CStr(.PontosPorFaixa)
                llNoBenefi.Image = 9 'Img_Composto
                llNoBenefi.Expanded = False
                llNoPresta = TVBenef.Nodes.Add("B" & .CodBeneficio, tvwChild, "P" & .CodBeneficio & .CodPrestador, .CodPrestador & "-" & .RazaoSocial, 0, 0)
                llNoPresta.Tag = .CodPrestador 'CODIGO DO PRESTADOR
                llNoPresta.Image = 11 'Img_Prestador

                ' Cria nó para cadastro dos Pontos de acordo com PontosPorFaixa
                If .PontosPorFaixa = 1 Then
                    llNoPresta = TVBenef.Nodes.Add("B" & .CodBeneficio, tvwChild, "PT" & .CodBeneficio, "Pontos por Benefício", 0, 0)
                    llNoPresta.Image = 13 'Img_Pontos
                    llNoPresta = TVBenef.Nodes.Add("B" & .CodBeneficio, tvwChild, "PTS" & .CodBeneficio & CStr(.PontosPorFaixa), "Nro. Pontos: " & CStr(.NroPontos), 0, 0)
                    llNoPresta.Tag = .NroPontos
                Else
                    llNoPresta = TVBenef.Nodes.Add("B" & .CodBeneficio, tvwChild, "PTS" & .CodBeneficio & CStr(.PontosPorFaixa), "Pontos por Faixa de Valores", 0, 0)
                End If

                ' llNoPresta now refers to the last node added in either branch, so the points
                ' image goes on the "PTS" node.
                llNoPresta.Image = 13 'Img_Pontos
                .LeProximo()
            Loop
        End With
L0:
        Me.MousePointer = vbDefault
        Exit Sub

L1:
        ' Any failure while loading ends at L0, which restores the pointer; the nodes added so far
        ' stay in the tree.
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Benefícios")
        Resume L0
    End Sub

    Private Sub sCarregaCompetencias()
        With Me.oPlanoHist
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            ' MontaSetCompet fills List2 directly with the competences stored for this benefit.
            .MontaSetCompet(Me.List2)
        End With
    End Sub

    Private Sub cmdProcessa_Click() Handles cmdProcessa.Click
        On Error GoTo L1 'Erro ao salvar
        Dim llPosicao As Integer
        Dim lsCodCargo As String = ""
        Dim llQtdeProg As Integer
        Dim llTamanho As Single

        ' Nothing is saved unless the list was clicked since it was last loaded, and the user has
        ' include rights.
        If Not blAlterou Then Return
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPTIncluir, 0) Then Exit Sub
        If Me.List1.ListCount <= 0 Then Return

        ' Each entry advances the progress bar by an equal share. For 3 positions the share is
        ' 33.33, giving CShort values 33, 67 and 100.
        llTamanho = 100 / Me.List1.ListCount
        llQtdeProg = 0

        With oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Processa Vinculação"
        End With

        oAudit.CR_Registra("Benefícios/Vinculação Cargos")

        ' All links of this benefit are deleted first (only the benefit keys are set), so the loop
        ' below writes the full selection again rather than a diff.
        With Me.oBnfCrg
            .CodEmpBenef = P_EmpBenef
            .CodBeneficio = B_BEN.P_besCodigo
            .Exclui()
        End With

        For llPosicao = 0 To Me.List1.ListCount - 1 Step 1
            ' The code is parsed before the selection test because both branches need it. It is
            ' the text before the first "-" of the "code - name" entry built in sCarregaCargos.
            lsCodCargo = Trim(Strings.Left(List1.List(llPosicao), InStr(List1.List(llPosicao), "-") - 1))
            If List1.Selected(llPosicao) = True Then
                With Me.oBnfCrg
                    .CodEmpBenef = P_EmpBenef
                    .CodBeneficio = B_BEN.P_besCodigo
                    .CodEmpCargo = P_EmpCargo
                    .CodCargo = lsCodCargo
                    .Salva()
                End With
            Else
                'EXCLUI AS ALTERACOES PROGRAMADAS REFERENTES AO CARGO
                Call Me.oAltPrg.ExcluiProgramacaoCargo(HSIS.CodEmpresa, lsCodCargo)
            End If

            llQtdeProg += 1
            Call oProgresso.CR_SetProgresso("Vinculação Cargos...", CShort(llQtdeProg * llTamanho))

            ' DoEvents lets the progress window repaint during long lists.
            VB6Methods.DoEvents6()
        Next llPosicao

L0:
        ' Both the normal and the error path close the progress window.
        oProgresso.CR_Termina()
        Exit Sub

L1:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Salva Cargos")
        Resume L0
    End Sub

    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim llPosicao As Short
        For llPosicao = 0 To Me.List1.ListCount - 1 Step 1
            Me.List1.Selected(llPosicao) = True
        Next llPosicao
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L7
        Dim lsSQL As String = ""

        ' While the plans window is open, every toolbar action, including exit, is refused.
        If bPlanoAberto Then
            VB6Methods.MsgBox6("É necessário fechar a tela de planos antes desta operação!", vbCritical, "Aviso")
            Exit Sub
        End If

        Me.MousePointer = vbHourglass
        Select Case button.Key
            Case "SAI"
                Me.MousePointer = vbDefault
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPTIncluir, 0) Then Exit Select
                ' P_ModoOperacao tells f77BenefEdita to insert (1) or edit (0). When the modal
                ' form returns and B_BEN.P_CodRetorno is truthy, the tree is reloaded.
                B_BEN.P_ModoOperacao = 1
                Me.MousePointer = vbHourglass
                f77BenefEdita.Show(vbModal, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()

                If B_BEN.P_CodRetorno Then
                    Call sCarregaBenefs()
                End If

            Case "EDITA"
                B_BEN.P_ModoOperacao = 0
                f77BenefEdita.Show(vbModal, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()

                If B_BEN.P_CodRetorno Then
                    Call sCarregaBenefs()
                End If

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPTExcluir, 0) Then Exit Select

                Me.MousePointer = vbHourglass

                ' verifica se bloqueia por critério
                lsSQL = "SELECT * FROM BNF_OPCAO_PESSOA "
                lsSQL = lsSQL & " WHERE bopCodBeneficio='" & Replace(B_BEN.P_besCodigo, "'", "''") & "'"
                If oModObj.CR_fNaoPodeExcluir(lsSQL, "Opção Individual") <> 0 Then Exit Select

                ' The user must also confirm before the delete runs; Exit Select leads to L6,
                ' which restores the pointer.
                If oErr.CR_Msg(12, 292, "Exclusão") <> vbYes Then Exit Select

                With Me.oBenef
                    .CodEmpresa = P_EmpBenef
                    .CodBeneficio = B_BEN.P_besCodigo
                    ' The tree and audit log change only when the delete returns Retorno 0.
                    .Exclui()

                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Benefícios/Exclui:" & B_BEN.P_besCodigo)
                        Call Me.sCarregaBenefs()
                    End If
                End With

            Case "CANCELA"
                ' Clears the selection: disables the linking and history tabs, clears the shared
                ' code and labels, and restores the toolbar pattern set in Form_Load.
                Me.SSTab1.TabEnabled(1) = False
                Me.SSTab1.TabEnabled(2) = False
                B_BEN.P_besCodigo = ""
                Me.lblBenef.Caption = ""
                Me.lblBenef1.Caption = ""
                Me.cmdPlanos.Enabled = False

                Call Me.CRTBAR1.CR_SetBarra("1220201")

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPTImprimir, 0) Then Exit Select

                f77BenefImprime.Show(vbModeless, Nothing)
                VB6Methods.DoEvents6()
                Me.Refresh()

        End Select

L6:
        Me.MousePointer = vbDefault
        Exit Sub

L7:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume L6
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        ' Data objects get the shared connection (and the database type where set) before any
        ' handler queries through them.
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        lsUsrPrivInd = B_Priv.CadBenef
        bPlanoAberto = False

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1220201")

        With Me.oBenef
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With Me.oBnfCrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oAltPrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With Me.oCargo
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        Me.oPlano.BD = HSIS.BDConexao
        Me.oPlnValor.BD = HSIS.BDConexao
        Me.oPlnValorTemp.BD = HSIS.BDConexao
        Me.oPlanoHist.BD = HSIS.BDConexao
        Me.oPlnValorHist.BD = HSIS.BDConexao

        Me.Left = 45
        Me.Top = 45
        Me.SSTab1.TabEnabled(1) = False
        Me.SSTab1.TabEnabled(2) = False
        ' The form is shown during Load, at its fixed position, with the linking and history tabs
        ' disabled until a benefit is picked.
        Me.Show(vbModeless, Nothing)

        ' CARREGA BENEFICIOS ATIVOS
        chkBeneficiosAtivos.Value = 1

    End Sub

    Private Sub sCarregaCargos()
        Dim lbVinculado As Boolean

        On Error GoTo L1
        Me.MousePointer = vbHourglass
        Me.List1.Clear()

        With Me.oCargo
            ' Positions are read for the P_EmpCargo company, filtered by the active-only box just
            ' as benefits are.
            .CodEmpresa = P_EmpCargo
            .OrdemSet = 0
            If Me.chkCargosAtivos.Value = 1 Then
                .Habilitado = 9
            Else
                .Habilitado = 0
            End If
            .MontaSet()

            Do While .Retorno = 0
                List1.AddItem(.CodCargo & " - " & .Denominacao, -1)
                ' Each entry starts selected when the position is already linked to the current
                ' benefit, so List1's selection mirrors the stored links.
                lbVinculado = oModObj.CR_f76GetBenefVincCargo(P_EmpBenef, B_BEN.P_besCodigo, P_EmpCargo, .CodCargo)
                If Not lbVinculado Then
                    Me.List1.Selected(Me.List1.NewIndex) = False
                Else
                    Me.List1.Selected(Me.List1.NewIndex) = True
                End If
                .LeProximo()
            Loop
            ' Resetting after the fill means only user clicks later in List1_Click mark the list
            ' as changed.
            blAlterou = False
        End With
L0:
        Me.MousePointer = vbDefault
        Exit Sub

L1:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Carrega Cargos", 0)
        Resume L0
        Resume
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        If bPlanoAberto Then
            ' Cancel 1 keeps the form open while the plans window is flagged open.
            Cancel = 1
        Else
            On Error Resume Next
            Me.MousePointer = vbHourglass
            Me.oBenef = Nothing
            Me.oBnfCrg = Nothing
            Me.oCargo = Nothing
            Me.oAltPrg = Nothing

            ' The rubric and provider child forms depend on this form's selection, so they are
            ' unloaded with it.
            VB6Methods.Unload6(f77CadBenefRubrica)
            VB6Methods.Unload6(f77CadBenefFornecedor)
            Me.MousePointer = vbDefault
        End If
    End Sub

    Private Sub List1_Click() Handles List1.Click
        If List1.ListCount = 0 Then Exit Sub
        blAlterou = True
    End Sub

    Private Sub List2_Click() Handles List2.Click
        If List2.ListCount <= 0 Then Exit Sub
        ' Copies the first seven characters of the chosen entry into the edit competence box,
        ' which cmdEditaPlanoHist reads.
        Me.txeCompetEd.Text = Strings.Left(List2.Text, 7)
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If bPlanoAberto Then
            VB6Methods.MsgBox6("É necessário fechar a tela dos Planos antes de efetuar uma alteração!", vbCritical, "Aviso")
            Exit Sub
        End If

        ' Position links are reloaded on every visit to tab 1, which also clears blAlterou.
        If Me.SSTab1.Tab = 1 Then
            Call sCarregaCargos()
        End If

        ' Leaving tab 2 unloads the rubric and provider forms tied to it.
        If PreviousTab = 2 Then
            VB6Methods.Unload6(f77CadBenefRubrica)
            VB6Methods.Unload6(f77CadBenefFornecedor)
        End If

        ' entrou na aba PLANO Histórico de VALORES
        If Me.SSTab1.Tab = 2 Then
            Call Me.sCarregaCompetencias()
        End If
    End Sub

    Private Sub TVBenef_DblClick() Handles TVBenef.DblClick
        If bPlanoAberto Then
            VB6Methods.MsgBox6("É necessário fechar a tela dos Planos antes de efetuar uma alteração!", vbCritical, "Aviso")
            Exit Sub
        End If

        ' Double-click goes through the edit button only when the toolbar has it enabled, so it
        ' follows the same state as the toolbar.
        If Me.CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.tbEDITAR) Then
            Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbEDITAR)
        End If
    End Sub

    Private Sub TVBenef_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVBenef.NodeClick
        On Error Resume Next

        If bPlanoAberto Then
            VB6Methods.MsgBox6("É necessário fechar a tela antes de selecionar um novo beneficio!", vbCritical, "Aviso")
            Exit Sub
        End If

        ' Child forms of the previous benefit are unloaded before a new one is selected.
        VB6Methods.Unload6(f77CadBenefRubrica)
        VB6Methods.Unload6(f77CadBenefFornecedor)

        ' The root has no parent and provider or points nodes have keys not starting with "B";
        ' both cases reset the selection through the cancel button.
        If Node.Parent Is Nothing Then
            Call Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbCANCELAR)
            Exit Sub
        ElseIf Strings.Left(Node.Key, 1) = "B" Then
            ' For text "015-Vale    (Habilitado)" the code is "015" and the name is "Vale
            ' (Habilitado)", since everything after the first "-" is kept.
            B_BEN.P_besCodigo = Trim(Strings.Left(Node.Text, InStr(Node.Text, "-") - 1))
            B_BEN.P_besDenominacao = Trim(Mid(Node.Text, InStr(Node.Text, "-") + 1))
            B_BEN.P_bnfPontosPorFaixa = CShort(Mid(CStr(Node.Tag), InStr(CStr(Node.Tag), "@") + 1))
            Me.lblBenef.Caption = Node.Text
            Me.lblBenef1.Caption = Node.Text
            Me.cmdPlanos.Enabled = True
            Me.SSTab1.TabEnabled(1) = True

            ' Tab 2 starts disabled and is enabled below only when the stored benefit has
            ' AssistMedica set to 1.
            Me.SSTab1.TabEnabled(2) = False

            Call Me.CRTBAR1.CR_SetBarra("1110101")

            With Me.oBenef
                .CodEmpresa = P_EmpBenef
                .CodEmpPrest = P_EmpPrest
                .CodBeneficio = B_BEN.P_besCodigo
                .TotalSet = False
                .MontaSet()
                If .Retorno = 0 Then
                    If .AssistMedica = 1 Then
                        Me.SSTab1.TabEnabled(2) = True
                    End If
                    ' Reserva is kept as the table code that cmdGeraBenef checks for a "#" or "%"
                    ' prefix.
                    B_BEN.P_besCodTabela = .Reserva
                End If
            End With

            ' The child forms get the new code and name here; the button handlers load and show
            ' them later.
            f77CadBenefRubrica.CodBeneficio = B_BEN.P_besCodigo
            f77CadBenefRubrica.NomeBeneficio = B_BEN.P_besDenominacao

            f77CadBenefFornecedor.CodBeneficio = B_BEN.P_besCodigo
            f77CadBenefFornecedor.NomeBeneficio = B_BEN.P_besDenominacao
        Else
            Call Me.CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbCANCELAR)
            Exit Sub
        End If
    End Sub

    Private Sub txeCompet_LostFocus() Handles txeCompet.LostFocus
        ' Leaving the box refreshes both competence fields, as cmdGerPlanoHist does before it
        ' validates.
        If CRBiblioteca.GetTextBoxValue(Me.txeCompet) <> "" Then
            Me.llCompetencia = CRBiblioteca.GetTextBoxValue(Me.txeCompet)
            Me.lsDtCompet = CRBiblioteca.GetTextBoxValue(Me.txeCompet)
        Else
            Me.llCompetencia = 0
            Me.lsDtCompet = ""
        End If
    End Sub

    Private Sub txeCompetEd_LostFocus() Handles txeCompetEd.LostFocus
        ' Same as txeCompet_LostFocus, for the edit box. Both boxes write to the same two fields,
        ' so the last box left sets the value.
        If CRBiblioteca.GetTextBoxValue(Me.txeCompetEd) <> "" Then
            Me.llCompetencia = CRBiblioteca.GetTextBoxValue(Me.txeCompetEd)
            Me.lsDtCompet = CRBiblioteca.GetTextBoxValue(Me.txeCompetEd)
        Else
            Me.llCompetencia = 0
            Me.lsDtCompet = ""
        End If
    End Sub
End Class
