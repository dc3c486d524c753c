' Temporary: replaced by the VBLibrary stand-in.
Namespace VBLibrary
    Public Module VB6Methods
        Public Sub DoEvents6()
            System.Windows.Forms.Application.DoEvents()
        End Sub
        Public Function Format6(ByVal v As Object, ByVal f As String, ByVal a As Integer, ByVal b As Integer) As String
            Return Microsoft.VisualBasic.Format(v, f)
        End Function
        Public Function IsNumeric6(ByVal v As Object) As Boolean
            Return IsNumeric(v)
        End Function
        Public Function Len6(ByVal v As Object) As Integer
            Return Len(CStr(v))
        End Function
        Public Function IsDate6(ByVal v As Object) As Boolean
            Return IsDate(v)
        End Function
        Public Function MsgBox6(ByVal p As Object, Optional ByVal s As MsgBoxStyle = 0, Optional ByVal t As Object = Nothing) As MsgBoxResult
            Return MsgBox(p, s, t)
        End Function
    End Module
    Public Module VB6VariantMethods
        Public ReadOnly Null6 As Object = DBNull.Value
        Public Function DateAdd6(ByVal i As String, ByVal n As Double, ByVal d As Object) As Date
            Return DateAdd(i, n, d)
        End Function
        Public Function DateDiff6(ByVal i As String, ByVal a As Object, ByVal b As Object, ByVal c As FirstDayOfWeek, ByVal d As FirstWeekOfYear) As Long
            Return DateDiff(i, a, b, c, d)
        End Function
    End Module
    Public Module VB6ArrayMethods
        Public Sub Erase6(ByRef a As Array)
            a = Nothing
        End Sub
        Public Function UBound6(ByVal a As Array, Optional ByVal d As Integer = 1) As Integer
            Return a.GetUpperBound(d - 1)
        End Function
    End Module
    Public Module VB6Support
        Public Function CloneArray6(Of T)(ByVal a As T(), ByVal b As Boolean) As T()
            Return CType(a.Clone(), T())
        End Function
    End Module
    Public Class VB6Form
        Inherits System.Windows.Forms.Form
    End Class
    Public Class VB6FixedString
        Public Sub New(ByVal n As Integer)
        End Sub
        Public Function Clone() As Object
            Return Me
        End Function
    End Class
End Namespace
Namespace VBLibrary.VB6
    Public Enum enuBancoClasse
        enuClasseDb2 = 2
        enuClasseInfx = 5
    End Enum
End Namespace
