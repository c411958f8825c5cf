' Maintains BENEFICIO rows keyed by company and benefit code and, when reading, joins each row to
' PRESTADOR_BENEFICIO to bring back the provider's company name. A caller sets BD, CodEmpresa and
' CodEmpPrest, then uses MontaSet or BuscaFornecedor to open a recordset whose first row
' sMoveDados copies into the properties, with LeProximo moving through the rest. Salva inserts or
' updates depending on its mode and whether the key exists, Exclui deletes the benefit together
' with its BNF_BENEFICIO_CARGO links, and GetNroPontos reads one column on a separate recordset.
' The recordset and write routines report through Retorno: 0 success, 1 no row, 2 error, plus 15
' and 45 from Salva.
Option Strict Off
Option Explicit On
Friend Class o76Beneficios
	Implements System.IDisposable
	
	Private mvarCn As ADODB.Connection = Nothing ' local copy
	''' <summary>
	''' Holds the result of MontaSet or BuscaFornecedor between calls so LeProximo can advance it.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing 'local copy
	Private mvarRetorno As Short 'local copy
	''' <summary>
	''' Chooses MontaSet's mode: False reads one benefit by code, True lists every benefit of the
	''' company. The BD setter forces it to True.
	''' </summary>
	Private mvarTotalSet As Boolean 'local copy
    Private mvarTipoBanco As Short 'local copy
	
	Private mbnfCodEmpresa As String = ""
	Private mbnfCodBeneficio As String = ""
	Private mbnfDenominacao As String = ""
	Private mbnfCodPrestador As String = ""
	Private mbnfReserva As String = ""
    Private mbnfNroPontos As Short
    Private mbnfPontosPorFaixa As Short
    ''' <summary>
    ''' Provider company code; it filters prsCodEmpresa in MontaSet and BuscaFornecedor, so it must
    ''' be set before either is called.
    ''' </summary>
    Private mbnfCodEmpPrest As String = ""
    ''' <summary>
    ''' Filled only from prsRazaoSocial of the joined provider row, which is why the property is
    ''' read-only.
    ''' </summary>
    Private mbnfRazaoSocial As String = ""
    ''' <summary>
    ''' Besides holding the column value, the value 9 asks MontaSet's list mode to return only rows
    ''' whose bnfHabilitado is 0 or null.
    ''' </summary>
    Private mbnfHabilitado As Short
    Private mbnfAssistMedica As Short

    Public Property Habilitado() As Short
        Get
            Habilitado = mbnfHabilitado
        End Get

        Set(ByVal Value As Short)
            mbnfHabilitado = Value
        End Set
    End Property

    Public Property AssistMedica() As Short
        Get
            AssistMedica = mbnfAssistMedica
        End Get

        Set(ByVal Value As Short)
            mbnfAssistMedica = Value
        End Set
    End Property

    Public WriteOnly Property CodEmpPrest() As String
        Set(ByVal Value As String)
            mbnfCodEmpPrest = Value
        End Set
    End Property

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mbnfCodEmpresa
		End Get
		Set(ByVal Value As String)
			mbnfCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodBeneficio() As String
		Get
			CodBeneficio = mbnfCodBeneficio
		End Get
		Set(ByVal Value As String)
			mbnfCodBeneficio = Value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			Denominacao = mbnfDenominacao
		End Get
		Set(ByVal Value As String)
			mbnfDenominacao = Value
		End Set
	End Property
	
	Public ReadOnly Property RazaoSocial() As String
		Get
			RazaoSocial = mbnfRazaoSocial
		End Get
	End Property
	
	Public Property CodPrestador() As String
		Get
			CodPrestador = mbnfCodPrestador
		End Get
		Set(ByVal Value As String)
			mbnfCodPrestador = Value
		End Set
	End Property
	
	Public Property Reserva() As String
		Get
			Reserva = mbnfReserva
		End Get
		Set(ByVal Value As String)
			mbnfReserva = Value
		End Set
	End Property
	
	Public Property NroPontos() As Short
		Get
			NroPontos = mbnfNroPontos
		End Get
		Set(ByVal Value As Short)
			mbnfNroPontos = Value
		End Set
	End Property
	
	Public Property PontosPorFaixa() As Short
		Get
			PontosPorFaixa = mbnfPontosPorFaixa
		End Get
		Set(ByVal Value As Short)
			mbnfPontosPorFaixa = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
            BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
            ' Setting BD resets TotalSet to True, so to read a single benefit a caller must assign
            ' TotalSet = False after BD, not before.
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
	
	Private Function fSQLTexto(ByVal pValor As String) As String
		fSQLTexto = Replace(pValor, "'", "''")
	End Function
	
	''' <summary>
	''' Opens mvarDset on the joined benefit and provider rows chosen by TotalSet and loads the
	''' first row; Retorno is 1 when nothing matches.
	''' </summary>
	Public Sub MontaSet()
		
		Dim vSQL As String
		vSQL = ""
		
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oBenef:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Erro_MontaSet
		
		' Closes the previous result so MontaSet can be called repeatedly on the same object.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
        ' Comma join: BENEFICIO rows are matched to providers by bnfCodPrestador = prsCodPrestador
        ' within the provider company in CodEmpPrest, so a benefit without such a provider row is
        ' not returned.
        vSQL = "SELECT * FROM BENEFICIO,PRESTADOR_BENEFICIO "
		vSQL = vSQL & " WHERE bnfCodEmpresa = '" & fSQLTexto(mbnfCodEmpresa) & "'"
        vSQL = vSQL & " AND prsCodEmpresa = '" & fSQLTexto(mbnfCodEmpPrest) & "'"
        vSQL = vSQL & " AND bnfCodPrestador=prsCodPrestador"
        ' With TotalSet False, e.g. CodEmpresa 01 and CodBeneficio 05, only benefit 05 is read.
        ' With TotalSet True every benefit of company 01 comes back sorted by code, narrowed to
        ' rows with bnfHabilitado 0 or null when Habilitado was set to 9.
        If Not mvarTotalSet Then
            vSQL = vSQL & " AND bnfCodBeneficio='" & fSQLTexto(mbnfCodBeneficio) & "'"
        Else
            If mbnfHabilitado = 9 Then
                vSQL = vSQL + " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
            End If
            vSQL = vSQL & " ORDER BY bnfCodEmpresa, bnfCodBeneficio ASC"
		End If
		
        mvarDset = mvarCn.Execute(vSQL, , 0)
		If mvarDset.EOF = True Then
			mvarRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
Sai_MontaSet: 
		Exit Sub
' Query or load errors are passed to CR_TrataErros and leave Retorno at 2.
Erro_MontaSet: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_TrataErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		GoTo Sai_MontaSet
		
	End Sub
	
	''' <summary>
	''' Lists benefits of CodEmpresa whose provider belongs to CodEmpPrest and whose bnfHabilitado
	''' is 0 or null, optionally for a single provider; like MontaSet it leaves the rows in mvarDset
	''' and loads the first one.
	''' </summary>
	Public Sub BuscaFornecedor()
		Dim vSQL As String
		vSQL = ""
		
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oBenef:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: BuscaFornecedor")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo Erro_BuscaFornecedores
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
        vSQL = "SELECT * FROM BENEFICIO,PRESTADOR_BENEFICIO "
        vSQL = vSQL & " WHERE bnfCodPrestador=prsCodPrestador"
        vSQL = vSQL & " AND prsCodEmpresa = '" & fSQLTexto(mbnfCodEmpPrest) & "'"
        vSQL = vSQL & " AND bnfCodEmpresa = '" & fSQLTexto(mbnfCodEmpresa) & "'"
		' A blank or space-only CodPrestador skips the provider filter, so benefits of every
		' provider are listed.
		If Trim(mbnfCodPrestador) <> "" Then
            vSQL = vSQL & " AND bnfCodPrestador = '" & fSQLTexto(mbnfCodPrestador) & "'"
		End If
        vSQL = vSQL + " AND (bnfHabilitado = 0 OR bnfHabilitado Is Null)"
        mvarDset = mvarCn.Execute(vSQL, , 0)
		If mvarDset.EOF = True Then
			mvarRetorno = 1
			Exit Sub
		Else
			sMoveDados()
		End If
Sai_BuscaFornecedores: 
		Exit Sub
Erro_BuscaFornecedores: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_TrataErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaFornecedor")
		mvarRetorno = 2
		GoTo Sai_BuscaFornecedores
	End Sub
	
	''' <summary>
	''' Returns bnfNroPontos for the current CodEmpresa and CodBeneficio from a separate recordset,
	''' so mvarDset and the properties stay untouched. The result is 0 when no row matches, when the
	''' column is null, or when the query fails; Retorno is not changed.
	''' </summary>
	Public Function GetNroPontos() As Short
		Dim vSQL As String
		Dim oRs As ADODB.Recordset
		
		On Error GoTo Erro_GetNroPontos
		vSQL = "SELECT * FROM BENEFICIO"
		GetNroPontos = 0
		vSQL = vSQL & " WHERE "
		vSQL = vSQL & " bnfCodEmpresa ='" & fSQLTexto(mbnfCodEmpresa) & "'"
        vSQL = vSQL & " AND bnfCodBeneficio ='" & fSQLTexto(mbnfCodBeneficio) & "'"
		oRs = mvarCn.Execute(vSQL, , 0)
		If oRs.EOF = False Then
			If IsDbNull(oRs.Fields("bnfNroPontos").Value) = False Then
				GetNroPontos = oRs.Fields("bnfNroPontos").Value
			End If
		End If
' Normal exit and Resume from the error handler both pass here, so the temporary recordset is
' closed either way.
Sai_GetNroPontos: 
		If Not oRs Is Nothing Then
			oRs.Close()
		End If
		oRs = Nothing
		Exit Function
Erro_GetNroPontos: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_TrataErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetNroPontos")
        Resume Sai_GetNroPontos
	End Function
	
	''' <summary>
	''' Writes the properties to BENEFICIO; pModo 1 requests an insert and any other value an
	''' update.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim vSQL As String
		
		vSQL = ""
		
		On Error GoTo Erro_Salva
		
		vSQL = "SELECT * FROM BENEFICIO"
		vSQL = vSQL & " WHERE "
        vSQL = vSQL & " bnfCodEmpresa ='" & fSQLTexto(mbnfCodEmpresa) & "'"
		vSQL = vSQL & " AND bnfCodBeneficio ='" & fSQLTexto(mbnfCodBeneficio) & "'"
        Dim oRs As ADODB.Recordset
        Dim vInclusao As Short
		' The key lookup decides the action: pModo 1 with no row inserts; pModo 1 with an existing
		' row stops with Retorno 15; any other pModo with no row stops with 45; any other pModo
		' with a row updates.
		oRs = mvarCn.Execute(vSQL, , 0)
		If oRs.EOF = True Then
			If pModo = 1 Then
				vInclusao = 1
			Else
				mvarRetorno = 45 'Chave nao existente no BD
				' Jumping to Sai_Salva still closes the lookup recordset.
				GoTo Sai_Salva
			End If
		Else
			If pModo <> 1 Then
				vInclusao = 0
			Else
				mvarRetorno = 15 'Inclusao invalida
				GoTo Sai_Salva
			End If
		End If
		
		
		'monta o sql de acordo com o pModo passado
		If vInclusao = 1 Then
            vSQL = "INSERT INTO BENEFICIO("
            vSQL = vSQL & " bnfCodEmpresa,"
            vSQL = vSQL & " bnfCodBeneficio,"
            vSQL = vSQL & " bnfDenominacao,"
            vSQL = vSQL & " bnfCodPrestador,"
            vSQL = vSQL & " bnfReserva,"
            vSQL = vSQL & " bnfNroPontos,"
            vSQL = vSQL & " bnfPontosPorFaixa, bnfHabilitado, bnfAssistMedica)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & fSQLTexto(mbnfCodEmpresa) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mbnfCodBeneficio) & "',"
            ' Denominacao and Reserva pass through CR_fCheckTexto, while the key and provider
            ' codes use fSQLTexto.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbnfDenominacao) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mbnfCodPrestador) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbnfReserva) & "',"
            ' Numeric fields are appended unquoted as their digits, e.g. NroPontos 10 adds 10
            ' followed by a comma.
            vSQL = vSQL & mbnfNroPontos & ","
            vSQL = vSQL & mbnfPontosPorFaixa & ","
            vSQL = vSQL & mbnfHabilitado & ","
            vSQL = vSQL & mbnfAssistMedica & ")"
        Else
            ' The update never changes bnfCodEmpresa or bnfCodBeneficio, which form its WHERE key.
            vSQL = "UPDATE BENEFICIO SET "
            vSQL = vSQL & "bnfDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mbnfDenominacao) & "',"
            vSQL = vSQL & "bnfCodPrestador ='" & fSQLTexto(mbnfCodPrestador) & "',"
            vSQL = vSQL & "bnfReserva ='" & CR77Lib.oLib.CR_fCheckTexto(mbnfReserva) & "',"
            vSQL = vSQL & "bnfNroPontos=" & mbnfNroPontos
            vSQL = vSQL & ",bnfPontosPorFaixa = " & mbnfPontosPorFaixa & ","
            vSQL = vSQL & "bnfHabilitado =" & mbnfHabilitado & ","
            vSQL = vSQL & "bnfAssistMedica =" & mbnfAssistMedica
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " bnfCodEmpresa ='" & fSQLTexto(mbnfCodEmpresa) & "'"
            vSQL = vSQL & " AND bnfCodBeneficio ='" & fSQLTexto(mbnfCodBeneficio) & "'"
		End If
		
		' Runs the chosen INSERT or UPDATE; Retorno becomes 0 only when it returns without error.
		mvarCn.Execute(vSQL)
		
		mvarRetorno = 0 'Sem erros
Sai_Salva: 
		If Not oRs Is Nothing Then
			oRs.Close()
		End If
		oRs = Nothing
		Exit Sub
Erro_Salva: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_TrataErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2 'ERRO fatal
        Resume Sai_Salva
	End Sub
	
	''' <summary>
	''' Copies the current joined row into every property, with nulls becoming empty strings or 0.
	''' It reads prsRazaoSocial, so it needs a recordset that includes PRESTADOR_BENEFICIO columns,
	''' as MontaSet and BuscaFornecedor produce.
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

        If IsDBNull(mvarDset.Fields("bnfCodEmpresa").Value) Then
            mbnfCodEmpresa = ""
        Else
            mbnfCodEmpresa = mvarDset.Fields("bnfCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("bnfCodBeneficio").Value) Then
            mbnfCodBeneficio = ""
        Else
            mbnfCodBeneficio = mvarDset.Fields("bnfCodBeneficio").Value
        End If

        If IsDBNull(mvarDset.Fields("bnfdenominacao").Value) Then
            mbnfDenominacao = ""
        Else
            mbnfDenominacao = mvarDset.Fields("bnfdenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("bnfCodPrestador").Value) Then
            mbnfCodPrestador = ""
        Else
            mbnfCodPrestador = mvarDset.Fields("bnfCodPrestador").Value
        End If

        If IsDBNull(mvarDset.Fields("bnfReserva").Value) Then
            mbnfReserva = ""
        Else
            mbnfReserva = mvarDset.Fields("bnfReserva").Value
        End If

        If IsDBNull(mvarDset.Fields("prsRazaoSocial").Value) Then
            mbnfRazaoSocial = ""
        Else
            mbnfRazaoSocial = mvarDset.Fields("prsRazaoSocial").Value
        End If

        ' Prefixing "0" by concatenation gives a numeric string that Option Strict Off converts
        ' back to Short, e.g. 5 becomes "05" and then 5, and a null field gives "0" and then 0.
        mbnfNroPontos = 0 & mvarDset.Fields("bnfNroPontos").Value
        mbnfPontosPorFaixa = 0 & mvarDset.Fields("bnfPontosPorFaixa").Value

        If IsDBNull(mvarDset.Fields("bnfHabilitado").Value) Then
            mbnfHabilitado = 0
        Else
            mbnfHabilitado = mvarDset.Fields("bnfHabilitado").Value
        End If

        If IsDBNull(mvarDset.Fields("bnfAssistMedica").Value) Then
            mbnfAssistMedica = 0
        Else
            mbnfAssistMedica = mvarDset.Fields("bnfAssistMedica").Value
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
	''' Deletes the benefit row, then the BNF_BENEFICIO_CARGO rows with the same company and benefit
	''' codes, so no link rows remain for a removed benefit. The two statements run separately; if
	''' the second fails, the first has already taken effect and Retorno becomes 2.
	''' </summary>
	Public Sub Exclui()
		
		
		Dim vSQL As String
		vSQL = ""
		
		On Error GoTo Erro_Exclui
		
        vSQL = "DELETE FROM BENEFICIO"
        vSQL = vSQL & " WHERE bnfCodEmpresa = '" & fSQLTexto(mbnfCodEmpresa) & "'"
		vSQL = vSQL & " AND bnfCodBeneficio = '" & fSQLTexto(mbnfCodBeneficio) & "'"

        mvarCn.Execute(vSQL)

        vSQL = "DELETE FROM BNF_BENEFICIO_CARGO"
        vSQL = vSQL & " WHERE bcrCodEmpBenef = '" & fSQLTexto(mbnfCodEmpresa) & "'"
        vSQL = vSQL & " AND bcrCodBeneficio = '" & fSQLTexto(mbnfCodBeneficio) & "'"

        mvarCn.Execute(vSQL)
		
		mvarRetorno = 0
Sai_Exclui: 
		Exit Sub
Erro_Exclui: 
		'UPGRADE_WARNING: Couldn't resolve default property of object oErr.CR_TrataErros. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6DF8D04B-5BC9-42E8-9AE2-A648521A0B9E"'
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2 'ERRO fatal
        GoTo Sai_Exclui
	End Sub
	
	''' <summary>
	''' Moves to the next row of the MontaSet or BuscaFornecedor result; callers loop while Retorno
	''' is 0. Errors here are suppressed by On Error Resume Next.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		' Before any query there is no recordset, so end of data (1) is reported instead of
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

        ' Any error from Close is ignored so disposal always finishes.
        On Error Resume Next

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
