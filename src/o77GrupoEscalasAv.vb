Option Strict Off
Option Explicit On

''' <summary>
''' A scale group with its description and a deactivated flag.
''' </summary>
Friend Class o77GrupoEscalasAv
	
	Private Const ctObj As String = "o77GrupoEscalasAv"
	
	''' <summary>
	''' Initialized to "" so reading it before assignment yields an empty string rather than
	''' Nothing.
	''' </summary>
	Private mCodGrupo As String = ""
	Private mDescricao As String = ""
	''' <summary>
	''' Holds 0 until assigned; any Short value is kept unchanged.
	''' </summary>
	Private mDesativado As Short
	
	Public Property CodGrupo() As String
		Get
			CodGrupo = mCodGrupo
		End Get
		Set(ByVal Value As String)
			mCodGrupo = Value
		End Set
	End Property
	
	Public Property Descricao() As String
		Get
			Descricao = mDescricao
		End Get
		Set(ByVal Value As String)
			mDescricao = Value
		End Set
	End Property
	
	Public Property Desativado() As Short
		Get
			' Assigning to the property name sets the value the Get returns.
			Desativado = mDesativado
		End Get
		Set(ByVal Value As Short)
			mDesativado = Value
		End Set
	End Property
End Class
