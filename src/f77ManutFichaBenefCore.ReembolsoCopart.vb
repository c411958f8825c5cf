' Maintains two kinds of detail lines on a beneficiary's financial record: reimbursement lines,
' sent with TpEvento 1, and co-participation lines, sent with TpEvento 2. Every handler that calls
' the shared oFBnCR object first reassigns its key properties from the screen: person, dependent,
' competence, both sheet types, characteristic, validity start and rubric. Include asks oFBnCR for
' the next sequence number and opens the entry frame. Save validates the inputs, inserts or
' updates, then audits and refreshes the grid, while Delete checks privilege and confirmation
' first. The iIdIncluiCO and iIdIncluiRE flags make a save chain straight into a new include.
Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports CRLib80.CRBiblioteca
Partial Friend Class f77ManutFichaBenefCore
    Inherits VBLibrary.VB6Form

    Public WithEvents MskNrInscCo As VBLibrary.VB6MaskEdBox
    Public WithEvents txPrestCo As VBLibrary.VB6TextBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txNroSeqCo As VBLibrary.VB6TextBox
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents cmdGravaCopart As VBLibrary.VB6CommandButton
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents cmdIncluiCopart As VBLibrary.VB6CommandButton
    Public WithEvents cmdExcluiCopart As VBLibrary.VB6CommandButton
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR


    '=================================================================================================
Private Sub cmdCancelaCopart_Click() Handles cmdCancelaCopart.Click
    '=================================================================================================
    Call sLimpaTelaCo()
    ' Disabling the frame stops the cleared fields from being edited until Include is pressed
    ' again. Resetting iIdIncluiCO stops a later save from starting a new include by itself.
    frCoparticipacao.Enabled = False
    cmdExcluiCopart.Enabled = False
    cmdIncluiCopart.Enabled = True
    iIdIncluiCO = False
End Sub
'=================================================================================================
Private Sub cmdCancelaReemb_Click() Handles cmdCancelaReemb.Click
    '=================================================================================================
    Call sLimpaTelaRe()
    ' Same reset as the co-participation cancel, applied to the reimbursement frame, its buttons
    ' and iIdIncluiRE.
    frReembolso.Enabled = False
    cmdExcluiReemb.Enabled = False
    cmdIncluiReemb.Enabled = True
    iIdIncluiRE = False
End Sub
Private Sub cmdExcluiCopart_Click() Handles cmdExcluiCopart.Click

    ' Two gates must pass before anything is removed: the user must hold ePrivExcluir, and the
    ' confirmation dialog must return vbYes.
    If CR_f76ChecaUsrPriv(lsUsrPrivInd, ePrivExcluir, 0) = True Then
        If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
            With oFBnCR
                .CodPessoa = cbeCodPessoa
                .NroDependente = TxNroDep.Text
                .DataCompet = MskCompet.Text
                ' Both sheet types use the same Format6 mask in every handler, so delete, save and
                ' next-sequence lookups build the same key.
                .TipoFolha = Format6(TxFolhaAprop.Text, "0###", 0, 0)
                .TipoFolhaSecund = Format6(TxFolha.Text, "0###", 0, 0)
                .CaracFolha = Val(TxCarac.Text)
                .DtInicVigencia = MskIniVig.FormattedText
                .CodigoRubrica = TxRubrica.Text
                ' The sequence number in txNroSeqCo picks which co-participation line goes.
                ' TpEvento 2 keeps the delete within co-participation lines for this key.
                .NroSeq = txNroSeqCo.Text
                .TpEvento = 2
                .Exclui()
                ' A nonzero Retorno exits before the audit, grid refresh and button reset. The
                ' screen keeps its current selection, and the message shows whatever the Err
                ' object currently holds.
                If .Retorno <> 0 Then
                    Call MsgBox6(Err().Number & " - " & Err().Description, vbOKOnly, Nothing)
                    Exit Sub
                End If
            End With

            ' The audit entry is written only after a successful delete. It records the enrolment
            ' and dependent number.
            oAudit.CR_Registra("Manut.Ficha Financ Benef Coparticipacao/Exclui/Matr.:" & cbeMatricula & " NroDep:" & TxNroDep.Text)

            ' The grid is reloaded after the toolbar clear action, so the deleted line disappears.
            ' The entry fields are then emptied, leaving only Include available.
            CRTBAR1.CR_ClicaBotao(eBotLimpar)

            Call sMostraGridCo()
            Call sLimpaTelaCo()

            cmdExcluiCopart.Enabled = False
            cmdIncluiCopart.Enabled = True
            iIdIncluiCO = False

        End If

    End If
End Sub
Private Sub cmdExcluiReemb_Click() Handles cmdExcluiReemb.Click

    If CR_f76ChecaUsrPriv(lsUsrPrivInd, ePrivExcluir, 0) = True Then
        If oErr.CR_Msg(12, 292, "Exclusão") = vbYes Then
            With oFBnCR
                .CodPessoa = cbeCodPessoa
                .NroDependente = TxNroDep.Text
                .DataCompet = MskCompet.Text
                .TipoFolha = Format6(TxFolhaAprop.Text, "0###", 0, 0)
                .TipoFolhaSecund = Format6(TxFolha.Text, "0###", 0, 0)
                .CaracFolha = Val(TxCarac.Text)
                .DtInicVigencia = MskIniVig.FormattedText
                .CodigoRubrica = TxRubrica.Text
                ' Reimbursement deletes read their sequence from txNroSeq, not txNroSeqCo, and
                ' send TpEvento 1.
                .NroSeq = txNroSeq.Text
                .TpEvento = 1
                .Exclui()
                If .Retorno <> 0 Then
                    Call MsgBox6(Err().Number & " - " & Err().Description, vbOKOnly, Nothing)
                    Exit Sub
                End If
            End With

            oAudit.CR_Registra("Manut.Ficha Financ Benef Reembolso/Exclui/Matr.:" & cbeMatricula & " NroDep:" & TxNroDep.Text)

            CRTBAR1.CR_ClicaBotao(eBotLimpar)

            Call sMostraGridRe()
            Call sLimpaTelaRe()

            cmdExcluiReemb.Enabled = False
            cmdIncluiReemb.Enabled = True
            iIdIncluiRE = False

        End If
   
    End If
End Sub

Private Sub cmdGravaCopart_Click() Handles cmdGravaCopart.Click

    ' The checks run in order. The first failure focuses the offending field and exits before
    ' oFBnCR is touched.
    If Trim(txPrestCo.Text) = "" Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        txPrestCo.SetFocus()
        Exit Sub
    End If

    If optESTpInscCo(0).Value = False And optESTpInscCo(1).Value = False Then
        Call MsgBox6("Informe o tipo de inscrição do prestador de serviço!", vbCritical, "Crítica")
        optESTpInscCo(0).SetFocus()
        Exit Sub
    End If

    If Trim(GetTextBoxvalue(MskNrInscCo)) = "" Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        MskNrInscCo.SetFocus()
        Exit Sub
    End If

    ' IsNumeric6 guards the CDbl conversion below, which would raise an error on non-numeric text.
    If Not IsNumeric6(txvrCoparticipacao.Text) Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        txvrCoparticipacao.SetFocus()
        Exit Sub
    End If


    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
    With oFBnCR
        .CodPessoa = cbeCodPessoa
        .NroDependente = TxNroDep.Text
        .DataCompet = MskCompet.Text
        .TipoFolha = Format6(TxFolhaAprop.Text, "0###", 0, 0)
        .TipoFolhaSecund = Format6(TxFolha.Text, "0###", 0, 0)
        .CaracFolha = Val(TxCarac.Text)
        .DtInicVigencia = MskIniVig.FormattedText
        .CodigoRubrica = TxRubrica.Text
        .NroSeq = txNroSeqCo.Text
        .TpEvento = 2
        ' The earlier check makes sure one option is chosen. Index 0 maps to TpInscrPrest 1 and
        ' any other choice to 2.
        If optESTpInscCo(0).Value = True Then
            .TpInscrPrest = 1
        Else
            .TpInscrPrest = 2
        End If
        .NrInscrPrest = GetTextBoxvalue(MskNrInscCo)
        .NomePrest = txPrestCo.Text
        .VlrCoParticipacao = CDbl(txvrCoparticipacao.Text)
        ' oFBnCR is shared with the reimbursement save, so its amounts are zeroed here. Otherwise
        ' values left from an earlier reimbursement save would be stored on this line.
        .VlrReembAnoAtu = 0
        .VlrReembAnoAnt = 0
        ' If BuscaChave finds a record with the current key, Salva(2) updates it; otherwise
        ' Salva(1) inserts it. The same button therefore serves both new and edited lines.
        If Not .BuscaChave() Then
            .Salva(1)
        Else
            .Salva(2)
        End If
        ' Retorno 15 is reported through CR_ExibeErros. Any other nonzero value falls through to
        ' the generic Err message, and only 0 audits and refreshes.
        If .Retorno = 15 Then
            Call oErr.CR_ExibeErros(15, "", 16, "Critica", 1)
        Else
            If .Retorno = 0 Then
                oAudit.CR_Registra("Manut.Ficha Financ Benef Coparticipacao/Inclui/Matr.:" & cbeMatricula & " NroDep:" & TxNroDep.Text)
                CRTBAR1.CR_ClicaBotao(eBotLimpar)
                Call sMostraGridCo()
            Else
                Call MsgBox6(Err().Number & " - " & Err().Description, vbOKOnly, Nothing)
            End If
        End If
    End With
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    ' The frame is closed whatever the outcome. If an include was in progress,
    ' cmdIncluiCopart_Click runs again: it clears the fields, fetches the next sequence and
    ' reopens the frame, so several lines can be entered in a row.
    frCoparticipacao.Enabled = False
    If iIdIncluiCO = True Then
        Call cmdIncluiCopart_Click()
    End If
    ' The pointer is reset a second time after the chained include may have run.
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
End Sub

Private Sub cmdGravaReemb_Click() Handles cmdGravaReemb.Click

    If Trim(txPrest.Text) = "" Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        txPrest.SetFocus()
        Exit Sub
    End If

    If optESTpInsc(0).Value = False And optESTpInsc(1).Value = False Then
        Call MsgBox6("Informe o tipo de inscrição do prestador de serviço!", vbCritical, "Crítica")
        optESTpInsc(0).SetFocus()
        Exit Sub
    End If

    If Trim(GetTextBoxvalue(MskNrInsc)) = "" Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        MskNrInsc.SetFocus()
        Exit Sub
    End If

    If Not IsNumeric6(txvrReembAnoAtu.Text) Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        txvrReembAnoAtu.SetFocus()
        Exit Sub
    End If

    ' A blank previous-year amount becomes "0" so it passes the numeric check and CDbl gives 0.
    ' The current-year amount gets no such default and must be typed in.
    If Trim(txvrReembAnoAnt.Text) = "" Then
        txvrReembAnoAnt.Text = "0"
    End If

    If Not IsNumeric6(txvrReembAnoAnt.Text) Then
        Call oErr.CR_Msg(24, 16, "Crítica")
        txvrReembAnoAnt.SetFocus()
        Exit Sub
    End If

    Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
    With oFBnCR
        .CodPessoa = cbeCodPessoa
        .NroDependente = TxNroDep.Text
        .DataCompet = MskCompet.Text
        .TipoFolha = Format6(TxFolhaAprop.Text, "0###", 0, 0)
        .TipoFolhaSecund = Format6(TxFolha.Text, "0###", 0, 0)
        .CaracFolha = Val(TxCarac.Text)
        .DtInicVigencia = MskIniVig.FormattedText
        .CodigoRubrica = TxRubrica.Text
        .NroSeq = txNroSeq.Text
        .TpEvento = 1
        If optESTpInsc(0).Value = True Then
            .TpInscrPrest = 1
        Else
            .TpInscrPrest = 2
        End If
        .NrInscrPrest = GetTextBoxvalue(MskNrInsc)
        .NomePrest = txPrest.Text
        .VlrReembAnoAtu = CDbl(txvrReembAnoAtu.Text)
        .VlrReembAnoAnt = CDbl(txvrReembAnoAnt.Text)
        ' The co-participation amount is zeroed for the same reason the reimbursement amounts are
        ' zeroed in the co-participation save.
        .VlrCoParticipacao = 0
        If Not .BuscaChave() Then
            .Salva(1)
        Else
            .Salva(2)
        End If
        If .Retorno = 15 Then
            Call oErr.CR_ExibeErros(15, "", 16, "Critica", 1)
        Else
            If .Retorno = 0 Then
                oAudit.CR_Registra("Manut.Ficha Financ Benef Reembolso/Inclui/Matr.:" & cbeMatricula & " NroDep:" & TxNroDep.Text)
                CRTBAR1.CR_ClicaBotao(eBotLimpar)
                Call sMostraGridRe()
            Else
                Call MsgBox6(Err().Number & " - " & Err().Description, vbOKOnly, Nothing)
            End If
        End If
    End With
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    frReembolso.Enabled = False
    If iIdIncluiRE = True Then
        Call cmdIncluiReemb_Click()
    End If
    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

End Sub
''' <summary>
''' Opening the frame comes first, so the later SetFocus on txPrestCo can succeed.
''' </summary>
Private Sub cmdIncluiCopart_Click() Handles cmdIncluiCopart.Click

    frCoparticipacao.Enabled = True
    Call sLimpaTelaCo()

    With oFBnCR
        .CodPessoa = cbeCodPessoa
        .NroDependente = TxNroDep.Text
        .DataCompet = MskCompet.Text
        .TipoFolha = Format6(TxFolhaAprop.Text, "0###", 0, 0)
        .TipoFolhaSecund = Format6(TxFolha.Text, "0###", 0, 0)
        .CaracFolha = Val(TxCarac.Text)
        .DtInicVigencia = MskIniVig.FormattedText
        .CodigoRubrica = TxRubrica.Text
        ' NroSeq is not assigned here. ProximoRegistro derives the next sequence from the key
        ' above and TpEvento 2, and the shown number later becomes NroSeq on save or delete.
        .TpEvento = 2

        txNroSeqCo.Text = .ProximoRegistro()

    End With

    ' Both buttons stay off while a new line is being typed. They come back through cancel, or
    ' through delete when an existing line is chosen.
    cmdIncluiCopart.Enabled = False
    cmdExcluiCopart.Enabled = False
    iIdIncluiCO = True

    txPrestCo.SetFocus()

End Sub
''' <summary>
''' Mirror of the co-participation include, using the reimbursement frame, txNroSeq, TpEvento 1 and
''' iIdIncluiRE.
''' </summary>
Private Sub cmdIncluiReemb_Click() Handles cmdIncluiReemb.Click

    frReembolso.Enabled = True
    Call sLimpaTelaRe()

    With oFBnCR
        .CodPessoa = cbeCodPessoa
        .NroDependente = TxNroDep.Text
        .DataCompet = MskCompet.Text
        .TipoFolha = Format6(TxFolhaAprop.Text, "0###", 0, 0)
        .TipoFolhaSecund = Format6(TxFolha.Text, "0###", 0, 0)
        .CaracFolha = Val(TxCarac.Text)
        .DtInicVigencia = MskIniVig.FormattedText
        .CodigoRubrica = TxRubrica.Text
        .TpEvento = 1

        ' The next reimbursement sequence is fetched with TpEvento 1, so it is counted apart from
        ' the co-participation lines of the same key.
        txNroSeq.Text = .ProximoRegistro()

    End With

    cmdIncluiReemb.Enabled = False
    cmdExcluiReemb.Enabled = False
    ' With this flag set, a successful or failed reimbursement save reopens Include automatically
    ' until Cancel or Delete clears it.
    iIdIncluiRE = True

    txPrest.SetFocus()



End Sub

End Class
