' Stand-in for CRCfgMgr80, the maker's configuration library, which can't be had here. The
' connection settings come from the program's configuration file (appSettings FonteDados,
' UserID and UserPWD), which points at the database server of this machine.

Namespace CRCfgMgr80

    Public Class CRRegConfig
        Public ReadOnly Property FonteDados As String
            Get
                Return "" & ConfigurationManager.AppSettings("FonteDados")
            End Get
        End Property

        Public ReadOnly Property UserID As String
            Get
                Return "" & ConfigurationManager.AppSettings("UserID")
            End Get
        End Property

        Public ReadOnly Property UserPWD As String
            Get
                Return "" & ConfigurationManager.AppSettings("UserPWD")
            End Get
        End Property
    End Class

End Namespace
