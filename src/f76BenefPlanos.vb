' Shows the plans of one benefit in a tree and, for the selected plan, its value bands in a grid,
' with buttons to add, edit and delete plans and bands. Form_Load sets up the grid and the
' database connection of both data objects, then loads the tree. A plan node click stores the plan
' code in P_plnCodigo and loads its bands. A grid click parses the band key from column 0 into
' P_plnTpBeneficiario and P_plnNroFaixa. The editor forms are shown modally with P_ModoOperacao
' set, and a nonzero P_CodRetorno afterwards triggers a reload.
Option Strict Off
Option Explicit On

Imports VBLibrary
Friend Class f76BenefPlanos
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Plan data object, created in New; its BD is set in Form_Load before any load or delete runs.
	''' </summary>
	Private oPlano As oBenefPlano
	Private oPlnValor As o76BenefPlanoValor
	
	''' <summary>
	''' Privilege indicator taken from B_Priv.PlanBenef in Form_Load and passed to every
	''' CR_f76ChecaUsrPriv check on this form; it is empty until then.
	''' </summary>
	Private lsUsrPrivInd As String
	
	''' <summary>
	''' Fills the grid with the bands of plan P_plnCodigo, writing a header row each time the
	''' beneficiary type changes. For example, type A with bands 1 and 2 and type B with band 1 give
	''' rows "A", "A/1", "A/2", "B", "B/1". If the records of one type are not consecutive, that
	''' type gets more than one header row.
	''' </summary>
	Private Sub sCarregaFaixas()

		
        Const ksProcedimento As String = "Carrega Faixas"
		
        Dim lsTipoBeneficiarioAnt As String
		
        Dim liNumLin As Short
		

        On Error GoTo All_Error
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' Cutting the grid to the header row clears the old band rows before the row count is
		' rebuilt.
		grFaixa.Rows = 1
		
        ' Sizes the row count to the control height, so the grid still fills its area when a plan
        ' has few bands.
        grFaixa.Rows = grFaixa.Height / 235

        With oPlnValor
            .CodEmpresa = P_EmpBenef
            .CodBeneficio = P_besCodigo
            .CodPlano = P_plnCodigo

            'Trazendo as faixas
            .MontaSet(0)
            lsTipoBeneficiarioAnt = ""
            liNumLin = 1
            ' The loop runs while Retorno is 0, and LeProximo advances the set opened by MontaSet.
            Do While .Retorno = 0
                grFaixa.Row = liNumLin

                grFaixa.Col = 0
                If .TipoBeneficiario <> lsTipoBeneficiarioAnt Then
                    grFaixa.Text = .TipoBeneficiario
                    grFaixa.Col = 1
                    grFaixa.Text = oModObj.CR_fGetDescrCarac("TIPBENEF", (.TipoBeneficiario))
                    lsTipoBeneficiarioAnt = .TipoBeneficiario
                    liNumLin = liNumLin + 1
                    ' Adds a row whenever the next row would pass the last one, so a long band
                    ' list never writes past the grid.
                    If liNumLin > grFaixa.Rows - 1 Then
                        grFaixa.Rows = liNumLin + 1
                    End If
                    grFaixa.Col = 0
                    grFaixa.Row = liNumLin
                End If
                    
                    ' The "type/number" key in column 0 is what grFaixa_Click and grFaixa_DblClick
                    ' split on the first slash.
                    grFaixa.Text = lsTipoBeneficiarioAnt & "/" & CStr(.NroFaixa)
                    grFaixa.Col = 1
                    grFaixa.Text = VB6Methods.Format6(.VALOR, "#,##0.00000", 0, 0)
                    grFaixa.Col = 2
                    grFaixa.Text = .IdadeInicial
                    grFaixa.Col = 3
                    grFaixa.Text = .IdadeLimite
                    grFaixa.Col = 4
                    grFaixa.Text = VB6Methods.Format6(.PercEmpresa, "##0.00000", 0, 0)
                    grFaixa.Col = 5
                    grFaixa.Text = .NroPontos

                    liNumLin = liNumLin + 1

                    If liNumLin > grFaixa.Rows - 1 Then
                        grFaixa.Rows = liNumLin + 1
                    End If
                    .LeProximo()

            Loop
        End With
		
All_Exit: 
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
All_Error: 
		' Any error is reported, then Resume All_Exit restores the mouse pointer.
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, ksProcedimento)
		Resume All_Exit
	End Sub
	
	''' <summary>
	''' Rebuilds the tree as a "Root" node with one child per plan. Each child's Tag holds the plan
	''' code, which TWPlanos_NodeClick reads back.
	''' </summary>
	Private Sub sCarregaPlanos()
		
		
        Const ksProcedimento As String = "Carrega Planos"
		
		
        Dim loNo As VBLibrary.VB6Node

		
        On Error GoTo All_Error
		
		MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		With TWPlanos
			.Nodes.Clear()
			.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
			.Indentation = 2
			.ImageList = MDIBenef.ImageList1
			.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
			
			loNo = .Nodes.Add(Nothing, MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Planos do Benefício", 0, 0)
			loNo.Image = 9
			loNo.Expanded = True
			
		End With
		
		With oPlano
			
			.CodEmpresa = P_EmpBenef
			.CodBeneficio = P_besCodigo
			.TotalSet = True
			.MontaSet()
			
			Do While .Retorno = 0
				' A duplicate key raises an error on Add, which ends the load through All_Error.
				loNo = TWPlanos.Nodes.Add("Root", MSComctlLib.TreeRelationshipConstants.tvwChild, "P" & CStr(.CodPlano), CStr(.CodPlano) & "-" & .Denominacao, 0, 0)
				loNo.Tag = CStr(.CodPlano)
				loNo.Image = 13
				loNo.Expanded = True
				.LeProximo()
			Loop 
		End With
		
All_Exit: 
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
All_Error: 
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, ksProcedimento)
		Resume All_Exit
	End Sub

    Private Sub cmdAjuAnual_Click() Handles cmdAjuAnual.Click
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvAlter, 0) = False Then
            ''Se Usuário não tiver acesso a processos não executa
            Exit Sub
        Else
            ' Opened modeless, so no reload follows it.
            f77BenefPlanoAjusteAnual.Show(VBRUN.FormShowConstants.vbModeless, Nothing)
        End If
    End Sub

	Private Sub cmdEditPlano_Click() Handles cmdEditPlano.Click
		If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvAlter, 0) = False Then
			'Se Usuário não tiver acesso a edição não executa
			Exit Sub
		End If
		
		' Mode 0 is set before editing an existing record and mode 1 before an inclusion, here and
		' in the band handlers.
		P_ModoOperacao = 0
		f77BenefPlanoEdita.Show(VBRUN.FormShowConstants.vbModal, Nothing)
		
		' The modal editor has closed by this point; a nonzero P_CodRetorno reloads the tree.
		If P_CodRetorno Then
			sCarregaPlanos()
		End If
	End Sub
	
	''' <summary>
	''' Deletes the band whose keys grFaixa_Click stored. The button is only enabled after a click
	''' has parsed a "type/number" key.
	''' </summary>
	Private Sub cmdExcFaixa_Click() Handles cmdExcFaixa.Click
		
        Const ksProcedimento As String = "Exclusão"
		
        Dim lsSQL As String
		
		
		On Error GoTo All_Error
		
		'Verificando se Usuário tem acesso a exclusão
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvDelete, 0) = False Then
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Looks for individual options that use this exact band. Quotes in string values are
        ' doubled, and the band number is appended as is.
        lsSQL = "SELECT * FROM BNF_OPCAO_PESSOA "
        lsSQL = lsSQL & " WHERE bopCodBeneficio='" & Replace(P_besCodigo, "'", "''") & "'"
        lsSQL = lsSQL & " AND bopCodPlano='" & Replace(P_plnCodigo, "'", "''") & "'"
        lsSQL = lsSQL & " AND bopNroFaixa=" & CStr(P_plnNroFaixa)
        lsSQL = lsSQL & " AND bopTipoBeneficiario='" & Replace(P_plnTpBeneficiario, "'", "''") & "'"

        'Verificando se existe alguma Opção Individual para o banco de dados selecionado
        If oModObj.CR_fNaoPodeExcluir(lsSQL, "Opção Individual") Then GoTo All_Exit

        ' The delete is already skipped when individual options exist, and it still needs a Yes
        ' from the confirmation message.
        If oErr.CR_Msg(12, 292, ksProcedimento) <> MsgBoxResult.Yes Then
            GoTo All_Exit
        End If

        With oPlnValor

            .CodEmpresa = P_EmpBenef
            .CodBeneficio = P_besCodigo
            .CodPlano = P_plnCodigo
            .TipoBeneficiario = P_plnTpBeneficiario
            .NroFaixa = P_plnNroFaixa

            .Exclui()
            If .Retorno = 0 Then
                sCarregaFaixas()
            End If
        End With
		
All_Exit: 
		' Reached on every path after the privilege check, success included, so another band must
		' be clicked before the next delete.
		cmdExcFaixa.Enabled = False
		
		MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
All_Error: 
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, ksProcedimento)
		Resume All_Exit
	End Sub
	
	Private Sub cmdExcPlano_Click() Handles cmdExcPlano.Click
		
        Const ksProcedimento As String = "Exclusão"
		
        Dim lsSQL As String
		
        On Error GoTo All_Error

        'Verificando se Usuário tem acesso a exclusão
        If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvDelete, 0) = False Then
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Without a band filter, an individual option on any band of the plan blocks the plan's
        ' deletion.
        lsSQL = "SELECT * FROM BNF_OPCAO_PESSOA "
        lsSQL = lsSQL & " WHERE bopCodBeneficio='" & Replace(P_besCodigo, "'", "''") & "'"
        lsSQL = lsSQL & " AND bopCodPlano='" & Replace(P_plnCodigo, "'", "''") & "'"

        'Verificando se existe alguma Opção Individual para o banco de dados selecionado
        If oModObj.CR_fNaoPodeExcluir(lsSQL, "Opção Individual") Then
            GoTo All_Exit
        End If

        If oErr.CR_Msg(12, 292, ksProcedimento) <> MsgBoxResult.Yes Then
            GoTo All_Exit
        End If

        With oPlano

            .CodEmpresa = P_EmpBenef
            .CodBeneficio = P_besCodigo
            .CodPlano = P_plnCodigo

            .Exclui()
            If .Retorno = 0 Then
                ' Audited only when Exclui reports success.
                oAudit.CR_Registra("Benefícios/Plano/Exclui:" & P_besCodigo & "/" & P_plnCodigo)

                ' The deleted plan was the selection, so its bands are cleared and the buttons
                ' that need a selected plan are disabled.
                grFaixa.Rows = 1

                grFaixa.Rows = grFaixa.Height / 230

                cmdEditPlano.Enabled = False
                cmdIncFaixa.Enabled = False
                cmdAjuAnual.Enabled = False
                cmdExcFaixa.Enabled = False

                stBar.Panels(3).Text = ""

                sCarregaPlanos()
            End If
        End With

All_Exit:
        cmdExcPlano.Enabled = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

All_Error:
        oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, ksProcedimento)
        Resume All_Exit
    End Sub
	
	Private Sub cmdIncFaixa_Click() Handles cmdIncFaixa.Click
		If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvAlter, 0) = False Then
			'Se Usuário não tiver acesso a edição não executa
			Exit Sub
		End If
		
		' Mode 1 asks the band editor for an inclusion under the current plan.
		P_ModoOperacao = 1
		f77BenefPlanoFaixaEdita.Show(VBRUN.FormShowConstants.vbModal, Nothing)
		
		If P_CodRetorno Then
			sCarregaFaixas()
		End If
	End Sub
	
	Private Sub cmdIncPlano_Click() Handles cmdIncPlano.Click
		If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvAlter, 0) = False Then
			'Se Usuário não tiver acesso a edição não executa
			Exit Sub
		End If
		
		
        ' Clears the selection state first, as the new plan is not selected when the editor
        ' returns.
        grFaixa.Rows = 1
        grFaixa.Rows = grFaixa.Height / 230
		
		cmdExcPlano.Enabled = False
		cmdEditPlano.Enabled = False
		stBar.Panels(3).Text = ""
		
		P_ModoOperacao = 1
		
		f77BenefPlanoEdita.Show(VBRUN.FormShowConstants.vbModal, Nothing)
		
		If P_CodRetorno Then
			sCarregaPlanos()
		End If
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error Resume Next
		
		' Only the "SAI" key is handled; it unloads the form.
		Select Case button.Key
			Case "SAI" : VB6Methods.Unload6(Me)
		End Select
	End Sub
	
	''' <summary>
	''' The BD connections are assigned before sCarregaPlanos, which is last, because the loads use
	''' both data objects.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
		CR77Lib.setaHelpContextID(Me)
		
		Me.Icon = FMDI.Icon
		
		lsUsrPrivInd = B_Priv.PlanBenef
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("")
		
        ' For this custom ID, when column bpvCodEmpresa is absent from BNF_PLANO_VALOR_TEMP, the
        ' annual adjustment button is hidden and the band buttons are moved into its place.
        If HSIS.CustomID = "CST0197" Then
            If Not oModObj.CR_f77ExisteColunaTabela("BNF_PLANO_VALOR_TEMP", "bpvCodEmpresa") Then
                cmdAjuAnual.Visible = False
                cmdExcFaixa.Move(9000)
                cmdIncFaixa.Move(7800)
            End If
        End If

        ' Centers the form within MDIBenef.
        Me.Top = (MDIBenef.Height - Me.Height) / 2
        Me.Left = (MDIBenef.Width - Me.Width) / 2
		
		stBar.Panels(1).Text = P_besCodigo
		stBar.Panels(2).Text = P_besDenominacao
		
		lblTitPontos.Caption = ""
		' A zero P_bnfPontosPorFaixa selects the per-value-band label.
		If P_bnfPontosPorFaixa = 0 Then
			lblTitPontos.Caption = "Pontos por faixa de valor"
		Else
			lblTitPontos.Caption = "Pontos por Benefício"
		End If
		
		oPlano.BD = HSIS.BDConexao
		oPlnValor.BD = HSIS.BDConexao
		
		With grFaixa
			
            ' Six columns with one fixed header row, matching the column order written by
            ' sCarregaFaixas.
            .Rows = .Height / 235
            .Cols = 6

            .FixedRows = 1
            .FixedCols = 0
			
			.Row = 0
			.Col = 0
			.FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(0) = 450
			.Text = "#"
			
			.Col = 1
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(1) = 2300
			.Text = "Valor"
			
			.Col = 2
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(2) = 950
			.Text = "Id. Inicio"
			
			.Col = 3
            .FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(3) = 950
			.Text = "Id. Limite"
			
			.Col = 4
            .FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(4) = 970
			.Text = "%Emp."
			
			.Col = 5
            .FixedAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(5) = 650
			.Text = "Pts."
			
		End With
		
		sCarregaPlanos()
	End Sub
	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' The SetFocus error is ignored, for example when that form is not open.
		bPlanoAberto = False

        On Error Resume Next
		f77BenefCadGuiaNovo.SetFocus()
	End Sub
	
	''' <summary>
	''' Reads column 0 of the clicked row. An empty cell disables band delete. A type header row has
	''' no slash and leaves everything as it was. "A/3" stores type "A" and band 3.
	''' </summary>
	Private Sub grFaixa_Click() Handles grFaixa.Click
		On Error Resume Next
		
		Dim liPosic As Short
		With grFaixa
			.Col = 0
			If .Text = "" Then
				cmdExcFaixa.Enabled = False
			Else
				liPosic = InStr(.Text, "/")
				If liPosic = 0 Then
					Exit Sub
				End If
				P_plnTpBeneficiario = Mid(.Text, 1, liPosic - 1)
				P_plnNroFaixa = CShort(Mid(.Text, liPosic + 1))
				cmdExcFaixa.Enabled = True
			End If
		End With
		
	End Sub
	
	Private Sub grFaixa_DblClick() Handles grFaixa.DblClick
		On Error Resume Next
		
		Dim liPosic As Short
		With grFaixa
			.Col = 0
			If .Text = "" Then
				cmdExcFaixa.Enabled = False
			Else
				
				' Checked only for filled rows, so an empty row still just disables band delete.
				If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.prvAlter, 0) = False Then
					'Se Usuário não tiver acesso a edição não executa
					Exit Sub
				End If
				
				liPosic = InStr(.Text, "/")
				If liPosic = 0 Then
					Exit Sub
				End If
				P_plnTpBeneficiario = Mid(.Text, 1, liPosic - 1)
				P_plnNroFaixa = CShort(Mid(.Text, liPosic + 1))
				' Mode 0 opens the band editor on the existing band parsed above.
				P_ModoOperacao = 0
				f77BenefPlanoFaixaEdita.Show(VBRUN.FormShowConstants.vbModal, Nothing)
				
				If P_CodRetorno Then
					sCarregaFaixas()
				End If
				
				' Repaints the form and processes pending events after the modal editor closes.
				Me.Refresh()
				
				VB6Methods.DoEvents6()
				
			End If
		End With
	End Sub
	
	Private Sub TWPlanos_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWPlanos.NodeClick
		On Error Resume Next
		
		' The root node has no parent; clicking it clears the grid and disables every plan and
		' band button.
		If Node.Parent Is Nothing Then
			grFaixa.Rows = 1
            grFaixa.Rows = grFaixa.Height / 230
			cmdExcPlano.Enabled = False
			cmdEditPlano.Enabled = False
			cmdExcFaixa.Enabled = False
			cmdIncFaixa.Enabled = False
            cmdAjuAnual.Enabled = False
			stBar.Panels(3).Text = ""
		Else
			P_plnCodigo = CStr(Node.Tag)
			' The denomination is the text after the first "-", so "12-Basic" gives "Basic".
			P_plnDenom = Mid(Node.Text, InStr(Node.Text, "-") + 1)
			stBar.Panels(3).Text = "Faixas do Plano: " & Node.Text
			sCarregaFaixas()
			' Band delete stays disabled until a band row is clicked in the newly loaded grid.
			cmdExcFaixa.Enabled = False
            cmdAjuAnual.Enabled = True
			cmdExcPlano.Enabled = True
			cmdEditPlano.Enabled = True
			cmdIncFaixa.Enabled = True
		End If
		
	End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' Both data objects exist before InitializeComponents; their connections are set in
        ' Form_Load.
        oPlano = New oBenefPlano
        oPlnValor = New o76BenefPlanoValor
        lsUsrPrivInd = ""
        InitializeComponents()
    End Sub
End Class
