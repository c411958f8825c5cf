' A form that collects filters and prints a Crystal-style report over the MATRICULA_EXTERNA,
' PESSOA_FUNC and BNF_BENEF_ALTPROG tables through Report1. The user sets the scope in optOpc, a
' competence range, the executed state, the collaborator situation and, optionally, one benefit.
' The pick list PL1 fills sCodBenef and sLotac, and the branch control CRFILIAL1 fills iNroFilial.
' sImprime validates these, builds the selection formula and four report formulas, and runs the
' report. optOpc_Click limits which optOpcEmis choices are available, and optOpcEmis_Click enables
' or clears the page-number checkbox.
Partial Friend Class f77BenefProgrImprime
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Lotação code returned by pick list index 1 in PL1_Change; used in the selection only when
    ''' optOpc(3) is chosen.
    ''' </summary>
    Dim sLotac As String = ""
    ''' <summary>
    ''' Set in sImprime from optOpcEmis and sent as the TpRes formula. Because it is a form field, a
    ''' print where no optOpcEmis branch matches sends the value from the previous print, or 0 on
    ''' the first.
    ''' </summary>
    Dim intTpRes As Short
    ''' <summary>
    ''' Branch number from CRFILIAL1_Resposta; it is 0 when the control answers False.
    ''' </summary>
    Dim iNroFilial As Short
    ''' <summary>
    ''' Form_Load replaces this instance with a new one before any print.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Benefit code returned by pick list index 0; filters only when opBenefGeral(1) is selected.
    ''' </summary>
    Dim sCodBenef As String = ""

    Public opBenefGeral As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    ''' <summary>
    ''' Built from opAltProc_002, _001 and _000 in that order, so Item(0) is the opAltProc_002
    ''' control.
    ''' </summary>
    Public opAltProc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Also built in reverse order: Item(0) is opTpColab_002.
    ''' </summary>
    Public opTpColab As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public txeCompet As VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)
    Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    ''' <summary>
    ''' Item order is _004, _000, _001, _003, _002, so optOpc(3) wraps optOpc_003 but optOpc(2)
    ''' wraps optOpc_002 only by position.
    ''' </summary>
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opBenefGeral = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opBenefGeral_000, opBenefGeral_001})
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_000, cmdPlst_001})
        opAltProc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAltProc_002, opAltProc_001, opAltProc_000})
        opTpColab = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpColab_002, opTpColab_001, opTpColab_000})
        txeCompet = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)(New VBLibrary.VB6MaskEdBox() {txeCompet_000, txeCompet_001})
        optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpcEmis_000, optOpcEmis_001, optOpcEmis_002})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_004, optOpc_000, optOpc_001, optOpc_003, optOpc_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Validates the inputs and exits with a message at the first failure. It then builds sFormSel
    ''' clause by clause and passes it with four numbered formulas to Report1 before running it. Any
    ''' runtime error jumps to TrataErro.
    ''' </summary>
    Private Sub sImprime()

        Dim sFormSel As String = ""
        Dim iIniCompet As Integer
        Dim iFimCompet As Integer

        On Error GoTo TrataErro
        If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet.Item(0))) <> "" Then
            ' A True result from CR_fValidaCompetencia is handled as an invalid competence.
            If oLib.CR_fValidaCompetencia(txeCompet.Item(0).Text) Then
                oErr.CR_Msg(535, vbCritical, "Crítica")
                txeCompet.Item(0).SetFocus()
                Exit Sub
            End If
        End If
        If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet.Item(1))) <> "" Then
            If oLib.CR_fValidaCompetencia(txeCompet.Item(1).Text) Then
                oErr.CR_Msg(535, vbCritical, "Crítica")
                txeCompet.Item(1).SetFocus()
                Exit Sub
            End If
        End If
        'retirando as barras e concatenando o ano com o mes
        iIniCompet = Val(Mid(txeCompet.Item(0).Text, 1, 4) & Mid(txeCompet.Item(0).Text, 6, 2))
        ' The mask yields text like "2019/07"; taking characters 1-4 and 6-7 gives "201907", which
        ' Val turns into 201907. An empty field gives 0.
        iFimCompet = Val(Mid(txeCompet.Item(1).Text, 1, 4) & Mid(txeCompet.Item(1).Text, 6, 2))
        'Critica para verificar se competencia final é maior que competencia inicial
        If iIniCompet > iFimCompet Then
            ' A filled start with an empty end fails here, because 201907 > 0.
            oErr.CR_Msg(283, vbCritical, "Crítica")
            txeCompet.Item(1).SetFocus()
            Exit Sub
        End If

        ' Lotação scope needs a lotação chosen through pick list button 1.
        If optOpc(3).Value = True Then
            If Trim(txNomeLotacao.Text) = "" Then
                VBLibrary.VB6Methods.MsgBox6("Informe a Lotação!", MsgBoxStyle.Information, "Crítica")
                cmdPlst(1).SetFocus()
                Exit Sub
            End If
        End If
        If opBenefGeral(1).Value = True Then
            If txNomeBenef.Text = "" Then
                VBLibrary.VB6Methods.MsgBox6("Informe o Benefício!", MsgBoxStyle.Information, "Crítica")
                cmdPlst(0).SetFocus()
                Exit Sub
            End If
        End If
        'Dados do relatorio
        Me.MousePointer = 11
        ' The pointer is set busy here and restored only at SaiImprime.
        CR_s77SetRPreviewDim(Report1, Me.Caption)
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        sFormSel = ""
        ' The filial, lotação and person clauses below begin with " AND ", so they depend on this
        ' company clause being present.
        If optOpc(0).Value = False Then
            sFormSel = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'"
        End If

        If optOpc(2).Value = True Then
            sFormSel = sFormSel & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(iNroFilial)
        ElseIf optOpc(3).Value = True Then
            sFormSel = sFormSel & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CStr(iNroFilial) & " AND "
            sFormSel = sFormSel & "{PESSOA_FUNC.pfuCodLotacao} = '" & CStr(sLotac) & "'"
        ElseIf Me.optOpc(4).Value = True Then
            sFormSel = sFormSel & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & CStr(B_prbCodPessoa)
        End If
        ' Only the start is tested; for 201901 and 201912 this adds apbCompetVigencia >= 201901
        ' AND <= 201912.
        If iIniCompet <> 0 Then
            If Trim(sFormSel) <> "" Then
                sFormSel = sFormSel & " AND "
            End If
            sFormSel = sFormSel & " {BNF_BENEF_ALTPROG.apbCompetVigencia} >= " & iIniCompet
            sFormSel = sFormSel & " AND {BNF_BENEF_ALTPROG.apbCompetVigencia} <= " & iFimCompet
        End If
        ' opAltProc(0) keeps only unexecuted rows (0) and opAltProc(1) only executed rows (1); the
        ' third button adds no filter.
        If opAltProc(0).Value = True Then
            If Trim(sFormSel) <> "" Then
                sFormSel = sFormSel & " AND "
            End If
            sFormSel = sFormSel & " {BNF_BENEF_ALTPROG.apbExecutado} = 0"
        ElseIf opAltProc(1).Value = True Then
            If Trim(sFormSel) <> "" Then
                sFormSel = sFormSel & " AND "
            End If
            sFormSel = sFormSel & " {BNF_BENEF_ALTPROG.apbExecutado} = 1"
        End If
        ' Situation '3' is excluded by opTpColab(0) and required by opTpColab(1); the third button
        ' adds no filter.
        If opTpColab(0).Value = True Then
            If Trim(sFormSel) <> "" Then
                sFormSel = sFormSel & " AND "
            End If
            sFormSel = sFormSel & " {MATRICULA_EXTERNA.mteUltSituacao} <> '3'"
        ElseIf opTpColab(1).Value = True Then
            If Trim(sFormSel) <> "" Then
                sFormSel = sFormSel & " AND "
            End If
            sFormSel = sFormSel & " {MATRICULA_EXTERNA.mteUltSituacao} = '3'"
        End If
        If opBenefGeral(1).Value = True Then
            If Trim(sFormSel) <> "" Then
                sFormSel = sFormSel & " AND "
            End If
            sFormSel = sFormSel & " {BNF_BENEF_ALTPROG.apbCodBeneficio} = '" & CStr(sCodBenef) & "'"
        End If
        'verifica a 1a opção com 4 tipos
        If optOpc(0).Value = True Or optOpc(1).Value = True Then

            'Verifica a 2a. opção (Relatório a ser emitido por)
            If optOpcEmis(0).Value = True Then
                ' optOpcEmis indexes 0, 1 and 2 map to TpRes 1, 2 and 3.
                intTpRes = 1
            ElseIf optOpcEmis(1).Value = True Then
                intTpRes = 2
            ElseIf optOpcEmis(2).Value = True Then
                intTpRes = 3
            End If
            'verifica a 1a opção com 3 tipos
        ElseIf optOpc(2).Value = True Then
            'Verifica a 2a. opção (Relatório a ser emitido por)
            If optOpcEmis(1).Value = True Then
                intTpRes = 2
            ElseIf optOpcEmis(2).Value = True Then
                intTpRes = 3
            End If
            'verifica a 1a opção com 2 tipos
        ElseIf optOpc(3).Value = True Or optOpc(4).Value = True Then
            ' Only TpRes 3 is reachable here, matching optOpc_Click, which leaves only
            ' optOpcEmis(2) enabled for scopes 3 and 4.
            If optOpcEmis(2).Value = True Then
                intTpRes = 3
            End If
        End If
        Report1.SelectionFormula = sFormSel
        ' The second argument is the formula slot, 0 to 3, kept in the same order on every print.
        Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("TpRes= " & CStr(intTpRes), 1)
        If iIniCompet <> 0 Then
            Report1.SetFormula("Periodo= 'Período: " & txeCompet(0).Text & " a " & txeCompet(1).Text & "'", 2)
        Else
            Report1.SetFormula("Periodo= ''", 2)
        End If

        If Me.chkNpag.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            Report1.SetFormula("NPag= 1", 3)
        Else
            Report1.SetFormula("NPag= 0", 3)
        End If

        ' Builds the report file name from the "rbprbn" base.
        Report1.ReportFileName = CR_f76MontaNomeExterno("rbprbn", False, 0)
        ' A False result from Action(1) means the report failed; its own error code and message
        ' are shown instead of raising.
        If Not Report1.Action(1) Then
            oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
        End If


SaiImprime:
        Me.MousePointer = 0
        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
        ' Resuming at SaiImprime resets the mouse pointer even after a failure.
        Resume SaiImprime

    End Sub

    ''' <summary>
    ''' Index selects the list (0 benefits, 1 lotações); it is stored in PL1.Indice and comes back
    ''' as Indice in PL1_Change.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao

        PL1.Tipo = CRPLst80.crEnumTipoPickList.TABELA
        PL1.Indice = Index

        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.TABELA
                PL1.Titulo = "Benefícios"
                PL1.Campo1 = "bnfCodBeneficio"
                PL1.Campo2 = "bnfDenominacao"
                ' Only benefits with bnfHabilitado 0 or null are listed, for the P_EmpBenef
                ' company.
                PL1.Sql = "BENEFICIO WHERE bnfCodEmpresa='" & P_EmpBenef & "' AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
                PL1.SqlOrdCod = "ORDER BY bnfCodBeneficio ASC"
                PL1.SqlOrdAlfa = "ORDER BY bnfDenominacao ASC"

            Case 1
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & P_EmpLotac & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

        End Select

        PL1.Ativa()

    End Sub

    Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
        oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, OndeOcorreu, Tipo)
    End Sub

    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
        If pModo = True Then
            ' iNroFilial follows the control's answer, so a later False answer clears a branch
            ' chosen earlier.
            iNroFilial = CRFILIAL1.CR_NroFilial
        Else
            iNroFilial = 0
        End If
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Errors raised by the unload are ignored; sImprime has its own handler.
        On Error Resume Next
        Select Case UCase(button.Key)
            Case "IMPRIME"
                Call sImprime()
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
        End Select
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("0000001")
        ' Scope optOpc(0) adds no company clause, so it is enabled only when CR_Restricao is 0.
        If oSegMgr.CR_Restricao = 0 Then
            optOpc(0).Enabled = True
        Else
            optOpc(0).Enabled = False
        End If
        ' The person scope needs a positive B_prbCodPessoa for its mteCodPessoa clause.
        If B_prbCodPessoa <= 0 Then
            optOpc(4).Enabled = False
        Else
            optOpc(4).Enabled = True
        End If
        With CRFILIAL1
            .CR_DBConexao = HSIS.BDConexao
            .CR_DBClasse = HSIS.BDClasse
            .CR_IncluiMsgSelecao = False
            .CR_CodEmpresa = HSIS.CodEmpresa
            'Inclusão da opção Todas
            .CR_IncluiTODAS = False
            ' Only the branches the user is allowed to see are loaded, with no "all" entry.
            .CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.crFilialRestritas
            .CR_UsrNivel = HSIS.UsrNivel
            .CR_UsrNome = HSIS.UsrNome
            .CR_TipoRestricao = oModObj.CR_TipoRestricao
            .Width = 500
            .CR_Carrega()
        End With
        opBenefGeral(0).Value = True
        optOpc(1).Value = True
        'Relatorios
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

    Private Sub opBenefGeral_Click(ByRef Index As Short)
        'Benefícios em Geral
        If opBenefGeral(0).Value = True Then
            ' Returning to all benefits clears the shown name; sCodBenef keeps its value but is
            ' ignored while opBenefGeral(0) is set.
            cmdPlst(0).Enabled = False
            txNomeBenef.Text = ""
        Else
            cmdPlst(0).Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each scope enables its allowed emission options and always resets the choice to
    ''' optOpcEmis(2), the one option valid in every scope.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        Select Case Index
            Case 0, 1
                optOpcEmis(0).Enabled = True
                optOpcEmis(1).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 2
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 3, 4
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = False
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
        End Select
    End Sub
   
    Private Sub optOpcEmis_Click(ByRef Index As Short)
        ' Only emission option 2 allows page numbering; the other two clear the checkbox and lock
        ' it.
        If optOpcEmis(0).Value = True Then
            chkNpag.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkNpag.Enabled = False
        ElseIf optOpcEmis(1).Value = True Then
            chkNpag.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkNpag.Enabled = False
        ElseIf optOpcEmis(2).Value = True Then
            chkNpag.Enabled = True
        End If
    End Sub
  
    ''' <summary>
    ''' Choosing a benefit also switches opBenefGeral to the specific-benefit option. For index 1
    ''' with Status True, it also enables and selects the lotação scope.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        Select Case Indice
            Case 0
                sCodBenef = PL1.Retorno1
                txNomeBenef.Text = PL1.Retorno2
                opBenefGeral(1).Value = True
            Case 1
                sLotac = PL1.Retorno1
                txNomeLotacao.Text = PL1.Retorno2
        End Select
        If Status = True Then
            If Indice = 1 Then
                sLotac = PL1.Retorno1
                txNomeLotacao.Text = PL1.Retorno2
                optOpc(3).Enabled = True
                optOpc(3).Value = True
            End If
        End If
        Me.MousePointer = 0
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
    End Sub

    Private Sub txeCompet_GotFocus(ByRef Index As Short)
        ' The mask is applied on focus so that typed text has the YYYY/MM form sliced in sImprime.
        txeCompet.Item(Index).Mask = "####\/##"
    End Sub
End Class
