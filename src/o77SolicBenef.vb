Option Strict Off
Option Explicit On

''' <summary>
''' Plain holder for one SOLICITACAO_BENEF row with no validation of its own; o77CadSolicBenef fills
''' it in Carrega and reads it to build its INSERT, UPDATE and DELETE text.
''' </summary>
Friend Class o77SolicBenef
	
	'--------------------------------------------------------------------------------
	'Objeto o77SolicBenef
	'Tabela: SOLICITACAO_BENEF
	'--------------------------------------------------------------------------------
	
	Private Const ctObj As String = "o77Solicbenef"
	
	'ATRIBUTOS (SOLICITACAO_BENEF)
    Private mCodEmpresa As String = ""
    ''' <summary>
    ''' Together with CodEmpresa, forms the key used by Edita, Exclui and the duplicate check in
    ''' Inclui.
    ''' </summary>
    Private mNroSolicitacao As Integer
    ''' <summary>
    ''' Kept as text rather than Date: o77CadSolicBenef writes an empty or all-space value as NULL
    ''' and places any other text after its date marker unchanged.
    ''' </summary>
    Private mDataInclusao As String = ""
    Private mCodPessoa As Integer
    Private mNroDependente As Integer
    Private mCodBeneficio As String = ""
    Private mCodPlano As String = ""
    Private mNroFaixa As Integer
    Private mEnquadramento As Integer
    Private mTipoBeneficiario As String = ""
    ''' <summary>
    ''' Carrega fills this from a numeric column through implicit conversion, so a stored number
    ''' that is not a member of the enum still lands here as is.
    ''' </summary>
    Private mOrigemSolicitacao As crOrigemSolicitacao
    Private mCodSolicitante As Integer
    ''' <summary>
    ''' The four justification texts map to columns Justificativa1 to Justificativa4 in that order,
    ''' each written as text and loaded as "" when the column is NULL.
    ''' </summary>
    Private mJustificativa1 As String = ""
    Private mJustificativa2 As String = ""
    Private mJustificativa3 As String = ""
    Private mJustificativa4 As String = ""
    ''' <summary>
    ''' Written as a plain number, never NULL, so an unset approver is stored as 0, and a NULL
    ''' column loads back as 0.
    ''' </summary>
    Private mCodAprovador As Integer
    ''' <summary>
    ''' Follows the same text rule as DataInclusao: empty or blank means NULL in the table.
    ''' </summary>
    Private mDataAprovacao As String = ""
    ''' <summary>
    ''' Carrega filters on this column by SelSituacao, where a selector of 3 takes every status.
    ''' </summary>
    Private mStatus As Short

	Public Property CodEmpresa() As String
		Get
            CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
            mCodEmpresa = Value
		End Set
	End Property

	Public Property NroSolicitacao() As Integer
		Get
			NroSolicitacao = mNroSolicitacao
		End Get
		Set(ByVal Value As Integer)
			mNroSolicitacao = Value
		End Set
	End Property
	
	Public Property DataInclusao() As String
		Get
			DataInclusao = mDataInclusao
		End Get
		Set(ByVal Value As String)
			mDataInclusao = Value
		End Set
	End Property
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property
	
    Public Property NroDependente() As Integer
		Get
			NroDependente = mNroDependente
		End Get
        Set(ByVal Value As Integer)
            mNroDependente = Value
        End Set
    End Property

    Public Property CodBeneficio() As String
		Get
			CodBeneficio = mCodBeneficio
		End Get
		Set(ByVal Value As String)
			mCodBeneficio = Value
		End Set
	End Property
	
	Public Property CodPLano() As String
		Get
			CodPLano = mCodPlano
		End Get
		Set(ByVal Value As String)
			mCodPlano = Value
		End Set
	End Property
	
	Public Property NroFaixa() As Integer
		Get
			NroFaixa = mNroFaixa
		End Get
		Set(ByVal Value As Integer)
			mNroFaixa = Value
		End Set
	End Property
	
	Public Property Enquadramento() As Integer
		Get
			Enquadramento = mEnquadramento
		End Get
		Set(ByVal Value As Integer)
			mEnquadramento = Value
		End Set
	End Property
	
	Public Property TipoBeneficiario() As String
		Get
			TipoBeneficiario = mTipoBeneficiario
		End Get
		Set(ByVal Value As String)
			mTipoBeneficiario = Value
		End Set
	End Property
	
	Public Property OrigemSolicitacao() As crOrigemSolicitacao
		Get
			OrigemSolicitacao = mOrigemSolicitacao
		End Get
		Set(ByVal Value As crOrigemSolicitacao)
			mOrigemSolicitacao = Value
		End Set
	End Property
	
	Public Property CodSolicitante() As Integer
		Get
			CodSolicitante = mCodSolicitante
		End Get
		Set(ByVal Value As Integer)
			mCodSolicitante = Value
		End Set
	End Property
	
    Public Property Justificativa1() As String
		Get
            Justificativa1 = mJustificativa1
		End Get
		Set(ByVal Value As String)
            mJustificativa1 = Value
		End Set
	End Property

    Public Property Justificativa2() As String
		Get
            Justificativa2 = mJustificativa2
		End Get
		Set(ByVal Value As String)
            mJustificativa2 = Value
		End Set
	End Property

    Public Property Justificativa3() As String
		Get
            Justificativa3 = mJustificativa3
		End Get
		Set(ByVal Value As String)
            mJustificativa3 = Value
		End Set
	End Property

    Public Property Justificativa4() As String
		Get
            Justificativa4 = mJustificativa4
		End Get
		Set(ByVal Value As String)
            mJustificativa4 = Value
		End Set
    End Property
	
	Public Property CodAprovador() As Integer
		Get
			CodAprovador = mCodAprovador
		End Get
		Set(ByVal Value As Integer)
			mCodAprovador = Value
		End Set
	End Property
	
	Public Property DataAprovacao() As String
		Get
			DataAprovacao = mDataAprovacao
		End Get
		Set(ByVal Value As String)
			mDataAprovacao = Value
		End Set
	End Property
	
	Public Property Status() As Short
		Get
			Status = mStatus
		End Get
		Set(ByVal Value As Short)
			mStatus = Value
		End Set
	End Property
	
End Class
