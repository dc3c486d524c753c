' Stand-in for CRLgnMgr80, the maker's login and session library, which can't be had here.
' HSIS holds the session: the open connection, the database class, the company and the user.
' oLogin is a plain sign-in: a window asks for the user and password, which are checked against
' SEG_USUARIO (src/db/sistema.sql); the user's level comes from SEG_NIVEL.
Namespace CRLgnMgr80

    Public Module CR77LibLogin
        Public ReadOnly HSIS As New CRSessao
        Public oLogin As New CRLogin
    End Module

    ''' <summary>The user a sign-in accepted; CR_UserID is "" when it did not.</summary>
    Public Class CRPerfil
        Public CR_UserID As String = ""
        Public CR_UserNivel As Short
        Public CR_UserNomeNivel As String = ""
        Public CR_UserPrivilegioNivel As String = ""
    End Class

    Public Class CRLogin
        ''' <summary>Asks the password of pUsuario again (unlocking the module).</summary>
        Public Function CR_LoginInterno(ByVal pUsuario As String) As CRPerfil
            Return Entra(pUsuario, False)
        End Function

        ''' <summary>Asks for a user and password; another user than pUsuario may sign in.</summary>
        Public Function CR_LoginInternoFlexivel(ByVal pUsuario As String) As CRPerfil
            Return Entra(pUsuario, True)
        End Function

        ''' <summary>Asks the current password and a new one twice; True when it was changed.</summary>
        Public Function CR_TrocaSenha(ByVal pUsuario As String) As Boolean
            Dim oJanela As New JanelaLogin("Altera a Senha", pUsuario, False, True)
            Do While oJanela.ShowDialog() = DialogResult.OK
                If Not Confere(pUsuario, oJanela.Senha) Then
                    MsgBox("Senha atual inválida.", MsgBoxStyle.Exclamation, "Altera a Senha")
                ElseIf oJanela.NovaSenha = "" Or oJanela.NovaSenha <> oJanela.Confirmacao Then
                    MsgBox("A nova senha e a confirmação devem ser iguais e não vazias.", MsgBoxStyle.Exclamation, "Altera a Senha")
                Else
                    CRLib80.Consulta("UPDATE SEG_USUARIO SET Senha = ? WHERE CodUsuario = ?", oJanela.NovaSenha, pUsuario)
                    Return True
                End If
            Loop
            Return False
        End Function

        Private Function Entra(ByVal pUsuario As String, ByVal pTrocaUsuario As Boolean) As CRPerfil
            Dim oPerfil As New CRPerfil
            Dim oJanela As New JanelaLogin("Acesso ao Módulo", pUsuario, pTrocaUsuario, False)
            Do While oJanela.ShowDialog() = DialogResult.OK
                If Confere(oJanela.Usuario, oJanela.Senha) Then
                    Dim oRs As ADODB.Recordset = CRLib80.Consulta("SELECT CodUsuario, Nivel, NomeNivel, PrivilegioNivel FROM SEG_USUARIO LEFT JOIN SEG_NIVEL USING (Nivel) WHERE CodUsuario = ?", oJanela.Usuario)
                    oPerfil.CR_UserID = "" & oRs.Fields("CodUsuario").Value
                    oPerfil.CR_UserNivel = CShort(oRs.Fields("Nivel").Value)
                    oPerfil.CR_UserNomeNivel = "" & oRs.Fields("NomeNivel").Value
                    oPerfil.CR_UserPrivilegioNivel = "" & oRs.Fields("PrivilegioNivel").Value
                    Exit Do
                End If
                MsgBox("Usuário ou senha inválidos.", MsgBoxStyle.Exclamation, "Acesso ao Módulo")
            Loop
            Return oPerfil
        End Function

        Private Function Confere(ByVal pUsuario As String, ByVal pSenha As String) As Boolean
            Return CRLib80.Valor("SELECT COUNT(*) FROM SEG_USUARIO WHERE CodUsuario = ? AND Senha = ?", pUsuario, pSenha) <> "0"
        End Function
    End Class

    ''' <summary>The sign-in window: user, password and, to change it, the new password twice.</summary>
    Friend Class JanelaLogin
        Inherits Form
        Private ReadOnly mCampos As New List(Of TextBox)

        Public Sub New(ByVal pTitulo As String, ByVal pUsuario As String, ByVal pTrocaUsuario As Boolean, ByVal pNovaSenha As Boolean)
            Name = "JanelaLogin"
            Text = pTitulo
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            Size = New Size(320, If(pNovaSenha, 210, 150))
            For Each sRotulo As String In If(pNovaSenha, {"Usuário", "Senha atual", "Nova senha", "Confirmação"}, {"Usuário", "Senha"})
                Dim oCampo As New TextBox With {.Name = "tx" & mCampos.Count, .Left = 110, .Top = 12 + 28 * mCampos.Count, .Width = 180, .UseSystemPasswordChar = mCampos.Count > 0}
                Controls.Add(New Label With {.Text = sRotulo, .Left = 10, .Top = oCampo.Top + 3, .Width = 95})
                Controls.Add(oCampo)
                mCampos.Add(oCampo)
            Next
            mCampos(0).Text = pUsuario
            mCampos(0).ReadOnly = Not pTrocaUsuario
            Dim oOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Left = 130, .Top = 16 + 28 * mCampos.Count}
            Dim oCancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Left = 215, .Top = oOK.Top}
            Controls.AddRange({oOK, oCancela})
            AcceptButton = oOK
            CancelButton = oCancela
        End Sub

        Public ReadOnly Property Usuario As String
            Get
                Return UCase(Trim(mCampos(0).Text))
            End Get
        End Property

        Public ReadOnly Property Senha As String
            Get
                Return mCampos(1).Text
            End Get
        End Property

        Public ReadOnly Property NovaSenha As String
            Get
                Return mCampos(2).Text
            End Get
        End Property

        Public ReadOnly Property Confirmacao As String
            Get
                Return mCampos(3).Text
            End Get
        End Property
    End Class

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
