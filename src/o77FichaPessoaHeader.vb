' Holds the header of one person's evaluation form. It records who is evaluated, for which
' edition, level and period, and by which evaluator. It also carries a tendency code, an
' evaluation date, an edit flag and three stage markers. Properties store and return their fields
' as given, so combinations such as a later stage marked before an earlier one are not prevented
' here.
Option Strict Off
Option Explicit On

Friend Class o77FichaPessoaHeader
	
	Private Const ctObj As String = "o77FichaPessoaHeader"
	
	Private mCodPessoa As Integer
	Private mEdicao As String = ""
	Private mCodNivel As Short
	Private mPeriodo As Short
	''' <summary>
	''' Integer here, while o77FichaGestao keeps its evaluator code as Short, so values above 32767
	''' fit this class but not that one.
	''' </summary>
	Private mCodAvaliador As Integer
	Private mCodTendencia As Short
	Private mDataAvaliacao As String = ""
	''' <summary>
	''' A Short, not a Boolean: any number is stored, and an unset form reads 0.
	''' </summary>
	Private mEditaFicha As Short
    ''' <summary>
    ''' The same three stage markers as in o77FichaPessoaEmail are kept here separately, so copying
    ''' them between the two objects is up to the caller.
    ''' </summary>
    Private mFimAvalAuto As Short
    Private mFimAvalGestor As Short
    Private mFimAvalFinal As Short
	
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

    Public Property CodAvaliador() As Integer
        Get
            CodAvaliador = mCodAvaliador
        End Get
        Set(ByVal Value As Integer)
            mCodAvaliador = Value
        End Set
    End Property

    Public Property CodTendencia() As Short
        Get
            CodTendencia = mCodTendencia
        End Get
        Set(ByVal Value As Short)
            mCodTendencia = Value
        End Set
    End Property

    Public Property DataAvaliacao() As String
        Get
            DataAvaliacao = mDataAvaliacao
        End Get
        Set(ByVal Value As String)
            mDataAvaliacao = Value
        End Set
    End Property

    Public Property EditaFicha() As Short
        Get
            EditaFicha = mEditaFicha
        End Get
        Set(ByVal Value As Short)
            mEditaFicha = Value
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

End Class
