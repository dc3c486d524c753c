Option Strict Off
Option Explicit On

''' <summary>
''' One evaluator of AVD_AVALIADOR: its code, name and linked person.
''' </summary>
Friend Class o77Avaliador

	''' <summary>
	''' No property checks or converts its value: the codes start at 0 and the name at "" rather
	''' than Nothing, and a reader gets these until a caller sets them.
	''' </summary>
	Private mCodAvaliador As Integer
	Private mCodPessoa As Integer
	Private mNomeAvaliador As String = ""

	Public Property CodAvaliador() As Integer
		Get
			CodAvaliador = mCodAvaliador
		End Get
		Set(ByVal Value As Integer)
			mCodAvaliador = Value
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

	Public Property NomeAvaliador() As String
		Get
			NomeAvaliador = mNomeAvaliador
		End Get
		Set(ByVal Value As String)
			mNomeAvaliador = Value
		End Set
	End Property
End Class
