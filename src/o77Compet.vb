' Holds one competence as a plain data object with identifying, descriptive, grouping and display
' values plus a collection of evaluation items. Each property only stores and returns its value,
' with no validation or database access.
Option Strict Off
Option Explicit On

Friend Class o77Compet
	
	Private Const ctObj As String = "o77Competencia"
	
	''' <summary>
	''' String fields start as "", so reading an unset property gives an empty string rather than
	''' Nothing.
	''' </summary>
	Private mCodCompetencia As String = ""
	Private mDenominacao As String = ""
	Private mDescricao01 As String = ""
	Private mDescricao02 As String = ""
	Private mDescricao03 As String = ""
	Private mDescricao04 As String = ""
	Private mDescricao05 As String = ""
	Private mDescricao06 As String = ""
	''' <summary>
	''' Starts as Nothing and is assigned only through the ItensAvaliacao setter, so reading the
	''' property before it is set returns Nothing.
	''' </summary>
	Private mItensAvaliacao As Collection
	Private mCodGrupoEscalas As String = ""
	''' <summary>
	''' Numeric fields stay 0 until set.
	''' </summary>
	Private mCodPessoaVinculada As Integer
	Private mExibePortal As Short
	Private mEdicao As String = ""
	
	
	Public Property CodCompetencia() As String
		Get
			CodCompetencia = mCodCompetencia
		End Get
		Set(ByVal Value As String)
			mCodCompetencia = Value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			Denominacao = mDenominacao
		End Get
		Set(ByVal Value As String)
			mDenominacao = Value
		End Set
	End Property
	
	Public Property Descricao01() As String
		Get
			Descricao01 = mDescricao01
		End Get
		Set(ByVal Value As String)
			mDescricao01 = Value
		End Set
	End Property
	
	Public Property Descricao02() As String
		Get
			Descricao02 = mDescricao02
		End Get
		Set(ByVal Value As String)
			mDescricao02 = Value
		End Set
	End Property
	
	Public Property Descricao03() As String
		Get
			Descricao03 = mDescricao03
		End Get
		Set(ByVal Value As String)
			mDescricao03 = Value
		End Set
	End Property
	
	Public Property Descricao04() As String
		Get
			Descricao04 = mDescricao04
		End Get
		Set(ByVal Value As String)
			mDescricao04 = Value
		End Set
	End Property
	
	Public Property Descricao05() As String
		Get
			Descricao05 = mDescricao05
		End Get
		Set(ByVal Value As String)
			mDescricao05 = Value
		End Set
	End Property
	
	Public Property Descricao06() As String
		Get
			Descricao06 = mDescricao06
		End Get
		Set(ByVal Value As String)
			mDescricao06 = Value
		End Set
	End Property
	
	Public Property CodGrupoEscalas() As String
		Get
			CodGrupoEscalas = mCodGrupoEscalas
		End Get
		Set(ByVal Value As String)
			mCodGrupoEscalas = Value
		End Set
	End Property
	
	Public Property CodPessoaVinculada() As Integer
		Get
			CodPessoaVinculada = mCodPessoaVinculada
		End Get
		Set(ByVal Value As Integer)
			mCodPessoaVinculada = Value
		End Set
	End Property
	
	Public Property ExibePortal() As Short
		Get
			ExibePortal = mExibePortal
		End Get
		Set(ByVal Value As Short)
			mExibePortal = Value
		End Set
	End Property
	
	''' <summary>
	''' After the setter, the field refers to the caller's collection, so later changes made through
	''' either reference are seen by both.
	''' </summary>
	Public Property ItensAvaliacao() As Collection
		Get
			ItensAvaliacao = mItensAvaliacao
		End Get
		Set(ByVal Value As Collection)
			mItensAvaliacao = New Collection
			mItensAvaliacao = Value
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
End Class
