' Lets an operator apply, reverse or clear scheduled benefit changes for a competence month,
' either for everyone or for one selected person. The competence and effective date come from two
' text fields, the CRMATR1 selector supplies the person, and sCarregaPessoas draws that person's
' scheduled changes into the TVAlter tree. cmdProcessa_Click walks the oAltPrg record set,
' excluding and including benefits through oOpcInd, writing history rows through fGravaHistorico
' and marking each record. cmdDesfaz_Click walks the same kind of set, performs the inverse steps
' and deletes the matching history rows. Form_Load must bind the four data objects to the
' connection before any of this runs, and Opcao, set from the option buttons, selects the scope of
' both commands.
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports VBLibrary.VBRUN.MousePointerConstants
Imports CRLib80
Imports CRLib80.CRBiblioteca

Partial Class f77BenefAltProgramadas
    Inherits VB6Form

    Dim lfLoading As Boolean

    Dim liNroFilial As Short ' numero da filial
    ''' <summary>
    ''' Scope chosen in optProcesso_Click: 0 processes the whole set, 1 only lCodPessoa, and 2 takes
    ''' the clean-up path; both command handlers branch on it.
    ''' </summary>
    Dim Opcao As Short

    ''' <summary>
    ''' Person picked in CRMATR1, set to -1 by sLimpaTela; it is the key for loading the tree, for
    ''' the individual scope and for the EXCLUI toolbar action.
    ''' </summary>
    Dim lCodPessoa As Integer
    Dim lNroDepend As Short
    Dim lsUsrPrivInd As String = ""
    Dim lsCodAgrupMatr As String
    Dim sNomeColab As String = ""

    ''' <summary>
    ''' Selected person's registration number, used only in audit texts, in the tree's person label
    ''' and in the scope text.
    ''' </summary>
    Dim lMatricula As Integer
    ''' <summary>
    ''' Shared data objects, bound to the connection in Form_Load. oAltPrg is the cursor that both
    ''' command loops and sCarregaPessoas iterate, while oOpcInd carries out the benefit exclusions,
    ''' inclusions and name lookups, so those calls work on a separate object from the one being
    ''' iterated.
    ''' </summary>
    Dim oOpcInd As New oBenefOpcPessoa
    Dim oAltPrg As New o76BenefAltProgramada
    Dim oHstBnf As New oHistBenefIndiv
    Dim oPlnFax As New o76BenefPlanoValor
    ''' <summary>
    ''' Scope text appended to the audit entry written after a run, e.g. "Individual: Matr.:"
    ''' followed by the registration number.
    ''' </summary>
    Dim sOperacao As String = ""
    ''' <summary>
    ''' Competence of the current run, read from txeDataCompet and passed to MarcaExecutado for
    ''' every record.
    ''' </summary>
    Dim lCompet As Integer

    ''' <summary>
    ''' Indexed 0, 1 and 2 throughout the form for the all, individual and clean-up choices; it is
    ''' filled in InitializeComponents once InitializeComponent has created the buttons.
    ''' </summary>
    Public optProcesso As VB6ControlArray(Of VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optProcesso = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optProcesso_002, optProcesso_001, optProcesso_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Builds the band label for tree nodes and history rows by looking up band pNroFax of the
    ''' benefit plan through oPlnFax. A band number of 0 is looked up as band 1. When the lookup
    ''' leaves Retorno non-zero the result is an empty string, and under On Error Resume Next a
    ''' runtime error also leaves it empty. For band 3 with a value of 12.5 the text is "Faixa:
    ''' 3-Valor: 12.50000", the value always formatted with five decimals and a thousands separator.
    ''' </summary>
    Private Function fGetStringFaixaVlr(ByVal pCdBnf As String, _
                                        ByVal pCdPln As String, _
                                        ByVal pTpBenef As String, _
                                        ByVal pNroFax As Short) As String

        Dim lCount As Short

        On Error Resume Next

        lCount = pNroFax
        fGetStringFaixaVlr = ""
        If lCount = 0 Then lCount = 1
        With oPlnFax
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = pCdBnf
            .CodPlano = pCdPln
            .TipoBeneficiario = pTpBenef
            .NroFaixa = lCount
            .MontaSet(2)
            If .Retorno = 0 Then
                fGetStringFaixaVlr = "Faixa: " & CStr((lCount) & "-Valor: " & (Format6(.VALOR, "#,##0.00000")))
            End If
        End With

    End Function

    ''' <summary>
    ''' Deletes one history row through oHstBnf after setting person, dependent number, date,
    ''' occurrence type, benefit and plan on it. cmdDesfaz_Click calls it with the same type codes
    ''' that cmdProcessa_Click passes to fGravaHistorico. Errors are swallowed by On Error Resume
    ''' Next and nothing is returned, so a failed delete does not stop a reversal.
    ''' </summary>
    Private Sub sExcluiHistorico(ByVal pCodPes As Integer, _
                                 ByVal pData As Object, _
                                 ByVal pTpOcorr As Short, _
                                 ByVal pNroDep As Short, _
                                 ByVal pCdBnf As String, _
                                 ByVal pCdPln As String)


        On Error Resume Next
        With oHstBnf
            .CodPessoa = pCodPes
            .NroBeneficiario = pNroDep
            .DataOcorrencia = pData
            .TipoOcorrencia = pTpOcorr
            .CodBeneficio = pCdBnf
            .CodPlano = pCdPln
            .Exclui()
        End With

    End Sub
    ''' <summary>
    ''' Fills both date fields from one date: the competence as a four-digit year followed by a
    ''' two-digit month (month 7 becomes "07"), and the effective date as the first day of that
    ''' month in dd/mm/yyyy. Form_Load calls it with today's date.
    ''' </summary>
    Private Sub sSetDataAlteracao(ByVal pData As Object)

        Dim lsAno As String
        Dim lsMes As String

        lsAno = Format6(Year(pData), "000#")
        lsMes = Format6(Month(pData), "0#")

        txeDataCompet.Text = lsAno & lsMes
        txeDtAlteracao.Text = Format6("01/" & CStr(Month(pData)) & _
                                        "/" & CStr(Year(pData)), "dd/mm/yyyy")

    End Sub

    ''' <summary>
    ''' Reverses processed changes for the competence in txeDataCompet, over all records or only
    ''' lCodPessoa depending on Opcao. Both fields are validated and the user must confirm before
    ''' any data is touched. With Opcao 2 nothing is reversed, and the handler only resets the
    ''' progress display and the pointer.
    ''' </summary>
    Private Sub cmdDesfaz_Click() Handles cmdDesfaz.Click
        Dim lNroAltProgramadas As Integer
        Dim pctProc As Single
        Dim shPct As Short
        Dim lContReg As Integer
        Dim lCodPes As Integer
        Dim lNroDep As Short
        Dim lsTpBenef As String = ""
        Dim lsErro As String = ""
        Dim lsCodBnf As String = ""
        Dim lsCodPln As String = ""
        Dim liNruFai As Short
        Dim lMatrExterna As Integer
        Dim lDtAltProg As Object = Nothing
        Dim shResp As Short

        If oLib.CR_fValidaCompetencia(txeDataCompet.FormattedText) <> crEnumValCompetencia.crValCompetenciaOK Then
            shResp = oErr.CR_Msg(535, vbOKOnly + vbCritical, "Crítica")
            txeDataCompet.SetFocus()
            Exit Sub
        End If

        If IsDate6(txeDtAlteracao.FormattedText) = False Then
            shResp = oErr.CR_Msg(22, vbOKOnly + vbCritical, "Crítica")
            txeDtAlteracao.SetFocus()
            Exit Sub
        End If

        ' Passed as the occurrence date of every sExcluiHistorico call, mirroring the date
        ' cmdProcessa_Click stamped on the history rows it wrote.
        lDtAltProg = txeDtAlteracao.FormattedText

        shResp = oErr.CR_Msg(12, vbYesNo + vbQuestion, "Confirmação")
        If shResp <> vbYes Then Exit Sub

        ' Error trapping starts only here, after the validations and the confirmation; from now on
        ' a runtime error goes to Erro_CmdDesfaz, which reports it and leaves through
        ' Desfaz_Finaliza.
        On Error GoTo Erro_CmdDesfaz

        MousePointer = vbHourglass

        With oAltPrg
            .CompetVigencia = GetTextBoxValue(txeDataCompet)
            lCompet = GetTextBoxValue(txeDataCompet)
            ' Opcao 0 opens the whole competence set and Opcao 1 restricts it to the selected
            ' person; Opcao 2 has no reversal and jumps straight to the exit.
            Select Case Opcao
                Case 0
                    .TotalSet = True
                    sOperacao = "Todos"
                Case 1
                    .CodPessoa = lCodPessoa
                    sOperacao = "Individual: Matr.:" & lMatricula
                    .TotalSet = False
                Case 2
                    GoTo Desfaz_Finaliza
            End Select
            ' Opens the set with second argument 1 and counts with CalcNroRegistros(1), where
            ' cmdProcessa_Click uses 0 in both places; an empty set shows message 536 and leaves
            ' without an audit entry.
            .MontaSet(2, 1)
            lNroAltProgramadas = .CalcNroRegistros(1)
            If lNroAltProgramadas = 0 Then
                oErr.CR_Msg(536, vbInformation + vbOKOnly, "Informação")
                GoTo Desfaz_Finaliza
            Else
                ' Each record advances the bar by 100 divided by the count: with 3 records the
                ' step is 33.33, giving 33, 67 and 100 after conversion to Short.
                pctProc = 100 / lNroAltProgramadas
                shPct = 0
                lContReg = 1

                CR_fSetProgresso("Reversão das Alterações", 0, "Alterando...", "", 0)
            End If
            ' Loops while the cursor's Retorno is 0; LeProximo at the bottom advances it, and
            ' every path through the body that does not leave the handler reaches that call.
            Do While .Retorno = 0

                With oAltPrg
                    lCodPes = .CodPessoa
                    lNroDep = .NroDependente
                    lsCodBnf = .CodBeneficio
                    lsCodPln = .CodPlano
                    liNruFai = .NroFaixa
                End With

                ' Dependent number 0 is the person themself; any other number looks up that
                ' dependent's beneficiary type, which fIncluiBenef needs when a benefit is
                ' included again.
                If lNroDep = 0 Then
                    lsTpBenef = oModObj.CR_fGetTipoBeneficiario(lCodPes)
                Else
                    lsTpBenef = oModObj.CR_fGetTipoBenefDepend(lCodPes, lNroDep)
                End If

                ' Each branch undoes the matching branch of cmdProcessa_Click: an "Exclui" record
                ' (2) gets its benefit included again, an "Altera" record (0) loses the proposed
                ' benefit and gets the original back, and any other operation, shown as "Inclui"
                ' in the tree, has its benefit excluded.
                Select Case oAltPrg.Operacao
                    Case 2
                        If fIncluiBenef(lCodPes, lNroDep, lsCodBnf, lsCodPln, _
                                        liNruFai, lsTpBenef, _
                                        oAltPrg.Enquadramento) = False Then
                            lsErro = "Erro na re-inclusão de Benefício!"
                            GoTo Erro_da_Operação
                        End If
                        ' Removes the type 2 history row that processing wrote for this exclusion;
                        ' the outcome is not checked.
                        sExcluiHistorico(lCodPes, lDtAltProg, 2, lNroDep, lsCodBnf, _
                                         lsCodPln)
                    Case 0
                        '----- exclui o benefício alterado
                        If fExcluiBenef(lCodPes, lNroDep, _
                                        oAltPrg.CodBenefProp, _
                                        oAltPrg.CodPlanoProp) = False Then
                            lsErro = "Erro na exclusão de Benefício alterado!"
                            GoTo Erro_da_Operação
                        Else
                            If fIncluiBenef(lCodPes, lNroDep, _
                                            lsCodBnf, _
                                            lsCodPln, _
                                            liNruFai, _
                                            lsTpBenef, oAltPrg.Enquadramento) = False Then
                                lsErro = "Erro na re-inclusão de Benefício anterior!"
                                GoTo Erro_da_Operação
                            End If
                        End If

                        ' Processing wrote a single type 1 row when the proposed benefit and plan
                        ' equal the current ones, and otherwise a type 2 row for the old pair plus
                        ' a type 0 row for the proposed pair; the same split is deleted here.
                        If oAltPrg.CodBenefProp = lsCodBnf And _
                            oAltPrg.CodPlanoProp = lsCodPln Then

                            sExcluiHistorico(lCodPes, lDtAltProg, 1, lNroDep, _
                                             oAltPrg.CodBenefProp, _
                                              oAltPrg.CodPlanoProp)
                        Else
                            sExcluiHistorico(lCodPes, lDtAltProg, 2, lNroDep, _
                                              lsCodBnf, lsCodPln)
                            sExcluiHistorico(lCodPes, lDtAltProg, 0, lNroDep, _
                                              oAltPrg.CodBenefProp, _
                                               oAltPrg.CodPlanoProp)
                        End If
                    Case Else
                        If fExcluiBenef(lCodPes, lNroDep, lsCodBnf, lsCodPln) = False Then
                            lsErro = "Erro na exclusão de Benefício proposto!"
                            GoTo Erro_da_Operação
                        Else
                            sExcluiHistorico(lCodPes, lDtAltProg, 0, lNroDep, _
                                             lsCodBnf, lsCodPln)
                        End If
                End Select

                ' Reached only when the branch succeeded. The record is identified by its original
                ' benefit, plan and band, and the last argument is 0 here where cmdProcessa_Click
                ' passes 1.
                oAltPrg.MarcaExecutado(lCompet, lCodPes, lNroDep, lsCodBnf, _
                                       lsCodPln, liNruFai, 0)

                GoTo Av_Proxima_Desfaz

' Entered only through GoTo from a failed branch: shows the failure with the person's external
' registration and lets the user go on to the next record or stop. The failed record is not
' marked, and stopping skips the audit entry and the tree reload after the loop.
Erro_da_Operação:

                lMatrExterna = oModObj.CR_fGetMatrExterna(lCodPes)
                shResp = MsgBox6(lsErro & " Matr.: (" & CStr(lMatrExterna) & ") Continua?", _
                           vbQuestion + vbYesNo, "Reversão das Alterações")
                If shResp <> vbYes Then GoTo Desfaz_Finaliza
Av_Proxima_Desfaz:

                ' Progress counts every record visited, failed ones included, and is capped at
                ' 100.
                shPct = lContReg * pctProc
                If shPct > 100 Then shPct = 100

                CR_fSetProgresso("Reversão das Alterações", 0, "Alterando...", "", shPct)
                lContReg = lContReg + 1

                With oAltPrg
                    .LeProximo()
                End With
                ' DoEvents6 keeps the form responsive and lets the progress display repaint
                ' between records.
                DoEvents6()
            Loop

            ' Written only when the loop ran out of records. The tree is rebuilt when the
            ' individual option is selected, so it is redrawn from the data as it now stands.
            oAudit.CR_Registra("Desfaz processamento/" & sOperacao)
            If optProcesso(1).Value = True Then
                sCarregaPessoas()
            End If
        End With

' Common exit for normal completion, for a stop chosen by the user and for the error handler:
' clears the progress display and restores the pointer.
Desfaz_Finaliza:

        CR_sResetProgresso()
        MousePointer = vbDefault
        Exit Sub

Erro_CmdDesfaz:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Reversão das Alterações")
        Resume Desfaz_Finaliza

    End Sub

    ''' <summary>
    ''' Returns the form to its no-person state: an empty tree, lCodPessoa at -1, the same toolbar
    ''' state string Form_Load sets, and the individual option disabled with the all option
    ''' selected.
    ''' </summary>
    Private Sub sLimpaTela()
        TVAlter.Nodes.Clear()
        lCodPessoa = -1
        liNroFilial = 0
        CRTBAR1.CR_SetBarra("0020001")
        optProcesso(1).Enabled = False
        optProcesso(0).Value = True
    End Sub


    ''' <summary>
    ''' Rebuilds TVAlter from oAltPrg for lCodPessoa and the competence in txeDataCompet. Under the
    ''' root there is one node per competence and dependent, under it one node per operation, and
    ''' under that nodes for benefit, plan, band and, for inclusions and exclusions, points. An
    ''' "Altera" operation also gets a "Para" node holding the proposed benefit, plan, band and
    ''' points.
    ''' </summary>
    Private Sub sCarregaPessoas()

        Dim nodY As VB6Node
        Dim lstNodChaveInc As String = ""
        Dim lstNodChaveOp As String = ""
        Dim lstNodChaveBe As String = ""
        Dim lstNodChaveOpP As String = ""
        Dim sOpr As String = ""
        Dim nNroDep As Integer
        Dim lsBenef As String = ""
        Dim lsPlano As String = ""
        Dim lsDependente As String = ""
        Dim ltpBenef As String = ""
        ' Competence of the previous record; when it changes, nNroDep is reset so the first record
        ' of each competence starts a new person node.
        Dim lCompetAnt As Integer = 0

        On Error GoTo Erro_sCarrega
        MousePointer = vbHourglass

        With TVAlter
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .ImageList = MDIBenef.ImageList1
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
            ' The "Root" key is the parent of every person and dependent node added below.
            nodY = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Alterações Programadas", 0, 0)
            nodY.Image = 9
            nodY.Expanded = True

        End With

        ' Opens the set with dependent -1 and TotalSet True for this person and competence. The
        ' loop relies on records of the same competence and dependent arriving together, because a
        ' new person node is started whenever either value differs from the previous record's.
        With oAltPrg
            .CodPessoa = lCodPessoa
            .CompetVigencia = Val(GetTextBoxValue(txeDataCompet))
            .NroDependente = -1
            .TotalSet = True
            .MontaSet76()
            nNroDep = -1
            Do While .Retorno = 0
                ' Names for the record's current benefit and plan, copied out of oOpcInd after
                ' each GetNome call because both calls use the same object.
                oOpcInd.GetNome(P_EmpBenef, .CodBeneficio, "", 0)
                lsBenef = oOpcInd.NomeBeneficio
                oOpcInd.GetNome(P_EmpBenef, .CodBeneficio, .CodPlano, 1)
                lsPlano = oOpcInd.NomePlano
                If lCompetAnt <> .CompetVigencia Then
                    lCompetAnt = .CompetVigencia
                    nNroDep = -1
                End If
                If nNroDep <> .NroDependente Then
                    If .NroDependente = 0 Then
                        ltpBenef = oModObj.CR_fGetTipoBeneficiario(lCodPessoa)
                    Else
                        ltpBenef = oModObj.CR_fGetTipoBenefDepend(lCodPessoa, .NroDependente)
                    End If
                    ' Key is "PES" plus competence plus dependent number, so competence C with
                    ' dependent 2 gives "PES" followed by C and 2; the group's later nodes are
                    ' added under this key.
                    lstNodChaveInc = "PES" & CStr(lCompetAnt) & CStr(.NroDependente)
                    ' Dependent 0 is labelled with the registration number and name received from
                    ' CRMATR1; other dependents are labelled "Dep", the number and the dependent's
                    ' name.
                    If .NroDependente = 0 Then
                        nodY = TVAlter.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                                 lstNodChaveInc, CStr(lMatricula) & _
                                                 " - " & _
                                                 sNomeColab, 0, 0)

                    Else
                        lsDependente = oModObj.CR_fGetNomeDependente(lCodPessoa, .NroDependente)
                        nodY = TVAlter.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                                 lstNodChaveInc, _
                                                 "Dep" & CStr(.NroDependente) & " - " & _
                                                 lsDependente, 0, 0)
                    End If
                    nodY.Expanded = True
                    nodY.Image = 6
                    nNroDep = .NroDependente
                End If
                ' Operation 0 is labelled "Altera", 1 "Inclui", and any other value "Exclui".
                If .Operacao = 0 Then
                    sOpr = "Altera "
                ElseIf .Operacao = 1 Then
                    sOpr = "Inclui "
                Else
                    sOpr = "Exclui "
                End If
                ' The operation key adds benefit, operation and competence to the group so that
                ' separate operations of one dependent get distinct nodes; the competence is shown
                ' with a slash before its last two digits.
                lstNodChaveOp = "OPO" & CStr(lCompetAnt) & CStr(.NroDependente) & .CodBeneficio & CStr(.Operacao) & CStr(.CompetVigencia)
                nodY = TVAlter.Nodes.Add(lstNodChaveInc, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                         lstNodChaveOp, _
                                         sOpr & " a partir de " & _
                                         Format6(.CompetVigencia, "####\/0#"), 0, 0)
                nodY.Expanded = True

                ' Executado selects the operation node's icon, so operations with Executado 1 look
                ' different in the tree from the others.
                If .Executado = 1 Then
                    nodY.Image = 14
                Else
                    nodY.Image = 13
                End If
                ' Child keys combine a prefix, the dependent, the parent key and the shown code,
                ' which keeps them apart across operations.
                lstNodChaveBe = "BNF" & CStr(.NroDependente) & lstNodChaveOp & .CodBeneficio
                nodY = TVAlter.Nodes.Add(lstNodChaveOp, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                         lstNodChaveBe, _
                                         "Benefício: " & .CodBeneficio & " - " & lsBenef, 0, 0)
                nodY.Expanded = True
                nodY.Image = 13
                lstNodChaveBe = "PLN" & CStr(.NroDependente) & lstNodChaveOp & .CodPlano
                nodY = TVAlter.Nodes.Add(lstNodChaveOp, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                         lstNodChaveBe, _
                                         "Plano: " & .CodPlano & " - " & _
                                         lsPlano, 0, 0)
                nodY.Expanded = True
                nodY.Image = 13

                ' Inclusions and exclusions with Enquadramento 0 show the band as "Automático";
                ' every other case, including the original side of an "Altera", shows band and
                ' value from fGetStringFaixaVlr.
                If (.Operacao = 1 Or .Operacao = 2) And _
                    .Enquadramento = 0 Then
                    lstNodChaveBe = "FXA" & CStr(.NroDependente) & lstNodChaveOp & CStr(.NroFaixa)

                    nodY = TVAlter.Nodes.Add(lstNodChaveOp, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                             lstNodChaveBe, _
                                             "Automático", 0, 0)
                Else
                    lstNodChaveBe = "FXA" & CStr(.NroDependente) & lstNodChaveOp & CStr(.NroFaixa)

                    nodY = TVAlter.Nodes.Add(lstNodChaveOp, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                             lstNodChaveBe, _
                                             fGetStringFaixaVlr(.CodBeneficio, .CodPlano, _
                                                                ltpBenef, .NroFaixa), 0, 0)
                End If
                nodY.Image = 13
                nodY.Expanded = True

                ' Points used appear under the operation node only for inclusions and exclusions;
                ' for "Altera" they appear under "Para".
                If .Operacao = 1 Or .Operacao = 2 Then
                    lstNodChaveBe = "PTS" & CStr(.NroDependente) & lstNodChaveOp & CStr(.NroPtsUsados)
                    nodY = TVAlter.Nodes.Add(lstNodChaveOp, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                             lstNodChaveBe, _
                                             "Pontos: " & CStr(.NroPtsUsados), 0, 0)
                    nodY.Expanded = True
                    nodY.Image = 13
                End If

                lstNodChaveOpP = ""
                ' For "Altera", a "Para" child lists the proposed benefit, plan, band and points;
                ' its key carries competence, dependent and the original benefit code and ends in
                ' "Altera".
                If .Operacao = 0 Then
                    lstNodChaveOpP = "OPD" & CStr(lCompetAnt) & CStr(.NroDependente) & _
                                      .CodBeneficio & "Altera"
                    sOpr = "Para"
                    nodY = TVAlter.Nodes.Add(lstNodChaveOp, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                                     lstNodChaveOpP, _
                                                     sOpr, 0, 0)
                    nodY.Expanded = True
                    nodY.Image = 13
                    oOpcInd.GetNome(P_EmpBenef, .CodBenefProp, "", 0)
                    lsBenef = oOpcInd.NomeBeneficio
                    oOpcInd.GetNome(P_EmpBenef, .CodBenefProp, .CodPlanoProp, 1)
                    lsPlano = oOpcInd.NomePlano
                    lstNodChaveBe = "BNF" & CStr(.NroDependente) & lstNodChaveOpP & .CodBenefProp
                    nodY = TVAlter.Nodes.Add(lstNodChaveOpP, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                             lstNodChaveBe, _
                                             "Benefício: " & .CodBenefProp & " - " & lsBenef, 0, 0)
                    nodY.Expanded = True
                    nodY.Image = 13
                    lstNodChaveBe = "PLN" & CStr(.NroDependente) & lstNodChaveOpP & .CodPlanoProp
                    nodY = TVAlter.Nodes.Add(lstNodChaveOpP, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                             lstNodChaveBe, _
                                             "Plano: " & .CodPlanoProp & " - " & _
                                             lsPlano, 0, 0)
                    nodY.Expanded = True
                    nodY.Image = 13
                    ' The proposed band follows the same Enquadramento rule as the original side:
                    ' 0 shows "Automático", otherwise band and value of the proposed plan.
                    If .Enquadramento = 0 Then
                        lstNodChaveBe = "FXA" & CStr(.NroDependente) & lstNodChaveOpP & CStr(.NroFaixaProp)
                        nodY = TVAlter.Nodes.Add(lstNodChaveOpP, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                                 lstNodChaveBe, _
                                                 "Automático", 0, 0)
                    Else
                        lstNodChaveBe = "FXA" & CStr(.NroDependente) & lstNodChaveOpP & CStr(.NroFaixaProp)
                        nodY = TVAlter.Nodes.Add(lstNodChaveOpP, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                                 lstNodChaveBe, _
                                                  fGetStringFaixaVlr(.CodBenefProp, .CodPlanoProp, _
                                                                     ltpBenef, .NroFaixaProp), 0, 0)
                    End If
                    nodY.Expanded = True
                    nodY.Image = 13

                    lstNodChaveBe = "PTS" & CStr(.NroDependente) & lstNodChaveOpP & CStr(.NroPtsUsados)
                    nodY = TVAlter.Nodes.Add(lstNodChaveOpP, MSComctlLib.TreeRelationshipConstants.tvwChild, _
                                             lstNodChaveBe, _
                                             "Pontos: " & CStr(.NroPtsUsados), 0, 0)
                    nodY.Expanded = True
                    nodY.Image = 13
                End If

                .LeProximo()
            Loop
        End With

        ' A Nodes.Count above 1 means at least one change was added beside the root; only then can
        ' the individual scope be chosen, and it is preselected.
        If TVAlter.Nodes.Count > 1 Then
            optProcesso(1).Enabled = True
            optProcesso(1).Value = True
        Else
            optProcesso(0).Value = True
        End If

Erro_sCarrega_Fim:

        MousePointer = vbDefault
        Exit Sub

' Any error, including one from a node Add, ends the load here; nodes already added remain in the
' tree.
Erro_sCarrega:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Montagem da Lista")
        Resume Erro_sCarrega_Fim
        Resume

    End Sub

    ''' <summary>
    ''' Applies the scheduled changes for the competence in txeDataCompet, or clears the scheduling
    ''' when Opcao is 2. The effective date is required in every case except the clear, and it is
    ''' stamped on every history row written.
    ''' </summary>
    Private Sub cmdProcessa_Click() Handles cmdProcessa.Click
        Dim lNroAltProgramadas As Integer
        Dim pctProc As Single
        Dim shPctProc As Short
        Dim lContReg As Integer = Nothing
        Dim lCodPes As Integer
        Dim lNroDep As Short
        Dim lsTpBenef As String = ""
        Dim lsErro As String = ""
        Dim lsCodBnf As String = ""
        Dim lsCodPln As String = ""
        Dim liNruFai As Short
        Dim lMatrExterna As Integer
        Dim lDtAltProg As Object = Nothing
        Dim shResp As Short

        On Error GoTo Erro_Proc1

        If oLib.CR_fValidaCompetencia((txeDataCompet.FormattedText)) <> crEnumValCompetencia.crValCompetenciaOK Then
            shResp = oErr.CR_Msg(535, vbOKOnly + vbCritical, "Crítica")
            txeDataCompet.SetFocus()
            Exit Sub
        End If
        If Opcao <> 2 Then
            'data obrigatória para programações ou inclusão/exclusão
            If IsDate6(txeDtAlteracao.FormattedText) = False Then
                shResp = oErr.CR_Msg(22, vbOKOnly + vbCritical, "Crítica")
                txeDtAlteracao.SetFocus()
                Exit Sub
            Else
                lDtAltProg = txeDtAlteracao.FormattedText
            End If
        End If

        shResp = oErr.CR_Msg(12, vbYesNo + vbQuestion, "Confirmação")
        If shResp <> vbYes Then Exit Sub
        With oAltPrg
            .CompetVigencia = GetTextBoxValue(txeDataCompet)
            lCompet = GetTextBoxValue(txeDataCompet)
            Select Case Opcao
                Case 0
                    .TotalSet = True
                    sOperacao = "Todos"
                Case 1
                    .CodPessoa = lCodPessoa
                    sOperacao = "Individual: Matr.:" & lMatricula
                    .TotalSet = False
                ' The clear path skips counting and the loop: on success it falls to
                ' Processou_Fim, which writes the audit entry, and otherwise it leaves directly.
                Case 2
                    MousePointer = vbHourglass
                    sOperacao = "Limpa"
                    oAltPrg.LimpaProgramacao()
                    If .Retorno = 0 Then
                        GoTo Processou_Fim
                    Else
                        GoTo Processou_FimSai
                    End If
            End Select
            ' Opened and counted with 0 where cmdDesfaz_Click uses 1; an empty set shows message
            ' 536 and leaves without an audit entry.
            .MontaSet(2, 0)
            lNroAltProgramadas = .CalcNroRegistros(0)
            If lNroAltProgramadas = 0 Then
                oErr.CR_Msg(536, vbInformation + vbOKOnly, "Informação")
                GoTo Processou_FimSai
            Else
                ' Same progress rule as the reversal: with 4 records each step adds 25.
                pctProc = 100 / lNroAltProgramadas
                shPctProc = 0
                lContReg = 1

                CR_fSetProgresso("Processamento das Alterações", 2, "Alterando...", "", 0)
            End If

            Do While .Retorno = 0

                DoEvents6()
                lCodPes = oAltPrg.CodPessoa
                lNroDep = oAltPrg.NroDependente
                lsCodBnf = oAltPrg.CodBeneficio
                lsCodPln = oAltPrg.CodPlano
                liNruFai = oAltPrg.NroFaixa
                If lNroDep = 0 Then
                    lsTpBenef = oModObj.CR_fGetTipoBeneficiario(lCodPes)
                Else
                    lsTpBenef = oModObj.CR_fGetTipoBenefDepend(lCodPes, lNroDep)
                End If
                ' Exclui (2): exclude the benefit, then write a type 2 history row with zero
                ' points. Altera (0): exclude the current benefit, include the proposed one with
                ' its band and Enquadramento, then write history. Any other value: include the
                ' benefit and write a type 0 row with the points used.
                Select Case oAltPrg.Operacao
                    Case 2
                        If fExcluiBenef(lCodPes, lNroDep, lsCodBnf, lsCodPln) = False Then
                            lsErro = "Erro na exclusão de Benefício!"
                            GoTo Erro_Proc1_aux
                        Else
                            ' The history result is not checked; fGravaHistorico returns without
                            ' writing when history generation is off.
                            fGravaHistorico(lCodPes, lDtAltProg, 2, lNroDep, lsCodBnf, lsCodPln, liNruFai, 0, lsTpBenef, oAltPrg.Enquadramento)
                        End If
                    Case 0
                        '----- exclui o benefício
                        If fExcluiBenef(lCodPes, lNroDep, lsCodBnf, lsCodPln) = False Then
                            lsErro = "Erro na exclusão de Benefício!"
                            GoTo Erro_Proc1_aux
                        End If
                        '----- inclui o novo benefício
                        If fIncluiBenef(lCodPes, lNroDep, _
                                        oAltPrg.CodBenefProp, _
                                        oAltPrg.CodPlanoProp, _
                                        oAltPrg.NroFaixaProp, lsTpBenef, _
                                        oAltPrg.Enquadramento) = False Then
                            lsErro = "Erro na inclusão de Benefício Proposto!"
                            GoTo Erro_Proc1_aux
                        Else
                            ' When benefit and plan stay the same, one type 1 row is written for
                            ' the proposed values. Otherwise the old pair gets a type 2 row with
                            ' zero points and the new pair a type 0 row with the points used.
                            If oAltPrg.CodBenefProp = lsCodBnf And _
                                oAltPrg.CodPlanoProp = lsCodPln Then

                                fGravaHistorico(lCodPes, lDtAltProg, 1, lNroDep, _
                                                oAltPrg.CodBenefProp, oAltPrg.CodPlanoProp, _
                                                oAltPrg.NroFaixaProp, oAltPrg.NroPtsUsados, _
                                                lsTpBenef, _
                                                oAltPrg.Enquadramento)
                            Else
                                fGravaHistorico(lCodPes, lDtAltProg, 2, lNroDep, _
                                            lsCodBnf, lsCodPln, liNruFai, 0, lsTpBenef, _
                                            oAltPrg.Enquadramento)

                                fGravaHistorico(lCodPes, lDtAltProg, 0, lNroDep, _
                                                oAltPrg.CodBenefProp, oAltPrg.CodPlanoProp, _
                                                oAltPrg.NroFaixaProp, oAltPrg.NroPtsUsados, _
                                                lsTpBenef, _
                                                oAltPrg.Enquadramento)
                            End If
                        End If
                    Case Else
                        If fIncluiBenef(lCodPes, lNroDep, lsCodBnf, lsCodPln, liNruFai, lsTpBenef, _
                                        oAltPrg.Enquadramento) = False Then
                            lsErro = "Erro na inclusão de Benefício proposto!"
                            GoTo Erro_Proc1_aux
                        Else
                            fGravaHistorico(lCodPes, lDtAltProg, 0, lNroDep, lsCodBnf, _
                                            lsCodPln, liNruFai, oAltPrg.NroPtsUsados, lsTpBenef, _
                                            oAltPrg.Enquadramento)
                        End If
                End Select

                ' Reached only on success. The record's original keys identify it, and the last
                ' argument is 1 here where cmdDesfaz_Click passes 0; a failed record is left
                ' unmarked.
                oAltPrg.MarcaExecutado(lCompet, lCodPes, lNroDep, lsCodBnf, lsCodPln, liNruFai, 1)

                GoTo Av_Proximo_Proc

' Same choice as in cmdDesfaz_Click: continue with the next record, or leave through
' Processou_FimSai and skip the audit entry and the tree reload.
Erro_Proc1_aux:
                lMatrExterna = oModObj.CR_fGetMatrExterna(lCodPes)
                shResp = MsgBox6(lsErro & " Matr.: (" & CStr(lMatrExterna) & ") Continua?", _
                           vbQuestion + vbYesNo, "Processamento")
                If shResp <> vbYes Then GoTo Processou_FimSai

Av_Proximo_Proc:
                shPctProc = lContReg * pctProc

                If shPctProc > 100 Then shPctProc = 100
                CR_fSetProgresso("Processamento das Alterações", 1, "Alterando...", "", shPctProc)
                lContReg = lContReg + 1

                ' Advances the cursor; once Retorno becomes non-zero the loop ends and falls into
                ' Processou_Fim.
                .LeProximo()
                DoEvents6()

            Loop
' Reached when the loop ends or after a successful clear.
Processou_Fim:

            oAudit.CR_Registra("Processamento/" & sOperacao)
            If optProcesso(1).Value = True Then
                sCarregaPessoas()
            End If
        End With

        ' Jumps over the error handler so that normal completion goes straight to the shared
        ' cleanup.
        GoTo Processou_FimSai
Erro_Proc1:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Processamento")
        Resume Processou_FimSai

Processou_FimSai:

        CR_sResetProgresso()

        MousePointer = vbDefault

    End Sub

    ''' <summary>
    ''' Excludes a benefit and plan of a person or dependent through oOpcInd. Returns True unless
    ''' Exclui leaves Retorno non-zero or a runtime error occurs.
    ''' </summary>
    Private Function fExcluiBenef(ByVal pCodPes As Integer, _
                                  ByVal pNroDep As Short, _
                                  ByVal pCdBnf As String, _
                                  ByVal pCdPln As String) As Boolean

        fExcluiBenef = True

        On Error GoTo Erro_Exclusao

        With oOpcInd
            .CodPessoa = pCodPes
            .NroDependente = pNroDep
            .CodBeneficio = pCdBnf
            .CodPlano = pCdPln

            .Exclui()

            If .Retorno <> 0 Then
                GoTo Erro_Exclusao
            End If
        End With

        Exit Function

Erro_Exclusao:

        fExcluiBenef = False

    End Function

    ''' <summary>
    ''' Includes a benefit with plan, band, beneficiary type and Enquadramento through
    ''' oOpcInd.Salva(1). A Retorno of 0 or 15 counts as success; any other value or a runtime error
    ''' returns False.
    ''' </summary>
    Private Function fIncluiBenef(ByVal pCodPes As Integer, _
                                  ByVal pNroDep As Short, _
                                  ByVal pCdBnf As String, _
                                  ByVal pCdPln As String, _
                                  ByVal pNrofx As Short, _
                                  ByVal pTpBnf As String, ByVal pEnq As Short) As Boolean
        fIncluiBenef = True

        On Error GoTo Erro_Inclusao

        With oOpcInd
            .CodPessoa = pCodPes
            .NroDependente = pNroDep
            .CodBeneficio = pCdBnf
            .CodPlano = pCdPln
            .NroFaixa = pNrofx
            .TipoBeneficiario = pTpBnf
            .Enquadramento = pEnq
            .Salva(1)
            If .Retorno <> 0 Then
                If .Retorno <> 15 Then
                    GoTo Erro_Inclusao
                Else
                    Exit Function
                End If
            End If
        End With

        Exit Function

Erro_Inclusao:

        fIncluiBenef = False

    End Function

    ''' <summary>
    ''' Writes one history row through oHstBnf when B_Opcoes.GeraHistorico is on, and returns True
    ''' without writing when it is off. The row carries the benefit and plan names, the band text
    ''' from fGetStringFaixaVlr, the person's point total and the points used; callers in this form
    ''' ignore the result.
    ''' </summary>
    Private Function fGravaHistorico _
           (ByVal pCodPes As Integer, _
           ByVal pData As Object, _
           ByVal pTpOcorr As Short, _
           ByVal pNroDep As Short, _
           ByVal pCdBnf As String, _
           ByVal pCdPln As String, _
           ByVal pNroFax As Short, ByVal pNPts As Short, ByVal pTpBenef As String, ByVal pEnquadramento As Short) As Boolean

        Dim lNomePlano As String = ""
        Dim lNomeBenefic As String = ""

        On Error GoTo Erro_Històrico

        fGravaHistorico = True

        If B_Opcoes.GeraHistorico = False Then Exit Function

        With oOpcInd
            .GetNome(P_EmpBenef, pCdBnf, "", 0)
            lNomeBenefic = .NomeBeneficio
            .GetNome(P_EmpBenef, pCdBnf, pCdPln, 1)
            lNomePlano = .NomePlano
        End With

        With oHstBnf
            .CodPessoa = pCodPes
            .NroBeneficiario = pNroDep
            .DataOcorrencia = pData
            .TipoOcorrencia = pTpOcorr
            .CodBeneficio = pCdBnf
            .CodPlano = pCdPln
            ' NroFaixa receives the descriptive band text, while the numeric band goes to
            ' NroFaixaEsp below.
            .NroFaixa = fGetStringFaixaVlr(pCdBnf, pCdPln, pTpBenef, pNroFax)
            .NroPontos = oModObj.CR_fGetNroPontosBenef(pCodPes)
            ' Type 2 rows store the points negated, so 5 becomes -5; this form passes 0 with type
            ' 2, so those rows hold 0.
            If pTpOcorr = 2 Then
                .NroPontosUsados = (pNPts * -1)
            Else
                .NroPontosUsados = pNPts
            End If
            .Observacao = ""
            .DenomBenef = lNomeBenefic
            .DenomPlano = lNomePlano
            .NroFaixaEsp = pNroFax
            .TipoBeneficiario = pTpBenef
            .Enquadramento = pEnquadramento

            .Salva(-1)
        End With

        Exit Function

Erro_Històrico:

        fGravaHistorico = False

    End Function


    ''' <summary>
    ''' Shows errors raised by the person selector; the answer is not used.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, _
                             ByVal Descricao As String, _
                             ByVal Onde As String, _
                             ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim shResp As Short

        shResp = oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, Onde, Tipo)


    End Sub

    ''' <summary>
    ''' Status True means a person was selected. Its codes must be stored before sCarregaPessoas
    ''' runs, since it reads lCodPessoa, lMatricula and sNomeColab. False clears the screen instead.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        DoEvents6()

        If Status Then

            lsCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr          '   codigo do agrupamento
            lCodPessoa = CRMATR1.CR_oCodPessoa                    '   codigo da pessoa
            lMatricula = CRMATR1.CR_oMatricula                       '   matricula
            sNomeColab = CRMATR1.CR_oNomePessoa
            liNroFilial = CRMATR1.CR_oNroFilial
            sCarregaPessoas()
            CRTBAR1.CR_SetBarra("0010101")
        Else
            MousePointer = vbHourglass
            sLimpaTela()
            MousePointer = vbDefault
        End If

    End Sub

    ''' <summary>
    ''' Handles toolbar keys: SAI closes the form, EXCLUI deletes the selected person's programming
    ''' after a confirmation whose default button is No, and IMPRIME opens the print form.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim shResp As Short

        On Error GoTo Erro_Principal

        Select Case button.Key

            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "EXCLUI"
                shResp = oErr.CR_Msg(12, vbYesNo + vbQuestion + vbDefaultButton2, "Confirmação")

                If shResp = vbYes Then
                    MousePointer = vbHourglass

                    With oAltPrg
                        ' On a Retorno of 0 the deletion is audited with the registration number
                        ' and the selector is reset.
                        .ExcluiProgramacao(lCodPessoa)
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Program. Benef./Exclui/Matr.: " & lMatricula)
                            CRMATR1.CR_Reset()
                        End If
                    End With
                End If
            Case "IMPRIME"
                ' The person is handed over through the global B_prbCodPessoa before the print
                ' form is shown.
                B_prbCodPessoa = lCodPessoa
                f77BenefProgrImprime.Show(0, Nothing)

        End Select

Erro_Principal_Fim:

        MousePointer = vbDefault
        Exit Sub

Erro_Principal:

        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Erro_Principal_Fim
    End Sub

    ''' <summary>
    ''' Gives all four data objects the shared connection, and the three besides oOpcInd the
    ''' database type as well, before anything uses them. It then presets the dates to the current
    ''' month and starts the person selector; if the selector cannot start, the form closes.
    ''' </summary>
    Private Sub Form_Load() Handles Me.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0020001")

        'SETAR O BD DOS ACESSORES TAMBÉM -------------------
        oOpcInd.BD = HSIS.BDConexao
        With oAltPrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oHstBnf
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        With oPlnFax
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With
        optProcesso(1).Enabled = False
        sSetDataAlteracao(Today)
        ' Raised here and lowered again in Form_Unload, so every load is paired with an unload.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

        ' The selector is configured here, before CR_fStartMATRIC starts CRMATR1.
        With MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crTCad0
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crTPes0
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crUSit0
            .PermiteSelecao = False
        End With
        If CR_fStartMATRIC(CRMATR1) = False Then
            Unload6(Me)
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1

    End Sub

    ''' <summary>
    ''' Resets the controls to the process and undo layout first, then sets Opcao from the selected
    ''' button. Only the third choice, the clean-up, changes the caption and disables the date field
    ''' and the undo button.
    ''' </summary>
    Private Sub optProcesso_Click(ByRef Index As Short)

        cmdDesfaz.Enabled = True
        cmdProcessa.Caption = "&Processa Alterações"
        txeDtAlteracao.Enabled = True
        If optProcesso(0).Value = True Then
            Opcao = 0
            Exit Sub
        End If
        If optProcesso(1).Value = True Then
            Opcao = 1
            Exit Sub
        End If
        Opcao = 2
        cmdProcessa.Caption = "&Processa Limpeza"
        txeDtAlteracao.Enabled = False
        cmdDesfaz.Enabled = False
    End Sub

    ''' <summary>
    ''' A six-character competence fills the effective date with the first day of that month, so
    ''' text ending in "07" gives "01/07/" plus its first four characters, unless the clean-up
    ''' option is chosen; it also unlocks the selector. Anything else resets and locks the selector
    ''' and empties the date, so no person can be chosen without a complete competence.
    ''' </summary>
    Private Sub txeDataCompet_Change() Handles txeDataCompet.Change
        If GetTextBoxValue(txeDataCompet) <> "" And GetTextBoxValue(txeDataCompet).Length = 6 Then
            If optProcesso(2).Value = False Then
                txeDtAlteracao.Text = "01/" & Microsoft.VisualBasic.Right(txeDataCompet.Text, 2) & "/" & Microsoft.VisualBasic.Left(txeDataCompet.Text, 4)
            End If

            CRMATR1.CR_iBloqueado = False
        Else
            CRMATR1.CR_Reset()
            CRMATR1.CR_iBloqueado = True
            txeDtAlteracao.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Selects the whole text on entry so that typing replaces the competence.
    ''' </summary>
    Private Sub txeDataCompet_GotFocus() Handles txeDataCompet.GotFocus
        txeDataCompet.SelStart = 0
        txeDataCompet.SelLength = Len6(txeDataCompet.Text)

    End Sub

End Class
