' Stand-in for CRFatorMgr80, the maker's factors manager, which can't be had here. The program
' only starts it on the session's connection; nothing in it reads a factor.
Namespace CRFatorMgr80

    Public Class CRGerenciadorFatores
        Public CR_BDClasse As Short
        Public CR_BDConexao As ADODB.Connection

        ''' <summary>Returns 0 when the connection is set, 1 when it is not.</summary>
        Public Function CR_Inicializa() As Integer
            Return If(CR_BDConexao Is Nothing, 1, 0)
        End Function
    End Class

End Namespace
