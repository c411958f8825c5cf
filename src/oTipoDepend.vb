Option Strict Off
Option Explicit On
''' <summary>
''' Dependant relations (TIPO_DEPEND), read for the relation text of a dependant in
''' f77BenefOpcaoIndivid and f77BenefProgramacaoEdita. With TotalSet False MontaSet reads the one
''' relation TipoDepend; with TotalSet True the first of all relations, by code. Retorno is 0 when
''' a row was read, 1 when none and 2 on a missing connection or an error.
''' </summary>
Friend Class oTipoDepend
    Implements System.IDisposable

    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short = -1
    Private mvarTotalSet As Boolean

    Private mTipoDepend As String = ""
    Private mDescTpDepend As String = ""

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

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property TipoDepend() As String
        Set(ByVal Value As String)
            mTipoDepend = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Return mvarRetorno
        End Get
    End Property

    Public ReadOnly Property DescTpDepend() As String
        Get
            Return mDescTpDepend
        End Get
    End Property

    Public Sub MontaSet()
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oTipoDepend:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_MontaSet

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarRetorno = 1
        mDescTpDepend = ""

        If mvarTotalSet Then
            mvarDset = B_fConsulta(mvarCn, "SELECT tdpDescTpDepend FROM TIPO_DEPEND ORDER BY tdpTipoDepend")
        Else
            mvarDset = B_fConsulta(mvarCn, "SELECT tdpDescTpDepend FROM TIPO_DEPEND WHERE tdpTipoDepend = ?", mTipoDepend)
        End If
        If Not mvarDset.EOF Then
            mDescTpDepend = Trim(mvarDset.Fields("tdpDescTpDepend").Value & "")
            mvarRetorno = 0
        End If
        Exit Sub

Erro_MontaSet:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
End Class
