' Holds one competence item, the object o77CadItemCompet builds in Carrega and reads in Inclui,
' Edita and Exclui. CodCompetencia together with CodItem is the key those methods put in their
' WHERE clauses, and the other properties are the values written or read.
Option Strict Off
Option Explicit On

Friend Class o77ItemCompet
	
	Private Const ctObj As String = "o77ItemCompet"
	
	Private mCodCompetencia As String = ""
	''' <summary>
	''' CodItem stays a string even when it holds digits; o77CadItemCompet.fCodItemNumerico proposes
	''' numeric codes for it as text.
	''' </summary>
	Private mCodItem As String = ""
	Private mDenominacao As String = ""
	Private mDescricao01 As String = ""
	Private mDescricao02 As String = ""
	Private mDescricao03 As String = ""
	Private mDescricao04 As String = ""
	Private mDescricao05 As String = ""
	Private mDescricao06 As String = ""
	Private mCodGrupoConceitos As String = ""
	''' <summary>
	''' Stays 0 when the table has no Desativada column, because Carrega then never sets it and
	''' Inclui and Edita do not write it.
	''' </summary>
	Private mDesativada As Short
	''' <summary>
	''' Filled by Carrega from the joined ADC_COMPETENCIA name; Inclui and Edita never write it
	''' back.
	''' </summary>
	Private mCompetenciaDenominacao As String = ""
	
	Public Property CodCompetencia() As String
		Get
			CodCompetencia = mCodCompetencia
		End Get
		Set(ByVal Value As String)
			mCodCompetencia = Value
		End Set
	End Property
	
	Public Property CodItem() As String
		Get
			CodItem = mCodItem
		End Get
		Set(ByVal Value As String)
			mCodItem = Value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			Denominacao = mDenominacao
		End Get
		Set(ByVal Value As String)
			mDenominacao = Value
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
	
	Public Property CodGrupoConceitos() As String
		Get
			CodGrupoConceitos = mCodGrupoConceitos
		End Get
		Set(ByVal Value As String)
			mCodGrupoConceitos = Value
		End Set
	End Property
	
	Public Property Desativada() As Short
		Get
			Desativada = mDesativada
		End Get
		Set(ByVal Value As Short)
			mDesativada = Value
		End Set
	End Property
	
	Public Property CompetenciaDenominacao() As String
		Get
			CompetenciaDenominacao = mCompetenciaDenominacao
		End Get
		Set(ByVal Value As String)
			mCompetenciaDenominacao = Value
		End Set
	End Property
End Class
