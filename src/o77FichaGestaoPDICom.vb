' Holds development-plan comments for one person and edition. There is one text per author group
' (evaluated person, evaluator and committee) for each of two spans named Sem and Ano. The six
' comment strings and the two key fields are independent accessors that start empty or 0 and are
' stored exactly as assigned.
Option Strict Off
Option Explicit On

Friend Class o77FichaGestaoPDICom
	
	
	Private Const ctObj As String = "o77FichaGestaoPDICom"
	
	
	Private mCodPessoa As Integer
	Private mEdicao As String = ""
	''' <summary>
	''' An empty string cannot be told apart from a comment that was never set, because every
	''' comment field starts as "".
	''' </summary>
	Private mSemComAvaliado As String = ""
	Private mSemComAvaliador As String = ""
	Private mSemComComite As String = ""
	Private mAnoComAvaliado As String = ""
	Private mAnoComAvaliador As String = ""
	Private mAnoComComite As String = ""
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property
	
	Public Property Edicao() As String
		Get
			Edicao = mEdicao
		End Get
		Set(ByVal Value As String)
			mEdicao = Value
		End Set
	End Property
	
	Public Property SemComAvaliado() As String
		Get
			SemComAvaliado = mSemComAvaliado
		End Get
		Set(ByVal Value As String)
			mSemComAvaliado = Value
		End Set
	End Property
	
	Public Property SemComAvaliador() As String
		Get
			SemComAvaliador = mSemComAvaliador
		End Get
		Set(ByVal Value As String)
			mSemComAvaliador = Value
		End Set
	End Property
	
	Public Property SemComComite() As String
		Get
			SemComComite = mSemComComite
		End Get
		Set(ByVal Value As String)
			mSemComComite = Value
		End Set
	End Property
	
	Public Property AnoComAvaliado() As String
		Get
			AnoComAvaliado = mAnoComAvaliado
		End Get
		Set(ByVal Value As String)
			mAnoComAvaliado = Value
		End Set
	End Property
	
	Public Property AnoComAvaliador() As String
		Get
			AnoComAvaliador = mAnoComAvaliador
		End Get
		Set(ByVal Value As String)
			mAnoComAvaliador = Value
		End Set
	End Property
	
	Public Property AnoComComite() As String
		Get
			AnoComComite = mAnoComComite
		End Get
		Set(ByVal Value As String)
			mAnoComComite = Value
		End Set
	End Property
End Class
