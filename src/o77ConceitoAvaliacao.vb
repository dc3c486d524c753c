' Pairs a numeric evaluation concept code with its description text; both properties store and
' return their value unchanged, with CodConceito reading 0 and Descricao reading "" until set.
Option Strict Off
Option Explicit On

Friend Class o77ConceitoAvaliacao
	
	Private Const ctObj As String = "o77ConceitoAvaliacao"
	
	Private mCodConceito As Short
	Private mDescricao As String = ""
	
	Public Property CodConceito() As Short
		Get
			CodConceito = mCodConceito
		End Get
		Set(ByVal Value As Short)
			mCodConceito = Value
		End Set
	End Property
	
    Public Property Descricao() As String
        Get
            Descricao = mDescricao
        End Get
        Set(ByVal Value As String)
            mDescricao = Value
        End Set
    End Property

End Class
