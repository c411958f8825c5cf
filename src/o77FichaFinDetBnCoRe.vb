' Maps rows of table FICHAFINANC_DETALHE_BENEF_CORE to in-memory fields and back, through an ADODB
' connection supplied by the caller. Callers fill the key properties and then call one of these:
' BuscaChave and then Salva to insert or update, MontaSet and LeProximo to read rows one at a time
' into the same fields, ProximoRegistro to get the next free sequence number, or Exclui to delete.
' Every statement is built as tagged text, translated by CR77Lib.oSQL.CR_Traduz, and run from its
' CR_SQLGerado. Most methods report through Retorno (0 success, 1 no row or end of set, 2 error)
' and show errors through CR77Lib.oErr.CR_ExibeErros.
Imports VB = Microsoft.VisualBasic
Friend Class o77FichaFinDetBnCoRe : Implements IDisposable
Private Const ctObj As String = "o77FichaFinDetBnCoRe"

    ''' <summary>
    ''' Set by the last completed BuscaChave to record whether the key then in the fields matched a
    ''' row; Salva chooses between insert and update from it.
    ''' </summary>
    Private mChaveExiste    As Boolean
    ''' <summary>
    ''' True only after BuscaChave ran its query without error. Salva refuses to run while it is
    ''' False (error 1024, Retorno 2). Nothing shown clears it after a save, so it keeps describing
    ''' the last lookup.
    ''' </summary>
    Private mBuscaChave     As Boolean
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    Private mRetorno   As Short
    ''' <summary>
    ''' When True, MontaSet leaves finNroSeq out of the filter and returns every sequence in
    ''' ascending order. When False, it reads the single row with the current NroSeq. Assigning
    ''' BDConexao forces it to True.
    ''' </summary>
    Private mTotalSet  As Boolean
    Private mOrdemSet  As Short
    ''' <summary>
    ''' The constructor sets -1 to mean not set. MontaSet, BuscaChave and ProximoRegistro stop while
    ''' it is still -1, so BDClasse must be assigned before them.
    ''' </summary>
    Private mTipoBanco As Short

    ''' <summary>
    ''' CodPessoa through NroSeq form the key used in every WHERE clause. TpInscrPrest onward are
    ''' the only columns an update changes.
    ''' </summary>
    Private mfinCodPessoa As Integer
    Private mfinNroDependente As Short
    Private mfinTipoFolha As String
    Private mfinTipoFolhaSecund As String
    Private mfinDataCompet As Integer
    ''' <summary>
    ''' Held as Object rather than a date because sMoveDados stores an empty string for a null
    ''' column, and Salva writes NULL on insert when the trimmed text is empty.
    ''' </summary>
    Private mfinDtInicVigencia As Object
    Private mfinCaracFolha As Short
    Private mfinCodigoRubrica As Short
    Private mfinTpEvento As Short
    Private mfinNroSeq As Short
    Private mfinTpInscrPrest As Short
    Private mfinNrInscrPrest As String
    Private mfinNomePrest As String
    Private mfinVlrReembAnoAtu As Double
    Private mfinVlrReembAnoAnt As Double
    Private mfinVlrCoParticipacao As Double

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mfinCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mfinCodPessoa = Value
        End Set
    End Property

    Public Property NroDependente() As Short
        Get
            NroDependente = mfinNroDependente
        End Get
        Set(ByVal Value As Short)
            mfinNroDependente = Value
        End Set
    End Property

    Public Property TipoFolha() As String
        Get
            TipoFolha = mfinTipoFolha
        End Get
        Set(ByVal Value As String)
            mfinTipoFolha = Value
        End Set
    End Property

    Public Property TipoFolhaSecund() As String
        Get
            TipoFolhaSecund = mfinTipoFolhaSecund
        End Get
        Set(ByVal Value As String)
            mfinTipoFolhaSecund = Value
        End Set
    End Property

    Public Property DataCompet() As Integer
        Get
            DataCompet = mfinDataCompet
        End Get
        Set(ByVal Value As Integer)
            mfinDataCompet = Value
        End Set
    End Property

    Public Property DtInicVigencia() As Object
        Get
            DtInicVigencia = mfinDtInicVigencia
        End Get
        Set(ByVal Value As Object)
            mfinDtInicVigencia = Value
        End Set
    End Property

    Public Property CaracFolha() As Short
        Get
            CaracFolha = mfinCaracFolha
        End Get
        Set(ByVal Value As Short)
            mfinCaracFolha = Value
        End Set
    End Property

    Public Property CodigoRubrica() As Short
        Get
            CodigoRubrica = mfinCodigoRubrica
        End Get
        Set(ByVal Value As Short)
            mfinCodigoRubrica = Value
        End Set
    End Property

    Public Property TpEvento() As Short
        Get
            TpEvento = mfinTpEvento
        End Get
        Set(ByVal Value As Short)
            mfinTpEvento = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns one more than the highest finNroSeq under the nine key columns above NroSeq; for
    ''' example, existing sequences 1, 2 and 5 give 6. If translation fails or an error is raised,
    ''' the function value is never assigned and the caller gets 0.
    ''' </summary>
    Public Function ProximoRegistro() As Integer
    On Error GoTo Trata_Erro

    Dim mSQL As String

    mSQL = ""

   'verifica se foi setado um tipo de banco
    If mTipoBanco = -1 Then VBLibrary.VB6Methods.MsgBox6("oFichafinDetBnCoRe:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro"): Exit Function
   
    ' Filters on the same nine columns as MontaSet but without finNroSeq, so every sequence under
    ' the key is counted.
    mSQL = "SELECT Max(finNroSeq)  as M FROM FICHAFINANC_DETALHE_BENEF_CORE"
    mSQL = mSQL & " WHERE "
    ' Each value is tagged by its field's type for CR_Traduz: % before integer fields, $[ ] around
    ' strings, @ before the validity date, and # before doubles.
    mSQL = mSQL & " finCodPessoa = %" & mfinCodPessoa
    mSQL = mSQL & " AND finNroDependente = %" & mfinNroDependente
    mSQL = mSQL & " AND finTipoFolha =$[" & mfinTipoFolha & "]"
    mSQL = mSQL & " AND finTipoFolhaSecund =$[" & mfinTipoFolhaSecund & "]"
    mSQL = mSQL & " AND finDataCompet = %" & mfinDataCompet
    mSQL = mSQL & " AND finDtInicVigencia = @" & mfinDtInicVigencia
    mSQL = mSQL & " AND finCaracFolha = %" & mfinCaracFolha
    mSQL = mSQL & " AND finCodigoRubrica = %" & mfinCodigoRubrica
    mSQL = mSQL & " AND finTpEvento = %" & mfinTpEvento

    Dim mDsetAux As ADODB.Recordset
    With CR77Lib.oSQL
        If Not .CR_Traduz(mSQL, False) = True Then
            Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: ProximoRegistro", 0)
            GoTo NaoProximo
        Else
            mDsetAux = mCnx.Execute(.CR_SQLGerado, , 0)
        End If
    End With

    ' With no matching row, Max still yields one row holding NULL. Either that or EOF means there
    ' is no earlier sequence, so numbering starts at 1.
    If mDsetAux.EOF Then
        ProximoRegistro = 1
    Else
        If IsDBNull(mDsetAux.Fields("m").Value) Then
            ProximoRegistro = 1
        Else
            ProximoRegistro = mDsetAux.Fields("m").Value + 1
        End If
    End If
    
NaoProximo:
    ' Reached by the normal path, the translation failure and the error handler alike, so the
    ' auxiliary recordset is closed on every way out.
    If Not mDsetAux Is Nothing Then mDsetAux.Close()
    mDsetAux = Nothing
    Exit Function

Trata_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: ProximoRegistro", 0)
    Resume NaoProximo

    End Function

    Public Property NroSeq() As Short
        Get
            NroSeq = mfinNroSeq
        End Get
        Set(ByVal Value As Short)
            mfinNroSeq = Value
        End Set
    End Property

    Public Property TpInscrPrest() As Short
        Get
            TpInscrPrest = mfinTpInscrPrest
        End Get
        Set(ByVal Value As Short)
            mfinTpInscrPrest = Value
        End Set
    End Property

    Public Property NrInscrPrest() As String
        Get
            NrInscrPrest = mfinNrInscrPrest
        End Get
        Set(ByVal Value As String)
            mfinNrInscrPrest = Value
        End Set
    End Property

    Public Property NomePrest() As String
        Get
            NomePrest = mfinNomePrest
        End Get
        Set(ByVal Value As String)
            mfinNomePrest = Value
        End Set
    End Property

    Public Property VlrReembAnoAtu() As Double
        Get
            VlrReembAnoAtu = mfinVlrReembAnoAtu
        End Get
        Set(ByVal Value As Double)
            mfinVlrReembAnoAtu = Value
        End Set
    End Property

    Public Property VlrReembAnoAnt() As Double
        Get
            VlrReembAnoAnt = mfinVlrReembAnoAnt
        End Get
        Set(ByVal Value As Double)
            mfinVlrReembAnoAnt = Value
        End Set
    End Property

    Public Property VlrCoParticipacao() As Double
        Get
            VlrCoParticipacao = mfinVlrCoParticipacao
        End Get
        Set(ByVal Value As Double)
            mfinVlrCoParticipacao = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter also turns on mTotalSet, so reading every sequence becomes the default once a
    ''' connection is assigned. Set TotalSet to False afterwards to read a single row.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' 0 means success, 1 means no row or end of set, and 2 means error. BuscaChave and
    ''' ProximoRegistro do not change it.
    ''' </summary>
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
    ''' Opens mDset on the rows matching the key fields and loads the first row into the fields
    ''' through sMoveDados. It requires BDConexao and BDClasse; if either is missing, or translation
    ''' or execution fails, Retorno is 2. An empty result gives Retorno 1 and leaves the fields as
    ''' they were.
    ''' </summary>
    Public Sub MontaSet()

    On Error GoTo Trata_Erro

    Dim mSQL As String

    mSQL = ""

    If mCnx Is Nothing Then Call CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1): mRetorno = 2: GoTo Fim
    If mTipoBanco = -1 Then Call CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1): mRetorno = 2: GoTo Fim
    
    ' Any previous recordset is dropped, so each call restarts reading from the first matching
    ' row.
    mDset = Nothing
    mDset = New ADODB.Recordset

    mSQL = "SELECT * FROM FICHAFINANC_DETALHE_BENEF_CORE"
    mSQL = mSQL & " WHERE "
    mSQL = mSQL & " finCodPessoa = %" & mfinCodPessoa
    mSQL = mSQL & " AND finNroDependente = %" & mfinNroDependente
    mSQL = mSQL & " AND finTipoFolha =$[" & mfinTipoFolha & "]"
    mSQL = mSQL & " AND finTipoFolhaSecund =$[" & mfinTipoFolhaSecund & "]"
    mSQL = mSQL & " AND finDataCompet = %" & mfinDataCompet
    mSQL = mSQL & " AND finDtInicVigencia = @" & mfinDtInicVigencia
    mSQL = mSQL & " AND finCaracFolha = %" & mfinCaracFolha
    mSQL = mSQL & " AND finCodigoRubrica = %" & mfinCodigoRubrica
    mSQL = mSQL & " AND finTpEvento = %" & mfinTpEvento

    ' With TotalSet False, the filter uses the same full ten-column key that BuscaChave, Salva and
    ' Exclui use.
    If Not mTotalSet Then
        mSQL = mSQL & " AND finNroSeq = %" & mfinNroSeq
    Else
    'Ordem default de leitura
            mSQL = mSQL & " ORDER BY finNroSeq ASC"

    End If

    With CR77Lib.oSQL
        If Not .CR_Traduz(mSQL, False) = True Then
            Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: MontaSet", 0)
            mRetorno = 2
            GoTo Fim
        Else
            mDset = mCnx.Execute(.CR_SQLGerado, , 0)
        End If
    End With

    ' On the ordered path the recordset stays open in mDset, and the caller calls LeProximo for
    ' each further row.
    If mDset.EOF Then
        mRetorno = 1
      Else
        Call sMoveDados()
      End If
  
    Exit Sub

Trata_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
    mRetorno = 2

Fim:
    
    End Sub

    ''' <summary>
    ''' Looks up the row with the full ten-column key and reports whether it exists; the flags it
    ''' sets are the gate for Salva. It returns False both when no row matches and when the lookup
    ''' fails, but only a completed query leaves mBuscaChave True.
    ''' </summary>
    Public Function BuscaChave() As Boolean
    On Error GoTo BuscaChvErr

    Dim mSQL As String
    mSQL = ""

    mBuscaChave = False
    BuscaChave = False

    If mCnx Is Nothing Then Call CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1): GoTo FimBusca
    If mTipoBanco = -1 Then Call CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1): GoTo FimBusca
    
    mSQL = "SELECT * FROM FICHAFINANC_DETALHE_BENEF_CORE"
    mSQL = mSQL & " WHERE "
    mSQL = mSQL & " finCodPessoa = %" & mfinCodPessoa
    mSQL = mSQL & " AND finNroDependente = %" & mfinNroDependente
    mSQL = mSQL & " AND finTipoFolha =$[" & mfinTipoFolha & "]"
    mSQL = mSQL & " AND finTipoFolhaSecund =$[" & mfinTipoFolhaSecund & "]"
    mSQL = mSQL & " AND finDataCompet = %" & mfinDataCompet
    mSQL = mSQL & " AND finDtInicVigencia = @" & mfinDtInicVigencia
    mSQL = mSQL & " AND finCaracFolha = %" & mfinCaracFolha
    mSQL = mSQL & " AND finCodigoRubrica = %" & mfinCodigoRubrica
    mSQL = mSQL & " AND finTpEvento = %" & mfinTpEvento
    mSQL = mSQL & " AND finNroSeq = %" & mfinNroSeq

    Dim mDsetAux As ADODB.Recordset
    With CR77Lib.oSQL
        If Not .CR_Traduz(mSQL, False) = True Then
            Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)
            GoTo FimBusca
        Else
            mDsetAux = mCnx.Execute(.CR_SQLGerado, , 0)
        End If
    End With

    If mDsetAux.EOF Then
        mChaveExiste = False
        BuscaChave = False
      Else
        mChaveExiste = True
        BuscaChave = True
      End If

    ' Set only after the query completed; the error handler clears it again.
    mBuscaChave = True

FimBusca:
    If Not mDsetAux Is Nothing Then mDsetAux.Close()
    mDsetAux = Nothing
    Exit Function

BuscaChvErr:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
    mBuscaChave = False
    BuscaChave = False
    Resume FimBusca

    End Function

    ''' <summary>
    ''' Inserts when pModo is 1 and the last BuscaChave found no row; updates when pModo is anything
    ''' else and the row was found. The two mismatches end with error 45 (no row, insert not asked)
    ''' or error 15 (row exists, insert asked), each with Retorno 2. For example, a False lookup
    ''' with pModo 1 inserts all sixteen columns, and a True lookup with pModo 0 updates the six
    ''' data columns.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

    On Error GoTo Trata_Erro

    Dim mMODOT     As Short
    Dim mSQL       As String

    mSQL = ""
    
    If mBuscaChave = False Then Call CR77Lib.oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1): mRetorno = 2: GoTo Fim

    If Not mChaveExiste Then
     If pModo = 1 Then mMODOT = 1 Else Call CR77Lib.oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 0): mRetorno = 2: GoTo Fim
    Else
     If pModo = 1 Then Call CR77Lib.oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 0): mRetorno = 2: GoTo Fim Else mMODOT = 0
    End If
    
' Target of the error handler: when CR_ExibeErros returns 4, execution resumes here and the
' statement is rebuilt and run again.
MontaSQL:
    'Inicia a variavel mSQL conforme o mMODOT
    If (mMODOT = 1) Then
        mSQL = "INSERT INTO FICHAFINANC_DETALHE_BENEF_CORE("
        mSQL = mSQL & "finCodPessoa,"
        mSQL = mSQL & "finNroDependente,"
        mSQL = mSQL & "finTipoFolha,"
        mSQL = mSQL & "finTipoFolhaSecund,"
        mSQL = mSQL & "finDataCompet,"
        mSQL = mSQL & "finDtInicVigencia,"
        mSQL = mSQL & "finCaracFolha,"
        mSQL = mSQL & "finCodigoRubrica,"
        mSQL = mSQL & "finTpEvento,"
        mSQL = mSQL & "finNroSeq,"
        mSQL = mSQL & "finTpInscrPrest,"
        mSQL = mSQL & "finNrInscrPrest,"
        mSQL = mSQL & "finNomePrest,"
        mSQL = mSQL & "finVlrReembAnoAtu,"
        mSQL = mSQL & "finVlrReembAnoAnt,"
        mSQL = mSQL & "finVlrCoParticipacao)"
        mSQL = mSQL & " VALUES ("
        mSQL = mSQL & "%" & mfinCodPessoa & ","
        mSQL = mSQL & "%" & mfinNroDependente & ","
        mSQL = mSQL & "$[" & mfinTipoFolha & "],"
        mSQL = mSQL & "$[" & mfinTipoFolhaSecund & "],"
        mSQL = mSQL & "%" & mfinDataCompet & ","
        ' A blank date becomes SQL NULL on insert. The update path never writes this column
        ' because it is part of the key.
        If VB.Trim(mfinDtInicVigencia) = "" Then
            mSQL = mSQL & "NULL,"
                Else
            mSQL = mSQL & "@" & mfinDtInicVigencia & ","
                End If
        mSQL = mSQL & "%" & mfinCaracFolha & ","
        mSQL = mSQL & "%" & mfinCodigoRubrica & ","
        mSQL = mSQL & "%" & mfinTpEvento & ","
        mSQL = mSQL & "%" & mfinNroSeq & ","
        mSQL = mSQL & "%" & mfinTpInscrPrest & ","
        mSQL = mSQL & "$[" & mfinNrInscrPrest & "],"
        mSQL = mSQL & "$[" & mfinNomePrest & "],"
        mSQL = mSQL & "#" & mfinVlrReembAnoAtu & ","
        mSQL = mSQL & "#" & mfinVlrReembAnoAnt & ","
        mSQL = mSQL & "#" & mfinVlrCoParticipacao & ")"
    Else
        ' Only the six data columns are assigned; the ten key columns appear solely in the WHERE
        ' clause that selects the row.
        mSQL = "UPDATE FICHAFINANC_DETALHE_BENEF_CORE SET "

        mSQL = mSQL & "finTpInscrPrest = %" & mfinTpInscrPrest & ","
        mSQL = mSQL & "finNrInscrPrest =$[" & mfinNrInscrPrest & "],"
        mSQL = mSQL & "finNomePrest =$[" & mfinNomePrest & "],"
        mSQL = mSQL & "finVlrReembAnoAtu = #" & mfinVlrReembAnoAtu & ","
        mSQL = mSQL & "finVlrReembAnoAnt = #" & mfinVlrReembAnoAnt & ","
        mSQL = mSQL & "finVlrCoParticipacao = #" & mfinVlrCoParticipacao
        
        mSQL = mSQL & " WHERE "
        mSQL = mSQL & " finCodPessoa = %" & mfinCodPessoa
        mSQL = mSQL & " AND finNroDependente = %" & mfinNroDependente
        mSQL = mSQL & " AND finTipoFolha =$[" & mfinTipoFolha & "]"
        mSQL = mSQL & " AND finTipoFolhaSecund =$[" & mfinTipoFolhaSecund & "]"
        mSQL = mSQL & " AND finDataCompet = %" & mfinDataCompet
        mSQL = mSQL & " AND finDtInicVigencia = @" & mfinDtInicVigencia
        mSQL = mSQL & " AND finCaracFolha = %" & mfinCaracFolha
        mSQL = mSQL & " AND finCodigoRubrica = %" & mfinCodigoRubrica
        mSQL = mSQL & " AND finTpEvento = %" & mfinTpEvento
        mSQL = mSQL & " AND finNroSeq = %" & mfinNroSeq

    End If

    With CR77Lib.oSQL
        If Not .CR_Traduz(mSQL, False) Then
            Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Salva", 0)
            mRetorno = 2
            GoTo Fim
        Else
            mCnx.Execute(.CR_SQLGerado)
        End If
    End With
     
    ' Set only after Execute returned, so Retorno 0 means the statement ran.
    mRetorno = 0

Fim:
    Exit Sub

Trata_Erro:
    ' A reply of 4 retries the whole statement from MontaSQL; any other reply ends with Retorno 2.
    If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0) = 4 Then Resume MontaSQL
    mRetorno = 2
    Resume Fim

    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the fields, replacing a database null with 0 or an
    ''' empty string according to the field's type. The three money columns pass through
    ''' CR77Lib.oLib.CR_fFormataValor before being stored. Retorno is 0 after a full copy, 1 when
    ''' there is no current row, and 2 if a conversion raises an error; in that case the fields
    ''' already copied keep their new values.
    ''' </summary>
    Private Sub sMoveDados()
    On Error GoTo Trata_Erro

    If mDset Is Nothing Then mRetorno = 1: GoTo Saida
    If mDset.EOF Then mRetorno = 1: GoTo Saida
    If IsDBNull(mDset("finCodPessoa").Value) Then
        mfinCodPessoa = 0
      Else
        mfinCodPessoa = mDset("finCodPessoa").Value
      End If
    If IsDBNull(mDset("finNroDependente").Value) Then
        mfinNroDependente = 0
      Else
        mfinNroDependente = mDset("finNroDependente").Value
      End If
    If IsDBNull(mDset("finTipoFolha").Value) Then
        mfinTipoFolha = ""
      Else
        mfinTipoFolha = mDset("finTipoFolha").Value
      End If
    If IsDBNull(mDset("finTipoFolhaSecund").Value) Then
        mfinTipoFolhaSecund = ""
      Else
        mfinTipoFolhaSecund = mDset("finTipoFolhaSecund").Value
      End If
    If IsDBNull(mDset("finDataCompet").Value) Then
        mfinDataCompet = 0
      Else
        mfinDataCompet = mDset("finDataCompet").Value
      End If
    If IsDBNull(mDset("finDtInicVigencia").Value) Then
        ' Uses an empty string rather than Nothing, so Salva's blank check turns it back into NULL
        ' on insert.
        mfinDtInicVigencia = ""
      Else
        mfinDtInicVigencia = mDset("finDtInicVigencia").Value
      End If
    If IsDBNull(mDset("finCaracFolha").Value) Then
        mfinCaracFolha = 0
      Else
        mfinCaracFolha = mDset("finCaracFolha").Value
      End If
    If IsDBNull(mDset("finCodigoRubrica").Value) Then
        mfinCodigoRubrica = 0
      Else
        mfinCodigoRubrica = mDset("finCodigoRubrica").Value
      End If
    If IsDBNull(mDset("finTpEvento").Value) Then
        mfinTpEvento = 0
      Else
        mfinTpEvento = mDset("finTpEvento").Value
      End If
    If IsDBNull(mDset("finNroSeq").Value) Then
        mfinNroSeq = 0
      Else
        mfinNroSeq = mDset("finNroSeq").Value
      End If
    If IsDBNull(mDset("finTpInscrPrest").Value) Then
        mfinTpInscrPrest = 0
      Else
        mfinTpInscrPrest = mDset("finTpInscrPrest").Value
      End If
    If IsDBNull(mDset("finNrInscrPrest").Value) Then
        mfinNrInscrPrest = ""
      Else
        mfinNrInscrPrest = mDset("finNrInscrPrest").Value
      End If
    If IsDBNull(mDset("finNomePrest").Value) Then
        mfinNomePrest = ""
      Else
        mfinNomePrest = mDset("finNomePrest").Value
      End If
    If IsDBNull(mDset("finVlrReembAnoAtu").Value) Then
        mfinVlrReembAnoAtu = 0
      Else
        ' Values that are not null are passed through the library formatter before assignment to
        ' the Double field.
        mfinVlrReembAnoAtu = CR77Lib.oLib.CR_fFormataValor(mDset("finVlrReembAnoAtu").Value)
      End If
    If IsDBNull(mDset("finVlrReembAnoAnt").Value) Then
        mfinVlrReembAnoAnt = 0
      Else
        mfinVlrReembAnoAnt = CR77Lib.oLib.CR_fFormataValor(mDset("finVlrReembAnoAnt").Value)
      End If
    If IsDBNull(mDset("finVlrCoParticipacao").Value) Then
        mfinVlrCoParticipacao = 0
      Else
        mfinVlrCoParticipacao = CR77Lib.oLib.CR_fFormataValor(mDset("finVlrCoParticipacao").Value)
      End If

    mRetorno = 0

    Exit Sub

Trata_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
    mRetorno = 2

Saida:
    Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes the row matching the full ten-column key. Retorno is 0 once the statement runs,
    ''' whether or not a row matched, because the affected count is not read.
    ''' </summary>
    Public Sub Exclui()

    On Error GoTo Trata_Erro

    Dim mSQL As String
    mSQL = ""

    mSQL = "DELETE FROM FICHAFINANC_DETALHE_BENEF_CORE"
    mSQL = mSQL & " WHERE "
    mSQL = mSQL & " finCodPessoa = %" & mfinCodPessoa
    mSQL = mSQL & " AND finNroDependente = %" & mfinNroDependente
    mSQL = mSQL & " AND finTipoFolha =$[" & mfinTipoFolha & "]"
    mSQL = mSQL & " AND finTipoFolhaSecund =$[" & mfinTipoFolhaSecund & "]"
    mSQL = mSQL & " AND finDataCompet = %" & mfinDataCompet
    mSQL = mSQL & " AND finDtInicVigencia = @" & mfinDtInicVigencia
    mSQL = mSQL & " AND finCaracFolha = %" & mfinCaracFolha
    mSQL = mSQL & " AND finCodigoRubrica = %" & mfinCodigoRubrica
    mSQL = mSQL & " AND finTpEvento = %" & mfinTpEvento
    mSQL = mSQL & " AND finNroSeq = %" & mfinNroSeq

    With CR77Lib.oSQL
        If Not .CR_Traduz(mSQL, False) = True Then
            Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)
            mRetorno = 2
            GoTo Fim
        Else
            mCnx.Execute(.CR_SQLGerado)
        End If
    End With

    mRetorno = 0
    
    Exit Sub

Trata_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
    mRetorno = 2

Fim:
    
    End Sub

    ''' <summary>
    ''' Advances mDset and loads the next row, with Retorno 1 marking the end. Typical loop:
    ''' MontaSet with TotalSet True, then LeProximo while Retorno is 0. Errors raised here are not
    ''' reported, though sMoveDados still reports its own.
    ''' </summary>
    Public Sub LeProximo()

    On Error Resume Next

     ' Without a prior MontaSet there is no recordset, so the call ends as if the set were
     ' exhausted.
     If mDset Is Nothing Then mRetorno = 1: Exit Sub

      mDset.MoveNext()

      If mDset.EOF Then
          mRetorno = 1
      Else
          Call sMoveDados()
      End If

    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Drops the references to the recordset and the connection; Close is not called on either
    ''' here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
    On Error Resume Next
     mDset = Nothing
     mCnx = Nothing
    End Sub
    ''' <summary>
    ''' Sets the markers the methods test: mTipoBanco is -1 until BDClasse is assigned, both lookup
    ''' flags are False so Salva needs a BuscaChave first, and the text fields are empty strings.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mChaveExiste   = False
        mBuscaChave    = False
        mCnx           = Nothing
        mDset          = Nothing
        mTipoBanco     = -1
        mfinTipoFolha = ""
        mfinTipoFolhaSecund = ""
        mfinNrInscrPrest = ""
        mfinNomePrest = ""
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' The disposing flag is not examined, so both the public Dispose and any direct caller run the
    ''' same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#Region "IDisposable Support"
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
