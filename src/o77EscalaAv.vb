' Holds one step of an evaluation scale as stored values: its code, its scale group, a
' description, a numeric interval and an equivalence order.
Option Strict Off
Option Explicit On

Friend Class o77EscalaAv
	
	Private Const ctObj As String = "o77EscalaAv"
	Private mCodEscala As Short
	Private mCodGrupoEscala As String = ""
	Private mDescricao As String = ""
	''' <summary>
	''' ValorIni and ValorFim are kept as given; nothing here checks that the start is below the end
	''' or that the intervals in a group do not overlap.
	''' </summary>
	Private mValorIni As Double
	Private mValorFim As Double
	Private mOrdemGrauEquiv As Short
	
	Public Property CodEscala() As Short
		Get
			CodEscala = mCodEscala
		End Get
		Set(ByVal Value As Short)
			mCodEscala = Value
		End Set
	End Property
	
	Public Property CodGrupoEscala() As String
		Get
			CodGrupoEscala = mCodGrupoEscala
		End Get
		Set(ByVal Value As String)
			mCodGrupoEscala = Value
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
	
	Public Property ValorIni() As Double
		Get
			ValorIni = mValorIni
		End Get
		Set(ByVal Value As Double)
			mValorIni = Value
		End Set
	End Property
	
	Public Property ValorFim() As Double
		Get
			ValorFim = mValorFim
		End Get
		Set(ByVal Value As Double)
			mValorFim = Value
		End Set
	End Property
	
	Public Property OrdemGrauEquiv() As Short
		Get
			OrdemGrauEquiv = mOrdemGrauEquiv
		End Get
		Set(ByVal Value As Short)
			mOrdemGrauEquiv = Value
		End Set
	End Property
End Class
