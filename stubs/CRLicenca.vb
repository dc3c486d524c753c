' Stand-in for the maker's licence server, which can't be had here. It always refuses: no key
' is given and none is confirmed.
Namespace CRLicenca

    Public Module CRServidorLicenca
        ''' <summary>Asks the server for the customer's key and licensed version: always refused.</summary>
        Public Function CR_fBuscaChaveCliente(ByVal pCliente As String, ByRef pChave As String, ByRef pVersao As String) As Boolean
            pChave = ""
            Return False
        End Function

        ''' <summary>Asks the server to confirm the customer's key: always refused.</summary>
        Public Function CR_fVerificaChave(ByVal pCliente As String, ByVal pChave As String) As Boolean
            Return False
        End Function
    End Module

End Namespace
