Option Strict Off
Option Explicit On

''' <summary>
''' Maps rows of table BNF_BENEFICIO_RESUMO_DETALHE to typed properties and reads, checks, inserts,
''' updates and deletes them over an ADODB connection. A caller fills the key properties (CodEmpresa
''' through CodLinha) and the data properties, hands over a connection through BDConexao and a value
''' through BDClasse, then calls one of the methods. Each method builds SQL text with type markers,
''' has CR77Lib.oSQL's CR_Traduz turn it into the final command, and runs that on the connection.
''' MontaSet opens a recordset whose current row sMoveDados copies into the fields, and LeProximo
''' walks it forward. Results are reported through Retorno (0 done, 1 no row, 2 error), except for
''' BuscaChave, which returns a Boolean, and every failure is shown through
''' CR77Lib.oErr.CR_ExibeErros.
''' </summary>
Friend Class o76BenefResumoDetalhe
	Implements IDisposable
	'------------------------------------------------------------------------------
	' Objeto: o76BenefResumoDetalhe
	'------------------------------------------------------------------------------

	'------------------------------------------------------------------------------
	' Previsão de parâmetros para BuscaChave
	'------------------------------------------------------------------------------
	' 1-Codigo da Empresa (String)
	' 2-Numero da Filial (Short)
	' 3-Codigo da Lotacao (String)
	' 4-Codigo do Cargo (String)
	' 5-Codigo da Pessoa (Integer)
	' 6-Codigo da Linha (Short)
	'------------------------------------------------------------------------------

	'------------------------------------------------------------------------------
	' Funções de objeto/código (Não alterar códigos entre '#Cod)
	'------------------------------------------------------------------------------
	' #Cod: <#Posic.Inicial Cod#>
	'#Cod#>
	' #Cod: <#Funcoes #>
	'#Cod#>
	'------------------------------------------------------------------------------

	Const ctObj As String = "o76BenefResumo"

	''' <summary>
	''' Result of the last BuscaChave lookup: True when a row with the six key values was found.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after a BuscaChave call ran its query to the end without error; every call first
	''' resets it to False.
	''' </summary>
	Private mBuscaChave As Boolean
	''' <summary>
	''' Connection supplied by the caller and used by every SQL method; this class never opens it.
	''' </summary>
	Private mCnx As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet; sMoveDados reads its current row and LeProximo moves it
	''' forward, so it stays open between those calls.
	''' </summary>
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Status read through Retorno: 0 after a successful load or write, 1 when there is no
	''' recordset or it is at EOF, 2 after any error.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Set to -1 by the constructor; MontaSet and BuscaChave stop with error 1020 while it still
	''' holds -1, so BDClasse must be set before calling them.
	''' </summary>
	Private mTipoBanco As Short

	'------------------------------------------------------------------------------
	' Criação das propriedades com property-let e property-set.
	'------------------------------------------------------------------------------
	' #Cod: <#Posic.Inicial Prop#>
	'#Cod#>
	' #Cod: <#Criacao_Prop #>
	Dim mcrrCodEmpresa As String
	''' <summary>
	''' CodEmpresa, NroFilial, CodLotacao, CodCargo, CodPessoa and CodLinha form the key that
	''' BuscaChave and the UPDATE branch of Salva filter on.
	''' </summary>
	Public Property CodEmpresa() As String
		'--------------------------------------------------------------------------
		'Oracle
		'String
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			CodEmpresa = mcrrCodEmpresa
		End Get
		Set(ByVal Value As String)
			mcrrCodEmpresa = Value
		End Set
	End Property

	Dim mcrrNroFilial As Short
	Public Property NroFilial() As Short
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			NroFilial = mcrrNroFilial
		End Get
		Set(ByVal Value As Short)
			mcrrNroFilial = Value
		End Set
	End Property

	Dim mcrrCodLotacao As String
	Public Property CodLotacao() As String
		'--------------------------------------------------------------------------
		'Oracle
		'String
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			CodLotacao = mcrrCodLotacao
		End Get
		Set(ByVal Value As String)
			mcrrCodLotacao = Value
		End Set
	End Property

	Dim mcrrCodCargo As String
	Public Property CodCargo() As String
		'--------------------------------------------------------------------------
		'Oracle
		'String
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			CodCargo = mcrrCodCargo
		End Get
		Set(ByVal Value As String)
			mcrrCodCargo = Value
		End Set
	End Property

	Dim mcrrCodPessoa As Integer
	Public Property CodPessoa() As Integer
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			CodPessoa = mcrrCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mcrrCodPessoa = Value
		End Set
	End Property

	Dim mcrrCodLinha As Short
	Public Property CodLinha() As Short
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			CodLinha = mcrrCodLinha
		End Get
		Set(ByVal Value As Short)
			mcrrCodLinha = Value
		End Set
	End Property

	Dim mcrrDenomGrupamento As String
	''' <summary>
	''' DenomGrupamento, Valor1 to Valor5 and Taxa are the non-key columns; the UPDATE branch of
	''' Salva rewrites only these.
	''' </summary>
	Public Property DenomGrupamento() As String
		'--------------------------------------------------------------------------
		'Oracle
		'String
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			DenomGrupamento = mcrrDenomGrupamento
		End Get
		Set(ByVal Value As String)
			mcrrDenomGrupamento = Value
		End Set
	End Property

	Dim mcrrValor1 As Double
	''' <summary>
	''' When loaded from the database the value passes through CR_fFormataValor, and a NULL column
	''' becomes 0.
	''' </summary>
	Public Property Valor1() As Double
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			Valor1 = mcrrValor1
		End Get
		Set(ByVal Value As Double)
			mcrrValor1 = Value
		End Set
	End Property

	Dim mcrrValor2 As Double
	Public Property Valor2() As Double
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			Valor2 = mcrrValor2
		End Get
		Set(ByVal Value As Double)
			mcrrValor2 = Value
		End Set
	End Property

	Dim mcrrValor3 As Double
	Public Property Valor3() As Double
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			Valor3 = mcrrValor3
		End Get
		Set(ByVal Value As Double)
			mcrrValor3 = Value
		End Set
	End Property

	Dim mcrrValor4 As Double
	Public Property Valor4() As Double
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			Valor4 = mcrrValor4
		End Get
		Set(ByVal Value As Double)
			mcrrValor4 = Value
		End Set
	End Property

	Dim mcrrValor5 As Double
	Public Property Valor5() As Double
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			Valor5 = mcrrValor5
		End Get
		Set(ByVal Value As Double)
			mcrrValor5 = Value
		End Set
	End Property

	Dim mcrrTaxa As Double
	Public Property Taxa() As Double
		'--------------------------------------------------------------------------
		'Oracle
		'Number
		'IndexText
		'KeySearch
		'BuscaIndex
		'--------------------------------------------------------------------------
		Get
			Taxa = mcrrTaxa
		End Get
		Set(ByVal Value As Double)
			mcrrTaxa = Value
		End Set
	End Property

	'#Cod: <#Criacao_Prop #>

	'#Cod: <#Posic.Final Prop#>
	'#Cod#>

	Public Property BDConexao() As ADODB.Connection
		'--------------------------------------------------------------------------
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property

	''' <summary>
	''' Check this after MontaSet, LeProximo, Salva or Exclui; BuscaChave does not change it.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property

	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property

	''' <summary>
	''' Any value other than -1 lets MontaSet and BuscaChave proceed; nothing else in this class
	''' reads the value.
	''' </summary>
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property

	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property

	''' <summary>
	''' Opens mDset on rows that equal the current values of all thirteen properties, key and data
	''' alike, and loads the first match back into the fields; after it, LeProximo steps through any
	''' further matches.
	''' </summary>
	Sub MontaSet()
		On Error GoTo ErrorHandler

		Dim mSQLCmd As String = ""
		Dim mResp As Short

		' Without a connection there is nothing to execute; error 1002 is shown and Retorno
		' becomes 2.
		If (mCnx Is Nothing) Then
			mResp = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If

		If (mTipoBanco = -1) Then
			mResp = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If

		' Releases the previous recordset reference so that a failure below cannot leave LeProximo
		' reading rows from an older query.
		mDset = Nothing

		mDset = New ADODB.Recordset

		mSQLCmd = "SELECT * FROM BNF_BENEFICIO_RESUMO_DETALHE"

		mSQLCmd = mSQLCmd & " WHERE "

		'#Cod: <#Operacoes#>
		'Default para tipo Oracle: <#Campo#> [<#Operador#>] <#Campo2#>[<#Operador#><#Sinal#><#Campo3#>]
		mSQLCmd = mSQLCmd & " crrCodEmpresa =$[" & mcrrCodEmpresa & "]"
		' Each text is wrapped in $[ ] and each number is prefixed with % (integers) or #
		' (doubles) for CR_Traduz to turn into SQL. For example, CodEmpresa "01" and NroFilial 3
		' give " crrCodEmpresa =$[01] AND crrNroFilial = %3".
		mSQLCmd = mSQLCmd & " AND crrNroFilial = %" & CStr(mcrrNroFilial)
		mSQLCmd = mSQLCmd & " AND crrCodLotacao =$[" & mcrrCodLotacao & "]"
		mSQLCmd = mSQLCmd & " AND crrCodCargo =$[" & mcrrCodCargo & "]"
		mSQLCmd = mSQLCmd & " AND crrCodPessoa = %" & CStr(mcrrCodPessoa)
		mSQLCmd = mSQLCmd & " AND crrCodLinha = %" & CStr(mcrrCodLinha)
		mSQLCmd = mSQLCmd & " AND crrDenomGrupamento =$[" & mcrrDenomGrupamento & "]"
		mSQLCmd = mSQLCmd & " AND crrValor1 = #" & CStr(mcrrValor1)
		mSQLCmd = mSQLCmd & " AND crrValor2 = #" & CStr(mcrrValor2)
		mSQLCmd = mSQLCmd & " AND crrValor3 = #" & CStr(mcrrValor3)
		mSQLCmd = mSQLCmd & " AND crrValor4 = #" & CStr(mcrrValor4)
		mSQLCmd = mSQLCmd & " AND crrValor5 = #" & CStr(mcrrValor5)
		mSQLCmd = mSQLCmd & " AND crrTaxa = #" & CStr(mcrrTaxa)
		'#Cod#>

		Dim sql As CRSql80.CRSql
		sql = CR77Lib.oSQL
		' CR_Traduz returns False when the marked text cannot be translated; its message and the
		' generated text are then shown under error 1019 and nothing is executed.
		If (sql.CR_Traduz(mSQLCmd, False) = True) Then
			mDset = mCnx.Execute(sql.CR_SQLGerado, , 0)
		Else
			mResp = CR77Lib.oErr.CR_ExibeErros(1019, sql.CR_MsgErro & vbNewLine & sql.CR_SQLGerado, 16, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		sql = Nothing

		' No matching row: Retorno becomes 1 and the fields keep the values the caller set.
		If (mDset.EOF) Then
			mRetorno = 1
			Exit Sub
		End If

		' Loads the first row into the fields; sMoveDados sets Retorno to 0, or to 2 if reading a
		' column fails.
		sMoveDados()

		Exit Sub

' Any runtime error here, such as a failed Execute, is shown and reported as Retorno 2.
ErrorHandler:
		mResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub

	''' <summary>
	''' Returns True when a row exists with the six key values, using only those columns; it neither
	''' keeps the recordset nor loads any field, and a False result does not distinguish a missing
	''' row from a failure.
	''' </summary>
	Function BuscaChave() As Boolean
		On Error GoTo ErrorHandler
		Dim mSQLCmd As String = ""
		Dim mResp As Short

		' Reset first so that each early exit below returns False.
		mBuscaChave = False
		BuscaChave = False

		' Unlike MontaSet, these guards leave Retorno unchanged; the caller only sees False.
		If (mCnx Is Nothing) Then
			mResp = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If

		If (mTipoBanco = -1) Then
			mResp = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If

		mSQLCmd = "SELECT * FROM BNF_BENEFICIO_RESUMO_DETALHE"

		mSQLCmd = mSQLCmd & " WHERE "

		mSQLCmd = mSQLCmd & " crrCodEmpresa =$[" & mcrrCodEmpresa & "]"
		mSQLCmd = mSQLCmd & " AND crrNroFilial = %" & CStr(mcrrNroFilial)
		mSQLCmd = mSQLCmd & " AND crrCodLotacao =$[" & mcrrCodLotacao & "]"
		mSQLCmd = mSQLCmd & " AND crrCodCargo =$[" & mcrrCodCargo & "]"
		mSQLCmd = mSQLCmd & " AND crrCodPessoa = %" & CStr(mcrrCodPessoa)
		mSQLCmd = mSQLCmd & " AND crrCodLinha = %" & CStr(mcrrCodLinha)

		Dim sql As CRSql80.CRSql
		Dim rs As ADODB.Recordset
		sql = CR77Lib.oSQL
		If (sql.CR_Traduz(mSQLCmd, False) = True) Then
			rs = mCnx.Execute(sql.CR_SQLGerado, , 0)
		Else
			mResp = CR77Lib.oErr.CR_ExibeErros(1019, sql.CR_MsgErro & vbNewLine & sql.CR_SQLGerado, 16, "Método: BuscaChave", 0)
			' Jumps past the EOF test because rs was never assigned.
			GoTo SaidaFuncao
		End If
		sql = Nothing

		If (rs.EOF) Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		' The recordset is only needed for its EOF test, so it is closed at once.
		rs.Close()

		mBuscaChave = True
		BuscaChave = mChaveExiste

' Shared exit for success, translation failure and runtime error alike.
SaidaFuncao:
		rs = Nothing

		Exit Function

' Resuming at SaidaFuncao clears rs and returns False.
ErrorHandler:
		mResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume SaidaFuncao

	End Function

	' #Cod: <#Posic.Inicial - Apos BuscaChave#>
	'#Cod#>

	Sub Salva(ByVal pModo As Short)
		On Error GoTo ErrorHandler

		Dim mSQLCmd As String = ""
		Dim mResp As Short

		Dim I As Short = pModo
ResumeSalva:
		' Mode 1 inserts a new row; every other value updates the row whose six key columns match
		' the properties.
		If I = 1 Then
			mSQLCmd = "INSERT INTO BNF_BENEFICIO_RESUMO_DETALHE("
			mSQLCmd = mSQLCmd & "crrCodEmpresa,"
			mSQLCmd = mSQLCmd & "crrNroFilial,"
			mSQLCmd = mSQLCmd & "crrCodLotacao,"
			mSQLCmd = mSQLCmd & "crrCodCargo,"
			mSQLCmd = mSQLCmd & "crrCodPessoa,"
			mSQLCmd = mSQLCmd & "crrCodLinha,"
			mSQLCmd = mSQLCmd & "crrDenomGrupamento,"
			mSQLCmd = mSQLCmd & "crrValor1,"
			mSQLCmd = mSQLCmd & "crrValor2,"
			mSQLCmd = mSQLCmd & "crrValor3,"
			mSQLCmd = mSQLCmd & "crrValor4,"
			mSQLCmd = mSQLCmd & "crrValor5,"
			mSQLCmd = mSQLCmd & "crrTaxa)"
			mSQLCmd = mSQLCmd & " VALUES ("

			'#Cod: <#Valores#>
			'Default para tipo Oracle: <#Campo#>,
			mSQLCmd = mSQLCmd & "$[" & mcrrCodEmpresa & "],"
			' The values must follow the same order as the column list above; the markers match
			' each property's type, as in MontaSet.
			mSQLCmd = mSQLCmd & "%" & CStr(mcrrNroFilial) & ","
			mSQLCmd = mSQLCmd & "$[" & mcrrCodLotacao & "],"
			mSQLCmd = mSQLCmd & "$[" & mcrrCodCargo & "],"
			mSQLCmd = mSQLCmd & "%" & CStr(mcrrCodPessoa) & ","
			mSQLCmd = mSQLCmd & "%" & CStr(mcrrCodLinha) & ","
			mSQLCmd = mSQLCmd & "$[" & mcrrDenomGrupamento & "],"
			mSQLCmd = mSQLCmd & "#" & CStr(mcrrValor1) & ","
			mSQLCmd = mSQLCmd & "#" & CStr(mcrrValor2) & ","
			mSQLCmd = mSQLCmd & "#" & CStr(mcrrValor3) & ","
			mSQLCmd = mSQLCmd & "#" & CStr(mcrrValor4) & ","
			mSQLCmd = mSQLCmd & "#" & CStr(mcrrValor5) & ","
			mSQLCmd = mSQLCmd & "#" & CStr(mcrrTaxa) & ")"
			'#Cod#>
		Else
			' Only non-key columns are set, so the key properties decide which row changes and are
			' never rewritten.
			mSQLCmd = "UPDATE BNF_BENEFICIO_RESUMO_DETALHE SET "
			mSQLCmd = mSQLCmd & " crrDenomGrupamento =$[" & mcrrDenomGrupamento & "],"
			mSQLCmd = mSQLCmd & " crrValor1 = #" & CStr(mcrrValor1) & ","
			mSQLCmd = mSQLCmd & " crrValor2 = #" & CStr(mcrrValor2) & ","
			mSQLCmd = mSQLCmd & " crrValor3 = #" & CStr(mcrrValor3) & ","
			mSQLCmd = mSQLCmd & " crrValor4 = #" & CStr(mcrrValor4) & ","
			mSQLCmd = mSQLCmd & " crrValor5 = #" & CStr(mcrrValor5) & ","
			mSQLCmd = mSQLCmd & " crrTaxa = #" & CStr(mcrrTaxa)

			mSQLCmd = mSQLCmd & " WHERE "

			'#Cod: <#Operacoes2#>
			'Default para tipo Oracle: <#Campo#> [<#Operador#>] <#Campo2#>[<#Operador#><#Sinal#><#Campo3#>]
			mSQLCmd = mSQLCmd & " crrCodEmpresa =$[" & mcrrCodEmpresa & "]"
			' Same six-column key as BuscaChave; if no row matches, the UPDATE changes nothing and
			' Retorno is still 0.
			mSQLCmd = mSQLCmd & " AND crrNroFilial = %" & CStr(mcrrNroFilial)
			mSQLCmd = mSQLCmd & " AND crrCodLotacao =$[" & mcrrCodLotacao & "]"
			mSQLCmd = mSQLCmd & " AND crrCodCargo =$[" & mcrrCodCargo & "]"
			mSQLCmd = mSQLCmd & " AND crrCodPessoa = %" & CStr(mcrrCodPessoa)
			mSQLCmd = mSQLCmd & " AND crrCodLinha = %" & CStr(mcrrCodLinha)
			'#Cod#>
		End If

		Dim sql As CRSql80.CRSql
		sql = CR77Lib.oSQL
		' Execute is called without a recordset result because INSERT and UPDATE return no rows.
		If (sql.CR_Traduz(mSQLCmd, False) = True) Then
			mCnx.Execute(sql.CR_SQLGerado)
		Else
			mResp = CR77Lib.oErr.CR_ExibeErros(1019, sql.CR_MsgErro & vbNewLine & sql.CR_SQLGerado, 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		sql = Nothing

		' Reached only after the command ran without error.
		mRetorno = 0
SaidaSalva:
		Exit Sub

ErrorHandler:
		mResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		' When CR_ExibeErros returns 4, control resumes at ResumeSalva and the whole command is
		' built and executed again; any other answer ends with Retorno 2.
		If mResp = 4 Then
			Resume ResumeSalva
		End If
		mRetorno = 2
		Resume SaidaSalva

	End Sub

	' #Cod: <#Operacoes3#>
	'Default para tipo Oracle: <#mcrrCampo# = #Campo#>
	'#Cod#>

	Private Sub sMoveDados()
		' Copies the current row of mDset into the thirteen fields and sets Retorno to 0 when all
		' columns were read.
		On Error GoTo ErrorHandler
		Dim mResp As Short

		' Covers a call before any MontaSet or after the recordset was cleared: Retorno 1 and no
		' field changes.
		If (mDset Is Nothing) Then
			mRetorno = 1
			Exit Sub
		End If
		If (mDset.EOF) Then
			mRetorno = 1
			Exit Sub
		End If

		' #Cod: <#CargaCampos#>
		'CARGA CAMPOS PARA RECORDSET OBTIDOS COM SQL
		'Default para tipo Oracle: <#mcrrCampo# = #Campo#>
		'@E_00204
		If (IsDBNull(mDset.Fields("crrCodEmpresa").Value) = True) Then
			' A NULL column becomes an empty string or zero, so the typed fields never hold
			' DBNull; non-null values rely on the implicit conversion allowed by Option Strict
			' Off.
			mcrrCodEmpresa = ""
		Else
			mcrrCodEmpresa = mDset.Fields("crrCodEmpresa").Value
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrNroFilial").Value) = True) Then
			mcrrNroFilial = 0
		Else
			mcrrNroFilial = mDset.Fields("crrNroFilial").Value
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrCodLotacao").Value) = True) Then
			mcrrCodLotacao = ""
		Else
			mcrrCodLotacao = mDset.Fields("crrCodLotacao").Value
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrCodCargo").Value) = True) Then
			mcrrCodCargo = ""
		Else
			mcrrCodCargo = mDset.Fields("crrCodCargo").Value
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrCodPessoa").Value) = True) Then
			mcrrCodPessoa = 0
		Else
			mcrrCodPessoa = mDset.Fields("crrCodPessoa").Value
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrCodLinha").Value) = True) Then
			mcrrCodLinha = 0
		Else
			mcrrCodLinha = mDset.Fields("crrCodLinha").Value
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrDenomGrupamento").Value) = True) Then
			mcrrDenomGrupamento = ""
		Else
			mcrrDenomGrupamento = mDset.Fields("crrDenomGrupamento").Value
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrValor1").Value) = True) Then
			mcrrValor1 = 0
		Else
			' The money and rate columns pass through CR_fFormataValor before being stored as
			' Double.
			mcrrValor1 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor1").Value)
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrValor2").Value) = True) Then
			mcrrValor2 = 0
		Else
			mcrrValor2 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor2").Value)
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrValor3").Value) = True) Then
			mcrrValor3 = 0
		Else
			mcrrValor3 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor3").Value)
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrValor4").Value) = True) Then
			mcrrValor4 = 0
		Else
			mcrrValor4 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor4").Value)
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrValor5").Value) = True) Then
			mcrrValor5 = 0
		Else
			mcrrValor5 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor5").Value)
		End If
		'@E_00204
		If (IsDBNull(mDset.Fields("crrTaxa").Value) = True) Then
			mcrrTaxa = 0
		Else
			mcrrTaxa = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrTaxa").Value)
		End If
		'#Cod#>
		mRetorno = 0
		' An error on any column sends control to the handler, leaving the earlier fields already
		' overwritten and the later ones as they were.
		Exit Sub

ErrorHandler:
		mResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub

	''' <summary>
	''' Runs a DELETE filtered only on CodEmpresa, so every row whose company code equals the
	''' property is removed, whatever the other key properties hold.
	''' </summary>
	Sub Exclui()
		On Error GoTo ErrorHandler
		Dim mSQLCmd As String = ""
		Dim mResp As Short

		' No connection or BDClasse check is made here; a missing connection surfaces through the
		' error handler as Retorno 2.
		mSQLCmd = "DELETE FROM BNF_BENEFICIO_RESUMO_DETALHE"

		mSQLCmd = mSQLCmd & " WHERE "

		mSQLCmd = mSQLCmd & " crrCodEmpresa =$[" & mcrrCodEmpresa & "]"

		Dim sql As CRSql80.CRSql
		sql = CR77Lib.oSQL
		If (sql.CR_Traduz(mSQLCmd, False) = True) Then
			' Executed without a result set; the number of deleted rows is not read.
			mCnx.Execute(sql.CR_SQLGerado)
		Else
			mResp = CR77Lib.oErr.CR_ExibeErros(1019, sql.CR_MsgErro & vbNewLine & sql.CR_SQLGerado, 16, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If
		sql = Nothing
		mRetorno = 0
		Exit Sub

ErrorHandler:
		mResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub

	''' <summary>
	''' Advances the MontaSet recordset one row and loads it; call it repeatedly until Retorno is 1.
	''' </summary>
	Sub LeProximo()
		' Errors are passed over rather than reported, so a failing MoveNext or EOF test leaves
		' Retorno unchanged.
		On Error Resume Next

		If (mDset Is Nothing) Then
			mRetorno = 1
			Exit Sub
		End If
		' After this move, EOF means the previous row was the last match.
		mDset.MoveNext()
		If (mDset.EOF) Then
			mRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
	End Sub

	' #Cod: <#Posic.Final#>
	'#Cod#>

	Private Sub Class_Initialize_VB6()
		' #Cod: <#Init Object#>
		'#Cod#>
	End Sub

	' #Cod: <#Posic.Inicial removeFunc#>
	'#Cod#>

	Private Sub Class_Terminate_VB6()
		' Errors are ignored so that disposing never raises.
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub

	' #Cod: <#Posic.Inicial finalFunc#>
	'#Cod#>

#Region "IDisposable Support"
	' Este código foi adicionado por Visual Basic para implementar corretamente o modelo descartável.
	Public Sub Dispose() Implements IDisposable.Dispose
		' Runs the cleanup and keeps the garbage collector from finalizing this object afterwards.
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' Sets the string fields to empty strings and mTipoBanco to -1, which keeps MontaSet and
	''' BuscaChave refusing to run until BDClasse is assigned.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		mcrrCodEmpresa = ""
		mcrrCodLotacao = ""
		mcrrCodCargo = ""
		mcrrDenomGrupamento = ""
		Class_Initialize_VB6()
	End Sub

	' IDisposable
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		' The disposing argument is not checked; both paths drop the recordset and connection
		' references without closing either.
		Class_Terminate_VB6()
	End Sub
#End Region
End Class
