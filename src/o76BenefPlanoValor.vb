' Reads and writes rows of BNF_PLANO_VALOR, one value band per row, keyed by company, benefit,
' plan, beneficiary type and band number (NroFaixa). The caller assigns a connection through BD
' and fills the key properties; MontaSet or MontaSetGeral then opens a recordset and copies its
' first row into the properties through sMoveDados, and LeProximo steps through the rest. Salva
' inserts or updates the row whose key is currently held, and Exclui deletes it. Most methods
' report their outcome in Retorno rather than raising errors, so callers must check it after each
' call.
Option Strict Off
Option Explicit On
Friend Class o76BenefPlanoValor
	Implements IDisposable
	
	
	''' <summary>
	''' Connection supplied by the caller through BD; every query runs on it, and it is not closed
	''' by this class.
	''' </summary>
	Private mvarCn As ADODB.Connection 'local copy
	''' <summary>
	''' Open result set of the last MontaSet or MontaSetGeral call, shared with LeProximo and
	''' sMoveDados.
	''' </summary>
	Private mvarDset As ADODB.Recordset 'local copy
	''' <summary>
	''' Status of the last operation: 0 success, 1 no row or end of set, 2 error or missing
	''' connection, 15 insert of an existing key, 45 update of a missing key.
	''' </summary>
	Private mvarRetorno As Short 'valor padrao retornado
	Private mvarTotalSet As Boolean 'informa se o set foi totalmente lido
	Private mvarTipoBanco As Short
	
	Private mbpvCodEmpresa As String 'local copy
	Private mbpvCodBeneficio As String 'local copy
	Private mbpvCodPlano As String 'local copy
	Private mbpvTipoBeneficiario As String 'local copy
	''' <summary>
	''' Band number; with the four string codes it forms the full row key used by Salva, Exclui and
	''' MontaSet mode 2.
	''' </summary>
	Private mbpvNroFaixa As Short 'local copy
	Private mbpvValor As Double 'local copy
	Private mbpvIdadeInicial As Short 'local copy
	Private mbpvIdadeLimite As Short 'local copy
	Private mbpvPercEmpresa As Single 'local copy
	Private mbpvNroPontos As Short
	
	Private mvarNomeBeneficio As String
	Private mvarNomePlano As String
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mbpvCodEmpresa
		End Get
		Set(ByVal Value As String)
			mbpvCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodBeneficio() As String
		Get
			CodBeneficio = mbpvCodBeneficio
		End Get
		Set(ByVal Value As String)
			mbpvCodBeneficio = Value
		End Set
	End Property
	
	Public Property CodPlano() As String
		Get
			CodPlano = mbpvCodPlano
		End Get
		Set(ByVal Value As String)
			mbpvCodPlano = Value
		End Set
	End Property
	
	Public Property TipoBeneficiario() As String
		Get
			TipoBeneficiario = mbpvTipoBeneficiario
		End Get
		Set(ByVal Value As String)
			mbpvTipoBeneficiario = Value
		End Set
	End Property
	
	Public Property NroFaixa() As Short
		Get
			NroFaixa = mbpvNroFaixa
		End Get
		Set(ByVal Value As Short)
			mbpvNroFaixa = Value
		End Set
	End Property
	
	Public Property VALOR() As Double
		Get
			VALOR = mbpvValor
		End Get
		Set(ByVal Value As Double)
			mbpvValor = Value
		End Set
	End Property
	
	Public Property IdadeInicial() As Short
		Get
			IdadeInicial = mbpvIdadeInicial
		End Get
		Set(ByVal Value As Short)
			mbpvIdadeInicial = Value
		End Set
	End Property
	
	Public Property IdadeLimite() As Short
		Get
			IdadeLimite = mbpvIdadeLimite
		End Get
		Set(ByVal Value As Short)
			mbpvIdadeLimite = Value
		End Set
	End Property
	
	Public Property NroPontos() As Short
		Get
			NroPontos = mbpvNroPontos
		End Get
		Set(ByVal Value As Short)
			mbpvNroPontos = Value
		End Set
	End Property
	
	Public Property PercEmpresa() As Single
		Get
			PercEmpresa = mbpvPercEmpresa
		End Get
		Set(ByVal Value As Single)
			mbpvPercEmpresa = Value
		End Set
	End Property
	
	
	Public ReadOnly Property NomeBeneficio() As String
		Get
			NomeBeneficio = mvarNomeBeneficio
		End Get
	End Property
	
	Public ReadOnly Property NomePlano() As String
		Get
			NomePlano = mvarNomePlano
		End Get
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			mvarTotalSet = True
		End Set
	End Property
	
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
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
	
	
	' duplica as aspas simples de um texto usado em comando SQL
	Private Function fSqlTexto(ByVal pValor As String) As String
		fSqlTexto = Replace(pValor, "'", "''")
	End Function
	
	
	''' <summary>
	''' Returns the next free band number for the current company, benefit, plan and beneficiary
	''' type: the highest existing bpvNroFaixa plus one, e.g. 4 when bands 1 to 3 exist. Returns 1
	''' when no band exists and -1 on error; Retorno is not changed.
	''' </summary>
	Public Function GetProximaFaixa() As Short
		
		Dim sSql As String
		Dim rs As ADODB.Recordset
		
		On Error GoTo GetProximaFaixa_Err
		
		sSql = "SELECT Max(bpvNroFaixa) as M FROM BNF_PLANO_VALOR"
		sSql = sSql & " WHERE "
		sSql = sSql & " bpvCodEmpresa ='" & fSqlTexto(mbpvCodEmpresa) & "'"
		sSql = sSql & " AND bpvCodBeneficio ='" & fSqlTexto(mbpvCodBeneficio) & "'"
		sSql = sSql & " AND bpvCodPlano ='" & fSqlTexto(mbpvCodPlano) & "'"
		sSql = sSql & " AND bpvTipoBeneficiario ='" & fSqlTexto(mbpvTipoBeneficiario) & "'"
		
		rs = mvarCn.Execute(sSql)
		
		' An aggregate without matching rows normally yields one row holding NULL, so the NULL
		' test below is what covers the empty case; EOF is an extra guard.
		If rs.EOF Then
			GetProximaFaixa = 1
		Else
			If IsDBNull(rs.Fields("M").Value) Then
				GetProximaFaixa = 1
			Else
				GetProximaFaixa = CShort(rs.Fields("M").Value + 1)
			End If
		End If
		
GetProximaFaixa_CleanUp: 
		' Closing here also runs after an error, because the error handler resumes at this label.
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Function
		
GetProximaFaixa_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetProximaFaixa")
		GetProximaFaixa = -1
		Resume GetProximaFaixa_CleanUp
		
	End Function
	
	''' <summary>
	''' Opens the bands of the current plan and loads the first one into the properties. pModo 1
	''' gives all bands of the current beneficiary type ordered by band, 2 gives only the band in
	''' NroFaixa, and any other value gives every beneficiary type ordered by type and band. BD must
	''' be set first, otherwise a message is shown and Retorno becomes 2.
	''' </summary>
	Public Sub MontaSet(ByVal pModo As Short)
		
		Dim stbsql As String
		
		If mvarCn Is Nothing Then
			Call VBLibrary.VB6Methods.MsgBox6("oPlanoValor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo MontaSet_Err
		
		' A previous set is closed before being replaced so that LeProximo only ever walks the
		' newest query.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		stbsql = "SELECT * FROM BNF_PLANO_VALOR"
		stbsql = stbsql & " WHERE "
		stbsql = stbsql & " bpvCodEmpresa ='" & fSqlTexto(mbpvCodEmpresa) & "'"
		stbsql = stbsql & " AND bpvCodBeneficio ='" & fSqlTexto(mbpvCodBeneficio) & "'"
		stbsql = stbsql & " AND bpvCodPlano ='" & fSqlTexto(mbpvCodPlano) & "'"
		
		If pModo = 1 Then
			stbsql = stbsql & " AND bpvTipoBeneficiario ='" & fSqlTexto(mbpvTipoBeneficiario) & "'"
			stbsql = stbsql & " ORDER BY bpvNroFaixa"
		ElseIf pModo = 2 Then 
			stbsql = stbsql & " AND bpvTipoBeneficiario ='" & fSqlTexto(mbpvTipoBeneficiario) & "'"
			stbsql = stbsql & " AND bpvNroFaixa = " & mbpvNroFaixa
		Else
			stbsql = stbsql & " ORDER BY bpvTipoBeneficiario,bpvNroFaixa"
		End If
		
		mvarDset = mvarCn.Execute(stbsql)
		
		' An empty result leaves the properties as the caller set them, with Retorno 1.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Loading the row overwrites the key properties with the values read, so after this call
		' they describe the current row, not the filter.
		Call sMoveDados()
		
		Exit Sub
		
MontaSet_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Same as MontaSet but over every plan of the current benefit, ordered by plan, beneficiary
	''' type and band; CodPlano and TipoBeneficiario are ignored as filters.
	''' </summary>
	Public Sub MontaSetGeral()
		
		Dim stbsql As String
		
		If mvarCn Is Nothing Then
			Call VBLibrary.VB6Methods.MsgBox6("oPlanoValor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo MontaSet_Err
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		stbsql = "SELECT * FROM BNF_PLANO_VALOR"
		stbsql = stbsql & " WHERE "
		stbsql = stbsql & " bpvCodEmpresa ='" & fSqlTexto(mbpvCodEmpresa) & "'"
		stbsql = stbsql & " AND bpvCodBeneficio ='" & fSqlTexto(mbpvCodBeneficio) & "'"
		stbsql = stbsql & " ORDER BY bpvCodPlano, bpvTipoBeneficiario,bpvNroFaixa"
		
		mvarDset = mvarCn.Execute(stbsql)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
		
MontaSet_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	
	''' <summary>
	''' Looks up a display name from the given parameters rather than the object's key properties.
	''' pTipo 0 reads the benefit name, any other value the plan name; only one of NomeBeneficio or
	''' NomePlano is filled and the other is left empty. Both stay empty when no row matches or an
	''' error occurs.
	''' </summary>
	Public Sub GetNome(ByVal pEmp As String, ByVal pCodBnf As String, ByVal pCodPln As String, ByVal pTipo As Short)
		Dim rs As ADODB.Recordset
		Dim SQL As String
		
		On Error GoTo GetNome_Err
		
		mvarNomeBeneficio = ""
		mvarNomePlano = ""
		
		If pTipo = 0 Then
			SQL = "SELECT bnfDenominacao FROM BENEFICIO "
			SQL = SQL & " WHERE bnfCodEmpresa='" & fSqlTexto(pEmp) & "'"
			SQL = SQL & " AND bnfCodBeneficio='" & fSqlTexto(pCodBnf) & "'"
		Else
			SQL = "SELECT bnpDenominacao FROM BNF_BENEFICIO_PLANO"
			SQL = SQL & " WHERE bnpCodEmpresa='" & fSqlTexto(pEmp) & "'"
			SQL = SQL & " AND bnpCodBeneficio='" & fSqlTexto(pCodBnf) & "'"
			SQL = SQL & " AND bnpCodPlano='" & fSqlTexto(pCodPln) & "'"
		End If
		rs = mvarCn.Execute(SQL)
		
		If Not rs.EOF Then
			If pTipo = 0 Then
				mvarNomeBeneficio = rs.Fields("bnfDenominacao").Value
				mvarNomePlano = ""
			Else
				mvarNomeBeneficio = ""
				mvarNomePlano = rs.Fields("bnpDenominacao").Value
			End If
		End If
		
GetNome_CleanUp: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Sub
		
GetNome_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetNome")
		mvarNomeBeneficio = ""
		mvarNomePlano = ""
		Resume GetNome_CleanUp
		
	End Sub
	
	''' <summary>
	''' Writes the current properties to the table. pModo 1 inserts and needs the key to be absent
	''' (Retorno 15 otherwise); any other value updates and needs the key to exist (Retorno 45
	''' otherwise). Success sets Retorno 0 and an error sets 2.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim stbsql As String
		Dim rRegistro As ADODB.Recordset
		Dim bInsere As Short
		
		On Error GoTo Salva_Err
		
		stbsql = "SELECT * FROM BNF_PLANO_VALOR"
		stbsql = stbsql & " WHERE "
		stbsql = stbsql & " bpvCodEmpresa ='" & fSqlTexto(mbpvCodEmpresa) & "'"
		stbsql = stbsql & " AND bpvCodBeneficio ='" & fSqlTexto(mbpvCodBeneficio) & "'"
		stbsql = stbsql & " AND bpvCodPlano ='" & fSqlTexto(mbpvCodPlano) & "'"
		stbsql = stbsql & " AND bpvTipoBeneficiario ='" & fSqlTexto(mbpvTipoBeneficiario) & "'"
		stbsql = stbsql & " AND bpvNroFaixa = " & mbpvNroFaixa
		
		' The existence check uses the full five-part key, so an insert with a band number already
		' in use is refused.
		rRegistro = mvarCn.Execute(stbsql)
		
		If rRegistro.EOF Then
			If pModo = 1 Then 'inclusao
				bInsere = 1
			Else
				mvarRetorno = 45 ' registro não existe
				GoTo Salva_CleanUp
			End If
		Else
			If pModo <> 1 Then
				bInsere = 0
			Else
				mvarRetorno = 15 ' registro já cadastrado!
				GoTo Salva_CleanUp
			End If
		End If
		
		If bInsere = 1 Then 'inclusao
			stbsql = "INSERT INTO BNF_PLANO_VALOR("
			stbsql = stbsql & "bpvCodEmpresa,"
			stbsql = stbsql & "bpvCodBeneficio,"
			stbsql = stbsql & "bpvCodPlano,"
			stbsql = stbsql & "bpvTipoBeneficiario,"
			stbsql = stbsql & "bpvNroFaixa,"
			stbsql = stbsql & "bpvValor,"
			stbsql = stbsql & "bpvIdadeInicial,"
			stbsql = stbsql & "bpvIdadeLimite,"
			stbsql = stbsql & "bpvPercEmpresa,"
			stbsql = stbsql & "bpvNroPontos)"
			stbsql = stbsql & " VALUES ("
			stbsql = stbsql & "'" & fSqlTexto(mbpvCodEmpresa) & "',"
			stbsql = stbsql & "'" & fSqlTexto(mbpvCodBeneficio) & "',"
			stbsql = stbsql & "'" & fSqlTexto(mbpvCodPlano) & "',"
			stbsql = stbsql & "'" & fSqlTexto(mbpvTipoBeneficiario) & "',"
			stbsql = stbsql & mbpvNroFaixa & ","
			' Numeric values go through CR77Lib.oLib.CR_DesformatVlr before being placed in the
			' SQL text, the counterpart of CR_fFormataValor used when reading.
			stbsql = stbsql & CR77Lib.oLib.CR_DesformatVlr(mbpvValor) & ","
			stbsql = stbsql & mbpvIdadeInicial & ","
			stbsql = stbsql & mbpvIdadeLimite & ","
			stbsql = stbsql & CR77Lib.oLib.CR_DesformatVlr(mbpvPercEmpresa) & ","
			stbsql = stbsql & mbpvNroPontos & ")"
		Else ' alteração
			' Only the non-key columns change; a row cannot be moved to another key this way, that
			' needs Exclui followed by an insert.
			stbsql = "UPDATE BNF_PLANO_VALOR SET "
			stbsql = stbsql & "bpvValor = " & CR77Lib.oLib.CR_DesformatVlr(mbpvValor) & ","
			stbsql = stbsql & "bpvIdadeInicial = " & mbpvIdadeInicial & ","
			stbsql = stbsql & "bpvIdadeLimite = " & mbpvIdadeLimite & ","
			stbsql = stbsql & "bpvPercEmpresa=" & CR77Lib.oLib.CR_DesformatVlr(mbpvPercEmpresa) & ","
			stbsql = stbsql & "bpvNroPontos=" & mbpvNroPontos
			stbsql = stbsql & " WHERE "
			stbsql = stbsql & " bpvCodEmpresa ='" & fSqlTexto(mbpvCodEmpresa) & "'"
			stbsql = stbsql & " AND bpvCodBeneficio ='" & fSqlTexto(mbpvCodBeneficio) & "'"
			stbsql = stbsql & " AND bpvCodPlano ='" & fSqlTexto(mbpvCodPlano) & "'"
			stbsql = stbsql & " AND bpvTipoBeneficiario ='" & fSqlTexto(mbpvTipoBeneficiario) & "'"
			stbsql = stbsql & " AND bpvNroFaixa = " & mbpvNroFaixa
		End If
		
		Call mvarCn.Execute(stbsql, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		
		mvarRetorno = 0
		
Salva_CleanUp: 
		If Not rRegistro Is Nothing Then
			rRegistro.Close()
		End If
		rRegistro = Nothing
		Exit Sub
		
Salva_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Salva_CleanUp
		
	End Sub
	
	''' <summary>
	''' Copies the current record of mvarDset into the property fields, turning NULL strings into
	''' empty text and NULL numbers into 0. Sets Retorno 1 when there is no current record, 0 after
	''' a full copy and 2 on error, in which case some fields may already hold the new row's values.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo MoveDados_Err
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields("bpvCodEmpresa").Value) Then
			mbpvCodEmpresa = ""
		Else
			mbpvCodEmpresa = mvarDset.Fields("bpvCodEmpresa").Value
		End If
		If IsDBNull(mvarDset.Fields("bpvCodBeneficio").Value) Then
			mbpvCodBeneficio = ""
		Else
			mbpvCodBeneficio = mvarDset.Fields("bpvCodBeneficio").Value
		End If
		If IsDBNull(mvarDset.Fields("bpvCodPlano").Value) Then
			mbpvCodPlano = ""
		Else
			mbpvCodPlano = mvarDset.Fields("bpvCodPlano").Value
		End If
		If IsDBNull(mvarDset.Fields("bpvTipoBeneficiario").Value) Then
			mbpvTipoBeneficiario = ""
		Else
			mbpvTipoBeneficiario = mvarDset.Fields("bpvTipoBeneficiario").Value
		End If
		If IsDBNull(mvarDset.Fields("bpvNroFaixa").Value) Then
			mbpvNroFaixa = 0
		Else
			mbpvNroFaixa = mvarDset.Fields("bpvNroFaixa").Value
		End If
		If IsDBNull(mvarDset.Fields("bpvValor").Value) Then
			mbpvValor = 0
		Else
			mbpvValor = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("bpvValor").Value)
		End If
		If IsDBNull(mvarDset.Fields("bpvIdadeInicial").Value) Then
			mbpvIdadeInicial = 0
		Else
			mbpvIdadeInicial = mvarDset.Fields("bpvIdadeInicial").Value
		End If
		If IsDBNull(mvarDset.Fields("bpvIdadeLimite").Value) Then
			mbpvIdadeLimite = 0
		Else
			mbpvIdadeLimite = mvarDset.Fields("bpvIdadeLimite").Value
		End If
		If IsDBNull(mvarDset.Fields("bpvPercEmpresa").Value) Then
			mbpvPercEmpresa = 0
		Else
			mbpvPercEmpresa = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("bpvPercEmpresa").Value)
		End If
		' Prefixing "0" and letting Option Strict Off convert the text back to a number turns a
		' value of 12 into "012" and then 12.
		mbpvNroPontos = 0 & mvarDset.Fields("bpvNroPontos").Value
		
		mvarRetorno = 0
		Exit Sub
		
MoveDados_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Deletes the row with the full current key. Retorno is 0 whether or not a row matched, since
	''' the affected count is not checked.
	''' </summary>
	Public Sub Exclui()
		
		Dim stbsql As String
		
		On Error GoTo Exclui_Err
		
		stbsql = "DELETE FROM BNF_PLANO_VALOR"
		stbsql = stbsql & " WHERE "
		stbsql = stbsql & " bpvCodEmpresa ='" & fSqlTexto(mbpvCodEmpresa) & "'"
		stbsql = stbsql & " AND bpvCodBeneficio ='" & fSqlTexto(mbpvCodBeneficio) & "'"
		stbsql = stbsql & " AND bpvCodPlano ='" & fSqlTexto(mbpvCodPlano) & "'"
		stbsql = stbsql & " AND bpvTipoBeneficiario ='" & fSqlTexto(mbpvTipoBeneficiario) & "'"
		stbsql = stbsql & " AND bpvNroFaixa = " & mbpvNroFaixa
		
		Call mvarCn.Execute(stbsql, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		
		mvarRetorno = 0
		Exit Sub
		
Exclui_Err: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Moves to the next record of the open set and loads it; Retorno 1 marks the end. Any error
	''' while moving is swallowed by On Error Resume Next, so Retorno is the only signal the caller
	''' gets.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' Releases the open result set; errors are ignored because the set may already be closed.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	''' <summary>
	''' Starts every string key and name as empty text so the SQL built before any assignment
	''' contains '' rather than failing on a missing value.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarCn = Nothing
		mvarDset = Nothing
		mbpvCodEmpresa = ""
		mbpvCodBeneficio = ""
		mbpvCodPlano = ""
		mbpvTipoBeneficiario = ""
		mvarNomeBeneficio = ""
		mvarNomePlano = ""
		Class_Initialize_VB6()
	End Sub
	
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Both the explicit Dispose and any other path end here, closing only the result set and never
	''' the shared connection.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
