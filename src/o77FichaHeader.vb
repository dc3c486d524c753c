Option Strict Off
Option Explicit On

''' <summary>
''' Form header for an edition, level and period, with the level's name and a free-text observation.
''' CodNivel and Periodo read 0 until set.
''' </summary>
Friend Class o77FichaHeader
	
	''' <summary>
	''' Class name kept as text, equal to the declared class name.
	''' </summary>
	Private Const ctObj As String = "o77FichaHeader"
	
	''' <summary>
	''' Edicao is text while CodNivel and Periodo are Short, so an edition value is not limited to
	''' digits.
	''' </summary>
	Private mEdicao As String = ""
	Private mCodNivel As Short
	''' <summary>
	''' Starts as "" and is stored exactly as passed, with no trimming or length check.
	''' </summary>
	Private mNomeNivel As String = ""
	Private mPeriodo As Short
	''' <summary>
	''' Free text of any length; a setter given Nothing stores Nothing, so readers should allow for
	''' Nothing as well as "".
	''' </summary>
	Private mObservacao As String = ""
	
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
	
    Public Property NomeNivel() As String
        Get
            NomeNivel = mNomeNivel
        End Get
        Set(ByVal Value As String)
            mNomeNivel = Value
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

    Public Property Observacao() As String
        Get
            Observacao = mObservacao
        End Get
        Set(ByVal Value As String)
            mObservacao = Value
        End Set
    End Property

End Class
