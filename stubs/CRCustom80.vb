' Stand-in for CRCustom80, the maker's user-interface library, which can't be had here.
' CR77LibView keeps the program's main window (FMDI), which the program reaches late-bound,
' and drives the session's progress window.
Namespace CRCustom80

    Partial Public Module CR77LibView
        Public FMDI As Object

        ''' <summary>Shows the session's progress window (pModo 2 opens it titled pTitulo, 1
        ''' updates it) with the two lines of text and the percentage done; returns 0.</summary>
        Public Function CR_fSetProgresso(ByVal pTitulo As String, ByVal pModo As Short, ByVal pLinha1 As String, ByVal pLinha2 As String, ByVal pPercentual As Double) As Integer
            If pModo = 2 Then CRLib80.CR77Lib.oProgresso.CR_iTituloJanela = pTitulo
            Return CRLib80.CR77Lib.oProgresso.CR_SetProgresso(pLinha1 & If(pLinha2 <> "", " - " & pLinha2, ""), pPercentual)
        End Function
    End Module

End Namespace
