Option Strict Off
Option Explicit On
''' <summary>
''' Unions (SINDICATO), listed in the "Sindicatos" tab of f77BenefProgrGlobal. TpAcesso 0 lists
''' all unions by code (the only access the module uses); Habilitado 1 keeps only the enabled ones
''' (sinHabilitado 0 or NULL). Retorno is 0 while a row is loaded, 1 at the end of the set and 2
''' on a missing connection or an error.
''' </summary>
Friend Class oSindicato
    Implements System.IDisposable

    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short = -1
    Private mvarTpAcesso As Short
    Private mvarHabilitado As Short

    Private mCodSindicato As String = ""
    Private mNomeSindicato As String = ""

    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property TpAcesso() As Short
        Set(ByVal Value As Short)
            mvarTpAcesso = Value
        End Set
    End Property

    Public WriteOnly Property Habilitado() As Short
        Set(ByVal Value As Short)
            mvarHabilitado = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Return mvarRetorno
        End Get
    End Property

    Public ReadOnly Property CodSindicato() As String
        Get
            Return mCodSindicato
        End Get
    End Property

    Public ReadOnly Property NomeSindicato() As String
        Get
            Return mNomeSindicato
        End Get
    End Property

    Public Sub MontaSet()
        Dim vSQL As String

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oSindicato:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_MontaSet

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        vSQL = "SELECT sinCodSindicato, sinNomeSindicato FROM SINDICATO"
        If mvarHabilitado = 1 Then
            vSQL = vSQL & " WHERE (sinHabilitado = 0 OR sinHabilitado IS NULL)"
        End If
        vSQL = vSQL & " ORDER BY sinCodSindicato"

        mvarDset = B_fConsulta(mvarCn, vSQL)
        sMoveDados()
        Exit Sub

Erro_MontaSet:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>Needs a prior MontaSet; Retorno 1 at the end of the set.</summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        sMoveDados()
    End Sub

    ''' <summary>Retorno stays 1 unless the whole row was read.</summary>
    Private Sub sMoveDados()
        mvarRetorno = 1
        If mvarDset.EOF Then Exit Sub
        mCodSindicato = Trim(mvarDset.Fields("sinCodSindicato").Value & "")
        mNomeSindicato = Trim(mvarDset.Fields("sinNomeSindicato").Value & "")
        mvarRetorno = 0
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
End Class
