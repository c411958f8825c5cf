' Wraps the table BNF_IMP_ESTRUT, whose rows hold a key bieNroCampo, a name and a position, behind
' properties that mirror those three columns. A caller assigns the connection through BDConexao
' and a value through BDClasse. It then either lists rows with MontaSet followed by LeProximo, or
' looks up one key with BuscaChave before Salva inserts or updates it; Exclui deletes by key.
' Every query is built as text with % and $[ ] markers, passed through CR77Lib.oSQL.CR_Traduz, and
' only its translated text, CR_SQLGerado, is executed.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Friend Class o77BnfImpEstrut
  Implements System.IDisposable

  '---------------------------------------------------------------------------------------
  ' procedure : o77BnfImpEstrut
  ' DateTime  : 04/10/2002 15:52
  ' Purpose   :
  '---------------------------------------------------------------------------------------
  '
  Private Const ctObj As String = "o77BnfImpEstrut"

    ''' <summary>
    ''' Set by BuscaChave: mChaveExiste records whether the current NroCampo was found, and
    ''' mBuscaChave whether that lookup ran to completion. Salva refuses to run until mBuscaChave is
    ''' True and uses mChaveExiste to choose between insert and update.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    Private mBuscaChave As Boolean = False

  'local variable(s) to hold property value(s)
  Private mCnx As ADODB.Connection = Nothing
  ''' <summary>
  ''' Cursor shared by MontaSet, LeProximo and sMoveDados; it is replaced on each MontaSet and
  ''' closed on Dispose.
  ''' </summary>
  Private mDset As ADODB.Recordset = Nothing
  ''' <summary>
  ''' Holds 0, 1 or 2 as set by the methods below and is not reset between calls, so read it right
  ''' after the call whose outcome is wanted; BuscaChave reports through its return value instead.
  ''' </summary>
  Private mRetorno As Short
  ''' <summary>
  ''' When True, MontaSet returns every row ordered by bieNroCampo; when False, only the row whose
  ''' bieNroCampo equals NroCampo. Assigning BDConexao sets it to True, so TotalSet False must be
  ''' assigned after the connection to take effect.
  ''' </summary>
  Private mTotalSet As Boolean
  Private mOrdemSet As Short
  ''' <summary>
  ''' -1 means not yet assigned; MontaSet and BuscaChave stop with error 1020 while it keeps that
  ''' value.
  ''' </summary>
  Private mTipoBanco As Short = -1

  ''' <summary>
  ''' NroCampo is the key used in the WHERE clause of BuscaChave, the Salva update, Exclui and the
  ''' filtered MontaSet.
  ''' </summary>
  Private mbieNroCampo As Short
  Private mbieNomeCampo As String = ""
  Private mbieNroPosicao As Short

  Public Property NroCampo() As Short
    Get
      NroCampo = mbieNroCampo
    End Get
    Set(ByVal Value As Short)
      mbieNroCampo = Value
    End Set
  End Property
  Public Property NomeCampo() As String
    Get
      NomeCampo = mbieNomeCampo
    End Get
    Set(ByVal Value As String)
      mbieNomeCampo = Value
    End Set
  End Property
  Public Property NroPosicao() As Short
    Get
      NroPosicao = mbieNroPosicao
    End Get
    Set(ByVal Value As Short)
      mbieNroPosicao = Value
    End Set
  End Property

  '---------------------------------------------------------------------------------------
  ' procedure : BDConexao
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  'Nome da Conexao
  '---------------------------------------------------------------------------------------
  '
  Public Property BDConexao() As Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal Value As ADODB.Connection)
      mCnx = New ADODB.Connection
      mCnx = Value
      mTotalSet = True
    End Set
  End Property

  '---------------------------------------------------------------------------------------
  ' procedure : Retorno
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  'Objeto
  '---------------------------------------------------------------------------------------
  '
  Public ReadOnly Property Retorno() As Short
    Get
      Retorno = mRetorno
    End Get
  End Property

  '---------------------------------------------------------------------------------------
  ' procedure : TotalSet
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal Value As Boolean)
      mTotalSet = Value
    End Set
  End Property

  '---------------------------------------------------------------------------------------
  ' procedure : BDClasse
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Public WriteOnly Property BDClasse() As Short
    Set(ByVal Value As Short)
      mTipoBanco = Value
    End Set
  End Property

  '---------------------------------------------------------------------------------------
  ' procedure : OrdemSet
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal Value As Short)
      mOrdemSet = Value
    End Set
  End Property

  '---------------------------------------------------------------------------------------
  ' procedure : MontaSet
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  'Colecao
  '---------------------------------------------------------------------------------------
  '
  Sub MontaSet()
    ' Any runtime error below, including a failure of the ADO Execute, jumps to trata_erro, which
    ' shows the error and sets Retorno to 2.
    On Error GoTo trata_erro
    Dim mstrQy As String = ""
    'Valida parâmetros obrigatórios
    If (mCnx Is Nothing) Then
      Call CR77Lib.oErr.CR_ExibeErros(1002, "", MSGBOX_ICON_STOP, "Método: MontaSet", 1)
      mRetorno = 2
      Exit Sub
    End If

    If (mTipoBanco = -1) Then
      Call CR77Lib.oErr.CR_ExibeErros(1020, "", MSGBOX_ICON_STOP, "Método: MontaSet", 1)
      mRetorno = 2
      Exit Sub
    End If

    ' A previous listing is closed before being replaced, so repeated MontaSet calls restart from
    ' the first row; State 1 is the ADO open state.
    If Not (mDset Is Nothing) AndAlso mDset.State = 1 Then mDset.Close()
    mDset = Nothing
    mDset = New ADODB.Recordset
    'Monta Query de seleção - Banco de Dados:ADMBEN
    mstrQy = "SELECT *" _
        & " FROM BNF_IMP_ESTRUT"
    ' Example: with TotalSet False and NroCampo 5 the text becomes SELECT * FROM BNF_IMP_ESTRUT
    ' WHERE  bieNroCampo = %5 before translation.
    If (Not mTotalSet) Then
      '---Monta Clausula Where
      mstrQy = mstrQy & " WHERE "
      mstrQy = mstrQy + " bieNroCampo = %" & mbieNroCampo
    Else
      mstrQy = mstrQy & " Order By bieNroCampo ASC"
    End If
    '---Valida a query gerada
    With CR77Lib.oSQL
      ' If CR_Traduz rejects the text, its message and generated SQL are shown and nothing is
      ' executed.
      If Not (.CR_Traduz(mstrQy, False)) Then
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, MSGBOX_ICON_STOP, "Método: MontaSet", False)
        mRetorno = 2
        Exit Sub
      End If
      ' The recordset returned by Execute replaces the one created above, which is never used for
      ' the query.
      mDset = mCnx.Execute(.CR_SQLGerado)
    End With

    ' An empty result leaves the properties holding their previous values and sets Retorno to 1;
    ' otherwise the first row is copied into them and sMoveDados sets Retorno.
    If (mDset.EOF) Then
      mRetorno = 1
    Else
      Call sMoveDados()
    End If
    Exit Sub

trata_erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MSGBOX_ICON_STOP, "Método: MontaSet", False)
    mRetorno = 2
  End Sub

  '---------------------------------------------------------------------------------------
  ' procedure : BuscaChave
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Function BuscaChave() As Boolean
    On Error GoTo trata_erro
    Dim mstrQy As String = ""
    ' This local recordset shadows the field of the same name, so a lookup neither closes nor
    ' moves the cursor opened by MontaSet and leaves the properties untouched.
    Dim mDset As Recordset
    mBuscaChave = False
    ' Both flags start False so that a lookup that fails early leaves Salva blocked.
    BuscaChave = False
    'Valida parâmetros obrigatórios
    If (mCnx Is Nothing) Then
      Call CR77Lib.oErr.CR_ExibeErros(1002, "", MSGBOX_ICON_STOP, "Método: BuscaChave", 1)
      Exit Function
    End If

    If (mTipoBanco = -1) Then
      Call CR77Lib.oErr.CR_ExibeErros(1020, "", MSGBOX_ICON_STOP, "Método: BuscaChave", 1)
      Exit Function
    End If

    'Monta Query de seleção - Banco de Dados:ADMBEN
    mstrQy = "SELECT *" & " FROM BNF_IMP_ESTRUT"
    mstrQy = mstrQy & " WHERE "

    mstrQy = mstrQy + " bieNroCampo = %" & mbieNroCampo
    '---Valida a query gerada
    With CR77Lib.oSQL
      If Not (.CR_Traduz(mstrQy, False)) Then
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, MSGBOX_ICON_STOP, "Método: BuscaChave", False)
        GoTo sai_funcao
      End If
      mDset = mCnx.Execute(.CR_SQLGerado)
    End With

    If (mDset.EOF) Then
      mChaveExiste = False
      BuscaChave = False
    Else
      mChaveExiste = True
      BuscaChave = True
    End If

    ' Marked complete only after the query ran, whether or not the key was found.
    mBuscaChave = True

sai_funcao:
    If Not (mDset Is Nothing) AndAlso mDset.State = 1 Then mDset.Close()
    mDset = Nothing

    Exit Function
' On error the flags are cleared and control still passes through sai_funcao so the local
' recordset is closed.
trata_erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MSGBOX_ICON_STOP, "Método: BuscaChave", False)
    mBuscaChave = False
    BuscaChave = False
    Resume sai_funcao
  End Function

  '---------------------------------------------------------------------------------------
  ' procedure : Salva
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Sub Salva(ByVal pModo As Short)
    On Error GoTo trata_erro

    Dim mstrQy As String = ""
    Dim mModoSalva As Short

    ' A lookup with BuscaChave must come before Salva; pModo 1 asks for an insert and any other
    ' value for an update.
    If (Not mBuscaChave) Then
      Call CR77Lib.oErr.CR_ExibeErros(1024, "", MSGBOX_ICON_STOP, "Método: Salva", 1)
      mRetorno = 2
      Exit Sub
    End If

    ' Insert is allowed only when the key was not found (otherwise error 15), and update only when
    ' it was found (otherwise error 45).
    If Not mChaveExiste Then
      If pModo = 1 Then
        mModoSalva = 1
      Else
        Call CR77Lib.oErr.CR_ExibeErros(45, "", MSGBOX_ICON_STOP, "Método: Salva", False)
        mRetorno = 2
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        Call CR77Lib.oErr.CR_ExibeErros(15, "", MSGBOX_ICON_STOP, "Método: Salva", False)
        mRetorno = 2
        Exit Sub
      Else
        mModoSalva = 0
      End If
    End If

    ' Example: NroCampo 5, NomeCampo ABC and NroPosicao 2 give INSERT INTO
    ' BNF_IMP_ESTRUT(bieNroCampo,bieNomeCampo,bieNroPosicao) VALUES (%5,$[ABC],%2) before
    ' translation; the update form keeps bieNroCampo only in its WHERE clause.
    If (mModoSalva = 1) Then
      mstrQy = "INSERT INTO BNF_IMP_ESTRUT("
      mstrQy = mstrQy & "bieNroCampo,"
      mstrQy = mstrQy & "bieNomeCampo,"
      mstrQy = mstrQy & "bieNroPosicao)"
      mstrQy = mstrQy & " VALUES ("
      mstrQy = mstrQy + "%" & mbieNroCampo & ","
      mstrQy = mstrQy + "$[" & mbieNomeCampo & "],"
      mstrQy = mstrQy + "%" & mbieNroPosicao & ")"

    Else
      mstrQy = "UPDATE BNF_IMP_ESTRUT SET "
      mstrQy = mstrQy + "bieNomeCampo =$[" & mbieNomeCampo & "],"
      mstrQy = mstrQy + "bieNroPosicao = %" & mbieNroPosicao
      mstrQy = mstrQy & " WHERE "
      mstrQy = mstrQy + " bieNroCampo = %" & mbieNroCampo
    End If

    '---Valida a query gerada
    With CR77Lib.oSQL
      If Not (.CR_Traduz(mstrQy, False)) Then
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, MSGBOX_ICON_STOP, "Método: Salva", False)
        mRetorno = 2
        Exit Sub
      End If
      mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
    End With

    mRetorno = 0
sai_funcao:

    Exit Sub
trata_erro:
    ' If the user answers Retry, Resume reruns the statement that failed; any other answer sets
    ' Retorno to 2.
    If (CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MSGBOX_ICON_STOP, "Método: Salva", False) = vbRetry) Then
      Resume
    End If
    mRetorno = 2
    Resume sai_funcao
  End Sub

  '---------------------------------------------------------------------------------------
  ' procedure : sMoveDados
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Private Sub sMoveDados()
    ' Copies the current row of mDset into the three properties, turning NULL into 0 or an empty
    ' string. A value outside the Short range makes CShort raise an error that ends with Retorno
    ' 2.
    On Error GoTo trata_erro
    If (mDset Is Nothing) Then
      mRetorno = 1
      Exit Sub
    End If

    '---Retorna error, caso ocorra
    If (mDset.EOF) Then
      mRetorno = 1
      Exit Sub
    End If

    With mDset
      '^CAMPO bieNroCampo PRECISION 4
      If (IsDBNull(.Fields("bieNroCampo").Value)) Then
        mbieNroCampo = 0
      Else
        mbieNroCampo = CShort(.Fields("bieNroCampo").Value)
      End If
      '$CAMPO bieNroCampo
      '^CAMPO bieNomeCampo STRING 30
      If (IsDBNull(.Fields("bieNomeCampo").Value)) Then
        mbieNomeCampo = ""
      Else
        mbieNomeCampo = ("" & .Fields("bieNomeCampo").Value)
      End If
      '$CAMPO bieNomeCampo
      '^CAMPO bieNroPosicao PRECISION 4
      If (IsDBNull(.Fields("bieNroPosicao").Value)) Then
        mbieNroPosicao = 0
      Else
        mbieNroPosicao = CShort(.Fields("bieNroPosicao").Value)
      End If
      '$CAMPO bieNroPosicao
    End With
    mRetorno = 0
    Exit Sub
trata_erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MSGBOX_ICON_STOP, "Método: MoveDados", False)
    mRetorno = 2
  End Sub

  '---------------------------------------------------------------------------------------
  ' procedure : Exclui
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Public Sub Exclui()
    ' Deletes the row keyed by NroCampo and does not require BuscaChave first; with no connection
    ' the Execute call fails and Retorno becomes 2.
    On Error GoTo trata_erro

    Dim mstrQy As String = ""

    mstrQy = "DELETE FROM BNF_IMP_ESTRUT"
    mstrQy = mstrQy & " WHERE "
    mstrQy = mstrQy + " bieNroCampo = %" & mbieNroCampo

    '---Valida a query gerada
    With CR77Lib.oSQL
      If Not (.CR_Traduz(mstrQy, False)) Then
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, MSGBOX_ICON_STOP, "Método: Exclui", False)
        mRetorno = 2
        Exit Sub
      End If
      mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
    End With
    mRetorno = 0
sai_funcao:

    Exit Sub
trata_erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MSGBOX_ICON_STOP, "Método: Exclui", False)
    mRetorno = 2
    Resume sai_funcao
  End Sub

  '---------------------------------------------------------------------------------------
  ' procedure : LeProximo
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Public Sub LeProximo()
    ' Errors are ignored here, so Retorno reflects only the EOF checks and sMoveDados; callers
    ' loop with MontaSet, then LeProximo while Retorno is 0.
    On Error Resume Next
    If (mDset Is Nothing) Then
      mRetorno = 1
      Exit Sub
    End If
    mDset.MoveNext()

    If (mDset.EOF) Then
      mRetorno = 1
      Exit Sub
    End If
    Call sMoveDados()
  End Sub

  '---------------------------------------------------------------------------------------
  ' procedure : Class_Initialize
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Private Sub Class_Initialize_VB6()
  End Sub
  Public Sub New()
    MyBase.New()
    Class_Initialize_VB6()
  End Sub

  '---------------------------------------------------------------------------------------
  ' procedure : Class_Terminate
  ' DateTime  : 04/10/2002 15:54
  ' Purpose   :
  '
  '---------------------------------------------------------------------------------------
  '
  Private Sub Class_Terminate_VB6()
    ' Closes the listing cursor and drops the connection reference; errors while closing are
    ' ignored so the remaining steps still run.
    On Error Resume Next
    If Not (mDset Is Nothing) AndAlso mDset.State = 1 Then mDset.Close()
    mDset = Nothing
    mCnx = Nothing
  End Sub
#Region "IDisposable Support"
  Public Sub Dispose() Implements System.IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' The disposing flag is not consulted; both Dispose paths run the same cleanup.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
#End Region
End Class
