' Holds one BENEF_COLAB row in properties and reads, inserts and deletes such rows through ADO,
' using SQL text built by string concatenation. The caller assigns the connection through BD and,
' for dates, the database kind through TipoBanco. MontaSet opens a cursor over the whole table
' that LeProximo advances and copies into the properties through sMoveDados. BuscaReg only reports
' whether a row with the eight key fields exists, Salva always inserts, and Exclui removes every
' row of a company. Errors are routed to CR77Lib.oErr.CR_TrataErros, except the missing-connection
' check in MontaSet, which shows its own message box.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Friend Class oBenefColab
  Implements System.IDisposable

  'local variable(s) to hold property value(s)
  Private mvarCn As ADODB.Connection = Nothing
  ''' <summary>
  ''' Cursor opened by MontaSet and read by LeProximo and sMoveDados; closed on Dispose.
  ''' </summary>
  Private mvarDset As ADODB.Recordset = Nothing
  Private mvarRetorno As Short
  ''' <summary>
  ''' Passed to CR_FormatDataEdit when Salva writes a birth date; it stays 0 unless TipoBanco is
  ''' assigned.
  ''' </summary>
  Private mvarTipoBanco As Short

  ''' <summary>
  ''' Each field mirrors the BENEF_COLAB column of the same name with the bnc prefix; BuscaReg keys
  ''' on CodEmpresa, NroFilial, CodLotacao, EmpBenef, CodBeneficio, ColDep, CodPessoa and NroDepend.
  ''' </summary>
  Private mbncCodEmpresa As String = ""
  Private mbncNroFilial As Short
  Private mbncCodLotacao As String = ""
  Private mbncEmpBenef As String = ""
  Private mbncCodBeneficio As String = ""
  Private mbncColDep As Short
  Private mbncCodPessoa As Integer
  Private mbncNroDepend As Short
  Private mbncNroMatrExterno As Integer
  Private mbncNomeBeneficiario As String = ""
  Private mbncTipoBeneficiario As String = ""
  Private mbncIdade As Short
    ''' <summary>
    ''' CodPlano, Faixa, Sit and DataNasc are write-only: Salva inserts them, but sMoveDados never
    ''' reads them back, so after LeProximo they keep whatever was last assigned.
    ''' </summary>
    Private mbncCodPlano As String = ""
    Private mbncFaixa As Short
    Private mbncSit As Short
    'local variable to hold property value(s)
    Private mbncDataNasc As Object
    Public WriteOnly Property DataNasc() As Object
        Set(ByVal Value As Object)
            mbncDataNasc = Value
        End Set
    End Property

  Public Property CodEmpresa() As String
    Get
      CodEmpresa = mbncCodEmpresa
    End Get
    Set(ByVal Value As String)
      mbncCodEmpresa = Value
    End Set
  End Property

  Public Property NroFilial() As Short
    Get
      NroFilial = mbncNroFilial
    End Get
    Set(ByVal Value As Short)
      mbncNroFilial = Value
    End Set
  End Property

    Public Property CodLotacao() As String
    Get
      CodLotacao = mbncCodLotacao
    End Get
    Set(ByVal Value As String)
      mbncCodLotacao = Value
    End Set
  End Property

  Public Property EmpBenef() As String
    Get
      EmpBenef = mbncEmpBenef
    End Get
    Set(ByVal Value As String)
      mbncEmpBenef = Value
    End Set
  End Property

    Public WriteOnly Property CodPlano() As String
        Set(ByVal Value As String)
            mbncCodPlano = Value
        End Set
    End Property

    Public Property CodBeneficio() As String
    Get
      CodBeneficio = mbncCodBeneficio
    End Get
    Set(ByVal Value As String)
      mbncCodBeneficio = Value
    End Set
  End Property

  Public Property ColDep() As Short
    Get
      ColDep = mbncColDep
    End Get
    Set(ByVal Value As Short)
      mbncColDep = Value
    End Set
  End Property

  Public Property CodPessoa() As Integer
    Get
      CodPessoa = mbncCodPessoa
    End Get
    Set(ByVal Value As Integer)
      mbncCodPessoa = Value
    End Set
  End Property

  Public Property NroDepend() As Short
    Get
      NroDepend = mbncNroDepend
    End Get
    Set(ByVal Value As Short)
      mbncNroDepend = Value
    End Set
  End Property

  Public Property NroMatrExterno() As Integer
    Get
      NroMatrExterno = mbncNroMatrExterno
    End Get
    Set(ByVal Value As Integer)
      mbncNroMatrExterno = Value
    End Set
  End Property

  Public Property NomeBeneficiario() As String
    Get
      NomeBeneficiario = mbncNomeBeneficiario
    End Get
    Set(ByVal Value As String)
      mbncNomeBeneficiario = Value
    End Set
  End Property

  Public Property TipoBeneficiario() As String
    Get
      TipoBeneficiario = mbncTipoBeneficiario
    End Get
    Set(ByVal Value As String)
      mbncTipoBeneficiario = Value
    End Set
    End Property

    Public WriteOnly Property Faixa() As Short
        Set(ByVal Value As Short)
            mbncFaixa = Value
        End Set
    End Property

    Public WriteOnly Property Sit() As Short
        Set(ByVal Value As Short)
            mbncSit = Value
        End Set
    End Property

    Public Property Idade() As Short
        Get
            Idade = mbncIdade
        End Get
        Set(ByVal Value As Short)
            mbncIdade = Value
        End Set
    End Property

    '---------------------------------------------------------------------------------------
    ' procedure : BD
    ' DateTime  : 04/10/2002 14:38
    ' Purpose   :
    'Fornece acesso ao banco de dados que está sendo utilizado
    '---------------------------------------------------------------------------------------
    '
    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Stored by reference and not touched by Class_Terminate_VB6, so the connection stays
            ' open for the caller after Dispose.
            mvarCn = Value
        End Set
    End Property

    '---------------------------------------------------------------------------------------
    ' procedure : Retorno
    ' DateTime  : 04/10/2002 15:14
    ' Purpose   :
    'Retorno
    '0-Operacao bem sucedida
    '1-Ultimo reg td tabela/reg inexis
    '2-Erro
    '---------------------------------------------------------------------------------------
    '
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    '---------------------------------------------------------------------------------------
    ' procedure : TipoBanco
    ' DateTime  : 04/10/2002 14:38
    ' Purpose   :
    ' Donta Tipo de Banco
    '---------------------------------------------------------------------------------------
    '
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    ''' <summary>
    ''' Opens a listing of the whole table with no filter or ordering. No row is copied into the
    ''' properties here; only LeProximo, after advancing, calls sMoveDados.
    ''' </summary>
    Public Sub MontaSet()
        Dim lsSql As String = ""

        'Testa se ConectadoBanco de Dados
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oBenefColab:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' Error handling starts only after the connection check, so that failure is reported by a
        ' message box rather than by CR_TrataErros.
        On Error GoTo Erro_MontaSet

        '---Libera variaveis
        If Not mvarDset Is Nothing Then
            ' A cursor from an earlier MontaSet is closed before the new one is assigned.
            mvarDset.Close()
        End If

        lsSql = "SELECT * FROM BENEF_COLAB"

        mvarDset = mvarCn.Execute(lsSql)

        mvarRetorno = 0
        Exit Sub

Erro_MontaSet:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Looks up one row by the eight key properties and sets only Retorno; the properties are not
    ''' filled from the row found.
    ''' </summary>
    Public Sub BuscaReg()
        Dim lsSql As String = ""
        Dim lRst As ADODB.Recordset

        On Error GoTo ErroBuscaReg
        '---Linha a SQL
        lsSql = "SELECT * FROM BENEF_COLAB WHERE"
        ' Text keys have single quotes doubled so they stay inside their literals, and numeric
        ' keys are appended as digits. Example: CodEmpresa A'B and NroFilial 3 give bncCodEmpresa
        ' = 'A''B' AND bncNroFilial = 3.
        lsSql = lsSql & " bncCodEmpresa = '" & Replace(mbncCodEmpresa, "'", "''") & "'"
        lsSql = lsSql & " AND bncNroFilial = " & mbncNroFilial
        lsSql = lsSql & " AND bncCodLotacao = '" & Replace(mbncCodLotacao, "'", "''") & "'"
        lsSql = lsSql & " AND bncEmpBenef = '" & Replace(mbncEmpBenef, "'", "''") & "'"
        lsSql = lsSql & " AND bncCodBeneficio = '" & Replace(mbncCodBeneficio, "'", "''") & "'"
        lsSql = lsSql & " AND bncColDep = " & mbncColDep
        lsSql = lsSql & " AND bncCodPessoa = " & mbncCodPessoa
        lsSql = lsSql & " AND bncNroDepend = " & mbncNroDepend

        lRst = mvarCn.Execute(lsSql)

        If lRst.EOF Then
            mvarRetorno = 1
        Else
            mvarRetorno = 0
        End If

sai_funcao:
        ' The local recordset is closed on both the normal path and the error path, since Resume
        ' sai_funcao also leads here.
        If Not lRst Is Nothing Then lRst.Close()
        lRst = Nothing
        Exit Sub

ErroBuscaReg:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Resume sai_funcao
    End Sub

    ''' <summary>
    ''' Inserts the current property values as a new row without checking whether the key already
    ''' exists; if the database rejects the insert, the error is caught and Retorno becomes 2.
    ''' </summary>
    Public Sub Salva()
        'Inclui o registro na tabela BENEF_COLAB
        '0-Operacao bem sucedida
        '2-Erro

        Dim lsSql As String = ""


        On Error GoTo Erro_Salva

        '---Linha a SQL
        lsSql = "INSERT INTO BENEF_COLAB("
        ' Sixteen columns are listed here and sixteen values follow in the same order, so a new
        ' column must be added at the same position in both lists.
        lsSql = lsSql & " bncCodEmpresa,"
        lsSql = lsSql & " bncNroFilial,"
        lsSql = lsSql & " bncCodLotacao,"
        lsSql = lsSql & " bncEmpBenef,"
        lsSql = lsSql & " bncCodBeneficio,"
        lsSql = lsSql & " bncCodPlano,"
        lsSql = lsSql & " bncColDep,"
        lsSql = lsSql & " bncCodPessoa,"
        lsSql = lsSql & " bncNroDepend,"
        lsSql = lsSql & " bncNroMatrExterno,"
        lsSql = lsSql & " bncNomeBeneficiario,"
        lsSql = lsSql & " bncTipoBeneficiario,"
        lsSql = lsSql & " bncIdade,"
            lsSql = lsSql & " bncFaixa,"
            lsSql = lsSql & " bncSit,"
            lsSql = lsSql & "bncDataNasc)"

        lsSql = lsSql & " VALUES ("
        lsSql = lsSql + "'" & Replace(mbncCodEmpresa, "'", "''") & "',"
        lsSql = lsSql & mbncNroFilial & ","
        ' CodLotacao and NomeBeneficiario pass through CR77Lib.oLib.CR_fCheckTexto instead of the
        ' quote doubling used for the other text columns.
        lsSql = lsSql + "'" & CR77Lib.oLib.CR_fCheckTexto(mbncCodLotacao) & "',"
        lsSql = lsSql + "'" & Replace(mbncEmpBenef, "'", "''") & "',"
        lsSql = lsSql + "'" & Replace(mbncCodBeneficio, "'", "''") & "',"
            lsSql = lsSql + "'" & Replace(mbncCodPlano, "'", "''") & "',"
            lsSql = lsSql & mbncColDep & ","
        lsSql = lsSql & mbncCodPessoa & ","
        lsSql = lsSql & mbncNroDepend & ","
        lsSql = lsSql & mbncNroMatrExterno & ","
        lsSql = lsSql + "'" & CR77Lib.oLib.CR_fCheckTexto(mbncNomeBeneficiario) & "',"
        lsSql = lsSql + "'" & Replace(mbncTipoBeneficiario, "'", "''") & "',"
        lsSql = lsSql & mbncIdade & ","
            lsSql = lsSql & mbncFaixa & ","
            lsSql = lsSql & mbncSit & ","

            ' Trim of an unset or blank DataNasc gives an empty string, so a missing date is
            ' written as NULL; any other value is formatted by CR_FormatDataEdit according to
            ' TipoBanco.
            If Trim(mbncDataNasc) = "" Then
                lsSql = lsSql & "NULL)"
            Else
                lsSql = lsSql + CR77Lib.oLib.CR_FormatDataEdit(mbncDataNasc, mvarTipoBanco, "") & ")"
            End If

            ' adExecuteNoRecords tells ADO that the statement returns no rows.
            mvarCn.Execute(lsSql, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)


            mvarRetorno = 0
sai_funcao:
            Exit Sub

Erro_Salva:
            Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
            mvarRetorno = 2
            Resume sai_funcao

        End Sub

        ''' <summary>
        ''' Fills only the readable properties from the current cursor row, mapping NULL to 0 or an
        ''' empty string. Numeric fields are converted implicitly under Option Strict Off, so a
        ''' value that does not fit the target type raises an error that ends with Retorno 2.
        ''' </summary>
        Private Sub sMoveDados()
            'Move os dados para as propriedades do objeto
            '
            'Modificações
            '29/03/2001
            '	- remover trim's do datasource

            On Error GoTo Erro_MoveDados
            If mvarDset Is Nothing Then
                mvarRetorno = 1
                Exit Sub
            End If

            '---Retorna error, caso ocorra
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If

            With mvarDset
                '^CAMPO bncCodEmpresa STRING 20
                If IsDBNull(.Fields("bncCodEmpresa").Value) Then
                    mbncCodEmpresa = ""
                Else
                    mbncCodEmpresa = "" & .Fields("bncCodEmpresa").Value
                End If
                '$CAMPO bncCodEmpresa
                '^CAMPO bncNroFilial PRECISION 4
                If IsDBNull(.Fields("bncNroFilial").Value) Then
                    mbncNroFilial = 0
                Else
                    mbncNroFilial = .Fields("bncNroFilial").Value
                End If
                '$CAMPO bncNroFilial
                '^CAMPO bncCodLotacao STRING 20
                If IsDBNull(.Fields("bncCodLotacao").Value) Then
                    mbncCodLotacao = ""
                Else
                    mbncCodLotacao = "" & .Fields("bncCodLotacao").Value
                End If
                '$CAMPO bncCodLotacao
                '^CAMPO bncEmpBenef STRING 20
                If IsDBNull(.Fields("bncEmpBenef").Value) Then
                    mbncEmpBenef = ""
                Else
                    mbncEmpBenef = "" & .Fields("bncEmpBenef").Value
                End If
                '$CAMPO bncEmpBenef
                    '^CAMPO bncCodBeneficio STRING 4
                    If IsDBNull(.Fields("bncCodBeneficio").Value) Then
                        mbncCodBeneficio = ""
                    Else
                        mbncCodBeneficio = "" & .Fields("bncCodBeneficio").Value
                    End If
                    '$CAMPO bncCodBeneficio
                    '^CAMPO bncColDep PRECISION 4
                    If IsDBNull(.Fields("bncColDep").Value) Then
                        mbncColDep = 0
                    Else
                        mbncColDep = .Fields("bncColDep").Value
                    End If
                    '$CAMPO bncColDep
                    '^CAMPO bncCodPessoa PRECISION 4
                    If IsDBNull(.Fields("bncCodPessoa").Value) Then
                        mbncCodPessoa = 0
                    Else
                        mbncCodPessoa = .Fields("bncCodPessoa").Value
                    End If
                    '$CAMPO bncCodPessoa
                    '^CAMPO bncNroDepend PRECISION 4
                    If IsDBNull(.Fields("bncNroDepend").Value) Then
                        mbncNroDepend = 0
                    Else
                        mbncNroDepend = .Fields("bncNroDepend").Value
                    End If
                    '$CAMPO bncNroDepend
                    '^CAMPO bncNroMatrExterno PRECISION 9
                    If IsDBNull(.Fields("bncNroMatrExterno").Value) Then
                        mbncNroMatrExterno = 0
                    Else
                        mbncNroMatrExterno = .Fields("bncNroMatrExterno").Value
                    End If
                    '$CAMPO bncNroMatrExterno
                    '^CAMPO bncNomeBeneficiario STRING 40
                    If IsDBNull(.Fields("bncNomeBeneficiario").Value) Then
                        mbncNomeBeneficiario = ""
                    Else
                        mbncNomeBeneficiario = "" & .Fields("bncNomeBeneficiario").Value
                    End If
                    '$CAMPO bncNomeBeneficiario
                    '^CAMPO bncTipoBeneficiario STRING 2
                    If IsDBNull(.Fields("bncTipoBeneficiario").Value) Then
                        mbncTipoBeneficiario = ""
                    Else
                        mbncTipoBeneficiario = "" & .Fields("bncTipoBeneficiario").Value
                    End If
                    '$CAMPO bncTipoBeneficiario
                    '^CAMPO bncIdade PRECISION 4
                    If IsDBNull(.Fields("bncIdade").Value) Then
                        mbncIdade = 0
                    Else
                        mbncIdade = .Fields("bncIdade").Value
                    End If
                    '$CAMPO bncIdade

                End With
                mvarRetorno = 0
                Exit Sub

Erro_MoveDados:
                Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
                mvarRetorno = 2
            End Sub

            ''' <summary>
            ''' Deletes every row whose bncCodEmpresa matches CodEmpresa, whatever the other key
            ''' properties hold; quotes in the code are doubled as in BuscaReg.
            ''' </summary>
            Public Sub Exclui()
                'Exclui os registros da empresa corrente
                '0-Operacao bem sucedida
                '2-Erro

                Dim lsSql As String = ""

                On Error GoTo Erro_Exclui

                '---Linha a SQL
                lsSql = "DELETE FROM BENEF_COLAB WHERE bncCodEmpresa = '" & Replace(Me.mbncCodEmpresa, "'", "''") & "'"

                mvarCn.Execute(lsSql, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)

                mvarRetorno = 0
sai_funcao:

                Exit Sub

Erro_Exclui:
                Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
                mvarRetorno = 2
                Resume sai_funcao

            End Sub

  ''' <summary>
  ''' Advances before reading, so each call loads the row after the current one. Errors are
  ''' suppressed, and Retorno becomes 1 once the cursor passes the last row.
  ''' </summary>
  Public Sub LeProximo()
    'Busca proximo registro na Colecao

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
  Public Sub New()
    MyBase.New()
    Class_Initialize_VB6()
  End Sub

  ''' <summary>
  ''' Errors while closing are ignored, so disposal completes even when the cursor cannot be closed.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next

    'liberacao das variaveis  de dataset
    If Not mvarDset Is Nothing Then
      mvarDset.Close()
    End If
    mvarDset = Nothing

    'o mvarcn nao pode ser liberado aqui!
  End Sub
#Region "IDisposable Support"
  Public Sub Dispose() Implements System.IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' The disposing flag is not used; both paths only release the cursor.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
#End Region
End Class
