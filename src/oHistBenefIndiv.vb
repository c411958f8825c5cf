' Loads, saves and deletes rows of BNF_HIST_INDIV through an ADO connection supplied by the
' caller, holding one row at a time in private fields. A caller sets BD, optionally TotalSet and
' TipoBanco, fills the key properties, then calls MontaSet; its first row is copied into the
' fields by sMoveDados, and LeProximo copies each following row. Salva, Exclui and LimpaHistBenef
' build SQL text from the same fields, so the key values held at call time decide which rows are
' touched. Outcomes are reported through Retorno instead of raised, with errors passed to
' oErr.CR_TrataErros.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class oHistBenefIndiv
	
	Implements System.IDisposable
	'Dados
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Opened by MontaSet and walked by LeProximo; it stays open between calls until the next
	''' MontaSet or Dispose closes it.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Salva also sets 45 when an update finds no row and 15 when an insert finds the row already
	''' present. Methods do not reset it on entry and GetNroPontos never sets it, so read it right
	''' after the call it belongs to.
	''' </summary>
	Private mvarRetorno As Short 'Retorno do método
	' 0 - OK
	' 1 - Nenhum registro encontrado/EOF
	' 2 - Erro
	Private mvarTotalSet As Boolean
	Private mvarTipoBanco As Short 'Tipo do banco
	' 0 - Oracle
	' 1 - SQL Server
	Private mbhiCodPessoa As Integer
	Private mbhiNroBeneficiario As Short
	''' <summary>
	''' Held as text: sMoveDados stores the database value converted to a string, and the SQL
	''' builders turn it back into a date literal through oLib with TipoBanco.
	''' </summary>
	Private mbhiDataOcorrencia As String
	Private mbhiTipoOcorrencia As Short
	Private mbhiCodBeneficio As String
	Private mbhiCodPlano As String
	Private mbhiNroFaixa As String
	Private mbhiNroPontos As Short
	Private mbhiObservacao As String
	Private mbhiNroPtsUsados As Short
	Private mbhiDenomBenef As String
	Private mbhiDenomPlano As String
	Private mbhiNroFaixaEsp As Short
	Private mbhiTipoBeneficiario As String
	''' <summary>
	''' sMoveDados sets 99 when the column is NULL, while the other numeric fields fall back to 0.
	''' </summary>
	Private mbhiEnquadramento As Short
	Private mbhiDataInclusaoBenef As String
	'UPGRADE_INFO: Evento Initialize elevado a New Class() tiene un nuevo comportamiento. haga clic para obtener más información
	Private Sub Class_Initialize_VB6()
	End Sub
	
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mbhiCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mbhiCodPessoa = Value
		End Set
	End Property
	
	Public Property NroBeneficiario() As Short
		Get
			NroBeneficiario = mbhiNroBeneficiario
		End Get
		Set(ByVal Value As Short)
			mbhiNroBeneficiario = Value
		End Set
	End Property
	
	
	Public Property DataOcorrencia() As String
		Get
			DataOcorrencia = mbhiDataOcorrencia
		End Get
		Set(ByVal Value As String)
			mbhiDataOcorrencia = Value
		End Set
	End Property
	
	Public Property TipoOcorrencia() As Short
		Get
			TipoOcorrencia = mbhiTipoOcorrencia
		End Get
		Set(ByVal Value As Short)
			mbhiTipoOcorrencia = Value
		End Set
	End Property
	
	Public Property CodBeneficio() As String
		Get
			CodBeneficio = mbhiCodBeneficio
		End Get
		Set(ByVal Value As String)
			mbhiCodBeneficio = Value
		End Set
	End Property
	
	Public Property TipoBeneficiario() As String
		Get
			TipoBeneficiario = mbhiTipoBeneficiario
		End Get
		Set(ByVal Value As String)
			mbhiTipoBeneficiario = Value
		End Set
	End Property
	
	
	Public Property CodPlano() As String
		Get
			CodPlano = mbhiCodPlano
		End Get
		Set(ByVal Value As String)
			mbhiCodPlano = Value
		End Set
	End Property
	
	Public Property NroFaixa() As String
		Get
			NroFaixa = mbhiNroFaixa
		End Get
		Set(ByVal Value As String)
			mbhiNroFaixa = Value
		End Set
	End Property
	
	Public Property NroFaixaEsp() As Short
		Get
			NroFaixaEsp = mbhiNroFaixaEsp
		End Get
		Set(ByVal Value As Short)
			mbhiNroFaixaEsp = Value
		End Set
	End Property
	
	Public Property Enquadramento() As Short
		Get
			Enquadramento = mbhiEnquadramento
		End Get
		Set(ByVal Value As Short)
			mbhiEnquadramento = Value
		End Set
	End Property
	
	Public Property NroPontos() As Short
		Get
			NroPontos = mbhiNroPontos
		End Get
		Set(ByVal Value As Short)
			mbhiNroPontos = Value
		End Set
	End Property
	
	Public Property Observacao() As String
		Get
			Observacao = mbhiObservacao
		End Get
		Set(ByVal Value As String)
			mbhiObservacao = Value
		End Set
	End Property
	
	
	Public Property NroPontosUsados() As Short
		Get
			NroPontosUsados = mbhiNroPtsUsados
		End Get
		Set(ByVal Value As Short)
			mbhiNroPtsUsados = Value
		End Set
	End Property
	
	Public Property DenomBenef() As String
		Get
			
			DenomBenef = mbhiDenomBenef
			
		End Get
		Set(ByVal Value As String)
			mbhiDenomBenef = Value
		End Set
	End Property
	
	Public Property DenomPlano() As String
		Get
			DenomPlano = mbhiDenomPlano
			
		End Get
		Set(ByVal Value As String)
			mbhiDenomPlano = Value
		End Set
	End Property
	
	Public Property DataInclusaoBenef() As String
		Get
			DataInclusaoBenef = mbhiDataInclusaoBenef
		End Get
		Set(ByVal Value As String)
			mbhiDataInclusaoBenef = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection switches MontaSet into listing every history row of the
			' person and beneficiary; set TotalSet to False after BD to fetch a single row by its
			' full key.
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
	
	''' <summary>
	''' Passed with the date text to every oLib date formatting call.
	''' </summary>
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	
	''' <summary>
	''' BD must be set first; otherwise a critical message box is shown and Retorno becomes 2. On
	''' success Retorno is 1 when no row matches, or is set by sMoveDados as it loads the first row.
	''' </summary>
	Public Sub MontaSet()
		Dim sSQL As String
		sSQL = ""
		
		If mvarCn Is Nothing Then
			MsgBox6("oHistBenefIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo MontaSet_err
		
		'Destroi o recordset com defult 0 (Client) se preguiça
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		' The joins keep only history rows whose benefit and plan have matching BENEFICIO and
		' BNF_BENEFICIO_PLANO rows for the company in P_EmpBenef.
		sSQL = "SELECT HI.*, B.bnfDenominacao,BP.bnpDenominacao "
		sSQL = sSQL & " FROM BNF_HIST_INDIV HI, BENEFICIO B,BNF_BENEFICIO_PLANO BP"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " bhiCodBeneficio=bnfCodBeneficio"
		' Single quotes are doubled, so A'B is sent as 'A''B' and stays one literal; every quoted
		' key below uses the same Replace.
		sSQL = sSQL & " AND bnfCodEmpresa='" & Replace(P_EmpBenef, "'", "''") & "'"
		sSQL = sSQL & " AND bhiCodBeneficio=bnpCodBeneficio"
		sSQL = sSQL & " AND bhiCodPlano=bnpCodPlano"
		sSQL = sSQL & " AND bnfCodEmpresa=bnpCodEmpresa"
		sSQL = sSQL & " AND bhiCodPessoa = " & mbhiCodPessoa
		sSQL = sSQL & " AND bhiNroBeneficiario= " & mbhiNroBeneficiario
		' Single-row mode filters on the remaining four key columns; list mode adds none and sorts
		' newest first, so the row loaded at once is the latest occurrence.
		If Not mvarTotalSet Then
			sSQL = sSQL & " AND bhiDataOcorrencia = " & oLib.CR_FormatData(mbhiDataOcorrencia, mvarTipoBanco)
			sSQL = sSQL & " AND bhiTipoOcorrencia = " & mbhiTipoOcorrencia
			sSQL = sSQL & " AND bhiCodBeneficio ='" & Replace(mbhiCodBeneficio, "'", "''") & "'"
			sSQL = sSQL & " AND bhiCodPlano ='" & Replace(mbhiCodPlano, "'", "''") & "'"
		Else
			sSQL = sSQL & " ORDER BY bhiDataOcorrencia DESC"
		End If
		
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Missing.Value. Haga clic para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarDset = mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText)
		
		
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
MontaSet_err: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
		Exit Sub
	End Sub
	
	
	''' <summary>
	''' Sums bhiNroPtsUsados over every history row of pCodPess, across all beneficiaries, benefits
	''' and plans; rows holding 3, 5 and NULL give 8, since SUM skips NULL. Returns 0 when the
	''' person has no rows (SUM yields NULL) and after any error, including a total beyond the Short
	''' range, because the result is preset to 0 before the query runs.
	''' </summary>
	Public Function GetNroPontos(ByVal pCodPess As Integer) As Short
		Dim sSQL As String
		Dim rs As ADODB.Recordset
		sSQL = ""
		
		On Error GoTo GetNroPontos_error
		
		GetNroPontos = 0
		
		sSQL = "SELECT Sum(bhiNroPtsUsados) as M FROM BNF_HIST_INDIV"
		sSQL = sSQL & " WHERE bhiCodPessoa = " & pCodPess
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Missing.Value. Haga clic para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		rs = mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText)
		If Not rs.EOF Then
			If Not IsDbNull(rs.Fields("M").Value) Then
				GetNroPontos = rs.Fields("M").Value
			End If
		End If
		
' Reached on success and, through Resume, after an error, so the recordset is closed on both
' paths; the Nothing test covers an Execute that failed.
GetNroPontos_err: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		
		Exit Function
		
GetNroPontos_error: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetNroPontos")
		Resume GetNroPontos_err
	End Function
	
	
	''' <summary>
	''' pModo 1 only inserts, -1 inserts or updates depending on whether the row exists, and any
	''' other value only updates. A missing row with pModo 0 gives Retorno 45 and an existing row
	''' with pModo 1 gives 15, both without writing; otherwise Retorno is 0 after the write or 2 on
	''' error.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim sSQL As String
		Dim rs As ADODB.Recordset
		Dim vModo As Short
		sSQL = ""
		
		On Error GoTo Salva_err
		
		' The lookup uses the same six key columns as the UPDATE and Exclui, so the existence
		' check and the write agree on one row.
		sSQL = "SELECT * FROM BNF_HIST_INDIV"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " bhiCodPessoa = " & mbhiCodPessoa
		sSQL = sSQL & " AND bhiNroBeneficiario= " & mbhiNroBeneficiario
		sSQL = sSQL & " AND bhiDataOcorrencia = " & oLib.CR_FormatData(mbhiDataOcorrencia, mvarTipoBanco)
		sSQL = sSQL & " AND bhiTipoOcorrencia = " & mbhiTipoOcorrencia
		sSQL = sSQL & " AND bhiCodBeneficio ='" & Replace(mbhiCodBeneficio, "'", "''") & "'"
		sSQL = sSQL & " AND bhiCodPlano ='" & Replace(mbhiCodPlano, "'", "''") & "'"
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Missing.Value. Haga clic para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		rs = mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText)
		If rs.EOF Then
			If pModo = 1 Or pModo = -1 Then
				vModo = 1 'Inclusão - ForCE
			Else
				mvarRetorno = 45
				GoTo Salva_fim
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo Salva_fim
			Else
				vModo = 0 'Alteração - Força
			End If
		End If
		
		If vModo = 1 Then
			sSQL = "INSERT INTO BNF_HIST_INDIV("
			sSQL = sSQL & "bhiCodPessoa,"
			sSQL = sSQL & "bhiNroBeneficiario,"
			sSQL = sSQL & "bhiDataOcorrencia,"
			sSQL = sSQL & "bhiTipoOcorrencia,"
			sSQL = sSQL & "bhiCodBeneficio,"
			sSQL = sSQL & "bhiCodPlano,"
			sSQL = sSQL & "bhiNroFaixa,"
			sSQL = sSQL & "bhiNroPontos,"
			sSQL = sSQL & "bhiObservacao,"
			sSQL = sSQL & "bhiNroPtsUsados,"
			sSQL = sSQL & "bhiDenomBenef,"
			sSQL = sSQL & "bhiDenomPlano, bhiNroFaixaEsp, bhiTipoBeneficiario, bhiEnquadramento"
			sSQL = sSQL & ",bhiDataInclusaoBenef"
			sSQL = sSQL & ")"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & mbhiCodPessoa & ","
			sSQL = sSQL & mbhiNroBeneficiario & ","
			' A blank or unset occurrence date is written as NULL; otherwise CR_FormatDataEdit
			' formats it.
			If Trim(mbhiDataOcorrencia) = "" Then
				sSQL = sSQL & "NULL,"
			Else
				sSQL = sSQL & oLib.CR_FormatDataEdit(mbhiDataOcorrencia, mvarTipoBanco, "") & ","
			End If
			sSQL = sSQL & mbhiTipoOcorrencia & ","
			sSQL = sSQL & "'" & Replace(mbhiCodBeneficio, "'", "''") & "',"
			sSQL = sSQL & "'" & Replace(mbhiCodPlano, "'", "''") & "',"
			' Free-text columns pass through oLib.CR_fCheckTexto, while code columns use Replace.
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mbhiNroFaixa) & "',"
			sSQL = sSQL & mbhiNroPontos & ","
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mbhiObservacao) & "',"
			sSQL = sSQL & mbhiNroPtsUsados & ","
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mbhiDenomBenef) & "',"
			sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mbhiDenomPlano) & "',"
			sSQL = sSQL & mbhiNroFaixaEsp & ","
			sSQL = sSQL & "'" & Replace(mbhiTipoBeneficiario, "'", "''") & "',"
			sSQL = sSQL & mbhiEnquadramento
			' Values rejected by IsDate6 are stored as NULL.
			If IsDate6(mbhiDataInclusaoBenef) Then
				sSQL = sSQL & "," & oLib.CR_FormatData(mbhiDataInclusaoBenef, mvarTipoBanco)
			Else
				sSQL = sSQL & ",NULL"
			End If
			sSQL = sSQL & ")"
		Else
			' Only non-key columns are rewritten; the six key columns appear just in the WHERE
			' clause, so changing a key property before Salva targets another row instead of
			' renaming this one.
			sSQL = "UPDATE BNF_HIST_INDIV SET "
			sSQL = sSQL & "bhiNroFaixa ='" & oLib.CR_fCheckTexto(mbhiNroFaixa) & "',"
			sSQL = sSQL & "bhiNroPontos = " & mbhiNroPontos & ","
			sSQL = sSQL & "bhiObservacao ='" & oLib.CR_fCheckTexto(mbhiObservacao) & "',"
			sSQL = sSQL & "bhiNroPtsUsados=" & mbhiNroPtsUsados & ","
			sSQL = sSQL & "bhiDenomBenef='" & oLib.CR_fCheckTexto(mbhiDenomBenef) & "',"
			sSQL = sSQL & "bhiDenomPlano='" & oLib.CR_fCheckTexto(mbhiDenomPlano) & "',"
			sSQL = sSQL & "bhiNroFaixaEsp=" & mbhiNroFaixaEsp & ","
			sSQL = sSQL & "bhiTipoBeneficiario ='" & Replace(mbhiTipoBeneficiario, "'", "''") & "',"
			sSQL = sSQL & "bhiEnquadramento=" & mbhiEnquadramento
			' The update always writes this column, so a value rejected by IsDate6 clears a
			' previously stored date.
			If IsDate6(mbhiDataInclusaoBenef) Then
				sSQL = sSQL & ",bhiDataInclusaoBenef = " & oLib.CR_FormatData(mbhiDataInclusaoBenef, mvarTipoBanco)
			Else
				sSQL = sSQL & ",bhiDataInclusaoBenef = NULL"
			End If
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " bhiCodPessoa = " & mbhiCodPessoa
			sSQL = sSQL & " AND bhiNroBeneficiario = " & mbhiNroBeneficiario
			sSQL = sSQL & " AND bhiDataOcorrencia = " & oLib.CR_FormatData(mbhiDataOcorrencia, mvarTipoBanco)
			sSQL = sSQL & " AND bhiTipoOcorrencia = " & mbhiTipoOcorrencia
			sSQL = sSQL & " AND bhiCodBeneficio ='" & Replace(mbhiCodBeneficio, "'", "''") & "'"
			sSQL = sSQL & " AND bhiCodPlano ='" & Replace(mbhiCodPlano, "'", "''") & "'"
		End If
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Missing.Value. Haga clic para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText + ADODB.ExecuteOptionEnum.adExecuteNoRecords)
		
		' Reached only when the INSERT or UPDATE ran without error.
		mvarRetorno = 0
		
' The lookup recordset stays open during the write and is closed here on each exit, including
' after an error via Resume.
Salva_fim: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		
		Exit Sub
		
Salva_err: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		
		
		
		Resume Salva_fim
	End Sub
	
	''' <summary>
	''' Copies the current row into the private fields; NULL numbers become 0 (Enquadramento 99) and
	''' NULL text becomes an empty string. bhiNroBeneficiario has no NULL test, so a NULL there goes
	''' to the handler with Retorno 2 and the fields before it already updated.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Abort
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		ElseIf mvarDset.EOF Then 
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDbNull(mvarDset.Fields("bhiCodPessoa").Value) Then
			mbhiCodPessoa = 0
		Else
			mbhiCodPessoa = mvarDset.Fields("bhiCodPessoa").Value
		End If
		mbhiNroBeneficiario = mvarDset.Fields("bhiNroBeneficiario").Value
		If IsDbNull(mvarDset.Fields("bhiDataOcorrencia").Value) Then
			mbhiDataOcorrencia = ""
		Else
			mbhiDataOcorrencia = mvarDset.Fields("bhiDataOcorrencia").Value
		End If
		If IsDbNull(mvarDset.Fields("bhiTipoOcorrencia").Value) Then
			mbhiTipoOcorrencia = 0
		Else
			mbhiTipoOcorrencia = mvarDset.Fields("bhiTipoOcorrencia").Value
		End If
		If IsDbNull(mvarDset.Fields("bhiCodBeneficio").Value) Then
			mbhiCodBeneficio = ""
		Else
			mbhiCodBeneficio = mvarDset.Fields("bhiCodBeneficio").Value
		End If
		If IsDbNull(mvarDset.Fields("bhiCodplano").Value) Then
			mbhiCodPlano = ""
		Else
			mbhiCodPlano = mvarDset.Fields("bhiCodplano").Value
		End If
		If IsDbNull(mvarDset.Fields("bhiNroFaixa").Value) Then
			mbhiNroFaixa = ""
		Else
			mbhiNroFaixa = mvarDset.Fields("bhiNroFaixa").Value
		End If
		If IsDbNull(mvarDset.Fields("bhiNroPontos").Value) Then
			mbhiNroPontos = 0
		Else
			mbhiNroPontos = mvarDset.Fields("bhiNroPontos").Value
		End If
		If IsDbNull(mvarDset.Fields("bhiObservacao").Value) Then
			mbhiObservacao = ""
		Else
			mbhiObservacao = mvarDset.Fields("bhiObservacao").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bhiNroPtsUsados").Value) Then
			mbhiNroPtsUsados = 0
		Else
			mbhiNroPtsUsados = mvarDset.Fields("bhiNroPtsUsados").Value
		End If
		
		' Concatenating with an empty string turns NULL into "" without a separate IsDbNull test.
		mbhiDenomBenef = "" & mvarDset.Fields("bhiDenomBenef").Value
		mbhiDenomPlano = "" & mvarDset.Fields("bhiDenomPlano").Value
		
		If IsDbNull(mvarDset.Fields("bhiNroFaixaEsp").Value) Then
			mbhiNroFaixaEsp = 0
		Else
			mbhiNroFaixaEsp = mvarDset.Fields("bhiNroFaixaEsp").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bhiTipoBeneficiario").Value) Then
			mbhiTipoBeneficiario = ""
		Else
			mbhiTipoBeneficiario = mvarDset.Fields("bhiTipoBeneficiario").Value
		End If
		
		If IsDbNull(mvarDset.Fields("bhiEnquadramento").Value) Then
			mbhiEnquadramento = 99
		Else
			mbhiEnquadramento = mvarDset.Fields("bhiEnquadramento").Value
		End If
		
		mbhiDataInclusaoBenef = "" & mvarDset.Fields("bhiDataInclusaoBenef").Value
		
		mvarRetorno = 0
		
' The success path falls through here with Err.Number 0 and ends; after an error, Resume Abort
' clears Err, so the second pass also ends the sub.
Abort: 
		If Err.Number Then
			Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
			mvarRetorno = 2
			Resume Abort
		End If
	End Sub
	
	
	''' <summary>
	''' Deletes the row matching the six key fields, normally those loaded by MontaSet or LeProximo;
	''' Retorno is 0 even when nothing matched.
	''' </summary>
	Public Sub Exclui()
		Dim sSQL As String
		sSQL = ""
		
		On Error GoTo Exclui_err
		
		sSQL = "DELETE FROM BNF_HIST_INDIV"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " bhiCodPessoa = " & mbhiCodPessoa
		sSQL = sSQL & " AND bhiNroBeneficiario= " & mbhiNroBeneficiario
		sSQL = sSQL & " AND bhiDataOcorrencia = " & oLib.CR_FormatData(mbhiDataOcorrencia, mvarTipoBanco)
		sSQL = sSQL & " AND bhiTipoOcorrencia = " & mbhiTipoOcorrencia
		sSQL = sSQL & " AND bhiCodBeneficio ='" & Replace(mbhiCodBeneficio, "'", "''") & "'"
		sSQL = sSQL & " AND bhiCodPlano ='" & Replace(mbhiCodPlano, "'", "''") & "'"
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Missing.Value. Haga clic para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText + ADODB.ExecuteOptionEnum.adExecuteNoRecords)
		
		mvarRetorno = 0
		
		Exit Sub
		
Exclui_err: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
		Exit Sub
	End Sub
	
	''' <summary>
	''' Only CodPessoa is used, so every history row of the person is removed across all
	''' beneficiaries, benefits and plans.
	''' </summary>
	Public Sub LimpaHistBenef()
		Dim sSQL As String
		sSQL = ""
		
		On Error GoTo LimpaHistBenef_err
		
		sSQL = "DELETE FROM BNF_HIST_INDIV"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " bhiCodPessoa = " & mbhiCodPessoa
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Missing.Value. Haga clic para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText + ADODB.ExecuteOptionEnum.adExecuteNoRecords)
		
		mvarRetorno = 0
		
		Exit Sub
		
LimpaHistBenef_err: 
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: LimpaHistBenefício")
		mvarRetorno = 2
		
		Exit Sub
	End Sub
	
	''' <summary>
	''' Retorno 1 marks the end, so callers loop while Retorno is 0. Errors here are suppressed, but
	''' sMoveDados still reports its own through its handler.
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
	''' Text fields start as empty strings so SQL built before any load gets '' literals; the two
	''' date strings are left unset.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mvarCn = Nothing
		mvarDset = Nothing
		mbhiCodBeneficio = ""
		mbhiCodPlano = ""
		mbhiNroFaixa = ""
		mbhiObservacao = ""
		mbhiDenomBenef = ""
		mbhiDenomPlano = ""
		mbhiTipoBeneficiario = ""
		Class_Initialize_VB6()
	End Sub
	
	' redefine el procedimiento Terminate
	Private Sub Class_Terminate_VB6()
		' Close errors are ignored; only the recordset is released, and the connection assigned
		' through BD is left open.
		On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' The disposing flag is not consulted; a second call finds mvarDset already Nothing and closes
	''' nothing.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
