Option Strict Off
Option Explicit On

Imports ADODB
Friend Class o77CadBenefRubrica
	
	Implements System.IDisposable
	
	Private Const ctObj As String = "o77CadBenefRubrica:"
	''' <summary>
	''' Passed as the help-file argument of every Err.Raise here, so it reaches Err.HelpFile for any
	''' caller that traps the error.
	''' </summary>
	Private Const ctErr As String = "HUMANUS"
	
	''' <summary>
	''' Set to 15 by Inclui or 45 by Edita right before the matching raise; nothing in this class
	''' clears it.
	''' </summary>
	Private mCodErro As Integer
	Private mDescErro As String = ""
	Private mTipoErro As Short
	'-----
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Lives only for the duration of one Carrega call and is closed and released when the loop
	''' finishes.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	'-----
	Private mBenefRubricas As Collection
	'-----
	Private mOrdemSet As Short
	''' <summary>
	''' Sentinel -1 means BDClasse was never set. Each data method checks it and raises 1020 until a
	''' value arrives.
	''' </summary>
	Private mTipoBanco As Short = -1
	
	'- banco de dados -------------------------
	'- seta conexao a ser utilizada
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' The stored value is the caller's connection itself. This class neither opens nor
			' closes it, and teardown just forgets it.
			mCnx = New ADODB.Connection
			mCnx = Value
		End Set
	End Property
	''' <summary>
	''' Required before Carrega, Inclui, Edita or Exclui. Here it is only tested against -1.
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
	'--------------------------------------------
	
	'- retorna a classe criada para o obejto BenefRubrica---------------
	Public ReadOnly Property BenefRubricas() As Collection
		Get
			BenefRubricas = mBenefRubricas
		End Get
	End Property
	'- retorna um componente da classe BenefRubrica pelo seu indice----
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77BenefRubrica
		Get
			' The index is 1-based, from 1 to Contador. The collection is Nothing until Carrega
			' first runs and is rebuilt by every later call.
			Item = mBenefRubricas.Item(pIndice)
		End Get
	End Property
	'- retorna o numero de elementos na colecao---------------------------
	Public ReadOnly Property Contador() As Short
		Get
			Contador = mBenefRubricas.Count
		End Get
	End Property
	
	'------------------------------------------------------------------------------------
    Public Sub Carrega(ByVal pCodEmpresa As String, ByVal pCodBeneficio As String, ByVal pDataCompet As Integer, ByVal pCodigoRubrica As Short, ByVal pCodigo As Short)

        Dim vObjeto As o77BenefRubrica
        Dim vSQL As String = ""

        ' The guards fire before the old collection is discarded, so a failed precondition keeps
        ' the last loaded rubrics.
        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadBenefRubrica:Carrega",, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadBenefRubrica:Carrega",, ctErr)
        End If

        mDset = Nothing
        mDset = New ADODB.Recordset

        If Not mBenefRubricas Is Nothing Then
            mBenefRubricas = Nothing
        End If
        ' Any earlier items are discarded here, before the query runs, so a failing query leaves
        ' an empty collection.
        mBenefRubricas = New Collection
        Err.Clear()

        ' $[...] marks text values and % marks numeric ones. CR_Traduz converts the statement, and
        ' the converted text in CR_SQLGerado is what gets executed.
        vSQL = "SELECT * FROM BNF_BENEFICIO_RUBRICA"
        vSQL = vSQL & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
        vSQL = vSQL & " AND CodBeneficio =$[" & pCodBeneficio & "]"
        ' A positive pCodigo restricts the result to one full key: company, benefit, DataCompet
        ' and rubric code. Otherwise pDataCompet and pCodigoRubrica play no part, and all rubrics
        ' of the company and benefit load, ordered by DataCompet and then CodigoRubrica.
        If pCodigo > 0 Then
            vSQL = vSQL & " AND DataCompet = %" & CStr(pDataCompet)
            vSQL = vSQL & " AND CodigoRubrica = %" & CStr(pCodigoRubrica)
        Else
            vSQL = vSQL & " Order By DataCompet, CodigoRubrica"
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(vSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                ' The raised description joins the translator's message and the generated SQL on
                ' separate lines.
                Err.Raise(1019, "o77CadBenefRubrica:Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        Do While mDset.EOF = False
            vObjeto = New o77BenefRubrica
            ' The empty-string prefix turns a Null column into "".
            vObjeto.CodEmpresa = "" & mDset.Fields.Item("CodEmpresa").Value
            vObjeto.CodBeneficio = "" & mDset.Fields.Item("CodBeneficio").Value
            ' For numeric columns, 0 & value gives a string converted back on assignment. Null
            ' yields "0" and so 0; a rubric code of 12 yields "012" and so 12.
            vObjeto.DataCompet = 0 & mDset.Fields.Item("DataCompet").Value
            vObjeto.CodigoRubrica = 0 & mDset.Fields.Item("CodigoRubrica").Value
            mBenefRubricas.Add(vObjeto)
            mDset.MoveNext()
            VBLibrary.VB6Methods.DoEvents6()
        Loop
        ' Closing after the loop releases the recordset; only the copied objects remain.
        mDset.Close()
        mDset = Nothing

    End Sub

	
	'------------------------------------------------------------------------------------
	Public Sub Inclui(ByVal pObjeto As o77BenefRubrica)

        Dim vSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadBenefRubrica:Inclui",, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadBenefRubrica:Inclui",, ctErr)
        End If

        '- verifica se chave ja existe
        If BuscaChave(pObjeto.CodEmpresa, pObjeto.CodBeneficio, pObjeto.DataCompet, pObjeto.CodigoRubrica) = True Then
            ' Raises error 15 when BuscaChave already finds the key, so no duplicate insert is
            ' attempted.
            mCodErro = 15
            Err.Raise(mCodErro, "o77CadBenefRubrica:Inclui",, ctErr)
        End If

        ' Only the four key columns are inserted. DataCompet and CodigoRubrica are numeric, while
        ' company and benefit are text.
        vSQL = "INSERT INTO BNF_BENEFICIO_RUBRICA("
        vSQL = vSQL & "CodEmpresa,"
        vSQL = vSQL & "CodBeneficio,"
        vSQL = vSQL & "DataCompet,"
        vSQL = vSQL & "CodigoRubrica)"
        vSQL = vSQL & " VALUES ("
        With pObjeto
            vSQL = vSQL & "$[" & .CodEmpresa & "],"
            vSQL = vSQL & "$[" & .CodBeneficio & "],"
            vSQL = vSQL & "%" & CStr(.DataCompet) & ","
            vSQL = vSQL & "%" & CStr(.CodigoRubrica) & ")"
        End With


        With CR77Lib.oSQL
            If .CR_Traduz(vSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Err.Raise(1019, "o77CadBenefRubrica:Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

	
	'------------------------------------------------------------------------------------
	Public Sub Edita(ByVal pObjeto As o77BenefRubrica)

        Dim vSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadBenefRubrica:Edita",, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadBenefRubrica:Edita",, ctErr)
        End If

        '- verifica se chave ja existe
        If BuscaChave(pObjeto.CodEmpresa, pObjeto.CodBeneficio, pObjeto.DataCompet, pObjeto.CodigoRubrica) = False Then
            ' The key has to exist already, or the edit stops with error 45 before building SQL.
            mCodErro = 45
            Err.Raise(mCodErro, "o77CadBenefRubrica:Edita",, ctErr)
        End If

        With pObjeto
            ' The target row is located by all four key columns, including the rubric code
            ' currently on the object.
            vSQL = "UPDATE BNF_BENEFICIO_RUBRICA SET "
            vSQL = vSQL & "CodigoRubrica = %" & CStr(.CodigoRubrica)
            vSQL = vSQL & " WHERE CodEmpresa =$[" & .CodEmpresa & "]"
            vSQL = vSQL & " AND CodBeneficio =$[" & .CodBeneficio & "]"
            vSQL = vSQL & " AND DataCompet = %" & CStr(.DataCompet)
            vSQL = vSQL & " AND CodigoRubrica = %" & CStr(.CodigoRubrica)
        End With


        With CR77Lib.oSQL
            If .CR_Traduz(vSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Err.Raise(1019, "o77CadBenefRubrica:Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

	
	'------------------------------------------------------------------------------------
    Private Function BuscaChave(ByVal pCodEmpresa As String, ByVal pCodBeneficio As String, ByVal pDataCompet As Integer, ByVal pCodigoRubrica As Short) As Boolean

        Dim vSQL As String = ""
        Dim rs As ADODB.Recordset

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadBenefRubrica:BuscaChave",, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadBenefRubrica:BuscaChave",, ctErr)
        End If

        ' The same four-column filter that Inclui and Edita rely on. The function reports only
        ' whether a match exists.
        vSQL = "SELECT * FROM BNF_BENEFICIO_RUBRICA"
        vSQL = vSQL & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
        vSQL = vSQL & " AND CodBeneficio =$[" & pCodBeneficio & "]"
        vSQL = vSQL & " AND DataCompet = %" & CStr(pDataCompet)
        vSQL = vSQL & " AND CodigoRubrica = %" & CStr(pCodigoRubrica)

        With CR77Lib.oSQL
            If .CR_Traduz(vSQL, False) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, "o77CadBenefRubrica:BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        ' An empty result, seen as EOF on opening, returns False; any row at all returns True.
        If rs.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If
        rs.Close()
        rs = Nothing

    End Function

	
	'------------------------------------------------------------------------------------
	Public Sub Exclui(ByVal pObjeto As o77BenefRubrica)

        Dim vSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadBenefRubrica:Exclui",, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadBenefRubrica:Exclui",, ctErr)
        End If

        ' The delete runs without a prior lookup. If no row has this key, nothing is removed and
        ' no error is raised.
        With pObjeto
            vSQL = "DELETE FROM BNF_BENEFICIO_RUBRICA"
            vSQL = vSQL & " WHERE CodEmpresa =$[" & .CodEmpresa & "]"
            vSQL = vSQL & " AND CodBeneficio =$[" & .CodBeneficio & "]"
            vSQL = vSQL & " AND DataCompet = %" & CStr(.DataCompet)
            vSQL = vSQL & " AND CodigoRubrica = %" & CStr(.CodigoRubrica)
        End With


        With CR77Lib.oSQL
            If .CR_Traduz(vSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, , -1)
            Else
                Err.Raise(1019, "o77CadBenefRubrica:Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub
	
	
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		
		' Teardown ignores errors and only releases the recordset and connection references.
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Teardown is the same whether or not disposing is True.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
