' Maintains two lists for a beneficiary record: reimbursements (grGridRe) and coparticipations
' (grGridCo). Clicking a filled grid row copies that row into its detail fields. A picklist fills
' the provider name and looks up the provider's CNPJ or CPF. The registration-type option buttons
' choose which mask the masked number box uses. The value boxes format the amount, and pressing
' Enter in the last value box of each frame calls that frame's save handler and, while the include
' flag is set, its include handler.
Partial Class f77ManutFichaBenefCore
    Inherits VBLibrary.VB6Form

    '// [PURPOSE] Class que possui o "Core" de manutencao do Benificiario
    '// Forms ligados: f77ManutFichaBenef

    '// Objects Involved
    '// Declaração dos Objetos que serão instanciados

    '// Internal Variables
    '// Declaração de Variáveis "Internas"
    '// Variáveis de Estado

    '// [/Declaracao]

    '// [CORE_Method]

#Region "Métodos Conversão"

    '================================================================================

    '================================================================================
    Public Sub sLimpaGridRe()

        '-------------------------------------------------------------------------------
        '// <DESCRIPTION>
        '// Função que formata o Grid
        '// </DESCRIPTION>
        'Limpa e Parametrisa o Grid
        With Me.grGridRe
            ' Clearing removes both text and the header, so the header captions are written again
            ' below.
            .Clear()
            ' The row count follows the control's height, one row per 235 units, so a height of
            ' 2350 gives 10 rows, including the fixed header row. Unused rows stay blank, and the
            ' click handler treats them as empty.
            .Rows = .Height / 235
            .Cols = 7
            .FixedRows = 1
            .FixedCols = 0
            .ColWidth(0) = 350
            .ColWidth(1) = 2500
            .ColWidth(2) = 1600
            .ColWidth(3) = 1600
            .ColWidth(4) = 1200
            .ColWidth(5) = 1800
            ' Column 6 has zero width, so it is hidden, and its header is set to an empty string.
            .ColWidth(6) = 0
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Seq
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Prest
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Vlr.Reemb.Ano Atual
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Vlr.Reemb.Ano Ant.
            .FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'TpInsc
            .FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'NrInsc
            .FixedAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

            .Row = 0
            .Col = 0 : .Text = "#"
            .Col = 1 : .Text = "Nome Prestador"
            .Col = 2 : .Text = "Vlr.Reemb.Ano Atual"
            .Col = 3 : .Text = "Vlr.Reemb.Ano Ant."
            .Col = 4 : .Text = "Tp.Inscr.Prest."
            .Col = 5 : .Text = "Nr.Inscr.Prest."
            .Col = 6 : .Text = ""

        End With
        ' No row is selected after a reset, so deleting and editing the detail frame stay off
        ' until a filled row is clicked.
        cmdExcluiReemb.Enabled = False
        'Desabilita o Frame de Detalhe
        frReembolso.Enabled = False

    End Sub
    '================================================================================
    Public Sub sLimpaGridCo()
        '-------------------------------------------------------------------------------
        '// <DESCRIPTION>
        '// Função que formata o Grid
        '// </DESCRIPTION>

        'Limpa e Parametrisa o Grid
        With Me.grGridCo
            .Clear()
            ' Same sizing rule as the reimbursement grid: a height of 2350 gives 10 rows, the
            ' header included.
            .Rows = .Height / 235
            .Cols = 7
            .FixedRows = 1
            .FixedCols = 0
            .ColWidth(0) = 350
            .ColWidth(1) = 3500
            .ColWidth(2) = 2000
            ' Column 3 is hidden with zero width, so this grid shows only one value column. The
            ' type and number columns stay at positions 4 and 5, as in the reimbursement grid, so
            ' the click handlers can read both grids the same way.
            .ColWidth(3) = 0
            .ColWidth(4) = 1200
            .ColWidth(5) = 1800
            .ColWidth(6) = 0
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Seq
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Prest
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'Vlr.Coparticipação
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'TpInsc
            .FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter 'NrInsc
            .FixedAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

            .Row = 0
            .Col = 0 : .Text = "#"
            .Col = 1 : .Text = "Nome Prestador"
            .Col = 2 : .Text = "Vlr.Coparticipação"
            .Col = 3 : .Text = ""
            .Col = 4 : .Text = "Tp.Inscr.Prest."
            .Col = 5 : .Text = "Nr.Inscr.Prest."
            .Col = 3 : .Text = ""
        End With
        ' As in the reimbursement grid, deleting and the detail frame stay disabled until a row
        ' with data is chosen.
        cmdExcluiCopart.Enabled = False
        'Desabilita o Frame de Detalhe
        frCoparticipacao.Enabled = False

    End Sub
    '------------------------------------------------------------------------
    Private Sub grGridCo_Click() Handles grGridCo.Click
        With Me.grGridCo
            ' The click sets the current row, and column 0 holds the sequence number, so an empty
            ' cell there marks a blank filler row.
            .Col = 0
            If .Text = "" Then
                sLimpaTelaCo()
                ' Clearing the include flag stops Enter in the value box from starting a new
                ' include after the save.
                iIdIncluiCO = False
                cmdExcluiCopart.Enabled = False
            Else
                cmdExcluiCopart.Enabled = True
                txNroSeqCo.Text = .TextMatrix(.RowSel, 0)
                txPrestCo.Text = .TextMatrix(.RowSel, 1)
                ' Only the exact text "CNPJ" selects option 0. Any other value, an empty cell
                ' included, selects option 1.
                If .TextMatrix(.RowSel, 4) = "CNPJ" Then
                    Me.optESTpInscCo(0).Value = True
                Else
                    Me.optESTpInscCo(1).Value = True
                End If
                Me.MskNrInscCo.Text = .TextMatrix(grGridCo.RowSel, 5)
                txvrCoparticipacao.Text = .TextMatrix(grGridCo.RowSel, 2)
                '-----------------------------------------------------------------------
                .ColSel = .Cols - 1
                '-----------------------------------------------------------------------
                'Habilita o Frame de Detalhe
                Me.frCoparticipacao.Enabled = True
                Me.cmdIncluiCopart.Enabled = True
                cmdIncluiCopart.Enabled = True
                iIdIncluiCO = False
            End If
        End With
    End Sub
    '------------------------------------------------------------------------
    Private Sub grGridRe_Click() Handles grGridRe.Click
        With grGridRe
            ' Same test as the coparticipation grid: a blank sequence cell means the clicked row
            ' holds no record.
            .Col = 0
            If .Text = "" Then
                sLimpaTelaRe()
                iIdIncluiRE = False
                cmdExcluiReemb.Enabled = False
            Else
                cmdExcluiReemb.Enabled = True
                txNroSeq.Text = .TextMatrix(.RowSel, 0)
                txPrest.Text = .TextMatrix(.RowSel, 1)
                ' Column 4 holds the registration type. "CNPJ" maps to option 0, and everything
                ' else maps to option 1.
                If .TextMatrix(.RowSel, 4) = "CNPJ" Then
                    Me.optESTpInsc(0).Value = True
                Else
                    Me.optESTpInsc(1).Value = True
                End If
                Me.MskNrInsc.Text = .TextMatrix(grGridRe.RowSel, 5)
                txvrReembAnoAtu.Text = .TextMatrix(grGridRe.RowSel, 2)
                ' Unlike the coparticipation grid, both value columns (current year and previous
                ' year) are loaded here.
                txvrReembAnoAnt.Text = .TextMatrix(grGridRe.RowSel, 3)
                '-----------------------------------------------------------------------
                .ColSel = .Cols - 1
                '-----------------------------------------------------------------------
                'Habilita o Frame de Detalhe
                Me.frReembolso.Enabled = True
                Me.cmdIncluiReemb.Enabled = True
                cmdExcluiReemb.Enabled = True
                iIdIncluiRE = False
            End If
        End With
    End Sub
    Private Sub MskNrInsc_GotFocus() Handles MskNrInsc.GotFocus
        ' Any error raised while changing the mask or moving focus is ignored, and execution moves
        ' on to the next statement.
        On Error Resume Next
        With MskNrInsc
            ' The mask and format are cleared first so the new mask is applied to an empty
            ' pattern. If neither option is checked, the box is left with no mask at all.
            .Mask = ""
            .Format = ""
        End With

        ' Option 0 uses cgcmask and option 1 uses CPFmask, matching the CNPJ/other split used when
        ' a grid row is loaded.
        If optESTpInsc(0).Value = True Then
            With MskNrInsc
                .Mask = cgcmask
                .SetFocus()
            End With
        ElseIf optESTpInsc(1).Value = True Then
            With MskNrInsc
                .Mask = CPFmask
                .SetFocus()
            End With
        End If
    End Sub
    Private Sub MskNrInscCo_GotFocus() Handles MskNrInscCo.GotFocus
        ' Same logic as MskNrInsc_GotFocus, applied to the coparticipation controls and
        ' optESTpInscCo.
        On Error Resume Next
        With MskNrInscCo
            .Mask = ""
            .Format = ""
        End With

        If optESTpInscCo(0).Value = True Then
            With MskNrInscCo
                .Mask = cgcmask
                .SetFocus()
            End With
        ElseIf optESTpInscCo(1).Value = True Then
            With MskNrInscCo
                .Mask = CPFmask
                .SetFocus()
            End With
        End If
    End Sub


    Private Sub optESTpInsc_Click(ByRef Index As Short)
        ' Errors are ignored here too, so a failed SetFocus does not stop the handler.
        On Error Resume Next
        With MskNrInsc
            .Mask = ""
            .Format = ""
            ' Unlike the GotFocus handler, this also clears the text, so a number typed under one
            ' mask is not kept under the other.
            .Text = ""
        End With

        If optESTpInsc(0).Value = True Then
            With MskNrInsc
                .Mask = cgcmask
                .SetFocus()
            End With
        ElseIf optESTpInsc(1).Value = True Then
            With MskNrInsc
                .Mask = CPFmask
                .SetFocus()
            End With
        End If
    End Sub

    Private Sub optESTpInscCo_Click(ByRef Index As Short)
        ' Mirrors optESTpInsc_Click for the coparticipation frame: clears the number, then applies
        ' the mask for the checked option.
        On Error Resume Next
        With MskNrInscCo
            .Mask = ""
            .Format = ""
            .Text = ""
        End With

        If optESTpInscCo(0).Value = True Then
            With MskNrInscCo
                .Mask = cgcmask
                .SetFocus()
            End With
        ElseIf optESTpInscCo(1).Value = True Then
            With MskNrInscCo
                .Mask = CPFmask
                .SetFocus()
            End With
        End If
    End Sub
    '------------------------------------------------------------------------
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        'Executado quando a Picklist for fechada
        'PL: Picklist | C: Coluna
        Dim iCRTpFornecedor As Short
        Dim iCRNrInscFornecedor As String = ""

        ' When Status is False, nothing is filled in and only the mouse pointer is reset at the
        ' end.
        If Status = False Then
        Else
            ' Indice tells which frame opened the picklist: 0 fills the reimbursement fields and 1
            ' fills the coparticipation fields.
            Select Case Indice
                Case 0
                    txPrest.Text = CStr(PL1.Retorno2)
                    ' Retorno1 is passed as the provider key together with CR77Lib.P_EmpPrest. The
                    ' call fills the type and number variables and returns True on success, and
                    ' only then are the option and number set.
                    If CR77Lib.oModObj.CR_f77GetCnpjCpfFornecedor(CR77Lib.P_EmpPrest, CStr(PL1.Retorno1), iCRTpFornecedor, iCRNrInscFornecedor) Then
                        ' A type of 1 selects option 0 (the CNPJ option); any other type selects
                        ' option 1. The number is written after the option is chosen.
                        If iCRTpFornecedor = 1 Then
                            Me.optESTpInsc(0).Value = True
                            Me.MskNrInsc.Text = iCRNrInscFornecedor
                        Else
                            Me.optESTpInsc(1).Value = True
                            Me.MskNrInsc.Text = iCRNrInscFornecedor
                        End If
                    End If
                    ' Focus moves to the current-year value whether or not the lookup succeeded.
                    txvrReembAnoAtu.SetFocus()

                    ' Tabela de Fornecedores
                Case 1
                    txPrestCo.Text = CStr(PL1.Retorno2)
                    If CR77Lib.oModObj.CR_f77GetCnpjCpfFornecedor(CR77Lib.P_EmpPrest, CStr(PL1.Retorno1), iCRTpFornecedor, iCRNrInscFornecedor) Then
                        If iCRTpFornecedor = 1 Then
                            Me.optESTpInscCo(0).Value = True
                            Me.MskNrInscCo.Text = iCRNrInscFornecedor
                        Else
                            Me.optESTpInscCo(1).Value = True
                            Me.MskNrInscCo.Text = iCRNrInscFornecedor
                        End If
                        ' Here focus moves to the value box only when the lookup succeeds, unlike
                        ' the reimbursement case.
                        txvrCoparticipacao.SetFocus()
                    End If
            End Select
        End If
        ' Runs on every path, so the pointer is restored after each picklist close.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' The error code and description go to the shared error handler with the fixed arguments
        ' 16 and "Picklist". The mouse pointer is then reset the same way as in PL1_Change.
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub txvrCoparticipacao_KeyPress(ByRef KeyAscii As Short) Handles txvrCoparticipacao.KeyPress
        ' A typed period is replaced by a comma, so the keypad decimal key always enters a comma.
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If

        If KeyAscii = Asc(vbCr) Then
            ' Enter formats the text only when IsNumeric6 accepts it, with grouping and two
            ' decimals. Under a comma-decimal locale, "1234,5" becomes "1.234,50".
            If VBLibrary.VB6Methods.IsNumeric6(txvrCoparticipacao.Text) Then
                txvrCoparticipacao.Text = VBLibrary.VB6Methods.Format6(txvrCoparticipacao.Text, "###,###,###,##0.00", 0, 0)
            End If
        End If

        ' The formatting above runs first, so the save handler sees the formatted value. While
        ' iIdIncluiCO is True, the include handler then runs again to start the next entry.
        If KeyAscii = Asc(vbCr) Then
            cmdGravaCopart_Click()
            If iIdIncluiCO = True Then
                cmdIncluiCopart_Click()
            End If
        End If

    End Sub
    Private Sub txvrCoparticipacao_LostFocus() Handles txvrCoparticipacao.LostFocus
        ' Formats on every focus loss, without the numeric check used on Enter.
        txvrCoparticipacao.Text = VBLibrary.VB6Methods.Format6(txvrCoparticipacao.Text, "###,###,###,##0.00", 0, 0)
    End Sub
    Private Sub txvrReembAnoAnt_KeyPress(ByRef KeyAscii As Short) Handles txvrReembAnoAnt.KeyPress
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If

        If KeyAscii = Asc(vbCr) Then
            If VBLibrary.VB6Methods.IsNumeric6(txvrReembAnoAnt.Text) Then
                txvrReembAnoAnt.Text = VBLibrary.VB6Methods.Format6(txvrReembAnoAnt.Text, "###,###,###,##0.00", 0, 0)
            End If
        End If

        ' For reimbursements, the previous-year box is the last field, so Enter here saves and,
        ' while iIdIncluiRE is True, starts a new include.
        If KeyAscii = Asc(vbCr) Then
            cmdGravaReemb_Click()
            If iIdIncluiRE = True Then
                cmdIncluiReemb_Click()
            End If
        End If
    End Sub
    Private Sub txvrReembAnoAnt_LostFocus() Handles txvrReembAnoAnt.LostFocus
        ' Formats on leaving the field, with no IsNumeric6 check beforehand.
        txvrReembAnoAnt.Text = VBLibrary.VB6Methods.Format6(txvrReembAnoAnt.Text, "###,###,###,##0.00", 0, 0)

    End Sub
    Private Sub txvrReembAnoAtu_KeyPress(ByRef KeyAscii As Short) Handles txvrReembAnoAtu.KeyPress
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If

        ' In the current-year box, Enter only formats the value; it does not save, because saving
        ' is triggered from the previous-year box.
        If KeyAscii = Asc(vbCr) Then
            If VBLibrary.VB6Methods.IsNumeric6(txvrReembAnoAtu.Text) Then
                txvrReembAnoAtu.Text = VBLibrary.VB6Methods.Format6(txvrReembAnoAtu.Text, "###,###,###,##0.00", 0, 0)
            End If
        End If

    End Sub
    Private Sub txvrReembAnoAtu_LostFocus() Handles txvrReembAnoAtu.LostFocus
        ' Applies the same two-decimal pattern when the box loses focus.
        txvrReembAnoAtu.Text = VBLibrary.VB6Methods.Format6(txvrReembAnoAtu.Text, "###,###,###,##0.00", 0, 0)
    End Sub


#End Region
    '// [/CORE_Method]

End Class
