' Holds one evaluation concept as stored values: a numeric code, the concept group it belongs to,
' a description and a point count.
Option Strict Off
Option Explicit On

Friend Class o77ConceitoAv
	
	Private Const ctObj As String = "o77ConceitoAv"
	
	''' <summary>
	''' Numeric fields default to 0 and string fields to "" until set, and no range is checked.
	''' </summary>
	Private mCodConceito As Short
	Private mCodGrupoConceito As String = ""
	Private mDescricao As String = ""
	Private mNroPontos As Short
	
	Public Property CodConceito() As Short
		Get
			CodConceito = mCodConceito
		End Get
		Set(ByVal Value As Short)
			mCodConceito = Value
		End Set
	End Property
	
	Public Property CodGrupoConceito() As String
		Get
			CodGrupoConceito = mCodGrupoConceito
		End Get
		Set(ByVal Value As String)
			mCodGrupoConceito = Value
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
	
	Public Property NroPontos() As Short
		Get
			NroPontos = mNroPontos
		End Get
		Set(ByVal Value As Short)
			mNroPontos = Value
		End Set
	End Property
End Class
