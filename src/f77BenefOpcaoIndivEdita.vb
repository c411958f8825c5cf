' Lets the user list, add, edit and delete the benefit/plan options of one person or dependent,
' whose keys come from the shared P_opc* values. It can also write a history row and, when
' HSIS.CustomID is "CST0001", an identification document. sMostraGridBenef fills grBnfDep from
' oOpcInd. A grid click or the INCLUI button puts the edit frame into edit or insert mode, and
' SALVA runs sSalva, which validates, saves and reloads the grid. Change and Click handlers switch
' the toolbar only while lfLoading is False, so every routine that fills controls by code raises
' lfLoading first. Callers open the form through Exibe and, in selection mode, get the outcome
' through the Selecao event.
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports VBRUN = VBLibrary.VBRUN
Imports VBLibrary.VB6Methods

#End Region

''' <summary>
''' The mode state lives in lfModoEdicao, lfLoading, wGeraHist and the shared P_bhiTipoOcorr.
''' Toolbar and grid clicks set these before sSalva or sExclui read them.
''' </summary>
Friend Class f77BenefOpcaoIndivEdita
    Inherits VBLibrary.VB6Form

#Region "Form"
    ''' <summary>
    ''' True while controls are filled by code. The Change and Click handlers check it so a
    ''' programmatic fill does not mark the record as changed, and txCodBenef_Change also skips
    ''' identification generation while it is set.
    ''' </summary>
    Private lfLoading As Boolean
    Private lfModoEdicao As Short '0-Edicao, 1-Inclusao
    ''' <summary>
    ''' Used both as a single-record reader (TotalSet False) and as a cursor over all options of the
    ''' person (TotalSet True, walked with LeProximo until Retorno is not 0). Each use sets the key
    ''' fields it needs first.
    ''' </summary>
    Private oOpcInd As New oBenefOpcPessoa
    ''' <summary>
    ''' Source of the tiers loaded into cbFaixa. MontaSet(1) opens the rows for the current benefit,
    ''' plan and beneficiary type.
    ''' </summary>
    Private oPlnVlr As New o76BenefPlanoValor
    Private oBnf As New o76Beneficios
    ''' <summary>
    ''' Privilege string copied from P_UsrPrivInd in Form_Load and passed to every privilege check.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' True when the benefit's PontosPorFaixa is 0. The points label then follows the tier selected
    ''' in cbFaixa instead of the benefit's own NroPontos.
    ''' </summary>
    Private fPontoPorFaixa As Boolean
    ''' <summary>
    ''' Tier number read from grid column 4 on a row click. It preselects entry iNroFaixa - 1 in
    ''' cbFaixa.
    ''' </summary>
    Private iNroFaixa As Short
    ''' <summary>
    ''' Last value returned by fGeraHistorico; -1 stops the save or delete.
    ''' </summary>
    Private lfGeraHist As Short
    ''' <summary>
    ''' Shared by the validation steps of sSalva, by txCodBenef_Change and by sGravaBnfPessoaDoc.
    ''' sGravaBnfPessoaDoc replaces it with a new instance when it ends, so fields set there do not
    ''' carry over to the next save.
    ''' </summary>
    Private oBenefDoc As New oCstBnfDoc
    ''' <summary>
    ''' -1 means a tier or benefit code was changed and the history dialog must be offered at save.
    ''' INCLUI and a grid row click reset it to 0.
    ''' </summary>
    Dim wGeraHist As Short
    ''' <summary>
    ''' Copied into oBenefDoc.NroContrato after the identification check for benefit "013".
    ''' </summary>
    Private wNroContrato As String = ""
#End Region

#Region "Aciona Modo Exibição da Lista de Seleção"
    ''' <summary>
    ''' Raised with True only when a save succeeded while the form was in selection mode. The SAI
    ''' and CANCELA paths raise it with False.
    ''' </summary>
    Public Event Selecao(ByVal bEfetiva As Boolean)
    ''' <summary>
    ''' Decides whether the toolbar handler raises Selecao. SALVA clears it for the duration of
    ''' sSalva and restores it afterwards.
    ''' </summary>
    Private fModoSelecao As Boolean
    Private fModoExibe As Boolean
    ''' <summary>
    ''' Set by sSalva when oOpcInd.Salva returns 0, then reported through Selecao.
    ''' </summary>
    Private fSalvou As Boolean
    ''' <summary>
    ''' In selection mode it first resolves the names of any codes the caller already put into the
    ''' text boxes, so the labels are filled before the form appears. If the given benefit code is
    ''' not found, the box is cleared and the method returns without showing the form.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        fModoSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("2222220")
        fModoExibe = ModoSelecao
        If ModoSelecao Then
            If Trim(txCodPrest.Text) <> "" Then
                lblPrest.Caption = ""
            End If
            lblBenef.Caption = ""
            If Trim(txCodBenef.Text) <> "" Then
                lblBenef.Caption = oBnf.Denominacao
                lblBenef.Caption = CR77Lib.oModObj.CR_fGetNomeBeneficio(CR77Lib.P_EmpBenef, txCodPrest.Text, txCodBenef.Text)
                If lblBenef.Caption = "" Then
                    MsgBox6("Benefício não encontrado!", MsgBoxStyle.Information, "Crítica")
                    txCodBenef.Text = ""
                    txCodBenef.SetFocus()
                    Exit Sub
                Else
                    ' Loads the benefit's points mode so the points label and its title match
                    ' before the form is shown.
                    sGetNroPontosBeneficio(txCodBenef.Text)
                End If
            End If
            lblPlano.Caption = ""
            If Trim(txCodPlano.Text) <> "" Then
                ' GetNome with a last argument of 1 fills NomePlano, and an empty name means no
                ' such plan. The grid fill uses 0 to get NomeBeneficio.
                oOpcInd.GetNome(CR77Lib.P_EmpBenef, txCodBenef.Text, txCodPlano.Text, 1)
                lblPlano.Caption = oOpcInd.NomePlano
            End If
        End If
        ' Show with 0 opens the form non-modally, so control returns to the caller at once and the
        ' result arrives later through Selecao.
        Me.Show(0, Nothing)
    End Sub
#End Region

    ''' <summary>
    ''' Public entry that replays Enter in the provider box. A caller that has filled txCodPrest
    ''' gets the same name lookup and focus move as a user would.
    ''' </summary>
    Public Sub p_txCodPrest_KeyPress()
        Call txCodPrest_KeyPress(13)
    End Sub
    ''' <summary>
    ''' Reads the benefit into oBnf and sets the points mode. PontosPorFaixa 0 sets fPontoPorFaixa
    ''' and blanks the points label until a tier is chosen; any other value shows the benefit's
    ''' NroPontos. If the read fails (Retorno not 0), the labels and the flag keep their previous
    ''' values, and errors are skipped by Resume Next.
    ''' </summary>
    Private Sub sGetNroPontosBeneficio(ByVal pCodBnf As String)
        On Error Resume Next
        With oBnf
            .CodEmpresa = CR77Lib.P_EmpBenef
            .CodEmpPrest = CR77Lib.P_EmpPrest
            .CodBeneficio = pCodBnf
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                If .PontosPorFaixa = 0 Then
                    fPontoPorFaixa = True
                    lblNroPontos.Caption = ""
                    lblTitNroPts.Caption = "Número de pontos da Faixa"
                Else
                    fPontoPorFaixa = False
                    lblNroPontos.Caption = CStr(.NroPontos)
                    lblTitNroPts.Caption = "Número de pontos do Benefício"
                End If
                lblTitNroPts.Refresh()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the identification document for the current benefit, splitting the identification
    ''' text by position. For benefits other than "013", characters 4–7 become NroContrato and 8–13
    ''' SeqIdentificacao, so "ABCDEFGHIJKLMNO" gives "DEFG" and "HIJKLM". For "013" the contract
    ''' number comes from fBuscaNroContrato and characters 12–16 of the 16-character value form the
    ''' sequence.
    ''' </summary>
    Private Sub sGravaBnfPessoaDoc()
        On Error GoTo Erro_sGravaBnfPessoaDoc
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oBenefDoc
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodPessoa = P_opcCodPessoa
            .NroDependente = B_BEN.P_opcNroBeneficiario
            .CodBeneficio = txCodBenef.Text
            .MontaSet(False)
            If txCodBenef.Text <> "013" Then
                .CodPlano = txCodPlano.Text
                .NroContrato = Mid$(txIdentificacao.Text, 4, 4)
                .SeqIdentificacao = Mid$(txIdentificacao.Text, 8, 6)
            Else
                .CodPlano = txCodPlano.Text
                .NroContrato = .fBuscaNroContrato()
                .SeqIdentificacao = Mid(txIdentificacao.Text, 12, 5)
            End If
            .Identificacao = txIdentificacao.Text
            .LocalRepasse = txRepasse.Text
            .DataInclusao = mskDtInclusao.FormattedText
            .DataExclusao = mskDtExclusao.FormattedText
            .DataEnvio = mskDtEnvio.FormattedText

            .Negociacao = txUnNeg.Text
            ' BuscaChave picks the save mode. When no record exists for the key, Salva(1) inserts;
            ' otherwise Salva(0) updates. This is the same 1/0 convention as lfModoEdicao.
            If Not .BuscaChave() Then
                .Salva(1)
            Else
                .Salva(0)
            End If
            If .Retorno = 0 Then
            End If
        End With
Sai_sGravaBnfPessoaDoc:
        ' Runs on success and on error, because the error handler resumes here. The next save
        ' therefore always starts from a fresh document object.
        oBenefDoc = New oCstBnfDoc
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_sGravaBnfPessoaDoc:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Grava BnfPessoaDoc")
        Resume Sai_sGravaBnfPessoaDoc
    End Sub
    ''' <summary>
    ''' Choosing a tier marks the record as changed and requests the history dialog. In per-tier
    ''' points mode, the selected entry's ItemData holds that tier's points; it becomes the shown
    ''' value, which fGeraHistorico later reads.
    ''' </summary>
    Private Sub cbFaixa_Click() Handles cbFaixa.Click
        If Not lfLoading Then
            wGeraHist = -1
            CRTBAR1.CR_SetBarra("20211")
        End If
        If fPontoPorFaixa Then
            lblNroPontos.Caption = CStr(cbFaixa.ItemData(cbFaixa.ListIndex))
        End If
    End Sub
    ''' <summary>
    ''' Marks the record as changed but, unlike a tier change, does not request history.
    ''' </summary>
    Private Sub chkEnquadramento_Click() Handles chkEnquadramento.Click
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 without asking when history generation is off in B_Opcoes. Otherwise it publishes
    ''' the current points through P_bnfNroPontos, shows the history dialog modally and returns the
    ''' value the dialog left in P_bhiGeraHist; callers treat -1 as a cancel.
    ''' </summary>
    Private Function fGeraHistorico() As Short
        If Not B_Opcoes.GeraHistorico Then
            fGeraHistorico = 1
        Else
            ' In per-tier mode the label holds the selected tier's points; otherwise it holds the
            ' benefit's NroPontos.
            P_bnfNroPontos = CShort(lblNroPontos.Caption)
            f76BenefGeraHistorico.Show(1, Nothing)
            fGeraHistorico = P_bhiGeraHist
        End If
    End Function
    ''' <summary>
    ''' Writes one history row for the current benefit and plan, using the occurrence data in the
    ''' shared P_bhi* values. The tier is stored as text: "Automática" when the enquadramento box is
    ''' checked, otherwise the combo text. NroFaixaEsp keeps the positional tier number, as in the
    ''' option record.
    ''' </summary>
    Private Sub sGravaHistorico()
        Dim oHist As New oHistBenefIndiv
        On Error GoTo Erro_sGravaHistorico
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oHist
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
            .CodPessoa = P_opcCodPessoa
            .NroBeneficiario = P_opcNroBeneficiario
            .DataOcorrencia = CStr(P_bhiDataOcorr)
            .TipoOcorrencia = P_bhiTipoOcorr
            .CodBeneficio = txCodBenef.Text
            .CodPlano = txCodPlano.Text
            If chkEnquadramento.Value = VBRUN.CheckBoxConstants.vbChecked Then
                .NroFaixa = "Automática"
            Else
                .NroFaixa = cbFaixa.Text
            End If
            .NroPontos = P_bhiNroPtsUsados
            ' sExclui sets occurrence type 2, so deletions store the used points negated: 5 points
            ' used are stored as -5.
            If P_bhiTipoOcorr = 2 Then
                .NroPontosUsados = P_bhiNroPtsUsados * -1
            Else
                .NroPontosUsados = P_bhiNroPtsUsados
            End If
            .Observacao = ""
            .DenomBenef = lblBenef.Caption
            .DenomPlano = lblPlano.Caption
            .NroFaixaEsp = cbFaixa.ListIndex + 1
            .TipoBeneficiario = P_opcTipoBeneficiario
            ' Same mapping as the option record, checked 0 and unchecked 1, so the grid's
            ' "Sim"/"Não" reads back consistently.
            .Enquadramento = If(chkEnquadramento.Value = VBRUN.CheckBoxConstants.vbChecked, 0, 1)
            ' An invalid or empty date is saved as an empty string instead of the masked text.
            .DataInclusaoBenef = If(IsDate6(mskDataInclusaoBenefico.FormattedText), mskDataInclusaoBenefico.FormattedText, "")
            .Salva(1)
            If .Retorno = 0 Then
            End If
        End With
Sai_sGravaHistorico:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_sGravaHistorico:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Grava Histórico")
        Resume Sai_sGravaHistorico
    End Sub
    ''' <summary>
    ''' Deletes the option shown in the edit frame after a privilege check and a confirmation. On
    ''' success the deletion is audited, and for benefits "001", "013" and "015" under custom
    ''' "CST0001" the document row gets an exclusion date. History is then written if enabled, and
    ''' the grid is reloaded.
    ''' </summary>
    Private Sub sExclui()
        Dim vSql As String = ""

        ' Controle via Usuário (Sistema Segurança)
        On Error Resume Next
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crArquivosExcluir, 0) Then
            Exit Sub
        End If


        ' Only a return of 6 from CR_Msg goes on; any other answer leaves the form unchanged.
        If oErr.CR_Msg(12, 292, "Confirmação") = 6 Then
            P_bhiTipoOcorr = 2
            ' Type 2 is set before the dialog so the dialog and sGravaHistorico treat this as a
            ' removal. fGeraHistorico is called even with history off; it then returns 1 and the
            ' delete goes ahead.
            lfGeraHist = fGeraHistorico()
            If lfGeraHist = -1 Then GoTo Sai_sExclui
            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
            With oOpcInd
                .CodPessoa = P_opcCodPessoa
                .NroDependente = P_opcNroBeneficiario
                .CodBeneficio = txCodBenef.Text
                .CodPlano = txCodPlano.Text
                .Exclui()
                If .Retorno = 0 Then
                    oAudit.CR_Registra("Opção Individual/Exclui/Matr.:" & P_opcMatricula)

                    If CR77LibLogin.HSIS.CustomID = "CST0001" Then
                        If txCodBenef.Text = "001" Or txCodBenef.Text = "013" Or txCodBenef.Text = "015" Then
                            ' Sets the exclusion date of every document row of this person,
                            ' dependent and benefit to the occurrence date, formatted by
                            ' CR_FormatData for the database class. The rows themselves are kept.
                            vSql = "UPDATE CST_BNF_PESSOA_DOC SET"
                            vSql = vSql & " bpdDataExclusao=" & CR77Lib.oLib.CR_FormatData(P_bhiDataOcorr, HSIS.BDClasse)
                            vSql = vSql & " WHERE "
                            vSql = vSql & " bpdCodPessoa = " & P_opcCodPessoa
                            vSql = vSql & " AND bpdNroDependente = " & P_opcNroBeneficiario
                            vSql = vSql & " AND bpdCodBeneficio = '" & txCodBenef.Text & "'"
                            HSIS.BDConexao.Execute(vSql)
                        End If
                    End If

                    If B_Opcoes.GeraHistorico Then
                        Call sGravaHistorico()
                    End If
                    Call sMostraGridBenef()
                End If
            End With
Sai_sExclui:
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub
    ''' <summary>
    ''' Opens the pick list for the pressed button: Index 0 lists benefits (by provider when one is
    ''' typed), 1 the plans of the current benefit, 2 providers, 3 CST_BNF_LOCAL_REPASSE rows and 4
    ''' CST_BNF_NEGOCIACAO rows of the current benefit. The choice comes back through PL1_Change
    ''' with the same Indice. Typed text is embedded with single quotes doubled.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)
        Dim vSql As String = ""
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPkLst_LST
        PL1.Indice = Index
        Select Case Index
            Case 0 'Beneficio
                With PL1
                    .Titulo = "Benefícios"
                    .Campo1 = "bnfCodBeneficio"
                    .Campo2 = "bnfDenominacao"
                    vSql = "BENEFICIO WHERE bnfCodEmpresa='" & P_EmpBenef & "'"
                    If Trim(txCodPrest.Text) <> "" Then
                        vSql = vSql & " AND bnfCodPrestador = '" & Replace(txCodPrest.Text, "'", "''") & "'"
                    End If
                    ' Null counts as enabled, so rows never given a bnfHabilitado value are
                    ' listed.
                    vSql = vSql & " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"

                    .Sql = vSql
                    .SqlOrdCod = "bnfCodbeneficio ASC"
                    .SqlOrdAlfa = "bnfDenominacao ASC"
                End With
            Case 1 'Plano
                With PL1
                    .Titulo = "Planos de Benefícios"
                    .Campo1 = "bnpCodPlano"
                    .Campo2 = "bnpDenominacao"
                    vSql = "BNF_BENEFICIO_PLANO WHERE bnpCodEmpresa='" & P_EmpBenef & "'"
                    vSql = vSql & " AND bnpCodBeneficio='" & Replace(txCodBenef.Text, "'", "''") & "'"
                    .Sql = vSql
                    .SqlOrdCod = "bnpCodPlano ASC"
                    .SqlOrdAlfa = "bnpDenominacao ASC"
                End With
            Case 2 'Prestador
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPkLst_LST
                PL1.Titulo = "Prestadores de Benefícios"
                PL1.Campo1 = "prsCodPrestador"
                PL1.Campo2 = "prsRazaoSocial"
                PL1.Sql = "PRESTADOR_BENEFICIO WHERE prsCodEmpresa='" & P_EmpPrest & "' AND (prsHabilitado Is Null OR prsHabilitado = 0)"
                PL1.SqlOrdCod = "ORDER BY prsCodPrestador ASC"
                PL1.SqlOrdAlfa = "ORDER BY prsRazaoSocial ASC"
            Case 3
                With PL1
                    .Tipo = CRPLst80.crEnumTipoPickList.crPkLst_LST
                    .Campo1 = "blrCodBeneficio"
                    .TituloCol1 = "Cód. Benefício"
                    .Campo2 = "blrCodLocalRepasse"
                    .TituloCol2 = "Cód. Local Repasse"
                    .Campo3 = "blrDescricao"
                    .TituloCol3 = "Descrição"
                    .Titulo = "Locais de Repasse"
                    .Sql = "CST_BNF_LOCAL_REPASSE WHERE BLRCODBENEFICIO='" & Replace(Me.txCodBenef.Text, "'", "''") & "' ORDER BY BLRCODBENEFICIO,BLRCODLOCALREPASSE"
                End With
            Case 4
                With PL1
                    .Tipo = CRPLst80.crEnumTipoPickList.crPkLst_LST
                    .Campo1 = "bunCodBeneficio"
                    .TituloCol1 = "Cód. Beneficio"
                    .Campo2 = "bunNegociacao"
                    .TituloCol2 = "Cód. Unidade"
                    .Campo3 = "bunDescricao"
                    .TituloCol3 = "Descrição"
                    .Titulo = "Unidades de Negociação"
                    .Sql = "CST_BNF_NEGOCIACAO WHERE BUNCODBENEFICIO='" & Replace(Me.txCodBenef.Text, "'", "''") & "' ORDER BY bunCodBeneficio,bunNegociacao"
                End With
        End Select
        PL1.Ativa()
    End Sub
    ''' <summary>
    ''' Validates and saves the option in the edit frame, then reloads the grid. Checks run in
    ''' order, and the first failure shows a message and stops. The order is privilege, benefit and
    ''' plan names, the optional inclusion date, and the cargo binding when B_Opcoes.BenefPorCargo
    ''' is on. Only for custom "CST0001" come the document dates, identification rules and
    ''' option-table rules.
    ''' </summary>
    Private Sub sSalva()
        Dim lfRetorno As Boolean
        Dim lsCriterio As Boolean
        Dim vBnfUnimed As Boolean
        ' Errors are skipped line by line, so a failing lookup leaves its result at its default
        ' and the later checks decide.
        On Error Resume Next
        Dim vWCodCargoPessoa As String = ""
        ' A user without insert privilege is sent back through button 7, even when editing an
        ' existing row.
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crArquivosIncluir, 0) Then
            CRTBAR1.CR_ClicaBotao(7)
            Exit Sub
        End If
        If Trim(txCodBenef.Text) <> "" Then
            lblBenef.Caption = oBnf.Denominacao
            lblBenef.Caption = CR77Lib.oModObj.CR_fGetNomeBeneficio(CR77Lib.P_EmpBenef, txCodPrest.Text, txCodBenef.Text)
            If lblBenef.Caption = "" Then
                MsgBox6("Benefício não encontrado!", MsgBoxStyle.Information, "Crítica")
                txCodBenef.Text = ""
                txCodBenef.SetFocus()
                Exit Sub
            End If
        End If
        If Trim(txCodPlano.Text) <> "" Then
            oOpcInd.GetNome(CR77Lib.P_EmpBenef, txCodBenef.Text, txCodPlano.Text, 1)
            lblPlano.Caption = oOpcInd.NomePlano
            If lblPlano.Caption = "" Then
                MsgBox6("Plano não encontrado!", MsgBoxStyle.Information, "Crítica")
                txCodPlano.Text = ""
                txCodPlano.SetFocus()
                Exit Sub
            End If
        End If
        ' Repeats the name checks so that a benefit or plan left empty, which the lookups above
        ' skip, still stops the save.
        If Trim(lblBenef.Caption) = "" Then
            oErr.CR_Msg(475, 16, "Crítica")
            txCodBenef.SetFocus()
            Exit Sub
        End If
        If Trim(lblPlano.Caption) = "" Then
            oErr.CR_Msg(476, 16, "Crítica")
            txCodPlano.SetFocus()
            Exit Sub
        End If
        ' The optional inclusion date is checked only when the masked box holds a value.
        If Trim(CStr(CRLib80.CRBiblioteca.GetTextBoxValue(mskDataInclusaoBenefico))) <> "" Then
            If Not IsDate6(mskDataInclusaoBenefico.FormattedText) Then
                oErr.CR_Msg(22, 16, "Crítica")
                mskDataInclusaoBenefico.SetFocus()
                Exit Sub
            End If
        End If
        ' Benefício Vinculado a Cargo
        vWCodCargoPessoa = oModObj.CR_f76GetCodCargoPessoa(P_opcCodPessoa)
        lfRetorno = oModObj.CR_f76GetBenefVincCargo(P_EmpBenef, txCodBenef.Text, P_EmpCargo, vWCodCargoPessoa)
        ' The cargo rule applies only when enabled in B_Opcoes; with it off, an unmatched cargo is
        ' accepted.
        If Not lfRetorno And B_Opcoes.BenefPorCargo Then
            oErr.CR_Msg(570, 16, "Crítica")
            CRTBAR1.CR_ClicaBotao(7)
            Exit Sub
        End If

        'Valida se beneficio é unimed
        If CR77LibLogin.HSIS.CustomID = "CST0001" Then
            ' For "001", "013" and "015" the inclusion date is required, and the exclusion and
            ' send dates are checked only when filled. "001" also needs a repasse value.
            If txCodBenef.Text = "001" Or txCodBenef.Text = "013" Or txCodBenef.Text = "015" Then
                If Not IsDate6(mskDtInclusao.FormattedText) Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    mskDtInclusao.SetFocus()
                    Exit Sub
                End If
                If CRLib80.CRBiblioteca.GetTextBoxValue(mskDtExclusao) <> "" Then
                    If Not IsDate6(mskDtExclusao.FormattedText) Then
                        oErr.CR_Msg(22, 16, "Crítica")
                        mskDtExclusao.SetFocus()
                        Exit Sub
                    End If
                End If
                If CRLib80.CRBiblioteca.GetTextBoxValue(mskDtEnvio) <> "" Then
                    If Not IsDate6(mskDtEnvio.FormattedText) Then
                        oErr.CR_Msg(22, 16, "Crítica")
                        mskDtEnvio.SetFocus()
                        Exit Sub
                    End If
                End If
                If txCodBenef.Text = "001" Then
                    If Trim(txRepasse.Text) = "" Then
                        MsgBox6("Local Repasse deve ser informado!", MsgBoxStyle.Critical, Nothing)
                        cmdPlst(2).SetFocus()
                        Exit Sub
                    End If
                End If
            End If

            If txCodBenef.Text = "001" Or txCodBenef.Text = "013" Or txCodBenef.Text = "015" Then
                If txCodBenef.Text <> "013" Then
                    ' Benefits "001" and "015" need exactly 15 characters. "013" may be left
                    ' empty, which skips its later identification checks; if filled, it must have
                    ' exactly 16.
                    If Len6(txIdentificacao.Text) <> 15 Then
                        MsgBox6("Identificação deve possuir 15 caracteres!", MsgBoxStyle.Critical, Nothing)
                        CRTBAR1.CR_ClicaBotao(7)
                        Call sMostraGridBenef()
                        Exit Sub
                    End If
                Else
                    If txIdentificacao.Text <> "" Then
                        If Len6(txIdentificacao.Text) <> 16 Then
                            MsgBox6("Identificação deve possuir 16 caracteres!", MsgBoxStyle.Critical, Nothing)
                            CRTBAR1.CR_ClicaBotao(7)
                            Call sMostraGridBenef()
                            Exit Sub
                        End If
                    End If
                End If
                ' For "001" and "015" a wrong prefix only shows a message and the save continues.
                ' For "013", a wrong prefix or a value other than "02" in characters 5–6 stops it;
                ' "001303…" fails the second test.
                If txCodBenef.Text = "001" Then
                    If VB.Left(txIdentificacao.Text, 3) <> "272" Then
                        MsgBox6("Codigo Empresa Unimed incompatível com codigo do Beneficio", MsgBoxStyle.Critical, Nothing)
                    End If
                End If
                If txCodBenef.Text = "013" Then
                    If txIdentificacao.Text <> "" Then
                        If VB.Left(txIdentificacao.Text, 4) <> "0013" Then
                            MsgBox6("Codigo Empresa Unimed incompatível com codigo do Beneficio", MsgBoxStyle.Critical, Nothing)
                            CRTBAR1.CR_ClicaBotao(7)
                            Call sMostraGridBenef()
                            Exit Sub
                        End If
                        If Mid(txIdentificacao.Text, 5, 2) <> "02" Then
                            MsgBox6("Modalidade deve ser 02", MsgBoxStyle.Critical, Nothing)
                            CRTBAR1.CR_ClicaBotao(7)
                            Call sMostraGridBenef()
                            Exit Sub
                        End If
                    End If
                End If
                If txCodBenef.Text = "015" Then
                    If VB.Left(txIdentificacao.Text, 3) <> "015" Then
                        MsgBox6("Codigo Empresa Unimed incompatível com codigo do Beneficio", MsgBoxStyle.OkOnly, Nothing)
                    End If
                End If
                If txCodBenef.Text <> "013" Then
                    lsCriterio = False
                    With oBenefDoc
                        .BD = CR77LibLogin.HSIS.BDConexao
                        .TipoBanco = CR77LibLogin.HSIS.BDClasse
                        .CodPessoa = P_opcCodPessoa
                        .CodBeneficio = txCodBenef.Text
                        .Identificacao = txIdentificacao.Text
                        .NroDependente = P_opcNroBeneficiario
                        ' fCriticaIdentificacao returns a code as text. "-1" to "-8" each show a
                        ' message and stop the save; any other value lets the save go on.
                        Select Case .fCriticaIdentificacao()

                            Case "-1" 'Identificacao ja existente
                                MsgBox6("Identificação já existente!", MsgBoxStyle.Critical, Nothing)
                                lsCriterio = True
                            Case "-2" 'Erro Na Busca Nro. Contrato
                                MsgBox6("Erro na busca no Nro. Contrato!", MsgBoxStyle.Critical, Nothing)
                                lsCriterio = True
                            Case "-3" 'Nro. Contrato Incompativel Com Empresa/Tipo Contrato
                                MsgBox6("Nro. Contrato incompativel com Empresa/Tipo Contrato!", MsgBoxStyle.Critical, Nothing)
                                lsCriterio = True
                            Case "-4" 'Identificacao do Titular Nao Encontrada
                                MsgBox6("Identificação do titular não encontrada!", MsgBoxStyle.Critical, Nothing)
                                lsCriterio = True
                            Case "-5" 'Sequencial Diferente Do Sequencial Titular
                                MsgBox6("Sequencial diferente do sequencial do titular!", MsgBoxStyle.Critical, Nothing)
                                lsCriterio = True
                            Case "-6" 'Depedente Nao Encontrado Na Carga
                                MsgBox6("Dependente não encontrado!", MsgBoxStyle.Critical, Nothing)
                                lsCriterio = True
                            Case "-7" 'Grau Dependencia Incompativel Com Sexo/Tp Beneficiario
                                MsgBox6("Grau de dependencia incompativel com Sexo/Tipo Beneficiario!", MsgBoxStyle.Critical, Nothing)
                                lsCriterio = True
                            Case "-8" 'Grau Dependencia Inexiste Para Tp Beneficiario
                                MsgBox6("Grau de dependencia não cadastrado para esse tipo beneficiário!", MsgBoxStyle.Critical, Nothing)
                                lsCriterio = True
                        End Select
                        If lsCriterio Then
                            CRTBAR1.CR_ClicaBotao(7)
                            Call sMostraGridBenef()
                            Exit Sub
                        End If
                    End With
                ElseIf txIdentificacao.Text <> "" Then
                    With oBenefDoc
                        .BD = CR77LibLogin.HSIS.BDConexao
                        .TipoBanco = CR77LibLogin.HSIS.BDClasse
                        .CodPessoa = P_opcCodPessoa
                        .CodBeneficio = txCodBenef.Text
                        .Identificacao = txIdentificacao.Text
                        .NroDependente = P_opcNroBeneficiario
                        ' This check handles only codes "-1" to "-3"; any other result passes, and
                        ' the contract number is then taken from wNroContrato.
                        Select Case .fCriticaIdentificacaoARA()
                            Case "-1" 'Identificacao ja existente
                                MsgBox6("Identificação já existente!", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Call sMostraGridBenef()
                                Exit Sub
                            Case "-2" 'Erro Na Busca Nro. Contrato
                                MsgBox6("Erro na busca no Nro. Contrato!", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Call sMostraGridBenef()
                                Exit Sub
                            Case "-3" 'Nro. Contrato Incompativel Com Empresa/Tipo Contrato
                                MsgBox6("Nro. Contrato incompativel com Empresa/Tipo Contrato!", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Call sMostraGridBenef()
                                Exit Sub
                        End Select
                        .NroContrato = wNroContrato
                    End With
                End If
            End If
            'Valida na tabela BNF_BENEFICIO_OPCAO_INDIVIDUAL
            With oOpcInd
                .CodPessoa = P_opcCodPessoa
                .NroDependente = P_opcNroBeneficiario
                .TotalSet = True
                .MontaSet()
                ' Walks every option of the person or dependent; a row with the same benefit but a
                ' different plan stops the save, so one plan per benefit is allowed. Holding "001"
                ' with plan A and saving "001" with plan B is refused; re-saving plan A passes.
                Do While .Retorno = 0
                    If .CodBeneficio = txCodBenef.Text And .CodPlano <> txCodPlano.Text Then
                        MsgBox6("Beneficiario já possui um plano deste benefício", MsgBoxStyle.Critical, Nothing)
                        CRTBAR1.CR_ClicaBotao(7)
                        Call sMostraGridBenef()
                        Exit Sub
                    End If
                    .LeProximo()
                Loop
            End With
            ' In insert mode the exact benefit and plan key must not exist yet; Retorno 0 from the
            ' single read means it does.
            If lfModoEdicao = 1 Then
                With oOpcInd
                    .CodPessoa = P_opcCodPessoa
                    .CodBeneficio = txCodBenef.Text
                    .CodPlano = txCodPlano.Text
                    .NroDependente = P_opcNroBeneficiario
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        MsgBox6("Registro já existente!", MsgBoxStyle.Critical, Nothing)
                        CRTBAR1.CR_ClicaBotao(7)
                        Call sMostraGridBenef()
                        Exit Sub
                    End If
                End With
            End If
            'Valida se já possui algum beneficio Unimed
            With oOpcInd
                .CodPessoa = P_opcCodPessoa
                .NroDependente = P_opcNroBeneficiario
                .TotalSet = True
                .MontaSet()
                vBnfUnimed = False
                ' Benefits "001", "013" and "015" exclude one another: saving any of them is
                ' refused when the person already holds one of the other two. Rows with the
                ' benefit being saved pass, and so do saves of any other benefit.
                Do While .Retorno = 0
                    If .CodBeneficio <> txCodBenef.Text Then
                        Select Case txCodBenef.Text
                            Case "001"
                                If (.CodBeneficio = "013" Or .CodBeneficio = "015") Then
                                    vBnfUnimed = True
                                    Exit Do
                                End If
                            Case "013"
                                If (.CodBeneficio = "001" Or .CodBeneficio = "015") Then
                                    vBnfUnimed = True
                                    Exit Do
                                End If
                            Case "015"
                                If (.CodBeneficio = "001" Or .CodBeneficio = "013") Then
                                    vBnfUnimed = True
                                    Exit Do
                                End If
                        End Select
                    End If
                    .LeProximo()
                Loop
                If vBnfUnimed Then
                    MsgBox6("Beneficiario já possui um benefício Unimed Cadastrado!", MsgBoxStyle.Critical, Nothing)
                    CRTBAR1.CR_ClicaBotao(7)
                    Call sMostraGridBenef()
                    Exit Sub
                End If
            End With

            ' For beneficiary types other than "1", the same benefit and plan must already be
            ' stored for dependent number 0 of the same person. Retorno 1 from the read means it
            ' is not.
            If P_opcTipoBeneficiario <> "1" Then
                With oOpcInd
                    .CodPessoa = P_opcCodPessoa
                    .CodBeneficio = txCodBenef.Text
                    .CodPlano = txCodPlano.Text
                    .NroDependente = 0
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 1 Then
                        MsgBox6("Titular ainda não foi configurado para este Benefício/Plano", MsgBoxStyle.Critical, Nothing)
                        CRTBAR1.CR_ClicaBotao(7)
                        Call sMostraGridBenef()
                        Exit Sub
                    End If
                End With
            End If
        End If


        ' The history dialog is offered only when a tier or benefit change set wGeraHist to -1.
        ' Cancelling it sends the form back through button 7 without saving.
        If wGeraHist = -1 Then
            lfGeraHist = fGeraHistorico()
            If lfGeraHist = -1 Then
                CRTBAR1.CR_ClicaBotao(7)
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oOpcInd
            .CodPessoa = P_opcCodPessoa
            .CodBeneficio = txCodBenef.Text
            .CodPlano = txCodPlano.Text
            .NroDependente = P_opcNroBeneficiario
            ' The tier is stored by position: list index 0 becomes tier 1, and -1 (no selection)
            ' becomes 0.
            .NroFaixa = cbFaixa.ListIndex + 1
            .Enquadramento = If(chkEnquadramento.Value = VBRUN.CheckBoxConstants.vbChecked, 0, 1)
            .TipoBeneficiario = P_opcTipoBeneficiario
            .DataInclusaoBenef = If(IsDate6(mskDataInclusaoBenefico.FormattedText), mskDataInclusaoBenefico.FormattedText, "")
            ' lfModoEdicao 1 inserts and 0 updates; it is set by INCLUI and by the grid click.
            .Salva(lfModoEdicao)
            If .Retorno = 0 Then
                fSalvou = True
                ' The document row, history row and audit entry are written only after the option
                ' itself saved with Retorno 0; a failed save leaves the form as it is.
                If CR77LibLogin.HSIS.CustomID = "CST0001" Then
                    If txCodBenef.Text = "001" Or txCodBenef.Text = "013" Or txCodBenef.Text = "015" Then
                        Call sGravaBnfPessoaDoc()
                    End If
                End If
                ' History needs both the change flag and the global option, whereas sExclui checks
                ' only the option.
                If wGeraHist = -1 And B_Opcoes.GeraHistorico Then
                    Call sGravaHistorico()
                End If
                oAudit.CR_Registra("Opção Individual/" & If(lfModoEdicao = 1, "Inclui/", "Edita/") & "Matr.:" & P_opcMatricula)
                Call sMostraGridBenef()
                CRTBAR1.CR_ClicaBotao(7)
            End If
        End With

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Reloads the grid with every option of the current person or dependent, clearing the edit
    ''' frame first. Names in columns 1 and 3 are looked up per row through GetNome. Column 4 shows
    ''' the tier, column 5 shows "Não" for Enquadramento 1 and "Sim" otherwise, and column 6 the
    ''' inclusion date.
    ''' </summary>
    Private Sub sMostraGridBenef()
        On Error GoTo Erro_sMostraGridBenef
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grBnfDep
            ' Dropping to one row discards the old data rows; the next assignment recreates blank
            ' rows to fill the visible height, so a height of 2300 gives 10 rows, the fixed header
            ' plus 9.
            .Rows = 1
            .Rows = .Height / 230
        End With
        ' Set before sLimpaTela so clearing the boxes does not mark the record as changed. It is
        ' reset at Sai_sMostraGridBenef on success and on error.
        lfLoading = True
        sLimpaTela(False)
        grBnfDep.Rows = grBnfDep.Height / 230
        With oOpcInd
            .CodPessoa = P_opcCodPessoa
            .NroDependente = P_opcNroBeneficiario
            .TotalSet = True
            .MontaSet()
            ' Data rows start at 1 because row 0 is the fixed header set in Form_Load.
            Dim vNroItem As Short = 1

            Do While .Retorno = 0
                grBnfDep.Row = vNroItem
                grBnfDep.Col = 0
                grBnfDep.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grBnfDep.Text = .CodBeneficio
                grBnfDep.Col = 1
                grBnfDep.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                .GetNome(CR77Lib.P_EmpBenef, .CodBeneficio, "", 0)
                grBnfDep.Text = .NomeBeneficio
                grBnfDep.Col = 2
                grBnfDep.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grBnfDep.Text = .CodPlano
                grBnfDep.Col = 3
                grBnfDep.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                .GetNome(CR77Lib.P_EmpBenef, .CodBeneficio, .CodPlano, 1)
                grBnfDep.Text = .NomePlano
                grBnfDep.Col = 4
                grBnfDep.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                grBnfDep.Text = CStr(.NroFaixa)
                grBnfDep.Col = 5
                grBnfDep.ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                ' Matches the save mapping: a checked box saves 0 and reads back here as "Sim".
                grBnfDep.Text = If(.Enquadramento = 1, "Não", "Sim")
                grBnfDep.Col = 6
                grBnfDep.ColAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                grBnfDep.Text = .DataInclusaoBenef
                vNroItem = vNroItem + 1
                ' Adds one row at a time once records reach the last row, so a blank row always
                ' follows the last record. With 10 rows, writing record 9 makes vNroItem 10 and
                ' Rows 11.
                If vNroItem > grBnfDep.Rows - 1 Then
                    grBnfDep.Rows = vNroItem + 1
                End If
                .LeProximo()
            Loop
        End With
Sai_sMostraGridBenef:
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_sMostraGridBenef:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Mostra Benefícios")
        Resume Sai_sMostraGridBenef
    End Sub
    ''' <summary>
    ''' Loads the clicked row into the edit frame in edit mode; clicking an empty row instead
    ''' disables delete and clicks button 7. Benefit and plan names come from the grid text, not a
    ''' new lookup. The tier list is rebuilt from oPlnVlr so that entry iNroFaixa - 1 can be
    ''' preselected.
    ''' </summary>
    Private Sub grBnfDep_Click() Handles grBnfDep.Click
        wGeraHist = 0
        lfLoading = True
        grBnfDep.Col = 0
        If grBnfDep.Text = "" Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotaoExcluir, CRToolBar80.crEnumTBBotaoStatus.crBotaoDesabilitado)
            lfLoading = False
            CRTBAR1.CR_ClicaBotao(7)
            Exit Sub
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        sLimpaTela(True)
        frEdicao.Enabled = True
        frEdicao.Caption = "Edição"
        ' Edit mode uses occurrence type 1 for any history written at save. The benefit and
        ' provider pick lists are locked so the key cannot be changed from them.
        lfModoEdicao = 0
        P_bhiTipoOcorr = 1
        cmdPlst(2).Enabled = False
        cmdPlst(0).Enabled = False
        cbFaixa.Clear()
        txCodPrest.Text = ""
        txCodPrest.BackColor = System.Drawing.SystemColors.InactiveCaption
        ' The Change event this raises does nothing here, because lfLoading is True and
        ' lfModoEdicao is 0.
        txCodBenef.Text = grBnfDep.Text
        Call sGetNroPontosBeneficio(txCodBenef.Text)

        grBnfDep.Col = 1
        lblBenef.Caption = grBnfDep.Text
        grBnfDep.Col = 2
        txCodPlano.Text = grBnfDep.Text
        grBnfDep.Col = 3
        lblPlano.Caption = grBnfDep.Text
        grBnfDep.Col = 4
        iNroFaixa = CShort(grBnfDep.Text)
        grBnfDep.Col = 5
        If grBnfDep.Text = "Sim" Then
            chkEnquadramento.Value = VBRUN.CheckBoxConstants.vbChecked
        Else
            chkEnquadramento.Value = VBRUN.CheckBoxConstants.vbUnchecked
        End If
        grBnfDep.Col = 6
        mskDataInclusaoBenefico.Text = grBnfDep.Text
        grBnfDep.Col = 0
        ' Extends the selection to the last column so the whole row is highlighted.
        grBnfDep.ColSel = grBnfDep.Cols - 1

        With oPlnVlr
            .CodEmpresa = CR77Lib.P_EmpBenef
            .CodBeneficio = txCodBenef.Text
            .CodPlano = txCodPlano.Text
            .TipoBeneficiario = P_opcTipoBeneficiario
            .MontaSet(1)
            Do While .Retorno = 0
                ' ItemData keeps each tier's points so cbFaixa_Click can show them in per-tier
                ' mode.
                cbFaixa.AddItem("Faixa " & CStr(.NroFaixa) & " Valor: " & Format6(.VALOR, "#,##0.00000", 0, 0), -1)
                cbFaixa.ItemData(cbFaixa.NewIndex) = .NroPontos
                .LeProximo()
            Loop
        End With
        ' Tier 3 from the grid selects list index 2; when the plan has no tiers, nothing is
        ' selected.
        If cbFaixa.ListCount > 0 Then
            cbFaixa.ListIndex = iNroFaixa - 1
        End If
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotaoExcluir, CRToolBar80.crEnumTBBotaoStatus.crBotaoHabilitado)
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Like the other Change handlers below, this switches the toolbar to its changed layout only
    ''' when the user, not code, edited the field.
    ''' </summary>
    Private Sub mskDataInclusaoBenefico_Change() Handles mskDataInclusaoBenefico.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub
    Private Sub mskDtEnvio_Change() Handles mskDtEnvio.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub
    Private Sub mskDtExclusao_Change() Handles mskDtExclusao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub
    Private Sub mskDtInclusao_Change() Handles mskDtInclusao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub
    ''' <summary>
    ''' Receives the pick-list choice. For indices 0–2, Retorno1 fills the code box and Retorno2 the
    ''' label; for 3 and 4, only Retorno2 is copied into the box. Picking a plan rebuilds the tier
    ''' list and selects the first tier. A cancelled provider pick clears the provider.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            Select Case Indice
                Case 0
                    txCodBenef.Text = PL1.Retorno1
                    lblBenef.Caption = PL1.Retorno2
                    Call sGetNroPontosBeneficio(txCodBenef.Text)
                Case 1
                    txCodPlano.Text = PL1.Retorno1
                    lblPlano.Caption = PL1.Retorno2
                    cbFaixa.Enabled = True
                    cbFaixa.Clear()
                    With oPlnVlr
                        .CodEmpresa = CR77Lib.P_EmpBenef
                        .CodBeneficio = txCodBenef.Text
                        .CodPlano = txCodPlano.Text
                        .TipoBeneficiario = P_opcTipoBeneficiario
                        .MontaSet(1)
                        ' Retorno 1 on the first read means the plan has no tiers for this
                        ' beneficiary type, so message 540 is shown and the frame is cleared.
                        If .Retorno = 1 Then
                            oErr.CR_Msg(540, 16, "Crítica")
                            lfLoading = True
                            sLimpaTela(False)
                            CRTBAR1.CR_ClicaBotao(7)
                            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                            Exit Sub
                        End If
                        Do While .Retorno = 0
                            cbFaixa.AddItem("Faixa " & CStr(.NroFaixa) & "-Valor: " & Format6(.VALOR, "#,##0.00000", 0, 0), -1)
                            cbFaixa.ItemData(cbFaixa.NewIndex) = .NroPontos
                            .LeProximo()
                        Loop
                        If cbFaixa.ListCount > 0 Then
                            cbFaixa.ListIndex = 0
                        End If
                    End With
                Case 2
                    txCodPrest.Text = PL1.Retorno1
                    lblPrest.Caption = PL1.Retorno2
                Case 3
                    txRepasse.Text = PL1.Retorno2
                Case 4
                    txUnNeg.Text = PL1.Retorno2
            End Select
        Else
            If Indice = 2 Then 'Prestador
                txCodPrest.Text = ""
                lblPrest.Caption = ""
            End If
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Pick-list errors go to the shared handler with style 16, and the busy pointer set by
    ''' cmdPlst_Click is restored.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Only in insert mode, typing a benefit code requests history and enables the plan pick list.
    ''' For custom "CST0001", "001" presets repasse to "272" and enables its pick list, while "015"
    ''' clears and locks it; for both, an identification is looked up or generated. Every other
    ''' code, "013" included, clears and locks repasse.
    ''' </summary>
    Private Sub txCodBenef_Change() Handles txCodBenef.Change
        Dim vAux As String = ""

        If Not lfLoading And lfModoEdicao = 1 Then
            wGeraHist = -1
            cmdPlst(1).Enabled = True
            If CR77LibLogin.HSIS.CustomID = "CST0001" Then
                If txCodBenef.Text = "001" Or txCodBenef.Text = "015" Then
                    If txCodBenef.Text = "001" Then
                        cmdPlst(3).Enabled = True
                        txRepasse.Enabled = True
                        txRepasse.Text = "272"
                    Else
                        cmdPlst(3).Enabled = False
                        txRepasse.Text = ""
                        txRepasse.Enabled = False
                    End If

                    With oBenefDoc
                        .BD = CR77LibLogin.HSIS.BDConexao
                        .TipoBanco = CR77LibLogin.HSIS.BDClasse
                        .CodPessoa = P_opcCodPessoa
                        .NroDependente = P_opcNroBeneficiario
                        .CodBeneficio = txCodBenef.Text
                        .SeqIdentificacao = Mid$(txIdentificacao.Text, 8, 6)
                        ' Dependent 0 uses the "GerarNova" marker and any other number
                        ' "GerarNovaDep"; MontaSet(True) then looks for an existing document.
                        If .NroDependente = 0 Then
                            .Identificacao = "GerarNova"
                        Else
                            .Identificacao = "GerarNovaDep"
                        End If
                        .MontaSet(True)
                        ' Retorno 1 means none was found, so fGeraCodigo builds a new one. The
                        ' values tested below are error results that show a message and go through
                        ' button 7; any other result becomes the identification.
                        If .Retorno = 1 Then
                            vAux = .fGeraCodigo(txCodBenef.Text)
                            If vAux = "-1" Then
                                MsgBox6("Identificacao já existente!", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Exit Sub
                            ElseIf vAux = "-2" Then
                                MsgBox6("Tabela CST_BNF_CONTROLE não encontrada!", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Exit Sub
                            ElseIf vAux = "-5" Then
                                MsgBox6("Tipo Beneficiário não Cadastrado em Grau de Dependencia!", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Exit Sub
                            ElseIf vAux = "-6" Then
                                MsgBox6("Numeração do beneficiário ultrapassa o limite", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Exit Sub
                            ElseIf vAux = "-7" Then
                                MsgBox6("Tipo de beneficiário não tratado pela rotina!", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Exit Sub
                            ElseIf vAux = "-8" Then
                                MsgBox6("Dependente nao encontrato", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Exit Sub
                            ElseIf vAux = "-9" Then
                                MsgBox6("Erro na Busca do Nro Contrato!", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Exit Sub
                            ElseIf vAux = "2" Then
                                MsgBox6("Informe primeiramente o titular", MsgBoxStyle.Critical, Nothing)
                                CRTBAR1.CR_ClicaBotao(7)
                                Exit Sub
                            End If
                            txIdentificacao.Text = vAux
                        Else
                            ' An existing document supplies its own identification.
                            txIdentificacao.Text = .Identificacao
                        End If
                    End With
                Else
                    cmdPlst(3).Enabled = False
                    txRepasse.Text = ""
                    txRepasse.Enabled = False
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Enter in the benefit box looks up the name. When found, it loads the points mode and moves
    ''' to the plan box; an unknown code is cleared and keeps focus. KeyAscii is zeroed so the Enter
    ''' does not reach the box.
    ''' </summary>
    Private Sub txCodBenef_KeyPress(ByRef KeyAscii As Short) Handles txCodBenef.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
            lblBenef.Caption = ""
            If Trim(txCodBenef.Text) <> "" Then
                lblBenef.Caption = oBnf.Denominacao
                lblBenef.Caption = CR77Lib.oModObj.CR_fGetNomeBeneficio(CR77Lib.P_EmpBenef, txCodPrest.Text, txCodBenef.Text)
                If lblBenef.Caption = "" Then
                    MsgBox6("Benefício não encontrado!", MsgBoxStyle.Information, "Crítica")
                    txCodBenef.Text = ""
                    txCodBenef.SetFocus()
                    Exit Sub
                Else
                    Call sGetNroPontosBeneficio(txCodBenef.Text)
                    txCodPlano.SetFocus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the plan box resolves the plan name. When not loading, it also marks the record
    ''' changed and rebuilds the tier list as PL1_Change does: it selects the first tier, or shows
    ''' message 540 and clears the frame when the plan has none.
    ''' </summary>
    Private Sub txCodPlano_KeyPress(ByRef KeyAscii As Short) Handles txCodPlano.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
            lblPlano.Caption = ""
            If Trim(txCodPlano.Text) <> "" Then
                oOpcInd.GetNome(CR77Lib.P_EmpBenef, txCodBenef.Text, txCodPlano.Text, 1)
                lblPlano.Caption = oOpcInd.NomePlano
                If lblPlano.Caption = "" Then
                    MsgBox6("Plano não encontrado!", MsgBoxStyle.Information, "Crítica")
                    txCodPlano.Text = ""
                    txCodPlano.SetFocus()
                    Exit Sub
                Else
                    If Not lfLoading Then
                        CRTBAR1.CR_SetBarra("20211")
                        cbFaixa.Enabled = True
                        cbFaixa.Clear()
                        With oPlnVlr
                            .CodEmpresa = CR77Lib.P_EmpBenef
                            .CodBeneficio = txCodBenef.Text
                            .CodPlano = txCodPlano.Text
                            .TipoBeneficiario = P_opcTipoBeneficiario
                            .MontaSet(1)
                            If .Retorno = 1 Then
                                oErr.CR_Msg(540, 16, "Crítica")
                                lfLoading = True
                                sLimpaTela(False)
                                CRTBAR1.CR_ClicaBotao(7)
                                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                                Exit Sub
                            End If
                            Do While .Retorno = 0
                                cbFaixa.AddItem("Faixa " & CStr(.NroFaixa) & "-Valor: " & Format6(.VALOR, "#,##0.00000", 0, 0), -1)
                                cbFaixa.ItemData(cbFaixa.NewIndex) = .NroPontos
                                .LeProximo()
                            Loop
                            If cbFaixa.ListCount > 0 Then
                                cbFaixa.ListIndex = 0
                            End If
                        End With
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the provider box: an empty code just moves on to the benefit box, a known code
    ''' shows its name, and an unknown one is cleared with a message.
    ''' </summary>
    Private Sub txCodPrest_KeyPress(ByRef KeyAscii As Short) Handles txCodPrest.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
            lblPrest.Caption = ""
            If Trim(txCodPrest.Text) <> "" Then
                lblPrest.Caption = CR77Lib.oModObj.CR_fGetNomeFornecedor(CR77Lib.P_EmpBenef, txCodPrest.Text)
                If lblPrest.Caption = "" Then
                    MsgBox6("Fornecedor não encontrado!", MsgBoxStyle.Information, "Crítica")
                    txCodPrest.Text = ""
                    txCodPrest.SetFocus()
                    Exit Sub
                Else
                    txCodBenef.SetFocus()
                End If
            Else
                txCodBenef.SetFocus()
            End If
        End If
    End Sub

    Private Sub txCodPrest_LostFocus() Handles txCodPrest.LostFocus
        Call txCodPlano_KeyPress(13)
    End Sub

    Private Sub txIdentificacao_Change() Handles txIdentificacao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub
    Private Sub txRepasse_Change() Handles txRepasse.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub
    Private Sub txUnNeg_Change() Handles txUnNeg.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub
    ''' <summary>
    ''' Dispatches toolbar buttons by key. The busy pointer is reset on every path except SAI, which
    ''' unloads the form. Errors are shown by CR_ExibeErros, and the pointer is reset at
    ''' Sai_CRTBAR1_Clicado.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_CRTBAR1_Clicado
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Select Case button.Key
            ' In selection mode the caller is told nothing was selected before the form unloads.
            Case "SAI"
                If fModoSelecao Then
                    RaiseEvent Selecao(False)
                End If
                Unload6(Me)
                Exit Sub
            Case "INCLUI"
                wGeraHist = 0
                ' Without the insert privilege nothing else in this case runs, so the frame keeps
                ' its state.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crArquivosIncluir, 0) Then Exit Select
                lfLoading = True
                sLimpaTela(True)
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                lfModoEdicao = 1
                ' Occurrence type 0 is used for any history written when this insert is saved.
                P_bhiTipoOcorr = 0
                cmdPlst(2).Enabled = True
                cmdPlst(0).Enabled = True
                txCodPrest.Text = ""
                txCodPrest.BackColor = System.Drawing.SystemColors.Window
                txCodBenef.Text = ""
                txCodPlano.Text = ""
                ' Tiers stay locked until a plan is chosen.
                cbFaixa.Enabled = False
                lfLoading = False
                CRTBAR1.CR_SetBarra("20221")
            Case "EXCLUI"
                Call sExclui()
                ' After the delete attempt the frame is reset through button 7 and the delete
                ' button disabled, whether or not a row was deleted.
                CRTBAR1.CR_ClicaBotao(7)
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotaoExcluir, CRToolBar80.crEnumTBBotaoStatus.crBotaoDesabilitado)
            Case "SALVA"
                ' In selection mode the caller hears once, after the save, whether it went through;
                ' the Cancela clicks of the save itself don't tell it.
                Dim lfModoSelecao As Boolean = fModoSelecao
                ' Cleared here so a save that fails or stops early reports False.
                fSalvou = False
                fModoSelecao = False
                Call sSalva()
                CRTBAR1.CR_ClicaBotao(7)
                fModoSelecao = lfModoSelecao
                If fModoSelecao Then
                    RaiseEvent Selecao(fSalvou)
                End If
            ' lfLoading is raised around sLimpaTela so the cleared boxes do not count as edits.
            Case "CANCELA"
                lfLoading = True
                sLimpaTela(False)
                CRTBAR1.CR_SetBarra("10222")
                lfLoading = False
                If fModoSelecao Then
                    RaiseEvent Selecao(False)
                End If
        End Select
Sai_CRTBAR1_Clicado:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_CRTBAR1_Clicado:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_CRTBAR1_Clicado
    End Sub
    ''' <summary>
    ''' Builds the screen once: centres it and shows the beneficiary number, name and type from the
    ''' P_opc* values in the status bar. It hides the document controls unless the custom is
    ''' "CST0001", binds the data objects to the shared connection, sets up the seven grid columns
    ''' and loads the grid.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Call CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("10222")
        stBar.Width = (Me.Width / 15) - 1  'ajusta no tamanho original
        stBar.Panels.Item(1).Text = CStr(P_opcNroBeneficiario)
        stBar.Panels.Item(2).Text = P_opcNomeBenef
        stBar.Panels.Item(3).Text = P_opcDescrTpBenef
        lsUsrPrivInd = P_UsrPrivInd
        If CR77LibLogin.HSIS.CustomID <> "CST0001" Then
            Me.Height = 6540
            frEdicao.Height = 1815
            Label6.Visible = False
            txIdentificacao.Visible = False
            Label8.Visible = False
            txRepasse.Visible = False
            cmdPlst(3).Visible = False
            Label8.Visible = False
            txUnNeg.Visible = False
            cmdPlst(3).Visible = False
            lblInclusao.Visible = False
            lblExclusao.Visible = False
            lblEnvio.Visible = False
            mskDtInclusao.Visible = False
            mskDtExclusao.Visible = False
            mskDtEnvio.Visible = False
        End If
        ' These bindings must precede sMostraGridBenef, which reads through oOpcInd.
        oOpcInd.BD = CR77LibLogin.HSIS.BDConexao
        oPlnVlr.BD = CR77LibLogin.HSIS.BDConexao
        oPlnVlr.TipoBanco = CR77LibLogin.HSIS.BDClasse
        oBnf.BD = CR77LibLogin.HSIS.BDConexao
        oBnf.TipoBanco = CR77LibLogin.HSIS.BDClasse
        lfLoading = True
        lblPrest.Caption = ""
        lfGeraHist = 1
        lblBenef.Caption = ""
        lblPlano.Caption = ""
        With grBnfDep
            .Rows = .Height / 230
            .Cols = 7
            ' The inclusion-date frame is shown only for custom "CST0004".
            Select Case CR77LibLogin.HSIS.CustomID
                Case "CST0004"
                    fraDataInclusaoBeneficio.Visible = True
            End Select
            .FixedRows = 1
            .FixedCols = 0
            .Row = 0
            .Col = 0
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 850
            .Text = "Cd. Benef."
            .Col = 1
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(1) = 2500
            .Text = "Denom. Benefício"
            .Col = 2
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(2) = 850
            .Text = "Plano"
            .Col = 3
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(3) = 2590
            .Text = "Denom. Plano"
            .Col = 4
            .FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(4) = 850
            .Text = "Faixa"
            .Col = 5
            .FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(5) = 850
            .Text = "Aut."
            .Col = 6
            .FixedAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            ' Width 0 hides the inclusion date column, but grBnfDep_Click still reads it from
            ' column 6 into mskDataInclusaoBenefico.
            .ColWidth(6) = 0
            .Text = "Data Inclusão Benefício"
        End With
        Call sMostraGridBenef()
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' When the window is closed by the user, exit is available and the user confirms, this
        ' close is cancelled and the exit button is clicked instead. The SAI path then raises
        ' Selecao and unloads through Unload6, which closes by code and is not asked again.
        If UnloadMode = vbFormControlMenu AndAlso CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crBotaoSair) Then
            If oErr.CR_Msg(1, 36, "Saída") = 6 Then
                Cancel = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crBotaoSair)
            Else
                ' When the answer is not 6, the shared P_CodRetorno is set False and Cancel keeps
                ' its value.
                P_CodRetorno = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets the edit frame, the custom document fields, the shared P_BnfAlt record and the
    ''' inclusion date, and disables delete and clear. With pModo True the frame and tier combo stay
    ''' enabled for editing. With False, the frame, tier combo and the provider, benefit and plan
    ''' pick lists are disabled. Every caller raises lfLoading first, so these clears are not taken
    ''' as edits.
    ''' </summary>
    Private Sub sLimpaTela(ByVal pModo As Boolean) 'True=BtnEdicao
        cbFaixa.Clear()
        cbFaixa.ListIndex = -1
        If Not pModo Then
            frEdicao.Enabled = False
            frEdicao.Caption = "..."
            cmdPlst(2).Enabled = False  '   Prestador
            cmdPlst(0).Enabled = False  '   Benefício
            cmdPlst(1).Enabled = False  '   Plano
            cbFaixa.Enabled = False     '   Faixa
        Else
            frEdicao.Enabled = True
            cbFaixa.Enabled = True
        End If
        txCodPrest.Text = ""
        txCodPrest.BackColor = System.Drawing.SystemColors.Window
        txCodBenef.Text = ""
        txCodPlano.Text = ""
        lblPrest.Caption = ""
        lblBenef.Caption = ""
        lblPlano.Caption = ""
        If CR77LibLogin.HSIS.CustomID = "CST0001" Then
            txIdentificacao.Text = ""
            ' Repasse and its pick list are enabled here; txCodBenef_Change may lock them again
            ' for the next benefit code typed.
            txRepasse.Enabled = True
            cmdPlst(3).Enabled = True
            txRepasse.Text = ""
            txUnNeg.Text = ""
            mskDtInclusao.Text = ""
            mskDtExclusao.Text = ""
            mskDtEnvio.Text = ""
        End If
        With P_BnfAlt
            .CodBenef = ""
            .DenomBnf = ""
            .CodPlano = ""
            .DenomPln = ""
            .CodFaixa = 0
            .TitFaixa = ""
            .NroDepend = 0
        End With
        mskDataInclusaoBenefico.Text = ""
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotaoExcluir, CRToolBar80.crEnumTBBotaoStatus.crBotaoDesabilitado)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crBotaoLimpar, CRToolBar80.crEnumTBBotaoStatus.crBotaoDesabilitado)
    End Sub
End Class
