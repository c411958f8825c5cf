' Carries a company code, a benefit code, a supplier code and an integer DataCompet between
' callers; the properties only store and return the values, with no checks and no database access.
Option Strict Off
Option Explicit On
Class o77BenefFornecedor

	Private Const ctObj As String = "o77BenefFornecedor"

	Private mCodEmpresa As String
	Private mCodBeneficio As String
	Private mDataCompet As Integer
	Private mCodFornecedor As String

' => DADOS LIDOS DO ARQUIVO
	
    Public Property CodEmpresa() As String
		Get
            CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal value As String)
			mCodEmpresa = value
		End Set
	End Property
	
    Public Property CodBeneficio() As String
		Get
            CodBeneficio = mCodBeneficio
		End Get
		Set(ByVal value As String)
			mCodBeneficio = value
		End Set
	End Property
	
    Public Property DataCompet() As Integer
		Get
            DataCompet = mDataCompet
		End Get
		Set(ByVal value As Integer)
			mDataCompet = value
		End Set
	End Property
	
    Public Property CodFornecedor() As String
		Get
            CodFornecedor = mCodFornecedor
		End Get
		Set(ByVal value As String)
			mCodFornecedor = value
		End Set
	End Property
	
	''' <summary>
	''' The three codes start as empty strings and DataCompet at 0, so an unset object never returns
	''' Nothing from a code property.
	''' </summary>
	Public Sub New()
        mCodEmpresa = ""
        mCodBeneficio = ""
        mCodFornecedor = ""
    End Sub
	
End Class
