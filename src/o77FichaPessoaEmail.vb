' Gathers into one flat object everything held about an evaluated person together with the
' supervisor, including both email addresses. It covers the process and period dates, the edition,
' level and period, three markers for the evaluation stages, and the person's company, branch,
' allocation and position. Codes sit next to their display names, such as CodNivel with NomNivel
' and CodCargo with DenCargo. Nothing here keeps each pair matching, so consistency depends on the
' caller that fills the object. Every property is a direct accessor; strings read empty and
' numbers read 0 until set.
Option Strict Off
Option Explicit On

Friend Class o77FichaPessoaEmail

    Private Const ctObj As String = "o77FichaPessoaEmail"

    ''' <summary>
    ''' The three dates are held as text and never parsed here, so a DataInicio later than DataFim,
    ''' or an empty value, passes through unchanged.
    ''' </summary>
    Private mDataProcesso As String = ""
    Private mDataInicio As String = ""
    Private mDataFim As String = ""
    Private mEdicao As String = ""
    Private mCodNivel As Short
    ''' <summary>
    ''' NomNivel is stored on its own; setting CodNivel does not update it, and setting NomNivel
    ''' does not update CodNivel.
    ''' </summary>
    Private mNomNivel As String = ""
    Private mPeriodo As Short
    ''' <summary>
    ''' The three stage markers are Short values, not Boolean. Any number is accepted, so the
    ''' meaning of each value depends on the code that assigns and reads it, and an unset marker
    ''' reads 0.
    ''' </summary>
    Private mFimAvalAuto As Short
    Private mFimAvalGestor As Short
    Private mFimAvalFinal As Short
    ''' <summary>
    ''' The supervisor fields mirror the person fields below (code, registration, name and email)
    ''' and are stored independently, so nothing stops both sets from holding the same person.
    ''' </summary>
    Private mCodPessoaSuperv As Integer
    Private mMatriculaSuperv As Integer
    Private mNomeSuperv As String = ""
    ''' <summary>
    ''' Email addresses are plain strings with no format check; an unset address reads as "".
    ''' </summary>
    Private mEmailSuperv As String = ""
    Private mCodPessoa As Integer
    ''' <summary>
    ''' Integer, so registrations up to 2147483647 fit, unlike the Short codes such as CodNivel,
    ''' which stop at 32767.
    ''' </summary>
    Private mMatricula As Integer
    Private mNome As String = ""
    Private mEmail As String = ""
    Private mCodEmpresa As String = ""
    Private mDenEmpresa As String = ""
    Private mNroFilial As Short
    Private mDenFilial As String = ""
    ''' <summary>
    ''' P_EmpLotac and, further down, P_EmpCargo sit beside the allocation and position codes, each
    ''' stored as independent text next to its code and name.
    ''' </summary>
    Private mP_EmpLotac As String = ""
    Private mCodLotacao As String = ""
    Private mDenLotacao As String = ""
    Private mP_EmpCargo As String = ""
    Private mCodCargo As String = ""
    Private mDenCargo As String = ""

	Public Property DataProcesso() As String
		Get
			DataProcesso = mDataProcesso
		End Get
        Set(ByVal Value As String)
            mDataProcesso = Value
        End Set
	End Property

    Public Property DataInicio() As String
		Get
			DataInicio = mDataInicio
		End Get
        Set(ByVal Value As String)
            mDataInicio = Value
        End Set
	End Property

    Public Property DataFim() As String
		Get
			DataFim = mDataFim
		End Get
        Set(ByVal Value As String)
            mDataFim = Value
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
	
	Public Property CodNivel() As Short
		Get
			CodNivel = mCodNivel
		End Get
		Set(ByVal Value As Short)
			mCodNivel = Value
		End Set
	End Property
	
	Public Property NomNivel() As String
		Get
            NomNivel = mNomNivel
		End Get
		Set(ByVal Value As String)
            mNomNivel = Value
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

    Public Property FimAvalAuto() As Short
        Get
            FimAvalAuto = mFimAvalAuto
        End Get
        Set(ByVal Value As Short)
            mFimAvalAuto = Value
        End Set
    End Property

    Public Property FimAvalGestor() As Short
        Get
            FimAvalGestor = mFimAvalGestor
        End Get
        Set(ByVal Value As Short)
            mFimAvalGestor = Value
        End Set
    End Property

    Public Property FimAvalFinal() As Short
        Get
            FimAvalFinal = mFimAvalFinal
        End Get
        Set(ByVal Value As Short)
            mFimAvalFinal = Value
        End Set
    End Property

    Public Property CodPessoaSuperv() As Integer
        Get
            CodPessoaSuperv = mCodPessoaSuperv
        End Get
        Set(ByVal Value As Integer)
            mCodPessoaSuperv = Value
        End Set
    End Property

    Public Property MatriculaSuperv() As Integer
        Get
            MatriculaSuperv = mMatriculaSuperv
        End Get
        Set(ByVal Value As Integer)
            mMatriculaSuperv = Value
        End Set
    End Property

    Public Property NomeSuperv() As String
        Get
            NomeSuperv = mNomeSuperv
        End Get
        Set(ByVal Value As String)
            mNomeSuperv = Value
        End Set
    End Property

    Public Property EmailSuperv() As String
        Get
            EmailSuperv = mEmailSuperv
        End Get
        Set(ByVal Value As String)
            mEmailSuperv = Value
        End Set
    End Property

    Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property

    Public Property Matricula() As Integer
		Get
            Matricula = mMatricula
		End Get
		Set(ByVal Value As Integer)
            mMatricula = Value
		End Set
	End Property
    Public Property Nome() As String
        Get
            Nome = mNome
        End Get
        Set(ByVal Value As String)
            mNome = Value
        End Set
    End Property

    Public Property Email() As String
		Get
			Email = mEmail
		End Get
		Set(ByVal Value As String)
            mEmail = Value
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

    Public Property DenEmpresa() As String
		Get
            DenEmpresa = mDenEmpresa
		End Get
		Set(ByVal Value As String)
            mDenEmpresa = Value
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

    Public Property DenFilial() As String
        Get
            DenFilial = mDenFilial
        End Get
        Set(ByVal Value As String)
            mDenFilial = Value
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

    Public Property DenLotacao() As String
        Get
            DenLotacao = mDenLotacao
        End Get
        Set(ByVal Value As String)
            mDenLotacao = Value
        End Set
    End Property

    Public Property P_EmpCargo() As String
        Get
            P_EmpCargo = mP_EmpCargo
        End Get
        Set(ByVal Value As String)
            mP_EmpCargo = Value
        End Set
    End Property

	Public Property CodCargo() As String
		Get
			CodCargo = mCodCargo
		End Get
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property

    ''' <summary>
    ''' Like the other Den fields, DenCargo is display text assigned by the caller and is not
    ''' derived from CodCargo.
    ''' </summary>
    Public Property DenCargo() As String
        Get
            DenCargo = mDenCargo
        End Get
        Set(ByVal Value As String)
            mDenCargo = Value
        End Set
    End Property

End Class
