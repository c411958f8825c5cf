' Prepares lookup data for a benefits value-decomposition report. For the chosen benefit codes, it
' loads the plan and age bands valid at the report competence into the B_BEN arrays. It also
' checks whether the current person holds a benefit, builds benefit labels and fills the branch
' list. All queries run on the shared CR77LibLogin.HSIS.BDConexao connection. Some read the
' current row of dsethea or dsetdet, so those recordsets must be positioned before the call.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class f77DecompBenefESocial
	Inherits VBLibrary.VB6Form
	
	'**********************************************************************************
	'Programa....: Benefícios
	'Módulo......: f77DecompBenefESocial - MDI Child
	'Objetivo....: Relatório de decomposição de valores dos Benefícios
	'**********************************************************************************
	
	Private oFFDet As New o77FichaFinDetBenef
	''' <summary>
	''' The methods below declare their own local Sql, which hides this field.
	''' </summary>
	Private Sql As String = ""
	Private sCodEmp As String = ""
	
	'Required by the Windows Form Designer
	
	
	Private Function fCarregaBenefEstend(pCodEmpresa As String, pCompetencia As Integer) As Boolean
		
		Dim Rst As ADODB.Recordset
		Dim I As Short
		Dim CodBenefAtual As String
		Dim IndxAtuBenef As Short
		Dim IndxAtuFaixa As Short
		Dim RlinkAtual As Short
		Dim EnderAtual As Short
		Dim l771_Competencia As Integer
		Dim Sql As String
		' Holds return codes so that the labels below act as subroutines: push a code, jump, and
		' RetornoSub pops it to pick where to resume.
		Dim Segue As Stack(Of Integer) = New Stack(Of Integer)
		
		On Error GoTo Rotina_Erro
		
		' ler e estruturar tabela de benefícios
		
		' em B_BEN, serao guardados os dados sobre o beneficio corrente
		' p/ corrente 'na escala'. Obs.: Este sub-programa somente
		' e' aplicavel p/ empresas 'Na Escala'
		CodBenefAtual = ""
		' Starts optimistic: an empty result leaves True, and only the error handler sets False.
		fCarregaBenefEstend = True
		Sql = "SELECT * FROM BNF_PLANO_HIST_VALOR,BNF_BENEFICIO_HIST_PLANO,EMPRESA_DESCRITOR"
		Sql = Sql & " WHERE bpvCodEmpresa = bnpCodEmpresa"
		Sql = Sql & " AND bpvCodEmpresa=dcrCodEmpBenef"
		Sql = Sql & " AND bpvCodBeneficio = bnpCodBeneficio"
		Sql = Sql & " AND bpvCodPlano = bnpCodPlano"
		Sql = Sql & " AND dcrCodEmpresa='" & Replace(pCodEmpresa, "'", "''") & "'"
		Sql = Sql & " AND bnpCompetencia = bpvCompetencia"
		Sql = Sql & " AND bpvCompetencia <= " & dsethea.Fields("fihDataCompet").Value
		
		' The upper bound comes from vtBRRubBenef, while the codes are read from vtBRCodBenef
		' starting at index 1. Both arrays are assumed to line up.
		For I = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtBRRubBenef, 1)
			If I = 1 Then
				Sql = Sql & " AND (bpvCodBeneficio = '" & Replace(vtBRCodBenef(I), "'", "''") & "'"
			Else
				Sql = Sql & " OR bpvCodBeneficio = '" & Replace(vtBRCodBenef(I), "'", "''") & "'"
			End If
		Next I
		
		Sql = Sql & ")"
		' Competence descending puts, for each benefit, the latest competence not after the report
		' date first. Only that competence's rows are kept.
		Sql = Sql & " ORDER BY bpvCodBeneficio ASC, bpvCompetencia DESC, bpvCodPlano ASC,"
		Sql = Sql & " bpvTipoBeneficiario ASC, bpvNroFaixa ASC"
		Rst = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
		
		'redim vetor c/ estrutura de rel. de Benefícios
		ReDim B_BEN.BNF_E(0)
		ReDim B_BEN.BFX_E(0)
		IndxAtuBenef = -1
		IndxAtuFaixa = -1
		RlinkAtual = -1
		EnderAtual = 0
		' With no rows, the arrays keep their single empty slot and the function returns True.
		If Rst.EOF = True Then GoTo Saida
		CodBenefAtual = UCase("" & Rst.Fields("bpvCodBeneficio").Value)
		l771_Competencia = Rst.Fields("bpvCompetencia").Value
		Do While Rst.EOF = False
			' The benefit entry is written when the next benefit starts. MudouBenef runs before
			' EnderAtual moves, so it records the finished benefit and the index of its first
			' band. For example, if benefit A filled bands 0 to 2, the first row of B writes
			' BNF_E(0) for A with Ender 0, and EnderAtual then becomes 3.
			If UCase("" & Rst.Fields("bpvCodBeneficio").Value) <> CodBenefAtual Then
				Segue.Push(1)
				GoTo MudouBenef
VoltaMudouBenef: 
				CodBenefAtual = UCase(Rst.Fields("bpvCodBeneficio").Value)
				EnderAtual = IndxAtuFaixa + 1
				RlinkAtual = -1
				l771_Competencia = Rst.Fields("bpvCompetencia").Value
			End If
			
			' Rows of older competences for the same benefit fall through and are skipped.
			If l771_Competencia = Rst.Fields("bpvCompetencia").Value And UCase("" & Rst.Fields("bpvCodBeneficio").Value) = CodBenefAtual Then
				Segue.Push(2)
				GoTo Mudou_Comp
			End If
			
ContBenef: 
			Rst.MoveNext()
			VBLibrary.VB6Methods.DoEvents6()
		Loop 
		' After the loop, the last benefit still needs its entry, so MudouBenef runs once more and
		' then exits.
		Segue.Push(3)
		GoTo MudouBenef
		
Saida: 
		
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		
		Exit Function
		
' Reports the error, returns False and still closes the recordset through Saida.
Rotina_Erro: 
		MessageBox.Show(Err.Description, "Aviso teste erro - fCarregaBenefEstend")
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga Benefícios", 0)
		fCarregaBenefEstend = False
		Resume Saida
		
MudouBenef: 
		IndxAtuBenef = IndxAtuBenef + 1
		' Grows the array one slot at a time, keeping earlier entries.
		If IndxAtuBenef > VBLibrary.VB6ArrayMethods.UBound6(B_BEN.BNF_E, 1) Then
			ReDim Preserve B_BEN.BNF_E(IndxAtuBenef)
		End If
		B_BEN.BNF_E(IndxAtuBenef).CdBenef = UCase(CodBenefAtual)
		B_BEN.BNF_E(IndxAtuBenef).Ender = EnderAtual
		GoTo RetornoSub
		
Mudou_Comp: 
		' itens do benefício:
		IndxAtuFaixa = IndxAtuFaixa + 1
		If IndxAtuFaixa > VBLibrary.VB6ArrayMethods.UBound6(B_BEN.BFX_E, 1) Then
			ReDim Preserve B_BEN.BFX_E(IndxAtuFaixa)
		End If
		B_BEN.BFX_E(IndxAtuFaixa).CdPlano = UCase("" & Rst.Fields("bpvCodPlano").Value)
		B_BEN.BFX_E(IndxAtuFaixa).TpBenef = Rst.Fields("bpvTipoBeneficiario").Value
		B_BEN.BFX_E(IndxAtuFaixa).NFaixa = Rst.Fields("bpvNroFaixa").Value
		B_BEN.BFX_E(IndxAtuFaixa).VALOR = CR77Lib.oLib.CR_fFormataValor(Rst.Fields("bpvValor").Value)
		B_BEN.BFX_E(IndxAtuFaixa).IdInicio = Rst.Fields("bpvIdadeInicial").Value
		B_BEN.BFX_E(IndxAtuFaixa).IdLimite = Rst.Fields("bpvIdadeLimite").Value
		' Reduces the field to a flag: null or 0 gives 0, and any other value gives 1.
		If IsDBNull(Rst.Fields("bnpAnoMes").Value) Then
			B_BEN.BFX_E(IndxAtuFaixa).IdAnoMes = 0
		ElseIf Rst.Fields("bnpAnoMes").Value = 0 Then
			B_BEN.BFX_E(IndxAtuFaixa).IdAnoMes = 0
		Else
			B_BEN.BFX_E(IndxAtuFaixa).IdAnoMes = 1
		End If
		If IsDBNull(Rst.Fields("bpvPercEmpresa").Value) Then
			B_BEN.BFX_E(IndxAtuFaixa).PercEmp = 0
		Else
			B_BEN.BFX_E(IndxAtuFaixa).PercEmp = CR77Lib.oLib.CR_fFormataValor(Rst.Fields("bpvPercEmpresa").Value)
		End If
		' Links the bands of one benefit in query order. The previous band's Rlink points to this
		' one, and -1 ends the chain. RlinkAtual is reset to -1 for each new benefit.
		B_BEN.BFX_E(IndxAtuFaixa).Rlink = -1
		If RlinkAtual <> -1 Then
			B_BEN.BFX_E(RlinkAtual).Rlink = IndxAtuFaixa
		End If
		RlinkAtual = IndxAtuFaixa
		
RetornoSub: 
		' Raises error 3 if a label is reached with no return code pushed.
		If Segue.Count = 0 Then Err.Raise(3)
		Select Case Segue.Pop()
			Case 1
				GoTo VoltaMudouBenef
			Case 2
				GoTo ContBenef
			Case 3
				GoTo Saida
		End Select
		
	End Function
	
	''' <summary>
	''' Returns 1 if the person on dsetdet's current row has an option for the benefit, 0 if not,
	''' and -1 on error.
	''' </summary>
	Public Function fExisteBenef(pCodBenef As String) As Short
		
		Dim Rst As ADODB.Recordset
		Dim Sql As String
		
		On Error GoTo Rotina_Erro
		
		' verifica se o funcionario da empresa corrente costa
		' como beneficiário de um determinado benefício passado
		' pelo parâmetro 'pCodBenef'
		
		Sql = "SELECT * FROM BNF_OPCAO_PESSOA"
		Sql = Sql & " WHERE bopCodPessoa = " & dsetdet.Fields("finCodPessoa").Value
		' Dependent number 0 restricts the check to the employee themselves.
		Sql = Sql & " AND bopNroDependente = 0"
		Sql = Sql & " AND bopCodBeneficio ='" & Replace(pCodBenef, "'", "''") & "'"
		Rst = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
		If Rst.EOF = True Then
			fExisteBenef = 0
		Else
			fExisteBenef = 1
		End If
Saida: 
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		Exit Function
		
Rotina_Erro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExisteBenef")
		fExisteBenef = -1
		Resume Saida
	End Function
	
	Private Sub txeCompet_GotFocus(ByRef Index As Short)
		' Applies the year/month mask on focus. The escaped slash is a literal separator.
		txeCompet(Index).Mask = "####\/##"
	End Sub
	
	''' <summary>
	''' Returns "code-name" for the benefit, or an empty string when it is not found or on any
	''' error.
	''' </summary>
	Public Function fGetDescBenef(ByRef pCodEmpresa As String, ByRef pCodBeneficio As String) As String
		
		Dim Rst As ADODB.Recordset
		Dim sSql As String = ""
		
		' Errors jump straight to cleanup, so the caller sees an empty string rather than a
		' message.
		On Error GoTo Saida
		
		fGetDescBenef = ""
		
		sSql = ""
		sSql = sSql & " SELECT * FROM BENEFICIO "
		sSql = sSql & " WHERE bnfCodEmpresa = '" & Replace(pCodEmpresa, "'", "''") & "'"
		sSql = sSql & " AND bnfCodBeneficio = '" & Replace(pCodBeneficio, "'", "''") & "'"
		Rst = CR77LibLogin.HSIS.BDConexao.Execute(sSql)
		
		If Not Rst.EOF Then
			fGetDescBenef = Rst.Fields("bnfCodBeneficio").Value & "-" & Rst.Fields("bnfDenominacao").Value
		Else
			fGetDescBenef = ""
		End If
		
Saida: 
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
	End Function
	
	Private Sub pCarregaListFilial()
		
		Dim Sql As String
		Dim rhSqlUN As ADODB.Recordset
		
		Sql = "SELECT filCodEmpresa, filNroFilial, filNomeFilial"
		Sql = Sql & " FROM "
		Sql = Sql & "FILIAL"
		Sql = Sql & " WHERE "
		Sql = Sql & "filCodEmpresa ='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
		' Lists only enabled branches of the logged-in company, treating null the same as 0.
		Sql = Sql & " AND (filHabilitado = 0 OR filHabilitado Is Null)"
		Sql = Sql & " ORDER BY "
		Sql = Sql & "filCodEmpresa ASC, filNroFilial ASC"
		rhSqlUN = CR77LibLogin.HSIS.BDConexao.Execute(Sql)
		
		lstDados(0).Clear()
		Do While rhSqlUN.EOF = False
			lstDados(0).AddItem(CR77Lib.oLib.CR_fAjustaDireita(rhSqlUN.Fields("filNroFilial").Value, 4, "0") & " - " & rhSqlUN.Fields("filNomeFilial").Value, -1)
			' ItemData keeps the branch number so a selected line maps back to its branch.
			lstDados(0).ItemData(lstDados(0).NewIndex) = rhSqlUN.Fields("filNroFilial").Value
			rhSqlUN.MoveNext()
		Loop 
		rhSqlUN.Close()
		rhSqlUN = Nothing
		
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		Me.lstDados = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6ListBox)(New VBLibrary.VB6ListBox() {Me.lstDados_000})
		Me.cmdTodDes = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdTodDes_000})
		Me.cmdTodSel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdTodSel_000})
		Me.opSelPeriodo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opSelPeriodo_001, Me.opSelPeriodo_000})
		Me.txeCompet = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)(New VBLibrary.VB6MaskEdBox() {Me.txeCompet_000, Me.txeCompet_001})
		Me.lblBenef1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Me.lblBenef1_001, Me.lblBenef1_000})
		Me.opFormaDecomposicao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opFormaDecomposicao_002, Me.opFormaDecomposicao_001, Me.opFormaDecomposicao_000})
		Me.opAssIndBenef = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opAssIndBenef_002, Me.opAssIndBenef_001, Me.opAssIndBenef_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			' The base class is disposed in Finally so it runs even if disposing components fails.
			MyBase.Dispose(Disposing)
		End Try
	End Sub
End Class
