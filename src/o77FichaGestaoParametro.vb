' Holds, for one company and edition, the dates that bound when goals may be included and revised,
' plus a cap on the number of goals. The values are only stored: nothing here keeps an end date
' after its start date or compares LimiteMetas with any count of goals.
Option Strict Off
Option Explicit On

Friend Class o77FichaGestaoParametro
	
	
	Private Const ctObj As String = "o77FichaGestaoParametro"
	
	
	Private mCodEmpresa As String = ""
	Private mEdicao As String = ""
	''' <summary>
	''' The four dates are strings with no parsing, so their format is set by whoever fills the
	''' object.
	''' </summary>
	Private mDataIniInclusao As String = ""
	Private mDataFimInclusao As String = ""
	Private mDataIniRevisao As String = ""
	Private mDataFimRevisao As String = ""
    ''' <summary>
    ''' Reads 0 until set; as a Short it holds at most 32767.
    ''' </summary>
    Private mLimiteMetas As Short
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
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
	
	Public Property DataIniInclusao() As String
		Get
			DataIniInclusao = mDataIniInclusao
		End Get
		Set(ByVal Value As String)
			mDataIniInclusao = Value
		End Set
	End Property
	
	Public Property DataFimInclusao() As String
		Get
			DataFimInclusao = mDataFimInclusao
		End Get
		Set(ByVal Value As String)
			mDataFimInclusao = Value
		End Set
	End Property
	
	Public Property DataIniRevisao() As String
		Get
			DataIniRevisao = mDataIniRevisao
		End Get
		Set(ByVal Value As String)
			mDataIniRevisao = Value
		End Set
	End Property
	
	Public Property DataFimRevisao() As String
		Get
			DataFimRevisao = mDataFimRevisao
		End Get
		Set(ByVal Value As String)
			mDataFimRevisao = Value
		End Set
	End Property
	
	Public Property LimiteMetas() As Short
		Get
			LimiteMetas = mLimiteMetas
		End Get
		Set(ByVal Value As Short)
			mLimiteMetas = Value
		End Set
	End Property
End Class
