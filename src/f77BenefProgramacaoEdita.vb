' Lets the user schedule a benefit change for the collaborator held in B_BEN or for one of their
' dependents, as an alteration ("Alt"), an inclusion ("Inc") or an exclusion ("Exc") of a benefit.
' Form_Load points the business objects at the HSIS connection and fills the beneficiary combo,
' and the chosen row is copied into B_BEN. The operation option buttons set liOper and
' liTipoRegistro, which decide which frames are enabled and how the save fills oPrgAlt. The
' current benefit comes from the modal contracted-benefits list, the proposed benefit and plan
' come from picklist PL1, and the value ranges come from oPlnVlr into cbFaixa. The toolbar's SALVA
' button validates the screen, writes through oPrgAlt and records an audit entry.
Partial Friend Class f77BenefProgramacaoEdita

    Dim oPlnVlr As New o76BenefPlanoValor
    Dim oPrgAlt As New o76BenefAltProgramada
    Dim oOpcInd As New oBenefOpcPessoa
    Dim oTpDep As New oTipoDepend
    Dim oBnf As New o76Beneficios
    ''' <summary>
    ''' Parallel to cbBeneficiario: element N holds the data for list item N, so a combo ListIndex
    ''' can index this array directly.
    ''' </summary>
    Dim vBeneficiario() As PTD_Beneficiario
    Friend Structure PTD_Beneficiario
        Dim NroBenef As Short
        Dim NomeBenef As String
        Dim TipoBenef As String
    End Structure
    ''' <summary>
    ''' Set while the form changes controls itself, so change and click handlers skip pushing the
    ''' toolbar into edit mode.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Operation code written to oPrgAlt.Operacao: 0 from optOperacao(0), 1 from optOperacao(1), 2
    ''' for the remaining button.
    ''' </summary>
    Private liOper As Short
    ''' <summary>
    ''' 0 when the record refers to the current benefit taken from the list (operations 0 and 2), 1
    ''' for an inclusion built only from the proposed fields.
    ''' </summary>
    Private liTipoRegistro As Short
    ''' <summary>
    ''' True when points come from the selected value range (cbFaixa ItemData) rather than from one
    ''' fixed number on the benefit.
    ''' </summary>
    Private fPontoPorFaixa As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        Me.optOperacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optOperacao_000, Me.optOperacao_002, Me.optOperacao_001})
        Me.cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPlst_000, Me.cmdPlst_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Monta cb de dependentes
    Private Sub sBuscaBenefeiciarios()
        On Error GoTo L1
        Dim lsBnf As String = ""
        Dim lsTipoBnf As String = ""
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' The array and the combo are emptied together and rebuilt in the same order, which keeps
        ' their indexes aligned.
        Erase vBeneficiario
        cbBeneficiario.Clear()
        ReDim vBeneficiario(0)
        lsTipoBnf = CR77Lib.oModObj.CR_fGetTipoBeneficiario(B_BEN.B_apbCodPessoa)
        ' The collaborator is always row 0 with number "000", e.g. "000-Name / type description".
        lsBnf = "000" & "-" & B_BEN.B_apbNomeColab
        lsBnf = lsBnf & " / " & CR77Lib.oModObj.CR_fGetDescrCarac("TIPBENEF", lsTipoBnf)
        cbBeneficiario.AddItem(lsBnf, -1)
        vBeneficiario(0).NroBenef = 0
        vBeneficiario(0).NomeBenef = B_BEN.B_apbNomeColab
        vBeneficiario(0).TipoBenef = lsTipoBnf
        With oOpcInd
            .CodPessoa = B_BEN.B_apbCodPessoa
            .BuscaDependentes()
            ' Dependents start at index 1 because index 0 is taken by the collaborator.
            Dim lwIdx As Short = 1
            lsBnf = ""
            ' The dependent reader leaves Retorno at 0 while a row is available; LeProximaDep
            ' advances it and ends the loop.
            Do While .Retorno = 0
                ReDim Preserve vBeneficiario(lwIdx)
                vBeneficiario(lwIdx).NroBenef = .NroDependente
                vBeneficiario(lwIdx).NomeBenef = .NomeDependente
                vBeneficiario(lwIdx).TipoBenef = .TipoBeneficiario
                ' Pads the dependent number to three digits, so dependent 7 gives "007-Name /
                ' type" plus " (dependent type)" when oTpDep finds a description.
                lsBnf = VBLibrary.VB6Methods.Format6(.NroDependente, "00#", 0, 0)
                lsBnf = lsBnf & "-" & .NomeDependente
                lsBnf = lsBnf & " / " & CR77Lib.oModObj.CR_fGetDescrCarac("TIPBENEF", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.TipoBeneficiario))
                With oTpDep
                    .TipoDepend = oOpcInd.TipoDependente
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        lsBnf = lsBnf & " (" & .DescTpDepend & ")"
                    End If
                End With
                cbBeneficiario.AddItem(lsBnf, -1)

                lwIdx = lwIdx + 1
                .LeProximaDep()
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With
        ' Selecting row 0 fires cbBeneficiario_Click, which copies the collaborator into B_BEN,
        ' and enables the operation frame.
        If cbBeneficiario.ListCount > 0 Then
            cbBeneficiario.ListIndex = 0
            frOperacao.Enabled = True
        End If
L0:         MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any error reports through CR_TrataErros and resumes at L0, so the hourglass pointer is always
' restored.
L1:         CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Beneficiários")
        Resume L0
    End Sub

    Private Sub cbBeneficiario_Click() Handles cbBeneficiario.Click
        Dim lwIdx As Short
        If cbBeneficiario.ListCount = 0 Then Exit Sub
        lwIdx = cbBeneficiario.ListIndex
        ' Relies on the alignment built by sBuscaBenefeiciarios; the list position picks the
        ' matching number, name and type.
        B_BEN.B_apbNroBeneficiario = vBeneficiario(lwIdx).NroBenef
        B_BEN.B_apbNomeBeneficiario = vBeneficiario(lwIdx).NomeBenef
        B_BEN.B_apbTipoBeneficiario = vBeneficiario(lwIdx).TipoBenef

    End Sub

    Private Sub cbFaixa_Click() Handles cbFaixa.Click
        ' A user choice marks the screen as edited; programmatic loads with lfLoading set leave
        ' the toolbar alone.
        If lfLoading = False Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEdita)
        If fPontoPorFaixa Then
            ' In per-range mode the points of the chosen range, stored in ItemData by
            ' sBuscaFaixas, become the used points.
            txPtsUsados.Text = cbFaixa.ItemData(cbFaixa.ListIndex)
        End If
    End Sub

    Private Sub chkEnqProp_Click() Handles chkEnqProp.Click
        If lfLoading = False Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEdita)
    End Sub

    Private Sub cmdLista_Click() Handles cmdLista.Click

        On Error Resume Next
        ' Opens the contracted-benefits list modally; its result is read afterwards from
        ' B_BEN.B_Beneficio.
        My.Forms.f77BenefListaContratados.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        With B_BEN.B_Beneficio
            ' When Retorno is 0 the labels and proposed fields are left untouched.
            If .Retorno = 0 Then Exit Sub
            lblBnfOrig.Caption = .CodBeneficio & "-" & .DenomBenef
            lblPlnOrig.Caption = .CodPlano & "-" & .DenomPlano
            ' The current range caption is formatted like "Faixa: 2-Valor: 1,234.50".
            lblTitFaixa.Caption = "Faixa: " & .NroFaixa & "-" & "Valor: " & VBLibrary.VB6Methods.Format6(.ValorFaixa, "#,##0.00", 0, 0)
            chkEnqOrig.Value = .Enquadramento
            ' Resolves points mode for the listed benefit first, so the range-points lookup below
            ' only runs in per-range mode.
            sGetNroPontosBeneficio(.CodBeneficio)
            If fPontoPorFaixa Then
                txPtsUsados.Text = B_fGetFaixaPontos(.CodBeneficio, .CodPlano, B_apbTipoBeneficiario, .NroFaixa)
            End If
            ' For an alteration the proposed fields start as a copy of the current benefit;
            ' benefit picking stays disabled, so only plan and range can change.
            If liOper = 0 Then
                frBnfProp.Enabled = True
                cmdPlst(0).Enabled = False
                txCodBenef.Text = .CodBeneficio
                lblBenef.Caption = .DenomBenef
                txCodPlano.Text = .CodPlano
                lblPlano.Caption = .DenomPlano
                chkEnqProp.Value = .Enquadramento
                sBuscaFaixas()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Configures the shared picklist PL1; its Indice comes back in PL1_Change to tell a benefit
    ''' pick (0) from a plan pick (1).
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        Dim lsSql As String = ""
        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Tipo = CRPLst80.crEnumTipoPickList.crPLSimples
            .Indice = Index
            Select Case Index
                Case 0
                    With PL1
                        .Titulo = "Benefícios"
                        .Campo1 = "bnfCodBeneficio"
                        .Campo2 = "bnfDenominacao"
                        ' Lists benefits of the company whose bnfHabilitado is 0 or null; single
                        ' quotes in the code are doubled before being placed in the SQL text.
                        .Sql = "BENEFICIO WHERE bnfCodEmpresa='" & Replace(P_EmpBenef, "'", "''") & "' AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
                        .SqlOrdCod = "bnfCodbeneficio ASC"
                    End With

                Case 1
                    With PL1
                        .Titulo = "Planos de Benefícios"
                        .Campo1 = "bnpCodPlano"
                        .Campo2 = "bnpDenominacao"

                        ' Plans are filtered by the benefit typed in txCodBenef, which is why the
                        ' plan button is enabled only when that box is not blank.
                        lsSql = "BNF_BENEFICIO_PLANO WHERE bnpCodEmpresa='" & Replace(P_EmpBenef, "'", "''") & "'"
                        lsSql = lsSql & " AND bnpCodBeneficio='" & Replace(txCodBenef.Text, "'", "''") & "'"
                        .Sql = lsSql

                        .SqlOrdCod = "bnpCodPlano ASC"
                    End With

            End Select
            .Ativa()
        End With

    End Sub

    ''' <summary>
    ''' Loads benefit settings through oBnf and switches the points mode; if MontaSet does not
    ''' return 0 the previous mode and caption remain.
    ''' </summary>
    Private Sub sGetNroPontosBeneficio(ByVal pCodBnf As String)
        On Error Resume Next
        With oBnf
            .CodEmpresa = P_EmpBenef
            .CodEmpPrest = P_EmpPrest
            .CodBeneficio = pCodBnf
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                ' A PontosPorFaixa of 0 selects per-range points and clears the box until a range
                ' is chosen; any other value copies NroPontos from the benefit.
                If .PontosPorFaixa = 0 Then
                    fPontoPorFaixa = True
                    txPtsUsados.Text = ""
                    lblTitNroPontos.Caption = "Número de pontos por Faixa de Valores"
                Else
                    fPontoPorFaixa = False
                    txPtsUsados.Text = .NroPontos
                    lblTitNroPontos.Caption = "Número de pontos por Benefício"
                End If
            End If
        End With
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L4
        Dim lwRetVal As Short
        Dim lsCargo As String = ""
        Dim lsBnf As String = ""
        Dim lsOper As String = ""
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SALVA"
                ' The start competence is checked first for every operation; a true result from
                ' CR_fValidaCompetencia aborts the save with message 535.
                If CR77Lib.oLib.CR_fValidaCompetencia(CStr(txeDtIniVigencia.FormattedText)) Then
                    CR77Lib.oErr.CR_Msg(535, 16, "Crítica")
                    txeDtIniVigencia.SetFocus()
                    GoTo L3
                End If
                ' Benefit, plan, difference and points checks run only for optOperacao(0).
                If optOperacao(0).Value Then
                    If Trim(txCodBenef.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(475, 16, "Crítica")
                        cmdPlst(0).SetFocus()
                        GoTo L3
                    End If
                    If Trim(txCodPlano.Text) = "" Then
                        CR77Lib.oErr.CR_Msg(476, 16, "Crítica")
                        cmdPlst(1).SetFocus()
                        GoTo L3
                    End If
                    ' Rejects a proposal identical to the current benefit, e.g. current B1/P1
                    ' range 2 with B1/P1 and the second combo item (ListIndex 1 plus 1 equals 2)
                    ' gives message 539.
                    If txCodBenef.Text = B_Beneficio.CodBeneficio And txCodPlano.Text = B_Beneficio.CodPlano And cbFaixa.ListIndex + 1 = B_Beneficio.NroFaixa Then
                        CR77Lib.oErr.CR_Msg(539, 16, "Crítica")
                        GoTo L3
                    End If
                    ' A blank points box is saved as 0; any other text must be numeric.
                    If Trim(txPtsUsados.Text) = "" Then
                        txPtsUsados.Text = CStr(0)
                    Else
                        If Not VBLibrary.VB6Methods.IsNumeric6(txPtsUsados.Text) Then
                            CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                            txPtsUsados.SetFocus()
                            GoTo L3
                        End If
                    End If
                End If
                ' Only for the custom ID "CST0003", operations 0 and 1 require the benefit to be
                ' linked to the person's job code.
                If HSIS.CustomID = "CST0003" Then
                    If optOperacao(0).Value Or optOperacao(1).Value Then
                        lsCargo = CR77Lib.oModObj.CR_f76GetCodCargoPessoa(B_BEN.B_apbCodPessoa)
                        If Not CR77Lib.oModObj.CR_f76GetBenefVincCargo(P_EmpBenef, txCodBenef.Text, P_EmpCargo, lsCargo) Then
                            CR77Lib.oErr.CR_Msg(570, 16, "Crítica")
                            GoTo L3
                        End If
                    End If
                End If
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oPrgAlt
                    .CompetVigencia = CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeDtIniVigencia))
                    .CodPessoa = B_BEN.B_apbCodPessoa
                    .NroDependente = B_BEN.B_apbNroBeneficiario
                    .TipoRegistro = liTipoRegistro
                    ' Type 0 keeps the current benefit as the key and puts the proposal in the
                    ' Prop fields; for an exclusion the Prop fields are emptied.
                    If liTipoRegistro = 0 Then
                        .CodBeneficio = B_Beneficio.CodBeneficio
                        .CodPlano = B_Beneficio.CodPlano
                        .NroFaixa = B_Beneficio.NroFaixa
                        lsBnf = B_Beneficio.CodBeneficio
                        If liOper = 0 Then
                            lsOper = "Alt"
                            .CodBenefProp = txCodBenef.Text
                            .CodPlanoProp = txCodPlano.Text
                            ' The range number is the combo position plus 1, which assumes the
                            ' ranges were listed starting at range 1.
                            .NroFaixaProp = cbFaixa.ListIndex + 1
                        Else
                            lsOper = "Exc"
                            .CodBenefProp = ""
                            .CodPlanoProp = ""
                            .NroFaixaProp = 0
                        End If
                    Else
                        lsOper = "Inc"
                        lsBnf = txCodBenef.Text
                        .CodBeneficio = txCodBenef.Text
                        .CodPlano = txCodPlano.Text
                        .NroFaixa = cbFaixa.ListIndex + 1
                        .CodBenefProp = ""
                        .CodPlanoProp = ""
                        .NroFaixaProp = 0
                    End If
                    ' Converted with CShort, so text that is not a number or is out of Short range
                    ' raises an error handled at L4.
                    .NroPtsUsados = CShort(txPtsUsados.Text)
                    If liOper = 2 Then
                        ' An exclusion takes enquadramento from the current-benefit checkbox, the
                        ' other operations from the proposed one; checked is stored as 0,
                        ' unchecked as 1.
                        .Enquadramento = If(chkEnqOrig.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, 0, 1)
                    Else
                        .Enquadramento = If(chkEnqProp.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, 0, 1)
                    End If
                    .Operacao = liOper
                    .Executado = 0
                    ' The key lookup runs on the fully filled object before Salva(1).
                    lwRetVal = .BuscaChave()
                    .Salva(1)
                    ' A Retorno above 2 is shown as a message number and stops the save; 0 audits
                    ' and sets B_apbAlterou; 1 or 2 finish silently.
                    If .Retorno > 2 Then
                        CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
                        GoTo L3
                    End If
                    If .Retorno = 0 Then
                        ' Audit text like "…/Inclui/Matr.:123 ,Depend.:0 ,Benef.:B1(Alt)" always
                        ' says Inclui, with the real operation in the parentheses.
                        CR77Lib.oAudit.CR_Registra("Programação de Benefícios/Inclui/Matr.:" & B_BEN.B_apbMatricula & " ,Depend.:" & B_BEN.B_apbNroBeneficiario & " ,Benef.:" & lsBnf & "(" & lsOper & ")")
                        B_apbAlterou = True
                    End If
                End With
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("00022")
        End Select
L3:         MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Runtime errors in any branch are shown and resumed at L3, which restores the default pointer.
L4:         lwRetVal = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L3
    End Sub

    ''' <summary>
    ''' Each business object must get its connection here before sBuscaBenefeiciarios, cmdLista or
    ''' the picklists use it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        CR77LibView.CR_s76CenterForm(Me)
        lblBenef.Caption = ""
        lblPlano.Caption = ""
        B_apbAlterou = False
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00022")
        With oPlnVlr
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oPrgAlt
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oBnf
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oOpcInd
            .BD = HSIS.BDConexao
        End With
        With oTpDep
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        ' When the option EditaPontos is off, points can only be set by the benefit or range,
        ' never typed.
        If B_Opcoes.EditaPontos = False Then txPtsUsados.Enabled = False
        sBuscaBenefeiciarios()
    End Sub

    ''' <summary>
    ''' Clears plan and ranges; it ends by setting lfLoading to False, so callers that set the flag
    ''' before calling it leave it False afterwards.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True
        cbFaixa.Clear()
        cbFaixa.ListIndex = -1
        txCodPlano.Text = ""
        lblPlano.Caption = ""
        lfLoading = False
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Disables benefit picking and the proposal frame first, then each branch re-enables only what
    ''' its operation uses.
    ''' </summary>
    Private Sub optOperacao_Click(ByRef Index As Short)
        cmdPlst(0).Enabled = False
        frBnfProp.Enabled = False
        If optOperacao(0).Value Then
            liTipoRegistro = 0
            liOper = 0
            frBenefAtual.Enabled = True
            cmdLista.Enabled = True
            Exit Sub
        End If
        ' An inclusion has no current benefit, so the list and its captions are cleared and the
        ' user picks a new benefit through PL1.
        If optOperacao(1).Value Then
            frBenefAtual.Enabled = False
            cmdLista.Enabled = False
            liTipoRegistro = 1 : liOper = 1
            lblBnfOrig.Caption = "" : lblPlnOrig.Caption = "" : lblTitFaixa.Caption = ""
            frBnfProp.Enabled = True
            cmdPlst(0).Enabled = True
            Exit Sub
        End If
        ' Any other button is the exclusion: it works on the current benefit and clears the
        ' proposed plan and ranges.
        liTipoRegistro = 0 : liOper = 2
        frBenefAtual.Enabled = True
        cmdLista.Enabled = True
        sLimpaTela()
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A cancelled or failed pick only restores the pointer.
        If Status = False Then MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault : Exit Sub
        Select Case Indice
            Case 0
                txCodBenef.Text = PL1.Retorno1
                lblBenef.Caption = PL1.Retorno2
                ' A new benefit sets the points mode and resets plan and ranges, since they depend
                ' on it.
                sGetNroPontosBeneficio(txCodBenef.Text)
                sLimpaTela()
            Case 1
                txCodPlano.Text = PL1.Retorno1
                lblPlano.Caption = PL1.Retorno2
                ' Searches the person's options for the chosen benefit and plan; Retorno 0 shows
                ' message 541 and clears the plan instead of loading ranges.
                With oOpcInd
                    .CodPessoa = B_BEN.P_opcCodPessoa
                    .NroDependente = B_BEN.B_apbNroBeneficiario
                    .CodBeneficio = txCodBenef.Text
                    .CodPlano = txCodPlano.Text
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        CR77Lib.oErr.CR_Msg(541, 16, "Crítica")
                        lfLoading = True
                        sLimpaTela()
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEdita)
                        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                        lfLoading = False
                        Exit Sub
                    End If
                End With
                sBuscaFaixas()
        End Select
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Fills cbFaixa for the current benefit, plan and beneficiary type, storing each range's
    ''' points in ItemData for cbFaixa_Click.
    ''' </summary>
    Private Sub sBuscaFaixas()
        Dim lsVl As String = ""
        On Error Resume Next
        cbFaixa.Enabled = True
        cbFaixa.Clear()
        With oPlnVlr
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = txCodBenef.Text
            .CodPlano = txCodPlano.Text
            .TipoBeneficiario = B_BEN.B_apbTipoBeneficiario
            .MontaSet(1)
            ' A Retorno of 1 shows message 540 and clears the plan; any other non-zero value
            ' leaves the combo empty without a message.
            If .Retorno = 1 Then
                CR77Lib.oErr.CR_Msg(540, 16, "Crítica")
                lfLoading = True : sLimpaTela()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEdita)
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
            Do While .Retorno = 0
                ' Values are shown with five decimals, e.g. "Faixa 1-Valor: 150.00000".
                lsVl = "Faixa " & CStr(.NroFaixa) & "-" & "Valor: " & VBLibrary.VB6Methods.Format6(.VALOR, "#,##0.00000", 0, 0)
                cbFaixa.AddItem(lsVl, -1)
                cbFaixa.ItemData(cbFaixa.NewIndex) = .NroPontos
                .LeProximo()
            Loop
        End With
        ' Selecting the first range fires cbFaixa_Click, which also fills the points in per-range
        ' mode.
        If cbFaixa.ListCount > 0 Then cbFaixa.ListIndex = 0
    End Sub

    Private Sub txCodBenef_Change() Handles txCodBenef.Change
        If lfLoading = True Then Exit Sub
        'Permite apagar o código do Benefício do colaborador direto no cadastro
        If Trim(txCodBenef.Text) = "" Then
            ' An emptied benefit code disables plan picking and deselects the range, so no plan
            ' can be picked without a benefit.
            cmdPlst(1).Enabled = False
            lblPlano.Caption = ""
            cbFaixa.ListIndex = -1
            Exit Sub
        End If
        cmdPlst(1).Enabled = True
    End Sub

    Private Sub txCodPlano_Change() Handles txCodPlano.Change
        ' Uses the benefit box, not the plan box, to decide whether the plan caption and range are
        ' cleared.
        If Trim(txCodBenef.Text) = "" Then
            lblPlano.Caption = "" : cbFaixa.ListIndex = -1
        End If
        If lfLoading = False Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEdita)
    End Sub

    Private Sub txeDtIniVigencia_Change() Handles txeDtIniVigencia.Change
        ' Changing the date sets a different toolbar state than the other fields, which use the
        ' edit button.
        If lfLoading = False Then CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub txPtsUsados_Change() Handles txPtsUsados.Change
        If lfLoading = False Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEdita)
    End Sub
End Class
