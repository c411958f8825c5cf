' Programs an inclusion or exclusion of one benefit and plan for many collaborators at once. List1
' is filled in one of two ways: cmdExecSelec_Click fills it from the filter tabs (collective mode,
' iTipoProgBeneficio = 1), or the CRMATR1 lookup fills it with a single person (individual mode,
' 2). Each item reads "matricula - name  -  (situation)" and its ItemData holds the person code.
' The PL1 pick lists fill benefit, plan, contract type and GPS, and choosing a plan loads its
' faixas into cbFaixa. cmdPrograma_Click validates the fields, fills the shared oPrgAlt once, then
' saves or reports a conflict for each record of each selected person. Collective conflicts go to
' a per-station log shown afterwards in f76Resumo; in individual mode the first conflict shows a
' message and stops.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary
Imports VB = Microsoft.VisualBasic
Partial Friend Class f77BenefProgrGlobal
    Inherits VBLibrary.VB6Form

#Region "Rotina que dispara a programação Global: códigos: 1-Inclusão/2-Exclusão"

    ''' <summary>
    ''' Each validation failure switches SSTab1 to the tab holding the bad field and focuses it
    ''' before leaving, so nothing is written. After that, each selected List1 item is walked record
    ''' by record through oPrgAlt, and Salva(1) is called only where the operation and the existing
    ''' state allow it. How a conflict ends depends on iTipoProgBeneficio: 2 aborts with a message
    ''' box, any other value logs it and goes on.
    ''' </summary>
    Private Sub cmdPrograma_Click() Handles cmdPrograma.Click
        Dim iArqAlt As Short
        Dim sLinha As String = ""
        Dim iPosHifen As Short
        Dim iPosNome As Short
        Dim iNroProcOK As Integer
        Dim lTrancaTransaction As Short = 0
        Dim sCodCargo As String = ""
        Dim lAchou As Boolean = False
        Dim iOpcao, iMensagem As Short
        Dim sTitulo As String

        ' Any runtime error jumps to TrataErro, which reports it and resumes at SaiProcedimento,
        ' so the progress bar is reset and the log file closed on every exit.
        On Error GoTo TrataErro

        ' The competence date must pass the library check before any other field is examined.
        If oLib.CR_fValidaCompetencia(txeDtIniVigencia.Text) <> CRLib80.crEnumValCompetencia.crOK Then
            iMensagem = 535
            iOpcao = 16
            sTitulo = "Crítica"
            Call oErr.CR_Msg(iMensagem, iOpcao, sTitulo)
            SSTab1.Tab = 1
            txeDtIniVigencia.SetFocus()
            Exit Sub
        End If

        If Trim(txCodBenef.Text) = "" Then
            iMensagem = 475
            iOpcao = 16
            sTitulo = "Crítica"
            Call oErr.CR_Msg(iMensagem, iOpcao, sTitulo)
            SSTab1.Tab = 0
            cmdPList.Item(0).SetFocus()
            Exit Sub
        End If
        If Trim(txCodPlano.Text) = "" Then
            iMensagem = 476
            iOpcao = 16
            sTitulo = "Crítica"
            Call oErr.CR_Msg(iMensagem, iOpcao, sTitulo)
            SSTab1.Tab = 0
            cmdPList.Item(1).SetFocus()
            Exit Sub
        End If

        If Trim(txPtsUsados.Text) = "" Then
            ' An empty points field is taken as zero, so the numeric check below accepts it.
            txPtsUsados.Text = 0
        End If
        If Not VB6Methods.IsNumeric6(txPtsUsados.Text) Then
            iMensagem = 168
            iOpcao = 16
            sTitulo = "Crítica"
            Call oErr.CR_Msg(iMensagem, iOpcao, sTitulo)
            SSTab1.Tab = 1
            txPtsUsados.SetFocus()
            Exit Sub
        End If

        ' Only an empty list is rejected here; items that are listed but unselected are skipped
        ' later inside the loop.
        If List1.ListCount = 0 Then
            VB6Methods.MsgBox6("Nenhum Colaborador foi selecionado!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        Dim nMultiplic As Single
        Dim iQntBenefSel As Integer
        Dim iProximaMatric As Integer

        ' Progress step per list item. With 4 items nMultiplic is 25, and the bar reads 25, 50, 75
        ' and 100 as iProximaMatric counts 1 to 4, whether or not each item was selected.
        nMultiplic = 100 / List1.ListCount
        iProximaMatric = 0

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        'Popula Objeto da coletânea com dados do Benefício/Plano
        With oPrgAlt
            ' Benefit data is set once and shared by every person processed below. Only the
            ' person-specific fields change, through BuscaPessoaEspecifica and LeProximaPessoa.
            .CodBeneficio = txCodBenef.Text
            .CodPlano = txCodPlano.Text
            ' Faixas are numbered from 1: the first cbFaixa item gives 1, and with no item chosen
            ' ListIndex is -1, so the faixa stored is 0.
            .NroFaixa = cbFaixa.ListIndex + 1
            ' The flag is inverted: a checked box stores 0 and an unchecked one stores 1.
            .Enquadramento = If(chkEnquadramento.Value = VBRUN.CheckBoxConstants.vbChecked, 0, 1)
            .CodBenefProp = ""
            .CodPlanoProp = ""
            .NroFaixaProp = 0
            ' An inclusion stores TipoRegistro 1, Operacao 1 and the points as typed. An exclusion
            ' stores TipoRegistro 0, Operacao 2 and the points negated, so "5" becomes -5.
            If optOperacao(0).Value Then
                .TipoRegistro = 1
                .Operacao = 1
                .NroPtsUsados = CShort(txPtsUsados.Text)
            Else
                .TipoRegistro = 0
                .Operacao = 2
                .NroPtsUsados = txPtsUsados.Text * -1
            End If
            .CompetVigencia = CRLib80.CRBiblioteca.GetTextBoxValue(txeDtIniVigencia)
            .Executado = 0
        End With

        ' ArqMsg starts at -1 so that cleanup can tell whether a file number was actually obtained
        ' before an error.
        ArqMsg = -1
        ArqMsg = VB6FileMethods.FreeFile6(0)
        Dim sFileMsg As String

        'Log p/ cada estação
        sFileMsg = HSIS.DiretorioTemp & "BGL" & VB6Methods.Format6(HSIS.NroEstacao, "0000#", 0, 0) & ".LOG"

        ' There is one log per workstation: station 7 gives "BGL00007.LOG" in the temp directory,
        ' because "0000#" pads to five digits. Opening for Output replaces whatever an earlier run
        ' wrote there.
        VB6FileMethods.FileOpen6(ArqMsg, sFileMsg, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        VB6FileMethods.FilePrintLine6(ArqMsg, "Ocorrências na Programação Global de Benefícios")
        VB6FileMethods.FilePrintLine6(ArqMsg, "*----------------------------------------------------------")

        'Inicializa a flag de erro:
        FlagErro = False

        ' FlagErro, cleared just above, is set by every logged conflict. Together with collective
        ' mode it decides whether the summary report opens at the end.
        Call CR_fSetProgresso("Programação Global de Benefícios...", 2, "Inicializando...", "", 0)

        iNroProcOK = 0
        ' List indexes are zero-based, hence iQntBenefSel - 1 on every access.
        For iQntBenefSel = 1 To List1.ListCount
            If List1.Selected(iQntBenefSel - 1) Then

                '16/04/98 - Adição de opção Programação Global de Benefícios dos Beneficiários
                'Populando Prop. Tela
                iNroProcOK = iNroProcOK + 1
                sLinha = List1.List(iQntBenefSel - 1)            ' Item escolhido
                ' Parsing relies on the item text built by cmdExecSelec_Click and
                ' CRMATR1_Resposta. For "1234 - MARIA SILVA  -  (Ativo)" the first hyphen is at 6,
                ' so Left takes "1234 " and Val gives 1234. The next hyphen is at 21, so Mid takes
                ' 13 characters from position 7, trimmed to "MARIA SILVA". The name therefore ends
                ' at the first hyphen after the matricula.
                iPosHifen = InStr(sLinha, "-")
                B_bglMatricula = Val(Trim(VB.Left(sLinha, (iPosHifen - 1)))) ' Guarda o nro de matricula
                iPosNome = InStr((iPosHifen + 1), sLinha, "-")
                B_bglNomePessoa = Trim(Mid(sLinha, (iPosHifen + 1), ((iPosNome - 1) - (iPosHifen + 1)))) ' Nome
                ' The lookup key is the person code from ItemData, not anything parsed from the
                ' text.
                B_bglCodPessoa = List1.ItemData(iQntBenefSel - 1) 'Pega o Código Existencial da Pessoa
                'Verifica se Pessoa já possui o benefício/plano/beneficiário: a matrícula é passada...
                With oPrgAlt
                    ' Loads this person's records for the chosen beneficiary type. optQuem(0) is
                    ' passed to both this call and LeProximaPessoa, and the loop continues while
                    ' RetPessoa stays 0.
                    .BuscaPessoaEspecifica(B_bglCodPessoa, lsTipoBeneficiario, optQuem.Item(0).Value)
                    While .RetPessoa = 0

                        'Verifica se o Cargo de cada Colaborador selecionado está vinculado à Pessoa
                        'somente no caso de Inclusões
                        If HSIS.CustomID = "CST0003" Then
                            If optOperacao.Item(0).Value Then
                                sCodCargo = oModObj.CR_f76GetCodCargoPessoa(.CodPessoa)

                                If Not oModObj.CR_f76GetBenefVincCargo(P_EmpBenef, txCodBenef.Text, P_EmpCargo, sCodCargo) Then
                                    If iTipoProgBeneficio = 2 Then
                                        VB6Methods.MsgBox6("Cargo não vinculado a este benefício!", MsgBoxStyle.Critical, "")
                                        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                                        ' The GoTo leaves the While and With blocks directly, and
                                        ' SaiProcedimento still resets the progress bar and closes
                                        ' the log.
                                        GoTo SaiProcedimento
                                    Else
                                        sMens = "Cargo não vinculado a este benefício!"
                                        sMens = sMens & "(" & B_bglMatricula & " - " & B_bglNomePessoa & "  Benef.: " & txCodBenef.Text & "  Plano: " & txCodPlano.Text & " Beneficiário: " & CStr(.NroDependente) & ")"
                                        FlagErro = True
                                        VB6FileMethods.FilePrintLine6(ArqMsg, sMens) 'Escreve no arquivo LOG
                                        ' Jumping to ProximoReg also skips any remaining records
                                        ' of this person, then advances the progress bar.
                                        GoTo ProximoReg
                                    End If
                                End If
                            End If
                        End If

                        ' JaExisteBenef = 0 is the branch whose messages report the benefit as not
                        ' yet existing. Here an inclusion is saved only when BuscaChave also
                        ' returns 0, and an exclusion is only reported.
                        If .JaExisteBenef = 0 Then
                            If optOperacao(0).Value Then
                                ' A nonzero BuscaChave means a programming with the same key is
                                ' already present, so a duplicate is not saved.
                                If .BuscaChave = 0 Then
                                    .Salva(1)
                                    ' lAchou records that at least one programming was saved and
                                    ' stays True for the rest of the run.
                                    lAchou = True
                                Else
                                    If iTipoProgBeneficio = 2 Then
                                        VB6Methods.MsgBox6("Inclusão de Benefício já Programada!", MsgBoxStyle.Critical, "")
                                        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                                        GoTo SaiProcedimento
                                    Else
                                        sMens = "Inclusão de Benefício já Programada!"
                                        sMens = sMens & "(" & B_bglMatricula & " - " & B_bglNomePessoa & "  Benef.: " & txCodBenef.Text & "  Plano: " & txCodPlano.Text & " Beneficiário: " & CStr(.NroDependente) & ")"
                                        FlagErro = True
                                        VB6FileMethods.FilePrintLine6(ArqMsg, sMens) 'Escreve no arquivo LOG
                                    End If
                                End If
                            Else
                                If iTipoProgBeneficio = 2 Then
                                    VB6Methods.MsgBox6("Exclusão para Benefício inexistente!", MsgBoxStyle.Critical, "")
                                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                                    GoTo SaiProcedimento
                                Else
                                    sMens = "Exclusão para Benefício inexistente!"
                                    sMens = sMens & "(" & B_bglMatricula & " - " & B_bglNomePessoa & "  Benef.: " & txCodBenef.Text & "  Plano: " & txCodPlano.Text & " Beneficiário: " & CStr(.NroDependente) & ")"
                                    FlagErro = True
                                    VB6FileMethods.FilePrintLine6(ArqMsg, sMens) 'Escreve no arquivo LOG
                                End If
                            End If
                        Else
                            ' When the benefit is reported as existing, only an exclusion with no
                            ' programming under the same key is saved; every other case here is
                            ' reported as a conflict.
                            If optOperacao(1).Value Then
                                If .BuscaChave = 0 Then
                                    .Salva(1)
                                    lAchou = True
                                Else
                                    If iTipoProgBeneficio = 2 Then
                                        VB6Methods.MsgBox6("Inclusão de Benefício já Existente!", MsgBoxStyle.Critical, "")
                                        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                                        GoTo SaiProcedimento
                                    Else
                                        sMens = "Inclusão de Benefício já Existente!"
                                        sMens = sMens & "(" & B_bglMatricula & " - " & B_bglNomePessoa & "  Benef.: " & txCodBenef.Text & "  Plano: " & txCodPlano.Text & " Beneficiário: " & CStr(.NroDependente) & ")"
                                        FlagErro = True
                                        VB6FileMethods.FilePrintLine6(ArqMsg, sMens) 'Escreve no arquivo LOG
                                    End If
                                End If
                            Else
                                If iTipoProgBeneficio = 2 Then
                                    VB6Methods.MsgBox6("Inclusão para Benefício já existente!", MsgBoxStyle.Critical, "")
                                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                                    GoTo SaiProcedimento
                                Else
                                    sMens = "Inclusão para Benefício já existente!"
                                    sMens = sMens & "(" & B_bglMatricula & " - " & B_bglNomePessoa & "  Benef.: " & txCodBenef.Text & "  Plano: " & txCodPlano.Text & " Beneficiário: " & CStr(.NroDependente) & ")"
                                    FlagErro = True
                                    VB6FileMethods.FilePrintLine6(ArqMsg, sMens) 'Escreve no arquivo LOG
                                End If
                            End If
                        End If
                        ' Moves to the next record of the same person; DoEvents keeps the form
                        ' repainting during long runs.
                        .LeProximaPessoa(optQuem.Item(0).Value)
                        VB6Methods.DoEvents6()
                    End While
                End With
            End If

' Reached both at the end of a normal iteration and from the cargo check.
ProximoReg:

            iProximaMatric = iProximaMatric + 1
            Call CR_fSetProgresso("Programação Global de Benefícios...", 1, "Processando...", "", CShort(iProximaMatric * nMultiplic))

        Next iQntBenefSel

        ' Shown only when the loop ran to the end without a single save, because the abort paths
        ' jump past this check.
        If Not lAchou Then
            VB6Methods.MsgBox6("Não houve nenhuma programação (Inclusão ou Exclusão)!", MsgBoxStyle.Critical, "Crítica")
        End If

SaiProcedimento:

        ' This cleanup is shared by the normal end, the aborts and the error handler.
        CR_sResetProgresso()

        VB6FileMethods.FileClose6(iArqAlt)
        If ArqMsg <> -1 Then
            VB6FileMethods.FileClose6(ArqMsg)
        End If
        'Caso tenha ocorrido algum erro, exibe o relatório de ocorrências
        If FlagErro And iTipoProgBeneficio = 1 Then
            ' Only collective runs with at least one logged conflict open the summary, and it
            ' opens modally; individual runs have already shown their message box.
            B_iTipoResumo = 1
            B_sTitResumo = "Ocorrências na Programação Global de Benefícios"
            f76Resumo.Show(1, Nothing)
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        ' A rollback is issued only when lTrancaTransaction is nonzero and the database class is
        ' not 2.
        If lTrancaTransaction <> 0 Then
            If HSIS.BDClasse <> 2 Then
                HSIS.BDConexao.RollbackTrans()
            End If
        End If
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Programação Global de Benefícios")
        If lTrancaTransaction <> 0 Then
            If HSIS.BDClasse <> 2 Then
                HSIS.BDConexao.RollbackTrans()
            End If
        End If
        ' Resume clears the error state and runs the same cleanup as a normal exit.
        Resume SaiProcedimento

    End Sub

#End Region

    ''' <summary>
    ''' The list is hidden while every item is marked and shown again afterwards, so it redraws once
    ''' rather than once per item.
    ''' </summary>
    Private Sub cmdSelCrgTodos_Click() Handles cmdSelCrgTodos.Click
        Dim iNroSel As Short
        lstCargo.Visible = False
        For iNroSel = 0 To lstCargo.ListCount - 1
            lstCargo.Selected(iNroSel) = True
        Next iNroSel
        lstCargo.Visible = True
    End Sub

    Private Sub cmdSelLotacTodos_Click() Handles cmdSelLotacTodos.Click
        Dim iNroSel As Short
        lstLotac.Visible = False
        For iNroSel = 0 To lstLotac.ListCount - 1
            lstLotac.Selected(iNroSel) = True
        Next iNroSel
        lstLotac.Visible = True
    End Sub

    Private Sub cmdSelSindTodos_Click() Handles cmdSelSindTodos.Click
        Dim iNroSel As Short
        lstSind.Visible = False
        For iNroSel = 0 To lstSind.ListCount - 1
            lstSind.Selected(iNroSel) = True
        Next iNroSel
        lstSind.Visible = True
    End Sub

    ''' <summary>
    ''' Unlike the three filter lists, List1 stays visible while all collaborators are marked.
    ''' </summary>
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim iNroSel As Short
        For iNroSel = 0 To List1.ListCount - 1
            List1.Selected(iNroSel) = True
        Next iNroSel
    End Sub

    ''' <summary>
    ''' Errors raised by the matricula control are shown with style 16, and the returned answer is
    ''' not used.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim iResp As Short
        iResp = oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    ''' <summary>
    ''' Runs when the matricula lookup finishes. On success the person's data goes into the B_bgl
    ''' globals, and List1 is replaced by one selected item in the text format cmdPrograma_Click
    ''' parses, with the person code in ItemData. This switches the form to individual mode. On
    ''' failure the list is emptied and the code and matricula are set to -1.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        VB6Methods.DoEvents6()
        If Status = True Then
            B_bglCodPessoa = CRMATR1.CR_oCodPessoa
            B_bglMatricula = CRMATR1.CR_oMatricula
            B_bglNomePessoa = CRMATR1.CR_oNomePessoa
            B_bglNroFilial = CRMATR1.CR_oNroFilial
            B_bglCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
            B_bglTipoPessoa = CRMATR1.CR_oTpPessoaCodigo
            B_bglPesFisJur = CRMATR1.CR_oTpPessoaFisica
            B_bglPesFisCadastro = CRMATR1.CR_oTpPessoaCadastro
            If B_bglPesFisJur = 2 Then
                'Opção principal de Consulta (Base de Credenc.) que será p/ Pessoa Física
                B_bglPesFisCadastro = 2
            End If
            List1.Clear()

            ' Situation codes 4 to 11 get their own label, and any other value, including blank,
            ' shows as "(Ativo)". The mapping is the same as fSituacao.
            Select Case Trim(CRMATR1.CR_oUltimaSituacao)
                Case "4"
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Serv.Militar)")
                Case "5"
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Aux.Doença)")
                Case "6"
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Acid.Trabalho)")
                Case "7"
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Aux.Maternidade)")
                Case "8"
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Lic.s/Remun.)")
                Case "9"
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Lic.c/Remun.)")
                Case "10"
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Atest.Médico Doença)")
                Case "11"
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Atest.Méd. Ac.Trab.)")
                Case Else
                    List1.AddItem(CStr(B_bglMatricula) & " - " & B_bglNomePessoa & "  -  (Ativo)")
            End Select
            List1.ItemData(List1.NewIndex) = B_bglCodPessoa
            List1.Selected(List1.NewIndex) = True
            '11/02/99 - para operações indicando apenas um funcionário (De busca no BD)
            iTipoProgBeneficio = 2
            'Altera o label de Tipo Transferência:
            lblTipoTransferencia.Caption = "Programação Individual"
        Else
            List1.Clear()
            B_bglCodPessoa = -1
            B_bglMatricula = -1
        End If

    End Sub

    ''' <summary>
    ''' Only the "SAI" key is acted on, and it unloads the form; any other button just falls through
    ''' to restore the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select

SaiProcedimento:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Dim iResp As Short
        iResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume SaiProcedimento

    End Sub

    ''' <summary>
    ''' I_ProcGeracaoAtivo is incremented here and decremented by Form_Unload. The load then wires
    ''' the shared connection and database class into the data objects, fills the combos and lists,
    ''' and starts the matricula control. If that start fails or any error occurs, execution falls
    ''' into SaiProcedimento, which disables the selection and programming buttons; the success path
    ''' exits before reaching it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1
        Call CR77Lib.setaHelpContextID(Me)

        On Error GoTo TrataErro

        'Posiciona, redimensiona e determina título:
        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0") 'Seta botões da barra

        ' oPlnVlr, oPrgAlt, oBnf and oSind all receive HSIS.BDConexao, so they work on the same
        ' connection.
        oPlnVlr.BD = HSIS.BDConexao

        With oPrgAlt
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With oBnf
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        oSind.BD = HSIS.BDConexao
        oSind.TipoBanco = HSIS.BDClasse

        'Carrega Tipo de Beneficiário:
        Call oModObj.CR_sCarregaTpBeneficiarios(cbTpBeneficiario)
        'Se não existe tipo de beneficiário, a Moldura de Benefício do Dependente/Agregado é permanentemente desabilitada.
        If cbTpBeneficiario.ListCount = 0 Then
            ' The frame stays disabled for the life of the form when no beneficiary types exist.
            frBnfProp.Enabled = False
        End If

        'Permite ou não a edição de pontos usados:
        If Not B_Opcoes.EditaPontos Then
            txPtsUsados.Enabled = False
        End If

        'limpa labels:
        lblBenef.Caption = ""
        lblPlano.Caption = ""
        optOperacao(0).Value = True
        optQuem.Item(0).Value = True
        lblGPS.Caption = ""

        '11/02/99 - Indicando que a programação será para uma Pessoa:
        iTipoProgBeneficio = 1

        'Carrega Filial:
        Call oModObj.CR_sCarregaFiliais(cbFilial, 3)
        'Carrega Tipo de Contratação
        Call oModObj.CR_sCarregaTpPess(cbTpPes, 2)
        'Carrega Lotação
        Call sListaLotacao()
        'Cargo
        Call sListaCargo()
        'Carrega Sindicatos
        Call sCarregaSind()


        'Preenche a combo de condições:
        cbCond.AddItem("Igual a")
        cbCond.AddItem("Maior que")
        cbCond.AddItem("Menor que")
        cbCond.AddItem("Maior ou igual a")
        cbCond.AddItem("Menor ou igual a")
        cbCond.AddItem("Diferente de")
        ' The label order must match the operators cmdExecSelec_Click picks with Choose(iCondicao
        ' + 1, "=", ">", "<", ">=", "<=", "<>"); index 0, "Igual a", is the default.
        cbCond.ListIndex = 0

        'Passa parametros default para a estrutura . Se o sistema estiver usando o codigo
        'customizado de cada empresa, os criterios exclusivos já estao setados
        With MATRIC
            ' MATRIC must be filled before CR_fStartMATRIC starts CRMATR1 with it.
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crTpCadDefault
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crTpPesDefault
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crUltSitDefault
            .PermiteSelecao = True
        End With

        'MATRIC é uma variavel global
        If Not CR_fStartMATRIC(CRMATR1) Then
            GoTo SaiProcedimento  'Controle de operação já em uso e Cancelamento pelo usuário
        End If

        SSTab1.Tab = 0
        SSTab2.Tab = 0

        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Programação Global de Benefícios")

SaiProcedimento:
        cmdExecSelec.Enabled = False
        cmdPrograma.Enabled = False
    End Sub


    ''' <summary>
    ''' On Error Resume Next ensures the counter decrement is reached even if the pointer changes
    ''' fail.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub

    ''' <summary>
    ''' Lists in List1, all marked, the company's active collaborators that pass the filters of
    ''' the selection tabs (person type, GPS, contract type, branch, admission date, lotações,
    ''' cargos, sindicatos), in the order of opOrdem. The text and ItemData of each item are those
    ''' of CRMATR1_Resposta, which cmdPrograma_Click reads.
    ''' </summary>
    Private Sub cmdExecSelec_Click() Handles cmdExecSelec.Click
        Dim sSql As String, sData As String
        Dim vValores As New List(Of Object)
        Dim rs As ADODB.Recordset

        On Error GoTo TrataErro

        ' The base query keeps collaborators of the current company whose last situation is not
        ' '3' and who are not candidates. The left joins keep people without PESSOA_FUNC or
        ' PESSOA_FIS_FUNC rows, though a filter on those columns then drops them.
        sSql = "SELECT mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao FROM MATRICULA_EXTERNA"
        sSql = sSql & " LEFT JOIN PESSOA_FUNC ON pfuCodPessoa = mteCodPessoa LEFT JOIN PESSOA_FIS_FUNC ON pffCodPessoa = mteCodPessoa"
        sSql = sSql & " WHERE mteCodEmpresa = ? AND mteUltSituacao <> '3' AND (mteCandidato = 0 OR mteCandidato IS NULL)"
        ' Every "?" appended to sSql is paired with a vValores.Add in the same step, which keeps
        ' the parameter order matching the placeholders.
        vValores.Add(HSIS.CodEmpresa)

        ' The person type and branch globals are also set by CRMATR1, so they are read again from
        ' their combos.
        If cbTpPes.ListIndex >= 0 Then
            Call cbTpPes_Click()
            ' With chkTpPessoa checked the exact person type is required; otherwise any type in
            ' the same matricula grouping is accepted.
            If chkTpPessoa.Value = VBRUN.CheckBoxConstants.vbChecked Then
                sSql = sSql & " AND mteTipoPessoa = ?"
                vValores.Add(B_bglTipoPessoa)
            Else
                sSql = sSql & " AND mteTipoPessoa IN (SELECT tpeCodTipo FROM TIPO_PESSOA WHERE tpeCodAgrupMatr = ?)"
                vValores.Add(B_bglCodAgrupMatr)
            End If
        End If
        If Trim(txCodGPS.Text) <> "" Then
            sSql = sSql & " AND pfuCodGPS = ?"
            vValores.Add(Trim(txCodGPS.Text))
        End If
        If Trim(txTpContr.Text) <> "" Then
            sSql = sSql & " AND pfuTipoContrato = ?"
            vValores.Add(Trim(txTpContr.Text))
        End If
        If cbFilial.ListIndex >= 0 Then
            Call cbFilial_Click()
            sSql = sSql & " AND mteNroFilial = ?"
            vValores.Add(B_bglNroFilial)
        End If
        If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(txeDataAdmissao)) <> "" Then
            sData = txeDataAdmissao.FormattedText
            If Not VB6Methods.IsDate6(sData) Then
                Call oErr.CR_Msg(22, 16, "Crítica")
                SSTab2.Tab = 0
                txeDataAdmissao.SetFocus()
                Exit Sub
            End If
            ' iCondicao picks the operator: 0 gives "=", 3 gives ">=" and 5 gives "<>".
            sSql = sSql & " AND pfuDtInicioContrato " & Choose(iCondicao + 1, "=", ">", "<", ">=", "<=", "<>") & " ?"
            ' The formatted text is read as dd/mm/yyyy and rearranged to yyyy-mm-dd: characters 7
            ' to 10 are the year, 4 to 5 the month and 1 to 2 the day.
            vValores.Add(Mid(sData, 7, 4) & "-" & Mid(sData, 4, 2) & "-" & VB.Left(sData, 2))
        End If

        ' The three list selections are refreshed before their arrays are read, and each adds an
        ' IN clause only when some code is checked.
        Call fSelLotacao()
        Call fSelCargo()
        Call fSelSind()
        sSql = sSql & fFiltroLista("pfuCodLotacao", vLotacao, vValores)
        sSql = sSql & fFiltroLista("pffCodCargo", vCargo, vValores)
        sSql = sSql & fFiltroLista("pfuCodSindicato", vSind, vValores)

        If opOrdem(0).Value Then
            sSql = sSql & " ORDER BY mteNomeExtenso, mteNroMatrExterno"
        Else
            sSql = sSql & " ORDER BY mteNroMatrExterno"
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        List1.Clear()
        ' Each row becomes a selected item in the text format cmdPrograma_Click parses, with the
        ' person code in ItemData.
        rs = B_fConsulta(HSIS.BDConexao, sSql, vValores.ToArray())
        Do While Not rs.EOF
            List1.AddItem(CStr(rs.Fields("mteNroMatrExterno").Value) & " - " & Trim(rs.Fields("mteNomeExtenso").Value & "") & "  -  " & fSituacao(Trim(rs.Fields("mteUltSituacao").Value & "")))
            List1.ItemData(List1.NewIndex) = rs.Fields("mteCodPessoa").Value
            List1.Selected(List1.NewIndex) = True
            rs.MoveNext()
        Loop
        rs.Close()

        ' A filter run always switches back to collective mode, replacing any individual selection
        ' made through CRMATR1.
        iTipoProgBeneficio = 1
        lblTipoTransferencia.Caption = "Programação Coletiva"
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        ' An empty result is reported, but the mode and label have already been set to collective.
        If List1.ListCount = 0 Then
            Call oErr.CR_Msg(289, 16, "Crítica")
        End If
        Exit Sub

TrataErro:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 16, "Seleção de Colaboradores")
    End Sub

    ''' <summary>
    ''' " AND pCampo IN (?, ...)" for the codes of pCodigos (from index 1, as fSelLotacao fills
    ''' them), adding them to pValores; "" when no code is checked.
    ''' </summary>
    Private Function fFiltroLista(ByVal pCampo As String, ByVal pCodigos() As String, ByVal pValores As List(Of Object)) As String
        Dim i As Short
        fFiltroLista = ""
        ' Index 0 is skipped. With codes "A" and "B" at 1 and 2 the result is " AND pCampo IN (?,
        ' ?)" and two values are added. When UBound is 0 the loop does not run.
        For i = 1 To UBound(pCodigos)
            fFiltroLista = fFiltroLista & IIf(i = 1, " AND " & pCampo & " IN (?", ", ?")
            pValores.Add(Trim(pCodigos(i)))
        Next
        ' The closing parenthesis is added only when an IN clause was opened.
        If fFiltroLista <> "" Then fFiltroLista = fFiltroLista & ")"
    End Function

    ''' <summary>The situation shown after the name, as in CRMATR1_Resposta.</summary>
    Private Function fSituacao(ByVal pSituacao As String) As String
        ' Situation '3' never reaches this function, because the query excludes it; unknown or
        ' blank codes fall through to "(Ativo)".
        Select Case pSituacao
            Case "4" : fSituacao = "(Serv.Militar)"
            Case "5" : fSituacao = "(Aux.Doença)"
            Case "6" : fSituacao = "(Acid.Trabalho)"
            Case "7" : fSituacao = "(Aux.Maternidade)"
            Case "8" : fSituacao = "(Lic.s/Remun.)"
            Case "9" : fSituacao = "(Lic.c/Remun.)"
            Case "10" : fSituacao = "(Atest.Médico Doença)"
            Case "11" : fSituacao = "(Atest.Méd. Ac.Trab.)"
            Case Else : fSituacao = "(Ativo)"
        End Select
    End Function

    ''' <summary>
    ''' Clears every selection filter and the list of collaborators, back to a collective
    ''' programming. Setting the combos to no item may raise their Click handlers on an empty
    ''' text, hence Resume Next.
    ''' </summary>
    Private Sub cmdInicialFiltros_Click() Handles cmdInicialFiltros.Click
        On Error Resume Next
        cbTpPes.ListIndex = -1
        chkTpPessoa.Value = VBRUN.CheckBoxConstants.vbUnchecked
        B_bglTipoPessoa = ""
        B_bglCodAgrupMatr = ""
        txCodGPS.Text = ""
        lblGPS.Caption = ""
        txTpContr.Text = ""
        cbFilial.ListIndex = -1
        B_bglNroFilial = 0
        txeDataAdmissao.Text = ""
        cbCond.ListIndex = 0
        Call cmdDesmLotacTodos_Click()
        Call cmdDesmCrgTodos_Click()
        Call cmdDesmSindTodos_Click()
        List1.Clear()
        iTipoProgBeneficio = 1
        lblTipoTransferencia.Caption = "Programação Coletiva"
    End Sub

    ''' <summary>
    ''' The four pick-list buttons; PL1_Change fills the field of Indice: 0 contract type (the
    ''' characteristic named in txTpContr.Tag), 1 benefit, 2 plan of the chosen benefit, 3 GPS code.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        ' The index is handed to PL1 and returns as Indice in PL1_Change, which uses it to choose
        ' the field to fill.
        PL1.Indice = Index
        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.eTpPL_PickList
                PL1.Titulo = "Tipos de Contrato"
                ' The contract-type pick list takes its query text from txTpContr.Tag.
                PL1.Sql = txTpContr.Tag
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.TABELA
                PL1.Titulo = "Benefícios"
                PL1.Campo1 = "bnfCodBeneficio"
                PL1.Campo2 = "bnfDenominacao"
                ' Single quotes are doubled so the company code can be embedded inside the SQL
                ' string literal.
                PL1.Sql = "BENEFICIO WHERE bnfCodEmpresa='" & Replace(P_EmpBenef, "'", "''") & "' AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
                PL1.SqlOrdCod = "ORDER BY bnfCodBeneficio ASC"
                PL1.SqlOrdAlfa = "ORDER BY bnfDenominacao ASC"
            Case 2
                PL1.Tipo = CRPLst80.crEnumTipoPickList.TABELA
                PL1.Titulo = "Planos de Benefícios"
                PL1.Campo1 = "bnpCodPlano"
                PL1.Campo2 = "bnpDenominacao"
                ' Plans are limited to the benefit in txCodBenef, so a benefit must be picked
                ' first; picking one is what enables this button.
                PL1.Sql = "BNF_BENEFICIO_PLANO WHERE bnpCodEmpresa='" & Replace(P_EmpBenef, "'", "''") & "' AND bnpCodBeneficio='" & Replace(txCodBenef.Text, "'", "''") & "'"
                PL1.SqlOrdCod = "ORDER BY bnpCodPlano ASC"
                PL1.SqlOrdAlfa = "ORDER BY bnpDenominacao ASC"
            Case 3
                PL1.Tipo = CRPLst80.crEnumTipoPickList.eTpPL_PickList
                PL1.Titulo = "Códigos de GPS"
                PL1.Sql = "CODGPS"
        End Select
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Changing the order reruns the selection at once, which rebuilds List1 and reselects every
    ''' item.
    ''' </summary>
    Private Sub opOrdem_Click(ByRef Index As Short)
        Call cmdExecSelec_Click()
    End Sub

    ''' <summary>
    ''' On confirmation, Indice chooses the field to fill. On cancel, only the contract type is
    ''' still copied from Retorno1.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = True Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
            Select Case Indice
                Case 0:
                    'Tipo de Contratação:
                    txTpContr.Text = PL1.Retorno1
                ' Picking a benefit clears the plan and the faixas, because plans belong to a
                ' benefit, and reloads the benefit's points.
                Case 1:
                    'Benefício:
                    txCodBenef.Text = PL1.Retorno1
                    lblBenef.Caption = PL1.Retorno2
                    cmdPList(2).Enabled = True 'Plano
                    'Obtém Pontos do Benefício
                    Call sGetNroPontosBeneficio(txCodBenef.Text)
                    'Limpa o controle da diretiva de Plano:
                    txCodPlano.Text = ""
                    lblPlano.Caption = ""
                    cbFaixa.Clear()
                Case 2:
                    'Plano:
                    txCodPlano.Text = PL1.Retorno1
                    lblPlano.Caption = PL1.Retorno2
                    cbFaixa.Enabled = True
                    'Carrega novas Faixas:
                    cbFaixa.Clear()
                    'Carrega Faixas:
                    With oPlnVlr
                        ' Faixas are read for the company, benefit, plan and beneficiary type.
                        ' Retorno 1 right after MontaSet means none were found, so the screen is
                        ' cleared and the handler leaves.
                        .CodEmpresa = P_EmpBenef
                        .CodBeneficio = txCodBenef.Text
                        .CodPlano = txCodPlano.Text
                        .TipoBeneficiario = lsTipoBeneficiario
                        Call .MontaSet(1)
                        If .Retorno = 1 Then
                            Call oErr.CR_Msg(540, 16, "Crítica")
                            Call sLimpaTela()
                            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                            Exit Sub
                        End If
                        ' Each faixa shows its number and its value with five decimals, and
                        ' ItemData keeps its points. The first faixa is preselected, so
                        ' cmdPrograma_Click stores NroFaixa 1 unless the user changes it.
                        Do While .Retorno = 0
                            Call cbFaixa.AddItem("Faixa " & CStr(.NroFaixa) & "-Valor: " & VB6Methods.Format6(.VALOR, "#,##0.00000", 0, 0), -1)
                            'Armazena o Número de Pontos das Faixas no ItemData associado:
                            cbFaixa.ItemData(cbFaixa.NewIndex) = .NroPontos
                            Call .LeProximo()
                        Loop
                        If cbFaixa.ListCount > 0 Then
                            cbFaixa.ListIndex = 0
                        End If
                    End With
                Case 3:
                    'GPS:
                    txCodGPS.Text = PL1.Retorno1
                    lblGPS.Caption = PL1.Retorno2
            End Select
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Else
            Select Case Indice
                Case 0:
                    'Tipo de Contratação:
                    txTpContr.Text = PL1.Retorno1
                Case 15:
                    txCodGPS.Text = ""
                    lblGPS.Caption = ""
            End Select
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    ''' <summary>
    ''' Pick-list errors are reported through CR_TrataErros, and the mouse pointer set by
    ''' cmdPList_Click is restored.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Fills lstSind with "code - name" for the sindicatos read with TpAcesso 0 and Habilitado 1.
    ''' When an error occurs and CR_ExibeErros returns 5, execution resumes at the statement after
    ''' the failing one; any other answer leaves the routine.
    ''' </summary>
    Private Sub sCarregaSind()
        On Error GoTo TrataErro
        Dim iResp As Short

        lstSind.Clear()
        With oSind
            .TpAcesso = 0
            .Habilitado = 1
            Call .MontaSet()
            Do While .Retorno = 0
                Call lstSind.AddItem(.CodSindicato & " - " & .NomeSindicato, -1)
                Call .LeProximo()
                VB6Methods.DoEvents6()
            Loop
        End With

SaiProcedimento:
        Exit Sub

TrataErro:
        iResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga Sindicatos", 0)
        If iResp = 5 Then
            Resume Next
        End If
        Resume SaiProcedimento

    End Sub

End Class
