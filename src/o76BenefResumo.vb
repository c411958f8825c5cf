' Maps rows of the BNF_BENEFICIO_RESUMO table onto thirteen properties, and reads, inserts and
' deletes such rows through an ADODB connection that the caller supplies. The caller sets
' BDConexao and BDClasse and fills the properties. MontaSet then opens a recordset and copies its
' first row back into the properties, and LeProximo steps through the remaining rows. BuscaChave
' tests whether a row exists for the six leading key columns, Salva inserts a row, and Exclui
' deletes rows. Every statement is written with typed markers, and CR77Lib.oSQL.CR_Traduz rewrites
' it before it is executed. Outcomes are reported through Retorno: 0 for done, 1 for no row, 2 for
' an error.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

Friend Class o76BenefResumo
    Implements System.IDisposable

	Const ctObj As String = "o76BenefResumo"

	''' <summary>
	''' BuscaChave sets both flags: mBuscaChave is True only when its query ran to completion, and
	''' mChaveExiste records whether that query found a row.
	''' </summary>
	Private mChaveExiste As Boolean = False
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' MontaSet opens this recordset and LeProximo walks it; sMoveDados copies its current row into
	''' the mcrr fields.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Result of the last MontaSet, Salva, Exclui, sMoveDados or LeProximo call: 0 done, 1 no row
	''' or past the end, 2 error. BuscaChave leaves it alone and reports through its return value.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means BDClasse has not been set, and MontaSet and BuscaChave refuse to run while it stays
	''' -1.
	''' </summary>
	Private mTipoBanco As Short = -1

	''' <summary>
	''' Column values for crrCodEmpresa through crrTaxa: the setters fill them before a query, and
	''' sMoveDados overwrites them with the fetched row.
	''' </summary>
	Private mcrrCodEmpresa As String = ""
	Private mcrrNroFilial As Short
	Private mcrrCodLotacao As String = ""
	Private mcrrCodCargo As String = ""
	Private mcrrCodPessoa As Integer
	Private mcrrCodLinha As Short
	Private mcrrDenomGrupamento As String = ""
	Private mcrrValor1 As Double
	Private mcrrValor2 As Double
	Private mcrrValor3 As Double
	Private mcrrValor4 As Double
	Private mcrrValor5 As Double
	Private mcrrTaxa As Double

	Public Property CodEmpresa() As String
		Get

			CodEmpresa = mcrrCodEmpresa

		End Get
		Set(ByVal Value As String)

			mcrrCodEmpresa = Value

		End Set
	End Property


	Public Property NroFilial() As Short
		Get

			NroFilial = mcrrNroFilial

		End Get
		Set(ByVal Value As Short)

			mcrrNroFilial = Value

		End Set
	End Property


	Public Property CodLotacao() As String
		Get

			CodLotacao = mcrrCodLotacao

		End Get
		Set(ByVal Value As String)

			mcrrCodLotacao = Value

		End Set
	End Property


	Public Property CodCargo() As String
		Get

			CodCargo = mcrrCodCargo

		End Get
		Set(ByVal Value As String)

			mcrrCodCargo = Value

		End Set
	End Property


	Public Property CodPessoa() As Integer
		Get

			CodPessoa = mcrrCodPessoa

		End Get
		Set(ByVal Value As Integer)

			mcrrCodPessoa = Value

		End Set
	End Property


	Public Property CodLinha() As Short
		Get

			CodLinha = mcrrCodLinha

		End Get
		Set(ByVal Value As Short)

			mcrrCodLinha = Value

		End Set
	End Property


	Public Property DenomGrupamento() As String
		Get

			DenomGrupamento = mcrrDenomGrupamento

		End Get
		Set(ByVal Value As String)

			mcrrDenomGrupamento = Value

		End Set
	End Property


	Public Property Valor1() As Double
		Get

			Valor1 = mcrrValor1

		End Get
		Set(ByVal Value As Double)

			mcrrValor1 = Value

		End Set
	End Property


	Public Property Valor2() As Double
		Get

			Valor2 = mcrrValor2

		End Get
		Set(ByVal Value As Double)

			mcrrValor2 = Value

		End Set
	End Property


	Public Property Valor3() As Double
		Get

			Valor3 = mcrrValor3

		End Get
		Set(ByVal Value As Double)

			mcrrValor3 = Value

		End Set
	End Property


	Public Property Valor4() As Double
		Get

			Valor4 = mcrrValor4

		End Get
		Set(ByVal Value As Double)

			mcrrValor4 = Value

		End Set
	End Property


	Public Property Valor5() As Double
		Get

			Valor5 = mcrrValor5

		End Get
		Set(ByVal Value As Double)

			mcrrValor5 = Value

		End Set
	End Property


	Public Property Taxa() As Double
		Get

			Taxa = mcrrTaxa

		End Get
		Set(ByVal Value As Double)

			mcrrTaxa = Value

		End Set
	End Property


	Public Property BDConexao() As ADODB.Connection
		Get

			BDConexao = mCnx

		End Get
		Set(ByVal Value As ADODB.Connection)

			mCnx = New ADODB.Connection
			mCnx = Value
			' Assigning a connection also sets mTotalSet to True.
			mTotalSet = True

		End Set
	End Property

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
	''' Needs BDConexao and BDClasse to be set first; otherwise it reports an error, sets Retorno to
	''' 2 and runs no query.
	''' </summary>
	Public Sub MontaSet()

		On Error GoTo Erro
		Dim mSQL As String = ""

		If ((mCnx Is Nothing)) Then

			CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: " & "MontaSet", 1)
			mRetorno = 2
			Exit Sub

		End If

		If mTipoBanco = -1 Then

			CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: " & "MontaSet", 1)
			mRetorno = 2
			Exit Sub

		End If

		' Drops any previous recordset, so LeProximo afterwards walks only the results of this
		' search.
		mDset = Nothing
		mDset = New ADODB.Recordset

		' The filter compares all thirteen columns, so only rows equal to the current properties
		' in every column, the five values and Taxa included, come back. Text goes inside $[...],
		' integers follow %, and doubles follow #; CR_Traduz turns the result into the SQL in
		' CR_SQLGerado.
		mSQL = "SELECT * FROM BNF_BENEFICIO_RESUMO"

		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " crrCodEmpresa =$[" & mcrrCodEmpresa & "]"
		mSQL = mSQL & " AND crrNroFilial = %" & CStr(mcrrNroFilial)
		mSQL = mSQL & " AND crrCodLotacao =$[" & mcrrCodLotacao & "]"
		mSQL = mSQL & " AND crrCodCargo =$[" & mcrrCodCargo & "]"
		mSQL = mSQL & " AND crrCodPessoa = %" & CStr(mcrrCodPessoa)
		mSQL = mSQL & " AND crrCodLinha = %" & CStr(mcrrCodLinha)
		mSQL = mSQL & " AND crrDenomGrupamento =$[" & mcrrDenomGrupamento & "]"
		mSQL = mSQL & " AND crrValor1 = #" & CStr(mcrrValor1)
		mSQL = mSQL & " AND crrValor2 = #" & CStr(mcrrValor2)
		mSQL = mSQL & " AND crrValor3 = #" & CStr(mcrrValor3)
		mSQL = mSQL & " AND crrValor4 = #" & CStr(mcrrValor4)
		mSQL = mSQL & " AND crrValor5 = #" & CStr(mcrrValor5)
		mSQL = mSQL & " AND crrTaxa = #" & CStr(mcrrTaxa)

		With CR77Lib.oSQL

			' When translation fails, the message and the generated text are shown and nothing is
			' executed.
			If .CR_Traduz(mSQL, False) = True Then

				mDset = mCnx.Execute(.CR_SQLGerado, , 0)

			Else

				CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: " & "MontaSet", False)
				mRetorno = 2
				Exit Sub

			End If

		End With

		' An empty result sets Retorno to 1 and leaves the properties unchanged; otherwise the
		' first row is loaded and sMoveDados sets Retorno.
		If mDset.EOF = True Then

			mRetorno = 1

		Else

			sMoveDados()

		End If

		Exit Sub

Erro: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MontaSet", False)
		mRetorno = 2

	End Sub

	''' <summary>
	''' Returns True when a row exists whose first six columns, crrCodEmpresa through crrCodLinha,
	''' equal the current properties; DenomGrupamento, the values and Taxa are ignored. It uses its
	''' own local recordset, so mDset, the properties and the LeProximo position stay as they were.
	''' </summary>
	Public Function BuscaChave() As Boolean

		On Error GoTo Erro
		Dim mSQL As String = ""

		mBuscaChave = False
		BuscaChave = False

		If ((mCnx Is Nothing)) Then

			CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: " & "BuscaChave", 1)
			Exit Function

		End If

		If mTipoBanco = -1 Then

			CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: " & "BuscaChave", 1)
			Exit Function

		End If

		mSQL = "SELECT * FROM BNF_BENEFICIO_RESUMO"

		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " crrCodEmpresa =$[" & mcrrCodEmpresa & "]"
		mSQL = mSQL & " AND crrNroFilial = %" & CStr(mcrrNroFilial)
		mSQL = mSQL & " AND crrCodLotacao =$[" & mcrrCodLotacao & "]"
		mSQL = mSQL & " AND crrCodCargo =$[" & mcrrCodCargo & "]"
		mSQL = mSQL & " AND crrCodPessoa = %" & CStr(mcrrCodPessoa)
		mSQL = mSQL & " AND crrCodLinha = %" & CStr(mcrrCodLinha)

		Dim mDResult As ADODB.Recordset

		With CR77Lib.oSQL

			If .CR_Traduz(mSQL, False) = True Then

				mDResult = mCnx.Execute(.CR_SQLGerado, , 0)

			Else

				CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: " & "BuscaChave", False)
				' Goes to the cleanup with the result still False.
				GoTo BuscaChave_Fim

			End If

		End With

		If mDResult.EOF = True Then

			mChaveExiste = False
			BuscaChave = False

		Else

			mChaveExiste = True
			BuscaChave = True

		End If

		mBuscaChave = True
		BuscaChave = mChaveExiste

BuscaChave_Fim: 
		' The local recordset, when one was opened, is closed here on both the normal path and the
		' error path.
		If Not mDResult Is Nothing Then mDResult.Close()
		'UPGRADE_NOTE: Object mDResult may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mDResult = Nothing
		Exit Function

Erro: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "BuscaChave", False)
		mBuscaChave = False
		BuscaChave = False
		' Resume clears the error and continues at the cleanup, so the function returns False.
		Resume BuscaChave_Fim

	End Function

	''' <summary>
	''' Builds an INSERT of all thirteen properties as one new row while mTentativas is 1, then
	''' translates and executes it.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)

		On Error GoTo Erro
		Dim mSQL As String = ""
		Dim mTentativas As Short = 1

' Retry target of the error handler: when CR_ExibeErros returns 4, execution resumes here, builds
' the statement again and runs it again.
DeadLock: 


		If mTentativas = 1 Then

			mSQL = "INSERT INTO BNF_BENEFICIO_RESUMO("
			mSQL = mSQL & "crrCodEmpresa,"
			mSQL = mSQL & "crrNroFilial,"
			mSQL = mSQL & "crrCodLotacao,"
			mSQL = mSQL & "crrCodCargo,"
			mSQL = mSQL & "crrCodPessoa,"
			mSQL = mSQL & "crrCodLinha,"
			mSQL = mSQL & "crrDenomGrupamento,"
			mSQL = mSQL & "crrValor1,"
			mSQL = mSQL & "crrValor2,"
			mSQL = mSQL & "crrValor3,"
			mSQL = mSQL & "crrValor4,"
			mSQL = mSQL & "crrValor5,"
			mSQL = mSQL & "crrTaxa)"
			mSQL = mSQL & " VALUES ("
			mSQL = mSQL & "$[" & mcrrCodEmpresa & "],"
			mSQL = mSQL & "%" & CStr(mcrrNroFilial) & ","
			mSQL = mSQL & "$[" & mcrrCodLotacao & "],"
			mSQL = mSQL & "$[" & mcrrCodCargo & "],"
			mSQL = mSQL & "%" & CStr(mcrrCodPessoa) & ","
			mSQL = mSQL & "%" & CStr(mcrrCodLinha) & ","
			mSQL = mSQL & "$[" & mcrrDenomGrupamento & "],"
			mSQL = mSQL & "#" & CStr(mcrrValor1) & ","
			mSQL = mSQL & "#" & CStr(mcrrValor2) & ","
			mSQL = mSQL & "#" & CStr(mcrrValor3) & ","
			mSQL = mSQL & "#" & CStr(mcrrValor4) & ","
			mSQL = mSQL & "#" & CStr(mcrrValor5) & ","
			mSQL = mSQL & "#" & CStr(mcrrTaxa) & ")"

		Else

			mSQL = "UPDATE BNF_BENEFICIO_RESUMO SET "

			mSQL = mSQL & " WHERE "
			mSQL = mSQL & " crrCodEmpresa =$[" & mcrrCodEmpresa & "]"
			mSQL = mSQL & " AND crrNroFilial = %" & CStr(mcrrNroFilial)
			mSQL = mSQL & " AND crrCodLotacao =$[" & mcrrCodLotacao & "]"
			mSQL = mSQL & " AND crrCodCargo =$[" & mcrrCodCargo & "]"
			mSQL = mSQL & " AND crrCodPessoa = %" & CStr(mcrrCodPessoa)
			mSQL = mSQL & " AND crrCodLinha = %" & CStr(mcrrCodLinha)
			mSQL = mSQL & " AND crrDenomGrupamento =$[" & mcrrDenomGrupamento & "]"
			mSQL = mSQL & " AND crrValor1 = #" & CStr(mcrrValor1)
			mSQL = mSQL & " AND crrValor2 = #" & CStr(mcrrValor2)
			mSQL = mSQL & " AND crrValor3 = #" & CStr(mcrrValor3)
			mSQL = mSQL & " AND crrValor4 = #" & CStr(mcrrValor4)
			mSQL = mSQL & " AND crrValor5 = #" & CStr(mcrrValor5)
			mSQL = mSQL & " AND crrTaxa = #" & CStr(mcrrTaxa)

		End If

		With CR77Lib.oSQL

			If .CR_Traduz(mSQL, False) = True Then

				mCnx.Execute(.CR_SQLGerado)

			Else

				CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: " & "Salva", False)
				mRetorno = 2
				Exit Sub

			End If

		End With

		' Reached only after Execute returned without raising an error.
		mRetorno = 0

Erro_Fim: 
		Exit Sub

Erro: 
		' Any other return value ends the call with Retorno set to 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Salva", False) = 4 Then

			Resume DeadLock

		End If
		mRetorno = 2
		Resume Erro_Fim

	End Sub

	''' <summary>
	''' Copies the current mDset row into the mcrr fields. A NULL column becomes an empty string for
	''' text or 0 for numbers, so a row with NULL crrTaxa gives Taxa = 0. The value columns and
	''' crrTaxa first pass through CR77Lib.oLib.CR_fFormataValor. With no recordset, or at EOF, it
	''' only sets Retorno to 1.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo Erro


		If mDset Is Nothing Then

			mRetorno = 1
			Exit Sub

		End If

		If (mDset.EOF) Then

			mRetorno = 1
			Exit Sub

		End If

		' Each column is checked with IsDbNull before assignment, because assigning DBNull to a
		' typed field would raise an error and send control to Erro.
		If IsDbNull(mDset.Fields("crrCodEmpresa").Value) Then

			mcrrCodEmpresa = ""

		Else

			mcrrCodEmpresa = mDset.Fields("crrCodEmpresa").Value

		End If
		If IsDbNull(mDset.Fields("crrNroFilial").Value) Then

			mcrrNroFilial = 0

		Else

			mcrrNroFilial = mDset.Fields("crrNroFilial").Value

		End If
		If IsDbNull(mDset.Fields("crrCodLotacao").Value) Then

			mcrrCodLotacao = ""

		Else

			mcrrCodLotacao = mDset.Fields("crrCodLotacao").Value

		End If
		If IsDbNull(mDset.Fields("crrCodCargo").Value) Then

			mcrrCodCargo = ""

		Else

			mcrrCodCargo = mDset.Fields("crrCodCargo").Value

		End If
		If IsDbNull(mDset.Fields("crrCodPessoa").Value) Then

			mcrrCodPessoa = 0

		Else

			mcrrCodPessoa = mDset.Fields("crrCodPessoa").Value

		End If
		If IsDbNull(mDset.Fields("crrCodLinha").Value) Then

			mcrrCodLinha = 0

		Else

			mcrrCodLinha = mDset.Fields("crrCodLinha").Value

		End If
		If IsDbNull(mDset.Fields("crrDenomGrupamento").Value) Then

			mcrrDenomGrupamento = ""

		Else

			mcrrDenomGrupamento = mDset.Fields("crrDenomGrupamento").Value

		End If
		If IsDbNull(mDset.Fields("crrValor1").Value) Then

			mcrrValor1 = 0

		Else

			mcrrValor1 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor1").Value)

		End If
		If IsDbNull(mDset.Fields("crrValor2").Value) Then

			mcrrValor2 = 0

		Else

			mcrrValor2 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor2").Value)

		End If
		If IsDbNull(mDset.Fields("crrValor3").Value) Then

			mcrrValor3 = 0

		Else

			mcrrValor3 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor3").Value)

		End If
		If IsDbNull(mDset.Fields("crrValor4").Value) Then

			mcrrValor4 = 0

		Else

			mcrrValor4 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor4").Value)

		End If
		If IsDbNull(mDset.Fields("crrValor5").Value) Then

			mcrrValor5 = 0

		Else

			mcrrValor5 = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrValor5").Value)

		End If
		If IsDbNull(mDset.Fields("crrTaxa").Value) Then

			mcrrTaxa = 0

		Else

			mcrrTaxa = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("crrTaxa").Value)

		End If


		' Retorno is set to 0 only when every column was copied; an error partway through leaves
		' the earlier fields already overwritten and sets Retorno to 2.
		mRetorno = 0

		Exit Sub

Erro: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "MoveDados", False)
		mRetorno = 2

	End Sub

	''' <summary>
	''' The filter uses only crrCodEmpresa, so every row for that company is deleted, whatever the
	''' other properties hold.
	''' </summary>
	Public Sub Exclui()

		On Error GoTo Erro
		Dim mSQL As String

		mSQL = "DELETE FROM BNF_BENEFICIO_RESUMO"

		mSQL = mSQL & " WHERE "
		mSQL = mSQL & " crrCodEmpresa =$[" & mcrrCodEmpresa & "]"

		With CR77Lib.oSQL

			If .CR_Traduz(mSQL, False) = True Then

				mCnx.Execute(.CR_SQLGerado)

			Else

				CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: " & "Exclui", False)
				mRetorno = 2
				Exit Sub

			End If

		End With

		mRetorno = 0

		Exit Sub

Erro: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: " & "Exclui", False)
		mRetorno = 2

	End Sub

	''' <summary>
	''' Moves to the next row of the MontaSet recordset and loads it. Retorno becomes 1 at the end
	''' or when MontaSet has not opened a recordset, so callers can loop while Retorno is 0.
	''' </summary>
	Public Sub LeProximo()

		' Under Resume Next, errors from MoveNext or EOF are not reported to the user.
		On Error Resume Next

		If mDset Is Nothing Then

			mRetorno = 1
			Exit Sub

		End If

		mDset.MoveNext()

		If (mDset.EOF) Then

			mRetorno = 1
			Exit Sub

		Else

			sMoveDados()

		End If

	End Sub

	Private Sub Class_Initialize_VB6()

	End Sub

	Private Sub Class_Terminate_VB6()

		On Error Resume Next

		' Only the references are released; neither the recordset nor the connection is closed
		' here.
		mDset = Nothing
		mCnx = Nothing

	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Calls Class_Terminate_VB6 through the overload below, whatever value the disposing argument
	''' has, and suppresses finalization.
	''' </summary>
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub

	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub


End Class
