' Form that lists one beneficiary's benefit history in the grid grHist and lets the user insert,
' edit or delete an entry. Form_Load points the data object oHstBnf at the connection, builds the
' column headers and fills the grid with sMostraGrade. A grid click copies the key of the selected
' row (date, type, benefit code, plan code) into the shared P_bhi variables. The toolbar handler
' then uses those variables to delete, or opens the edit form for insert or edit. Clicking Cancela
' refills the grid from the data source and resets the toolbar.
Partial Friend Class f77BenefHistorico

    ''' <summary>
    ''' One data object serves both the listing cursor and deletes; its connection is only set in
    ''' Form_Load, so it must run before either use.
    ''' </summary>
    Private oHstBnf As New oHistBenefIndiv

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Refills the grid by walking a cursor on oHstBnf: Retorno 0 means a current record exists,
    ''' and LeProximo advances to the next one.
    ''' </summary>
    Private Sub sMostraGrade()
        Dim i As Short

        On Error GoTo TrataErro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Dropping to one row discards every data row and keeps only the header, so no text from
        ' an earlier load is left behind.
        grHist.Rows = 1

        ' Resizes the grid to fill its visible height at 230 twips per row; for example, a height
        ' of 2300 gives 10 rows, the header plus 9 blank rows.
        grHist.Rows = grHist.Height / 230

        With oHstBnf
            .CodPessoa = P_opcCodPessoa
            .NroBeneficiario = P_bhiNroBenef
            ' Sets the cursor filter to this person and beneficiary number before MontaSet opens
            ' it.
            .TotalSet = True
            .MontaSet()

            i = 1
            ' If the cursor is empty, Retorno is already nonzero and the grid keeps only blank
            ' rows.
            Do While .Retorno = 0
                With grHist
                    .Row = i
                    .Col = 0
                    .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oHstBnf.DataOcorrencia

                    .Col = 1
                    .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    ' Type 0 shows as inclusion, 1 as alteration, and any other value as
                    ' exclusion; grHist_Click maps these exact texts back to 0, 1 and 2.
                    Select Case oHstBnf.TipoOcorrencia
                        Case 0
                            .Text = "Inclusão"
                        Case 1
                            .Text = "Alteração"
                        Case Else
                            .Text = "Exclusão"
                    End Select

                    .Col = 2
                    .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = oHstBnf.CodBeneficio

                    .Col = 3
                    .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = oHstBnf.DenomBenef

                    .Col = 4
                    .ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = oHstBnf.CodPlano

                    .Col = 5
                    .ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = oHstBnf.DenomPlano

                    .Col = 6
                    .ColAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = oHstBnf.NroFaixa

                    .Col = 7
                    .ColAlignment(7) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = oHstBnf.NroPontos

                    .Col = 8
                    .ColAlignment(8) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = oHstBnf.NroPontosUsados

                    .Col = 9
                    .ColAlignment(9) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    ' Column 9 has zero width; it holds the inclusion date that the EDITA branch
                    ' passes to the edit form.
                    .Text = oHstBnf.DataInclusaoBenef

                    i = i + 1
                    ' Adds a row whenever the next index passes the last row. With 10 rows, after
                    ' row 9 is filled i becomes 10, which is greater than 9, so Rows becomes 11.
                    ' This always leaves one spare blank row below the data.
                    If i > .Rows - 1 Then
                        .Rows = i + 1
                    End If
                End With

                .LeProximo()
            Loop
        End With

Saida:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Errors are shown in a message. The grid keeps whatever rows were loaded before the
' failure.
TrataErro:
        ' Shows the error with the text "Operação", then resumes at Saida so the hourglass pointer
        ' is cleared.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button key. Insert, edit and delete all finish by simulating a
    ''' Cancela click, which reloads the grid.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case button.Key
            Case "SAI"
                'botao Sair
                VBLibrary.VB6Methods.Unload6(Me)
                ' Exits without resetting the pointer because the form has just been unloaded.
                Exit Sub
            Case "INCLUI"
                ' If the user lacks the inclusion privilege, jumps to Saida and does nothing else.
                If Not CR_f76ChecaUsrPriv(B_Priv.OpcIndiv, CRSegMgr80.crEnumPrivilegios.prvInclusao, 0) Then
                    GoTo Saida
                End If
                ' The mode is set before the edit form opens: 1 means insert, 0 means edit.
                P_ModoOperacao = 1

                ' The form is shown modally, so the following Cancela click runs only after it
                ' closes, and then refreshes the grid.
                My.Forms.f77BenefHistIndivEdita.Show(1, Nothing)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCancela)
            Case "EDITA"
                P_ModoOperacao = 0

                With grHist
                    ' Reads the hidden column 9 of the current row, which is the row last selected
                    ' by a click.
                    .Col = 9
                    My.Forms.f77BenefHistIndivEdita.DataInclusaoBeneficio = .Text
                End With

                My.Forms.f77BenefHistIndivEdita.Show(1, Nothing)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCancela)
            Case "EXCLUI"
                'botao excluir
                If Not CR_f76ChecaUsrPriv(B_Priv.OpcIndiv, CRSegMgr80.crEnumPrivilegios.prvExclusao, 0) Then
                    GoTo Saida
                End If
                ' 6 is the Yes answer of the confirmation message; any other answer cancels the
                ' delete.
                If oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then GoTo Saida

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The key to delete comes from the P_bhi variables filled by the last grid click,
                ' plus the current person code.
                With oHstBnf
                    .CodPessoa = P_opcCodPessoa
                    .DataOcorrencia = P_bhiDataOcorr
                    .TipoOcorrencia = P_bhiTipoOcorr
                    .CodBeneficio = P_bhiCodBenef
                    .CodPlano = P_bhiCodPlano

                    .Exclui()

                    ' Audits and reloads only on success. The key is joined with slashes, for
                    ' example person, date, type, benefit and plan giving "Exclui:12/date/2/5/7".
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Benefícios/Histórico/Exclui:" & _
                                            P_opcCodPessoa & "/" & _
                                            P_bhiDataOcorr & "/" & _
                                            P_bhiTipoOcorr & "/" & _
                                            P_bhiCodBenef & "/" & _
                                            P_bhiCodPlano)

                        ' preenche o grid com beneficios inclusos
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCancela)
                    End If
                End With
            ' Reloads the grid and restores the toolbar state "122", the same state Form_Load
            ' sets.
            Case "CANCELA"
                ' preenche o grid com beneficios inclusos
                sMostraGrade()
                CRTBAR1.CR_SetBarra("122")
            Case Else
        End Select
Saida:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Saida
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        ' Centres the form inside the FMDI window.
        Me.Top = (FMDI.Height - Me.Height) / 2
        Me.Left = (FMDI.Width - Me.Width) / 2

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("122")

        stBar.Width = Me.Width / 15 - 1
        stBar.Panels(1).Text = P_bhiNroBenef
        stBar.Panels(2).Text = P_opcNomePessoa

        With oHstBnf
            ' The connection must be set here, before the sMostraGrade call at the end of this
            ' method opens the cursor.
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        With grHist
            ' Uses the same 230-twips-per-row sizing as sMostraGrade.
            .Rows = .Height / 230
            .Cols = 10
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1215
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Data"

            .Col = 1
            .ColWidth(1) = 1100
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Tipo"

            .Col = 2
            .ColWidth(2) = 1100
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Cód."

            .Col = 3
            .ColWidth(3) = 2500
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Benefício"

            .Col = 4
            .ColWidth(4) = 1100
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Cód."

            .Col = 5
            .ColWidth(5) = 2500
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Plano"

            .Col = 6
            .ColWidth(6) = 2500
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Faixa/Valor"

            .Col = 7
            .ColWidth(7) = 650
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Pts.Tot"

            .Col = 8
            .ColWidth(8) = 680
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Pts.Bnf"

            .Col = 9
            ' A width of zero hides this column while keeping its text readable by code.
            .ColWidth(9) = 0
            .CellAlignment = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Data Inclusão Benefício"
        End With

        ' preenche o grid com beneficios inclusos
        Call sMostraGrade()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Nothing is done on unload; the error trap only stops errors from escaping.
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' A click on a blank row (empty first cell) cancels any selection. Otherwise the row's key is
    ''' copied into the shared variables, the whole row is highlighted and the toolbar switches to
    ''' state "211".
    ''' </summary>
    Private Sub grHist_Click() Handles grHist.Click
        On Error Resume Next
        With grHist
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCancela)
                Exit Sub
            End If

            'data
            P_bhiDataOcorr = .Text
            'tipo
            .Col = 1
            ' Reverses the text mapping used in sMostraGrade; any text other than the first two
            ' becomes 2.
            Select Case .Text
                Case "Inclusão"
                    P_bhiTipoOcorr = 0
                Case "Alteração"
                    P_bhiTipoOcorr = 1
                Case Else
                    P_bhiTipoOcorr = 2
            End Select
            'Cod Beneficio
            .Col = 2
            P_bhiCodBenef = .Text
            'Cod Plano
            .Col = 4
            P_bhiCodPlano = .Text

            .Col = 0
            ' Extending ColSel to the last column highlights the full row.
            .ColSel = .Cols - 1

            CRTBAR1.CR_SetBarra("211")
        End With
    End Sub


    ''' <summary>
    ''' Does the same key capture as a single click, but then triggers the edit action directly.
    ''' </summary>
    Private Sub grHist_DblClick() Handles grHist.DblClick
        On Error Resume Next
        With grHist

            .Col = 0

            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCancela)
                Exit Sub
            End If

            'data
            P_bhiDataOcorr = .Text
            'tipo
            .Col = 1
            Select Case .Text
                Case "Inclusão"
                    P_bhiTipoOcorr = 0
                Case "Alteração"
                    P_bhiTipoOcorr = 1
                Case Else
                    P_bhiTipoOcorr = 2
            End Select
            'Cod Beneficio
            .Col = 2
            P_bhiCodBenef = .Text
            'Cod Plano
            .Col = 4
            P_bhiCodPlano = .Text

            .Col = 0
            .ColSel = .Cols - 1

            ' Simulating the Edita button runs the EDITA branch of CRTBAR1_Clicado for the row
            ' just captured.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbEdita)

        End With

    End Sub

End Class
