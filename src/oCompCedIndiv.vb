' Writes, reads and deletes rows of COMP_CED_INDIV over an ADODB connection supplied through BD.
' One row at a time is held in CodEmpresa, CodPessoa, CodLinha, Cedula and NroCedulas. Salva
' inserts the current values as a new row, and Exclui deletes by company code. LeProximo steps
' through mvarDset and calls sMoveDados to copy each row into the fields. Results come back
' through Retorno: 0 success, 1 no row, 2 error.
Option Strict Off
Option Explicit On
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Friend Class oCompCedIndiv
    Implements System.IDisposable

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcciCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcciCodEmpresa = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mcciCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mcciCodPessoa = Value
        End Set
    End Property

    Public Property CodLinha() As String
        Get
            CodLinha = mcciCodLinha
        End Get
        Set(ByVal Value As String)
            mcciCodLinha = Value
        End Set
    End Property

    Public Property Cedula() As Double
        Get
            Cedula = mcciCedula
        End Get
        Set(ByVal Value As Double)
            mcciCedula = Value
        End Set
    End Property

    Public Property NroCedulas() As Double
        Get
            NroCedulas = mcciNroCedulas
        End Get
        Set(ByVal Value As Double)
            mcciNroCedulas = Value
        End Set
    End Property


    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Must be set before Salva or Exclui, since both execute on it directly.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Private mvarDset As ADODB.Recordset

    Private mvarRetorno As Short
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Private mvarTipoBanco As Short
    '---------------------------------------------------------------------------------------
    ' Procedure : Tipobanco
    ' Purpose   : Tipo de banco em uso
    '---------------------------------------------------------------------------------------
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    ''' <summary>
    ''' Inserts without looking for an existing row. Any failure, such as a rejected duplicate, ends
    ''' with Retorno 2.
    ''' </summary>
    Public Sub Salva()
        Dim sSQL As String = ""
        On Error GoTo L1


        sSQL = "INSERT INTO COMP_CED_INDIV("
        sSQL = sSQL & " cciCodEmpresa,"
        sSQL = sSQL & " cciCodPessoa,"
        sSQL = sSQL & " cciCodLinha,"
        sSQL = sSQL & " cciCedula,"
        sSQL = sSQL & "cciNroCedulas)"
        sSQL = sSQL & " VALUES ("
        sSQL = sSQL & "'" & Replace(mcciCodEmpresa, "'", "''") & "',"
        ' CodPessoa is an Integer, so it is written unquoted. The two text codes are quoted with
        ' single quotes doubled, and the two Doubles pass through CR_DesformatVlr.
        sSQL = sSQL & mcciCodPessoa & ","
        sSQL = sSQL & "'" & Replace(mcciCodLinha, "'", "''") & "',"
        sSQL = sSQL & CR_DesformatVlr(CStr(mcciCedula)) & ","
        sSQL = sSQL & CR_DesformatVlr(CStr(mcciNroCedulas)) & ")"

        mvarCn.Execute(sSQL)
        mvarRetorno = 0
L0:
        Exit Sub
' This handler does not call CR_TrataErros, so a failure shows only as Retorno 2.
L1:
        mvarRetorno = 2
        Resume L0

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : sMoveDados
    ' Purpose   : Move os dados do registro atual para as variáveis
    '---------------------------------------------------------------------------------------
    Private Sub sMoveDados()
        ' NULL text columns become an empty string and NULL numbers become 0. Other values are
        ' assigned directly, with Option Strict Off converting from the field's type.
        On Error GoTo L0
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("cciCodEmpresa").Value) Then
            mcciCodEmpresa = ""
        Else
            mcciCodEmpresa = mvarDset.Fields("cciCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("cciCodPessoa").Value) Then
            mcciCodPessoa = 0
        Else
            mcciCodPessoa = mvarDset.Fields("cciCodPessoa").Value
        End If

        If IsDBNull(mvarDset.Fields("cciCodLinha").Value) Then
            mcciCodLinha = ""
        Else
            mcciCodLinha = mvarDset.Fields("cciCodLinha").Value
        End If

        If IsDBNull(mvarDset.Fields("cciCedula").Value) Then
            mcciCedula = 0
        Else
            mcciCedula = mvarDset.Fields("cciCedula").Value
        End If

        If IsDBNull(mvarDset.Fields("cciNroCedulas").Value) Then
            mcciNroCedulas = 0
        Else
            mcciNroCedulas = mvarDset.Fields("cciNroCedulas").Value
        End If
        mvarRetorno = 0
        Exit Sub
L0:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Removes every row with the current CodEmpresa, whatever its person, line or cedula. The
    ''' other fields play no part.
    ''' </summary>
    Public Sub Exclui()
        Dim sSQL As String = ""
        On Error GoTo L0
        sSQL = "DELETE FROM COMP_CED_INDIV WHERE cciCodEmpresa = '" & Replace(mcciCodEmpresa, "'", "''") & "'"
        mvarCn.Execute(sSQL)
        mvarRetorno = 0
        Exit Sub
L0:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : LeProximo
    ' Purpose   : Ler o proximo
    '---------------------------------------------------------------------------------------

    Public Sub LeProximo()
        ' Errors are skipped. The end of the set, or having no set at all, gives Retorno 1;
        ' otherwise sMoveDados loads the row and sets Retorno.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Values of the current row. CodPessoa, Cedula and NroCedulas start at 0 by default, while New
    ''' sets the two codes to empty strings.
    ''' </summary>
    Dim mcciCodEmpresa As String
    Dim mcciCodPessoa As Integer
    Dim mcciCodLinha As String
    Dim mcciCedula As Double
    Dim mcciNroCedulas As Double
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing

        mcciCodEmpresa = ""
        mcciCodLinha = ""

        Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Closing under Resume Next lets disposal finish even when the recordset was already
        ' closed.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        mvarDset = Nothing
    End Sub
#Region "IDisposable Support"
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
