' Shows a benefit's plans in a tree and, for the selected plan, its value bands in a grid that
' lists age limits, company share, points, old and readjusted values, percentage and additional
' value. Form_Load lays out the grid headers, binds both data objects to the system connection and
' fills the tree. Clicking a plan node stores its code in shared globals and reloads the grid from
' it. Clicking a band row parses column 0 back into type and band number globals. Editing buttons
' and double-click check the user's privilege, set P_ModoOperacao, open a modal editor, and reload
' only when P_CodRetorno comes back true.
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports CRSegMgr80
Partial Friend Class F77VisualizaReajuste
    Inherits VBLibrary.VB6Form
    '=========================================================================================
    ' Programa: Benef - Vis Reajuste 
    '
    ' Historico de Alteracoes
    ' 18/07/2003 - treevew traz os pontos por faixa de valor ou beneficio
    '              labelpontos
    ' 15/06/2003 - grid de faixa adicionado percetual  - cmdAjuAnual_click
    '=========================================================================================

    Private oPlano As New oBenefPlano
    ''' <summary>
    ''' Source of the band rows; sCarregaFaixas sets its company, benefit and plan keys before
    ''' opening the record set.
    ''' </summary>
    Private oPlnValorTemp As New o77BenefPlanoValorTemp
    ''' <summary>
    ''' Privilege indicator filled in Form_Load and passed to every edit privilege check; it is
    ''' empty until the form loads.
    ''' </summary>
    Private lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub
    '-----------------------------------------------------------------
    Private Sub sCarregaFaixas()
        '-----------------------------------------------------------------
        Dim lsAux As String = ""
        Dim liIdx As Short
        On Error GoTo lCarregaFaixas_Erro
        Me.MousePointer = MousePointerConstants.vbHourglass
        ' Setting Rows to 1 drops old data rows but keeps the header; the next line sizes the grid
        ' to its visible height at 235 per row, so a height of 4700 gives 20 rows.
        grFaixa.Rows = 1
        grFaixa.Rows = grFaixa.Height / 235

        '------------------------
        With oPlnValorTemp
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = P_besCodigo
            .CodPlano = P_plnCodigo
            ' Opens the plan's band records; the loop runs while Retorno is 0, and LeProximo
            ' advances to the next record.
            .MontaSet(0)
            lsAux = ""
            liIdx = 1
            Do While .Retorno = 0
                grFaixa.Row = liIdx
                grFaixa.Col = 0

                ' A change of beneficiary type inserts a heading row with the type code and its
                ' description. lsAux remembers the current type, so a type that reappears after
                ' another one gets a second heading.
                If .TipoBeneficiario <> lsAux Then
                    grFaixa.Text = .TipoBeneficiario
                    grFaixa.Col = 1
                    grFaixa.Text = oModObj.CR_fGetDescrCarac("TIPBENEF", VB6SpecialMethods.ByVal6(Of String)(.TipoBeneficiario))
                    lsAux = .TipoBeneficiario
                    liIdx = liIdx + 1
                    ' Grows the grid when the index passes the last row, so the next write always
                    ' has a row.
                    If liIdx > grFaixa.Rows - 1 Then
                        grFaixa.Rows = liIdx + 1
                    End If
                    grFaixa.Col = 0
                    grFaixa.Row = liIdx
                End If

                ' Column 0 holds "type/number", for example type T and band 3 give "T/3". The
                ' click handlers split this text on the slash. Heading rows have no slash, so they
                ' are ignored.
                grFaixa.Text = lsAux & "/" & CStr(.NroFaixa)
                grFaixa.Col = 1
                grFaixa.Text = VB6Methods.Format6(.Valor, "#,##0.00000", 0, 0)
                grFaixa.Col = 2
                grFaixa.Text = .IdadeInicial
                grFaixa.Col = 3
                grFaixa.Text = .IdadeLimite
                grFaixa.Col = 4
                grFaixa.Text = VB6Methods.Format6(.PercEmpresa, "##0.00000", 0, 0)
                grFaixa.Col = 5
                grFaixa.Text = .NroPontos

                grFaixa.Col = 6
                grFaixa.Text = VB6Methods.Format6(.ValorAntigo, "#,##0.00000", 0, 0)
                grFaixa.Col = 7
                grFaixa.Text = VB6Methods.Format6(.Valor, "#,##0.00000", 0, 0)
                grFaixa.Col = 8
                grFaixa.Text = VB6Methods.Format6(.Percentual, "#,##0.00000", 0, 0)
                grFaixa.Col = 9
                grFaixa.Text = VB6Methods.Format6(.ValorAdicional, "#,##0.00000", 0, 0)

                liIdx = liIdx + 1
                If liIdx > grFaixa.Rows - 1 Then
                    grFaixa.Rows = liIdx + 1
                End If
                .LeProximo()
            Loop
        End With

lCarregaFaixas_Sair:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

lCarregaFaixas_Erro:
        ' Reports the error and resumes at the exit label so the hourglass pointer is always
        ' restored.
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Faixas")
        Resume lCarregaFaixas_Sair
    End Sub
    '-----------------------------------------------------------------
    Private Sub sCarregaPlanos()
        '-----------------------------------------------------------------
        On Error GoTo lCarregaPlanos_Erro

        Me.MousePointer = MousePointerConstants.vbHourglass
        Dim nodx As VBLibrary.VB6Node
        '---------------------
        With TWPlanos
            ' Rebuilds the tree from scratch under one expanded "Root" node; plans are added as
            ' its children.
            .Nodes.Clear()
            .Style = 7
            .Indentation = 2
            .ImageList = MDIBenef.ImageList1
            .LabelEdit = 1
            nodx = .Nodes.Add(Nothing, 2, "Root", "Planos do Benefício", 0, 0)
            nodx.Image = 9
            nodx.Expanded = True
        End With
        '----------------------------
        With oPlano
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = P_besCodigo
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' Each plan node is keyed "P" plus the code and labelled "code-denomination"; its
                ' Tag keeps the bare code for TWPlanos_NodeClick.
                nodx = TWPlanos.Nodes.Add("Root", 4, "P" & .CodPlano, .CodPlano & "-" & .Denominacao, 0, 0)
                nodx.Tag = .CodPlano
                nodx.Image = 13
                nodx.Expanded = True
                .LeProximo()
            Loop
        End With

lCarregaPlanos_Sair:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

lCarregaPlanos_Erro:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Planos")
        Resume lCarregaPlanos_Sair
    End Sub
    '-------------------------------------------------
    Private Sub cmdAjuAnual_Click()
        '-------------------------------------------------

        f77BenefPlanoAjusteAnual.Show(1, Nothing)

    End Sub
    '-------------------------------------------------

    Private Sub cmdEditPlano_Click()
        '-------------------------------------------------
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.cruPrivEditar, 0) Then
            ' Mode 0 is read by the modal plan editor; if it returns P_CodRetorno true, the tree
            ' is reloaded.
            P_ModoOperacao = 0
            f77BenefPlanoEdita.Show(1, Nothing)
            If P_CodRetorno Then
                sCarregaPlanos()
            End If
        End If
    End Sub
    '-------------------------------------------

    Private Sub cmdIncFaixa_Click()
        '-------------------------------------------
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.cruPrivEditar, 0) Then
            ' Opens the band editor in mode 1, whereas double-clicking a row opens it in mode 0.
            ' The grid reloads on success.
            P_ModoOperacao = 1
            f77BenefPlanoFaixaEdita.Show(1, Nothing)
            If P_CodRetorno Then
                sCarregaFaixas()
            End If
        End If
    End Sub
    '-------------------------------------------------------
    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        '-------------------------------------------------------
        On Error Resume Next
        ' Only the "SAI" button is handled, and it closes the form; other keys do nothing.
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
        End Select
    End Sub
    '---------------------------
    Private Sub Form_Load() Handles MyBase.Load
        '---------------------------
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        lsUsrPrivInd = B_Priv.PlanBenef

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("")

        ' Centres the form inside the MDI parent window.
        Me.Top = (MDIBenef.Height - Me.Height) / 2
        Me.Left = (MDIBenef.Width - Me.Width) / 2
        stBar.Panels.Item(1).Text = P_besCodigo
        stBar.Panels.Item(2).Text = P_besDenominacao
        lblTitPontos.Caption = ""

        ' The label depends on P_bnfPontosPorFaixa: 0 means points come from the value band, any
        ' other value means points come from the benefit.
        If P_bnfPontosPorFaixa = 0 Then
            lblTitPontos.Caption = "Pontos por faixa de valor"
        Else
            lblTitPontos.Caption = "Pontos por Benefício"
        End If

        '-------------------------
        oPlano.BD = HSIS.BDConexao
        ' Both data objects need this connection before sCarregaPlanos or sCarregaFaixas run.
        oPlnValorTemp.BD = HSIS.BDConexao

        'Grid de Faixas
        With grFaixa
            ' Sets up 10 columns with one fixed header row. Column 7 shows the same Valor field as
            ' column 1.
            .Rows = .Height / 235
            .Cols = 10
            .FixedRows = 1
            .FixedCols = 0
            .Row = 0
            .Col = 0
            .FixedAlignment(0) = 4
            .ColWidth(0) = 450
            .Text = "#"
            .Col = 1
            .FixedAlignment(1) = 4
            .ColWidth(1) = 1950
            .Text = "Valor"
            .Col = 2
            .FixedAlignment(2) = 4
            .ColWidth(2) = 950
            .Text = "Id. Inicio"
            .Col = 3
            .FixedAlignment(3) = 4
            .ColWidth(3) = 950
            .Text = "Id. Limite"
            .Col = 4
            .FixedAlignment(4) = 4
            .ColWidth(4) = 970
            .Text = "%Emp."
            .Col = 5
            .FixedAlignment(5) = 4
            .ColWidth(5) = 650
            .Text = "Pts."

            .Col = 6
            .FixedAlignment(6) = 4
            .ColWidth(6) = 1150
            .Text = "Val. Ant."

            .Col = 7
            .FixedAlignment(7) = 4
            .ColWidth(7) = 1150
            .Text = "Val. Reaj."

            .Col = 8
            .FixedAlignment(8) = 4
            .ColWidth(8) = 970
            .Text = "%"

            .Col = 9
            .FixedAlignment(9) = 4
            .ColWidth(9) = 1150
            .Text = "Val. Adc."

        End With
        ' Runs last, after the grid and connection are ready; the grid stays empty until a plan
        ' node is clicked.
        sCarregaPlanos()
    End Sub
    '------------------------------------------------------
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '------------------------------------------------------
        On Error Resume Next
    End Sub
    '------------------------------------------------------
    Private Sub grFaixa_Click() Handles grFaixa.Click
        '------------------------------------------------------
        On Error Resume Next
        Dim liAux As Short
        grFaixa.Col = 0
        ' Empty rows leave the selection globals unchanged. For "T/3", liAux is 2, giving type "T"
        ' and band 3.
        If grFaixa.Text = "" Then
            Exit Sub
        End If
        liAux = InStr(grFaixa.Text, "/")
        If liAux = 0 Then
            Exit Sub
        End If
        P_plnTpBeneficiario = Mid(grFaixa.Text, 1, liAux - 1)
        ' A non-numeric band part makes CShort fail; On Error Resume Next then skips this
        ' assignment, leaving the old number.
        P_plnNroFaixa = CShort(Mid(grFaixa.Text, liAux + 1))
    End Sub
    '------------------------------------------------------
    Private Sub grFaixa_DblClick() Handles grFaixa.DblClick
        '------------------------------------------------------
        On Error Resume Next
        Dim liAux As Short

        grFaixa.Col = 0
        If grFaixa.Text = "" Then
            Exit Sub
        End If
        ' The privilege check comes after the empty-row test, so clicks on blank rows are never
        ' checked.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.cruPrivEditar, 0) Then
            Exit Sub
        End If
        liAux = InStr(grFaixa.Text, "/")
        If liAux = 0 Then
            Exit Sub
        End If
        P_plnTpBeneficiario = Mid(grFaixa.Text, 1, liAux - 1)
        P_plnNroFaixa = CShort(Mid(grFaixa.Text, liAux + 1))

        ' Mode 0 with the type and band parsed above makes the editor work on that existing band.
        P_ModoOperacao = 0
        f77BenefPlanoFaixaEdita.Show(1, Nothing)
        If P_CodRetorno Then
            sCarregaFaixas()
        End If
        ' Repaints the form and processes pending events after the modal editor closes.
        Me.Refresh()
        VB6Methods.DoEvents6()
    End Sub

    Private Sub TWPlanos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWPlanos.NodeClick
        On Error Resume Next
        ' The root node has no parent. Clicking it clears the grid and the plan panel, and sizes
        ' rows at 230 instead of 235.
        If Node.Parent Is Nothing Then
            grFaixa.Rows = 1
            grFaixa.Rows = grFaixa.Height / 230
            stBar.Panels.Item(3).Text = ""
        Else
            ' The plan code must be in P_plnCodigo before sCarregaFaixas, which reads it.
            ' P_plnDenom takes the text after the first hyphen, so "12-Basic" gives "Basic".
            P_plnCodigo = Node.Tag
            P_plnDenom = Mid(Node.Text, InStr(Node.Text, "-") + 1)
            stBar.Panels.Item(3).Text = "Faixas do Plano: " & Node.Text
            sCarregaFaixas()
        End If
    End Sub
End Class
