' Stand-in for the maker's start-up routines of a module's main window (CRCustom80), which can't
' be had here: session start (connection, sign-in, installation parameters), the user's
' companies, the company start, customisations, help, e-mail and the closing confirmation.
' Help and e-mail are plain stand-ins: the help file is only named in a window, and e-mails are
' written to an outbox file in the session's temporary folder.
Namespace CRCustom80

    Partial Public Module CR77LibView
        ''' <summary>The monitor the main window is on (0 the first); written by the main window.</summary>
        Public FMDINroTela As Integer
        Private mMensagem As Form
        Private ReadOnly mCustomizacoes As New List(Of Process)

        Public Sub CR_s76SetMDI(ByVal pForm As Object)
            FMDI = pForm
        End Sub

        ''' <summary>Starts the session: opens the connection the settings name, reads the
        ''' installation's parameters and signs the user in. 0 when it can't, else 1.</summary>
        Public Function CR_f77Inicializa(ByVal pPrevInstance As Boolean, ByVal pComando As String, ByVal pNroModulo As Short) As Integer
            If pPrevInstance Then
                MsgBox("O módulo já está em execução.", MsgBoxStyle.Exclamation, "Início")
                Return 0
            End If
            Try
                CRSessao.BDConexao = New ADODB.Connection
                CRSessao.BDConexao.Open(CRLib80.CR_oRegConexao.FonteDados, CRLib80.CR_oRegConexao.UserID, CRLib80.CR_oRegConexao.UserPWD)
            Catch ex As Exception
                CRSessao.BDConexao = Nothing
                MsgBox("Não foi possível conectar ao banco de dados: " & ex.Message, MsgBoxStyle.Critical, "Início")
                Return 0
            End Try
            ' Panel 1 of the status bar: the data source in use.
            FMDI.stBar.Panels.Item(1).Text = New MySqlConnectionStringBuilder(CRLib80.CR_oRegConexao.FonteDados).Database
            CRSessao.NroModulo = pNroModulo
            CRSessao.VERSAO = "7770"
            CRSessao.NroEstacao = CShort(Val(ConfigurationManager.AppSettings("NroEstacao")))
            ' The session's temporary folder, TEMP under the working folder: the program appends file
            ' names straight onto it and offers it in capitals (f77ImportaNotaTecnica), which on this
            ' case-sensitive file system names the same folder only when it is written in capitals.
            CRSessao.DiretorioTemp = "TEMP" & IO.Path.DirectorySeparatorChar
            IO.Directory.CreateDirectory(CRSessao.DiretorioTemp)
            CRSessao.CustomID = Parametro("CustomID")
            CRLib80.I_TempoMaxInatividade = CInt(Val(Parametro("TempoMaxInatividade")))
            CRLib80.I_RestricaoHorario = CInt(Val(Parametro("RestricaoHorario")))

            Dim oPerfil As CRPerfil = oLogin.CR_LoginInternoFlexivel("")
            If oPerfil.CR_UserID = "" Then Return 0
            CRSessao.UsrNome = oPerfil.CR_UserID
            CRSessao.UsrNivel = oPerfil.CR_UserNivel
            CRSessao.UsrNomeNivel = oPerfil.CR_UserNomeNivel
            CRSessao.UsrPrivilegioNivel = oPerfil.CR_UserPrivilegioNivel
            CRLib80.oAudit.CR_aUserID = UCase(oPerfil.CR_UserID)
            CRLib80.oAudit.CR_aNroModulo = pNroModulo
            CR_sExibeMsg(0, "Carregando o módulo...")
            Return 1
        End Function

        ''' <summary>0 when the database has the services of this version, 1 when it lacks some.</summary>
        Public Function CR_f77VerificaAtualizacao() As Integer
            Return If(CRLib80.Valor("SELECT COUNT(*) FROM SIS_CONTROLE_SERVICO WHERE Versao = ?", CRSessao.VERSAO) = "0", 1, 0)
        End Function

        ''' <summary>Fills the main window's company list with the user's companies ("code-name";
        ''' every company for a user of level 0) and shows the picker. False when there is none.</summary>
        Public Function CR_f76CarregaEmpresasUsuario() As Boolean
            Dim oRs As ADODB.Recordset = CRLib80.Consulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA WHERE ? = 0 OR empCodEmpresa IN (SELECT CodEmpresa FROM SEG_USUARIO_EMPRESA WHERE CodUsuario = ?) ORDER BY empCodEmpresa", CRSessao.UsrNivel, CRSessao.UsrNome)
            FMDI.cbEmpresa.Clear()
            Do Until oRs.EOF
                FMDI.cbEmpresa.AddItem(oRs.Fields("empCodEmpresa").Value & "-" & oRs.Fields("empRazaoSocial").Value)
                oRs.MoveNext()
            Loop
            If FMDI.cbEmpresa.ListCount = 0 Then
                MsgBox("Nenhuma empresa liberada para o usuário " & CRSessao.UsrNome & ".", MsgBoxStyle.Critical, "Empresas")
                Return False
            End If
            FMDI.picSelEmp.Visible = True
            Return True
        End Function

        ''' <summary>Starts the company in HSIS.CodEmpresa: the companies that hold its lotações and
        ''' cargos, and the watch of Timer1. False when the company is not in EMPRESA_DESCRITOR.</summary>
        Public Function CR_f77IniciaEmpresa() As Boolean
            Dim oRs As ADODB.Recordset = CRLib80.Consulta("SELECT dcrCodEmpLotac, dcrCodEmpCargo FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = ?", CRSessao.CodEmpresa)
            If oRs.EOF Then
                MsgBox("Empresa " & CRSessao.CodEmpresa & " sem descritor cadastrado.", MsgBoxStyle.Critical, "Empresa")
                Return False
            End If
            CRLib80.P_EmpLotac = "" & oRs.Fields("dcrCodEmpLotac").Value
            CRLib80.P_EmpCargo = "" & oRs.Fields("dcrCodEmpCargo").Value
            CRLib80.P_InsNumMatr = CInt(Val(Parametro("InsNumMatr")))
            ' The main window's Timer1 watches inactivity and the allowed hours once a second from
            ' then on: the module runs once its company is started.
            If CRLib80.I_TempoMaxInatividade > 0 Or CRLib80.I_RestricaoHorario = 1 Then FMDI.Timer1.Interval = 1000
            Return True
        End Function

        ''' <summary>Shows the module's customisations (SIS_CUSTOMIZACAO) in the Customização menu, one
        ''' item each with its program in the Tag; hides the menu when there is none. Returns their number.</summary>
        Public Function CR_f77CarregaCustomizacoes() As Integer
            Dim oRs As ADODB.Recordset = CRLib80.Consulta("SELECT Titulo, Programa FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? ORDER BY Titulo", CRSessao.NroModulo)
            Dim i As Integer = 0
            FMDI.mnuCustom.Visible = Not oRs.EOF
            Do Until oRs.EOF
                If i > 0 Then FMDI.mnuCustomOpc.Load(i)
                FMDI.mnuCustomOpc(i).Caption = "" & oRs.Fields("Titulo").Value
                FMDI.mnuCustomOpc(i).Tag = "" & oRs.Fields("Programa").Value
                i += 1
                oRs.MoveNext()
            Loop
            Return i
        End Function

        Public Sub CR_s77ExecutaCustomizacao(ByVal pNroModulo As Short, ByVal pPrograma As String)
            If Trim(pPrograma) = "" Then Return
            Try
                mCustomizacoes.Add(Process.Start(New ProcessStartInfo(pPrograma) With {.UseShellExecute = False}))
            Catch ex As Win32Exception
                MsgBox("Não foi possível executar o programa da customização: " & pPrograma, MsgBoxStyle.Critical, "Customização")
            End Try
        End Sub

        ''' <summary>Closes the customisations that are still running.</summary>
        Public Sub CR_s77FechaCustomizacoes()
            For Each oProcesso As Process In mCustomizacoes
                If Not oProcesso.HasExited Then oProcesso.Kill() : oProcesso.WaitForExit(5000)
            Next
            mCustomizacoes.Clear()
        End Sub

        Public Function CR_f76SetCaminhoAjuda(ByVal pArquivo As String) As String
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Ajuda", pArquivo)
        End Function

        ''' <summary>The help viewer's stand-in: a window naming the help file.</summary>
        Public Sub CR_s77ObtemAjuda(ByVal pArquivo As String)
            Dim oJanela As New Form With {.Name = "JanelaAjuda", .Text = "Ajuda", .Width = 420, .Height = 120}
            oJanela.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = "Arquivo de ajuda: " & pArquivo})
            oJanela.Show()
        End Sub

        ''' <summary>Mode 0 shows a waiting message with the text; mode 1 closes it.</summary>
        Public Sub CR_sExibeMsg(ByVal pModo As Short, ByVal pTexto As String)
            If mMensagem IsNot Nothing Then mMensagem.Dispose()
            mMensagem = Nothing
            If pModo <> 0 Then Return
            mMensagem = New Form With {.Name = "JanelaMensagem", .Text = "Aguarde", .Width = 320, .Height = 90, .ControlBox = False, .StartPosition = FormStartPosition.CenterScreen}
            mMensagem.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = pTexto, .TextAlign = ContentAlignment.MiddleCenter})
            mMensagem.Show()
            Application.DoEvents()
        End Sub

        ''' <summary>Asks to close the module; True (keep it open) when the user says no.</summary>
        Public Function CR_f76ConfirmaEncerramento() As Boolean
            Return MsgBox("Confirma o encerramento do módulo?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Encerramento") = MsgBoxResult.No
        End Function

        ''' <summary>True when the program of this name is running: a stand-in program keeps its process
        ''' number in (name).pid in the temporary folder while it runs.</summary>
        Public Function CR_f76Executando(ByVal pNome As String) As Boolean
            Dim sMarca As String = IO.Path.Combine(IO.Path.GetTempPath(), pNome & ".pid")
            If Not IO.File.Exists(sMarca) Then Return False
            Try
                Return Not Process.GetProcessById(CInt(IO.File.ReadAllText(sMarca))).HasExited
            Catch ex As ArgumentException
                Return False
            End Try
        End Function

        ''' <summary>The main window's background for the customer: Imagens\Fundo_(customer).png
        ''' beside the program when there is one.</summary>
        Public Sub CR_s76SetaImgFundo(ByVal pCustomID As String)
            Dim sArquivo As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Imagens", "Fundo_" & pCustomID & ".png")
            If IO.File.Exists(sArquivo) Then FMDI.BackgroundImage = Image.FromFile(sArquivo)
        End Sub

        ''' <summary>Sends the e-mails queued on the form (type 8: vEmailAvaliacaoAviso, the reminder
        ''' to each supervisor): writes them to the outbox file and records each send in EML_AVISO.</summary>
        Public Sub CR_s77EnviaEmail(ByVal pForm As Object, ByVal pEdicao As Object, ByVal pNivel As Object, ByVal pTipoEmail As Short, ByVal pExibe As Boolean, ByVal pAssunto As String, ByVal pTexto As String)
            Dim vFila As Object = If(pTipoEmail = 8, pForm.vEmailAvaliacaoAviso, pForm.vEmailAvaliacaoLiberacao)
            If vFila Is Nothing Then Return
            Dim sSaida As String = IO.Path.Combine(CRSessao.DiretorioTemp, "email_saida.txt")
            For i As Integer = 1 To UBound(vFila)
                Dim oEmail As Object = vFila(i)
                IO.File.AppendAllText(sSaida, "Para: " & oEmail.EmailSuperv & vbTab & "Aviso " & pTipoEmail & ": avaliação de " &
                                      oEmail.Nome & " (edição " & oEmail.Edicao & ", " & oEmail.DataInicio & " a " & oEmail.DataFim & ")" & vbCrLf)
                CRLib80.Consulta("INSERT INTO EML_AVISO (emlCodPessoa, emlCodAviso, emlDataEnvio) VALUES (?, ?, CURDATE())", oEmail.CodPessoa, pTipoEmail)
            Next
        End Sub

        ''' <summary>An installation parameter (PARAMETRO_INSTALACAO), "" when not set.</summary>
        Private Function Parametro(ByVal pNome As String) As String
            Return CRLib80.Valor("SELECT parInsConteudoParam FROM PARAMETRO_INSTALACAO WHERE parInsNomeParametro = ?", pNome)
        End Function
    End Module

End Namespace

Namespace CRLib80

    Partial Public Module CR77Lib
        ' Loaded by the session start: minutes of inactivity that lock the module (0 never), and
        ' whether the users' allowed hours are checked (1).
        Public I_TempoMaxInatividade As Integer
        Public I_RestricaoHorario As Integer
    End Module

    Partial Public Class CRModObj
        ''' <summary>True when the user is outside the hours SEG_USUARIO allows, and no long process
        ''' is running.</summary>
        Public Function CR_f77VerificaRestrHorario(ByVal pUsuario As String, ByVal pProcAtivos As Integer) As Boolean
            If pProcAtivos > 0 Then Return False
            Return Valor("SELECT COUNT(*) FROM SEG_USUARIO WHERE CodUsuario = ? AND HoraIniAcesso IS NOT NULL AND CURTIME() NOT BETWEEN HoraIniAcesso AND HoraFimAcesso", pUsuario) <> "0"
        End Function
    End Class

End Namespace
