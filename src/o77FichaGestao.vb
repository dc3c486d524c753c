' Carries the header of a management evaluation form. It identifies a person and an edition, where
' that person sits in the company, and who evaluates them. Each property is a direct accessor over
' its private field. No check links the evaluator to the person or the branch to the company, so a
' consistent record depends entirely on what the caller assigns.
Option Strict Off
Option Explicit On

Friend Class o77FichaGestao
	
	
	Private Const ctObj As String = "o77FichaGestao"
	
	Private mCodPessoa As Integer
	Private mEdicao As String = ""
	Private mCodEmpresa As String = ""
	Private mNroFilial As Short
	Private mP_EmpLotac As String = ""
	Private mCodLotacao As String = ""
	Private mNroMatrExterno As Integer
	Private mNomeExtenso As String = ""
	''' <summary>
	''' Short here, while o77FichaPessoaHeader stores its evaluator code as Integer; moving a value
	''' above 32767 from there into this property overflows.
	''' </summary>
	Private mCodAvaliador As Short
	Private mNomAvaliador As String = ""
	''' <summary>
	''' False until set, so an object that was never assigned reads as a non-supervisor evaluator.
	''' </summary>
	Private mAvaliadorSupervisor As Boolean
	
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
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
	
	Public Property NroMatrExterno() As Integer
		Get
			NroMatrExterno = mNroMatrExterno
		End Get
		Set(ByVal Value As Integer)
			mNroMatrExterno = Value
		End Set
	End Property
	
	Public Property NomeExtenso() As String
		Get
			NomeExtenso = mNomeExtenso
		End Get
		Set(ByVal Value As String)
			mNomeExtenso = Value
		End Set
	End Property
	
	Public Property CodAvaliador() As Short
		Get
			CodAvaliador = mCodAvaliador
		End Get
		Set(ByVal Value As Short)
			mCodAvaliador = Value
		End Set
	End Property
	
    Public Property NomAvaliador() As String
        Get
            NomAvaliador = mNomAvaliador
        End Get
        Set(ByVal Value As String)
            mNomAvaliador = Value
        End Set
    End Property

    Public Property AvaliadorSupervisor() As Boolean
        Get
            AvaliadorSupervisor = mAvaliadorSupervisor
        End Get
        Set(ByVal Value As Boolean)
            mAvaliadorSupervisor = Value
        End Set
    End Property

End Class
