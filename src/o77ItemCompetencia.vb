Option Strict Off
Option Explicit On

''' <summary>
''' One evaluation item of a competency, identified by CodCompetencia and CodItem together. Its six
''' description texts line up with the six held by o77Competencia and o77FichaItemCompetencia.
''' </summary>
Friend Class o77ItemCompetencia
	
	''' <summary>
	''' Class name kept as text, equal to the declared class name.
	''' </summary>
	Private Const ctObj As String = "o77ItemCompetencia"
	
	''' <summary>
	''' CodCompetencia and CodItem are both Short and default to 0, so an instance not yet filled in
	''' carries the key pair 0 and 0; nothing here rejects that pair.
	''' </summary>
	Private mCodCompetencia As Short
	Private mCodItem As Short
	''' <summary>
	''' Description fields start as "" and setters store values unchanged, including Nothing, which
	''' the getter then returns instead of "".
	''' </summary>
	Private mDescricao01 As String = ""
	Private mDescricao02 As String = ""
	Private mDescricao03 As String = ""
	Private mDescricao04 As String = ""
	Private mDescricao05 As String = ""
	Private mDescricao06 As String = ""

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
	
    ''' <summary>
    ''' Each DescricaoNN property reads and writes only the field with the same number, so copying
    ''' the six values across matching property names keeps their order intact.
    ''' </summary>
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


End Class
