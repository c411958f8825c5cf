' Reads, checks, inserts and deletes rows of BNF_BENEFICIO_CARGO, which links a benefit of one
' company to a job position of a company through a four-part key held in CodEmpBenef,
' CodBeneficio, CodEmpCargo and CodCargo. A caller sets BD and TipoBanco and fills the key
' properties. MontaSet then opens a recordset and copies its first row back into those properties,
' and LeProximo steps through any further rows. BuscaChave only answers whether the key exists,
' while Salva and Exclui write directly. The routines other than BuscaChave report through
' Retorno: 0 for success, 1 for no row, 2 for an error.
Option Strict Off
Option Explicit On
Friend Class o76BenefCargo
	Implements System.IDisposable
	
    ''' <summary>
    ''' Set by BuscaChave: whether its last query found the key, and whether that query ran without
    ''' error.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing ' local copy
	''' <summary>
	''' Opened by MontaSet and advanced by LeProximo; it stays open between calls until the next
	''' MontaSet or Dispose closes it.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing 'local copy
    Private mvarRetorno As Short 'local copy
	Private mvarTotalSet As Boolean 'local copy
    Private mvarOrdemSet As Short 'local copy
    ''' <summary>
    ''' -1 means not set; MontaSet and BuscaChave refuse to run until a caller assigns TipoBanco.
    ''' </summary>
    Private mvarTipoBanco As Short = -1 'local copy
    ''' <summary>
    ''' Placed directly before the table name in BuscaChave's query only; MontaSet, Salva and Exclui
    ''' name the table without it.
    ''' </summary>
    Private mvarBDEsquema As String = ""
	
    Private mbcrCodEmpBenef As String = ""
    Private mbcrCodBeneficio As String = ""
    Private mbcrCodEmpCargo As String = ""
    Private mbcrCodCargo As String = ""
    Private mvarCrgDenomCargo As String = ""
	
    Public Property CodEmpBenef() As String
        Get
            CodEmpBenef = mbcrCodEmpBenef
        End Get
        Set(ByVal Value As String)
            mbcrCodEmpBenef = Value
        End Set
    End Property

    Public Property CodBeneficio() As String
        Get
            CodBeneficio = mbcrCodBeneficio
        End Get
        Set(ByVal Value As String)
            mbcrCodBeneficio = Value
        End Set
    End Property

    Public Property CrgDenomCargo() As String
        Get
            CrgDenomCargo = mvarCrgDenomCargo
        End Get
        Set(ByVal Value As String)
            mvarCrgDenomCargo = Value
        End Set
    End Property

    Public Property CodEmpCargo() As String
        Get
            CodEmpCargo = mbcrCodEmpCargo
        End Get
        Set(ByVal Value As String)
            mbcrCodEmpCargo = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = mbcrCodCargo
        End Get
        Set(ByVal Value As String)
            mbcrCodCargo = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also sets mvarTotalSet to True, so a TotalSet value given
            ' before BD is overwritten.
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Return mvarRetorno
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
	
	''' <summary>
	''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. a'b becomes
	''' a''b.
	''' </summary>
	Private Function fSQLTexto(ByVal pValor As String) As String
		fSQLTexto = Replace(pValor, "'", "''")
	End Function
	
	''' <summary>
	''' Opens mvarDset on every row matching all four key parts and loads the first one into the
	''' properties, leaving the rest for LeProximo.
	''' </summary>
	Public Sub MontaSet()
		
        Dim vSQL As String
        vSQL = ""
		
        ' Both checks show a message box and set Retorno to 2 before the database is touched.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oBenefCargo:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
		
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oBenefCargo:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
		
        On Error GoTo Erro_MontaSet
		
        ' Closing the previous recordset lets MontaSet be called again with a new key without
        ' keeping the old cursor open.
        If (Not mvarDset Is Nothing) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
		
        vSQL = "SELECT * FROM BNF_BENEFICIO_CARGO"
        vSQL = vSQL & " WHERE bcrCodEmpBenef ='" & fSQLTexto(mbcrCodEmpBenef) & "'"
        vSQL = vSQL & " AND bcrCodBeneficio ='" & fSQLTexto(mbcrCodBeneficio) & "'"
        vSQL = vSQL & " AND bcrCodEmpCargo ='" & fSQLTexto(mbcrCodEmpCargo) & "'"
        vSQL = vSQL & " AND bcrCodCargo = '" & fSQLTexto(mbcrCodCargo) & "'"
		
		mvarDset = mvarCn.Execute(vSQL, , 0)
		
		' An empty result sets Retorno to 1 and leaves the key properties as the caller set them;
		' otherwise sMoveDados copies the first row and sets Retorno to 0.
		If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        Else
            sMoveDados()
        End If
		Exit Sub
		
' Errors after the two checks land here; the error is shown, Retorno becomes 2 and the routine
' ends without Resume.
Erro_MontaSet: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_ExibeErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		Dim ErrorNumber As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mvarRetorno = 2 'Erro de execução
	End Sub
	
	''' <summary>
	''' Returns True when a row with the four-part key exists, using its own short-lived recordset
	''' so mvarDset and the key properties stay untouched; Retorno is not changed.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim vSQL As String
		Dim oRs As ADODB.Recordset
		vSQL = ""
        ' Without TipoBanco it returns False without querying.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oBenefCargo:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
		On Error GoTo Erro_BuscaChave
		vSQL = "SELECT * FROM "
		vSQL = vSQL & mvarBDEsquema
		vSQL = vSQL & "BNF_BENEFICIO_CARGO"
		vSQL = vSQL & " WHERE "
        vSQL = vSQL & " bcrCodEmpBenef ='" & fSQLTexto(mbcrCodEmpBenef) & "'"
		vSQL = vSQL & " AND bcrCodBeneficio ='" & fSQLTexto(mbcrCodBeneficio) & "'"
		vSQL = vSQL & " AND bcrCodEmpCargo ='" & fSQLTexto(mbcrCodEmpCargo) & "'"
        vSQL = vSQL & " AND bcrCodCargo = '" & fSQLTexto(mbcrCodCargo) & "'"
		oRs = mvarCn.Execute(vSQL, , 0)
		If oRs.EOF = True Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
		End If
		' Reached only when the query succeeded; the error path sets this flag to False instead.
		mvarBuscaChave = True
' Both the normal path and Resume from the error handler pass here, so the temporary recordset is
' closed either way.
Sai_BuscaChave: 
		If Not oRs Is Nothing Then
			oRs.Close()
		End If
		oRs = Nothing
		Exit Function
Erro_BuscaChave: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_TrataErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume Sai_BuscaChave
	End Function
	
	''' <summary>
	''' Inserts the four key values as a new row with no existence check of its own; BuscaChave can
	''' be called first to find an existing key. Any failure of Execute goes to Erro_Salva and sets
	''' Retorno to 2.
	''' </summary>
	Public Sub Salva()
		
		Dim vSQL As String
		
		On Error GoTo Erro_Salva
		
        vSQL = "INSERT INTO BNF_BENEFICIO_CARGO("
        vSQL = vSQL & "bcrCodEmpBenef,"
        vSQL = vSQL & "bcrCodBeneficio,"
        vSQL = vSQL & "bcrCodEmpCargo,"
        vSQL = vSQL & "bcrCodCargo)"
		vSQL = vSQL & " VALUES ("
        vSQL = vSQL & "'" & fSQLTexto(mbcrCodEmpBenef) & "',"
		vSQL = vSQL & "'" & fSQLTexto(mbcrCodBeneficio) & "',"
		vSQL = vSQL & "'" & fSQLTexto(mbcrCodEmpCargo) & "',"
        vSQL = vSQL & "'" & fSQLTexto(mbcrCodCargo) & "')"
		
		mvarCn.Execute(vSQL)
		
		mvarRetorno = 0 'Sem erros
Sai_Salva: 
		Exit Sub
Erro_Salva: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_ExibeErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		Dim ErrorNumber As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mvarRetorno = 2 'ERRO fatal
        Resume Sai_Salva
	End Sub
	
	''' <summary>
	''' Copies the current row of mvarDset into the four key fields, turning database nulls into
	''' empty strings, and sets Retorno to 0; MontaSet calls it for the first row and LeProximo for
	''' each later one.
	''' </summary>
	Private Sub sMoveDados()
		
		On Error GoTo Erro_sMoveDados
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1 'Nao existe
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1 'nao existe
			Exit Sub
		End If

        ' ******************************************

        If IsDBNull(mvarDset.Fields("bcrCodEmpBenef").Value) Then
            mbcrCodEmpBenef = ""
        Else
            mbcrCodEmpBenef = mvarDset.Fields("bcrCodEmpBenef").Value
        End If

        If IsDBNull(mvarDset.Fields("bcrCodBeneficio").Value) Then
            mbcrCodBeneficio = ""
        Else
            mbcrCodBeneficio = mvarDset.Fields("bcrCodBeneficio").Value
        End If

        If IsDBNull(mvarDset.Fields("bcrCodEmpCargo").Value) Then
            mbcrCodEmpCargo = ""
        Else
            mbcrCodEmpCargo = mvarDset.Fields("bcrCodEmpCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("bcrCodCargo").Value) Then
            mbcrCodCargo = ""
        Else
            mbcrCodCargo = mvarDset.Fields("bcrCodCargo").Value
        End If

		mvarRetorno = 0 'SEM ERRO
Sai_sMoveDados: 
		Exit Sub
Erro_sMoveDados: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_TrataErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2 'ERRO fatal
        GoTo Sai_sMoveDados
	End Sub
	
	''' <summary>
	''' Deletes by benefit company and benefit code only, so every position row linked to that
	''' benefit is removed at once, whatever CodEmpCargo and CodCargo hold.
	''' </summary>
	Public Sub Exclui()
		
		Dim vSQL As String
		vSQL = ""
		
		On Error GoTo Erro_Exclui
		
        vSQL = "DELETE FROM BNF_BENEFICIO_CARGO"
        vSQL = vSQL & " WHERE bcrCodEmpBenef ='" & fSQLTexto(mbcrCodEmpBenef) & "'"
        vSQL = vSQL & " AND bcrCodBeneficio ='" & fSQLTexto(mbcrCodBeneficio) & "'"

        mvarCn.Execute(vSQL)
		
		mvarRetorno = 0
Sai_Exclui: 
		Exit Sub
Erro_Exclui: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_ExibeErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		Dim ErrorNumber As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mvarRetorno = 2 'ERRO fatal
        GoTo Sai_Exclui
	End Sub
	
	''' <summary>
	''' Moves to the next row of the MontaSet result; callers loop while Retorno is 0 and stop when
	''' it becomes 1. Errors raised here are suppressed by On Error Resume Next.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		' Before any MontaSet there is no recordset, so end of data (1) is reported instead of
		' failing.
		If mvarDset Is Nothing Then
			mvarRetorno = 1 'Fim do arquivo
			Exit Sub
		End If
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1 'Nao existe
		Else
			sMoveDados()
		End If
	End Sub
	
    Private Sub Class_Initialize_VB6()
    End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub

    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        ' Any error from Close is ignored by On Error Resume Next, so disposal always finishes.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

	''' <summary>
	''' Closes the open recordset through Class_Terminate_VB6; the connection held in BD is not
	''' closed here.
	''' </summary>
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
