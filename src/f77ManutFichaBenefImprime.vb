''' <summary>
''' Windows form that prints or exports the yearly benefit financial sheet. The user picks a year, a
''' scope (all records, one branch, one branch and lotação, or the preselected person) and
''' optionally one benefit. sImprime turns these choices into a report selection formula and either
''' prints with a subreport or writes a CSV file. The shared PL1 picklist serves both lookup buttons
''' and returns its result through PL1_Change, keyed by the index set in cmdPlst_Click. iNroFilial
''' is kept up to date by the branch combo and read by both the picklist and the filter.
''' </summary>
Friend Class f77ManutFichaBenefImprime

    'ROTINA.........: Impressão da Ficha Financeira do Beneficio

    Private lCodPessoa As Integer
    ''' <summary>
    ''' Branch number taken from the combo's ItemData; -1 when no branch is selected.
    ''' </summary>
    Private iNroFilial As Short
    Private sTipoPessoa As String = ""
    Private semdCodRelat As String = ""
    Private CGCFormat As String = ""
    Private cgcmask As String = ""
    Private CEImask As String = ""
    Private CeiFormat As String = ""

    ''' <summary>
    ''' Replaced by a new instance at the start of every sImprime call, so no selection or formulas
    ''' carry over between runs.
    ''' </summary>
    Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_001, cmdPlst_000})
        optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002, optOpc_003})
        Me.ObjectIsInitializing = False
    End Sub

    'ComboBox Filial
    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' ListIndex -1 means the combo has no current item.
        If cbFilial.ListIndex = -1 Then
            iNroFilial = -1
        Else
            iNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
        End If
    End Sub
    'Imprime Ficha Financeira
    Private Sub sImprime()
        ' Checks the year, loads the edit masks, builds the selection formula and report formulas,
        ' then runs the report. Any runtime error jumps to TrataErro, which also resets the
        ' cursor.
        Dim sSelecao As String = ""
        Dim sedtCGC As String = ""
        Dim sEDTCEI As String = ""
        Dim FileDialog1 As VBLibrary.VB6CommonDialog
        Dim i As Short
        Dim sRestricao As String = ""

        Dim arquivo As String = ""
        On Error GoTo TrataErro

        'Instanciar o objeto do Relatorio
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios

        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' The empty check runs before the range check. Non-numeric text such as "abc" gives Val 0,
        ' which is below 1800 and is rejected.
        If Trim(TxAno.Text) = "" Then
            VBLibrary.VB6Methods.MsgBox6("Informe o Ano para a pesquisa", MsgBoxStyle.Information, "AVISO")
            TxAno.SetFocus()
            Exit Sub
        ElseIf Val(TxAno.Text) < 1800 Or Val(TxAno.Text) > 2100 Then
            VBLibrary.VB6Methods.MsgBox6("Ano informado inválido", MsgBoxStyle.Information, "AVISO")
            TxAno.SetFocus()
            Exit Sub
        End If

        ' A return above zero means the mask could not be read, so nothing is printed.
        If CR77Lib.oModObj.CR_fGetMascEdicao(4, "global", cgcmask, CGCFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(30, 16, "Crítica")
            Exit Sub
        End If
        If CR77Lib.oModObj.CR_fGetMascEdicao(5, "global", CEImask, CeiFormat) > 0 Then
            CR77Lib.oErr.CR_Msg(31, 16, "Crítica")
            Exit Sub
        End If

        ' Turns the format into a display pattern: each "@" becomes "X", backslashes are dropped
        ' and other characters are kept. For example "@@.@@@/@@@@-@@" becomes "XX.XXX/XXXX-XX".
        ' The loop stops at the first space or after 30 characters.
        For i = 1 To 30
            If Mid$(CGCFormat, i, 1) = " " Then
                Exit For
            ElseIf Mid$(CGCFormat, i, 1) = "@" Then
                sedtCGC = sedtCGC & "X"
            Else
                If Mid$(CGCFormat, i, 1) <> "\" Then
                    sedtCGC = sedtCGC & Mid$(CGCFormat, i, 1)
                End If
            End If
        Next i
        ' Same conversion for the CEI format, stopping at a space or after 30 characters.
        For i = 1 To 30
            If Mid$(CeiFormat, i, 1) = " " Then
                Exit For
            ElseIf Mid$(CeiFormat, i, 1) = "@" Then
                sEDTCEI = sEDTCEI & "X"
            Else
                If Mid$(CeiFormat, i, 1) <> "\" Then
                    sEDTCEI = sEDTCEI & Mid$(CeiFormat, i, 1)
                End If
            End If

        Next i

        ' The default cursor is restored on the normal exit and in TrataErro.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        sSelecao = ""
        ' Shared lookup tables match either the company-specific code or '' (records common to all
        ' companies).
        sSelecao = "{FICHAFINANC_HEADER.fihCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "' AND "
        sSelecao = sSelecao & "{TIPOFOLHA.tflCodEmpresa} in ['" & CR77Lib.P_EmpTpFolha & "', '']"
        sSelecao = sSelecao & " and {RUBRICA.rubCodEmpresa} in ['" & CR77Lib.P_EmpRubrica & "', '']"
        ' For year 2023 this gives payment dates from Date(2023,01,01) to Date(2023,12,31), both
        ' ends included.
        sSelecao = sSelecao & " and ({FICHAFINANC_HEADER.fihDataPagto} >= Date(" & CInt(Val(TxAno.Text)) & ",01,01)"
        sSelecao = sSelecao & " and {FICHAFINANC_HEADER.fihDataPagto} <= Date(" & CInt(Val(TxAno.Text)) & ",12,31))"
        ' IsNull keeps records that have no cargo row, so people without a cargo are still listed.
        sSelecao = sSelecao & " AND (IsNull({CES_CARGO.CodEmpresa}) OR {CES_CARGO.CodEmpresa} in ['" & CR77Lib.P_EmpCargo & "', ''])"
        sSelecao = sSelecao & " AND {LOTACAO.lotCodEmpresa} in ['" & CR77Lib.P_EmpLotac & "', '']"
        ' Option 0 adds no scope filter. The option buttons are mutually exclusive, so at most one
        ' of these blocks applies.
        If optOpc(1).Value = True Then
            sSelecao = sSelecao & " AND {FICHAFINANC_HEADER.fihNroFilial} = " & iNroFilial
        End If
        If optOpc(2).Value = True Then
            sSelecao = sSelecao & " AND {FICHAFINANC_HEADER.fihNroFilial} = " & iNroFilial & " and {FICHAFINANC_HEADER.fihCodLotacao} = '" & txLotac.Text & "'"
        End If
        If optOpc(3).Value = True Then
            ' The person code comes from B_BEN.P_opcCodPessoa. Form_Load enables this option only
            ' when that code is not -1.
            sSelecao = sSelecao & " AND {FICHAFINANC_HEADER.fihCodPessoa} =" & B_BEN.P_opcCodPessoa
        End If
        ' The benefit filter is added only when a benefit has been chosen. An empty code means all
        ' benefits.
        If txCodBenef.Text <> "" Then
            sSelecao = sSelecao & " AND {FICHAFINANC_DETALHE_BENEF.FINCODBENEFICIO} ='" & txCodBenef.Text & "'"
        End If

        sRestricao = CR77Lib.CR_GetSqlRelRestricao(CR77LibLogin.HSIS.CodEmpresa, "{FICHAFINANC_HEADER.fihNroFilial}", "{FICHAFINANC_HEADER.fihCodLotacao}", CType(CR77Lib.oModObj.CR_TipoRestricao, crEnumTipoRestricao))

        ' The access restriction is appended last, after all other conditions.
        sSelecao = sSelecao & sRestricao

        Report1.SelectionFormula = sSelecao
        ' The number passed as the second argument is the formula slot. Slots 0 to 3 are always
        ' set, and slot 4 is set only for export.
        Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
        Report1.SetFormula("DtCompetAux= '" & CInt(Val(TxAno.Text)) & "'", 1)

        ' chkPagColab takes priority. NvPgLotac is 2 when it is checked, otherwise 1 when
        ' ChkNvPagLotac is checked, otherwise 0.
        If chkPagColab.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            Report1.SetFormula("NvPgLotac = 2", 2)
        ElseIf ChkNvPagLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            Report1.SetFormula("NvPgLotac = 1", 2)
        Else
            Report1.SetFormula("NvPgLotac = 0", 2)
        End If
        If ChkQbrLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            Report1.SetFormula("QbrLotacao = 1", 3)
        Else
            Report1.SetFormula("QbrLotacao = 0", 3)
        End If

        FileDialog1 = New VBLibrary.VB6CommonDialog

        If chkArquivo.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            FileDialog1.DialogTitle = "Salva como"
            FileDialog1.InitDir = CR77LibLogin.HSIS.DiretorioTemp
            FileDialog1.Filter = "(*.csv)|*.csv"
            FileDialog1.FileName = "RelBenef"
            ' With CancelError set, cancelling the save dialog raises an error. Control then goes
            ' to TrataErro and nothing is exported.
            FileDialog1.CancelError = True
            ' Action 2 opens the dialog in save mode.
            FileDialog1.Action = 2

            arquivo = FileDialog1.FileName
            Report1.SetFormula("ExpArquivo = 1", 4)
            Report1.Destination = CRRelMgr80.crExpDestinationType.crEDestinationDisk
            Report1.PrintFileName = arquivo
            Report1.PrintFormatType = CRRelMgr80.crExpFormatType.crEFCommaSepValues
        Else
            ' Only the print path adds the subreport, and it gets the same selection formula as
            ' the main report.
            Dim oSubRel As New CRRelMgr80.CRSubRelatorio
            oSubRel.SeletionFormula = ""
            oSubRel.SeletionFormula = sSelecao
            oSubRel.Nome = "SubBenef.rpt"
            Report1.AddSubRelatorio(oSubRel)
        End If

        ' The report file name must be set before either Exporta or Action runs.
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rrffbn", False, 0)

        If chkArquivo.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            ' On failure, the error code and message stored by the report manager are shown to the
            ' user.
            If Report1.Exporta(False) = False Then
                i = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
            End If
        Else
            If Report1.Action(1) = False Then
                i = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
            End If
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:

        ' Known report error numbers map to specific messages. All other errors go to the generic
        ' handler.
        Select Case Err.Number
            Case 20504 : CR77Lib.oErr.CR_Msg(218, 64, "Impressão")
            Case 20506 : CR77Lib.oErr.CR_Msg(216, 64, "Impressão")
            Case 20510 : CR77Lib.oErr.CR_Msg(217, 64, "Impressão")
            Case 20515 : CR77Lib.oErr.CR_Msg(219, 64, "Impressão")
            Case 20533 : CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Impressão")
            Case Else : CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Impressão")
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub chkBenefEspecifico_Click() Handles chkBenefEspecifico.Click
        ' Unchecking clears the chosen benefit, so sImprime adds no benefit filter.
        If chkBenefEspecifico.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            txCodBenef.Text = ""
            txDenomBenef.Text = ""
            frBenefEspecifico.Enabled = False
        Else
            frBenefEspecifico.Enabled = True
        End If
    End Sub
    'Carrega opcao da quebra por lotacao
    Private Sub ChkQbrLotac_Click() Handles ChkQbrLotac.Click
        ' Paging by lotação is offered only together with the lotação break. Turning the break off
        ' also unchecks it.
        If ChkQbrLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            ChkNvPagLotac.Enabled = True
        Else
            ChkNvPagLotac.Enabled = False
            ChkNvPagLotac.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        End If

    End Sub
    'Ativar picklist
    Private Sub cmdPlst_Click(ByRef Index As Short)

        ' The cursor is reset in PL1_Change or PL1_TrapError once the picklist answers.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        ' The index is echoed back as Indice in PL1_Change and decides which fields get the
        ' result.
        PL1.Indice = Index

        Select Case Index
            Case 0 : With PL1
                    .Tipo = CRPLst80.crEnumTipoPickList.crLotac
                    .Titulo = "Lotação"
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    ' Limits the lotação list to the current branch and to the user's access
                    ' restriction.
                    .Restricao = CR77Lib.oModObj.CR_TipoRestricao
                    .UserGrupo = CR77LibLogin.HSIS.UsrNivel
                    .UserID = CR77LibLogin.HSIS.UsrNome
                End With

            Case 1 : With PL1
                    .Tipo = CRPLst80.crEnumTipoPickList.crTabela
                    .Titulo = "Benefícios"
                    .Campo1 = "bnfCodBeneficio"
                    .Campo2 = "bnfDenominacao"
                    ' Lists only this company's benefits whose bnfHabilitado is 0 or null.
                    .Sql = "BENEFICIO WHERE bnfCodEmpresa='" & CR77Lib.P_EmpBenef & "' AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
                    .SqlOrdCod = "bnfCodbeneficio ASC"
                End With

        End Select

        PL1.Ativa()
    End Sub

    'CRTBAR1 (BARRA DE  TOOL)
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        ' The toolbar reports the clicked button through its Key. Other keys are ignored.
        Select Case button.Key
            Case "IMPRIME" : Call sImprime()
            Case "SAI" : VBLibrary.VB6Methods.Unload6(Me)
        End Select
        Exit Sub

TrataErro:

        ' Errors raised by sImprime are handled inside sImprime itself.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Exit Sub

    End Sub
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)

        lblLotacao.Caption = ""
        TxAno.Text = ""

        ' -1 means no person was preselected, so the single-person option stays disabled.
        ' Otherwise it is enabled and selected at load.
        If B_BEN.P_opcCodPessoa = -1 Then
            optOpc(3).Enabled = False
        Else
            optOpc(3).Enabled = True
            optOpc(3).Value = True
        End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
    Private Sub optOpc_Click(ByRef Index As Short)
        ' Any change of option clears the chosen lotação. The lotação lookup is enabled only for
        ' option 2.
        cmdPlst(0).Enabled = False

        txLotac.Text = ""
        lblLotacao.Caption = ""

        If optOpc(2).Value = True Then
            cmdPlst(0).Enabled = True
        End If
    End Sub
    'Recebe retornos da picklist
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' A false status means no selection was made. Only the benefit fields are cleared, and a
        ' previously chosen lotação is kept.
        If Status = False Then
            If Indice = 1 Then
                txCodBenef.Text = ""
                txDenomBenef.Text = ""
            End If
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            Exit Sub
        End If

        Select Case Indice
            Case 0
                txLotac.Text = PL1.Retorno1
                lblLotacao.Caption = PL1.Retorno2
            Case 1
                txCodBenef.Text = PL1.Retorno1
                txDenomBenef.Text = PL1.Retorno2
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    'Recebe erro do PL
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim Resposta As Short

        ' Tipo is passed through to the error display, and the returned answer is not used.
        Resposta = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
End Class
