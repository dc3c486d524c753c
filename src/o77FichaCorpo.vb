' Stores one score line of an evaluation form: the edition, level, period, competency and item
' that identify it, and the Nota given. Each property passes its value straight to and from its
' field, so nothing here checks that a Nota lies in any range. Numeric fields read 0 and Edicao
' reads "" until set.
Option Strict Off
Option Explicit On

Friend Class o77FichaCorpo
	
	Private Const ctObj As String = "o77FichaCorpo"
	
	Private mEdicao As String = ""
	Private mCodNivel As Short
	Private mPeriodo As Short
	Private mCodCompetencia As Short
	Private mCodItem As Short
	''' <summary>
	''' Whole-number score held as Short, so only values from -32768 to 32767 can be stored.
	''' </summary>
	Private mNota As Short
	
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
			CodNivel = mCodNivel
		End Get
		Set(ByVal Value As Short)
			mCodNivel = Value
		End Set
	End Property
	
	Public Property Periodo() As Short
		Get
			Periodo = mPeriodo
		End Get
		Set(ByVal Value As Short)
			mPeriodo = Value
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

    Public Property Nota() As Short
        Get
            Nota = mNota
        End Get
        Set(ByVal Value As Short)
            mNota = Value
        End Set
    End Property


End Class
