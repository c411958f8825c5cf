Option Strict Off
Option Explicit On
''' <summary>
''' Job positions of a company (CES_CARGO), listed in the "Cargos Vinculados" tab of
''' f77BenefCadGuiaNovo. Habilitado 9 lists only the enabled ones (Habilitado 0 or NULL), any other
''' value lists all; OrdemSet 1 orders by name, any other value by code. Retorno is 0 while a row
''' is loaded, 1 at the end of the set and 2 on a missing connection or an error.
''' </summary>
Friend Class o76CadCargos
    Implements System.IDisposable

    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short = -1
    Private mvarOrdemSet As Short
    Private mvarHabilitado As Short

    Private mCodEmpresa As String = ""
    Private mCodCargo As String = ""
    Private mDenominacao As String = ""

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

    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    Public WriteOnly Property Habilitado() As Short
        Set(ByVal Value As Short)
            mvarHabilitado = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Return mvarRetorno
        End Get
    End Property

    Public ReadOnly Property CodCargo() As String
        Get
            Return mCodCargo
        End Get
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            Return mDenominacao
        End Get
    End Property

    Public Sub MontaSet()
        Dim vSQL As String

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o76CadCargos:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_MontaSet

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        vSQL = "SELECT CodCargo, Denominacao FROM CES_CARGO WHERE CodEmpresa = ?"
        If mvarHabilitado = 9 Then
            vSQL = vSQL & " AND (Habilitado = 0 OR Habilitado IS NULL)"
        End If
        If mvarOrdemSet = 1 Then
            vSQL = vSQL & " ORDER BY Denominacao, CodCargo"
        Else
            vSQL = vSQL & " ORDER BY CodCargo"
        End If

        mvarDset = B_fConsulta(mvarCn, vSQL, mCodEmpresa)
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
        mCodCargo = Trim(mvarDset.Fields("CodCargo").Value & "")
        mDenominacao = mvarDset.Fields("Denominacao").Value & ""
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
