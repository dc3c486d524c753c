' Defines four Friend classes that only hold values; none of them loads, validates or computes
' anything. The two o77Tabulacao classes are per-person records with the same core fields and one
' code-and-name pair each. o77Tendencia holds a name, six description texts, a Quadrante and a
' minimum/maximum pair of Doubles. o77WebAvdParametros holds parameter values and wraps a
' Collection that Item and Contador read from. Every property reads or writes one private field
' unchanged; only that Collection starts as Nothing, so it must be assigned before Item or
' Contador is used.
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb

#End Region

#Region "Tabulacao por Competencia"

#Region "Classe: o77TabulacaoGestaoCompetencia"
'---------------------------------------------------------------
Friend Class o77TabulacaoGestaoCompetencia
	'---------------------------------------------------------------
	
	'nome da classe
	Private Const ctObj As String = "o77TabulacaoGestaoCompetencia"
	
	'campos
	Private mCodPessoa As Integer
	''' <summary>
	''' Initialised to "" so a new record returns an empty string, not Nothing, from Edicao; every
	''' string field in this class does the same, and the numeric fields start at 0.
	''' </summary>
	Private mEdicao As String = ""
	Private mCodEmpresa As String = ""
	''' <summary>
	''' Short holds -32768 to 32767; a larger value fails when it is converted for assignment to
	''' NroFilial.
	''' </summary>
	Private mNroFilial As Short
	Private mP_EmpLotac As String = ""
	Private mCodLotacao As String = ""
	''' <summary>
	''' Short here, while the matching code in o77TabulacaoGestaoMeta (CodMeta) is Integer, so the
	''' two records do not accept the same range of codes.
	''' </summary>
	Private mCodCompetencia As Short
	Private mDenCompetencia As String = ""
	''' <summary>
	''' CodAvaliador is Short although CodPessoa is Integer, so a number above 32767 fits as a
	''' person code but not as an evaluator code.
	''' </summary>
	Private mCodAvaliador As Short
	Private mNomAvaliador As String = ""
	''' <summary>
	''' The four Sem/Ano fields are plain strings with no format check; any text is kept, and an
	''' unset one reads back as "".
	''' </summary>
	Private mSemComAvaliado As String = ""
	Private mSemComAvaliador As String = ""
	Private mAnoComAvaliado As String = ""
	Private mAnoComAvaliador As String = ""
	''' <summary>
	''' Double with no bounds check; an unset score reads as 0, the same as a score actually set to
	''' 0.
	''' </summary>
	Private mNotaSemestral As Double
	Private mNotaAnual As Double
	
	'---------------------------------------------------------------
	Public Property CodPessoa() As Integer
		'---------------------------------------------------------------
		Get
			' Getters return by assigning to the property name, which has the same effect as
			' Return mCodPessoa.
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			' Setters store the value as given, with no validation or change notification, so any
			' check on these values has to happen in the caller.
			mCodPessoa = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Edicao() As String
		'---------------------------------------------------------------
		Get
			Edicao = mEdicao
		End Get
		Set(ByVal Value As String)
			mEdicao = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property CodEmpresa() As String
		'---------------------------------------------------------------
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NroFilial() As Short
		'---------------------------------------------------------------
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property P_EmpLotac() As String
		'---------------------------------------------------------------
		Get
			P_EmpLotac = mP_EmpLotac
		End Get
		Set(ByVal Value As String)
			mP_EmpLotac = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property CodLotacao() As String
		'---------------------------------------------------------------
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property CodCompetencia() As Short
		'---------------------------------------------------------------
		Get
			CodCompetencia = mCodCompetencia
		End Get
		Set(ByVal Value As Short)
			mCodCompetencia = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property DenCompetencia() As String
		'---------------------------------------------------------------
		Get
			DenCompetencia = mDenCompetencia
		End Get
		Set(ByVal Value As String)
			mDenCompetencia = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property CodAvaliador() As Short
		'---------------------------------------------------------------
		Get
			CodAvaliador = mCodAvaliador
		End Get
		Set(ByVal Value As Short)
			mCodAvaliador = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NomAvaliador() As String
		'---------------------------------------------------------------
		Get
			NomAvaliador = mNomAvaliador
		End Get
		Set(ByVal Value As String)
			mNomAvaliador = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property SemComAvaliado() As String
		'---------------------------------------------------------------
		Get
			SemComAvaliado = mSemComAvaliado
		End Get
		Set(ByVal Value As String)
			mSemComAvaliado = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property AnoComAvaliado() As String
		'---------------------------------------------------------------
		Get
			AnoComAvaliado = mAnoComAvaliado
		End Get
		Set(ByVal Value As String)
			mAnoComAvaliado = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property SemComAvaliador() As String
		'---------------------------------------------------------------
		Get
			SemComAvaliador = mSemComAvaliador
		End Get
		Set(ByVal Value As String)
			mSemComAvaliador = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property AnoComAvaliador() As String
		'---------------------------------------------------------------
		Get
			AnoComAvaliador = mAnoComAvaliador
		End Get
		Set(ByVal Value As String)
			mAnoComAvaliador = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NotaSemestral() As Double
		'---------------------------------------------------------------
		Get
			NotaSemestral = mNotaSemestral
		End Get
		Set(ByVal Value As Double)
			' NotaSemestral and NotaAnual are independent; setting one never updates or derives
			' the other.
			mNotaSemestral = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NotaAnual() As Double
		'---------------------------------------------------------------
		Get
			NotaAnual = mNotaAnual
		End Get
		Set(ByVal Value As Double)
			mNotaAnual = Value
		End Set
	End Property
End Class
#End Region

#End Region

#Region "Outras Tabulacoes"

#Region "Classe: o77TabulacaoGestaoMeta"
'---------------------------------------------------------------
Friend Class o77TabulacaoGestaoMeta
	'---------------------------------------------------------------
	
	'nome da classe
	Private Const ctObj As String = "o77TabulacaoGestaoMeta"
	
	'campos
	Private mCodPessoa As Integer
	''' <summary>
	''' Same rule as the competence record: every string field starts as "" and every numeric field
	''' as 0.
	''' </summary>
	Private mEdicao As String = ""
	Private mCodEmpresa As String = ""
	Private mNroFilial As Short
	Private mP_EmpLotac As String = ""
	Private mCodLotacao As String = ""
	''' <summary>
	''' CodMeta is Integer (up to 2147483647), wider than CodCompetencia's Short in the other
	''' tabulation class.
	''' </summary>
	Private mCodMeta As Integer
	Private mDenMeta As String = ""
	''' <summary>
	''' Same Short range limit as CodAvaliador in o77TabulacaoGestaoCompetencia.
	''' </summary>
	Private mCodAvaliador As Short
	Private mNomAvaliador As String = ""
	''' <summary>
	''' This record has no Sem/Ano text fields, only the two Double scores, which default to 0.
	''' </summary>
	Private mNotaSemestral As Double
	Private mNotaAnual As Double
	
	'---------------------------------------------------------------
	Public Property CodPessoa() As Integer
		'---------------------------------------------------------------
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Edicao() As String
		'---------------------------------------------------------------
		Get
			Edicao = mEdicao
		End Get
		Set(ByVal Value As String)
			mEdicao = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property CodEmpresa() As String
		'---------------------------------------------------------------
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NroFilial() As Short
		'---------------------------------------------------------------
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property P_EmpLotac() As String
		'---------------------------------------------------------------
		Get
			P_EmpLotac = mP_EmpLotac
		End Get
		Set(ByVal Value As String)
			mP_EmpLotac = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property CodLotacao() As String
		'---------------------------------------------------------------
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property CodMeta() As Integer
		'---------------------------------------------------------------
		Get
			CodMeta = mCodMeta
		End Get
		Set(ByVal Value As Integer)
			mCodMeta = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property DenMeta() As String
		'---------------------------------------------------------------
		Get
			DenMeta = mDenMeta
		End Get
		Set(ByVal Value As String)
			mDenMeta = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property CodAvaliador() As Short
		'---------------------------------------------------------------
		Get
			CodAvaliador = mCodAvaliador
		End Get
		Set(ByVal Value As Short)
			mCodAvaliador = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NomAvaliador() As String
		'---------------------------------------------------------------
		Get
			NomAvaliador = mNomAvaliador
		End Get
		Set(ByVal Value As String)
			mNomAvaliador = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NotaSemestral() As Double
		'---------------------------------------------------------------
		Get
			NotaSemestral = mNotaSemestral
		End Get
		Set(ByVal Value As Double)
			mNotaSemestral = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NotaAnual() As Double
		'---------------------------------------------------------------
		Get
			NotaAnual = mNotaAnual
		End Get
		Set(ByVal Value As Double)
			mNotaAnual = Value
		End Set
	End Property
	
End Class
#End Region

#Region "Classe: o77Tendencia"
'---------------------------------------------------------------
Friend Class o77Tendencia
	'---------------------------------------------------------------
	
	'nome da classe
	Private Const ctObj As String = "o77Tendencia"
	
	'campos
	Private mCodTendencia As Short
	''' <summary>
	''' Denominacao, the six descriptions and the two bounds stay at "" and 0 until a caller sets
	''' them.
	''' </summary>
	Private mDenominacao As String = ""
	''' <summary>
	''' Six separate slots exposed as Descricao01 to Descricao06; there is no indexed access, so
	''' code that walks them must name each property in turn.
	''' </summary>
	Private mDescricao01 As String = ""
	Private mDescricao02 As String = ""
	Private mDescricao03 As String = ""
	Private mDescricao04 As String = ""
	Private mDescricao05 As String = ""
	Private mDescricao06 As String = ""
	''' <summary>
	''' Quadrante is an unconstrained Short; nothing in this class limits it to a particular set of
	''' values.
	''' </summary>
	Private mQuadrante As Short
	''' <summary>
	''' Exposed as NotaMinima and NotaMaxima; the two bounds are never compared, so a minimum above
	''' the maximum is stored as given.
	''' </summary>
	Private mNotaMin As Double
	Private mNotaMax As Double
	
	'---------------------------------------------------------------
	Public Property CodTendencia() As Short
		'---------------------------------------------------------------
		Get
			CodTendencia = mCodTendencia
		End Get
		Set(ByVal Value As Short)
			mCodTendencia = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Descricao01() As String
		'---------------------------------------------------------------
		Get
			Descricao01 = mDescricao01
		End Get
		Set(ByVal Value As String)
			mDescricao01 = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Descricao02() As String
		'---------------------------------------------------------------
		Get
			Descricao02 = mDescricao02
		End Get
		Set(ByVal Value As String)
			mDescricao02 = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Descricao03() As String
		'---------------------------------------------------------------
		Get
			Descricao03 = mDescricao03
		End Get
		Set(ByVal Value As String)
			mDescricao03 = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Descricao04() As String
		'---------------------------------------------------------------
		Get
			Descricao04 = mDescricao04
		End Get
		Set(ByVal Value As String)
			mDescricao04 = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Descricao05() As String
		'---------------------------------------------------------------
		Get
			Descricao05 = mDescricao05
		End Get
		Set(ByVal Value As String)
			mDescricao05 = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Descricao06() As String
		'---------------------------------------------------------------
		Get
			Descricao06 = mDescricao06
		End Get
		Set(ByVal Value As String)
			mDescricao06 = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Denominacao() As String
		'---------------------------------------------------------------
		Get
			' Denominacao is declared after the description properties but backs mDenominacao, the
			' first string field; property order has no effect.
			Denominacao = mDenominacao
		End Get
		Set(ByVal Value As String)
			mDenominacao = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property Quadrante() As Short
		'---------------------------------------------------------------
		Get
			Quadrante = mQuadrante
		End Get
		Set(ByVal Value As Short)
			mQuadrante = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NotaMinima() As Double
		'---------------------------------------------------------------
		Get
			' The property is named NotaMinima while its field is mNotaMin; renaming one does not
			' rename the other.
			NotaMinima = mNotaMin
		End Get
		Set(ByVal Value As Double)
			mNotaMin = Value
		End Set
	End Property
	'---------------------------------------------------------------
	Public Property NotaMaxima() As Double
		'---------------------------------------------------------------
		Get
			NotaMaxima = mNotaMax
		End Get
		Set(ByVal Value As Double)
			mNotaMax = Value
		End Set
	End Property
	
End Class
#End Region

#End Region

#Region "Web Parametros"
'---------------------------------------------------------------
Friend Class o77WebAvdParametros
	'---------------------------------------------------------------
	Private mEdicao As String = ""
	Private mCodNivel As Short
	''' <summary>
	''' Backs the property NomeDoNivel, whose name differs from this field's.
	''' </summary>
	Private mDenomNivel As String = ""
	Private mPeriodo As Short
	Private mPrazo As Short
	''' <summary>
	''' DataInicio, DataFim and DataAntecedencia are strings, not Date values, so nothing here
	''' parses them or checks their order; the text format is whatever the caller stores.
	''' </summary>
	Private mDataInicio As String = ""
	Private mStatus As Short
	Private mDataFim As String = ""
	Private mDataAntecedencia As String = ""
	''' <summary>
	''' TempoIndeterminado is a Short rather than a Boolean; any value assigned is kept as is.
	''' </summary>
	Private mTempoIndeterminado As Short
	''' <summary>
	''' No initialiser: the reference is Nothing until PessoasFichaEmail is assigned, and Item and
	''' Contador both dereference it, so calling either first raises a NullReferenceException.
	''' </summary>
	Private mPessoasFichaEmail As Collection
	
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
	
	Public Property NomeDoNivel() As String
		Get
			NomeDoNivel = mDenomNivel
		End Get
		Set(ByVal Value As String)
			mDenomNivel = Value
		End Set
	End Property
	
	''' <summary>
	''' Periodo and Prazo are plain Shorts with no unit or range check here.
	''' </summary>
	Public Property Periodo() As Short
		Get
			Periodo = mPeriodo
		End Get
		Set(ByVal Value As Short)
			mPeriodo = Value
		End Set
	End Property
	
	Public Property Prazo() As Short
		Get
			Prazo = mPrazo
		End Get
		Set(ByVal Value As Short)
			mPrazo = Value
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
	
	''' <summary>
	''' Status is a bare Short code; this class defines no named values for it.
	''' </summary>
	Public Property Status() As Short
		Get
			Status = mStatus
		End Get
		Set(ByVal Value As Short)
			mStatus = Value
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
	
	Public Property DataAntecedencia() As String
		Get
			DataAntecedencia = mDataAntecedencia
		End Get
		Set(ByVal Value As String)
			mDataAntecedencia = Value
		End Set
	End Property
	
	Public Property TempoIndeterminado() As Short
		Get
			TempoIndeterminado = mTempoIndeterminado
		End Get
		Set(ByVal Value As Short)
			mTempoIndeterminado = Value
		End Set
	End Property
	
	''' <summary>
	''' The setter stores the caller's reference, so the caller and this object share one
	''' Collection; items the caller later adds or removes show up in Item and Contador.
	''' </summary>
	Public Property PessoasFichaEmail() As Collection
		Get
			PessoasFichaEmail = mPessoasFichaEmail
		End Get
		Set(ByVal Value As Collection)
			mPessoasFichaEmail = Value
		End Set
	End Property
	
	''' <summary>
	''' Default property, so callers can write params(i) instead of params.Item(i). The index goes
	''' straight to a Microsoft.VisualBasic Collection, which is 1-based: params(1) is the first
	''' element, and 0 or a value above Contador raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77FichaPessoaEmail
		Get
			' Collection.Item returns Object, which is converted to o77FichaPessoaEmail on return;
			' an element of any other type makes that conversion fail at run time.
			Item = mPessoasFichaEmail.Item(pIndice)
		End Get
	End Property
	
	Public ReadOnly Property Contador() As Short
		Get
			' Collection.Count is an Integer; converting it to Short means a collection holding
			' more than 32767 elements raises an overflow here.
			Contador = mPessoasFichaEmail.Count
		End Get
	End Property
End Class
#End Region
