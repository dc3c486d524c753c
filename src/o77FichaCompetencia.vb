' Holds a competency as it appears on an evaluation form for one edition and level. It carries the
' same code, name, six descriptions, type and item collection as a plain competency record, plus
' Edicao and Nivel. All properties are plain field accessors, except that Nivel converts between a
' Short interface and a Double field.
Option Strict Off
Option Explicit On

Friend Class o77FichaCompetencia
	
	Private Const ctObj As String = "o77FichaCompetencia"
	
	Private mEdicao As String = ""
	''' <summary>
	''' Declared Double although Nivel exposes Short. The setter only receives Short values, so the
	''' field always holds a whole number within Short range, and the getter's implicit conversion
	''' under Option Strict Off returns it unchanged: set 3, stored 3.0, read 3.
	''' </summary>
	Private mNivel As Double
	''' <summary>
	''' Short here, unlike the String code of o77Competencia. Assigning such a String to it relies
	''' on Option Strict Off conversion and raises InvalidCastException if the text is not numeric.
	''' </summary>
	Private mCodCompetencia As Short
	Private mDenominacao As String = ""
	Private mDescricao01 As String = ""
	Private mDescricao02 As String = ""
	Private mDescricao03 As String = ""
	Private mDescricao04 As String = ""
	Private mDescricao05 As String = ""
	Private mDescricao06 As String = ""
	Private mCodTipo As Short
	Private mItensAvaliacao As Collection
	
	Public Property Edicao() As String
		Get
			Edicao = mEdicao
		End Get
		Set(ByVal Value As String)
			mEdicao = Value
		End Set
	End Property
	
	Public Property Nivel() As Short
		Get
			Nivel = mNivel
		End Get
		Set(ByVal Value As Short)
			mNivel = Value
		End Set
	End Property
	
	Public Property CodCompetencia() As Short
		Get
			CodCompetencia = mCodCompetencia
		End Get
		Set(ByVal Value As Short)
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

    Public Property CodTipo() As Short
        Get
            CodTipo = mCodTipo
        End Get
        Set(ByVal Value As Short)
            mCodTipo = Value
        End Set
    End Property

    Public Property ItensAvaliacao() As Collection
        Get
            ItensAvaliacao = mItensAvaliacao
        End Get
        Set(ByVal Value As Collection)
            ' As in o77Competencia, the field ends up sharing the caller's Collection instance,
            ' and it reads Nothing until first assigned.
            mItensAvaliacao = New Collection
            mItensAvaliacao = Value
        End Set
    End Property


End Class
