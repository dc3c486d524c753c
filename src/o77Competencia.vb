' Holds one competency record as plain get/set properties: a code, a name, six description texts,
' a type code and a collection of evaluation items. Each property reads or writes its own private
' field with no validation or conversion, so callers may fill and read the object in any order.
Option Strict Off
Option Explicit On

Friend Class o77Competencia
	
	Private Const ctObj As String = "o77Competencia"
	
	''' <summary>
	''' String fields start as empty strings, so a getter read before its setter returns "" rather
	''' than Nothing.
	''' </summary>
	Private mCodCompetencia As String = ""
	Private mDenominacao As String = ""
	Private mDescricao01 As String = ""
	Private mDescricao02 As String = ""
	Private mDescricao03 As String = ""
	Private mDescricao04 As String = ""
	Private mDescricao05 As String = ""
	Private mDescricao06 As String = ""
	Private mCodTipo As Short
	''' <summary>
	''' Stays Nothing until ItensAvaliacao is assigned, so reading the property first yields
	''' Nothing, and a caller that iterates it must check for that.
	''' </summary>
	Private mItensAvaliacao As Collection
	
	Public Property CodCompetencia() As String
		Get
			CodCompetencia = mCodCompetencia
		End Get
		Set(ByVal Value As String)
			mCodCompetencia = Value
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

    Public Property CodTipo() As Short
        Get
            CodTipo = mCodTipo
        End Get
        Set(ByVal Value As Short)
            mCodTipo = Value
        End Set
    End Property

    Public Property ItensAvaliacao() As Collection
        Get
            ItensAvaliacao = mItensAvaliacao
        End Get
        Set(ByVal Value As Collection)
            ' After the next assignment the field refers to the caller's own Collection, so items
            ' added or removed through either reference show in both.
            mItensAvaliacao = New Collection
            mItensAvaliacao = Value
        End Set
    End Property


End Class
