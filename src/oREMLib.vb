' Runs read-only payroll lookups over a shared ADO connection, turning whether rows match, or the
' first matching row's value, into a String or Boolean. The caller sets REM_Cnx first.
' REM_CodEmpTabela feeds the table and folha-name lookups, and REM_TpBanco feeds the queries that
' put a date into SQL; all three are kept in private fields read by every later call. Each
' function sends its errors to a handler that sets a fallback result and resumes at a label that
' closes whatever recordset was opened.
Option Strict Off
Option Explicit On

Friend Class oREMLib
	'===========================================================================================
	' Esta classe contém as procedures que são executadas sobre objetos da tabela.
	'
	' Observação: Deve ser utilizada juntamente com o objeto oR99LibDaoADO, usando a propriedade
	'             REM_Cnx.
	'===========================================================================================
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Only read back through REM_CodEmpresa; the lookups below take their company code as the pEmp
	''' argument instead.
	''' </summary>
	Private mvarCodEmpresa As String = ""
	''' <summary>
	''' Company code used by REM_fExisteTabelaBen, REM_fExisteTabela and REM_fGetNomeTpFolha in
	''' place of a pEmp argument, so REM_CodEmpTabela must be set before calling them.
	''' </summary>
	Private mvarCodEmpTab As String = ""
	''' <summary>
	''' Database type handed to CR77Lib.oLib.CR_FormatData whenever a date is placed in SQL; it
	''' stays 0 until REM_TpBanco assigns it.
	''' </summary>
	Private mvarTipoBanco As Short
	
	Public WriteOnly Property REM_TpBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	
	'---------------- PROPRIEDADES GERAIS --------------------
	Public Property REM_Cnx() As ADODB.Connection
		Get
			REM_Cnx = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Every query runs through this connection; if it was never set, Execute raises an
			' error and each function returns its handler's fallback value.
			mvarCn = Value
		End Set
	End Property
	
	Public Property REM_CodEmpresa() As String
		Get
			REM_CodEmpresa = mvarCodEmpresa
		End Get
		Set(ByVal Value As String)
			mvarCodEmpresa = Value
		End Set
	End Property
	
	Public WriteOnly Property REM_CodEmpTabela() As String
		Set(ByVal Value As String)
			mvarCodEmpTab = Value
		End Set
	End Property
	
	
	'----------------------------------------------------------------------------------
	' Retorna se o código da rubrica informada é de uma rubrica Fixa
	' Retorna '*' se houver mais de uma opção, caso contrário retorna a opção escolhida
	'----------------------------------------------------------------------------------
	Public Function REM_fExistePadraoRFix(ByVal pEmp As String, ByVal pcdRub As Short, ByVal pOrdem As Short) As String
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		Dim ctrOpcao As Integer
		Dim vAuxOpcao As String
		
		On Error GoTo ErrorHandler
		
		' The result depends on how many different rfxMatrizAcesso values the matching rows carry.
		SQL = "SELECT rfxMatrizAcesso FROM RUBRICA_FIXA"
		' Single quotes in text arguments are doubled before the value goes inside a SQL literal,
		' a pattern repeated in every query here; numeric arguments are concatenated as they are.
		SQL = SQL & " WHERE rfxCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
		SQL = SQL & " AND rfxCodigoRubrica=" & pcdRub
		SQL = SQL & " AND rfxNroRubSequencial=" & pOrdem
		
		rs = mvarCn.Execute(SQL)
		
		ctrOpcao = 0
		REM_fExistePadraoRFix = ""
		vAuxOpcao = ""
		
		' The counter goes up each time a row's value differs from the previous row's, the first
		' row being compared with an empty string. Rows A, A give a count of 1 and return A; rows
		' A, A, B give 2. With no ORDER BY, rows A, B, A give 3, which still ends in "*".
		While Not rs.EOF
			If rs("rfxMatrizAcesso").Value <> vAuxOpcao Then
				ctrOpcao = ctrOpcao + 1
				vAuxOpcao = rs("rfxMatrizAcesso").Value
			End If
			REM_fExistePadraoRFix = rs("rfxMatrizAcesso").Value
			rs.MoveNext()
		End While
		
		' More than one value means there is no single pattern, so the marker "*" replaces the
		' last value read.
		If ctrOpcao > 1 Then
			REM_fExistePadraoRFix = "*"
		End If
		
TrataAgain: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
' Any failure, such as an unset connection, returns an empty string, which is also the no-rows
' result.
ErrorHandler: 
		REM_fExistePadraoRFix = ""
		Resume TrataAgain
	End Function
	
	'------------------------------------
	' Retorna a existencia de uma tabela
	'-----------------------------------
	Public Function REM_fExisteTabelaBen(ByVal pCodTab As String) As String
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		
		On Error GoTo ErrorHandler
		
		' Looks up the header of a benefits table for the company in mvarCodEmpTab rather than a
		' passed-in company.
		SQL = "SELECT bthDenominacao FROM BNF_TABELA_HEADER " & " WHERE bthCodEmpresa= '" & Replace(mvarCodEmpTab, "'", "''") & "'"
		
		SQL = SQL & " AND bthCodTabela ='" & Replace(pCodTab, "'", "''") & "'"
		
		rs = mvarCn.Execute(SQL)
		
		If rs.EOF Then
			REM_fExisteTabelaBen = ""
		Else
			' The denomination doubles as the existence result: empty when no row matches, the
			' table's name otherwise.
			REM_fExisteTabelaBen = "" & rs("bthDenominacao").Value
		End If
		
TrataAgain: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		REM_fExisteTabelaBen = ""
		Resume TrataAgain
	End Function
	
	'------------------------------------
	' Retorna a existencia de uma tabela
	'-----------------------------------
	Public Function REM_fExisteTabela(ByVal pCodTab As String) As String
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		
		On Error GoTo ErrorHandler
		
		' Same lookup as REM_fExisteTabelaBen, but against TABELA_HEADER and its tab-prefixed
		' columns.
		SQL = "SELECT tabDenominacao FROM TABELA_HEADER " & " WHERE tabCodEmpresa= '" & Replace(mvarCodEmpTab, "'", "''") & "'"
		
		SQL = SQL & " AND tabCodTabela ='" & Replace(pCodTab, "'", "''") & "'"
		
		rs = mvarCn.Execute(SQL)
		
		If rs.EOF Then
			REM_fExisteTabela = ""
		Else
			REM_fExisteTabela = "" & rs("tabDenominacao").Value
		End If
		
TrataAgain: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		REM_fExisteTabela = ""
		Resume TrataAgain
	End Function
	
	
	'--------------------------------------------------------------
	' Retorna a quitação do período aquisitivo de uma pessoa
	'--------------------------------------------------------------
	Public Function REM_fPerAqsQuitado(ByVal pCodPess As Integer, ByVal pDtInIAqs As Object) As Boolean
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		
		On Error GoTo ErrorHandler
		' False is the starting result and also the error result.
		REM_fPerAqsQuitado = False
		
		SQL = "SELECT hfaDiasSaldo "
		SQL = SQL & " FROM HIST_FERIAS_AQS "
		SQL = SQL & " WHERE hfaCodPessoa=" & pCodPess
		' The date argument is turned into a string and formatted for the database type in
		' mvarTipoBanco before being compared with the period start.
		SQL = SQL & " AND hfaInicPerAquisitivo=" & CR77Lib.oLib.CR_FormatData(CStr(pDtInIAqs), mvarTipoBanco)
		
		rs = mvarCn.Execute(SQL)
		
		' Only the first matching row is checked. A balance of 0 days means paid off, and a period
		' with no history row also counts as paid off; any other balance leaves False.
		If Not rs.EOF Then
			If CR77Lib.oLib.CR_fFormataValor(rs("hfaDiasSaldo").Value) = 0 Then
				REM_fPerAqsQuitado = True
			End If
		Else
			REM_fPerAqsQuitado = True
		End If
		
TrataAgain: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		REM_fPerAqsQuitado = False
		Resume TrataAgain
	End Function
	
	'-----------------------------------------------------
	' Retorna se existir cálculo para a pessoa/Tipo Folha
	' no databse compet informada.
	' Caso esteja sendo feit uma busca com intervalo, os
	' parâmetros pCompet e pCompetFinal conterão
	' respectivamente os databases compet inicial e final do
	' intervalo de busca
	'-----------------------------------------------------
	Public Function REM_fTemCalculo(ByVal pEmp As String, ByVal pCodPess As Integer, ByVal pCompet As Integer, ByVal pTpFolha As Short, Optional ByVal pTpBusca As Short = 0, Optional ByVal pCompetFinal As Integer = 0) As Boolean
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		Dim TpCarac As Short
		Dim TpBusca As Short
		
		On Error GoTo ErrorHandler
		
		' TpBusca 0 looks up a single competence; any other value searches a range.
		If VBLibrary.VB6VariantMethods.IsMissing6(pTpBusca) Then
			TpBusca = 0
		Else
			TpBusca = pTpBusca
		End If
		
		' Folha type 1 is matched with characteristic 3, and every other type with characteristic
		' 0; this filter applies only to the single-competence search.
		If pTpFolha = 1 Then
			TpCarac = 3
		Else
			TpCarac = 0
		End If
		
		SQL = "SELECT finCodPessoa FROM TIPOFOLHA,FICHAFINANC_DETALHE"
		SQL = SQL & " WHERE tflTipoFolha=" & pTpFolha
		SQL = SQL & " AND tflCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
		SQL = SQL & " AND finTipoFolha=tflCodFolha"
		' Example: pTpBusca=1, pCompet=10, pCompetFinal=12 matches competences 10 to 12 inclusive,
		' with no characteristic filter.
		If TpBusca = 0 Then
			SQL = SQL & " AND finDataCompet=" & pCompet
			SQL = SQL & " AND finCaracFolha=" & TpCarac
		Else
			SQL = SQL & " AND finDataCompet >=" & pCompet
			SQL = SQL & " AND finDataCompet <=" & pCompetFinal
		End If
		SQL = SQL & " AND finCodPessoa=" & pCodPess
		
		rs = mvarCn.Execute(SQL)
		
		If rs.EOF Then
			REM_fTemCalculo = False
		Else
			REM_fTemCalculo = True
		End If
		
TrataAgain: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		' After reporting the error, the function returns True, so a failed check is treated as if
		' a calculation exists.
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Verificação de Exclusão")
		REM_fTemCalculo = True
		Resume TrataAgain
	End Function
	
	'-----------------------------------------------------
	' Retorna se existir cálculo de férias para a pessoa/Tipo Folha,
	' data início férias e compet informadas
	'-----------------------------------------------------
	Public Function REM_fTemCalculoFerias(ByVal pEmp As String, ByVal pCodPess As Integer, ByVal pCompet As Integer, ByVal pTpFolha As Short, ByVal pDtInFerias As Object) As Boolean
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		
		On Error GoTo ErrorHandler
		
		SQL = "SELECT finCodPessoa FROM TIPOFOLHA,FICHAFINANC_DETALHE"
		SQL = SQL & " WHERE tflTipoFolha=" & pTpFolha
		SQL = SQL & " AND tflCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
		SQL = SQL & " AND finTipoFolha=tflCodFolha"
		SQL = SQL & " AND finDataCompet=" & pCompet
		' Matches the vacation start date, formatted for mvarTipoBanco, against the detail's
		' validity start, within one competence.
		SQL = SQL & " AND finDtInicVigencia=" & CR77Lib.oLib.CR_FormatData(CStr(pDtInFerias), mvarTipoBanco)
		' Only detail rows with characteristic 3 count.
		SQL = SQL & " AND finCaracFolha=3"
		SQL = SQL & " AND finCodPessoa=" & pCodPess
		
		rs = mvarCn.Execute(SQL)
		
		If rs.EOF Then
			REM_fTemCalculoFerias = False
		Else
			REM_fTemCalculoFerias = True
		End If
		
TrataAgain: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		' As in REM_fTemCalculo, an error reports and then returns True.
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Verificação de Cálculo Férias")
		REM_fTemCalculoFerias = True
		Resume TrataAgain
	End Function
	
	'--------------------------------------------------------------
	' Retorna se existir cálculo de licença prêmio para a pessoa,
	' compet e tipo de folha informados
	'--------------------------------------------------------------
	Public Function REM_fTemCalculoLicPremio(ByVal pEmp As String, ByVal pCodPess As Integer, ByVal pCompet As Integer) As Boolean
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		Dim rs2 As ADODB.Recordset
		
		On Error GoTo ErrorHandler
		
		'Licença Prêmio está sendo calculada, atualmente, em folha Complementar
		SQL = "SELECT finCodPessoa FROM TIPOFOLHA,FICHAFINANC_DETALHE"
		' First checks folha type 2, the complementary folha.
		SQL = SQL & " WHERE tflTipoFolha = 2"
		SQL = SQL & " AND tflCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
		SQL = SQL & " AND finTipoFolha=tflCodFolha"
		SQL = SQL & " AND finDataCompet=" & pCompet
		SQL = SQL & " AND finCaracFolha=3"
		SQL = SQL & " AND finCodPessoa=" & pCodPess
		
		rs = mvarCn.Execute(SQL)
		
		' False stays the result only when neither query finds a row.
		REM_fTemCalculoLicPremio = False
		
		If Not rs.EOF Then
			REM_fTemCalculoLicPremio = True
		Else
			'Ainda pode estar sendo calculada na folha mensal
			SQL = "SELECT finCodPessoa FROM TIPOFOLHA,FICHAFINANC_DETALHE"
			' Falls back to folha type 1 with the same competence, characteristic and person
			' filters.
			SQL = SQL & " WHERE tflTipoFolha = 1"
			SQL = SQL & " AND tflCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
			SQL = SQL & " AND finTipoFolha=tflCodFolha"
			SQL = SQL & " AND finDataCompet=" & pCompet
			SQL = SQL & " AND finCaracFolha=3"
			SQL = SQL & " AND finCodPessoa=" & pCodPess
			
			' The second query uses its own recordset; both recordsets are closed at the exit.
			rs2 = mvarCn.Execute(SQL)
			If Not rs2.EOF Then
				REM_fTemCalculoLicPremio = True
			End If
		End If
		
TrataAgain: 
		' rs2 is only opened when the first query finds nothing, so each recordset is checked
		' before closing.
		If Not rs Is Nothing Then rs.Close()
		If Not rs2 Is Nothing Then rs2.Close()
		rs = Nothing
		rs2 = Nothing
		Exit Function
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Verificação de Cálculo com Licença Prêmio")
		REM_fTemCalculoLicPremio = True
		Resume TrataAgain
	End Function
	
	'------------------------------------------------
	' Retorna se existir cálculo mensal para a pessoa
	' e databasecompet informadas
	'-----------------------------------------------
	Public Function REM_fTemCalculoMensal(ByVal pEmp As String, ByVal pCodPess As Integer, ByVal pDataCompet As Integer) As Boolean
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		
		On Error GoTo ErrorHandler
		
		' Reads the header table through a join on fihTipoFolhaSecund, limited to folha type 0
		' folhas flagged as consolidating, characteristic 0, for one person and competence.
		SQL = "SELECT fihCodPessoa, fihDataCompet FROM TIPOFOLHA,FICHAFINANC_HEADER"
		SQL = SQL & " WHERE tflTipoFolha=0"
		SQL = SQL & " AND tflFolhaConsolidadora = 1"
		SQL = SQL & " AND tflCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
		SQL = SQL & " AND fihTipoFolhaSecund=tflCodFolha"
		SQL = SQL & " AND fihCodPessoa=" & pCodPess
		SQL = SQL & " AND fihDataCompet=" & pDataCompet
		SQL = SQL & " AND fihCaracFolha=0"
		
		rs = mvarCn.Execute(SQL)
		
		If rs.EOF Then
			REM_fTemCalculoMensal = False
		Else
			REM_fTemCalculoMensal = True
			pDataCompet = rs("fihDataCompet").Value
		End If
		
TrataAgain: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Verificação de Cálculo Mensal")
		' An error returns True, like the other calculation checks.
		REM_fTemCalculoMensal = True
		Resume TrataAgain
	End Function
	
	'-----------------------------------------------------
	' Retorna se existir cálculo de rescisão para a pessoa
	' e tipo de folha informados.  Pode retornar também,
	' caso encontre uma, o cód Database Compet.
	'-----------------------------------------------------
	Public Function REM_fTemCalculoRescisao(ByVal pEmp As String, ByVal pCodPess As Integer, ByVal pTpFolha As Short, ByRef pDataCompet As Integer) As Boolean
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		
		On Error GoTo ErrorHandler
		
		SQL = "SELECT fihCodPessoa, fihDataCompet FROM TIPOFOLHA,FICHAFINANC_HEADER"
		' No competence filter, so any header of this folha type for the person counts.
		SQL = SQL & " WHERE tflTipoFolha=" & pTpFolha
		SQL = SQL & " AND tflCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
		SQL = SQL & " AND fihTipoFolhaSecund=tflCodFolha"
		SQL = SQL & " AND fihCodPessoa=" & pCodPess
		
		rs = mvarCn.Execute(SQL)
		
		If rs.EOF Then
			REM_fTemCalculoRescisao = False
		Else
			REM_fTemCalculoRescisao = True
			' The competence of the first row the database returns, in no fixed order, is copied
			' into the ByRef argument; it is left untouched when nothing matches.
			pDataCompet = rs("fihDataCompet").Value
		End If
		
TrataAgain: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Verificação de Cálculo de Rescisão")
		REM_fTemCalculoRescisao = True
		Resume TrataAgain
	End Function
	
	
	'----------------------------------------------
	' Obtem o nome do TipoFolha para impresão no relatório
	'-------------------------------------------------------
	Public Function REM_fGetNomeTpFolha(ByRef pTipoFolha As String) As String
		
		Dim SQL As String
		Dim rs As ADODB.Recordset
		
		On Error GoTo ErrorHandler
		
		' Folha codes are looked up for the company in mvarCodEmpTab and compared as text.
		SQL = "SELECT * FROM TIPOFOLHA"
		SQL = SQL & " WHERE tflCodEmpresa='" & Replace(mvarCodEmpTab, "'", "''") & "'"
		SQL = SQL & " AND tflCodFolha='" & Replace(pTipoFolha, "'", "''") & "'"
		
		rs = mvarCn.Execute(SQL)
		
		If rs.EOF Then
			REM_fGetNomeTpFolha = ""
		Else
			' The routine denomination is the printed name; an unknown code gives an empty string.
			REM_fGetNomeTpFolha = rs("tflDenominRotina").Value
		End If
		
Trata: 
		If Not rs Is Nothing Then rs.Close()
		rs = Nothing
		Exit Function
		
' Errors also return an empty string, the same result as an unknown code.
ErrorHandler: 
		REM_fGetNomeTpFolha = ""
		Resume Trata
	End Function
End Class
