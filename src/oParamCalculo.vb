Option Strict Off
Option Explicit On
''' <summary>
''' Payroll sheets of a competence ("Busca Folhas" of f77BenefResumo, f77BenefResumoDetalhe and
''' f77ManutFichaBenefImportNew): each distinct sheet (fihTipoFolhaSecund), start and end of
''' validity and characteristic that FICHAFINANC_HEADER holds for CodEmpresa in DataCompetencia.
''' ValidFolha 0, the only value the module sets, takes every sheet. Retorno is 0 while a sheet is
''' loaded, 1 at the end of the set and 2 on a missing connection or an error.
''' </summary>
Friend Class oParamCalculo
    Implements System.IDisposable

    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    Private mvarRetorno As Short
    Private mvarValidFolha As Short

    Private mCodEmpresa As String = ""
    Private mDataCompetencia As Integer
    Private mCodFolha As String = ""
    Private mCaracFolha As Short
    Private mDtInicVigencia As Object = ""
    Private mDtFimVigencia As Object = ""

    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    ''' <summary>Competence as YYYYMM.</summary>
    Public WriteOnly Property DataCompetencia() As Integer
        Set(ByVal Value As Integer)
            mDataCompetencia = Value
        End Set
    End Property

    Public WriteOnly Property ValidFolha() As Short
        Set(ByVal Value As Short)
            mvarValidFolha = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Return mvarRetorno
        End Get
    End Property

    Public ReadOnly Property CodFolha() As String
        Get
            Return mCodFolha
        End Get
    End Property

    Public ReadOnly Property CaracFolha() As Short
        Get
            Return mCaracFolha
        End Get
    End Property

    ''' <summary>A date, or "" when the column is NULL.</summary>
    Public ReadOnly Property DtInicVigencia() As Object
        Get
            Return mDtInicVigencia
        End Get
    End Property

    ''' <summary>A date, or "" when the column is NULL.</summary>
    Public ReadOnly Property DtFimVigencia() As Object
        Get
            Return mDtFimVigencia
        End Get
    End Property

    Public Sub MontaSet()
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oParamCalculo:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_MontaSet

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        mvarDset = B_fConsulta(mvarCn, "SELECT DISTINCT fihTipoFolhaSecund, fihDtInicVigencia, fihDtFimVigencia, fihCaracFolha" &
            " FROM FICHAFINANC_HEADER WHERE fihCodEmpresa = ? AND fihDataCompet = ?" &
            " ORDER BY fihTipoFolhaSecund, fihDtInicVigencia, fihCaracFolha", mCodEmpresa, mDataCompetencia)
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
        mCodFolha = Trim(mvarDset.Fields("fihTipoFolhaSecund").Value & "")
        mDtInicVigencia = IIf(IsDBNull(mvarDset.Fields("fihDtInicVigencia").Value), "", mvarDset.Fields("fihDtInicVigencia").Value)
        mDtFimVigencia = IIf(IsDBNull(mvarDset.Fields("fihDtFimVigencia").Value), "", mvarDset.Fields("fihDtFimVigencia").Value)
        mCaracFolha = CShort(0 & mvarDset.Fields("fihCaracFolha").Value)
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
