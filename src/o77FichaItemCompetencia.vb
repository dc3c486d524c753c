Option Strict Off
Option Explicit On

''' <summary>
''' One item of a competency on a filled-in form, with its six description texts and the evaluator
''' who scored it.
''' </summary>
Friend Class o77FichaItemCompetencia
	
	''' <summary>
	''' Class name kept as text, equal to the declared class name.
	''' </summary>
	Private Const ctObj As String = "o77FichaItemCompetencia"
	
	Private mEdicao As String = ""
	''' <summary>
	''' Declared Double although the CodNivel property is Short; only the Short setter writes it, so
	''' the field always holds a whole number in Short range, e.g. setting 3 stores 3.0.
	''' </summary>
	Private mCodNivel As Double
	Private mCodCompetencia As Short
	''' <summary>
	''' Together with Edicao, CodNivel and CodCompetencia it places the item; this class holds the
	''' values but checks no combination for uniqueness.
	''' </summary>
	Private mCodItem As Short
	''' <summary>
	''' The six description fields start as "" and are independent; none is filled or derived from
	''' another, and each setter stores its value unchanged, Nothing included.
	''' </summary>
	Private mDescricao01 As String = ""
	Private mDescricao02 As String = ""
	Private mDescricao03 As String = ""
	Private mDescricao04 As String = ""
	Private mDescricao05 As String = ""
	Private mDescricao06 As String = ""
	''' <summary>
	''' Three scores are kept side by side. This class never derives one from the others, and each
	''' reads 0 until set.
	''' </summary>
	Private mNota As Short
	Private mNotaAuto As Short
	Private mNotaGestor As Short
	''' <summary>
	''' Integer rather than Short, so evaluator codes up to 2147483647 fit; it reads 0 until set.
	''' </summary>
	Private mCodAvaliador As Integer
	
	Public Property Edicao() As String
		Get
			Edicao = mEdicao
		End Get
		Set(ByVal Value As String)
			mEdicao = Value
		End Set
	End Property
	
	Public Property CodNivel() As Short
		Get
			' Implicit Double-to-Short narrowing, allowed by Option Strict Off; it cannot round or
			' overflow here because mCodNivel only ever receives a Short, so 3.0 reads back as 3.
			CodNivel = mCodNivel
		End Get
		Set(ByVal Value As Short)
			mCodNivel = Value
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
	
	Public Property CodItem() As Short
		Get
			CodItem = mCodItem
		End Get
		Set(ByVal Value As Short)
			mCodItem = Value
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

    Public Property Nota() As Short
        Get
            Nota = mNota
        End Get
        Set(ByVal Value As Short)
            mNota = Value
        End Set
    End Property

    Public Property NotaAuto() As Short
        Get
            NotaAuto = mNotaAuto
        End Get
        Set(ByVal Value As Short)
            mNotaAuto = Value
        End Set
    End Property

    Public Property NotaGestor() As Short
        Get
            NotaGestor = mNotaGestor
        End Get
        Set(ByVal Value As Short)
            mNotaGestor = Value
        End Set
    End Property

    Public Property CodAvaliador() As Integer
        Get
            CodAvaliador = mCodAvaliador
        End Get
        Set(ByVal Value As Integer)
            ' Stored without any check, so 0 or a negative code is kept as given.
            mCodAvaliador = Value
        End Set
    End Property

End Class
