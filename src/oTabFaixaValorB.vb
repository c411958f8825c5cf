''' <summary>
''' Reads, writes and deletes the bands of a value table stored in BNF_TABELA_FAIXA, each band keyed
''' by company, table code, start-of-validity date and band number, and keeps the table's name in
''' BNF_TABELA_HEADER. The caller first sets the connection through BD and the database type through
''' TipoBanco, then fills the key properties that each query reads from the private fields. MontaSet
''' opens a recordset ordered by band number and copies the first row into the fields through
''' sMoveDados, and LeProximo steps through the remaining rows the same way. Salva, ExcluiFaixa and
''' ExcluiTabela write from the same fields, and most public members report their outcome through
''' Retorno instead of raising errors.
''' </summary>
Friend Class oTabFaixaValorB
    Implements System.IDisposable
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset left open by MontaSet so that LeProximo can keep walking it; MontaSet closes the
    ''' previous one before a new query, and Class_Terminate_VB6 closes it at Dispose or
    ''' finalization.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status read through Retorno: 0 success, 1 no row or end of recordset, 2 error caught by a
    ''' handler, 15 insert of an existing band, 45 update of a missing band.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean          '//Todos as Faixas são tratadas
    ''' <summary>
    ''' Passed to every CR77Lib date-formatting call, so it must be set before any query that
    ''' filters on the start-of-validity date.
    ''' </summary>
    Private mvarTipoBanco As Short
    Private mbtfCodEmpresa As String
    Private mbtfCodTabela As String
    ''' <summary>
    ''' Object because sMoveDados stores either the raw column value or "" for a null date; queries
    ''' turn it back to text with CStr before formatting.
    ''' </summary>
    Private mbtfDtInicVigencia As Object
    Private mbtfDtFimVigencia As Object
    Private mbtfNroFaixa As Short
    Private mbtfValorLimiteSup As Double
    Private mbtfFatorMultiplic As Single
    Private mbtfFatorDivisao As Single
    Private mbtfValorSoma As Double
    Private mbtfValorDeduzir As Double
    Private mbtfTeto As Double
    Private mbtfDias As Integer
    Private mbtfReservaDados As String
    Private mbtfNomeFaixa As String

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mbtfCodEmpresa
        End Get
        Set(ByVal Value As String)
            mbtfCodEmpresa = Value
        End Set
    End Property


    Public Property NomeFaixa() As String
        Get
            NomeFaixa = mbtfNomeFaixa
        End Get
        Set(ByVal Value As String)
            mbtfNomeFaixa = Value
        End Set
    End Property


    Public Property CodTabela() As String
        Get
            CodTabela = mbtfCodTabela
        End Get
        Set(ByVal Value As String)
            mbtfCodTabela = Value
        End Set
    End Property

    Public Property DtInicVigencia() As Object
        Get
            DtInicVigencia = mbtfDtInicVigencia
        End Get
        Set(ByVal Value As Object)
            ' UCase converts the assigned value to an upper-cased string, so a Date assigned here
            ' is kept as its text form, not as a Date.
            mbtfDtInicVigencia = UCase(Value)
        End Set
    End Property


    Public Property DtFimVigencia() As Object
        Get
            DtFimVigencia = mbtfDtFimVigencia
        End Get
        Set(ByVal Value As Object)
            mbtfDtFimVigencia = Value
        End Set
    End Property

    Public Property NroFaixa() As Short
        Get
            NroFaixa = mbtfNroFaixa
        End Get
        Set(ByVal Value As Short)
            mbtfNroFaixa = Value
        End Set
    End Property

    Public Property ValorLimiteSup() As Double
        Get
            ValorLimiteSup = mbtfValorLimiteSup
        End Get
        Set(ByVal Value As Double)
            mbtfValorLimiteSup = Value
        End Set
    End Property


    Public Property FatorMultiplic() As Single
        Get
            FatorMultiplic = mbtfFatorMultiplic
        End Get
        Set(ByVal Value As Single)
            mbtfFatorMultiplic = Value
        End Set
    End Property


    Public Property FatorDivisao() As Single
        Get
            FatorDivisao = mbtfFatorDivisao
        End Get
        Set(ByVal Value As Single)
            mbtfFatorDivisao = Value
        End Set
    End Property

    Public Property ValorSoma() As Double
        Get
            ValorSoma = mbtfValorSoma
        End Get
        Set(ByVal Value As Double)
            mbtfValorSoma = Value
        End Set
    End Property

    Public Property ValorDeduzir() As Double
        Get
            ValorDeduzir = mbtfValorDeduzir
        End Get
        Set(ByVal Value As Double)
            mbtfValorDeduzir = Value
        End Set
    End Property

    Public Property Teto() As Double
        Get
            Teto = mbtfTeto
        End Get
        Set(ByVal Value As Double)
            mbtfTeto = Value
        End Set
    End Property


    ''' <summary>
    ''' The Double assigned here is converted to the Integer field, so fractions are rounded to
    ''' even: 2.5 is stored as 2 and 3.5 as 4.
    ''' </summary>
    Public Property Dias() As Double
        Get
            Dias = mbtfDias
        End Get
        Set(ByVal Value As Double)
            mbtfDias = Value
        End Set
    End Property

    Public Property ReservaDados() As String
        Get
            ReservaDados = mbtfReservaDados
        End Get
        Set(ByVal Value As String)
            mbtfReservaDados = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting the connection also sets mvarTotalSet to True, so a caller who wants MontaSet to
    ''' load a single band must set TotalSet to False after BD, not before.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
        Get
            BD = mvarCn
        End Get
    End Property

    ''' <summary>
    ''' Only MontaSet, LeProximo, Salva, ExcluiFaixa and ExcluiTabela change this value;
    ''' NroProxFaixa, FxForaDeOrdem, SalvaHdrTab and SeTabelaTemFaixas return their result directly
    ''' and leave it as it was.
    ''' </summary>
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
    ''' Doubles every single quote so that text can sit inside a quoted SQL literal: a'b becomes
    ''' a''b.
    ''' </summary>
    Private Function fSQLTexto(ByVal pTexto As String) As String
        fSQLTexto = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Returns the highest band number for the current company, table and start date plus one, 1
    ''' when there are no bands, and -1 when the query fails. Example: bands 1, 2 and 5 give 6,
    ''' because only the maximum is read and gaps are not refilled.
    ''' </summary>
    Public Function NroProxFaixa() As Short
        Dim vSQL As String
        Dim vDsetAux As ADODB.Recordset
        vSQL = ""
        On Error GoTo Trata_Erro_Err

        vSQL = "SELECT Max(btfNroFaixa) as M FROM BNF_TABELA_FAIXA  "
        vSQL = vSQL & " WHERE btfCodEmpresa='" & fSQLTexto(mbtfCodEmpresa) & "' "
        vSQL = vSQL & " AND btfCodTabela='" & fSQLTexto(mbtfCodTabela) & "'"
        vSQL = vSQL & " AND btfDtInicVigencia=" & CR77Lib.oLib.CR_FormatData(CStr(mbtfDtInicVigencia), mvarTipoBanco)

        vDsetAux = mvarCn.Execute(vSQL, , 0)
        If vDsetAux.EOF Then
            NroProxFaixa = 1
        Else
            ' MAX over no rows still returns one row holding NULL, so this branch is what normally
            ' produces 1 for an empty table.
            If IsDBNull(vDsetAux.Fields("M").Value) Then
                NroProxFaixa = 1
            Else
                NroProxFaixa = vDsetAux.Fields("M").Value + 1
            End If
        End If

' Shared exit reached both after success and through Resume after an error, so the auxiliary
' recordset is closed on either path.
Trata_Erro:
        If Not vDsetAux Is Nothing Then vDsetAux.Close()
        vDsetAux = Nothing
        Exit Function
Trata_Erro_Err:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Método: NroProxFaixa")
        NroProxFaixa = -1
        Resume Trata_Erro
    End Function

    ''' <summary>
    ''' Loads the bands for the current key into mvarDset and the first of them into the properties.
    ''' It returns Retorno 2 without querying when BD was never set.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String
        vSQL = ""
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oTabFaixaValorBen: Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Trata_Erro_Err
        ' The recordset from an earlier call is closed before it is replaced, so only one stays
        ' open per instance.
        If Not mvarDset Is Nothing Then mvarDset.Close()

        vSQL = "SELECT * FROM BNF_TABELA_FAIXA  "
        vSQL = vSQL & " WHERE btfCodEmpresa='" & fSQLTexto(mbtfCodEmpresa) & "' "
        vSQL = vSQL & " AND btfCodTabela='" & fSQLTexto(mbtfCodTabela) & "'"
        vSQL = vSQL & " AND btfDtInicVigencia=" & CR77Lib.oLib.CR_FormatData(CStr(mbtfDtInicVigencia), mvarTipoBanco)
        ' With TotalSet False only the band in NroFaixa is selected; otherwise every band of that
        ' table and start date is selected.
        If Not mvarTotalSet Then
            vSQL = vSQL & " AND btfNrofaixa=" & mbtfNroFaixa
        End If
        ' The ordering is what lets LeProximo visit the bands in ascending band-number order.
        vSQL = vSQL & " ORDER BY btfNrofaixa"

        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' With no matching row Retorno becomes 1 and the properties keep whatever values they held
        ' before.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If


        Exit Sub
Trata_Erro_Err:
        ' Any failure in the query or in the first sMoveDados call ends with Retorno 2.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

        Exit Sub
    End Sub

    ''' <summary>
    ''' Checks whether pValor, used as the upper limit of band pNrofx, keeps limits rising with band
    ''' number. It returns 1 when any higher-numbered band has a limit at or below pValor or any
    ''' lower-numbered band has a limit at or above it, 0 otherwise, and 2 on error. Example: limits
    ''' 1000, 2000 and 3000 for bands 1 to 3, checking band 2 with 3500, give 1 because band 3's
    ''' 3000 is not above 3500; checking with 1500 gives 0.
    ''' </summary>
    Public Function FxForaDeOrdem(ByVal pNrofx As Short, ByVal pValor As Double) As Short
        Dim vSQL As String
        Dim vDsetAux As ADODB.Recordset
        Dim vValor As Double
        Dim vRetornoAux As Short

        vSQL = ""
        On Error GoTo Trata_Erro_Err

        vSQL = "SELECT * FROM BNF_TABELA_FAIXA "
        vSQL = vSQL & " WHERE btfCodEmpresa='" & fSQLTexto(mbtfCodEmpresa) & "' "
        vSQL = vSQL & " AND btfCodTabela='" & fSQLTexto(mbtfCodTabela) & "'"
        vSQL = vSQL & " AND btfDtInicVigencia=" & CR77Lib.oLib.CR_FormatData(CStr(mbtfDtInicVigencia), mvarTipoBanco)
        vSQL = vSQL & " ORDER BY btfNrofaixa ASC"


        vDsetAux = mvarCn.Execute(vSQL, , 0)
        vRetornoAux = 0
        vValor = pValor

        If Not vDsetAux.EOF Then
            While Not vDsetAux.EOF
                ' The row for pNrofx itself matches neither comparison, so its currently stored
                ' limit never affects the result.
                If (vDsetAux.Fields("btfNroFaixa").Value > Val(pNrofx) And CR77Lib.oLib.CR_fFormataValor(vDsetAux.Fields("btfValorLimiteSup").Value) <= vValor) Or (vDsetAux.Fields("btfNroFaixa").Value < Val(pNrofx) And CR77Lib.oLib.CR_fFormataValor(vDsetAux.Fields("btfValorLimiteSup").Value) >= vValor) Then
                    vRetornoAux = 1
                End If
                vDsetAux.MoveNext()
            End While
        End If
Trata_Erro:
        ' The return value is assigned at the shared exit so that the 2 set by the error handler
        ' is returned after Resume.
        FxForaDeOrdem = vRetornoAux
        If Not vDsetAux Is Nothing Then vDsetAux.Close()
        vDsetAux = Nothing
        Exit Function
Trata_Erro_Err:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Método: FxForaDeOrdem")
        vRetornoAux = 2
        Resume Trata_Erro
    End Function

    ''' <summary>
    ''' Inserts the header row for the company and table with pNomeTab as its name, or updates the
    ''' name when the row already exists. It returns True only after the write succeeds; any error
    ''' leaves the False set at the start.
    ''' </summary>
    Public Function SalvaHdrTab(ByVal pNomeTab As String) As Boolean
        Dim vSQL As String
        Dim vDset As ADODB.Recordset
        vSQL = ""
        On Error GoTo Trata_Erro_Err

        SalvaHdrTab = False
        vSQL = "SELECT * FROM BNF_TABELA_HEADER "
        vSQL = vSQL & " WHERE bthCodEmpresa= '" & fSQLTexto(mbtfCodEmpresa) & "'"
        vSQL = vSQL & " AND bthCodTabela ='" & fSQLTexto(mbtfCodTabela) & "'"

        vDset = mvarCn.Execute(vSQL, , 0)
        ' The existence check and the write are separate statements, so the choice between INSERT
        ' and UPDATE depends on what the SELECT found a moment earlier.
        If vDset.EOF Then
            vSQL = "INSERT INTO BNF_TABELA_HEADER "
            vSQL = vSQL & "(bthCodEmpresa,bthCodTabela,bthDenominacao)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & fSQLTexto(mbtfCodEmpresa) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mbtfCodTabela) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(pNomeTab) & "')"
        Else
            vSQL = "UPDATE BNF_TABELA_HEADER"
            vSQL = vSQL & " SET bthDenominacao='" & CR77Lib.oLib.CR_fCheckTexto(pNomeTab) & "'"
            vSQL = vSQL & " WHERE bthCodEmpresa= '" & fSQLTexto(mbtfCodEmpresa) & "'"
            vSQL = vSQL & " AND bthCodTabela ='" & fSQLTexto(mbtfCodTabela) & "'"

        End If
        mvarCn.Execute(vSQL, , -1)
        SalvaHdrTab = True

Trata_Erro:
        If Not vDset Is Nothing Then vDset.Close()
        vDset = Nothing
        Exit Function
Trata_Erro_Err:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Método: SalvaHdrTab")
        Resume Trata_Erro
    End Function

    ''' <summary>
    ''' Writes the current band: pModo 1 inserts a new band and any other value updates an existing
    ''' one. Retorno becomes 15 when an insert finds the band already present, 45 when an update
    ''' finds none, 0 after the write, and 2 on error.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim vDset As ADODB.Recordset
        Dim vInserir As Short
        vSQL = ""
        On Error GoTo Trata_Erro_Err

        vSQL = "SELECT * FROM BNF_TABELA_FAIXA"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " btfCodEmpresa ='" & fSQLTexto(mbtfCodEmpresa) & "'"
        vSQL = vSQL & " AND btfCodTabela ='" & fSQLTexto(mbtfCodTabela) & "'"
        vSQL = vSQL & " AND btfDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(CStr(mbtfDtInicVigencia), mvarTipoBanco)
        vSQL = vSQL & " AND btfNroFaixa = " & mbtfNroFaixa

        ' The full key, including the band number, decides whether the band exists before either
        ' statement is built.
        vDset = mvarCn.Execute(vSQL, , 0)
        If vDset.EOF Then
            If pModo = 1 Then
                vInserir = 1
            Else
                mvarRetorno = 45
                ' The validation failures jump to the cleanup label with their own Retorno already
                ' set, so no write is made and the status is not overwritten with 0.
                GoTo Trata_Erro
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15  '//Registro já existe
                GoTo Trata_Erro
            Else
                vInserir = 0
            End If
        End If

        If vInserir = 1 Then
            vSQL = "INSERT INTO BNF_TABELA_FAIXA("
            vSQL = vSQL & " btfCodEmpresa,"
            vSQL = vSQL & " btfCodTabela,"
            vSQL = vSQL & " btfDtInicVigencia,"
            vSQL = vSQL & " btfDtFimVigencia,"
            vSQL = vSQL & " btfNroFaixa,"
            vSQL = vSQL & " btfValorLimiteSup,"
            vSQL = vSQL & " btfFatorMultiplic,"
            vSQL = vSQL & " btfFatorDivisao,"
            vSQL = vSQL & " btfValorSoma,"
            vSQL = vSQL & " btfValorDeduzir,"
            vSQL = vSQL & " btfTeto,"
            vSQL = vSQL & " btfReservaDados,"
            vSQL = vSQL & " btfNomeFaixa,"
            vSQL = vSQL & " btfDias)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & fSQLTexto(mbtfCodEmpresa) & "',"
            ' Only the insert upper-cases the table code; the existence check above and the UPDATE
            ' filter use CodTabela as it was given.
            vSQL = vSQL & "'" & fSQLTexto(UCase(mbtfCodTabela)) & "',"
            ' A blank date is written as NULL, so a band read back through sMoveDados gets "" for
            ' that date.
            If Trim(mbtfDtInicVigencia) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mbtfDtInicVigencia), mvarTipoBanco, "") & ","
            End If
            If Trim(mbtfDtFimVigencia) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(mbtfDtFimVigencia), mvarTipoBanco, "") & ","
            End If
            vSQL = vSQL & mbtfNroFaixa & ","
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfValorLimiteSup)) & ","
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfFatorMultiplic)) & ","
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfFatorDivisao)) & ","
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfValorSoma)) & ","
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfValorDeduzir)) & ","
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfTeto)) & ","
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbtfReservaDados) & "',"
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mbtfNomeFaixa) & "',"
            vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfDias)) & ")"
        Else
            ' The key columns are used only in the WHERE clause, so an update never moves a band
            ' to another table, date or number.
            vSQL = "UPDATE BNF_TABELA_FAIXA SET "
            vSQL = vSQL & "btfDtFimVigencia = " & CR77Lib.oLib.CR_FormatDataEdit(CStr(mbtfDtFimVigencia), mvarTipoBanco, "") & ","
            vSQL = vSQL & "btfValorLimiteSup = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfValorLimiteSup)) & ","
            vSQL = vSQL & "btfFatorMultiplic = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfFatorMultiplic)) & ","
            vSQL = vSQL & "btfFatorDivisao = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfFatorDivisao)) & ","
            vSQL = vSQL & "btfValorSoma = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfValorSoma)) & ","
            vSQL = vSQL & "btfValorDeduzir = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfValorDeduzir)) & ","
            vSQL = vSQL & "btfTeto = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfTeto)) & ","
            vSQL = vSQL & "btfReservaDados ='" & CR77Lib.oLib.CR_fCheckTexto(mbtfReservaDados) & "',"
            vSQL = vSQL & "btfNomeFaixa ='" & CR77Lib.oLib.CR_fCheckTexto(mbtfNomeFaixa) & "',"
            vSQL = vSQL & "btfDias = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mbtfDias))
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " btfCodEmpresa ='" & fSQLTexto(mbtfCodEmpresa) & "'"
            vSQL = vSQL & " AND btfCodTabela ='" & fSQLTexto(mbtfCodTabela) & "'"
            vSQL = vSQL & " AND btfDtInicVigencia = " & CR77Lib.oLib.CR_FormatData(CStr(mbtfDtInicVigencia), mvarTipoBanco)
            vSQL = vSQL & " AND btfNroFaixa = " & mbtfNroFaixa
        End If
        mvarCn.Execute(vSQL, , -1)
        mvarRetorno = 0
Trata_Erro:
        If Not vDset Is Nothing Then vDset.Close()
        vDset = Nothing
        Exit Sub
Trata_Erro_Err:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Trata_Erro
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the private fields, turning nulls into "" for text
    ''' and dates and into 0 for numbers. Numeric columns pass through CR_fFormataValor before
    ''' assignment, and Retorno ends as 0, 1 at end of data, or 2 on error.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Reaching the end of the recordset is reported with Retorno 1 and leaves every field as
        ' it was.
        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo Trata_Saida
        End If

        If IsDBNull(mvarDset.Fields("btfCodEmpresa").Value) Then
            mbtfCodEmpresa = ""
        Else
            mbtfCodEmpresa = mvarDset.Fields("btfCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("btfCodTabela").Value) Then
            mbtfCodTabela = ""
        Else
            mbtfCodTabela = mvarDset.Fields("btfCodTabela").Value
        End If

        If IsDBNull(mvarDset.Fields("btfDtInicVigencia").Value) Then
            mbtfDtInicVigencia = ""
        Else
            mbtfDtInicVigencia = mvarDset.Fields("btfDtInicVigencia").Value
        End If

        If IsDBNull(mvarDset.Fields("btfDtFimVigencia").Value) Then
            mbtfDtFimVigencia = ""
        Else
            mbtfDtFimVigencia = mvarDset.Fields("btfDtFimVigencia").Value
        End If

        If IsDBNull(mvarDset.Fields("btfNroFaixa").Value) Then
            mbtfNroFaixa = 0
        Else
            ' Stored in a Short, so a band number beyond 32767 raises an overflow and lands in the
            ' error handler with Retorno 2.
            mbtfNroFaixa = mvarDset.Fields("btfNroFaixa").Value
        End If

        If IsDBNull(mvarDset.Fields("btfValorLimiteSup").Value) Then
            mbtfValorLimiteSup = 0
        Else
            mbtfValorLimiteSup = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("btfValorLimiteSup").Value)
        End If

        If IsDBNull(mvarDset.Fields("btfFatorMultiplic").Value) Then
            mbtfFatorMultiplic = 0
        Else
            mbtfFatorMultiplic = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("btfFatorMultiplic").Value)
        End If

        If IsDBNull(mvarDset.Fields("btfFatorDivisao").Value) Then
            mbtfFatorDivisao = 0
        Else
            mbtfFatorDivisao = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("btfFatorDivisao").Value)
        End If

        If IsDBNull(mvarDset.Fields("btfValorSoma").Value) Then
            mbtfValorSoma = 0
        Else
            mbtfValorSoma = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("btfValorSoma").Value)
        End If

        If IsDBNull(mvarDset.Fields("btfValorDeduzir").Value) Then
            mbtfValorDeduzir = 0
        Else
            mbtfValorDeduzir = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("btfValorDeduzir").Value)
        End If

        If IsDBNull(mvarDset.Fields("btfTeto").Value) Then
            mbtfTeto = 0
        Else
            mbtfTeto = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("btfTeto").Value)
        End If

        If IsDBNull(mvarDset.Fields("btfReservaDados").Value) Then
            mbtfReservaDados = ""
        Else
            mbtfReservaDados = mvarDset.Fields("btfReservaDados").Value
        End If

        If IsDBNull(mvarDset.Fields("btfNomeFaixa").Value) Then
            mbtfNomeFaixa = ""
        Else
            mbtfNomeFaixa = mvarDset.Fields("btfNomeFaixa").Value
        End If

        If IsDBNull(mvarDset.Fields("btfDias").Value) Then
            mbtfDias = 0
        Else
            mbtfDias = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("btfDias").Value)
        End If

        mvarRetorno = 0
Trata_Saida:
        Exit Sub
Trata_Erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes the single band matching the full key. The remaining bands are not renumbered, so
    ''' NroProxFaixa still returns the old maximum plus one. A key that matches no row still gives
    ''' Retorno 0, because the affected count is not checked.
    ''' </summary>
    Public Sub ExcluiFaixa()
        Dim vSQL As String
        vSQL = ""
        On Error GoTo Trata_Erro

        vSQL = "DELETE FROM BNF_TABELA_FAIXA  "
        vSQL = vSQL & " WHERE btfCodEmpresa='" & fSQLTexto(mbtfCodEmpresa) & "' "
        vSQL = vSQL & " AND btfCodTabela='" & fSQLTexto(mbtfCodTabela) & "'"
        vSQL = vSQL & " AND btfDtInicVigencia=" & CR77Lib.oLib.CR_FormatData(CStr(mbtfDtInicVigencia), mvarTipoBanco)
        vSQL = vSQL & " AND btfNrofaixa=" & mbtfNroFaixa
        mvarCn.Execute(vSQL, , -1)
        mvarRetorno = 0
        Exit Sub
Trata_Erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiFaixa")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' With pModo 1 it deletes only the bands of the current start date and keeps the header. With
    ''' any other value it deletes every band of the table across all dates, then the header row,
    ''' inside one transaction.
    ''' </summary>
    Public Sub ExcluiTabela(ByVal pModo As Short)
        Dim vSQL As String
        Dim vEmTransacao As Boolean
        vSQL = ""
        On Error GoTo Trata_Erro

        vEmTransacao = False

        vSQL = "DELETE FROM BNF_TABELA_FAIXA WHERE "
        vSQL = vSQL & " btfCodEmpresa='" & fSQLTexto(mbtfCodEmpresa) & "'"
        vSQL = vSQL & " AND btfCodTabela='" & fSQLTexto(mbtfCodTabela) & "'"

        ' The single-date path runs outside any transaction, so an error here leaves vEmTransacao
        ' False and nothing is rolled back.
        If pModo = 1 Then
            vSQL = vSQL & " AND btfDtInicVigencia=" & CR77Lib.oLib.CR_FormatData(CStr(mbtfDtInicVigencia), mvarTipoBanco)
            mvarCn.Execute(vSQL, , -1)
            mvarRetorno = 0
            Exit Sub
        End If

        ' The transaction makes the band delete and the header delete succeed or fail together.
        mvarCn.BeginTrans()
        vEmTransacao = True

        mvarCn.Execute(vSQL, , -1)

        vSQL = "DELETE FROM BNF_TABELA_HEADER "
        vSQL = vSQL & " WHERE bthCodEmpresa='" & fSQLTexto(mbtfCodEmpresa) & "' "
        vSQL = vSQL & " AND bthCodTabela='" & fSQLTexto(mbtfCodTabela) & "'"
        mvarCn.Execute(vSQL, , -1)

        mvarCn.CommitTrans()
        vEmTransacao = False

        mvarRetorno = 0

        Exit Sub
Trata_Erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ExcluiTabela")
        ' The rollback runs only when BeginTrans has already succeeded, so a failure before or
        ' inside BeginTrans does not call RollbackTrans.
        If vEmTransacao Then
            mvarCn.RollbackTrans()
        End If
        vEmTransacao = False
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reports whether the table has any band for the company under any start date. The start is
    ''' True, so when the query fails the function still returns True.
    ''' </summary>
    Public Function SeTabelaTemFaixas() As Boolean
        Dim vSQL As String
        Dim vDset As ADODB.Recordset
        vSQL = ""
        On Error GoTo Trata_Erro_Err

        SeTabelaTemFaixas = True
        vSQL = "SELECT *  FROM BNF_TABELA_FAIXA  "
        vSQL = vSQL & " WHERE btfCodEmpresa='" & fSQLTexto(mbtfCodEmpresa) & "' "
        vSQL = vSQL & " AND btfCodTabela='" & fSQLTexto(mbtfCodTabela) & "'"

        vDset = mvarCn.Execute(vSQL, , 0)
        If vDset.EOF Then
            SeTabelaTemFaixas = False
        End If

Trata_Erro:
        If Not vDset Is Nothing Then vDset.Close()
        vDset = Nothing
        Exit Function
Trata_Erro_Err:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Método: Verifica se tem Faixas")
        Resume Trata_Erro
    End Function

    ''' <summary>
    ''' Advances mvarDset to the next band and loads it through sMoveDados. Retorno is 1 when there
    ''' is no recordset or it has run out of rows.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors here are skipped, not reported, so a failing MoveNext leaves Retorno as the EOF
        ' check or sMoveDados sets it.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
            GoTo Trata_Saida
        End If

        Call sMoveDados()
Trata_Saida:
        Exit Sub
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes only the recordset; the connection given through BD is left open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next


        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' The text fields start as "" so that queries built before the key properties are set contain
    ''' empty literals.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        mbtfCodEmpresa = ""
        mbtfCodTabela = ""
        mbtfReservaDados = ""
        mbtfNomeFaixa = ""
        Class_Initialize_VB6()
    End Sub
    Protected Overrides Sub Finalize()
        ' Releases the recordset when the object is collected without Dispose having been called.
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#Region "IDisposable Support"
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' SuppressFinalize stops Finalize from running the same cleanup a second time after
        ' Dispose.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        ' Both overloads run the same cleanup whatever the value of disposing.
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
