' Lists and maintains the rubrics linked to one benefit, one link per competence period. The
' caller sets CodBeneficio and NomeBeneficio, then calls Exibe, which builds the grid header and
' fills the grid through sCarregaGrade. Clicking a grid row stores the competence and rubric in
' lCompet and iRubrica. sCarregaObjeto and the EXCLUI action both use that pair as the record key.
' Toolbar keys drive the include, save, delete and cancel actions. fLoading is raised while code
' fills the controls, so the Change handlers leave the toolbar state alone.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Imports CRCfgMgr80
Imports CREmpMgr80
Imports CRLgnMgr80
Imports CRSegMgr80
Imports CRAudit80
Imports CRRegMgr80
Imports CRPLst80
Imports CRCustom80
Imports CROpcMgr80
Imports CRLibFAD80
Imports CRLib80
Imports CRResMgr80
Imports CRCnxMgr80
Imports CRToolBar80

Friend Class f77CadBenefRubrica
	Inherits VBLibrary.VB6Form
	
	Public Event Selecao(ByVal oBRb As o77BenefRubrica)
	''' <summary>
	''' Holds the records loaded by Carrega; both the grid and the edit tab read from it.
	''' </summary>
	Private oCadBRb As o77CadBenefRubrica = New o77CadBenefRubrica
	''' <summary>
	''' Current record. sCarregaGrade also uses it as its loop variable, so after a grid load it
	''' refers to the last listed item.
	''' </summary>
	Private oBRb As o77BenefRubrica = New o77BenefRubrica
	''' <summary>
	''' Filled in Form_Load from B_BEN.B_Priv.PlanBenef and passed to every CR_f76ChecaUsrPriv
	''' check.
	''' </summary>
	Dim sUsrPrivInd As String = ""
	Dim fLoading As Boolean
	''' <summary>
	''' Set by INCLUI and cleared by CANCELA; SALVA uses it to choose between Inclui and Edita.
	''' </summary>
	Dim fInclusao As Boolean
	Dim fModoExibe As Boolean
	Dim mCodBeneficio As String = ""
	Dim mNomeBeneficio As String = ""
	'Variáveis que identificam os relacionamentos
	Dim lCompet As Integer
	Dim iRubrica As Short
	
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
		Me.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Must be set before Exibe, which copies the value into txCodBeneficio and uses it as the
	''' grid's filter.
	''' </summary>
	Public WriteOnly Property CodBeneficio() As String
		Set(ByVal Value As String)
			mCodBeneficio = Value
		End Set
	End Property
	
	Public WriteOnly Property NomeBeneficio() As String
		Set(ByVal Value As String)
			mNomeBeneficio = Value
		End Set
	End Property
	
	Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
		CRTBAR1.CR_MostraTitulo(Mostra)
	End Sub
	
	Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
		CRTBAR1.CR_MostraTitulo((HSIS.MostraTituloTBar))
		CRTBAR1.CR_PermiteSelecao = ModoSelecao
		' The same toolbar state string is restored by CANCELA and by a click on an empty grid
		' row.
		CRTBAR1.CR_SetBarra("1222200")
		fLoading = True
		txCodBeneficio.Text = mCodBeneficio
		lblBeneficio.Caption = mNomeBeneficio
		fModoExibe = ModoSelecao
		With grGrid
			.Cols = 3
			.Row = 0
			.Col = 0
			.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
			.ColWidth(0) = 1100
			.Text = "Competência"
			.Col = 1
			.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.ColWidth(1) = 800
			.Text = "Rubrica"
			.Col = 2
			' The last column takes whatever width remains after the first two columns (1100 + 800
			' = 1900).
			.ColWidth(2) = grGrid.Width - 1900
			.Text = "Denominação"
		End With
		sCarregaGrade()
		Me.Show(0)
	End Sub
	
	''' <summary>
	''' Index 0 lists the enabled benefits of company P_EmpBenef, and index 1 lists the enabled
	''' rubrics. The hourglass set here is reset in PL1_Change or PL1_TrapError.
	''' </summary>
	Private Sub cmdPlst_Click(ByRef Index As Short)
		Dim sSql As String = ""
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		PL1.DBClasse = HSIS.BDClasse
		PL1.DBConexao = HSIS.BDConexao
		PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickTable
		PL1.Indice = Index
		Select Case Index
			Case 0
				With PL1
					.Titulo = "Benefícios"
					.Campo1 = "bnfCodBeneficio"
					.Campo2 = "bnfDenominacao"
					sSql = "BENEFICIO WHERE bnfCodEmpresa='" & P_EmpBenef & "'"
					sSql = sSql & " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
					.Sql = sSql
					.SqlOrdCod = "bnfCodbeneficio" & " ASC"
					.SqlOrdAlfa = "bnfDenominacao" & " ASC"
				End With
			Case 1
				With PL1
					.Titulo = "Rubricas"
					.Campo1 = "rubCodigoRubrica"
					.Campo2 = "rubDenominacao"
					'No cadastro só lista as rubricas que não estão desabilitadas
					sSql = "RUBRICA where (rubHabilitada = 0 OR rubHabilitada Is Null)"
					.Sql = sSql
					.SqlOrdCod = "rubCodigoRubrica" & " ASC"
					.SqlOrdAlfa = "rubDenominacao" & " ASC"
				End With
		End Select
		PL1.Ativa()
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		Dim Resp As Short
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crPrivInc, 0) Then Exit Sub
				Call sLimpaTela()
				SSTab1.Enabled = True
				SSTab1.TabEnabled(1) = True
				fInclusao = True
				CRTBAR1.CR_SetBarra("2222100")
				SSTab1.Tab = 1
				SSTab1.TabCaption(1) = "Inclusão"
				txDataCompet.SetFocus()
			Case "EXCLUI"
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crPrivExc, 0) Then Exit Sub
				With oCadBRb
					' A competence of zero means no row was picked in the grid.
					If lCompet = 0 Then
						Resp = oErr.CR_ExibeErros(380, "", 16, "Critica", 1)
						Exit Sub
					End If
					If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
						CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBDesfazer)
						Exit Select
					End If
					' The key is rebuilt from the grid selection, not from the edit fields.
					oBRb.CodEmpresa = P_EmpBenef
					oBRb.CodBeneficio = mCodBeneficio
					oBRb.CodigoRubrica = iRubrica
					oBRb.DataCompet = lCompet
					.Exclui(oBRb)
					oAudit.CR_Registra("BenefícioXRubrica/Exclui/Código: " & mCodBeneficio & " Compet:" & lCompet & " Rubrica:" & iRubrica)
					CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBDesfazer)
				End With
			Case "SALVA"
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crPrivInc, 0) Then Exit Sub
				If txCodBeneficio.Text = "" Then
					Resp = oErr.CR_ExibeErros(475, "", 16, "Critica", 1)
					txCodBeneficio.SetFocus()
					Exit Sub
				End If
				' The competence must pass CR_fValidaCompetencia before anything is written.
				If oLib.CR_fValidaCompetencia(txDataCompet.Text) <> CRLib80.crEnumValCompetencia.crOK Then
					Resp = oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
					txDataCompet.SetFocus()
					Exit Sub
				End If
				If txCodigoRubrica.Text = "" Then
					Resp = oErr.CR_ExibeErros(48, "", 16, "Critica", 1)
					txCodigoRubrica.SetFocus()
					Exit Sub
				End If
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oBRb
					.CodEmpresa = P_EmpBenef
					.CodBeneficio = txCodBeneficio.Text
					' Reads the value through the masked control rather than using the displayed
					' "####/##" text.
					.DataCompet = CRLib80.CRBiblioteca.GetTextBoxValue(txDataCompet)
					.CodigoRubrica = txCodigoRubrica.Text
					If fInclusao Then
						oCadBRb.Inclui(oBRb)
					Else
						oCadBRb.Edita(oBRb)
					End If
					oAudit.CR_Registra("Cad. Beneficio Rubrica/Inclui/Código: " & txCodBeneficio.Text & " Compet:" & txDataCompet.Text & " Rubrica:" & txCodigoRubrica.Text)
					CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBDesfazer)
				End With
			Case "CANCELA"
				CRTBAR1.CR_SetBarra("1222200")
				SSTab1.Tab = 0
				SSTab1.TabCaption(1) = "..."
				SSTab1.TabEnabled(1) = False
				fInclusao = False
				Call sLimpaTela()
				Call sCarregaGrade()
				lCompet = 0
				iRubrica = 0
				VBLibrary.VB6Methods.DoEvents6()
		End Select
fim:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
' Any error is shown and then resumes at fim, so the mouse pointer is always restored.
Trata_Erro: 
		CR_s77ExibeMsg(Err, "Operação")
		Resume fim
	End Sub
	
	Private Sub sCarregaObjeto()
		On Error GoTo Trata_Erro
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		With oCadBRb
			' Unlike sCarregaGrade, which passes zeros and 0, this call passes the selected
			' competence, the rubric and 1. It then reads only the first item of the result.
			.Carrega((P_EmpBenef), (mCodBeneficio), (lCompet), (iRubrica), 1)
			If Not .BenefRubricas Is Nothing Then
				oBRb = oCadBRb(1)
				With oBRb
					txCodBeneficio.Text = .CodBeneficio
					txDataCompet.Text = .DataCompet
					txCodigoRubrica.Text = .CodigoRubrica
				End With
			End If
		End With
fim:
		fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
Trata_Erro: 
		CR_s77ExibeMsg(Err, "Busca Dados")
		Resume fim
	End Sub
	
	Private Sub sCarregaGrade()
		On Error GoTo Trata_Erro
		Dim iRow As Short
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		With grGrid
			' Setting Rows to 1 drops the old data rows. The grid is then sized to fill its height
			' at 230 twips per row, so a height of 2300 gives 10 rows.
			.Rows = 1
			.Rows = .Height / 230
			iRow = 0
			With oCadBRb
				.Carrega((P_EmpBenef), (mCodBeneficio), 0, 0, 0)
				For Each oBRb In .BenefRubricas
					iRow = iRow + 1
					With grGrid
						' The grid grows one row at a time when there are more items than the
						' visible rows.
						If iRow > .Rows - 1 Then .Rows = iRow + 1
						.Row = iRow
						.Col = 0
						' Stored competence 123456 is shown as 1234/56. grGrid_Click parses this
						' text back into the number.
						.Text = VBLibrary.VB6Methods.Format6(oBRb.DataCompet, "####/##", 0, 0)
						.Col = 1
						.Text = oBRb.CodigoRubrica
						.Col = 2
						' The rubric name is looked up with the fixed first argument "000".
						.Text = oModObj.CR_fGetRubNome("000", oBRb.CodigoRubrica)
					End With
					VBLibrary.VB6Methods.DoEvents6()
				Next 
			End With
		End With
fim:
		fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
Trata_Erro: 
		CR_s77ExibeMsg(Err, "Carga da Tela")
		Resume fim
	End Sub
	
	Private Sub sLimpaTela()
		On Error GoTo Trata_Erro
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		' The mask is removed before blanking the text and then put back, which leaves an empty
		' masked field.
		txDataCompet.Mask = ""
		txDataCompet.Text = ""
		txDataCompet.Mask = "####\/##"
		txCodigoRubrica.Text = ""
		lblRubrica.Caption = ""
fim:
		fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
Trata_Erro: 
		CR_s77ExibeMsg(Err, "Limpeza da Tela")
		Resume fim
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		Me.Icon = FMDI.Icon
		CR_s76CenterForm(Me)
		sUsrPrivInd = B_BEN.B_Priv.PlanBenef
		SSTab1.Tab = 0
		SSTab1.TabCaption(1) = "..."
		SSTab1.TabEnabled(1) = False
		lblBeneficio.Caption = ""
		lblRubrica.Caption = ""
		With oCadBRb
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
		End With
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		CR_s77SetLeftPos(Me, 1)
		oCadBRb = Nothing
		oBRb = Nothing
	End Sub
	
	''' <summary>
	''' Column 0 of the clicked row decides the action: an empty cell clears the selection,
	''' otherwise the row's key is loaded into the edit tab.
	''' </summary>
	Private Sub grGrid_Click() Handles grGrid.Click
		With grGrid
			.Col = 0
			If .Text = "" Then
				lCompet = 0
				iRubrica = 0
				CRTBAR1.CR_SetBarra("1222200")
			Else
				' Turns the displayed "1234/56" text back into the YYYYMM number that is used as
				' the key.
				lCompet = VBLibrary.VB6Methods.Format6(.TextMatrix(grGrid.RowSel, 0), "YYYYMM", 0, 0)
				iRubrica = .TextMatrix(grGrid.RowSel, 1)
				Call sCarregaObjeto()
				CRTBAR1.CR_SetBarra("2212100")
				' Extends the selection across every column, so the whole row is highlighted.
				.ColSel = .Cols - 1
			End If
		End With
	End Sub
	
	''' <summary>
	''' Status False means the pick was abandoned, and the matching code and caption are cleared.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Status = False Then
			Select Case Indice
				Case 0
					txCodBeneficio.Text = ""
					lblBeneficio.Caption = ""
				Case 1
					txCodigoRubrica.Text = ""
					lblRubrica.Caption = ""
			End Select
		Else
			Select Case Indice
				Case 0
					txCodBeneficio.Text = PL1.Retorno1
					lblBeneficio.Caption = PL1.Retorno2
				Case 1
					txCodigoRubrica.Text = PL1.Retorno1
					lblRubrica.Caption = PL1.Retorno2
			End Select
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		' Leaving the edit tab sends the undo button, which discards any pending edit.
		If PreviousTab = 1 Then CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBDesfazer)
	End Sub
	
	Private Sub txDenominacao_Change()
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221100")
		End If
	End Sub
	
	Private Sub txCodBeneficio_Change() Handles txCodBeneficio.Change
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221100")
		End If
	End Sub
	
	Private Sub txCodigoRubrica_Change() Handles txCodigoRubrica.Change
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221100")
		End If
	End Sub
	
	''' <summary>
	''' Typing by the user switches the toolbar into its editing state. Changes made by code while
	''' fLoading is set do not.
	''' </summary>
	Private Sub txDataCompet_Change() Handles txDataCompet.Change
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("2221100")
		End If
	End Sub
End Class
