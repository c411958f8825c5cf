' Shows the plans of one historical benefit (company, benefit and competence taken from shared P_
' variables) as a tree, and the value bands of the selected plan in a grid. Form_Load connects
' both data objects, builds the grid header and loads the tree. Clicking a plan node stores its
' code in P_plnCodigo and fills the grid. Clicking a band row parses its "type/number" key into
' P_plnTpBeneficiario and P_plnNroFaixa. The include, edit and delete buttons check the user's
' privilege first, act on those shared keys, open modal edit forms with P_ModoOperacao set, and
' reload when P_CodRetorno comes back true.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Friend Class f77BenefPlanosHist

	'OBJETOS DE ACESSO AO BANCO DE DADOS
	Private oPlano As New o77BenefHistPlano
	Private oPlnValor As New o77BenefPlanoHistValor

    ''' <summary>
    ''' Filled from B_Priv.PlanBenef in Form_Load and passed to every privilege check on this form.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

	''' <summary>
	''' Rebuilds the band grid for the plan in P_plnCodigo. A header row (type code plus its
	''' description) is written each time TipoBeneficiario differs from the previous record,
	''' followed by one row per band keyed "type/number". For records A/1, A/2, B/1 the rows are 1
	''' "A" header, 2 "A/1", 3 "A/2", 4 "B" header, 5 "B/1". Types stay grouped only if MontaSet
	''' returns them ordered by type.
	''' </summary>
	Private Sub sCarregaFaixas()
		
		Dim lsTipoBenef As String
		Dim liIncr As Short
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		' Dropping to one row clears all old data rows. Growing back to the height-based count
		' leaves blank rows that fill the visible area.
		grFaixa.Rows = 1
        grFaixa.Rows = grFaixa.Height / 235

        With oPlnValor
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = P_besCodigo
            .Competencia = P_besCompetencia
            .CodPlano = P_plnCodigo

            .MontaSet(0)
            lsTipoBenef = ""
            liIncr = 1
            Do While .Retorno = 0
                grFaixa.Row = liIncr
                grFaixa.Col = 0

                If .TipoBeneficiario <> lsTipoBenef Then
                    grFaixa.Text = .TipoBeneficiario
                    grFaixa.Col = 1
                    grFaixa.Text = oModObj.CR_fGetDescrCarac("TIPBENEF", VB6SpecialMethods.ByVal6(.TipoBeneficiario))
                    lsTipoBenef = .TipoBeneficiario
                    liIncr = liIncr + 1

                    ' Rows are added one at a time whenever the write position passes the last
                    ' row, so long plans extend past the visible area.
                    If (liIncr > grFaixa.Rows - 1) Then grFaixa.Rows = liIncr + 1

                    grFaixa.Col = 0
                    grFaixa.Row = liIncr
                End If
                grFaixa.Text = lsTipoBenef & "/" & CStr(.NroFaixa)

                grFaixa.Col = 1
                grFaixa.Text = VB6Methods.Format6(.VALOR, "#,##0.00000", 0, 0)

                grFaixa.Col = 2
                grFaixa.Text = CStr(.IdadeInicial)

                grFaixa.Col = 3
                grFaixa.Text = CStr(.IdadeLimite)

                grFaixa.Col = 4
                grFaixa.Text = VB6Methods.Format6(.PercEmpresa, "#,##0.00000", 0, 0)

                grFaixa.Col = 5
                grFaixa.Text = CStr(.NroPontos)

                liIncr = liIncr + 1
                If (liIncr > grFaixa.Rows - 1) Then grFaixa.Rows = liIncr + 1

                .LeProximo()
            Loop
        End With
' Reached on both the normal and the error path, so the hourglass cursor is always restored.
TrataSaida: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Faixas")
		Resume TrataSaida
		
	End Sub
	
	''' <summary>
	''' Clears the tree and adds a root node, then adds one child per plan. Each child's Tag holds
	''' the plan code, which TWPlanos_NodeClick reads back. Its text is "code-denomination", and the
	''' part after the first "-" is later taken as P_plnDenom. Node keys must be unique in the tree,
	''' so a repeated code raises an error that is handled by TrataErro.
	''' </summary>
	Private Sub sCarregaPlanos()
		Dim loNode As VB6Node
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		With TWPlanos
			'Limpa Arvore de Benef.
            .Nodes.Clear()
			.Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.ImageList = MDIBenef.ImageList1
			.LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
			loNode = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Planos do Benefício", 0, 0)
			loNode.Image = 9
			loNode.Expanded = True
		End With
		
		With oPlano
			'Setando Propriedades
			.CodEmpresa = P_EmpBenef
			.CodBeneficio = P_besCodigo
            .Competencia = P_besCompetencia

            .TotalSet = True

            .MontaSet()
            Do While .Retorno = 0
                loNode = TWPlanos.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "P" & .CodPlano, .CodPlano & "-" & .Denominacao, 0, 0)
                loNode.Tag = .CodPlano
                loNode.Image = 13
                loNode.Expanded = True

                .LeProximo()

            Loop

        End With
		
TrataSaida: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Planos")
		Resume TrataSaida
		
	End Sub
	
	''' <summary>
	''' Mode 0 opens the plan editor on the plan in P_plnCodigo. The button is enabled only after a
	''' plan node has been clicked.
	''' </summary>
	Private Sub cmdEditPlano_Click() Handles cmdEditPlano.Click
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, priv_Inclusao, 0) = False Then Exit Sub

        P_ModoOperacao = 0
        ' The form is shown modally, so the next line runs only after the editor closes and has
        ' set P_CodRetorno.
        f77BenefPlanoHistEdita.Show(1, Nothing)

        If P_CodRetorno Then Call sCarregaPlanos()

    End Sub
	
	''' <summary>
	''' Deletes the band identified by the keys grFaixa_Click stored and, on success (Retorno = 0),
	''' reloads the grid.
	''' </summary>
	Private Sub cmdExcFaixa_Click() Handles cmdExcFaixa.Click
		
		On Error GoTo TrataErro
		
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, priv_Exclusao, 0) = False Then Exit Sub

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
			With oPlnValor
				'Setando Propriedades
				.CodEmpresa = P_EmpBenef
				.CodBeneficio = P_besCodigo
				.Competencia = P_besCompetencia
				.CodPlano = P_plnCodigo
				.TipoBeneficiario = P_plnTpBeneficiario
				.NroFaixa = P_plnNroFaixa
				.Exclui()
				
				If .Retorno = 0 Then
					Call sCarregaFaixas()
				End If
			End With
		End If
		
TrataSaida: 
		' The button is disabled whether the user deleted, cancelled or hit an error. A band must
		' be clicked again before another delete.
		cmdExcFaixa.Enabled = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exclusão")
		Resume TrataSaida
		
	End Sub
	
	''' <summary>
	''' Deletes the selected plan after confirmation. On success it records an audit entry, empties
	''' the band grid and the status panel, disables the buttons that need a selected plan and
	''' reloads the tree.
	''' </summary>
	Private Sub cmdExcPlano_Click() Handles cmdExcPlano.Click
		
		On Error GoTo TrataErro
		
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, priv_Exclusao, 0) = False Then Exit Sub

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		If oErr.CR_Msg(12, 292, "Exclusão") = MsgBoxResult.Yes Then
			With oPlano
				'Setando Propriedades
				.CodEmpresa = P_EmpBenef
				.CodBeneficio = P_besCodigo
				.Competencia = P_besCompetencia
				.CodPlano = P_plnCodigo
				
				.Exclui()
				
				If .Retorno = 0 Then
                    'Registra auditoria
                    oAudit.CR_Registra("Benefícios Históricos/Plano/Exclui:" & P_besCodigo & "/" & P_plnCodigo & "/Competência: " & P_besCompetEdita)

                    grFaixa.Rows = 1
                    grFaixa.Rows = grFaixa.Height / 230

                    cmdEditPlano.Enabled = False
                    cmdIncFaixa.Enabled = False
                    stBar.Panels(3).Text = ""

                    Call sCarregaPlanos()

                End If
			End With
		End If
		
TrataSaida: 
		cmdExcPlano.Enabled = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exclusão")
		Resume TrataSaida
		
	End Sub
	
	''' <summary>
	''' Mode 1 opens the band editor to add a band to the plan in P_plnCodigo, then refreshes the
	''' grid if something was saved.
	''' </summary>
	Private Sub cmdIncFaixa_Click() Handles cmdIncFaixa.Click
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, priv_Inclusao, 0) = False Then Exit Sub

        P_ModoOperacao = 1

        f77BenefPlanoHistFaixaEdita.Show(1, Nothing)

        If P_CodRetorno Then Call sCarregaFaixas()

    End Sub
	
	''' <summary>
	''' Clears the grid and disables the plan buttons before opening the editor, because the reload
	''' that follows drops the current node selection.
	''' </summary>
	Private Sub cmdIncPlano_Click() Handles cmdIncPlano.Click
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, priv_Inclusao, 0) = False Then Exit Sub

		grFaixa.Rows = 1
        grFaixa.Rows = grFaixa.Height / 230

        cmdExcPlano.Enabled = False
        cmdEditPlano.Enabled = False
        stBar.Panels(3).Text = ""

        P_ModoOperacao = 1
        f77BenefPlanoHistEdita.Show(1, Nothing)

        If P_CodRetorno Then Call sCarregaPlanos()
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim sButton As String
		
        On Error Resume Next

		sButton = button.Key
		
		' Only the "SAI" key is handled; it unloads the form.
		Select Case sButton
			Case "SAI"
                VB6Methods.Unload6(Me)
		End Select
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        lsUsrPrivInd = B_Priv.PlanBenef

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

		CRTBAR1.CR_SetBarra("")
		
		'mostrando o form dentro do mdi
		Me.Top = (MDIBenef.Height - Me.Height) / 2
		Me.Left = (MDIBenef.Width - Me.Width) / 2
		
		stBar.Width = (Me.Width / 15) - 1
		
		stBar.Panels(1).Text = P_besCodigo
		stBar.Panels(2).Text = P_besDenominacao
		
		lblTitPontos.Caption = ""

        Me.Caption = Me.Caption & "   ***  COMPETÊNCIA: " & P_besCompetEdita & "  ***"

		' P_bnfPontosPorFaixa = 0 gives the label for points per value band; any other value gives
		' points per benefit.
		If P_bnfPontosPorFaixa = 0 Then 
			lblTitPontos.Caption = "Pontos por faixa de valor"
		Else
			lblTitPontos.Caption = "Pontos por Benefício"
		End If
		
		'Conectando Class Module
		oPlano.BD = HSIS.BDConexao
		oPlnValor.BD = HSIS.BDConexao
		
		'Config GridBeneficio
		With grFaixa
            ' Column 0 holds the row key ("type/number" or a bare type on header rows). The
            ' key-parsing handlers read that column.
            .Rows = grFaixa.Height / 235
			.Cols = 6
			'Linhas Fixas
			.FixedRows = 1
			.FixedCols = 0
			
			.Row = 0
			
			'Titulo: Nº
			.Col = 0
			.set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_ColWidth(0, 450)
			.Text = "#"
			
			'Titulo: Valor
			.Col = 1
			.set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_ColWidth(1, 2300)
			.Text = "Valor"
			
			'Titulo: Id. Inicial
			.Col = 2
			.set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_ColWidth(2, 950)
			.Text = "Id. Inicio"
			
			'Titulo: Id. Limite
			.Col = 3
			.set_FixedAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_ColWidth(3, 950)
			.Text = "Id. Limite"
			
			'Titulo: % Empresa
			.Col = 4
			.set_FixedAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_ColWidth(4, 970)
			.Text = "%Emp."
			
			'Titulo: Nro. Pontos
			.Col = 5
			.set_FixedAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
			.set_ColWidth(5, 650)
			.Text = "Pts."
		End With
		
		' Runs last so the data objects are already connected.
		Call sCarregaPlanos()
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub
	
	Private Sub grFaixa_Click() Handles grFaixa.Click
        On Error Resume Next
		Dim liPos As Short

        '----------------------------------------------------------
        'pega as informações do grid de beneficios
        '----------------------------------------------------------
        grFaixa.Col = 0
		
		If grFaixa.Text = "" Then
			cmdExcFaixa.Enabled = False
			Exit Sub
		End If
		
		' For "A/2", liPos = 2, the type is "A" and the band is "2". Header rows have no "/" and
		' exit here, leaving the delete button as it was.
		liPos = InStr(grFaixa.Text, "/")
		If liPos = 0 Then Exit Sub
		
        P_plnTpBeneficiario = Mid(grFaixa.Text, 1, liPos - 1)
        P_plnNroFaixa = Mid(grFaixa.Text, liPos + 1)

        '----------------------------------------------------------

        cmdExcFaixa.Enabled = True

	End Sub
	
	Private Sub grFaixa_DblClick() Handles grFaixa.DblClick
		On Error Resume Next
		Dim liPos As Short

        grFaixa.Col = 0

        If grFaixa.Text = "" Then
            cmdExcFaixa.Enabled = False
            Exit Sub
        End If

        ' The row key is checked before the privilege, so a blank row only disables deletion and
        ' shows no privilege message.
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, priv_Inclusao, 0) = False Then Exit Sub

        liPos = InStr(grFaixa.Text, "/")
        If liPos = 0 Then Exit Sub

        P_plnTpBeneficiario = Mid(grFaixa.Text, 1, liPos - 1)
        P_plnNroFaixa = Mid(grFaixa.Text, liPos + 1)

        P_ModoOperacao = 0
        f77BenefPlanoHistFaixaEdita.Show(1, Nothing)

        If P_CodRetorno Then Call sCarregaFaixas()
		
		' Repaints the form once the modal editor has closed.
		Me.Refresh()
		VB6Methods.DoEvents6()

	End Sub
	
    Private Sub TWPlanos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWPlanos.NodeClick
        '---------------------------------------------------------------------------
        'Evento: NodeClick (Click em Item da Arvore de Plano)
        '---------------------------------------------------------------------------
        On Error Resume Next

        ' Only the root node has no parent. Clicking it clears the grid and disables every button
        ' that acts on a plan or band.
        If Node.Parent Is Nothing Then
            grFaixa.Rows = 1
            grFaixa.Rows = grFaixa.Height / 230

            cmdExcPlano.Enabled = False
            cmdEditPlano.Enabled = False
            cmdExcFaixa.Enabled = False
            cmdIncFaixa.Enabled = False

            stBar.Panels(3).Text = ""
        Else

            ' Sets the plan code before sCarregaFaixas, which reads P_plnCodigo. The delete-band
            ' button stays disabled until a band row is clicked.
            P_plnCodigo = Node.Tag
            P_plnDenom = Mid(Node.Text, InStr(Node.Text, "-") + 1)

            stBar.Panels(3).Text = "Faixas do Plano: " & Node.Text

            Call sCarregaFaixas()

            cmdExcPlano.Enabled = True
            cmdEditPlano.Enabled = True
            cmdIncFaixa.Enabled = True
            cmdExcFaixa.Enabled = False

        End If

    End Sub

End Class
