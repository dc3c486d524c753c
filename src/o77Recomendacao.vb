''' <summary>
''' Holds one record of two Short values and six text slots, exposed through plain read/write
''' properties with no validation or derived values.
''' </summary>
Friend Class o77Recomendacao
	Private Const ctObj As String = "o77Recomendacao"

	Private mCodTendencia As Short
	Private mPeriodo As Short

	''' <summary>
	''' New sets these six fields to empty strings, so reading a description before it is assigned
	''' gives an empty string rather than Nothing.
	''' </summary>
	Private mDescricao01 As String
	Private mDescricao02 As String
	Private mDescricao03 As String
	Private mDescricao04 As String
	Private mDescricao05 As String
	Private mDescricao06 As String

	''' <summary>
	''' The Short fields are not set here, so CodTendencia and Periodo read 0 until assigned.
	''' </summary>
	Public Sub New()

		mDescricao01 = ""
		mDescricao02 = ""
		mDescricao03 = ""
		mDescricao04 = ""
		mDescricao05 = ""
		mDescricao06 = ""

	End Sub

	''' <summary>
	''' Any Short is stored as given, with no range check.
	''' </summary>
	Public Property CodTendencia() As Short
		Get
			Return mCodTendencia
		End Get
		Set
			mCodTendencia = value
		End Set
	End Property

	Public Property Periodo() As Short
		Get
			Return mPeriodo
		End Get
		Set
			mPeriodo = value
		End Set
	End Property

	''' <summary>
	''' Each DescricaoNN setter stores its value unchanged, so assigning Nothing replaces the empty
	''' default set in New.
	''' </summary>
	Public Property Descricao01() As String
		Get
			Return mDescricao01
		End Get
		Set
			mDescricao01 = value
		End Set
	End Property

	Public Property Descricao02() As String
		Get
			Return mDescricao02
		End Get
		Set
			mDescricao02 = value
		End Set
	End Property

	Public Property Descricao03() As String
		Get
			Return mDescricao03
		End Get
		Set
			mDescricao03 = value
		End Set
	End Property

	Public Property Descricao04() As String
		Get
			Return mDescricao04
		End Get
		Set
			mDescricao04 = value
		End Set
	End Property

	Public Property Descricao05() As String
		Get
			Return mDescricao05
		End Get
		Set
			mDescricao05 = value
		End Set
	End Property

	Public Property Descricao06() As String
		Get
			Return mDescricao06
		End Get
		Set
			mDescricao06 = value
		End Set
	End Property

End Class
