' Stand-in for CRCustom80, the maker's user-interface library, which can't be had here.
' CR77LibView keeps the program's main window (FMDI), which the program reaches late-bound.
Namespace CRCustom80

    Partial Public Module CR77LibView
        Public FMDI As Object
    End Module

End Namespace
