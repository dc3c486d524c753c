' Stand-in for CRLgnMgr80, the maker's login and session library, which can't be had here.
' HSIS holds the session: the open connection, the database class, the company and the user.
Namespace CRLgnMgr80

    Public Module CR77LibLogin
        Public ReadOnly HSIS As New CRSessao
    End Module

    ''' <summary>The session's state, one for the whole program: the program reads it as HSIS.x,
    ''' and unqualified where a file imports HSIS.</summary>
    Public Class CRSessao
        Public Shared BDConexao As ADODB.Connection
        ' 3 is MySQL in the program's own TD_DriverBD: the only database this stand-in serves.
        Public Shared BDClasse As Short = 3
        Public Shared CodEmpresa As String = ""
        Public Shared NomeEmpresa As String = ""
        Public Shared CustomID As String = ""
        Public Shared NroEstacao As Short
        Public Shared NroModulo As Short
        Public Shared VERSAO As String = ""
        Public Shared MostraTituloTBar As Boolean
        Public Shared DiretorioTemp As String = ""
        Public Shared UsrNome As String = ""
        Public Shared UsrNivel As Short
        Public Shared UsrPrivilegioNivel As String = ""
        Public Shared UsrNomeNivel As String = ""
    End Class

End Namespace
