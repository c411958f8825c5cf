''' <summary>
''' Reads and writes the programmed benefit changes kept in BNF_BENEF_ALTPROG through a
''' caller-supplied ADODB connection, and also lists the people and dependents who can receive such
''' changes. The mapb fields do double duty: they are the key and values for lookups and writes, and
''' they hold the current row after any read. The caller assigns BD and TipoBanco, fills the key
''' properties, then either calls BuscaChave before Salva, or calls MontaSet/MontaSet76 and steps
''' with LeProximo, reading the properties after each move. The person queries share the same cursor
''' and advance with LeProximaPessoa. Outcomes come back through Retorno and RetPessoa codes rather
''' than exceptions.
''' </summary>
Class o76BenefAltProgramada
	Implements IDisposable

	''' <summary>
	''' Set by BuscaChave to whether a row with the current seven-field key exists; Salva reads it
	''' to decide between INSERT and UPDATE.
	''' </summary>
	Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' Salva refuses to run unless this is True. A successful BuscaChave sets it and a failed one
	''' clears it; nothing else in the class resets it, so the result of the last lookup stays in
	''' force.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
	Private mvarCn As ADODB.Connection = Nothing
	''' <summary>
	''' The one open cursor of the object, shared by MontaSet, MontaSet76, BuscaPessoas and
	''' BuscaPessoaEspecifica. Opening any of them closes the cursor left by another, so person and
	''' programming iterations cannot be interleaved.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status of the last programming operation: 0 success, 1 no row found or end of cursor, 2
	''' error or missing setup, and from Salva 15 (key already exists on insert) or 45 (key missing
	''' on update).
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' Status of the person cursor, with the same 0, 1 and 2 meanings as Retorno but kept apart so
	''' the two iterations report separately.
	''' </summary>
	Private mvarRetornoPessoa As Short
	''' <summary>
	''' Chooses between the narrow, key-filtered queries (False) and the broad ones (True) in
	''' MontaSet, MontaSet76 and CalcNroRegistros. Assigning BD sets it to True.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means not informed; MontaSet, MontaSet76 and BuscaChave stop with a message when it still
	''' holds -1. No other value is read in this class.
	''' </summary>
	Private mvarTipoBanco As Short = -1

	''' <summary>
	''' CompetVigencia, CodPessoa, NroDependente, TipoRegistro, CodBeneficio, CodPlano and NroFaixa
	''' together form the key used by BuscaChave, JaExecutado, Salva's UPDATE and Exclui. The other
	''' fields are data columns.
	''' </summary>
	Private mapbCodPessoa As Integer
	Private mapbNroDependente As Short
	Private mapbCodBeneficio As String = ""
	Private mapbTipoRegistro As Short
	Private mapbCodPlano As String = ""
	Private mapbNroFaixa As Short
	Private mapbCodBenefProp As String = ""
	Private mapbCodPlanoProp As String = ""
	Private mapbNroFaixaProp As Short
	Private mapbNroPtsUsados As Short
	Private mapbCompetVigencia As Integer
	Private mapbOperacao As Short
	Private mapbExecutado As Short
	Private mapbEnquadramento As Short

	' METODO PARA EXCLUIR AS PROGRAMAÇÕES DAS PESSOAS DE UM DETERMINADO CARGO
	Public Sub ExcluiProgramacaoCargo(ByVal pEmpLocal As Object, _
	                                  ByVal pCodCargo As String)
		Dim vSQL As String
		Dim iResp As Short

		On Error GoTo Err_Botao

		' Removes the programming of every person who is registered in the given company and holds
		' the given cargo, across all competences and dependents. Concatenating pEmpLocal with ""
		' turns the Object argument into a string before the quotes are escaped.
		vSQL = "DELETE FROM BNF_BENEF_ALTPROG"
		vSQL = vSQL & " WHERE apbCodPessoa IN"
		vSQL = vSQL & " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA, PESSOA_FIS_FUNC"
		vSQL = vSQL & " WHERE mteCodEmpresa = '" & SqlTexto(pEmpLocal & "") & "'"
		vSQL = vSQL & " AND mteCodPessoa = pffCodPessoa"
		vSQL = vSQL & " AND pffCodCargo = '" & SqlTexto(pCodCargo) & "')"

		mvarCn.Execute(vSQL)

		mvarRetorno = 0
		Exit Sub

Err_Botao:

		iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: ExcluiProgramacaoCargo", 0)

		' Unlike the other methods, this handler reports through CR_ExibeErros with style 16, and
		' then sets Retorno to 2.
		mvarRetorno = 2

	End Sub

	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mapbCodPessoa
		End Get
		Set(ByVal value As Integer)
			mapbCodPessoa = value
		End Set
	End Property

	Public Property NroDependente() As Short
		Get
			NroDependente = mapbNroDependente
		End Get
		Set(ByVal value As Short)
			mapbNroDependente = value
		End Set
	End Property

	Public Property TipoRegistro() As Short
		Get
			TipoRegistro = mapbTipoRegistro
		End Get
		Set(ByVal value As Short)
			mapbTipoRegistro = value
		End Set
	End Property

	Public Property CodBeneficio() As String
		Get
			CodBeneficio = mapbCodBeneficio
		End Get
		Set(ByVal value As String)
			mapbCodBeneficio = value
		End Set
	End Property

	Public Property CodPlano() As String
		Get
			CodPlano = mapbCodPlano
		End Get
		Set(ByVal value As String)
			mapbCodPlano = value
		End Set
	End Property

	Public Property NroFaixa() As Short
		Get
			NroFaixa = mapbNroFaixa
		End Get
		Set(ByVal value As Short)
			mapbNroFaixa = value
		End Set
	End Property

	Public Property CodBenefProp() As String
		Get
			CodBenefProp = mapbCodBenefProp
		End Get
		Set(ByVal value As String)
			mapbCodBenefProp = value
		End Set
	End Property

	Public Property CodPlanoProp() As String
		Get
			CodPlanoProp = mapbCodPlanoProp
		End Get
		Set(ByVal value As String)
			mapbCodPlanoProp = value
		End Set
	End Property

	Public Property NroFaixaProp() As Short
		Get
			NroFaixaProp = mapbNroFaixaProp
		End Get
		Set(ByVal value As Short)
			mapbNroFaixaProp = value
		End Set
	End Property

	Public Property NroPtsUsados() As Short
		Get
			NroPtsUsados = mapbNroPtsUsados
		End Get
		Set(ByVal value As Short)
			mapbNroPtsUsados = value
		End Set
	End Property

	Public Property CompetVigencia() As Integer
		Get
			CompetVigencia = mapbCompetVigencia
		End Get
		Set(ByVal value As Integer)
			mapbCompetVigencia = value
		End Set
	End Property

	Public Property Operacao() As Short
		Get
			Operacao = mapbOperacao
		End Get
		Set(ByVal value As Short)
			mapbOperacao = value
		End Set
	End Property

	Public Property Executado() As Short
		Get
			Executado = mapbExecutado
		End Get
		Set(ByVal value As Short)
			mapbExecutado = value
		End Set
	End Property

	Public Property Enquadramento() As Short
		Get
			Enquadramento = mapbEnquadramento
		End Get
		Set(ByVal value As Short)
			mapbEnquadramento = value
		End Set
	End Property

	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Setting the connection also switches on the broad query mode. Callers that want
			' key-filtered results must set TotalSet to False after assigning BD, not before.
			mvarCn = Value
			mvarTotalSet = True
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	Public ReadOnly Property RetPessoa() As Short
		Get
			RetPessoa = mvarRetornoPessoa
		End Get
	End Property

	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property

	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property

	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property

	' BUSCA AS PESSOAS QUE PODEM INCLUIR PROGRAMAÇÕES FUTURAS DE ALTERAÇÕES
	' DE BENEFÍCIOS
	Public Sub BuscaPessoas(ByVal pEmp As String, ByVal pTpBenef As String, ByVal pColab As Boolean)
		Dim vSQL As String = ""
		On Error GoTo Err_Botao

		' For collaborators, lists each person of the company whose last situation is not '3' and
		' whose beneficiary type matches. For dependents, lists each matching dependent whose
		' holder is registered in the company with a situation other than '3'.
		If pColab = True Then
			vSQL = "SELECT mteCodPessoa "
			vSQL = vSQL & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC"
			vSQL = vSQL & " WHERE mteCodPessoa=pffCodPessoa"
			vSQL = vSQL & " AND mteCodEmpresa='" & SqlTexto(pEmp) & "'"
			vSQL = vSQL & " AND mteUltSituacao<>'3'"
			vSQL = vSQL & " AND pffTipoBeneficiario='" & SqlTexto(pTpBenef) & "'"
		Else
			vSQL = "SELECT depCodPessoa,depNroDepend"
			vSQL = vSQL & " FROM DEPENDENTE"
			vSQL = vSQL & " WHERE depTipoBeneficiario='" & SqlTexto(pTpBenef) & "'"
			vSQL = vSQL & " AND depCodPessoa IN "
			vSQL = vSQL & " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA"
			vSQL = vSQL & "  WHERE mteCodEmpresa='" & SqlTexto(pEmp) & "'"
			vSQL = vSQL & "  AND mteUltSituacao<>'3')"
		End If

		' Any earlier cursor is closed first, including one opened by MontaSet, because both kinds
		' of iteration share mvarDset.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		mvarDset = mvarCn.Execute(vSQL, , 0)

		' On a hit the first row is loaded at once, so CodPessoa and NroDependente are valid
		' before the first LeProximaPessoa call.
		If mvarDset.EOF Then
			mvarRetornoPessoa = 1
		Else
			sMoveDadosPessoa(pColab)
		End If
		Exit Sub

Err_Botao:

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaPessoas")

		mvarRetornoPessoa = 2

	End Sub

	' BUSCA A PESSOA QUE PODE INCLUIR PROGRAMAÇÕES FUTURAS DE ALTERAÇÕES
	' DE BENEFÍCIOS
	Public Sub BuscaPessoaEspecifica(ByVal pCodPessoa As Integer, ByVal pTpBenef As String, ByVal pColab As Boolean)
		Dim vSQL As String = ""
		On Error GoTo Err_Botao

		' Same two branches as BuscaPessoas, but narrowed to one person code and without the
		' company or situation filters, so it can return a person whose situation is '3'.
		If pColab = True Then
			vSQL = "SELECT mteCodPessoa "
			vSQL = vSQL & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC"
			vSQL = vSQL & " WHERE mteCodPessoa=pffCodPessoa"
			vSQL = vSQL & " AND mteCodPessoa=" & pCodPessoa
			vSQL = vSQL & " AND pffTipoBeneficiario='" & SqlTexto(pTpBenef) & "'"
		Else
			vSQL = "SELECT depCodPessoa,depNroDepend"
			vSQL = vSQL & " FROM DEPENDENTE"
			vSQL = vSQL & " WHERE depTipoBeneficiario='" & SqlTexto(pTpBenef) & "'"
			vSQL = vSQL & " AND depCodPessoa=" & pCodPessoa
		End If

		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		mvarDset = mvarCn.Execute(vSQL, , 0)

		If mvarDset.EOF Then
			mvarRetornoPessoa = 1
		Else
			sMoveDadosPessoa(pColab)
		End If
		Exit Sub

Err_Botao:

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaPessoaEspecífica")

		mvarRetornoPessoa = 2

	End Sub

	''' <summary>
	''' Builds the same filters as BuscaPessoas and counts the rows, so for equal arguments the
	''' number matches the rows that loop would visit. It returns 0 both for no rows and for an
	''' error.
	''' </summary>
	Public Function CalcNroPessoas(ByVal pEmp As String, ByVal pTpBenef As String, ByVal pColab As Boolean) As Integer
		Dim vSQL As String = ""
		Dim vDset As ADODB.Recordset

		On Error GoTo Err_Botao

		If pColab = True Then
			vSQL = "SELECT count(*) as C "
			vSQL = vSQL & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC"
			vSQL = vSQL & " WHERE mteCodPessoa=pffCodPessoa"
			vSQL = vSQL & " AND mteCodEmpresa='" & SqlTexto(pEmp) & "'"
			vSQL = vSQL & " AND mteUltSituacao<>'3'"
			vSQL = vSQL & " AND pffTipoBeneficiario='" & SqlTexto(pTpBenef) & "'"
		Else
			vSQL = "SELECT count(*) as C "
			vSQL = vSQL + " FROM DEPENDENTE"
			vSQL = vSQL & " WHERE depTipoBeneficiario='" & SqlTexto(pTpBenef) & "'"
			vSQL = vSQL & " AND depCodPessoa IN "
			vSQL = vSQL & " (SELECT mteCodPessoa FROM MATRICULA_EXTERNA"
			vSQL = vSQL & "  WHERE mteCodEmpresa='" & SqlTexto(pEmp) & "'"
			vSQL = vSQL & "  AND mteUltSituacao<>'3')"
		End If

		vDset = mvarCn.Execute(vSQL, , 0)

		If vDset.EOF Then
			CalcNroPessoas = 0
		Else

			If IsDBNull(vDset.Fields("c").Value) Then
				CalcNroPessoas = 0
			Else
				CalcNroPessoas = vDset.Fields("c").Value
			End If
		End If

' Reached on success and, through Resume, after an error. vDset is still Nothing if Execute
' failed, hence the check before Close.
Sai_CalcNroPessoas:
		If Not vDset Is Nothing Then
			vDset.Close()
		End If
		vDset = Nothing
		Exit Function

Err_Botao:

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroPessoas")

		CalcNroPessoas = 0

		Resume Sai_CalcNroPessoas

	End Function

	''' <summary>
	''' Checks a different table, BNF_OPCAO_PESSOA, for the current person, dependent, benefit and
	''' plan, ignoring competence and faixa. It returns 1 if a row exists, 0 if none does and -1 on
	''' error.
	''' </summary>
	Public Function JaExisteBenef() As Short
		Dim vSQL As String = ""
		Dim vDset As ADODB.Recordset
		On Error GoTo Err_JaExistePrograma
		vSQL = "SELECT * FROM BNF_OPCAO_PESSOA"
		vSQL = vSQL & " WHERE bopCodPessoa = " & mapbCodPessoa
		vSQL = vSQL & " AND bopNroDependente = " & mapbNroDependente
		vSQL = vSQL & " AND bopCodBeneficio ='" & SqlTexto(mapbCodBeneficio) & "'"
		vSQL = vSQL & " AND bopCodPlano ='" & SqlTexto(mapbCodPlano) & "'"
		vDset = mvarCn.Execute(vSQL, , 0)
		If vDset.EOF Then
			JaExisteBenef = 0
		Else
			JaExisteBenef = 1
		End If
Sai_JaExistePrograma:
		If Not vDset Is Nothing Then
			vDset.Close()
		End If
		vDset = Nothing
		Exit Function
Err_JaExistePrograma:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: JaExisteBenef")
		JaExisteBenef = -1
		Resume Sai_JaExistePrograma
	End Function

	''' <summary>
	''' Looks up the row with the full seven-field key and reports its execution flag: 2 when the
	''' row does not exist, 1 when apbExecutado is 1, 0 for any other stored value, and -1 on error.
	''' </summary>
	Public Function JaExecutado() As Short
		Dim vDset As ADODB.Recordset
		Dim vSQL As String
		On Error GoTo Err_JaExecutado

		vSQL = "SELECT apbExecutado FROM BNF_BENEF_ALTPROG"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " apbCompetVigencia=" & mapbCompetVigencia
		vSQL = vSQL & " AND apbCodPessoa = " & mapbCodPessoa
		vSQL = vSQL & " AND apbNroDependente = " & mapbNroDependente
		vSQL = vSQL & " AND apbTipoRegistro=" & mapbTipoRegistro
		vSQL = vSQL & " AND apbCodBeneficio ='" & SqlTexto(mapbCodBeneficio) & "'"
		vSQL = vSQL & " AND apbCodPlano ='" & SqlTexto(mapbCodPlano) & "'"
		vSQL = vSQL & " AND apbNroFaixa = " & mapbNroFaixa

		vDset = mvarCn.Execute(vSQL, , 0)

		If vDset.EOF Then
			JaExecutado = 2
		Else

			If vDset.Fields("apbExecutado").Value = 1 Then
				JaExecutado = 1
			Else
				JaExecutado = 0
			End If
		End If
Sai_JaExecutado:
		If Not vDset Is Nothing Then
			vDset.Close()
		End If
		vDset = Nothing
		Exit Function
Err_JaExecutado:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: JaExecutado")
		JaExecutado = -1
		Resume Sai_JaExecutado

	End Function

	' DEVOLVE O TOTAL DE REGISTROS A SEREM LIDOS DEVIDO AO PASSAGEM DE PARAMETROS
	' NO METODO MONTASET
	Public Function CalcNroRegistros(ByVal pModo As Short) As Integer
		Dim vSQL As String = ""
		Dim vExec As String = ""
		Dim vDset As ADODB.Recordset

		On Error GoTo Erro_Calc

		If pModo = 0 Then
			vExec = " = 0 "
		Else
			vExec = " = 1 "
		End If

		vSQL = "SELECT count(*) as C "
		vSQL = vSQL + " FROM BNF_BENEF_ALTPROG"

		' Example: with TotalSet False, CodPessoa 17, CompetVigencia 40 and pModo 0, the filter
		' becomes "apbCodPessoa = 17 AND apbCompetVigencia <= 40 AND apbExecutado = 0", which also
		' counts pending rows from earlier competences.
		If Not mvarTotalSet Then
			vSQL = vSQL & " WHERE apbCodPessoa = " & mapbCodPessoa
			vSQL = vSQL & " AND apbCompetVigencia <= " & mapbCompetVigencia
			vSQL = vSQL & " AND apbExecutado" & vExec
		Else
			vSQL = vSQL & " WHERE apbCompetVigencia <= " & mapbCompetVigencia
			vSQL = vSQL & " AND apbExecutado" & vExec
		End If

		vDset = mvarCn.Execute(vSQL, , 0)

		If vDset.EOF Then
			CalcNroRegistros = 0
		Else

			If IsDBNull(vDset.Fields("c").Value) Then
				CalcNroRegistros = 0
			Else
				CalcNroRegistros = vDset.Fields("c").Value
			End If
		End If

Sai_Calc:
		If Not vDset Is Nothing Then
			vDset.Close()
		End If
		vDset = Nothing
		Exit Function

Erro_Calc:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroRegistros")
		CalcNroRegistros = 0

		Resume Sai_Calc
	End Function

	'MontaSet        : Preenche o recordset oDset com o select a ser executado.
	'                  Para poder navegar pelo dset utilize os métodos LeProximo.
	'                  Para poder ler os dados do dset utilize as propriedades.
	'                  Devolve Retorno=1 caso nao encontre nenhum registro.
	Public Sub MontaSet76()
		Dim vSQL As String = ""

		' Both setup checks show a message box and set Retorno to 2 before the error handler is
		' armed, so nothing is queried.
		If mvarCn Is Nothing Then
			Call VBLibrary.VB6Methods.MsgBox6("oBnfAltProgr:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		If mvarTipoBanco = -1 Then
			Call VBLibrary.VB6Methods.MsgBox6("oBnfAltProgr:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Erro_MontaSet

		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If

		vSQL = "SELECT BNF_BENEF_ALTPROG.* "
		vSQL = vSQL & " FROM BNF_BENEF_ALTPROG"
		vSQL = vSQL & "  WHERE apbCodPessoa = " & mapbCodPessoa

		' Narrow mode matches the full seven-field key, so it finds at most the rows that
		' BuscaChave would find.
		If Not mvarTotalSet Then
			vSQL = vSQL & " AND apbCompetVigencia=" & mapbCompetVigencia
			vSQL = vSQL & " AND apbNroDependente = " & mapbNroDependente
			vSQL = vSQL & " AND apbTipoRegistro=" & mapbTipoRegistro
			vSQL = vSQL & " AND apbCodBeneficio ='" & SqlTexto(mapbCodBeneficio) & "'"
			vSQL = vSQL & " AND apbCodPlano ='" & SqlTexto(mapbCodPlano) & "'"
			vSQL = vSQL & " AND apbNroFaixa = " & mapbNroFaixa
		Else
			' In broad mode each filter is optional: a competence of 0 or less and a dependent of
			' -1 or less drop that condition. Dependent 0 still filters, so -1 must be set to get
			' the holder and every dependent together.
			If mapbCompetVigencia > 0 Then
				vSQL = vSQL & " AND apbCompetVigencia=" & mapbCompetVigencia
			End If
			If mapbNroDependente > -1 Then
				vSQL = vSQL & " AND apbNroDependente = " & mapbNroDependente
			End If
			vSQL = vSQL & " ORDER BY apbCompetVigencia, apbNroDependente,apbTipoRegistro, apbOperacao"
		End If

		mvarDset = mvarCn.Execute(vSQL, , 0)

		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		Exit Sub

Erro_MontaSet:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2

	End Sub

	' MONTA O SET DE DADOS OU POR PESSOA(pModo=0) OU POR CODPESSOA/NRODEPENDENTE/TIPOREGISTRO(pModo=1)
	' OU GERAL,COM OPÇÃO DE EXECUTADO OU NÃO(ANALISA O PARÂMETRO pFLag),E COM OPÇÃO DE FILTRAR POR COMPETENCIA ESPECÍFICA
	' (TOTALSET=FALSE) OU NÃO (TOTALSET=TRUE)
	Public Sub MontaSet(ByVal pModo As Short, ByVal pFlag As Short)
		Dim vSQL As String = ""
		Dim vResto As String = ""

		If mvarCn Is Nothing Then
			Call VBLibrary.VB6Methods.MsgBox6("oBnfAltProgr:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		If mvarTipoBanco = -1 Then
			Call VBLibrary.VB6Methods.MsgBox6("oBnfAltProgr:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Erro_MontaSet

		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If

		vSQL = "SELECT BNF_BENEF_ALTPROG.* "
		vSQL = vSQL & " FROM BNF_BENEF_ALTPROG"

		If pModo = 0 Then
			vSQL = vSQL & "  WHERE apbCodPessoa = " & mapbCodPessoa
			If Not mvarTotalSet Then
				' Unlike MontaSet76, this narrow branch drops the competence condition when
				' CompetVigencia is 0 or less, so the key can match rows in several competences.
				If mapbCompetVigencia > 0 Then
					vSQL = vSQL & " AND apbCompetVigencia=" & mapbCompetVigencia
				End If
				vSQL = vSQL & " AND apbNroDependente = " & mapbNroDependente
				vSQL = vSQL & " AND apbTipoRegistro=" & mapbTipoRegistro
				vSQL = vSQL & " AND apbCodBeneficio ='" & SqlTexto(mapbCodBeneficio) & "'"
				vSQL = vSQL & " AND apbCodPlano ='" & SqlTexto(mapbCodPlano) & "'"
				vSQL = vSQL & " AND apbNroFaixa = " & mapbNroFaixa
			Else
				vSQL = vSQL & " ORDER BY apbCompetVigencia, apbNroDependente,apbTipoRegistro,apbOperacao"
			End If

		ElseIf pModo = 1 Then
			vSQL = vSQL & " WHERE apbCodPessoa = " & mapbCodPessoa
			vSQL = vSQL & " AND apbNroDependente = " & mapbNroDependente
			vSQL = vSQL & " AND apbTipoRegistro=" & mapbTipoRegistro
			vSQL = vSQL & " ORDER BY apbNroDependente,apbTipoRegistro"
		Else
			If pFlag = 0 Then
				vResto = " = 0"
			Else
				vResto = " = 1"
			End If
			' With TotalSet True this becomes a batch over all people for one competence, ordered
			' by person so the rows of one person stay together.
			If Not mvarTotalSet Then
				vSQL = vSQL & " WHERE apbCodPessoa = " & mapbCodPessoa
				vSQL = vSQL & " AND apbCompetVigencia = " & mapbCompetVigencia
				vSQL = vSQL & " AND apbExecutado" & vResto
				vSQL = vSQL & " ORDER BY apbNroDependente,apbTipoRegistro"
			Else
				vSQL = vSQL & " WHERE apbCompetVigencia = " & mapbCompetVigencia
				vSQL = vSQL & " AND apbExecutado" & vResto
				vSQL = vSQL & " ORDER BY apbCodPessoa,apbNroDependente,apbTipoRegistro"
			End If
		End If

		mvarDset = mvarCn.Execute(vSQL, , 0)

		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		Exit Sub

Erro_MontaSet:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub

	''' <summary>
	''' Sets apbExecutado to pFlag on the row whose key comes from the parameters, except the record
	''' type, which comes from the TipoRegistro property, so it has to be set first. Retorno becomes
	''' 0 even when no row matches, because the affected count is not read.
	''' </summary>
	Public Sub MarcaExecutado(ByVal pCompet As Integer, ByVal pCodPess As Integer, ByVal pNroDep As Short, ByVal pCodBenef As String, ByVal pCodPlano As String, ByVal pNroFaixa As Object, ByVal pFlag As Short)
		Dim vSQL As String = ""

		On Error GoTo Erro_MarcaExecutado

		vSQL = "UPDATE BNF_BENEF_ALTPROG"
		vSQL = vSQL & " SET apbExecutado=" & pFlag
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " apbCompetVigencia=" & pCompet
		vSQL = vSQL & " AND apbCodPessoa = " & pCodPess
		vSQL = vSQL & " AND apbNroDependente = " & pNroDep
		vSQL = vSQL & " AND apbTipoRegistro=" & mapbTipoRegistro
		vSQL = vSQL & " AND apbCodBeneficio='" & SqlTexto(pCodBenef) & "'"
		vSQL = vSQL & " AND apbCodPlano='" & SqlTexto(pCodPlano) & "'"
		vSQL = vSQL & " AND apbNroFaixa=" & pNroFaixa

		mvarCn.Execute(vSQL)

		mvarRetorno = 0

		Exit Sub

Erro_MarcaExecutado:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MarcaExecutado")
		mvarRetorno = 2

	End Sub

	'BuscaChave      : Pesquisa na tabela usando a chave que as propriedades definem.
	'                  Devolve True se registro existe e False se nao existe.
	Public Function BuscaChave() As Boolean
		Dim vSQL As String = ""
		Dim vDset As ADODB.Recordset

		If mvarTipoBanco = -1 Then
			Call VBLibrary.VB6Methods.MsgBox6("oBnfAltProgr:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If

		On Error GoTo Erro_BuscaChave

		vSQL = "SELECT * FROM BNF_BENEF_ALTPROG"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " apbCompetVigencia=" & mapbCompetVigencia
		vSQL = vSQL & " AND apbCodPessoa = " & mapbCodPessoa
		vSQL = vSQL & " AND apbNroDependente = " & mapbNroDependente
		vSQL = vSQL & " AND apbTipoRegistro=" & mapbTipoRegistro
		vSQL = vSQL & " AND apbCodBeneficio ='" & SqlTexto(mapbCodBeneficio) & "'"
		vSQL = vSQL & " AND apbCodPlano ='" & SqlTexto(mapbCodPlano) & "'"
		vSQL = vSQL & " AND apbNroFaixa=" & mapbNroFaixa

		vDset = mvarCn.Execute(vSQL, , 0)

		If vDset.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If

		mvarBuscaChave = True

Sai_BuscaChave:
		If Not vDset Is Nothing Then
			vDset.Close()
		End If
		vDset = Nothing
		Exit Function

Erro_BuscaChave:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		' Clearing the flag on error makes the next Salva stop with Retorno 2 until a lookup
		' succeeds.
		mvarBuscaChave = False
		BuscaChave = False

		Resume Sai_BuscaChave

	End Function

	'Salva           : Grava ou atualiza as propriedades na tabela. Exige que BuscaChave
	'                  tenha sido executado antes.
	'                  Retorno=0 conseguiu salvar
	'                          =45 registro nao existe
	Public Sub Salva(ByVal pModo As Short)
		Dim vSQL As String = ""
		Dim vInclui As Short

		If Not mvarBuscaChave Then
			Call VBLibrary.VB6Methods.MsgBox6("oBnfAltProgr:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Erro_Salva

		If Not mvarChaveExiste Then
			If pModo = 1 Then
				vInclui = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				vInclui = 0
			End If
		End If

		If vInclui = 1 Then
			' The INSERT writes all fourteen columns from the current properties, so every data
			' property must be filled, not just the key.
			vSQL = "INSERT INTO BNF_BENEF_ALTPROG("
			vSQL = vSQL + "apbCodPessoa,"
			vSQL = vSQL + "apbNroDependente,"
			vSQL = vSQL + "apbTipoRegistro,"
			vSQL = vSQL + "apbCodBeneficio,"
			vSQL = vSQL + "apbCodPlano,"
			vSQL = vSQL + "apbNroFaixa,"
			vSQL = vSQL + "apbCodBenefProp,"
			vSQL = vSQL + "apbCodPlanoProp,"
			vSQL = vSQL + "apbNroFaixaProp,"
			vSQL = vSQL + "apbNroPtsUsados,"
			vSQL = vSQL + "apbCompetVigencia,"
			vSQL = vSQL + "apbOperacao,"
			vSQL = vSQL + "apbExecutado,"
			vSQL = vSQL + "apbEnquadramento)"
			vSQL = vSQL + " VALUES ("
			vSQL = vSQL & mapbCodPessoa & ","
			vSQL = vSQL & mapbNroDependente & ","
			vSQL = vSQL & mapbTipoRegistro & ","
			vSQL = vSQL & "'" & SqlTexto(mapbCodBeneficio) & "',"
			vSQL = vSQL & "'" & SqlTexto(mapbCodPlano) & "',"
			vSQL = vSQL & mapbNroFaixa & ","
			vSQL = vSQL & "'" & SqlTexto(mapbCodBenefProp) & "',"
			vSQL = vSQL & "'" & SqlTexto(mapbCodPlanoProp) & "',"
			vSQL = vSQL & mapbNroFaixaProp & ","
			vSQL = vSQL & mapbNroPtsUsados & ","
			vSQL = vSQL & mapbCompetVigencia & ","
			vSQL = vSQL & mapbOperacao & ","
			vSQL = vSQL & mapbExecutado & ","
			vSQL = vSQL & mapbEnquadramento & ")"
		Else
			' The UPDATE changes only the proposed benefit, plan and faixa, the points, the
			' operation and the executed flag. The key columns and apbEnquadramento keep their
			' stored values.
			vSQL = "UPDATE BNF_BENEF_ALTPROG SET "
			vSQL = vSQL & "apbCodBenefProp ='" & SqlTexto(mapbCodBenefProp) & "',"
			vSQL = vSQL & "apbCodPlanoProp ='" & SqlTexto(mapbCodPlanoProp) & "',"
			vSQL = vSQL & "apbNroFaixaProp = " & mapbNroFaixaProp & ","
			vSQL = vSQL & "apbNroPtsUsados = " & mapbNroPtsUsados & ","
			vSQL = vSQL & "apbOperacao = " & mapbOperacao & ","
			vSQL = vSQL & "apbExecutado =" & mapbExecutado
			vSQL = vSQL & " WHERE "
			vSQL = vSQL & " apbCompetVigencia=" & mapbCompetVigencia
			vSQL = vSQL & " AND apbCodPessoa = " & mapbCodPessoa
			vSQL = vSQL & " AND apbNroDependente = " & mapbNroDependente
			vSQL = vSQL & " AND apbTipoRegistro=" & mapbTipoRegistro
			vSQL = vSQL & " AND apbCodBeneficio ='" & SqlTexto(mapbCodBeneficio) & "'"
			vSQL = vSQL & " AND apbCodPlano ='" & SqlTexto(mapbCodPlano) & "'"
			vSQL = vSQL & " AND apbNroFaixa = " & mapbNroFaixa
		End If

		mvarCn.Execute(vSQL)

		mvarRetorno = 0

Sai_Salva:
		Exit Sub

Erro_Salva:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")

		mvarRetorno = 2

		Resume Sai_Salva

	End Sub

	''' <summary>
	''' Loads the current person row into CodPessoa and NroDependente. Because pColab selects the
	''' column names, it must match the value used to open the cursor; otherwise the field lookup
	''' fails and RetPessoa becomes 2.
	''' </summary>
	Private Sub sMoveDadosPessoa(ByVal pColab As Boolean)
		On Error GoTo Erro_MoveDados

		If mvarDset Is Nothing Then
			mvarRetornoPessoa = 1
			Exit Sub
		End If

		If mvarDset.EOF Then
			mvarRetornoPessoa = 1
			Exit Sub
		End If

		If pColab = True Then
			' Prefixing "0" turns a NULL or empty value into "0", which converts to 0, while a
			' value such as 57 becomes "057" and still converts to 57. Collaborator rows have no
			' dependent number, so it is forced to 0.
			mapbCodPessoa = 0 & mvarDset.Fields("mteCodPessoa").Value
			mapbNroDependente = 0

		Else
			mapbCodPessoa = 0 & mvarDset.Fields("depCodPessoa").Value
			mapbNroDependente = 0 & mvarDset.Fields("depNroDepend").Value

		End If
		mvarRetornoPessoa = 0

		Exit Sub

Erro_MoveDados:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosPessoa")
		mvarRetornoPessoa = 2

	End Sub

	''' <summary>
	''' Copies every column of the current programming row into the fields, replacing NULL with 0 or
	''' "".
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Erro_MoveDados

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If

		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If

		If IsDBNull(mvarDset.Fields("apbCodPessoa").Value) Then
			mapbCodPessoa = 0
		Else
			mapbCodPessoa = mvarDset.Fields("apbCodPessoa").Value
		End If

		If IsDBNull(mvarDset.Fields("apbNroDependente").Value) Then
			mapbNroDependente = 0
		Else
			mapbNroDependente = mvarDset.Fields("apbNroDependente").Value
		End If

		' apbTipoRegistro, apbOperacao and apbExecutado are assigned with no NULL check. A NULL in
		' any of them jumps to the handler, leaving Retorno at 2 and the fields read so far
		' already overwritten.
		mapbTipoRegistro = mvarDset.Fields("apbTipoRegistro").Value

		If IsDBNull(mvarDset.Fields("apbCodBeneficio").Value) Then
			mapbCodBeneficio = ""
		Else
			mapbCodBeneficio = mvarDset.Fields("apbCodBeneficio").Value
		End If

		If IsDBNull(mvarDset.Fields("apbCodPlano").Value) Then
			mapbCodPlano = ""
		Else
			mapbCodPlano = mvarDset.Fields("apbCodPlano").Value
		End If

		If IsDBNull(mvarDset.Fields("apbNroFaixa").Value) Then
			mapbNroFaixa = 0
		Else
			mapbNroFaixa = mvarDset.Fields("apbNroFaixa").Value
		End If

		If IsDBNull(mvarDset.Fields("apbCodBenefProp").Value) Then
			mapbCodBenefProp = ""
		Else
			mapbCodBenefProp = mvarDset.Fields("apbCodBenefProp").Value
		End If

		If IsDBNull(mvarDset.Fields("apbCodPlanoProp").Value) Then
			mapbCodPlanoProp = ""
		Else
			mapbCodPlanoProp = mvarDset.Fields("apbCodPlanoProp").Value
		End If

		If IsDBNull(mvarDset.Fields("apbNroFaixaProp").Value) Then
			mapbNroFaixaProp = 0
		Else
			mapbNroFaixaProp = mvarDset.Fields("apbNroFaixaProp").Value
		End If

		If IsDBNull(mvarDset.Fields("apbCompetVigencia").Value) Then
			mapbCompetVigencia = 0
		Else
			mapbCompetVigencia = mvarDset.Fields("apbCompetVigencia").Value
		End If

		mapbOperacao = mvarDset.Fields("apbOperacao").Value

		mapbExecutado = mvarDset.Fields("apbExecutado").Value

		If IsDBNull(mvarDset.Fields("apbNroPtsUsados").Value) Then
			mapbNroPtsUsados = 0
		Else
			mapbNroPtsUsados = mvarDset.Fields("apbNroPtsUsados").Value
		End If

		' Same "0" & value conversion as in sMoveDadosPessoa, so a NULL enquadramento loads as 0.
		mapbEnquadramento = 0 & mvarDset.Fields("apbEnquadramento").Value

		mvarRetorno = 0

		Exit Sub

Erro_MoveDados:
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

		mvarRetorno = 2

	End Sub

	' METODO PARA LIMPAR PROGRAMAÇÃO JÁ EXECUTADA ATE MESMO QUANDO FOR CACELADA A OPERAÇÃO
	Public Sub LimpaProgramacao()
		Dim vSQL As String = ""
		On Error GoTo Err_Botao

		vSQL = "DELETE FROM BNF_BENEF_ALTPROG"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " apbCompetVigencia <= " & mapbCompetVigencia
		vSQL = vSQL & " AND apbExecutado = 1"
		mvarCn.Execute(vSQL)
		mvarRetorno = 0
		Exit Sub

Err_Botao:

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: LimpaProgramacao")
		mvarRetorno = 2
	End Sub

	' METODO PARA EXCLUIR TODAS AS PROGRAMAÇÕES DE UMA DETERMINADA PESSOA
	Public Sub ExcluiProgramacao(ByVal pCodPessoa As Integer)
		Dim vSQL As String = ""
		On Error GoTo Err_Botao

		' Removes every row of one person across all competences, dependents and execution states.
		vSQL = "DELETE FROM BNF_BENEF_ALTPROG"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " apbCodPessoa = " & pCodPessoa
		mvarCn.Execute(vSQL)
		mvarRetorno = 0
		Exit Sub

Err_Botao:

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiProgramacao")
		mvarRetorno = 2

	End Sub

	' METODO PARA EXCLUIR UMA PROGRAMAÇÃO PELA CHAVE(QUE FOI BUSCADA ANTES)
	Public Sub Exclui()
		Dim vSQL As String = ""
		On Error GoTo Err_Botao

		' Uses the same seven-field key as BuscaChave but does not need it to run first. Retorno
		' becomes 0 even when no row was deleted.
		vSQL = "DELETE FROM BNF_BENEF_ALTPROG"
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " apbCompetVigencia=" & mapbCompetVigencia
		vSQL = vSQL & " AND apbCodPessoa = " & mapbCodPessoa
		vSQL = vSQL & " AND apbNroDependente = " & mapbNroDependente
		vSQL = vSQL & " AND apbTipoRegistro=" & mapbTipoRegistro
		vSQL = vSQL & " AND apbCodBeneficio ='" & SqlTexto(mapbCodBeneficio) & "'"
		vSQL = vSQL & " AND apbCodPlano ='" & SqlTexto(mapbCodPlano) & "'"
		vSQL = vSQL & " AND apbNroFaixa = " & mapbNroFaixa
		mvarCn.Execute(vSQL)
		mvarRetorno = 0

		Exit Sub

Err_Botao:

		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")

		mvarRetorno = 2

	End Sub

	''' <summary>
	''' Advances the shared cursor and reloads CodPessoa and NroDependente. With On Error Resume
	''' Next a failing MoveNext is skipped and the EOF test still runs, so an error can leave
	''' RetPessoa unchanged from the previous row.
	''' </summary>
	Public Sub LeProximaPessoa(ByVal pColab As Boolean)
		On Error Resume Next

		If mvarDset Is Nothing Then
			mvarRetornoPessoa = 1
		Else
			mvarDset.MoveNext()

			If mvarDset.EOF Then
				mvarRetornoPessoa = 1
			Else
				sMoveDadosPessoa(pColab)
			End If
		End If

	End Sub

	''' <summary>
	''' The programming counterpart of LeProximaPessoa: after each move either Retorno becomes 1 at
	''' the end or the properties hold the next row. It must follow a MontaSet call with no person
	''' query in between.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next

		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()

			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				sMoveDados()
			End If
		End If

	End Sub

	''' <summary>
	''' Doubles each single quote so a value stays inside its quoted SQL literal; for example A'B
	''' becomes A''B.
	''' </summary>
	Private Function SqlTexto(ByVal pValor As String) As String
		SqlTexto = Replace(pValor, "'", "''")
	End Function

	Private Sub Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Closes the shared cursor and ignores any error in doing so. The connection belongs to the
	''' caller through BD and is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next

		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If

		mvarDset = Nothing
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is not consulted; both paths only close the cursor.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
