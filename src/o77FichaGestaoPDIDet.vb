' Holds one action of a development plan for a person and edition, identified by CodPDI, with its
' priority, action text, responsible party and deadline. Priority and deadline are plain strings,
' so no ordering, date format or allowed values are checked here; the object only carries what the
' caller assigns.
Option Strict Off
Option Explicit On

Friend Class o77FichaGestaoPDIDet
	
	
	Private Const ctObj As String = "o77FichaGestaoPDIDet"
	
	
	Private mCodPessoa As Integer
	Private mEdicao As String = ""
	Private mCodPDI As Integer
	Private mPrioridade As String = ""
	Private mAcao As String = ""
	Private mResponsavel As String = ""
	''' <summary>
	''' Kept as text, so an empty Prazo means either no deadline or one that was never assigned.
	''' </summary>
	Private mPrazo As String = ""
		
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
	
	Public Property CodPDI() As Integer
		Get
			CodPDI = mCodPDI
		End Get
		Set(ByVal Value As Integer)
			mCodPDI = Value
		End Set
	End Property
	
	Public Property Prioridade() As String
		Get
			Prioridade = mPrioridade
		End Get
		Set(ByVal Value As String)
			mPrioridade = Value
		End Set
	End Property
	
	Public Property Acao() As String
		Get
			Acao = mAcao
		End Get
		Set(ByVal Value As String)
			mAcao = Value
		End Set
	End Property
	
	Public Property Responsavel() As String
		Get
			Responsavel = mResponsavel
		End Get
		Set(ByVal Value As String)
			mResponsavel = Value
		End Set
	End Property
	
	Public Property Prazo() As String
		Get
			Prazo = mPrazo
		End Get
		Set(ByVal Value As String)
			mPrazo = Value
		End Set
	End Property
End Class
