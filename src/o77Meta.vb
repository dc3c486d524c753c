Option Strict Off
Option Explicit On

''' <summary>
''' A goal defined for a department, identified by company, branch, P_EmpLotac and CodLotacao plus
''' CodMeta.
''' </summary>
Friend Class o77Meta

	''' <summary>
	''' Class name kept as text, equal to the declared class name.
	''' </summary>
	Private Const ctObj As String = "o77Meta"

	''' <summary>
	''' Company, branch, P_EmpLotac and CodLotacao have the same names and types as the department
	''' fields of o77FichaGestaoCorpoCompetencia, so values copy between the two without conversion.
	''' </summary>
	Private mCodEmpresa As String = ""
	''' <summary>
	''' Short, so branch numbers range from -32768 to 32767; it reads 0 until set.
	''' </summary>
	Private mNroFilial As Short
	Private mP_EmpLotac As String = ""
	Private mCodLotacao As String = ""
	''' <summary>
	''' Short here, so goal codes above 32767 cannot be stored, although o77FichaGestaoCorpoMeta
	''' holds CodMeta as Integer.
	''' </summary>
	Private mCodMeta As Short
	''' <summary>
	''' Denominacao is a name field held apart from the numbered description fields; each starts as
	''' "".
	''' </summary>
	Private mDenominacao As String = ""
	Private mDescricao01 As String = ""
	Private mDescricao02 As String = ""
	Private mDescricao03 As String = ""
	Private mDescricao04 As String = ""
	Private mDescricao05 As String = ""
    Private mDescricao06 As String = ""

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

	''' <summary>
	''' A caller assigning an Integer here gets an implicit narrowing conversion under Option Strict
	''' Off, so 40000 raises an OverflowException instead of being stored.
	''' </summary>
	Public Property CodMeta() As Short
		Get
			CodMeta = mCodMeta
		End Get
		Set(ByVal Value As Short)
			mCodMeta = Value
		End Set
	End Property

	''' <summary>
	''' Stored exactly as passed, with no trimming or length check; Nothing is kept and returned as
	''' Nothing.
	''' </summary>
	Public Property Denominacao() As String
		Get
			Denominacao = mDenominacao
		End Get
		Set(ByVal Value As String)
			mDenominacao = Value
		End Set
	End Property

	''' <summary>
	''' Each DescricaoNN property reads and writes only the field with the same number.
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

    ''' <summary>
    ''' Like Descricao01 to Descricao04, returns "" until set and stores its value unchanged.
    ''' </summary>
    Public Property Descricao05() As String
        Get
            Descricao05 = mDescricao05
        End Get
        Set(ByVal Value As String)
            mDescricao05 = Value
        End Set
    End Property

End Class
