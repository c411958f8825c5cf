Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

''' <summary>
''' Loads, inserts, updates and deletes rows of SOLICITACAO_BENEF keyed by CodEmpresa plus
''' NroSolicitacao, and holds loaded rows as o77SolicBenef objects in a Collection. Before any data
''' method, both BDConexao and BDClasse must be set, or that method raises 1002 or 1020.
''' </summary>
Friend Class o77CadSolicBenef
	Implements IDisposable
	
	'--------------------------------------------------------------------------------
	'HUMANUS
	'Cria/Altera/Exclui
	'Tabela: SOLICITACAO_BENEF
	'Chave.....: CodEmpresa + NroSolicitacao
	'--------------------------------------------------------------------------------
	
	
	Private Const ctObj As String = "o77CadSolicBenef"
	''' <summary>
	''' Passed as the fourth argument of every Err.Raise in this class.
	''' </summary>
	Private Const ctErr As String = "HUMANUS"
	
	'Variaveis de erro
	Private mCodErro As Integer 'Erro ao abrir uma transacao
	
	'Variaveis para acesso a propriedades
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Recordset used only by Carrega; it is replaced at each call and closed and released once
	''' every row has been read.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	
	'Variaveis para acesso a coleções
	Private mSolicBenefs As Collection
	
	'Variaveis para acesso as propriedades
	Private mOrdemSet As Short
	''' <summary>
	''' Minus one marks that BDClasse has not been set; every data method raises 1020 while it keeps
	''' this value, and any other value lets them run.
	''' </summary>
	Private mTipoBanco As Short = -1
	Private mDataInclusao As Date
	Private mDataAprovacao As Date
	''' <summary>
	''' Status filter for Carrega when no request number is given: 3 disables the filter, while any
	''' other value, including the default 0, restricts rows to that status.
	''' </summary>
	Private mSelSituacao As Short
	''' <summary>
	''' With mDataFim, bounds Carrega's DataInclusao range; the range is applied only when both
	''' strings pass IsDate6, so an empty or unparseable bound drops the date filter entirely.
	''' </summary>
	Private mDataIni As String = ""
	Private mDataFim As String = ""
	
	Public WriteOnly Property DataFim() As String
		Set(ByVal pValue As String)
			mDataFim = pValue
		End Set
	End Property
	
	Public WriteOnly Property DataIni() As String
		Set(ByVal pValue As String)
			mDataIni = pValue
		End Set
	End Property
	
	Public WriteOnly Property SelSituacao() As Short
		Set(ByVal pValue As Short)
			mSelSituacao = pValue
		End Set
	End Property
	
	''' <summary>
	''' The getter returns the connection object last assigned; this class never opens or closes it.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal pValue As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = pValue
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal pValue As Short)
			mTipoBanco = pValue
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal pValue As Short)
			mOrdemSet = pValue
		End Set
	End Property
	
	'Propriedades de acesso a coleções
	Public ReadOnly Property SolicBENEFs() As Collection
		Get
			SolicBENEFs = mSolicBenefs
		End Get
	End Property
	
	''' <summary>
	''' Index follows the Collection, so the first request is at 1, in the order Carrega read the
	''' rows.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77SolicBenef
		Get
			Item = CType(mSolicBenefs.Item(pIndice), o77SolicBenef)
		End Get
	End Property
	
	'Propriedades de contagem da coleção
	Public ReadOnly Property Contador() As Short
		Get
			' CShort overflows if more than 32767 rows were loaded.
			Contador = CShort(mSolicBenefs.Count)
		End Get
	End Property
	
	''' <summary>
	''' Replaces the collection with fresh rows. A positive pNroSolicitacao fetches only that
	''' request and ignores SelSituacao and the dates; zero or less lists the company's requests,
	''' filtered by status and date and ordered by number.
	''' </summary>
	Public Sub Carrega(ByVal pCodEmpresa As String, ByVal pNroSolicitacao As Integer)
		'--------------------------------------------------------------------------------
		'Carrega a coleção de solicitações de benefício
		'--------------------------------------------------------------------------------
		
		Dim mRegistro As o77SolicBenef
		Dim mSql As CRSql80.CRSql
		Dim mSQLSt As String
		
		mSQLSt = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSolicBenefCarrega", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadSolicBenefCarrega", , ctErr)
		End If
		
		'inicializações
		mDset = Nothing
		mDset = New ADODB.Recordset
		' A new Collection is built on each call, so objects from earlier loads are no longer
		' reachable through SolicBENEFs or Item.
		If Not mSolicBenefs Is Nothing Then
			mSolicBenefs = Nothing
		End If
		mSolicBenefs = New Collection
		
		Err.Clear()
		
		' Text values go between $[ and ], numbers after %, dates after @; CR_Traduz turns this
		' text into the statement that is actually run.
		mSQLSt = "SELECT * FROM SOLICITACAO_BENEF"
		mSQLSt = mSQLSt & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
		If pNroSolicitacao > 0 Then
			mSQLSt = mSQLSt & " AND NroSolicitacao = %" & CStr(pNroSolicitacao)
		Else
			' Example: company 01, number 0, SelSituacao 1 and no valid dates gives "SELECT * FROM
			' SOLICITACAO_BENEF WHERE CodEmpresa =$[01] AND status =%1 ORDER BY NroSolicitacao".
			If mSelSituacao <> 3 Then
				mSQLSt = mSQLSt & " AND status =%" & CStr(mSelSituacao)
			End If
			'Aqui é baseado numa data de inclusão
			If VB6Methods.IsDate6(mDataIni) And VB6Methods.IsDate6(mDataFim) Then
				mSQLSt = mSQLSt & " AND DataInclusao BETWEEN @" & mDataIni & " AND @" & mDataFim
			End If
			mSQLSt = mSQLSt & " ORDER BY NroSolicitacao "
		End If
		
		mSql = CR77Lib.oSQL
		
		' When translation fails, error 1019 carries the translator message and the generated
		' text, and nothing is executed.
		If mSql.CR_Traduz(mSQLSt, False) Then
			mDset = mCnx.Execute(mSql.CR_SQLGerado, , 0)
		Else
			'Erro ao traduzir SQL &
			Err.Raise(1019, "o77CadSolicBenefCarrega", mSql.CR_MsgErro & vbCrLf & mSql.CR_SQLGerado, ctErr)
		End If
		mSql = Nothing
		
		While Not mDset.EOF
			
			'atribuições
			mRegistro = New o77SolicBenef
			
			' Concatenating with "" turns a DBNull column into an empty string, so a missing date
			' loads as "", which Inclui and Edita then write back as NULL.
			mRegistro.CodEmpresa = "" & mDset.Fields("CodEmpresa").Value
			' Prefixing "0" turns DBNull into "0" and a value such as 12 into "012"; with Option
			' Strict Off both convert back to the numbers 0 and 12.
			mRegistro.NroSolicitacao = 0 & mDset.Fields("NroSolicitacao").Value
			mRegistro.DataInclusao = "" & mDset.Fields("DataInclusao").Value
			mRegistro.CodPessoa = 0 & mDset.Fields("CodPessoa").Value
			mRegistro.NroDependente = 0 & mDset.Fields("NroDependente").Value
			mRegistro.CodBeneficio = "" & mDset.Fields("CodBeneficio").Value
			mRegistro.CodPLano = "" & mDset.Fields("CodPLano").Value
			mRegistro.NroFaixa = 0 & mDset.Fields("NroFaixa").Value
			mRegistro.Enquadramento = 0 & mDset.Fields("Enquadramento").Value
			mRegistro.TipoBeneficiario = "" & mDset.Fields("TipoBeneficiario").Value
			mRegistro.Justificativa1 = "" & mDset.Fields("Justificativa1").Value
			mRegistro.Justificativa2 = "" & mDset.Fields("Justificativa2").Value
			mRegistro.Justificativa3 = "" & mDset.Fields("Justificativa3").Value
			mRegistro.Justificativa4 = "" & mDset.Fields("Justificativa4").Value
			mRegistro.OrigemSolicitacao = 0 & mDset.Fields("OrigemSolicitacao").Value
			mRegistro.CodSolicitante = 0 & mDset.Fields("CodSolicitante").Value
			mRegistro.CodAprovador = 0 & mDset.Fields("CodAprovador").Value
			mRegistro.DataAprovacao = "" & mDset.Fields("DataAprovacao").Value
			mRegistro.Status = 0 & mDset.Fields("Status").Value
			
			' adiciona na collection
			mSolicBenefs.Add(mRegistro)
			
			'passa para o próximo registro
			mDset.MoveNext()
			VB6Methods.DoEvents6()
		End While
		
		mDset.Close()
		mDset = Nothing
	End Sub
	
	''' <summary>
	''' Inserts one request with all nineteen columns; the caller supplies NroSolicitacao, for
	''' example from Proximo.
	''' </summary>
	Public Sub Inclui(ByVal pObjeto As o77SolicBenef)
		'--------------------------------------------------------------------------------
		'Inclui um registro complexo e sua arvore de objetos relacionados do tipo
		'CR_OBJ77.o77SolicBenef
		'Espera:
		'pObjeto = objeto a ser criado
		'--------------------------------------------------------------------------------
		
		Dim mSQLSt As String
		Dim mSql As CRSql80.CRSql
		mSQLSt = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSolicBenefInclui", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadSolicBenefInclui", , ctErr)
		End If
		
		' Raises 15 when the key already exists, so no second row is written for that key.
		If BuscaChave(pObjeto.CodEmpresa, pObjeto.NroSolicitacao _
		) Then
			mCodErro = 15
			Err.Raise(mCodErro, "o77CadSolicBenefInclui", , ctErr)
		End If
		
		' This column list and the VALUES list built below must stay in the same order, one value
		' per column.
		mSQLSt = "INSERT INTO SOLICITACAO_BENEF("
		mSQLSt = mSQLSt & "CodEmpresa,"
		mSQLSt = mSQLSt & "NroSolicitacao, "
		mSQLSt = mSQLSt & "DataInclusao, "
		mSQLSt = mSQLSt & "CodPessoa, "
		mSQLSt = mSQLSt & "NroDependente, "
		mSQLSt = mSQLSt & "CodBeneficio, "
		mSQLSt = mSQLSt & "CodPLano, "
		mSQLSt = mSQLSt & "NroFaixa, "
		mSQLSt = mSQLSt & "Enquadramento, "
		mSQLSt = mSQLSt & "TipoBeneficiario, "
		mSQLSt = mSQLSt & "Justificativa1, "
		mSQLSt = mSQLSt & "Justificativa2, "
		mSQLSt = mSQLSt & "Justificativa3, "
		mSQLSt = mSQLSt & "Justificativa4, "
		mSQLSt = mSQLSt & "OrigemSolicitacao, "
		mSQLSt = mSQLSt & "CodSolicitante, "
		mSQLSt = mSQLSt & "CodAprovador, "
		mSQLSt = mSQLSt & "DataAprovacao, "
		mSQLSt = mSQLSt & "Status "
		mSQLSt = mSQLSt & ")"
		
		mSQLSt = mSQLSt & " VALUES ("
		With pObjeto
			mSQLSt = mSQLSt & "$[" & .CodEmpresa & "],"
			mSQLSt = mSQLSt & "%" & CStr(.NroSolicitacao) & ","
			' A blank or all-space date is written as NULL instead of an empty date marker.
			If Trim(.DataInclusao) = "" Then
				mSQLSt = mSQLSt & "NULL" & ","
			Else
				mSQLSt = mSQLSt & "@" & .DataInclusao & ","
			End If
			mSQLSt = mSQLSt & "%" & CStr(.CodPessoa) & ","
			mSQLSt = mSQLSt & "%" & CStr(.NroDependente) & ","
			mSQLSt = mSQLSt & "$[" & .CodBeneficio & "],"
			mSQLSt = mSQLSt & "$[" & .CodPLano & "],"
			mSQLSt = mSQLSt & "%" & CStr(.NroFaixa) & ","
			mSQLSt = mSQLSt & "%" & CStr(.Enquadramento) & ","
			mSQLSt = mSQLSt & "$[" & .TipoBeneficiario & "],"
			mSQLSt = mSQLSt & "$[" & .Justificativa1 & "],"
			mSQLSt = mSQLSt & "$[" & .Justificativa2 & "],"
			mSQLSt = mSQLSt & "$[" & .Justificativa3 & "],"
			mSQLSt = mSQLSt & "$[" & .Justificativa4 & "],"
			mSQLSt = mSQLSt & "%" & CStr(.OrigemSolicitacao) & ","
			mSQLSt = mSQLSt & "%" & CStr(.CodSolicitante) & ","
			mSQLSt = mSQLSt & "%" & CStr(.CodAprovador) & ","
			If Trim(.DataAprovacao) = "" Then
				mSQLSt = mSQLSt & "NULL" & ","
			Else
				mSQLSt = mSQLSt & "@" & .DataAprovacao & ","
			End If
			' Status comes last, so no trailing comma follows it before the closing parenthesis.
			mSQLSt = mSQLSt & "%" & CStr(.Status)
		End With
		
		mSQLSt = mSQLSt & ")"
		mSql = CR77Lib.oSQL
		
		If mSql.CR_Traduz(mSQLSt, False) Then
			mCnx.Execute(mSql.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			'Erro ao traduzir SQL &
			Err.Raise(1019, "o77CadSolicBenefInclui", mSql.CR_MsgErro & vbCrLf & mSql.CR_SQLGerado, ctErr)
		End If
		mSql = Nothing
	End Sub
	
	''' <summary>
	''' Rewrites every non-key column of an existing request from pObjeto; the key fields only
	''' select the row and are never changed here.
	''' </summary>
	Public Sub Edita(ByVal pObjeto As o77SolicBenef)
		'--------------------------------------------------------------------------------
		'Reescreve um registro na respectiva tabela
		'Espera:
		'pObjeto = objeto a ser editado
		'--------------------------------------------------------------------------------
        
		Dim mSQLSt As String
		Dim mSql As CRSql80.CRSql
		mSQLSt = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSolicBenefEdita", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadSolicBenefEdita", , ctErr)
		End If
		
		' Raises 45 when no row has this key, so an update never silently matches nothing.
		If Not BuscaChave(pObjeto.CodEmpresa, pObjeto.NroSolicitacao _
		) Then
			mCodErro = 45
			Err.Raise(mCodErro, "o77CadSolicBenefEdita", , ctErr)
		End If
		
		With pObjeto
			mSQLSt = "UPDATE SOLICITACAO_BENEF SET "
			If Trim(.DataInclusao) = "" Then
				mSQLSt = mSQLSt & "DataInclusao =NULL,"
			Else
				mSQLSt = mSQLSt & "DataInclusao =@" & .DataInclusao & ","
			End If
			mSQLSt = mSQLSt & "CodPessoa =%" & CStr(.CodPessoa) & ", "
			mSQLSt = mSQLSt & "NroDependente =%" & CStr(.NroDependente) & ", "
			mSQLSt = mSQLSt & "CodBeneficio =$[" & .CodBeneficio & "], "
			mSQLSt = mSQLSt & "CodPLano =$[" & .CodPLano & "], "
			mSQLSt = mSQLSt & "NroFaixa =%" & CStr(.NroFaixa) & ", "
			mSQLSt = mSQLSt & "Enquadramento =%" & CStr(.Enquadramento) & ", "
			mSQLSt = mSQLSt & "TipoBeneficiario =$[" & .TipoBeneficiario & "], "
			
			mSQLSt = mSQLSt & "Justificativa1 =$[" & .Justificativa1 & "], "
			mSQLSt = mSQLSt & "Justificativa2 =$[" & .Justificativa2 & "], "
			mSQLSt = mSQLSt & "Justificativa3 =$[" & .Justificativa3 & "], "
			mSQLSt = mSQLSt & "Justificativa4 =$[" & .Justificativa4 & "], "
			
			mSQLSt = mSQLSt & "OrigemSolicitacao =%" & CStr(.OrigemSolicitacao) & ", "
			mSQLSt = mSQLSt & "CodSolicitante =%" & CStr(.CodSolicitante) & ", "
			mSQLSt = mSQLSt & "CodAprovador =%" & CStr(.CodAprovador) & ", "
			' Same rule as DataInclusao: blank text becomes NULL.
			If Trim(.DataAprovacao) = "" Then
				mSQLSt = mSQLSt & "DataAprovacao = NULL, "
			Else
				mSQLSt = mSQLSt & "DataAprovacao =@" & .DataAprovacao & ", "
			End If
			mSQLSt = mSQLSt & "Status =%" & CStr(.Status) & " "
			
			mSQLSt = mSQLSt & " WHERE CodEmpresa =$[" & .CodEmpresa & "]"
			mSQLSt = mSQLSt & " AND NroSolicitacao = %" & CStr(.NroSolicitacao)
		End With
		
		mSql = CR77Lib.oSQL
		
		If mSql.CR_Traduz(mSQLSt, False) Then
			mCnx.Execute(mSql.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			'Erro ao traduzir SQL &
			Err.Raise(1019, "o77CadSolicBenefEdita", mSql.CR_MsgErro & vbCrLf & mSql.CR_SQLGerado, ctErr)
		End If
		mSql = Nothing
	End Sub
	
	''' <summary>
	''' Runs the key query and reports whether at least one row came back; Inclui and Edita use it
	''' to guard the insert and the update.
	''' </summary>
	Private Function BuscaChave(ByVal pCodEmpresa As String, ByVal pNroSolicitacao As Integer) As Boolean
		'--------------------------------------------------------------------------------
		'Checa a existência de uma solicitação de benefício
		'Espera:
		' pCodEmpresa + pNroSolicitacao = chave
		'Devolve:
		'True = registro encontrado
		'False = registro não encontrado
		'--------------------------------------------------------------------------------
		
		Dim mSQLSt As String
		Dim mSql As CRSql80.CRSql
		Dim mRegistro As ADODB.Recordset
		mSQLSt = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSolicBenefBuscaChave", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadSolicBenefBuscaChave", , ctErr)
		End If
		
		mSQLSt = "SELECT * FROM SOLICITACAO_BENEF"
		mSQLSt = mSQLSt & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
        mSQLSt = mSQLSt & " AND NroSolicitacao = %" & CStr(pNroSolicitacao)
		mSql = CR77Lib.oSQL
		
		If mSql.CR_Traduz(mSQLSt, False) Then
			mRegistro = mCnx.Execute(mSql.CR_SQLGerado, , 0)
		Else
			'Erro ao traduzir SQL &
			Err.Raise(1019, "o77CadSolicBenefBuscaChave", mSql.CR_MsgErro & vbCrLf & mSql.CR_SQLGerado, ctErr)
		End If
		mSql = Nothing
		If mRegistro.EOF Then
			BuscaChave = False
		Else
			BuscaChave = True
		End If
		mRegistro.Close()
		mRegistro = Nothing
	End Function
	
	''' <summary>
	''' Deletes by key without first checking that the row exists, unlike Inclui and Edita.
	''' </summary>
	Public Sub Exclui(ByVal pObjeto As o77SolicBenef)
		'--------------------------------------------------------------------------------
		'Exclui um registro na respectiva tabela
		'Espera:
		'pObjeto = objeto a ser excluído
		'--------------------------------------------------------------------------------
		
		Dim mSQLSt As String
		Dim mSql As CRSql80.CRSql
		mSQLSt = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSolicBenefExclui", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadSolicBenefExclui", , ctErr)
		End If
		
		With pObjeto
			mSQLSt = "DELETE FROM SOLICITACAO_BENEF"
			mSQLSt = mSQLSt & " WHERE CodEmpresa =$[" & .CodEmpresa & "]"
            mSQLSt = mSQLSt & " AND NroSolicitacao = %" & CStr(.NroSolicitacao)
		End With
		
		mSql = CR77Lib.oSQL
		
		If mSql.CR_Traduz(mSQLSt, False) Then
			mCnx.Execute(mSql.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			'Erro ao traduzir SQL &
			Err.Raise(1019, "o77CadSolicBenefExclui", mSql.CR_MsgErro & vbCrLf & mSql.CR_SQLGerado, ctErr)
		End If
		mSql = Nothing
	End Sub
	
	''' <summary>
	''' Returns one more than the company's highest request number, 1 when the company has none, or
	''' -1 when the query returns no row. Nothing is reserved, so Inclui still rejects with error 15
	''' a number taken in between.
	''' </summary>
	Public Function Proximo(ByVal pCodEmpresa As String) As Integer
		'--------------------------------------------------------------------------------
		'Devolve o próximo código disponível
		'--------------------------------------------------------------------------------
		
		Dim mSQLSt As String
		Dim mSql As CRSql80.CRSql
		Dim mRegistro As ADODB.Recordset
		mSQLSt = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSolicBenefProximo", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadSolicBenefProximo", , ctErr)
		End If
		
		Proximo = -1
		mSQLSt = "SELECT MAX(NroSolicitacao) as M FROM SOLICITACAO_BENEF"
		mSQLSt = mSQLSt & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
		
		mSql = CR77Lib.oSQL
		
		If mSql.CR_Traduz(mSQLSt, False) Then
			mRegistro = mCnx.Execute(mSql.CR_SQLGerado, , 0)
		Else
			'Erro ao traduzir SQL &
			Err.Raise(1019, "o77CadSolicBenefProximo", mSql.CR_MsgErro & vbCrLf & mSql.CR_SQLGerado, ctErr)
		End If
		mSql = Nothing
		
		If Not mRegistro.EOF Then
			' MAX over no rows gives NULL, hence 1 for a company's first request; with a current
			' maximum of 41 the result is 42.
			If VB.IsDBNull(mRegistro.Fields("m").Value) Then
				Proximo = 1
			Else
				Proximo = mRegistro.Fields("m").Value + 1
			End If
		End If
		mRegistro.Close()
		mRegistro = Nothing
	End Function
	
	Private Sub Class_Initialize_VB6()
		'--------------------------------------------------------------------------------
		'Inicializações classe
		'--------------------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Only drops the references to the recordset and the connection; the connection is not closed
	''' here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'--------------------------------------------------------------------------------
		'Finalizações classe
		'--------------------------------------------------------------------------------
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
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
	''' The disposing flag is not read; both dispose paths run the same cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
