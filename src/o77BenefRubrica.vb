' Holds four values (CodEmpresa, CodBeneficio, DataCompet and CodigoRubrica) as plain read/write
' properties, with no database access or validation of its own.
Option Strict Off
Option Explicit On

Friend Class o77BenefRubrica
    Private Const ctObj As String = "o77BenefRubrica"

    Private mCodEmpresa As String = ""
	Private mCodBeneficio As String = ""
	''' <summary>
	''' DataCompet is kept as an Integer rather than a date, so any encoding of it is decided by the
	''' code that fills it.
	''' </summary>
	Private mDataCompet As Integer
	Private mCodigoRubrica As Short

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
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
	Public Property DataCompet() As Integer
		Get
			DataCompet = mDataCompet
		End Get
		Set(ByVal Value As Integer)
			mDataCompet = Value
		End Set
	End Property
	Public Property CodigoRubrica() As Short
		Get
			CodigoRubrica = mCodigoRubrica
		End Get
		Set(ByVal Value As Short)
			mCodigoRubrica = Value
		End Set
	End Property
End Class
