' Holds one goal line of a management form, keyed by edition, company, branch, allocation fields
' and goal code. Along with the key it carries the goal's name, start and end dates, weight,
' indicator and comment. All properties are plain accessors, so rules such as the end date
' following the start date, or weights adding up, are not enforced in this class.
Option Strict Off
Option Explicit On

Friend Class o77FichaGestaoCorpoMeta
	
	
	Private Const ctObj As String = "o77FichaGestaoCorpoMeta"
	
	Private mEdicao As String = ""
	Private mCodEmpresa As String = ""
	Private mNroFilial As Short
	Private mP_EmpLotac As String = ""
	Private mCodLotacao As String = ""
	Private mCodMeta As Integer
	Private mDenMeta As String = ""
	''' <summary>
	''' Dates are kept as text with no parsing, so their format is whatever the caller supplies.
	''' Comparing two of them as strings orders them by character, not by calendar.
	''' </summary>
	Private mDataInicial As String = ""
	Private mDataFinal As String = ""
	''' <summary>
	''' Whole-number weight in Short range, stored as given, including 0 or negative values.
	''' </summary>
	Private mPeso As Short
	Private mIndicador As String = ""
	Private mComentario As String = ""
	
	Public Property Edicao() As String
		Get
			Edicao = mEdicao
		End Get
		Set(ByVal Value As String)
			mEdicao = Value
		End Set
	End Property
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	
	Public Property P_EmpLotac() As String
		Get
			P_EmpLotac = mP_EmpLotac
		End Get
		Set(ByVal Value As String)
			mP_EmpLotac = Value
		End Set
	End Property
	
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	
	Public Property CodMeta() As Integer
		Get
			CodMeta = mCodMeta
		End Get
		Set(ByVal Value As Integer)
			mCodMeta = Value
		End Set
	End Property
	
	Public Property DenMeta() As String
		Get
			DenMeta = mDenMeta
		End Get
		Set(ByVal Value As String)
			mDenMeta = Value
		End Set
	End Property
	
	Public Property DataInicial() As String
		Get
			DataInicial = mDataInicial
		End Get
		Set(ByVal Value As String)
			mDataInicial = Value
		End Set
	End Property
	
	Public Property DataFinal() As String
		Get
			DataFinal = mDataFinal
		End Get
		Set(ByVal Value As String)
			mDataFinal = Value
		End Set
	End Property
	
	Public Property Peso() As Short
		Get
			Peso = mPeso
		End Get
		Set(ByVal Value As Short)
			mPeso = Value
		End Set
	End Property
	
	Public Property Indicador() As String
		Get
			Indicador = mIndicador
		End Get
		Set(ByVal Value As String)
			mIndicador = Value
		End Set
	End Property
	
	Public Property Comentario() As String
		Get
			Comentario = mComentario
		End Get
		Set(ByVal Value As String)
			mComentario = Value
		End Set
	End Property
End Class
