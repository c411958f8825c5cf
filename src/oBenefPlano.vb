' Maps rows of BNF_BENEFICIO_PLANO, keyed by company, benefit and plan codes, to the fields below
' and back. MontaSet opens either one row or all plans of a company and benefit, sMoveDados copies
' the current row into the fields, and LeProximo walks that set. Salva inserts or updates
' depending on its mode and whether the key exists, and Exclui removes the row along with its
' BNF_PLANO_VALOR rows. Errors and missing rows are reported through Retorno, not raised. BD must
' be assigned first, because it supplies the connection, switches TotalSet on and detects the
' optional bnpUsaValorAdicional column.
Option Strict Off
Option Explicit On

Friend Class oBenefPlano
    Implements IDisposable

    ''' <summary>
    ''' Salva and Exclui do not test this for Nothing, so calling them before BD is assigned ends in
    ''' their error handlers with Retorno 2.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' This is the cursor opened by MontaSet and shared with LeProximo and sMoveDados. It is closed
    ''' when MontaSet runs again or on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Holds the status of the last call: 0 on success, 1 when no row is available, 2 after an
    ''' error. Salva also sets 15 or 45 when its mode does not match whether the key exists.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet ignores CodPlano and returns every plan of the company and benefit.
    ''' Assigning BD sets it to True, so a single-row read needs TotalSet = False after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    '
    Private mbnpCodEmpresa As String
    Private mbnpCodBeneficio As String
    Private mbnpCodPlano As String
    Private mbnpDenominacao As String
    Private mbnpUnidade As String
    Private mbnpAnoMes As Short
    Private mbnpUsaValorAdicional As Short
    ''' <summary>
    ''' When False, the bnpUsaValorAdicional column is never read or written, and UsaValorAdicional
    ''' simply keeps whatever was assigned.
    ''' </summary>
    Private IdUsaValorAdicional As Boolean

    Public Property AnoMes() As Short
        Get
            AnoMes = mbnpAnoMes
        End Get
        Set(ByVal Value As Short)
            mbnpAnoMes = Value
        End Set
    End Property

    Public Property UsaValorAdicional() As Short
        Get
            UsaValorAdicional = mbnpUsaValorAdicional
        End Get
        Set(ByVal Value As Short)
            mbnpUsaValorAdicional = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mbnpCodEmpresa
        End Get
        Set(ByVal Value As String)
            mbnpCodEmpresa = Value
        End Set
    End Property

    Public Property CodBeneficio() As String
        Get
            CodBeneficio = mbnpCodBeneficio
        End Get
        Set(ByVal Value As String)
            mbnpCodBeneficio = Value
        End Set
    End Property

    Public Property CodPlano() As String
        Get
            CodPlano = mbnpCodPlano
        End Get
        Set(ByVal Value As String)
            mbnpCodPlano = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mbnpDenominacao
        End Get
        Set(ByVal Value As String)
            mbnpDenominacao = Value
        End Set
    End Property

    Public Property Unidade() As String
        Get
            Unidade = mbnpUnidade
        End Get
        Set(ByVal Value As String)
            mbnpUnidade = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Reassigning BD always puts the object back into whole-set mode, overriding any
            ' earlier TotalSet = False.
            mvarTotalSet = True
            ' The column probe runs on every assignment, so INSERT, UPDATE and sMoveDados adapt to
            ' databases with or without the column.
            If CR77Lib.oModObj.CR_f77ExisteColunaTabela("BNF_BENEFICIO_PLANO", "bnpUsaValorAdicional") Then
                IdUsaValorAdicional = True
            Else
                IdUsaValorAdicional = False
            End If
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
    ''' Doubles single quotes so the value stays inside its SQL literal, e.g. a'b becomes a''b.
    ''' </summary>
    Private Function fTextoSQL(ByVal pValor As String) As String
        fTextoSQL = Replace(pValor, "'", "''")
    End Function

    Public Sub MontaSet()

        Dim pSQL As String

        pSQL = ""

        ' With no connection, a message box is shown and no query runs. The fields keep their
        ' values.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oBenefPlano:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaSet_Error

        ' Closing the previous cursor first means a repeated call restarts iteration from the new
        ' result, not from the old one.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        '-------------------------
        'SELECT click
        '-------------------------

        pSQL = "SELECT * FROM BNF_BENEFICIO_PLANO"

        'Inicializando WHERE
        pSQL = pSQL & " WHERE "

        'Colocando Chave Primária no SELECT
        pSQL = pSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"
        pSQL = pSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"
        ' For example, with TotalSet True, company 01 and benefit 05, the query ends WHERE
        ' bnpCodEmpresa='01' AND bnpCodBeneficio='05' ORDER BY bnpCodPlano ASC.
        If Not mvarTotalSet Then
            pSQL = pSQL & " AND bnpCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"
        Else
            pSQL = pSQL & " ORDER BY bnpCodPlano ASC"
        End If

        mvarDset = mvarCn.Execute(pSQL, , 0)

        ' If nothing matches, Retorno becomes 1 and the fields keep their previous values rather
        ' than being cleared.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        '------------------------------------
        'Carregando dados dos Controles
        '------------------------------------

        sMoveDados()
        ' sMoveDados sets Retorno to 0 or 2 for the first row.
        Exit Sub

        '------------------------------------
        'Tratamento de Erro
        '------------------------------------
MontaSet_Error:

        ' Any failure in building, running or reading the query ends here with Retorno 2.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

        '-------------------------
        'FIM
        '-------------------------

    End Sub

    ''' <summary>
    ''' A pModo of 1 requests an insert, and any other value requests an update. The key fields
    ''' choose the row in both cases.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        ' ADSCON400
        '-------------------------------------------------------------------------------
        ' Esta rotina é utilizada para gravar alterações no banco de dados.
        '

        Dim pSQL As String

        Dim pDset As ADODB.Recordset
        Dim pInsert As Short

        pSQL = ""

        On Error GoTo Salva_Error

        'Descobrindo se o traço já foi inserido
        pSQL = "SELECT * FROM BNF_BENEFICIO_PLANO"

        'Inicializando WHERE
        pSQL = pSQL & " WHERE "

        'Colocando Chave Primária no SELECT
        pSQL = pSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"
        pSQL = pSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"
        pSQL = pSQL & " AND bnpCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"

        pDset = mvarCn.Execute(pSQL, , 0)

        ' Missing key with mode 1 inserts. Missing key with any other mode returns 45 and writes
        ' nothing. Existing key with mode 1 returns 15 and writes nothing. Existing key otherwise
        ' updates.
        If pDset.EOF Then
            If pModo = 1 Then
                pInsert = 1
            Else
                mvarRetorno = 45
                GoTo Salva_Exit
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Salva_Exit
            Else
                pInsert = 0
            End If
        End If

        'Ambientando query de Insert ou Update
        If pInsert = 1 Then
            pSQL = "INSERT INTO BNF_BENEFICIO_PLANO("
            pSQL = pSQL & "bnpCodEmpresa,"
            pSQL = pSQL & "bnpCodBeneficio,"
            pSQL = pSQL & "bnpCodPlano,"
            pSQL = pSQL & "bnpDenominacao,"
            pSQL = pSQL & "bnpUnidade,"
            pSQL = pSQL & "bnpAnoMes"
            If IdUsaValorAdicional Then
                pSQL = pSQL & ", bnpUsaValorAdicional"
            End If
            pSQL = pSQL & ") VALUES ("

            pSQL = pSQL & "'" & fTextoSQL(mbnpCodEmpresa) & "',"
            pSQL = pSQL & "'" & fTextoSQL(mbnpCodBeneficio) & "',"
            pSQL = pSQL & "'" & fTextoSQL(mbnpCodPlano) & "',"
            ' Denominacao passes through the library's CR_fCheckTexto instead of fTextoSQL, while
            ' the other text columns are escaped here.
            pSQL = pSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbnpDenominacao) & "',"
            pSQL = pSQL & "'" & fTextoSQL(mbnpUnidade) & "',"
            ' AnoMes and UsaValorAdicional are appended as bare numbers, without quotes.
            pSQL = pSQL & mbnpAnoMes
            If IdUsaValorAdicional Then
                pSQL = pSQL & "," & mbnpUsaValorAdicional
            End If
            pSQL = pSQL & ")"
        Else
            ' Only non-key columns are changed, so a plan cannot be re-keyed through Salva. A
            ' different key simply targets a different row.
            pSQL = "UPDATE BNF_BENEFICIO_PLANO SET "
            pSQL = pSQL & "bnpDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mbnpDenominacao) & "',"
            pSQL = pSQL & "bnpUnidade ='" & fTextoSQL(mbnpUnidade) & "',"
            pSQL = pSQL & "bnpAnoMes = " & mbnpAnoMes
            If IdUsaValorAdicional Then
                pSQL = pSQL & ", bnpUsaValorAdicional = " & mbnpUsaValorAdicional
            End If
            pSQL = pSQL & " WHERE "

            pSQL = pSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"
            pSQL = pSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"
            pSQL = pSQL & " AND bnpCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"

        End If

        'Executando
        mvarCn.Execute(pSQL, , -1)
        ' Retorno reaches 0 only after the write statement has executed without error.
        mvarRetorno = 0

        'Removendo referências
Salva_Exit:
        ' Every path, including the two refusals and the error handler, passes here so the
        ' existence-check recordset is closed.
        If Not pDset Is Nothing Then pDset.Close()
        pDset = Nothing
        Exit Sub

        '------------------------------------
        'Tratamento de Erro
        '------------------------------------
Salva_Error:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        ' Resuming at Salva_Exit lets the cleanup run after a failure.
        Resume Salva_Exit

        '-------------------------
        'FIM
        '-------------------------
    End Sub

    ''' <summary>
    ''' Copies the cursor's current row into the fields. A NULL text column becomes an empty string
    ''' and a NULL number becomes 0.
    ''' </summary>
    Private Sub sMoveDados()
        ' ADSCON400
        On Error GoTo LeProximo_Error

        ' Reaching EOF reports 1 and leaves the fields untouched.
        If mvarDset Is Nothing OrElse mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset("bnpCodEmpresa").Value) Then
            mbnpCodEmpresa = ""
        Else
            mbnpCodEmpresa = mvarDset("bnpCodEmpresa").Value
        End If
        If IsDBNull(mvarDset("bnpCodBeneficio").Value) Then
            mbnpCodBeneficio = ""
        Else
            mbnpCodBeneficio = mvarDset("bnpCodBeneficio").Value
        End If
        If IsDBNull(mvarDset("bnpCodPlano").Value) Then
            mbnpCodPlano = ""
        Else
            mbnpCodPlano = mvarDset("bnpCodPlano").Value
        End If
        If IsDBNull(mvarDset("bnpDenominacao").Value) Then
            mbnpDenominacao = ""
        Else
            mbnpDenominacao = mvarDset("bnpDenominacao").Value
        End If
        If IsDBNull(mvarDset("bnpUnidade").Value) Then
            mbnpUnidade = ""
        Else
            mbnpUnidade = mvarDset("bnpUnidade").Value
        End If
        If IsDBNull(mvarDset("bnpAnoMes").Value) Then
            mbnpAnoMes = 0
        Else
            ' Under Option Strict Off the value is converted to Short implicitly. A value that
            ' does not fit raises an error, and fields already assigned above keep their new
            ' values.
            mbnpAnoMes = mvarDset("bnpAnoMes").Value
        End If
        ' The flag is read only when the BD setter found the column.
        If IdUsaValorAdicional Then
            If IsDBNull(mvarDset("bnpUsaValorAdicional").Value) Then
                mbnpUsaValorAdicional = 0
            Else
                mbnpUsaValorAdicional = mvarDset("bnpUsaValorAdicional").Value
            End If
        End If
        mvarRetorno = 0
        Exit Sub

        '------------------------------------
        'Tratamento de Erro
        '------------------------------------
LeProximo_Error:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

        '-------------------------
        'FIM
        '-------------------------

    End Sub

    ''' <summary>
    ''' Deletes the plan row first and then its value rows in BNF_PLANO_VALOR, both matched on the
    ''' same three key fields. A key with no rows still ends with Retorno 0.
    ''' </summary>
    Public Sub Exclui()

        Dim pSQL As String
        pSQL = ""

        On Error GoTo Exclui_Error

        'preparando query de delete
        pSQL = "DELETE FROM BNF_BENEFICIO_PLANO"

        'Inicializando WHERE
        pSQL = pSQL & " WHERE "

        'Colocando Chave Primária no WHERE
        pSQL = pSQL & " bnpCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"
        pSQL = pSQL & " AND bnpCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"
        pSQL = pSQL & " AND bnpCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"

        'Executando
        mvarCn.Execute(pSQL, , -1)

        'preparando query de delete
        pSQL = "DELETE FROM BNF_PLANO_VALOR"

        'Inicializando WHERE
        pSQL = pSQL & " WHERE "

        'Colocando Chave Primária no WHERE
        pSQL = pSQL & " bpvCodEmpresa ='" & fTextoSQL(mbnpCodEmpresa) & "'"
        pSQL = pSQL & " AND bpvCodBeneficio ='" & fTextoSQL(mbnpCodBeneficio) & "'"
        pSQL = pSQL & " AND bpvCodPlano ='" & fTextoSQL(mbnpCodPlano) & "'"

        'Executando
        mvarCn.Execute(pSQL, , -1)

        mvarRetorno = 0

        '------------------------------------
        'Tratamento de Erro
        '------------------------------------
Excui_Sair:
        Exit Sub

Exclui_Error:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume Excui_Sair

    End Sub

    ''' <summary>
    ''' Advances the cursor opened by MontaSet, so it must follow a successful MontaSet. A typical
    ''' loop calls MontaSet, then LeProximo until Retorno is 1.
    ''' </summary>
    Public Sub LeProximo()

        ' With errors ignored, a failing MoveNext falls through to the EOF test, which then
        ' decides the result.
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

        ' The row is loaded only after the EOF test, so Retorno 1 always means the fields still
        ' hold the previous row.
        sMoveDados()

        '-------------------------
        'FIM
        '-------------------------
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        'Fechando
        If Not mvarDset Is Nothing Then mvarDset.Close()
        ' Only the recordset is released here. The connection supplied through BD is not closed.
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        'Inicializando
        mbnpCodEmpresa = ""
        mbnpCodBeneficio = ""
        mbnpCodPlano = ""
        mbnpDenominacao = ""
        mbnpUnidade = ""
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing closes the open cursor. Since no finalizer is declared, the SuppressFinalize
        ' call has no further effect.
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
