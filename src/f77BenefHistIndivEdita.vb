''' <summary>
''' Edits or inserts one individual benefit-history entry for a person, with its benefit, plan,
''' band, points, observation, beneficiary type and an optional inclusion date. Context and results
''' are exchanged through shared B_BEN properties: P_ModoOperacao chooses edit (0) or insert, the
''' P_bhi* values identify the record, and P_CodRetorno reports a successful save. The picklist PL1
''' fills the benefit, plan and beneficiary-type fields, and choosing a plan rebuilds the band list
''' through sBuscaFaixa. oHstBnf reads and saves the record, while the lfLoading flag stops
''' programmatic field changes during load from switching the toolbar into its edited state.
''' </summary>
Friend Class f77BenefHistIndivEdita
	Inherits VBLibrary.VB6Form
	
	Private oHstBnf As New oHistBenefIndiv
	''' <summary>
	''' True while Form_Load fills controls, so the Change and Click handlers skip their toolbar
	''' update and the band-text copy.
	''' </summary>
	Private lfLoading As Boolean
	Private oPlnVlr As New o76BenefPlanoValor
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_002, cmdPlst_001, cmdPlst_000})
		optTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTipo_001, optTipo_002, optTipo_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	'_________________________________________________________________
	Private Sub cbFaixa_Click() Handles cbFaixa.Click
		
		' Copies the chosen band's display text into txFaixa, which is the value that is validated
		' and saved as NroFaixa.
		If Not lfLoading And cbFaixa.ListCount > 0 Then
			txFaixa.Text = cbFaixa.Text
		End If
		
	End Sub
	
	Private Sub chkEnquadramento_Click() Handles chkEnquadramento.Click
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	
	''' <summary>
	''' Configures the shared picklist for the button pressed; Indice carries Index through to
	''' PL1_Change, which uses it to decide which fields receive the result.
	''' </summary>
	Private Sub cmdPlst_Click(ByRef Index As Short)
		
		Dim sSql As String = ""
		
		On Error Resume Next
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickListTable
		PL1.Indice = Index
		Select Case Index
			Case 0
				With PL1
					.Titulo = "Benefícios"
					.Campo1 = "bnfCodBeneficio"
					.Campo2 = "bnfDenominacao"
					' Single quotes are doubled so the company code stays inside its SQL string
					' literal.
					.Sql = "BENEFICIO WHERE bnfCodEmpresa=" & "'" & Replace(CR77Lib.P_EmpBenef, "'", "''") & "'" & " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
					.SqlOrdCod = "bnfCodbeneficio ASC"
				End With
			Case 1
				With PL1
					.Titulo = "Planos de Benefícios"
					.Campo1 = "bnpCodPlano"
					.Campo2 = "bnpDenominacao"
					sSql = "BNF_BENEFICIO_PLANO " & "WHERE bnpCodEmpresa="
					sSql = sSql & "'" & Replace(CR77Lib.P_EmpBenef, "'", "''") & "'"
					' Plans are filtered by the benefit code currently typed or picked, so the
					' benefit should be chosen before the plan.
					sSql = sSql & " AND bnpCodBeneficio=" & "'" & Replace(Me.txCodBenef.Text, "'", "''") & "'"
					.Sql = sSql
					.SqlOrdCod = "bnpCodPlano ASC"
				End With
			Case 2
				' This case uses a characteristic list named TIPBENEF instead of a table query, so
				' the table fields set above are not needed.
				PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickListCaracteristica
				PL1.Titulo = "Tipos de Beneficiários"
				PL1.Sql = "TIPBENEF"
		End Select
		PL1.Ativa()
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo L4
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' SAI unloads the form, SALVA and CANCELA jump to their labels, and any other key only
		' restores the cursor at L3.
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "SALVA"
				GoTo SALVA
				
			Case "CANCELA"
				GoTo CANCELA
				
			Case Else
		End Select
		
		GoTo L3
		
SALVA: 
		' Saving requires write privilege; without it the routine just ends, with no message here.
		If Not CR_f76ChecaUsrPriv(B_BEN.B_Priv.OpcIndiv, CRSegMgr80.crEnumPrivilegios.crEscrita, 0) Then
			'Não altera!
			GoTo L3
		End If
		
		' Checks run in this order and stop at the first failure, showing the message number,
		' focusing the offending control and leaving through L3 so the cursor is reset.
		If Not VBLibrary.VB6Methods.IsDate6(txeDtOcorr.Text) Then
			oErr.CR_Msg(22, 16, "Crítica")
			Call txeDtOcorr.SetFocus()
			GoTo L3
		End If
		
		If Trim(txCodBenef.Text) = "" Then
			oErr.CR_Msg(475, 16, "Crítica")
			Call Me.cmdPlst(0).SetFocus()
			GoTo L3
		End If
		
		If Trim(txCodPlano.Text) = "" Then
			oErr.CR_Msg(476, 16, "Crítica")
			Call Me.cmdPlst(1).SetFocus()
			GoTo L3
		End If
		
		If Trim(txFaixa.Text) = "" Then
			oErr.CR_Msg(24, 16, "Crítica")
			Call Me.txFaixa.SetFocus()
			GoTo L3
		End If
		
		' Blank point fields become 0 before the numeric check, so an empty entry saves as zero
		' points.
		If Trim(txPontos.Text) = "" Then
			txPontos.Text = 0
		End If
		If Not VBLibrary.VB6Methods.IsNumeric6(txPontos.Text) Then
			oErr.CR_Msg(168, 16, "Crítica")
			Call txPontos.SetFocus()
			GoTo L3
		End If
		
		If Trim(txPtsUsados.Text) = "" Then
			txPtsUsados.Text = 0
		End If
		If Not VBLibrary.VB6Methods.IsNumeric6(txPtsUsados.Text) Then
			oErr.CR_Msg(168, 16, "Crítica")
			Call txPtsUsados.SetFocus()
			GoTo L3
		End If
		
		' The inclusion date is optional: it is checked only when the mask holds text.
		If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDataInclusaoBenefico)) <> "" Then
			If Not VBLibrary.VB6Methods.IsDate6(mskDataInclusaoBenefico.FormattedText) Then
				oErr.CR_Msg(22, 16, "Crítica")
				Call mskDataInclusaoBenefico.SetFocus()
				GoTo L3
			End If
		End If
		
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With oHstBnf
			.CodPessoa = B_BEN.P_opcCodPessoa
			.NroBeneficiario = B_BEN.P_bhiNroBenef
			.DataOcorrencia = txeDtOcorr.Text
			.TipoOcorrencia = B_BEN.P_bhiTipoOcorr
			.CodBeneficio = txCodBenef.Text
			.CodPlano = txCodPlano.Text
			.NroFaixa = txFaixa.Text
			.NroPontos = CShort(txPontos.Text)
			.Observacao = txObserv.Text
			If B_BEN.P_bhiTipoOcorr = 2 Then
				' For occurrence type 2 the used points are stored negated, e.g. 5 typed is saved
				' as -5; Form_Load negates again so the user sees 5.
				.NroPontosUsados = CShort(CDbl(txPtsUsados.Text) * -1)
			Else
				.NroPontosUsados = CShort(txPtsUsados.Text)
			End If
			
			.DenomBenef = txDenomBenef.Text
			.DenomPlano = txDenomPlano.Text
			
			' Saves the combo position, where 0 is the "Automática" entry added first by
			' sBuscaFaixa.
			.NroFaixaEsp = cbFaixa.ListIndex
			
			' The check box is stored inverted: checked saves 0 and unchecked saves 1, matching
			' how Form_Load reads it back.
			If chkEnquadramento.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
				.Enquadramento = 0
			Else
				.Enquadramento = 1
			End If
			.TipoBeneficiario = txTpBenef.Text
			
			
			If VBLibrary.VB6Methods.IsDate6(mskDataInclusaoBenefico.FormattedText) Then
				.DataInclusaoBenef = mskDataInclusaoBenefico.FormattedText
			Else
				.DataInclusaoBenef = ""
			End If
			
			.Salva(B_BEN.P_ModoOperacao)
			If .Retorno = 0 Then
				'GERA O LOG DE AUDITORIA
				oAudit.CR_Registra(" Hist. Individual/" & If(B_BEN.P_ModoOperacao = 1, "Inclui/", "Edita/") & "Matr.:" & B_BEN.P_opcMatricula)
				B_BEN.P_CodRetorno = True
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEscolhido)
			End If
		End With
		
		GoTo L3
		
CANCELA: 
		CRTBAR1.CR_SetBarra("00022")
L3: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
' Any runtime error shows the error text and resumes at L3, so the hourglass is always cleared.
L4: 
		With oErr
			Call .CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		End With
		Resume L3
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Dim iLoopIndex As Short
		Dim iPosArg As Short
		Dim iPosArgFunc As Short
		Dim vFaixaCorr As Double
		Dim vFaixaFunc As Double
		
		On Error GoTo L0
		
		
		Call setaHelpContextID(Me)
		Call CR_s76CenterForm(Me)
		
		'mostra titulo ou nao
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("00022")
		lblTpBenef.Caption = ""
		
		With oHstBnf
			.BD = HSIS.BDConexao
			.TipoBanco = HSIS.BDClasse
		End With
		
		With oPlnVlr
			.BD = HSIS.BDConexao
		End With
		
		
		' Set only after the initial toolbar state and data bindings, and cleared at both exits,
		' including the error path at L0.
		lfLoading = True
		
		B_BEN.P_CodRetorno = False
		
		' Edit mode locks the key fields (date, type, benefit and plan) and reloads the stored
		' record through MontaSet.
		If B_BEN.P_ModoOperacao = 0 Then
			Me.lblTitulo.Caption = "Edita Histórico Individual de Benefícios"
			txeDtOcorr.Enabled = False
			frTipo.Enabled = False
			optTipo(B_BEN.P_bhiTipoOcorr).Value = True
			
			cmdPlst(0).Enabled = False
			cmdPlst(1).Enabled = False
			
			txeDtOcorr.Mask = ""
			txeDtOcorr.Text = B_BEN.P_bhiDataOcorr
			txCodBenef.Text = B_BEN.P_bhiCodBenef
			txCodPlano.Text = B_BEN.P_bhiCodPlano
			
			With oHstBnf
				.CodPessoa = B_BEN.P_opcCodPessoa
				.NroBeneficiario = B_BEN.P_bhiNroBenef
				.DataOcorrencia = txeDtOcorr.Text
				.TipoOcorrencia = B_BEN.P_bhiTipoOcorr
				.CodBeneficio = B_BEN.P_bhiCodBenef
				.CodPlano = B_BEN.P_bhiCodPlano
				.TotalSet = False
				.MontaSet()
				If .Retorno = 0 Then
					txDenomBenef.Text = .DenomBenef
					txDenomPlano.Text = .DenomPlano
					txFaixa.Text = .NroFaixa
					txPontos.Text = CStr(.NroPontos)
					txPtsUsados.Text = CStr(If(B_BEN.P_bhiTipoOcorr = 2, -.NroPontosUsados, .NroPontosUsados))
					txObserv.Text = .Observacao
					
					' The band list must exist before its ListIndex can be restored below.
					Call sBuscaFaixa()
					
					' When Enquadramento is 99 there is no stored combo position, so the band is
					' found by comparing the number after "Valor:" in each list entry with the one
					' in the saved band text.
					If .Enquadramento <> 99 Then
						cbFaixa.ListIndex = .NroFaixaEsp
						
						If .Enquadramento = 0 Then
							chkEnquadramento.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
						Else
							chkEnquadramento.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
						End If
					Else
						For iLoopIndex = 0 To cbFaixa.ListCount - 1
							iPosArg = InStr(cbFaixa.List(iLoopIndex), "Valor:")
							If iPosArg <> 0 Then
								' iPosArg + 7 skips "Valor:" and the following space, e.g. "Faixa
								' 2-Valor: 150.00000" yields 150.00000, which VB then converts to
								' Double.
								vFaixaCorr = Trim(Mid(cbFaixa.List(iLoopIndex), iPosArg + 7))
							Else
								vFaixaCorr = 0
							End If
							
							iPosArgFunc = InStr(.NroFaixa, "Valor:")
							If iPosArgFunc <> 0 Then
								vFaixaFunc = Trim(Mid(.NroFaixa, iPosArgFunc + 7))
							Else
								vFaixaFunc = 0
							End If
							
							' The loop does not stop at a match, so if several entries match, the
							' last one stays selected.
							If (iPosArg <> 0) And (iPosArgFunc <> 0) And (vFaixaCorr = vFaixaFunc) Then
								cbFaixa.ListIndex = iLoopIndex
							End If
						Next 
						' If no entry matched, ListIndex stays at 0 ("Automática") as set by
						' sBuscaFaixa, and the box is checked.
						If cbFaixa.ListIndex = 0 Then
							chkEnquadramento.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
						Else
							chkEnquadramento.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
						End If
					End If
					
					txTpBenef.Text = .TipoBeneficiario
					lblTpBenef.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("TIPBENEF", txTpBenef.Text)
				End If
			End With
		Else
			Me.lblTitulo.Caption = "Inclui Histórico Individual de Benefícios"
			txeDtOcorr.Enabled = True
			frTipo.Enabled = True
			optTipo(0).Value = True
			txCodBenef.Enabled = True
			txCodPlano.Enabled = True
			Me.cmdPlst(0).Enabled = True
			Me.cmdPlst(1).Enabled = True
			
			txFaixa.Text = ""
			' New entries start with the occurrence type of option 0 and with the points supplied
			' by the caller.
			txPontos.Text = B_BEN.P_bhiNroPontos
		End If
		
		Select Case HSIS.CustomID
			' The inclusion-date frame is shown only for this custom ID, while its validation and
			' save in SALVA run either way.
			Case "CST0004"
				Me.fraDataInclusaoBeneficio.Visible = True
		End Select
		
		lfLoading = False
		
		Exit Sub
L0: 
		With oErr
			Call .CR_TrataErros(Err.Number, Err.Description)
		End With
		lfLoading = False
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
	End Sub
	
	Private Sub mskDataInclusaoBenefico_Change() Handles mskDataInclusaoBenefico.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	
	Private Sub optTipo_Click(ByRef Index As Short)
		' Maps the selected option to the occurrence type saved with the record and used for the
		' sign of used points.
		If optTipo(0).Value Then
			B_BEN.P_bhiTipoOcorr = 0
		ElseIf optTipo(1).Value Then 
			B_BEN.P_bhiTipoOcorr = 1
		Else
			B_BEN.P_bhiTipoOcorr = 2
		End If
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		' A false Status leaves every field unchanged and only resets the cursor.
		If Not Status Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If
		
		Select Case Indice
			Case 0
				txCodBenef.Text = CType(PL1.Retorno1, String)
				txDenomBenef.Text = CType(PL1.Retorno2, String)
			Case 1
				txCodPlano.Text = CType(PL1.Retorno1, String)
				txDenomPlano.Text = CType(PL1.Retorno2, String)
				
				' A new plan means new bands, so the combo is rebuilt for the current benefit and
				' plan.
				Call sBuscaFaixa()
				
			Case 2
				txTpBenef.Text = CType(PL1.Retorno1, String)
				lblTpBenef.Caption = CType(PL1.Retorno2, String)
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub txDenomBenef_Change() Handles txDenomBenef.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	
	Private Sub txDenomPlano_Change() Handles txDenomPlano.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	
	Private Sub txFaixa_Change() Handles txFaixa.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	
	Private Sub txObserv_Change() Handles txObserv.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	
	Private Sub txPontos_Change() Handles txPontos.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	
	Private Sub txPtsUsados_Change() Handles txPtsUsados.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	Private Sub txTpBenef_Change() Handles txTpBenef.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra( _
			"00011")
		End If
	End Sub
	
	Public WriteOnly Property DataInclusaoBeneficio() As Object
		Set(ByVal Value As Object)
			' Lets a caller preset the inclusion date before the form is shown.
			Me.mskDataInclusaoBenefico.Text = Value
		End Set
	End Property
	
	''' <summary>
	''' Rebuilds the band combo from the plan value rows of the current company, benefit, plan and
	''' beneficiary type.
	''' </summary>
	Private Sub sBuscaFaixa()
		On Error Resume Next
		cbFaixa.Items.Clear()
		With oPlnVlr
			.CodEmpresa = CR77Lib.P_EmpBenef
			.CodBeneficio = txCodBenef.Text
			.CodPlano = txCodPlano.Text
			.TipoBeneficiario = B_BEN.P_opcTipoBeneficiario
			.MontaSet(1)
			' Retorno 1 means no rows, and the combo is left empty, so cbFaixa_Click will not copy
			' anything.
			If .Retorno = 1 Then
				Exit Sub
			Else
				
				' "Automática" always occupies index 0, ahead of one entry per band row read until
				' Retorno is no longer 0.
				cbFaixa.AddItem("Automática", -1)
				Do While .Retorno = 0
					cbFaixa.AddItem("Faixa " & .NroFaixa & "-Valor: " & VBLibrary.VB6Methods.Format6(.VALOR, "#,##0.00000", 0, 0), - _
					1)
					Call .LeProximo()
				Loop 
				If cbFaixa.ListCount > 0 Then
					cbFaixa.ListIndex = 0
				End If
			End If
		End With
	End Sub
End Class
