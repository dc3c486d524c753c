Option Strict Off
Option Explicit On

''' <summary>
''' Links a competency to a department for one edition. The department is named by company, branch,
''' P_EmpLotac and CodLotacao together, and DenCompetencia carries the competency's name next to its
''' code.
''' </summary>
Friend Class o77FichaGestaoCorpoCompetencia
	
	
	''' <summary>
	''' Class name kept as text, equal to the declared class name.
	''' </summary>
	Private Const ctObj As String = "o77FichaGestaoCorpoCompetencia"
	
	''' <summary>
	''' The string fields start as "" so each getter returns an empty string, not Nothing, before
	''' its setter runs; a setter given Nothing stores Nothing, and the getter then returns Nothing.
	''' </summary>
	Private mEdicao As String = ""
	Private mCodEmpresa As String = ""
	''' <summary>
	''' Short, so branch numbers range from -32768 to 32767; it reads 0 until set.
	''' </summary>
	Private mNroFilial As Short
	Private mP_EmpLotac As String = ""
	Private mCodLotacao As String = ""
	''' <summary>
	''' Short, like CodCompetencia in o77ItemCompetencia, so the two codes compare without
	''' conversion.
	''' </summary>
	Private mCodCompetencia As Short
    ''' <summary>
    ''' Stored exactly as passed; nothing here looks the name up from CodCompetencia, so the caller
    ''' keeps the two consistent.
    ''' </summary>
    Private mDenCompetencia As String = ""
	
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
	
	Public Property CodCompetencia() As Short
		Get
			CodCompetencia = mCodCompetencia
		End Get
		Set(ByVal Value As Short)
			mCodCompetencia = Value
		End Set
	End Property
	
    Public Property DenCompetencia() As String
        Get
            DenCompetencia = mDenCompetencia
        End Get
        Set(ByVal Value As String)
            mDenCompetencia = Value
        End Set
    End Property

End Class
