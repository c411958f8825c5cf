Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Imports CR77Lib.oLib

Friend Class o77BenefPlanoValorTemp
	Implements System.IDisposable
	'Fornece acesso ao banco de dados
	
	Private mvarCn As ADODB.Connection 'local copy
	Private mvarDset As ADODB.Recordset 'local copy
	
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarTipoBanco As Short
	
	'Campos do Objeto
	Private mbpvCodEmpresa As String 'local copy
	Private mbpvCodBeneficio As String 'local copy
	Private mbpvCodPlano As String 'local copy
	Private mbpvTipoBeneficiario As String 'local copy
	Private mbpvNroFaixa As Short 'local copy
	Private mbpvValor As Double 'local copy
	Private mbpvIdadeInicial As Short 'local copy
	Private mbpvIdadeLimite As Short 'local copy
	Private mbpvPercEmpresa As Single 'local copy
	Private mbpvNroPontos As Short 'local copy
	Private mbpvPercentual As Double 'local copy
	Private mbpvValorAdicional As Double 'local copy
	
	Private mvarNomeBeneficio As String
	Private mbpvValorAntigo As Double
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
	
	Public Property ValorAntigo() As String
		Get
			ValorAntigo = mbpvValorAntigo
		End Get
		Set(ByVal Value As String)
			mbpvValorAntigo = Value
		End Set
	End Property
	
	Public Property ValorAdicional() As String
		Get
			ValorAdicional = mbpvValorAdicional
		End Get
		Set(ByVal Value As String)
			mbpvValorAdicional = Value
		End Set
	End Property
	
	Public Property Percentual() As String
		Get
			Percentual = mbpvPercentual
		End Get
		Set(ByVal Value As String)
			mbpvPercentual = Value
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
	
	Private Function SqlTexto(ByVal pValor As String) As String
		SqlTexto = Replace(pValor, "'", "''")
	End Function

    Public Function GetProximaFaixa() As Short
        Dim Sql As String
        Dim rs As ADODB.Recordset

        On Error GoTo Err_GetProximaFaixa

        Sql = "SELECT Max(bpvNroFaixa) as M FROM BNF_PLANO_VALOR_TEMP"
        Sql = Sql & " WHERE "

        Sql = Sql & " bpvCodEmpresa ='" & SqlTexto(mbpvCodEmpresa) & "'"
        Sql = Sql & " AND bpvCodBeneficio ='" & SqlTexto(mbpvCodBeneficio) & "'"
        Sql = Sql & " AND bpvCodPlano ='" & SqlTexto(mbpvCodPlano) & "'"
        Sql = Sql & " AND bpvTipoBeneficiario ='" & SqlTexto(mbpvTipoBeneficiario) & "'"

        rs = mvarCn.Execute(Sql)

        If rs.EOF Then
            GetProximaFaixa = 1
        Else
            If IsDBNull(rs.Fields("m").Value) Then
                GetProximaFaixa = 1
            Else
                GetProximaFaixa = rs.Fields("m").Value + 1
            End If
        End If

TrataSaida:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing

        Exit Function

Err_GetProximaFaixa:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetProximaFaixa")
        GetProximaFaixa = -1
        Resume TrataSaida
    End Function
	
	
    Public Sub MontaSet(ByVal pModo As Short)
        Dim Sql As String
		'Cria uma Query dinamicamente com base nos parametros de Montagem de Set

        If mvarCn Is Nothing Then
            MsgBox6("oPlanoValorTemp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
			Exit Sub
		End If
		
        On Error GoTo Err_MontaSet

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        Sql = "SELECT * FROM BNF_PLANO_VALOR_TEMP"
        Sql = Sql & " WHERE "

        Sql = Sql & " bpvCodEmpresa ='" & SqlTexto(mbpvCodEmpresa) & "'"
        Sql = Sql & " AND bpvCodBeneficio ='" & SqlTexto(mbpvCodBeneficio) & "'"
        Sql = Sql & " AND bpvCodPlano ='" & SqlTexto(mbpvCodPlano) & "'"

        If pModo = 1 Then
            Sql = Sql & " AND bpvTipoBeneficiario ='" & SqlTexto(mbpvTipoBeneficiario) & "'"
            Sql = Sql & " ORDER BY bpvNroFaixa"
        Else
            If pModo = 2 Then
                Sql = Sql & " AND bpvTipoBeneficiario ='" & SqlTexto(mbpvTipoBeneficiario) & "'"
                Sql = Sql & " AND bpvNroFaixa = " & mbpvNroFaixa
            Else
                Sql = Sql & " ORDER BY bpvTipoBeneficiario,bpvNroFaixa"
            End If
        End If
        mvarDset = mvarCn.Execute(Sql)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub
Err_MontaSet:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
	
	
	
	Public Sub MontaSetGeral()
        Dim Sql As String
		'Cria uma Query dinamicamente com base nos parametros de Montagem de Set
		
		If mvarCn Is  Nothing Then
			MsgBox6("oPlanoValorTemp:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
        On Error GoTo Err_MontaSet
		
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		Sql = "SELECT * FROM BNF_PLANO_VALOR_TEMP"
		Sql = Sql & " WHERE "
		
		Sql = Sql & " bpvCodEmpresa ='" & SqlTexto(mbpvCodEmpresa) & "'"
		Sql = Sql & " AND bpvCodBeneficio ='" & SqlTexto(mbpvCodBeneficio) & "'"
		Sql = Sql & " ORDER BY bpvCodPlano, bpvTipoBeneficiario,bpvNroFaixa"
		mvarDset = mvarCn.Execute(Sql)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
		Exit Sub
Err_MontaSet: 
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
    Public Sub GetNome(ByVal pEmp As String, ByVal pCodBnf As String, ByVal pCodPln As String, ByVal pTipo As Short)
        Dim Sql As String
        Dim rs As ADODB.Recordset

        On Error GoTo Err_GetNome

        mvarNomeBeneficio = ""
        mvarNomePlano = ""

        If pTipo = 0 Then
            Sql = "SELECT bnfDenominacao FROM BENEFICIO "
            Sql = Sql & " WHERE bnfCodEmpresa='" & SqlTexto(pEmp) & "'"
            Sql = Sql & " AND bnfCodBeneficio='" & SqlTexto(pCodBnf) & "'"
        Else
            Sql = "SELECT bnpDenominacao FROM BNF_BENEFICIO_PLANO"
            Sql = Sql & " WHERE bnpCodEmpresa='" & SqlTexto(pEmp) & "'"
            Sql = Sql & " AND bnpCodBeneficio='" & SqlTexto(pCodBnf) & "'"
            Sql = Sql & " AND bnpCodPlano='" & SqlTexto(pCodPln) & "'"
        End If

        rs = mvarCn.Execute(Sql)

        If Not rs.EOF Then
            If pTipo = 0 Then
                mvarNomeBeneficio = rs.Fields("bnfDenominacao").Value
                mvarNomePlano = ""
            Else
                mvarNomeBeneficio = ""
                mvarNomePlano = rs.Fields("bnpDenominacao").Value
            End If
        End If
TrataSaida:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        Exit Sub
Err_GetNome:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetNome")
        mvarNomeBeneficio = ""
        mvarNomePlano = ""
        Resume TrataSaida
    End Sub
	
    Public Sub Salva(ByVal pModo As Short)
        Dim Sql As String
        Dim ExisteReg As Short
        Dim rs As ADODB.Recordset

        On Error GoTo Err_Salva

        Sql = "SELECT * FROM BNF_PLANO_VALOR_TEMP"
        Sql = Sql & " WHERE "
        Sql = Sql & " bpvCodEmpresa ='" & SqlTexto(mbpvCodEmpresa) & "'"
        Sql = Sql & " AND bpvCodBeneficio ='" & SqlTexto(mbpvCodBeneficio) & "'"
        Sql = Sql & " AND bpvCodPlano ='" & SqlTexto(mbpvCodPlano) & "'"
        Sql = Sql & " AND bpvTipoBeneficiario ='" & SqlTexto(mbpvTipoBeneficiario) & "'"
        Sql = Sql & " AND bpvNroFaixa = " & mbpvNroFaixa

        rs = mvarCn.Execute(Sql)

        If rs.EOF Then
            If pModo = 1 Then
                ExisteReg = 1
            Else
                mvarRetorno = 45
                GoTo TrataSaida
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo TrataSaida
            Else
                ExisteReg = 0
            End If
        End If
        If ExisteReg = 1 Then

            Sql = "INSERT INTO BNF_PLANO_VALOR_TEMP("


            Sql = Sql & "bpvCodEmpresa,"
            Sql = Sql & "bpvCodBeneficio,"
            Sql = Sql & "bpvCodPlano,"
            Sql = Sql & "bpvTipoBeneficiario,"
            Sql = Sql & "bpvNroFaixa,"
            Sql = Sql & "bpvValor,"
            Sql = Sql & "bpvIdadeInicial,"
            Sql = Sql & "bpvIdadeLimite,"
            Sql = Sql & "bpvPercEmpresa,"
            Sql = Sql & "bpvNroPontos,"
            Sql = Sql & "bpvValorAntigo,"
            Sql = Sql & "bpvValorAdicional,"
            Sql = Sql & "bpvPercentual)"
            Sql = Sql & " VALUES ("
            Sql = Sql & "'" & SqlTexto(mbpvCodEmpresa) & "',"
            Sql = Sql & "'" & SqlTexto(mbpvCodBeneficio) & "',"
            Sql = Sql & "'" & SqlTexto(mbpvCodPlano) & "',"
            Sql = Sql & "'" & SqlTexto(mbpvTipoBeneficiario) & "',"
            Sql = Sql & mbpvNroFaixa & ","
            Sql = Sql & CR_DesformatVlr(mbpvValor) & ","
            Sql = Sql & mbpvIdadeInicial & ","
            Sql = Sql & mbpvIdadeLimite & ","
            Sql = Sql & CR_DesformatVlr(mbpvPercEmpresa) & ","
            Sql = Sql & mbpvNroPontos & ","
            Sql = Sql & CR_DesformatVlr(mbpvValorAntigo) & ","
            Sql = Sql & CR_DesformatVlr(mbpvValorAdicional) & ","
            Sql = Sql & CR_DesformatVlr(mbpvPercentual) & ")"

        Else
            Sql = "UPDATE BNF_PLANO_VALOR_TEMP SET "

            Sql = Sql & "bpvValor = " & CR_DesformatVlr(mbpvValor) & ","
            Sql = Sql & "bpvIdadeInicial = " & mbpvIdadeInicial & ","
            Sql = Sql & "bpvIdadeLimite = " & mbpvIdadeLimite & ","
            Sql = Sql & "bpvPercEmpresa=" & CR_DesformatVlr(mbpvPercEmpresa) & ","
            Sql = Sql & "bpvNroPontos=" & mbpvNroPontos & ","
            Sql = Sql & "bpvValorAntigo=" & CR_DesformatVlr(mbpvValorAntigo) & ","
            Sql = Sql & "bpvValorAdicional=" & CR_DesformatVlr(mbpvValorAdicional) & ","
            Sql = Sql & "bpvPercentual=" & CR_DesformatVlr(mbpvPercentual)

            Sql = Sql & " WHERE "

            Sql = Sql & " bpvCodEmpresa ='" & SqlTexto(mbpvCodEmpresa) & "'"
            Sql = Sql & " AND bpvCodBeneficio ='" & SqlTexto(mbpvCodBeneficio) & "'"
            Sql = Sql & " AND bpvCodPlano ='" & SqlTexto(mbpvCodPlano) & "'"
            Sql = Sql & " AND bpvTipoBeneficiario ='" & SqlTexto(mbpvTipoBeneficiario) & "'"
            Sql = Sql & " AND bpvNroFaixa = " & mbpvNroFaixa
        End If

        mvarCn.Execute(Sql, , -1)
        mvarRetorno = 0
TrataSaida:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing

        Exit Sub
Err_Salva:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume TrataSaida
    End Sub
	
    Private Sub sMoveDados()
        On Error GoTo Err_MoveDados

        'Verifica se o dataset esta corretamente setado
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
            mbpvValor = CR_fFormataValor(mvarDset.Fields("bpvValor").Value)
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
            mbpvPercEmpresa = CR_fFormataValor(mvarDset.Fields("bpvPercEmpresa").Value)
        End If
        mbpvNroPontos = 0 & mvarDset.Fields("bpvNroPontos").Value
        If IsDBNull(mvarDset.Fields("bpvValorAntigo").Value) Then
            mbpvValorAntigo = 0
        Else
            mbpvValorAntigo = CR_fFormataValor(mvarDset.Fields("bpvValorAntigo").Value)
        End If
        If IsDBNull(mvarDset.Fields("bpvValorAdicional").Value) Then
            mbpvValorAdicional = 0
        Else
            mbpvValorAdicional = CR_fFormataValor(mvarDset.Fields("bpvValorAdicional").Value)
        End If
        If IsDBNull(mvarDset.Fields("bpvPercentual").Value) Then
            mbpvPercentual = 0
        Else
            mbpvPercentual = CR_fFormataValor(mvarDset.Fields("bpvPercentual").Value)
        End If


        mvarRetorno = 0

        Exit Sub
		
Err_MoveDados: 
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
    Public Sub Exclui()
        Dim Sql As String
		
        On Error GoTo Err_Exclui
		
		Sql = "DELETE FROM BNF_PLANO_VALOR_TEMP"
		Sql = Sql & " WHERE "
		
		Sql = Sql & " bpvCodEmpresa ='" & SqlTexto(mbpvCodEmpresa) & "'"
		Sql = Sql & " AND bpvCodBeneficio ='" & SqlTexto(mbpvCodBeneficio) & "'"
		Sql = Sql & " AND bpvCodPlano ='" & SqlTexto(mbpvCodPlano) & "'"
		
		mvarCn.Execute(Sql, , -1)
		mvarRetorno = 0
		
		Exit Sub
Err_Exclui: 
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	
	Public Sub LeProximo()
        On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
        Call sMoveDados()
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
        On Error Resume Next
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
	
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
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
