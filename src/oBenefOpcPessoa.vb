' Reads and writes rows of BNF_OPCAO_PESSOA, keyed by person, dependent number, benefit code and
' plan code, and reads a person's rows from DEPENDENTE, all over an ADODB connection the caller
' supplies through BD. The caller sets BD and the key properties, then calls MontaSet or
' BuscaDependentes, which open a recordset held in mvarDset and copy its first row into the
' fields. LeProximo or LeProximaDep then advance that same recordset, so starting one kind of
' search discards the other. Salva, Exclui and LimpaBenef build their SQL from the same key
' fields. Most outcomes come back through Retorno: 0 success, 1 no (more) rows, 2 error; Salva
' also uses 15 and 45.
Option Strict Off
Option Explicit On

Imports ADODB
Class oBenefOpcPessoa
    Implements System.IDisposable


    ''' <summary>
    ''' The class neither opens nor closes this connection. It is only received through BD, and
    ''' assigning BD also sets mvarTotalSet to True.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing 'local copy
    'local variable(s) to hold property value(s)
    Private mvarDset As ADODB.Recordset = Nothing 'local copy
    ''' <summary>
    ''' Status of the last operation. GetNome never touches it, so after GetNome it still holds the
    ''' previous result.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet returns every row for the person and dependent, ordered by benefit code.
    ''' When False, it filters to the single CodBeneficio/CodPlano pair. Because setting BD turns
    ''' this on, set TotalSet = False after BD to fetch one row.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarCodAgrupMatr As String = "" 'local copy

    ''' <summary>
    ''' These four key fields form the WHERE clause of Salva, Exclui and the single-row MontaSet.
    ''' Loading rows overwrites them, so reset them before saving or deleting a different row.
    ''' </summary>
    Private mbopCodPessoa As Integer
    Private mbopNroDependente As Short
    Private mbopCodBeneficio As String = ""
    Private mbopCodPlano As String = ""
    Private mbopNroFaixa As Short
    Private mbopEnquadramento As Short

    ''' <summary>
    ''' Filled only by sMoveDadosDep. mdepTipoBeneficiario is also filled by sMoveDados and written
    ''' by Salva, so a dependent loaded just before a save carries its type into the option row.
    ''' </summary>
    Private mdepTipoDepend As String = ""
    Private mdepNomeDependente As String = ""
    Private mdepTipoBeneficiario As String = ""


    ''' <summary>
    ''' Filled by GetNome; each call leaves at most one of the two non-empty.
    ''' </summary>
    Private mvarNomeBeneficio As String = ""
    Private mvarNomePlano As String = ""

    ''' <summary>
    ''' Kept as text. Salva writes it as a date only when IsDate6 accepts it, otherwise NULL; until
    ''' set, it is Nothing.
    ''' </summary>
    Private mbopDataInclusaoBenef As String

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mbopCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mbopCodPessoa = Value
        End Set
    End Property
    Public Property NroDependente() As Short
        Get
            NroDependente = mbopNroDependente
        End Get
        Set(ByVal Value As Short)
            mbopNroDependente = Value
        End Set
    End Property
    Public Property CodBeneficio() As String
        Get
            CodBeneficio = mbopCodBeneficio
        End Get
        Set(ByVal Value As String)
            mbopCodBeneficio = Value
        End Set
    End Property
    Public Property CodPlano() As String
        Get
            CodPlano = mbopCodPlano
        End Get
        Set(ByVal Value As String)
            mbopCodPlano = Value
        End Set
    End Property
    Public Property NroFaixa() As Short
        Get
            NroFaixa = mbopNroFaixa
        End Get
        Set(ByVal Value As Short)
            mbopNroFaixa = Value
        End Set
    End Property

    Public Property Enquadramento() As Short
        Get
            Enquadramento = mbopEnquadramento
        End Get
        Set(ByVal Value As Short)
            mbopEnquadramento = Value
        End Set
    End Property
    Public ReadOnly Property NomeDependente() As String
        Get
            NomeDependente = mdepNomeDependente
        End Get
    End Property

    Public ReadOnly Property TipoDependente() As String
        Get
            TipoDependente = mdepTipoDepend
        End Get
    End Property

    Public Property TipoBeneficiario() As String
        Get
            TipoBeneficiario = mdepTipoBeneficiario
        End Get
        Set(ByVal Value As String)
            mdepTipoBeneficiario = Value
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

    Public Property DataInclusaoBenef() As String
        Get
            DataInclusaoBenef = mbopDataInclusaoBenef
        End Get
        Set(ByVal Value As String)

            mbopDataInclusaoBenef = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning the connection has a side effect: it switches MontaSet to whole-set mode.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn

        End Get
        Set(ByVal vData As ADODB.Connection)

            mvarCn = vData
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
    ''' <summary>
    ''' Loads every dependent of CodPessoa in depNroDepend order and copies the first one. This
    ''' overwrites NroDependente and TipoBeneficiario, so it changes the key used by later Salva or
    ''' Exclui calls.
    ''' </summary>
    Public Sub BuscaDependentes()

        Dim sSql As String

        sSql = ""

        ' The connection is checked before the error handler is installed, so a missing connection
        ' shows a message box instead of going through CR_TrataErros.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSalIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDependentes")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_GetTotalSet

        ' Whichever search opened the previous cursor, it is closed here before being replaced.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If



        sSql = "SELECT  * "
        sSql = sSql & " FROM DEPENDENTE"
        sSql = sSql & " WHERE depCodPessoa=" & mbopCodPessoa

        sSql = sSql & " ORDER BY depNroDepend ASC"
        mvarDset = mvarCn.Execute(sSql, , 0)

        ' On an empty result the cursor stays open at EOF. A later LeProximaDep then fails in
        ' MoveNext, ignores the error and still reports 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If


        Call sMoveDadosDep()

        Exit Sub

Erro_GetTotalSet:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaDependentes")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Looks up a description by company and benefit. If pTipo is 0 it reads the benefit name from
    ''' BENEFICIO and ignores pCodPln; any other value reads the plan name from BNF_BENEFICIO_PLANO.
    ''' With no match, or on any error, both names end up empty.
    ''' </summary>
    Public Sub GetNome(ByVal pEmp As String, ByVal pCodBnf As String, ByVal pCodPln As String, ByVal pTipo As Short)

        Dim rs As ADODB.Recordset
        Dim sSql As String
        On Error GoTo Erro_GetNome

        mvarNomeBeneficio = ""
        mvarNomePlano = ""
        sSql = ""

        If pTipo = 0 Then
            sSql = "SELECT bnfDenominacao FROM BENEFICIO "
            ' Quotes are doubled so the value stays inside the SQL literal, e.g. A'B becomes
            ' 'A''B'.
            sSql = sSql & " WHERE bnfCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
            sSql = sSql & " AND bnfCodBeneficio='" & Replace(pCodBnf, "'", "''") & "'"
        Else
            sSql = "SELECT bnpDenominacao FROM BNF_BENEFICIO_PLANO"
            sSql = sSql & " WHERE bnpCodEmpresa='" & Replace(pEmp, "'", "''") & "'"
            sSql = sSql & " AND bnpCodBeneficio='" & Replace(pCodBnf, "'", "''") & "'"
            sSql = sSql & " AND bnpCodPlano='" & Replace(pCodPln, "'", "''") & "'"
        End If

        rs = mvarCn.Execute(sSql, , 0)
        If Not rs.EOF Then

            If pTipo = 0 Then
                ' A NULL denomination cannot convert to String. That raises an error, which the
                ' handler turns into two empty names.
                mvarNomeBeneficio = rs.Fields("bnfDenominacao").Value
                mvarNomePlano = ""
            Else
                mvarNomeBeneficio = ""
                mvarNomePlano = rs.Fields("bnpDenominacao").Value
            End If

        End If

' Reached on both the normal path and via Resume, so the recordset is always released once.
Erro_GetNomeFim:
        ' rs stays Nothing if Execute failed before assigning it.
        If Not rs Is Nothing Then 'Fecha conjunto de Registros
            rs.Close()
        End If
        rs = Nothing
        Exit Sub

Erro_GetNome:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetNome")
        mvarNomeBeneficio = ""
        mvarNomePlano = ""
        Resume Erro_GetNomeFim
    End Sub


    ''' <summary>
    ''' Loads option rows for CodPessoa and NroDependente and copies the first into the fields.
    ''' Retorno becomes 1 when nothing matches and 2 on error.
    ''' </summary>
    Public Sub MontaSet()

        Dim sSql As String

        sSql = ""

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oBenefOpcPessoa:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_GetTotalSet

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSql = "SELECT * FROM BNF_OPCAO_PESSOA"
        sSql = sSql & " WHERE "
        sSql = sSql & " bopCodPessoa = " & CStr(mbopCodPessoa)
        sSql = sSql & " AND bopNroDependente = " & CStr(mbopNroDependente)

        ' Example: with BD just assigned and TotalSet untouched, the benefit/plan filter is
        ' skipped and every benefit of that dependent is returned.
        If Not mvarTotalSet Then 'Busca Apenas Um Beneficio
            sSql = sSql & " AND bopCodBeneficio ='" & Replace(mbopCodBeneficio, "'", "''") & "'"
            sSql = sSql & " AND bopCodPlano ='" & Replace(mbopCodPlano, "'", "''") & "'"
        Else
            sSql = sSql & " ORDER BY bopCodBeneficio ASC"
        End If

        mvarDset = mvarCn.Execute(sSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub

Erro_GetTotalSet:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' pModo 1 inserts; any other value updates. An existence check on the full four-column key
    ''' decides first. If pModo is 1 and the row exists, Retorno is 15 and nothing is written. If
    ''' pModo is 2 and no row exists, Retorno is 45.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)  '  1-Inclusao 2-Alteracao


        Dim rs As ADODB.Recordset
        Dim sSql As String
        Dim lModo As Short

        On Error GoTo Erro_Salva

        sSql = "SELECT * FROM BNF_OPCAO_PESSOA"
        sSql = sSql & " WHERE "
        sSql = sSql & " bopCodPessoa = " & CStr(mbopCodPessoa)
        sSql = sSql & " AND bopNroDependente = " & CStr(mbopNroDependente)
        sSql = sSql & " AND bopCodBeneficio ='" & Replace(mbopCodBeneficio, "'", "''") & "'"
        sSql = sSql & " AND bopCodPlano ='" & Replace(mbopCodPlano, "'", "''") & "'"

        rs = mvarCn.Execute(sSql, , 0)

        If rs.EOF Then
            If pModo = 1 Then
                lModo = 1
            Else
                mvarRetorno = 45
                GoTo Erro_SalvaFim
            End If
        Else
            If pModo <> 1 Then
                lModo = 0
            Else
                mvarRetorno = 15
                GoTo Erro_SalvaFim
            End If
        End If

        ' lModo is 1 only when the row is absent and an insert was requested; 0 means update.
        If lModo = 1 Then    'INCLUSAO
            sSql = "INSERT INTO BNF_OPCAO_PESSOA("
            sSql = sSql & "bopCodPessoa,"
            sSql = sSql & "bopNroDependente,"
            sSql = sSql & "bopCodBeneficio,"
            sSql = sSql & "bopCodPlano,"
            sSql = sSql & "bopNroFaixa,"
            sSql = sSql & "bopTipoBeneficiario,"
            sSql = sSql & "bopEnquadramento"

            sSql = sSql & ",bopDataInclusaoBenef"

            sSql = sSql & ")"

            sSql = sSql & " VALUES ("
            sSql = sSql & CStr(mbopCodPessoa) & ","
            sSql = sSql & CStr(mbopNroDependente) & ","
            sSql = sSql & "'" & Replace(mbopCodBeneficio, "'", "''") & "',"
            sSql = sSql & "'" & Replace(mbopCodPlano, "'", "''") & "',"
            sSql = sSql & CStr(mbopNroFaixa) & ","
            sSql = sSql & "'" & Replace(mdepTipoBeneficiario, "'", "''") & "',"
            sSql = sSql & CStr(mbopEnquadramento)

            ' A text that IsDate6 rejects, including an empty string, is stored as NULL rather
            ' than failing the insert.
            If VBLibrary.VB6Methods.IsDate6(mbopDataInclusaoBenef) Then
                sSql = sSql & "," & CR77Lib.oLib.CR_FormatData(mbopDataInclusaoBenef, CR77LibLogin.HSIS.BDClasse)
            Else
                sSql = sSql & ",NULL"
            End If

            sSql = sSql & ")"

        Else 'ALTERACAO

            ' Only faixa, beneficiary type, enquadramento and date change; key columns are never
            ' updated. To move a row to another benefit or plan, call Exclui and then Salva(1).
            sSql = "UPDATE BNF_OPCAO_PESSOA  "
            sSql = sSql & "SET bopNroFaixa = " & CStr(mbopNroFaixa)
            sSql = sSql & ",bopTipoBeneficiario='" & Replace(mdepTipoBeneficiario, "'", "''")
            sSql = sSql & "',bopEnquadramento=" & CStr(mbopEnquadramento)

            If VBLibrary.VB6Methods.IsDate6(mbopDataInclusaoBenef) Then
                sSql = sSql & ",bopDataInclusaoBenef = " & CR77Lib.oLib.CR_FormatData(mbopDataInclusaoBenef, CR77LibLogin.HSIS.BDClasse)
            Else
                sSql = sSql & ",bopDataInclusaoBenef = NULL"
            End If

            sSql = sSql & " WHERE "
            sSql = sSql & " bopCodPessoa = " & CStr(mbopCodPessoa)
            sSql = sSql & " AND bopNroDependente = " & CStr(mbopNroDependente)
            sSql = sSql & " AND bopCodBeneficio ='" & Replace(mbopCodBeneficio, "'", "''") & "'"
            sSql = sSql & " AND bopCodPlano ='" & Replace(mbopCodPlano, "'", "''") & "'"
        End If
        mvarCn.Execute(sSql, , -1)

        ' Reached only when Execute raised no error; failures jump to Erro_Salva and end with 2.
        mvarRetorno = 0

' Shared exit for success, the 15/45 rejections and errors, so the lookup recordset is closed on
' every path.
Erro_SalvaFim:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        Exit Sub
Erro_Salva:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Erro_SalvaFim
    End Sub

    ''' <summary>
    ''' Valid only after BuscaDependentes. On a cursor opened by MontaSet, the dep columns are
    ''' missing, sMoveDadosDep fails and Retorno becomes 2.
    ''' </summary>
    Public Sub LeProximaDep()

        ' Errors from MoveNext are ignored, so the EOF check alone decides whether 1 is reported.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDadosDep()
            End If
        End If
        Exit Sub

    End Sub
    ''' <summary>
    ''' Copies the current DEPENDENTE row without NULL checks. A NULL column raises a conversion
    ''' error and gives Retorno 2, while the fields copied before it keep their new values.
    ''' </summary>
    Private Sub sMoveDadosDep()


        On Error GoTo Erro_MoveDados


        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else

            mbopNroDependente = mvarDset.Fields("depNroDepend").Value
            mdepNomeDependente = mvarDset.Fields("depNomeDepend").Value
            mdepTipoDepend = mvarDset.Fields("depTipoDepend").Value
            mdepTipoBeneficiario = mvarDset.Fields("depTipoBeneficiario").Value


            mvarRetorno = 0
            Exit Sub
        End If

MoveDadosFim:

        Exit Sub

Erro_MoveDados:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

        mvarRetorno = 2
        Exit Sub


    End Sub
    ''' <summary>
    ''' Copies the current BNF_OPCAO_PESSOA row. Each NULL becomes 0 or an empty string, so a partly
    ''' empty row still loads with Retorno 0.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Erro_MoveDados


        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            If IsDBNull(mvarDset.Fields("bopCodPessoa").Value) Then
                mbopCodPessoa = 0
            Else
                mbopCodPessoa = mvarDset.Fields("bopCodPessoa").Value
            End If

            If IsDBNull(mvarDset.Fields("bopNroDependente").Value) Then
                mbopNroDependente = 0
            Else
                mbopNroDependente = mvarDset.Fields("bopNroDependente").Value
            End If

            If IsDBNull(mvarDset.Fields("bopCodBeneficio").Value) Then
                mbopCodBeneficio = ""
            Else
                mbopCodBeneficio = mvarDset.Fields("bopCodBeneficio").Value
            End If

            If IsDBNull(mvarDset.Fields("bopCodPlano").Value) Then
                mbopCodPlano = ""
            Else
                mbopCodPlano = mvarDset.Fields("bopCodPlano").Value
            End If

            If IsDBNull(mvarDset.Fields("bopNroFaixa").Value) Then
                mbopNroFaixa = 0
            Else
                mbopNroFaixa = mvarDset.Fields("bopNroFaixa").Value
            End If

            ' Concatenating with "" turns DBNull into an empty string instead of raising an error.
            mdepTipoBeneficiario = "" & mvarDset.Fields("bopTipoBeneficiario").Value
            ' The concatenated text converts back to Short: a value of 3 gives "03", which becomes
            ' 3, and NULL gives "0", which becomes 0.
            mbopEnquadramento = 0 & mvarDset.Fields("bopEnquadramento").Value

            ' The date becomes text in the current culture's format, and Salva later re-checks it
            ' with IsDate6 before writing it back.
            mbopDataInclusaoBenef = "" & mvarDset.Fields("bopDataInclusaoBenef").Value

            mvarRetorno = 0
            Exit Sub
        End If

MoveDadosFim:

        Exit Sub

Erro_MoveDados:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes the single row matching the four key fields. Retorno is 0 even if no row matched,
    ''' because the affected count is not checked.
    ''' </summary>
    Public Sub Exclui()


        Dim sSql As String
        On Error GoTo Erro_Exclui

        sSql = "DELETE FROM BNF_OPCAO_PESSOA"
        sSql = sSql & " WHERE "
        sSql = sSql & " bopCodPessoa = " & CStr(mbopCodPessoa)
        sSql = sSql & " AND bopNroDependente = " & CStr(mbopNroDependente)
        sSql = sSql & " AND bopCodBeneficio ='" & Replace(mbopCodBeneficio, "'", "''") & "'"
        sSql = sSql & " AND bopCodPlano ='" & Replace(mbopCodPlano, "'", "''") & "'"

        mvarCn.Execute(sSql, , -1)

        mvarRetorno = 0

        Exit Sub

Erro_Exclui:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes every option row of CodPessoa across all dependents, benefits and plans.
    ''' </summary>
    Public Sub LimpaBenef()


        Dim sSql As String
        On Error GoTo Erro_LimpaBenef

        sSql = "DELETE FROM BNF_OPCAO_PESSOA"
        sSql = sSql & " WHERE "
        sSql = sSql & " bopCodPessoa = " & CStr(mbopCodPessoa)

        mvarCn.Execute(sSql, , -1)

        mvarRetorno = 0

        Exit Sub

Erro_LimpaBenef:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Limpa Benefícios")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances the cursor opened by MontaSet; 1 marks the end of the set.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If
        Exit Sub

    End Sub


    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes only the recordset. The connection from BD is left open for its owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

  Public Sub New()
    MyBase.New()
    Class_Initialize_VB6()
  End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Runs the same cleanup whatever the value of disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
