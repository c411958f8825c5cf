' Maintains the value bands (faixas) of a table chosen by company scope, table code and validity
' dates. The user picks the global or company scope, types a code and dates or picks them from
' PL1, and cmdBusca_Click loads every band into the TWTbFx tree through oTbFx. Clicking a band
' node calls sMostraTela, which reads that single band into the text boxes. Typing in a band field
' switches to edit mode, and cmdOper_Click(4) validates and saves. Shared state ties this
' together: lfModoEdicao, the lfLoading and lfTbVz guards that mute Change handlers, the selected
' node and band, and the module values F_sEmpTabela, F_sCodTab and AT_dDtIniVig, which are copied
' into oTbFx before each of its operations.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77TabFaixas
    Inherits VB6Form

#Region " Variaveis de Form "

    Dim lfCancela As Short
    ''' <summary>
    ''' Pending-edit mode: 0 none, 1 including a new band (set by sMostraTela(1)), 2 editing the
    ''' shown band (set by the field Change handlers). Any nonzero value makes navigation actions
    ''' offer to save first, and Salva receives it as is.
    ''' </summary>
    Dim lfModoEdicao As Short
    ''' <summary>
    ''' Raised by sMostraTela(2) and left raised until sMostraTela next reaches its display tail or
    ''' case 3, so band fields edited on a cleared form do not enter edit mode.
    ''' </summary>
    Dim lfTbVz As Short
    ''' <summary>
    ''' Raised while code writes into text boxes, so the Change handlers and txDenom_Change ignore
    ''' those programmatic updates.
    ''' </summary>
    Dim lfLoading As Short
    ''' <summary>
    ''' Set once a search has run; while set, switching scope in optModo_Click clears the band area
    ''' through lsEscondeFrame.
    ''' </summary>
    Dim lfFrameOpen As Short

    ''' <summary>
    ''' 0 when a search is about to create a new table, 1 once an existing table is opened or a band
    ''' is saved.
    ''' </summary>
    Dim fModoAbre As Short

    ''' <summary>
    ''' Privilege indicator read in Form_Load and passed to CR_f76ChecaUsrPriv before include,
    ''' delete, table delete and print.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Data object for headers and bands; callers set company, code and start date before each call
    ''' and read the outcome from .Retorno, where 0 is the success value tested throughout.
    ''' </summary>
    Dim oTbFx As New oTabFaixaValorB
    ''' <summary>
    ''' Index of the selected band node in TWTbFx, or -1 when none; sMostraTela uses it to reselect
    ''' the node after redisplay.
    ''' </summary>
    Dim liNoAtual As Short
    ''' <summary>
    ''' Band number taken from the clicked node's Tag; it keys both the single-band read in
    ''' sMostraTela and ExcluiFaixa.
    ''' </summary>
    Dim liNroFaixa As Short
#End Region

#Region " Construtor "
    ''' <summary>
    ''' Groups the designer buttons and option buttons into control arrays so handlers can address
    ''' them as cmdOper(n) and optModo(n).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdOper = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdOper_002, cmdOper_001, cmdOper_003, cmdOper_004})
        optModo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optModo_001, optModo_000})
        Me.ObjectIsInitializing = False
    End Sub
#End Region

#Region " Form_Load "
    ''' <summary>
    ''' Connects oTbFx to the session database, loads the privilege indicator, starts in global
    ''' scope with no pending edit and no selected node, then clears the screen.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        ' From here on any failing statement is skipped and execution continues with the next one.
        On Error Resume Next
        Me.Icon = FMDI.Icon
        lsUsrPrivInd = B_BEN.B_Priv.TabFxBen

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        Me.Top = 45
        Me.Left = 45
        oTbFx.BD = HSIS.BDConexao
        oTbFx.TipoBanco = HSIS.BDClasse
        ' The band frame stays disabled until a search or a redisplay enables it.
        frFaixas.Enabled = False

        optModo(0).Value = True
        lfModoEdicao = 0
        lfFrameOpen = 0
        liNoAtual = -1

        ' Case 2 clears the fields and the tree and leaves only cmdOper(1) enabled.
        Call sMostraTela(2)
    End Sub
#End Region


#Region " Form_Unload "
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region


#Region " Form_QueryUnload "
    ''' <summary>
    ''' With a pending edit the user is asked to save; on Yes the save runs and the close is
    ''' cancelled so the result stays visible, while any other answer lets the form close and drops
    ''' the edit.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        Dim lim As Short
        Dim liRetorno As Short
        If lfModoEdicao Then
            liRetorno = oErr.CR_Msg(1, 36, "Aviso")
            If liRetorno = MsgBoxResult.Yes Then
                lim = 4
                Call cmdOper_Click(lim)
                Cancel = True
            End If
        End If
    End Sub
#End Region


#Region " Controles do Form "

#Region " Seleção da Modalidade - Global ou Local "
    ''' <summary>
    ''' Settles any pending edit (Yes saves, otherwise sMostraTela(4) reloads the stored band),
    ''' clears an open band area, then sets the scope company used by searches, the picklist and
    ''' every oTbFx call.
    ''' </summary>
    Private Sub optModo_Click(ByRef Index As Short)
        Dim liRetorno As Short
        Dim lim As Short
        If lfModoEdicao Then
            liRetorno = oErr.CR_Msg(1, 36, "Aviso")
            If liRetorno = MsgBoxResult.Yes Then
                lim = 4
                Call cmdOper_Click(lim)
            Else
                lim = 4
                Call sMostraTela(lim)
            End If
        End If
        If lfFrameOpen Then
            lsEscondeFrame()
        End If


        ' Option 0 selected gives the literal company code "000" and option 1 selected gives
        ' HSIS.CodEmpresa; each branch also covers the case where the clicked option is not the
        ' selected one.
        If Index = 0 Then
            If optModo(0).Value Then
                F_sEmpTabela = "000"
            Else
                F_sEmpTabela = HSIS.CodEmpresa
            End If
        Else
            If optModo(1).Value Then
                F_sEmpTabela = HSIS.CodEmpresa
            Else
                F_sEmpTabela = "000"
            End If
        End If

    End Sub

#End Region


#Region " Busca da Tabela de Faixas "
    ''' <summary>
    ''' Validates the code and both dates, looks up the table name for the current scope, then
    ''' either offers to create the table or builds the band tree. Validation failures show a
    ''' message, move focus and leave the form unchanged.
    ''' </summary>
    Private Sub cmdBusca_Click() Handles cmdBusca.Click
        Dim liRetorno As Short
        Dim lim As Short
        Dim lOk As Short
        Me.WindowState = FormWindowState.Normal

        If lfModoEdicao Then
            liRetorno = oErr.CR_Msg(1, 36, "Aviso")
            If liRetorno = MsgBoxResult.Yes Then
                lim = 4
                Call cmdOper_Click(lim)
            Else
                lim = 4
                Call sMostraTela(lim)
            End If
        End If
        If txCodTab.Text = "" Then
            liRetorno = oErr.CR_Msg(120, 16, "Crítica")
            txCodTab.SetFocus()
            Exit Sub
        End If
        If Not VB6Methods.IsDate6(txeDtIni.Text) Then
            liRetorno = oErr.CR_Msg(22, 16, "Crítica")
            txeDtIni.SetFocus()
            Exit Sub
        End If
        ' The start and end dates are stored as day/month/year text in AT_dDtIniVig and
        ' AT_dDtFimVig, which later oTbFx calls read.
        AT_dDtIniVig = VB6Methods.Format6(txeDtIni.Text, "dd/mm/yyyy", 0, 0)

        If Not VB6Methods.IsDate6(txedtFim.Text) Then
            liRetorno = oErr.CR_Msg(22, 16, "Crítica")
            txedtFim.SetFocus()
            Exit Sub
        End If
        AT_dDtFimVig = VB6Methods.Format6(txedtFim.Text, "dd/mm/yyyy", 0, 0)

        ' Only errors raised from the lookup onward reach Erro_handler; the validation steps above
        ' run without it.
        On Error GoTo Erro_handler

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oREMObj

            .REM_CodEmpTabela = F_sEmpTabela
            ' An empty returned name is treated as no table with this code in this scope.
            F_sNomeTabela = .REM_fExisteTabelaBen(txCodTab.Text)

        End With
        frFaixas.Enabled = True

        ' New table: on Yes the denomination is cleared, lsCriaSet builds a tree holding only the
        ' root, and cmdOper_Click(1) opens include mode so the user types a name and a first band.
        If F_sNomeTabela = "" Then

            liRetorno = oErr.CR_Msg(122, 36, "Abertura")

            If liRetorno = MsgBoxResult.Yes Then
                txDenom.Text = ""
                fModoAbre = 0
                lOk = lsCriaSet()
                lim = 1
                Call cmdOper_Click(lim)

                txDenom.SetFocus()
            Else
                txCodTab.SetFocus()
            End If

        Else

            ' lfLoading is raised while the found name is written, so txDenom_Change skips copying
            ' it back into F_sNomeTabela.
            fModoAbre = 1
            lfLoading = True
            txDenom.Text = F_sNomeTabela
            lfLoading = False

            ' lsCriaSet returns False when the header exists but no band is stored for these
            ' dates, or on error, so the user is offered include mode. When it returns True,
            ' sMostraTela(0) matches no case and goes straight to showing the selected band.
            If Not lsCriaSet() Then
                liRetorno = oErr.CR_Msg(122, 36, "Abertura")
                If liRetorno = MsgBoxResult.Yes Then
                    lim = 1
                    Call cmdOper_Click(lim)
                    txNrofx.SetFocus()
                End If
            Else
                lim = 0
                Call sMostraTela(lim)
            End If

        End If

        ' Set even when the user declined to create the table.
        lfFrameOpen = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_handler:
        oErr.CR_TrataErros(VB.Err.Number, ErrorToString(), 0, "Busca Tabela de Faixas")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
#End Region

#Region " Exclusão de Tabela "
    ''' <summary>
    ''' Deletes a whole table after a privilege check and a confirmation. The modal
    ''' f77TabFaixaExclusao runs first; F_fExclTab is read once it closes, 0 aborts, and any other
    ''' value is passed to ExcluiTabela.
    ''' </summary>
    Private Sub cmdExcTab_Click() Handles cmdExcTab.Click
        Dim liRetorno As Short

        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PrivAcesso.pExclusao, 0) Then
            Exit Sub
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        On Error GoTo Erro_handler

        liRetorno = oErr.CR_Msg(12, 292, "Exclusão")

        If liRetorno = MsgBoxResult.Yes Then
            f77TabFaixaExclusao.Show(1)
            VB6Methods.DoEvents6()
            If F_fExclTab = 0 Then
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            With oTbFx
                .CodEmpresa = F_sEmpTabela
                .CodTabela = F_sCodTab
                .DtInicVigencia = AT_dDtIniVig

                ' On Retorno 0 the deletion is audited and the screen and denomination are
                ' cleared; any other value leaves the screen as it was.
                .ExcluiTabela(F_fExclTab)
                If .Retorno = 0 Then
                    oAudit.CR_Registra("Tabela de Faixa de Valores/Exclui Tabela/Tabela: " & F_sCodTab)
                    Call sMostraTela(2)

                    txDenom.Text = ""
                End If
            End With

        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_handler:
        liRetorno = VB.Err.Number
        oErr.CR_TrataErros(VB.Err.Number, ErrorToString(), 0, "Exclusão da Tabela")
        ' The routine ends here after the error is reported, and the pointer is reset.
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region

#Region " Tratamento de Toolbar "
    ''' <summary>
    ''' Only the "SAI" and "IMPRIME" keys act; any other key is ignored, and errors are shown
    ''' through CR_ExibeErros.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_Handler
        Select Case button.Key
            Case "SAI" : VB6Methods.Unload6(Me)
            Case "IMPRIME" : Call sImprime()

        End Select
        Exit Sub

Erro_Handler:
        Dim liRetorno As Short
        liRetorno = oErr.CR_ExibeErros(VB.Err.Number, VB.Err.Description, 16, "Operação", 0)
    End Sub
#End Region

#Region " Impressão "
    ''' <summary>
    ''' Requires print privilege, opens f77TabFaixaImprime without blocking this form, and yields
    ''' with DoEvents6 before refreshing.
    ''' </summary>
    Private Sub sImprime()

        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PrivAcesso.pImprime, 0) Then
            Exit Sub
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        f77TabFaixaImprime.Show(0)
        VB6Methods.DoEvents6()
        Me.Refresh()
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

#End Region


#Region " cmdOper_click "
    ''' <summary>
    ''' Dispatcher for the band buttons: 0 closes, 1 include, 2 delete band, 3 cancel, 4 save. Other
    ''' handlers call it with 4 to save a pending edit, so every rule in case 4 also applies to
    ''' those prompts.
    ''' </summary>
    Private Sub cmdOper_Click(ByRef Index As Short)
        Dim liRetorno As Short
        Dim lim As Short

        On Error GoTo Erro_cmdOper
        Select Case Index

            Case 0 : VB6Methods.Unload6(Me)
            Case 1   'Inclui
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PrivAcesso.pInclui, 0) Then
                    Exit Sub
                End If

                lim = 1
                Call sMostraTela(lim)
            ' Deletes the selected band liNroFaixa, rebuilds the tree, and deletes the header
            ' through ExcluiTabela(0) once SeTabelaTemFaixas reports no remaining bands.
            Case 2  'Exclui
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PrivAcesso.pExclusao, 0) Then
                    Exit Sub
                End If

                liRetorno = oErr.CR_Msg(12, 292, "Exclusão")

                If liRetorno = MsgBoxResult.Yes Then
                    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                    With oTbFx
                        .CodEmpresa = F_sEmpTabela
                        .CodTabela = F_sCodTab
                        .DtInicVigencia = AT_dDtIniVig
                        .NroFaixa = liNroFaixa

                        .ExcluiFaixa()
                        If .Retorno = 0 Then
                            Call oAudit.CR_Registra("Tabela de Valores/Exclui/Faixa: " & F_sCodTab & "-" & CStr(liNroFaixa))
                            liRetorno = lsCriaSet()
                            If Not .SeTabelaTemFaixas Then
                                .ExcluiTabela(0)
                            End If

                        End If
                    End With
                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                End If   'fim if show mesage

                ' Runs whatever the answer was; the delete button comes back only when a band node
                ' is clicked.
                cmdOper(2).Enabled = False


            Case 3  'Cancela
                lim = 4
                Call sMostraTela(lim)
            Case 4  'Salva
                ' Without include privilege the pending edit is dropped by reloading the stored
                ' band.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PrivAcesso.pInclui, 0) Then
                    lim = 4
                    Call sMostraTela(lim)
                    Exit Sub
                End If
                If lfModoEdicao = 0 Then
                    Exit Sub
                End If
                If Trim(F_sNomeTabela) = "" Then
                    liRetorno = oErr.CR_Msg(120, 16, "Crítica")
                    txDenom.SetFocus()
                    Exit Sub
                End If
                ' The band number must be filled only in include mode; in edit mode the field is
                ' locked, but its content is still checked as numeric below.
                If lfModoEdicao = 1 And Trim(txNrofx.Text) = "" Then
                    liRetorno = oErr.CR_Msg(124, 16, "Crítica")
                    txNrofx.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsNumeric6(txNrofx.Text) Then
                    liRetorno = oErr.CR_Msg(168, 16, "Crítica")
                    txNrofx.SetFocus()
                    Exit Sub
                End If
                ' Rejects an empty upper limit or the exact text "0".
                If Trim(txlimSup.Text) = "" Or txlimSup.Text = "0" Then
                    liRetorno = oErr.CR_Msg(125, 16, "Crítica")
                    txlimSup.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsNumeric6(txlimSup.Text) Then
                    liRetorno = oErr.CR_Msg(168, 16, "Crítica")
                    txlimSup.SetFocus()
                    Exit Sub
                End If
                ' Fix drops the fraction before the comparison: 99999999999.99 gives 99999999999
                ' and passes, while 100000000000 is rejected.
                If Fix(txlimSup.Text) > 99999999999.0 Then
                    liRetorno = oErr.CR_Msg(482, 16, "Crítica")
                    txlimSup.SetFocus()
                    Exit Sub
                End If

                ' A blank multiplier or divisor defaults to 1 with two decimals, so both factors
                ' are always numeric before they are checked.
                If Trim(txMult.Text) = "" Then
                    txMult.Text = VB6Methods.Format6(1, "#,##0.00", 0, 0)
                End If

                If Trim(txDiv.Text) = "" Then
                    txDiv.Text = VB6Methods.Format6(1, "#,##0.00", 0, 0)
                End If
                If Not VB6Methods.IsNumeric6(txMult.Text) Then
                    liRetorno = oErr.CR_Msg(168, 16, "Crítica")
                    txMult.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsNumeric6(txDiv.Text) Then
                    liRetorno = oErr.CR_Msg(168, 16, "Crítica")
                    txDiv.SetFocus()
                    Exit Sub
                End If
                ' Addition and deduction values get no default and must already be numeric.
                If Not VB6Methods.IsNumeric6(txAgreg.Text) Then
                    liRetorno = oErr.CR_Msg(168, 16, "Crítica")
                    txAgreg.SetFocus()
                    Exit Sub
                End If
                If Not VB6Methods.IsNumeric6(txDed.Text) Then
                    liRetorno = oErr.CR_Msg(168, 16, "Crítica")
                    txDed.SetFocus()
                    Exit Sub
                End If
                ' A blank ceiling becomes 99999999999.99, whose integer part equals the limit
                ' tested below and therefore passes.
                If Trim(txTeto.Text) = "" Then
                    txTeto.Text = VB6Methods.Format6(99999999999.99, "#,##0.00", 0, 0)
                End If
                If Not VB6Methods.IsNumeric6(txTeto.Text) Then
                    liRetorno = oErr.CR_Msg(168, 16, "Crítica")
                    txTeto.SetFocus()
                    Exit Sub
                End If
                If Fix(txTeto.Text) > 99999999999.0 Then
                    liRetorno = oErr.CR_Msg(482, 16, "Crítica")
                    txTeto.SetFocus()
                    Exit Sub
                End If
                ' A blank day count becomes 99999999, the largest value the check below accepts.
                If Trim(TxDias.Text) = "" Then
                    TxDias.Text = 99999999
                End If
                If Not VB6Methods.IsNumeric6(TxDias.Text) Then
                    liRetorno = oErr.CR_Msg(168, 16, "Crítica")
                    TxDias.SetFocus()
                    Exit Sub
                End If
                If Fix(TxDias.Text) > 99999999 Then
                    liRetorno = oErr.CR_Msg(482, 16, "Crítica")
                    TxDias.SetFocus()
                    Exit Sub
                End If

                With oTbFx
                    .CodEmpresa = F_sEmpTabela
                    .CodTabela = F_sCodTab
                    .DtInicVigencia = AT_dDtIniVig

                    ' Result 1 shows message 123 and keeps focus on the upper limit; result 2
                    ' keeps focus without a message here; any other result lets the save continue.
                    liRetorno = .FxForaDeOrdem(txNrofx.Text, txlimSup.Text)

                    If liRetorno = 1 Then
                        liRetorno = oErr.CR_Msg(123, 16, "Crítica")
                        txlimSup.SetFocus()
                        Exit Sub
                    ElseIf liRetorno = 2 Then
                        txlimSup.SetFocus()
                        Exit Sub
                    End If


                    ' The table header is written with the denomination before the band itself;
                    ' False stops the save without changing the mode.
                    If Not .SalvaHdrTab(F_sNomeTabela) Then
                        Exit Sub
                    End If

                    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                    .NroFaixa = Val(txNrofx.Text)
                    .DtFimVigencia = AT_dDtFimVig
                    .ValorLimiteSup = txlimSup.Text
                    .FatorMultiplic = txMult.Text
                    .FatorDivisao = txDiv.Text
                    .ValorSoma = txAgreg.Text
                    .ValorDeduzir = txDed.Text
                    .NomeFaixa = txNomeFaixa.Text
                    .Teto = txTeto.Text
                    .Dias = Val(TxDias.Text)

                    ' Retorno above 2 is shown as a message code; any other nonzero value,
                    ' negatives included, stops silently with the edit still pending.
                    .Salva(lfModoEdicao)

                    If .Retorno > 2 Then
                        liRetorno = oErr.CR_Msg(.Retorno, 16, "Salva")
                        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                        Exit Sub

                    ElseIf .Retorno <> 0 Then
                        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                        Exit Sub
                    End If

                End With
                ' The audit text says "Inclui" for mode 1 and "Edita" otherwise.
                oAudit.CR_Registra("Tabela de Valores/" & If(lfModoEdicao = 1, "Inclui", "Edita") & "/Faixa: " & F_sCodTab & "-" & txNrofx.Text)
                fModoAbre = 1  ' Mantendo a tabela aberta
                ' sMostraTela(3) still sees the old mode, so an include rebuilds the tree before
                ' the mode is reset to 0.
                lim = 3
                Call sMostraTela(lim)
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        End Select
        Exit Sub

' A delete error is reported and the routine ends; a save error is reported and then cancel runs
' through index 3, which reloads the stored band and clears the pending edit. Errors in other
' cases only reset the pointer.
Erro_cmdOper:
        Select Case Index
            Case 2
                liRetorno = oErr.CR_TrataErros(VB.Err.Number, ErrorToString(), 0, "Exclusão")
                Exit Sub
            Case 4
                liRetorno = oErr.CR_TrataErros(VB.Err.Number, ErrorToString(), 0, "Atualização")
                lim = 3
                Call cmdOper_Click(lim)
        End Select
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

#End Region


#End Region

#Region " Picklist Tabela "
    ''' <summary>
    ''' Settles any pending edit, clears the screen and the header inputs, then opens PL1 on the
    ''' header and band tables of the current scope. The hourglass stays on until PL1_Change or
    ''' PL1_TrapError resets it.
    ''' </summary>
    Private Sub cmdPlist_Click() Handles cmdPlist.Click
        Dim lsSql As String = ""
        Dim liRetorno As Short
        Dim lim As Short


        If lfModoEdicao Then
            liRetorno = oErr.CR_Msg(1, 36, "Aviso")
            If liRetorno = MsgBoxResult.Yes Then
                lim = 4
                Call cmdOper_Click(lim)
            Else
                lim = 4
                Call sMostraTela(lim)
            End If
        End If

        lim = 2
        Call sMostraTela(lim)
        TWTbFx.Nodes.Clear()


        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        F_dPLDataIni = ""
        F_dPLDataFim = ""
        txeDtIni.Mask = ""
        txedtFim.Mask = ""
        txDenom.Text = ""
        txeDtIni.Text = ""
        txedtFim.Text = ""
        txCodTab.Text = ""

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Tipo = CRPLst80.crEnumTipoPickList.crPLTabela
            .Titulo = "Tabela de Faixas de Valores"
            .TituloCol1 = "Cód"
            .TituloCol2 = "Descrição"
            .TituloCol3 = "Ini. Vig."
            .TituloCol4 = "Fim Vig."
            ' Database class 0 takes the bracketed column name; every other class takes the plain
            ' name.
            If HSIS.BDClasse = 0 Then
                .Campo1 = "DISTINCT [btfCodTabela]"
            Else
                .Campo1 = "DISTINCT btfCodTabela"
            End If
            .Campo2 = "bthDenominacao"
            .Campo3 = "btfDtInicVigencia"
            .Campo4 = "btfDtFimVigencia"

            lsSql = "BNF_TABELA_HEADER, BNF_TABELA_FAIXA "

            ' Single quotes in the company code are doubled so the value stays inside the quoted
            ' SQL literal.
            lsSql = lsSql & " WHERE bthCodEmpresa ='" & Replace(F_sEmpTabela, "'", "''") & "'"
            lsSql = lsSql & " AND bthCodEmpresa=btfCodEmpresa"
            lsSql = lsSql & " AND bthCodtabela=btfCodTabela"
            .Sql = lsSql
            ' Codes come out ascending and, within a code, the latest start date first.
            .SqlOrdCod = "ORDER BY btfCodtabela ASC, btfDtInicVigencia DESC"

            .SqlOrdAlfa = ""
            .Ativa()
        End With


    End Sub
#End Region

#Region " picklist.change "
    ''' <summary>
    ''' A confirmed pick fills the code, denomination and dates and then runs the same search as the
    ''' button. F_sCodTab is assigned only in txCodTab_Change within this form.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            txCodTab.Text = PL1.Retorno1
            txDenom.Text = PL1.Retorno2
            txeDtIni.Text = PL1.Retorno3
            txedtFim.Text = PL1.Retorno4
            Call cmdBusca_Click()
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
#End Region

#Region " PL.trapeerror"
    ''' <summary>
    ''' Picklist errors are reported and the hourglass left by cmdPlist_Click is cleared.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim liRetorno As Short
        liRetorno = oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

#End Region

#Region " Mostra Tabela de Faixas "
    ''' <summary>
    ''' The root has no parent, so clicking it clears the band fields and drops the selection. A
    ''' band node gives its Tag, the band number written by lsCriaSet, to liNroFaixa before the band
    ''' is displayed and its deletion enabled.
    ''' </summary>
    Private Sub TWTbFx_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWTbFx.NodeClick

        If Node.Parent Is Nothing Then
            sLimpaFaixas()
            liNoAtual = -1

        Else

            liNoAtual = Node.Index
            liNroFaixa = Node.Tag
            Call sMostraTela(0)
            cmdOper(2).Enabled = True
        End If

    End Sub
#End Region


#Region "Cria set do arvore "
    ''' <summary>
    ''' Rebuilds TWTbFx as a root plus one child per stored band, read with MontaSet in TotalSet
    ''' mode and walked with LeProximo until Retorno turns nonzero. Returns True only when at least
    ''' one band exists; in that case the first band is selected and shown through TWTbFx_NodeClick.
    ''' </summary>
    Private Function lsCriaSet() As Boolean
        Dim loNode As VBLibrary.VB6Node
        Dim lsChave As String = ""
        Dim lsChaveFaixa As String = ""

        On Error GoTo Erro_handler

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With TWTbFx

            .Nodes.Clear()

            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText      'era 7 cod vb6
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual   '1 cod vb6
            .ImageList = MDIBenef.ImageList1
            .Indentation = 2

            ' This root key is the parent key each band node is added under.
            lsChave = "Root"
            ' Adiciona node raiz

            loNode = TWTbFx.Nodes.Add(Nothing, 2, lsChave, "Tabela: " & F_sCodTab, 0, 0)
            loNode.Image = 8
            loNode.Expanded = True
        End With

        Dim lfAchou As Boolean
        lfAchou = True

        liNoAtual = -1

        With oTbFx
            .CodEmpresa = F_sEmpTabela
            .CodTabela = F_sCodTab
            .DtInicVigencia = AT_dDtIniVig
            .TotalSet = True
            .MontaSet()
            ' A nonzero Retorno from the first read means no bands, and the loop then never runs.
            If .Retorno Then lfAchou = False
            Do While .Retorno = 0
                ' Band 3 gets key "R3", text "Faixa: 3" and Tag 3. A repeated band number would
                ' repeat the key, which Nodes.Add rejects with an error that ends in Erro_handler.
                lsChaveFaixa = "R" & CStr(.NroFaixa)
                loNode = TWTbFx.Nodes.Add(lsChave, 4, lsChaveFaixa, "Faixa: " & CStr(.NroFaixa), 0, 0)
                loNode.Image = 13
                loNode.Tag = .NroFaixa
                loNode.Expanded = True
                .LeProximo()
            Loop
        End With


        ' loNode is the last band added; with bands 1, 2 and 3 it is R3, and FirstSibling gives
        ' R1, whose index becomes liNoAtual.
        If lfAchou Then
            liNoAtual = loNode.FirstSibling.Index
            TWTbFx.SelectedItem = TWTbFx.Nodes.Item(liNoAtual)
            TWTbFx.SetFocus()
            loNode = TWTbFx.Nodes.Item(liNoAtual)
            Call TWTbFx_NodeClick(loNode)
        End If

        lsCriaSet = lfAchou

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Function

Erro_handler:
        oErr.CR_TrataErros(VB.Err.Number, ErrorToString(), 0, "Montagem das Faixas")
        lsCriaSet = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Function
#End Region

#Region "Esconde frame com tabela  "
    ''' <summary>
    ''' Closes the band area: disables the frame, empties the tree, clears the dates and the
    ''' denomination, and resets the band fields to their defaults of 1 for the factors and 0 for
    ''' sums and days. The code box keeps its text. lfLoading keeps F_sNomeTabela unchanged while
    ''' the denomination is cleared.
    ''' </summary>
    Private Sub lsEscondeFrame()
        On Error Resume Next

        frFaixas.Enabled = False
        TWTbFx.Nodes.Clear()
        liNoAtual = -1

        lfLoading = True

        txeDtIni.Mask = ""
        txedtFim.Mask = ""
        txeDtIni.Text = ""
        txedtFim.Text = ""
        txDenom.Text = ""

        txNrofx.Text = ""
        txlimSup.Text = ""
        txMult.Text = 1
        txDiv.Text = 1
        txAgreg.Text = 0
        txDed.Text = 0
        txTeto.Text = ""
        TxDias.Text = 0
        txNomeFaixa.Text = ""

        lfLoading = 0
        lfFrameOpen = 0
        txCodTab.SetFocus()

    End Sub
#End Region


#Region "Limpa Faixas"
    ''' <summary>
    ''' Resets the band fields to their defaults without touching the mode and disables band
    ''' deletion; lfLoading ends at 0 whatever it was on entry.
    ''' </summary>
    Private Sub sLimpaFaixas()
        lfLoading = True
        txNrofx.Text = ""
        txlimSup.Text = ""
        txMult.Text = 1
        txDiv.Text = 1
        txAgreg.Text = 0
        txDed.Text = 0
        txTeto.Text = ""
        TxDias.Text = 0
        txNomeFaixa.Text = ""
        cmdOper(2).Enabled = False

        lfLoading = 0
    End Sub
#End Region


#Region "sMostraTela retira campos do texto "

    ''' <summary>
    ''' Drives screen state. Case 1 prepares a blank band and case 2 clears everything, and both
    ''' return early. Cases 4 and 3 reset the buttons and the mode and then fall into the display
    ''' tail. Any other value, such as 0, goes straight to the tail, which rereads band liNroFaixa
    ''' from storage.
    ''' </summary>
    Private Sub sMostraTela(ByRef pOper As Short)
        Dim liRet As Short

        On Error GoTo Erro_handler

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = True
                cmdOper(3).Enabled = True
                cmdOper(2).Enabled = False

                ' The mode is set before the fields are rewritten, so their Change handlers, which
                ' act only when the mode is not 1, leave it at 1.
                lfModoEdicao = 1


                With oTbFx
                    .CodEmpresa = F_sEmpTabela
                    .CodTabela = F_sCodTab
                    .DtInicVigencia = AT_dDtIniVig
                    ' The new band number comes from NroProxFaixa for the current company, code
                    ' and start date.
                    txNrofx.Text = .NroProxFaixa
                End With


                txlimSup.Text = ""
                txMult.Text = 1
                txDiv.Text = 1
                txAgreg.Text = 0
                txDed.Text = 0
                txTeto.Text = ""
                TxDias.Text = 0
                txNomeFaixa.Text = ""

                ' The band number is editable only in include mode; the display tail locks it
                ' again.
                txNrofx.Enabled = True

                txNrofx.SetFocus()
                cmdExcTab.Enabled = False
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

                Exit Sub

            Case 2  ' Limpar
                lfTbVz = True
                lfLoading = True

                Call sLimpaFaixas()

                TWTbFx.Nodes.Clear()

                cmdOper(4).Enabled = False
                cmdOper(1).Enabled = True
                cmdOper(3).Enabled = False
                cmdOper(2).Enabled = False

                lfModoEdicao = 0
                lfLoading = False

                cmdExcTab.Enabled = False
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            ' Cancelling an include reloads the band that was selected before, because liNroFaixa
            ' still holds it.
            Case 4  ' Cancelar

                cmdOper(4).Enabled = False
                cmdOper(1).Enabled = True
                cmdOper(3).Enabled = False

                lfModoEdicao = 0


            Case 3 ' Concluir

                lfTbVz = False

                cmdOper(4).Enabled = False
                cmdOper(1).Enabled = True
                cmdOper(3).Enabled = False
                ' After an include the tree is rebuilt to show the new band, which also runs
                ' TWTbFx_NodeClick on the first band.
                If lfModoEdicao = 1 Then
                    liRet = lsCriaSet()
                End If
                lfModoEdicao = 0


        End Select

        lfLoading = True
        With oTbFx
            .CodEmpresa = F_sEmpTabela
            .CodTabela = F_sCodTab
            .DtInicVigencia = AT_dDtIniVig
            .NroFaixa = liNroFaixa
            .TotalSet = False
            .MontaSet()
            ' On a successful single read the limits and sums show two decimals and the factors
            ' show four.
            If .Retorno = 0 Then
                txNrofx.Text = .NroFaixa
                txlimSup.Text = VB6Methods.Format6(.ValorLimiteSup, "#,##0.00", 0, 0)
                txMult.Text = VB6Methods.Format6(.FatorMultiplic, "#,##0.0000", 0, 0)
                txDiv.Text = VB6Methods.Format6(.FatorDivisao, "#,##0.0000", 0, 0)
                txAgreg.Text = VB6Methods.Format6(.ValorSoma, "#,##0.00", 0, 0)
                txDed.Text = VB6Methods.Format6(.ValorDeduzir, "#,##0.00", 0, 0)
                txTeto.Text = VB6Methods.Format6(.Teto, "#,##0.00", 0, 0)
                TxDias.Text = .Dias
                txNomeFaixa.Text = .NomeFaixa
            End If
        End With
        cmdExcTab.Enabled = True
        txNrofx.Enabled = False
        lfLoading = 0

        lfTbVz = False
        If liNoAtual <> -1 Then
            TWTbFx.SelectedItem = TWTbFx.Nodes.Item(liNoAtual)
            TWTbFx.SetFocus()
        End If
        frFaixas.Enabled = True

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_handler:
        liRet = oErr.CR_TrataErros(VB.Err.Number, ErrorToString(), 0, "Exibição da Tela")
        ' When CR_TrataErros returns 5 execution resumes after the failing statement; otherwise
        ' the routine ends with the pointer reset.
        If liRet = 5 Then Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
#End Region

#Region "Change"

#Region "txAgreg_Change"
    ''' <summary>
    ''' Any user edit to a band field, outside loading and clearing and outside include mode,
    ''' switches the form to edit mode 2, enabling cmdOper(4) and cmdOper(3) and disabling
    ''' cmdOper(1). For example, typing while the mode is 0 makes it 2.
    ''' </summary>
    Private Sub txAgreg_Change() Handles txAgreg.Change
        If (lfLoading = 0 And lfTbVz = 0) Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True
            End If
        End If
    End Sub
#End Region


#Region " txAgreg.KeyPress "
    ''' <summary>
    ''' A typed period (46) becomes a comma (44) as the decimal separator, and Enter (13) is
    ''' discarded by setting KeyAscii to 0.
    ''' </summary>
    Private Sub txAgreg_KeyPress(ByRef KeyAscii As Short) Handles txAgreg.KeyPress

        If KeyAscii = 46 Or KeyAscii = 13 Then
            If KeyAscii = 46 Then KeyAscii = 44
            If KeyAscii = 13 Then KeyAscii = 0
        End If
    End Sub
#End Region
#Region "Change - CodTab"
    ''' <summary>
    ''' Fires on each change of the code: a pending edit is settled first, an empty code clears the
    ''' screen, and the text always becomes F_sCodTab, which the tree root label and each oTbFx call
    ''' use.
    ''' </summary>
    Private Sub txCodTab_Change() Handles txCodTab.Change
        Dim liRetorno As Short
        Dim lim As Short
        If lfModoEdicao Then
            liRetorno = oErr.CR_Msg(1, 36, "Aviso")
            If liRetorno = MsgBoxResult.Yes Then
                lim = 4
                Call cmdOper_Click(lim)
            Else
                lim = 4
                Call sMostraTela(lim)
            End If
        End If

        If txCodTab.Text = "" Then
            txDenom.Text = ""
            lim = 2
            Call sMostraTela(lim)
        End If

        F_sCodTab = txCodTab.Text

    End Sub
#End Region

#Region " txDed.Change "
    ''' <summary>
    ''' Same edit-mode switch as txAgreg_Change.
    ''' </summary>
    Private Sub txDed_Change() Handles txDed.Change

        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True
            End If
        End If
    End Sub
#End Region

#Region " txDed.KeyPress"
    ''' <summary>
    ''' Same period-to-comma and Enter handling as txAgreg_KeyPress.
    ''' </summary>
    Private Sub txDed_KeyPress(ByRef KeyAscii As Short) Handles txDed.KeyPress

        If KeyAscii = 46 Or KeyAscii = 13 Then
            If KeyAscii = 46 Then KeyAscii = 44
            If KeyAscii = 13 Then KeyAscii = 0
        End If
    End Sub
#End Region

#Region " txDenom.Change "
    ''' <summary>
    ''' User typing keeps F_sNomeTabela current; the save requires it to be non-blank and passes it
    ''' to SalvaHdrTab.
    ''' </summary>
    Private Sub txDenom_Change() Handles txDenom.Change
        If lfLoading = 0 Then
            F_sNomeTabela = txDenom.Text
        End If
    End Sub
#End Region

#Region "txDiv_Change"
    ''' <summary>
    ''' Same edit-mode switch as txAgreg_Change.
    ''' </summary>
    Private Sub txDiv_Change() Handles txDiv.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True
            End If
        End If
    End Sub
#End Region

#Region "txdiv_Keypress"
    Private Sub txDiv_KeyPress(ByRef KeyAscii As Short) Handles txDiv.KeyPress
        If KeyAscii = 46 Or KeyAscii = 13 Then
            If KeyAscii = 46 Then KeyAscii = 44
            If KeyAscii = 13 Then KeyAscii = 0
        End If
    End Sub

#End Region

#Region " txedtFim "
    ''' <summary>
    ''' The date mask of two digits, two digits and four digits applies only while the field has
    ''' focus; otherwise it holds plain text, which cmdBusca_Click checks with IsDate6.
    ''' </summary>
    Private Sub txedtFim_GotFocus() Handles txedtFim.GotFocus
        txedtFim.Mask = "##\/##\/####"
    End Sub

    Private Sub txedtFim_LostFocus() Handles txedtFim.LostFocus
        txedtFim.Mask = ""
    End Sub
#End Region

#Region "txeDtIni_GotFocus"
    ''' <summary>
    ''' Same focus-only mask as the end date.
    ''' </summary>
    Private Sub txeDtIni_GotFocus() Handles txeDtIni.GotFocus
        txeDtIni.Mask = "##\/##\/####"
    End Sub
#End Region

#Region "txeDtIni_LostFocus"
    Private Sub txeDtIni_LostFocus() Handles txeDtIni.LostFocus
        txeDtIni.Mask = ""
    End Sub
#End Region

#Region "txlimSup_Change"
    ''' <summary>
    ''' Same edit-mode switch as txAgreg_Change.
    ''' </summary>
    Private Sub txlimSup_Change() Handles txlimSup.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True
            End If
        End If
    End Sub

#End Region

#Region "txLimsup_Keypress"
    ''' <summary>
    ''' Same key handling as the other numeric fields.
    ''' </summary>
    Private Sub txlimSup_KeyPress(ByRef KeyAscii As Short) Handles txlimSup.KeyPress
        If KeyAscii = 46 Or KeyAscii = 13 Then
            If KeyAscii = 46 Then KeyAscii = 44
            If KeyAscii = 13 Then KeyAscii = 0

        End If

    End Sub

#End Region

#Region "txMult_Change"
    ''' <summary>
    ''' Same edit-mode switch as txAgreg_Change.
    ''' </summary>
    Private Sub txMult_Change() Handles txMult.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True
            End If
        End If
    End Sub
#End Region

#Region "txMult_Keypress"
    Private Sub txMult_KeyPress(ByRef KeyAscii As Short) Handles txMult.KeyPress
        If KeyAscii = 46 Or KeyAscii = 13 Then
            If KeyAscii = 46 Then KeyAscii = 44
            If KeyAscii = 13 Then KeyAscii = 0
        End If

    End Sub
#End Region

#Region "txNomeFaixa__Change"
    ''' <summary>
    ''' The band name is not numeric, but it takes the same edit-mode switch.
    ''' </summary>
    Private Sub txNomeFaixa_Change() Handles txNomeFaixa.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True
            End If
        End If
    End Sub
#End Region

#Region "txNrofx_Change"
    ''' <summary>
    ''' Typing a band number during include leaves the mode at 1, because the switch applies only
    ''' outside include mode.
    ''' </summary>
    Private Sub txNrofx_Change() Handles txNrofx.Change

        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True

            End If

        End If
    End Sub
#End Region

#Region "txTeto_Change"
    ''' <summary>
    ''' Same edit-mode switch as txAgreg_Change.
    ''' </summary>
    Private Sub txTeto_Change() Handles txTeto.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True
            End If
        End If
    End Sub
#End Region

#Region "txTeto_KeyPress"
    Private Sub txTeto_KeyPress(ByRef KeyAscii As Short) Handles txTeto.KeyPress
        If KeyAscii = 46 Or KeyAscii = 13 Then
            If KeyAscii = 46 Then KeyAscii = 44
            If KeyAscii = 13 Then KeyAscii = 0
        End If
    End Sub

#End Region

#Region "txtDias_Change"
    ''' <summary>
    ''' Same edit-mode switch as txAgreg_Change.
    ''' </summary>
    Private Sub TxDias_Change() Handles TxDias.Change
        If lfLoading = 0 And lfTbVz = 0 Then
            If lfModoEdicao <> 1 Then
                lfModoEdicao = 2
                cmdOper(4).Enabled = True
                cmdOper(1).Enabled = False
                cmdOper(3).Enabled = True
            End If
        End If
    End Sub
#End Region

#Region "txtDias_Keypress"
    ''' <summary>
    ''' The day count also turns a period into a comma and discards Enter.
    ''' </summary>
    Private Sub TxDias_KeyPress(ByRef KeyAscii As Short) Handles TxDias.KeyPress
        If KeyAscii = 46 Or KeyAscii = 13 Then
            If KeyAscii = 46 Then KeyAscii = 44
            If KeyAscii = 13 Then KeyAscii = 0
        End If
    End Sub
#End Region


#End Region

End Class
