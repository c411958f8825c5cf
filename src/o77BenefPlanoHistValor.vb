' Keeps one row of the BNF_PLANO_HIST_VALOR table (company, benefit, plan, competencia,
' beneficiary type and band number as the key, with value, age range, company percentage and
' points) in private fields, and reads, inserts, updates and deletes it over an ADO connection
' given through BD. MontaSet or MontaSetGeral opens a result set held in mvarDset and copies its
' first row into the fields through sMoveDados; LeProximo then moves through the remaining rows
' the same way. Salva, Exclui and ExcluiCompetencia build their WHERE clauses from whatever the
' key fields hold at the time, so after a load they act on the current row. Most methods report
' through Retorno rather than by raising errors.
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class o77BenefPlanoHistValor
	Implements IDisposable
	
	''' <summary>
	''' Connection set through BD and used by every query; only MontaSet and MontaSetGeral check
	''' that it has been set before using it.
	''' </summary>
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' The open result set shared by MontaSet, MontaSetGeral, LeProximo and sMoveDados; a new load
	''' closes the previous one first, so only one is open at a time.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Status of the last operation: 0 success, 1 no row or end of the result set, 2 error, 15
	''' insert refused because the key already exists, 45 update refused because the key does not
	''' exist.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarTipoBanco As Short
	''' <summary>
	''' These key fields, together with mbpvCompetencia, identify one row. sMoveDados overwrites
	''' them with each loaded row's values.
	''' </summary>
	Private mbpvCodEmpresa As String
	Private mbpvCodBeneficio As String
	Private mbpvCodPlano As String
	Private mbpvTipoBeneficiario As String
	Private mbpvNroFaixa As Short
	Private mbpvValor As Double
	Private mbpvIdadeInicial As Short
	Private mbpvIdadeLimite As Short
	Private mbpvPercEmpresa As Single
	Private mbpvNroPontos As Short
	''' <summary>
	''' Filled only by GetNome, and only one of the two names per call.
	''' </summary>
	Private mvarNomeBeneficio As String
	Private mvarNomePlano As String
	Private mbpvCompetencia As Integer
	
	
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
	
	
	Public Property Competencia() As Integer
		Get
			Competencia = mbpvCompetencia
		End Get
		Set(ByVal Value As Integer)
			mbpvCompetencia = Value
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
	
	
	''' <summary>
	''' Setting the connection also sets mvarTotalSet to True.
	''' </summary>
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
	
	
	''' <summary>
	''' Returns the next free band number for the current company, benefit, plan, beneficiary type
	''' and competencia, worked out as MAX plus one. For example, existing bands 1, 2 and 3 give 4.
	''' It reports failure by returning -1 and does not change Retorno.
	''' </summary>
	Public Function GetProximaFaixa() As Short
		'variável para a instrução SQL
		Dim lngSql As String
		
		Dim ObjRs As ADODB.Recordset
		
		
		On Error GoTo LerErro
		
		lngSql = ""
		lngSql = "SELECT Max(bpvNroFaixa) as M FROM BNF_PLANO_HIST_VALOR"
		
		lngSql = lngSql & " WHERE "
		lngSql = lngSql & " bpvCodEmpresa ='" & fTrataAspas(mbpvCodEmpresa) & "'"
		lngSql = lngSql & " AND bpvCodBeneficio ='" & fTrataAspas(mbpvCodBeneficio) & "'"
		lngSql = lngSql & " AND bpvCodPlano ='" & fTrataAspas(mbpvCodPlano) & "'"
		lngSql = lngSql & " AND bpvTipoBeneficiario ='" & fTrataAspas(mbpvTipoBeneficiario) & "'"
		lngSql = lngSql & " AND bpvCompetencia =" & CStr(mbpvCompetencia)
		
		
		
		ObjRs = mvarCn.Execute(lngSql, , 0)
		
		
		' MAX over no matching rows gives a single NULL row rather than no row, so the DBNull
		' branch is the usual way a first band gets number 1.
		If ObjRs.EOF Then
			GetProximaFaixa = 1
		ElseIf IsDBNull(ObjRs.Fields("M").Value) Then 
			GetProximaFaixa = 1
		Else 
			GetProximaFaixa = ObjRs.Fields("M").Value + 1
		End If
		
' Reached on success and, through Resume, after an error. If Execute itself failed, ObjRs is still
' Nothing and the close is skipped.
FechaArquivo: 
		
		If Not (ObjRs Is Nothing) Then
			ObjRs.Close()
		End If
		ObjRs = Nothing
		Exit Function
		
LerErro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetProximaFaixa")
		GetProximaFaixa = -1
		Resume FechaArquivo
	End Function
	
	''' <summary>
	''' Loads rows for the current company, benefit, plan and competencia. pModo 1 loads every band
	''' of the current beneficiary type ordered by band, pModo 2 loads only the current band, and
	''' any other value loads all types ordered by type and then band. The first row is copied into
	''' the fields.
	''' </summary>
	Public Sub MontaSet(ByVal pModo As Short)
		Dim lngSql As String
		
		If mvarCn Is Nothing Then
			MsgBox6("oPlanoValor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		On Error GoTo LerErro
		
		' Closes the earlier result set so LeProximo cannot keep walking stale rows.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		lngSql = "SELECT * FROM BNF_PLANO_HIST_VALOR"
		
		lngSql = lngSql & " WHERE "
		lngSql = lngSql & " bpvCodEmpresa ='" & fTrataAspas(mbpvCodEmpresa) & "'"
		lngSql = lngSql & " AND bpvCodBeneficio ='" & fTrataAspas(mbpvCodBeneficio) & "'"
		lngSql = lngSql & " AND bpvCodPlano ='" & fTrataAspas(mbpvCodPlano) & "'"
		lngSql = lngSql & " AND bpvCompetencia =" & CStr(mbpvCompetencia)
		
		
		If pModo = 1 Then 
			lngSql = lngSql & " AND bpvTipoBeneficiario ='" & fTrataAspas(mbpvTipoBeneficiario) & "'"
			lngSql = lngSql & " ORDER BY bpvNroFaixa"
		ElseIf pModo = 2 Then 
			lngSql = lngSql & " AND bpvTipoBeneficiario ='" & fTrataAspas(mbpvTipoBeneficiario) & "'"
			lngSql = lngSql & " AND bpvNroFaixa = " & CStr(mbpvNroFaixa)
		Else 
			lngSql = lngSql & " ORDER BY bpvTipoBeneficiario,bpvNroFaixa"
		End If
		
		mvarDset = mvarCn.Execute(lngSql, , 0)
		
		' With no rows, Retorno becomes 1, the fields keep their earlier values and the empty
		' result set stays in mvarDset.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		Exit Sub
		
LerErro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Like MontaSet but drops the plan filter: it loads every plan's rows for the current company,
	''' benefit and competencia, ordered by plan, type and band. CodPlano therefore changes as
	''' LeProximo moves from row to row.
	''' </summary>
	Public Sub MontaSetGeral()
		Dim lngSql As String
		
		If mvarCn Is Nothing Then
			MsgBox6("oPlanoValor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		
		On Error GoTo LerErro
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		lngSql = "SELECT * FROM BNF_PLANO_HIST_VALOR"
		
		lngSql = lngSql & " WHERE "
		lngSql = lngSql & " bpvCodEmpresa ='" & fTrataAspas(mbpvCodEmpresa) & "'"
		lngSql = lngSql & " AND bpvCodBeneficio ='" & fTrataAspas(mbpvCodBeneficio) & "'"
		lngSql = lngSql & " AND bpvCompetencia =" & CStr(mbpvCompetencia)
		lngSql = lngSql & " ORDER BY bpvCodPlano, bpvTipoBeneficiario,bpvNroFaixa"
		
		mvarDset = mvarCn.Execute(lngSql, , 0)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		Exit Sub
		
LerErro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Looks up a display name from the parameters alone, ignoring the object's fields. pTipo 0
	''' reads the benefit name by company and benefit only; any other value reads the plan name from
	''' BNF_BENEFICIO_HIST_PLANO, which also matches plan and competencia.
	''' </summary>
	Public Sub GetNome(ByVal pEmp As String, ByVal pCodBnf As String, ByVal pCodPln As String, ByVal pTipo As Short, ByVal pCompetencia As Integer)
		'variável para a instrução SQL
		Dim lngSql As String
		
		Dim ObjRs As ADODB.Recordset
		
		On Error GoTo LerErro
		
		lngSql = ""
		' Both names are cleared first, so a missing row or an error leaves them empty instead of
		' keeping an earlier lookup's names.
		mvarNomeBeneficio = ""
		mvarNomePlano = ""
		If pTipo = 0 Then
			lngSql = "SELECT bnfDenominacao FROM BENEFICIO "
			lngSql = lngSql & " WHERE bnfCodEmpresa='" & fTrataAspas(pEmp) & "'"
			lngSql = lngSql & " AND bnfCodBeneficio='" & fTrataAspas(pCodBnf) & "'"
		Else
			lngSql = "SELECT bnpDenominacao FROM BNF_BENEFICIO_HIST_PLANO"
			lngSql = lngSql & " WHERE bnpCodEmpresa='" & fTrataAspas(pEmp) & "'"
			lngSql = lngSql & " AND bnpCodBeneficio='" & fTrataAspas(pCodBnf) & "'"
			lngSql = lngSql & " AND bnpCodPlano='" & fTrataAspas(pCodPln) & "'"
			lngSql = lngSql & " AND bnpCompetencia=" & CStr(pCompetencia)
		End If
		
		ObjRs = mvarCn.Execute(lngSql, , 0)
		
		
		If Not ObjRs.EOF Then
			If pTipo = 0 Then 
				mvarNomeBeneficio = ObjRs.Fields("bnfDenominacao").Value
				mvarNomePlano = ""
			Else 
				mvarNomeBeneficio = ""
				mvarNomePlano = ObjRs.Fields("bnpDenominacao").Value
			End If
		End If
FechaArquivo: 
		
		If Not (ObjRs Is Nothing) Then
			ObjRs.Close()
		End If
		ObjRs = Nothing
		Exit Sub
		
LerErro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetNome")
		mvarNomeBeneficio = ""
		mvarNomePlano = ""
		Resume FechaArquivo
	End Sub
	
	''' <summary>
	''' pModo 1 inserts and any other value updates. In both cases it first checks whether the full
	''' six-column key exists: an insert needs it absent and an update needs it present. Retorno
	''' becomes 0 only after the write runs.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'variável para a instrução SQL
		Dim lngSql As String
		
		Dim ObjRs As ADODB.Recordset
		
		Dim pExecuteInsert As Short
		
		On Error GoTo LerErro
		
		' This SELECT only tests for existence; its columns are never read.
		lngSql = "SELECT * FROM BNF_PLANO_HIST_VALOR"
		
		lngSql = lngSql & " WHERE "
		lngSql = lngSql & " bpvCodEmpresa ='" & fTrataAspas(mbpvCodEmpresa) & "'"
		lngSql = lngSql & " AND bpvCodBeneficio ='" & fTrataAspas(mbpvCodBeneficio) & "'"
		lngSql = lngSql & " AND bpvCodPlano ='" & fTrataAspas(mbpvCodPlano) & "'"
		lngSql = lngSql & " AND bpvCompetencia =" & CStr(mbpvCompetencia)
		
		lngSql = lngSql & " AND bpvTipoBeneficiario ='" & fTrataAspas(mbpvTipoBeneficiario) & "'"
		lngSql = lngSql & " AND bpvNroFaixa = " & CStr(mbpvNroFaixa)
		
		
		ObjRs = mvarCn.Execute(lngSql, , 0)
		
		If ObjRs.EOF Then
			If pModo = 1 Then
				pExecuteInsert = 1
			Else
				mvarRetorno = 45
				GoTo FechaArquivo
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo FechaArquivo
			Else
				pExecuteInsert = 0
			End If
		End If
		
		If pExecuteInsert = 1 Then 
			lngSql = "INSERT INTO BNF_PLANO_HIST_VALOR("
			lngSql = lngSql & "bpvCodEmpresa,"
			lngSql = lngSql & "bpvCodBeneficio,"
			lngSql = lngSql & "bpvCodPlano,"
			lngSql = lngSql & "bpvCompetencia,"
			lngSql = lngSql & "bpvTipoBeneficiario,"
			lngSql = lngSql & "bpvNroFaixa,"
			lngSql = lngSql & "bpvValor,"
			lngSql = lngSql & "bpvIdadeInicial,"
			lngSql = lngSql & "bpvIdadeLimite,"
			lngSql = lngSql & "bpvPercEmpresa,"
			lngSql = lngSql & "bpvNroPontos)"
			lngSql = lngSql & " VALUES ("
			lngSql = lngSql & "'" & fTrataAspas(mbpvCodEmpresa) & "',"
			lngSql = lngSql & "'" & fTrataAspas(mbpvCodBeneficio) & "',"
			lngSql = lngSql & "'" & fTrataAspas(mbpvCodPlano) & "',"
			lngSql = lngSql & CStr(mbpvCompetencia) & ","
			lngSql = lngSql & "'" & fTrataAspas(mbpvTipoBeneficiario) & "',"
			lngSql = lngSql & CStr(mbpvNroFaixa) & ","
			' Valor and PercEmpresa go through CR_DesformatVlr as strings before being put into
			' the SQL text, while the integer fields are put in with CStr directly.
			lngSql = lngSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mbpvValor)) & ","
			lngSql = lngSql & CStr(mbpvIdadeInicial) & ","
			lngSql = lngSql & CStr(mbpvIdadeLimite) & ","
			lngSql = lngSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mbpvPercEmpresa)) & ","
			lngSql = lngSql & CStr(mbpvNroPontos) & ")"
		Else 
			' Only the non-key columns are changed; the key columns are used only in the WHERE
			' clause, so an update can never move a row to another key.
			lngSql = "UPDATE BNF_PLANO_HIST_VALOR SET "
			lngSql = lngSql & "bpvValor = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mbpvValor)) & ","
			lngSql = lngSql & "bpvIdadeInicial = " & CStr(mbpvIdadeInicial) & ","
			lngSql = lngSql & "bpvIdadeLimite = " & CStr(mbpvIdadeLimite) & ","
			lngSql = lngSql & "bpvPercEmpresa=" & CR77Lib.oLib.CR_DesformatVlr(CStr(mbpvPercEmpresa)) & ","
			lngSql = lngSql & "bpvNroPontos=" & CStr(mbpvNroPontos)
			lngSql = lngSql & " WHERE "
			lngSql = lngSql & " bpvCodEmpresa ='" & fTrataAspas(mbpvCodEmpresa) & "'"
			lngSql = lngSql & " AND bpvCodBeneficio ='" & fTrataAspas(mbpvCodBeneficio) & "'"
			lngSql = lngSql & " AND bpvCodPlano ='" & fTrataAspas(mbpvCodPlano) & "'"
			lngSql = lngSql & " AND bpvCompetencia =" & CStr(mbpvCompetencia)
			lngSql = lngSql & " AND bpvTipoBeneficiario ='" & fTrataAspas(mbpvTipoBeneficiario) & "'"
			lngSql = lngSql & " AND bpvNroFaixa = " & CStr(mbpvNroFaixa)
		End If
		
		mvarCn.Execute(lngSql, , -1)
		
		mvarRetorno = 0
		
' Reached also after an error, and directly for Retorno 15 or 45.
FechaArquivo: 
		
		If Not (ObjRs Is Nothing) Then
			ObjRs.Close()
		End If
		ObjRs = Nothing
		Exit Sub
		
LerErro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume FechaArquivo
	End Sub
	
	''' <summary>
	''' Copies the current row of mvarDset into the fields. A NULL string column becomes "" and a
	''' NULL number becomes 0; Valor and PercEmpresa pass through CR_fFormataValor. On success
	''' Retorno becomes 0, which tells callers of MontaSet and LeProximo that a row was loaded.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo LerErro
		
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
		
		If IsDBNull(mvarDset.Fields("bpvCompetencia").Value) Then
			mbpvCompetencia = 0
		Else
			mbpvCompetencia = mvarDset.Fields("bpvCompetencia").Value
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
		
		
		' The concatenation makes a string that is then converted to Short: a value of 5 gives
		' "05", which becomes 5, and a NULL column gives "0", which becomes 0.
		mbpvNroPontos = 0 & mvarDset.Fields("bpvNroPontos").Value
		
		mvarRetorno = 0
		
		Exit Sub
		
LerErro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the single row matching the full current key. Retorno is 0 even if no row matched.
	''' </summary>
	Public Sub Exclui()
		Dim lngSql As String
		
		On Error GoTo LerErro
		
		lngSql = "DELETE FROM BNF_PLANO_HIST_VALOR"
		
		lngSql = lngSql & " WHERE "
		lngSql = lngSql & " bpvCodEmpresa ='" & fTrataAspas(mbpvCodEmpresa) & "'"
		lngSql = lngSql & " AND bpvCodBeneficio ='" & fTrataAspas(mbpvCodBeneficio) & "'"
		lngSql = lngSql & " AND bpvCodPlano ='" & fTrataAspas(mbpvCodPlano) & "'"
		lngSql = lngSql & " AND bpvCompetencia = " & CStr(mbpvCompetencia)
		
		lngSql = lngSql & " AND bpvTipoBeneficiario ='" & fTrataAspas(mbpvTipoBeneficiario) & "'"
		lngSql = lngSql & " AND bpvNroFaixa = " & CStr(mbpvNroFaixa)
		
		mvarCn.Execute(lngSql, , -1)
		
		mvarRetorno = 0
		
		Exit Sub
		
LerErro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	
	''' <summary>
	''' Deletes every row for the current company, benefit and competencia across all plans,
	''' beneficiary types and bands; CodPlano, TipoBeneficiario and NroFaixa are ignored.
	''' </summary>
	Public Sub ExcluiCompetencia()
		Dim lngSql As String
		
		On Error GoTo LerErro
		
		lngSql = "DELETE FROM BNF_PLANO_HIST_VALOR"
		
		lngSql = lngSql & " WHERE "
		lngSql = lngSql & " bpvCodEmpresa ='" & fTrataAspas(mbpvCodEmpresa) & "'"
		lngSql = lngSql & " AND bpvCodBeneficio ='" & fTrataAspas(mbpvCodBeneficio) & "'"
		lngSql = lngSql & " AND bpvCompetencia = " & CStr(mbpvCompetencia)
		
		
		mvarCn.Execute(lngSql, , -1)
		
		mvarRetorno = 0
		
		Exit Sub
		
LerErro: 
		
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Moves to the next row and loads it. Callers loop while Retorno is 0 after MontaSet. Because
	''' of On Error Resume Next, an error from MoveNext or EOF is skipped rather than setting
	''' Retorno to 2.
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
				Call sMoveDados()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Doubles single quotes so that text can sit inside a quoted SQL literal, for example A'B
	''' becomes A''B.
	''' </summary>
	Private Function fTrataAspas(ByVal pValor As String) As String
		fTrataAspas = Replace(pValor, "'", "''")
	End Function
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes any result set still open; it runs through Dispose and ignores errors, such as one
	''' from a result set that is already closed.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	''' <summary>
	''' The string fields start as "" so the property Gets return an empty string rather than
	''' Nothing before any load.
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
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is not checked; both paths run the same cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
