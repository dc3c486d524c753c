''' <summary>The main window's jobs: start, company, password, lock, exit, toolbar, access.</summary>
Public Class JanelaPrincipalTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only child windows are closed here. Tests that need a fresh start call
        ' `Programa.Encerra` themselves.
        Programa.FechaFilhas()
    End Sub

    Private Shared Function Botao(ByVal pMDI As MDIAvalDesemp, ByVal pChave As String) As ToolStripItem
        ' Each key in the `Tag` is framed by CR before and LF after, so "CALC" does not match a
        ' tag holding "CALENDAR". `CStr` turns a missing `Tag` into an empty string, and `First`
        ' throws when no item carries the key.
        Return pMDI.Toolbar_Control.Items.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag).Contains(ChrW(13) & pChave & ChrW(10)))
    End Function

    <Fact>
    Public Sub Inicio_ModoClassico_MenusClassicosEEmpresaIniciada()
        ' The running session is ended, so the start runs from the beginning rather than reusing a
        ' main window that is already open.
        Programa.Encerra()
        Dim oMDI = Programa.Inicia()
        Assert.True(oMDI.mnuCadOpc(1).Visible)       ' Níveis Hierárquicos
        Assert.False(oMDI.mnuOpcRel(1).Visible)      ' Controle de Metas (portal)
        Assert.True(oMDI.mnuCadastros.Enabled)
        Assert.Equal("avldsp", oMDI.stBar.Panels.Item(1).Text)
        Assert.Equal("001-Empresa 001", oMDI.stBar.Panels.Item(2).Text)
        Assert.Equal("001", P_EmpLotac)
        Assert.False(oMDI.picSelEmp.Visible)
        ' No license server answers in this setting, so the start-up shows the license message.
        Assert.Contains("A chave de licença do cliente não foi obtida do servidor de licenças.", Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub Inicio_AcessoCancelado_EncerraSemErro()
        Programa.Encerra()
        Dialogos.Esquece()      ' no user to sign in: the sign-in is cancelled
        HSIS.NroModulo = 77
        ' Showing the main window with the sign-in cancelled makes it dispose of itself during
        ' `DoEvents`.
        Dim oMDI = AvlDsp.My.MyProject.Forms.MDIAvalDesemp
        oMDI.Show()
        Application.DoEvents()
        Assert.True(oMDI.IsDisposed)
    End Sub

    <Fact>
    Public Sub Inicio_ModoPortal_MenusDoPortal()
        Dim oMDI = Programa.Inicia(True)
        Assert.False(oMDI.mnuCadOpc(1).Visible)
        Assert.True(oMDI.mnuOpcRel(1).Visible)
        Assert.True(oMDI.mnuAvalOpc(11).Visible)     ' Avaliadores das Fichas
        Assert.True(oMDI.mnuCadOpc(0).Enabled)
    End Sub

    <Fact>
    Public Sub Inicio_ClienteDeGestao_LayoutDeGestao()
        Dim oMDI = Programa.Inicia(False, "CST0027")
        Assert.True(oMDI.mnuAvalOpc(7).Visible)      ' Tabulação de Gestão
        Assert.True(oMDI.mnuCadOpc(6).Visible)       ' Metas
        Assert.False(oMDI.mnuCadOpc(2).Visible)      ' Tendências
        Assert.False(oMDI.mnuOpcRel(0).Visible)      ' Geral
        Assert.True(oMDI.mnuOpcRel(2).Visible)       ' Gestão de Desempenho
    End Sub

    <Fact>
    Public Sub SelecaoDeEmpresa_ComJanelaAberta_Recusada()
        Dim oMDI = Programa.Inicia()
        Programa.Abre(oMDI.mnuCadOpc(0))
        ' Changing company is refused while a child window is open. After the children are closed,
        ' the company picker appears and the menus stay disabled until a company is chosen.
        oMDI.mnuArqOpc(0).PerformClick()
        Assert.Contains("Feche as janelas abertas antes de trocar de empresa.", Dialogos.Mensagens)
        Assert.False(oMDI.picSelEmp.Visible)
        Programa.FechaFilhas()
        oMDI.mnuArqOpc(0).PerformClick()
        Assert.True(oMDI.picSelEmp.Visible)
        Assert.False(oMDI.mnuCadastros.Enabled)
        Programa.EscolheEmpresa("001")
        Assert.True(oMDI.mnuCadastros.Enabled)
    End Sub

    <Fact>
    Public Sub TrocaDeSenha_GravaANovaSenha()
        Dim oMDI = Programa.Inicia()
        ' The answers for the password dialog are queued before its menu is clicked.
        Dialogos.TrocaSenha("admin", "nova1234")
        oMDI.mnuArqOpc(2).PerformClick()
        Assert.Equal("nova1234", Valor("SELECT Senha FROM SEG_USUARIO WHERE CodUsuario = 'ADMIN'"))
        Assert.Equal("Troca de Senha", Valor("SELECT Texto FROM AUD_REGISTRO ORDER BY DataHora DESC LIMIT 1"))
        ' The old password is put back, so later tests that sign in as ADMIN still work.
        Executa("UPDATE SEG_USUARIO SET Senha = 'admin' WHERE CodUsuario = 'ADMIN'")
    End Sub

    <Fact>
    Public Sub Bloqueio_RecusaEncerrarEDesbloqueiaComASenha()
        Dim oMDI = Programa.Inicia()
        oMDI.mnuArqOpc(3).PerformClick()
        Assert.Equal("BLOQUEADO", oMDI.stBar.Panels.Item(3).Text)
        Assert.False(oMDI.mnuCadastros.Enabled)
        ' Unloading is refused while the module is locked, so the window survives with the unlock
        ' message.
        VBLibrary.Unload6(oMDI)
        Assert.False(oMDI.IsDisposed)
        Assert.Contains("Desbloqueie o Módulo para encerrar!", Dialogos.Mensagens)
        ' The credentials are queued for the unlock dialog that the next menu click opens.
        Dialogos.Entra("ADMIN", "admin")
        oMDI.mnuArqOpc(3).PerformClick()
        Assert.Equal("ATIVO", oMDI.stBar.Panels.Item(3).Text)
        Assert.True(oMDI.mnuCadastros.Enabled)
    End Sub

    <Fact>
    Public Sub Saida_RespondendoNao_ContinuaAberta()
        Dim oMDI = Programa.Inicia()
        Dialogos.Responde(DialogResult.No)
        oMDI.mnuArqOpc(6).PerformClick()
        Assert.False(oMDI.IsDisposed)
        Assert.Contains("Confirma o encerramento do módulo?", Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TitulosDaToolbar_AlternaAOpcao()
        Dim oMDI = Programa.Inicia()
        ' Each click toggles the option, so two clicks bring it back to off.
        oMDI.mnuArqOpc(4).PerformClick()
        Assert.True(HSIS.MostraTituloTBar)
        oMDI.mnuArqOpc(4).PerformClick()
        Assert.False(HSIS.MostraTituloTBar)
    End Sub

    <Fact>
    Public Sub Toolbar_CalendarioCalculadoraAjudaEGravador()
        Dim oMDI = Programa.Inicia()
        Botao(oMDI, "CALENDAR").PerformClick()
        Botao(oMDI, "AJUDA").PerformClick()
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) f.Name = "JanelaAjuda")
        ' New processes are found by comparing process ids before and after the clicks. The count
        ' is at least 2 because other programs may start meanwhile, and every new process is
        ' killed so none outlives the test.
        Dim vAntes = Process.GetProcesses().Select(Function(p) p.Id).ToList()
        Botao(oMDI, "CALC").PerformClick()
        Botao(oMDI, "GRAVATELA").PerformClick()
        Dim vNovos = Process.GetProcesses().Where(Function(p) Not vAntes.Contains(p.Id)).ToList()
        Assert.True(vNovos.Count >= 2)
        vNovos.ForEach(Sub(p) p.Kill())
    End Sub

    <Fact>
    Public Sub Sobre_MostraASessao()
        Dim oMDI = Programa.Inicia()
        Dim oSobre As Form = Nothing
        Dim oTimer As New Timer With {.Interval = 100}
        ' The timer checks every 100 ms while the click is in progress and closes the window once
        ' it appears. A non-null form afterwards shows that it was opened.
        AddHandler oTimer.Tick, Sub()
                                     oSobre = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = "f77InfoSessao")
                                     If oSobre IsNot Nothing Then oTimer.Stop() : oSobre.Close()
                                 End Sub
        oTimer.Start()
        oMDI.mnuAjuOpc(2).PerformClick()
        Assert.NotNull(oSobre)
    End Sub

    <Fact>
    Public Sub Customizacao_UmItemCada_ExecutaOProgramaEscolhido()
        Executa("DELETE FROM SIS_CUSTOMIZACAO")
        Executa("INSERT INTO SIS_CUSTOMIZACAO (NroModulo, Titulo, Programa) VALUES (77, 'Customização do cliente', 'calc.exe'), (77, 'Outra customização', 'inexistente.exe')")
        Dim oMDI = Programa.Inicia(False, "CST0002")
        ' The rows are deleted right after the start, so the two menu items must come from what
        ' was read at start-up.
        Executa("DELETE FROM SIS_CUSTOMIZACAO")
        Assert.Equal("Outra customização", oMDI.mnuCustomOpc(1).Caption)
        oMDI.mnuCustomOpc(1).PerformClick()
        ' A program that cannot run shows this message, and the main window stays open.
        Assert.Contains("Não foi possível executar o programa da customização: inexistente.exe", Dialogos.Mensagens)
        Assert.False(oMDI.IsDisposed)
        oMDI.mnuCustomOpc(0).PerformClick()
        Dim dFim As Date = Now.AddSeconds(10)
        ' The launched calculator is polled for up to 10 seconds in 100 ms steps.
        Do Until CR_f76Executando("Calculadora") Or Now > dFim
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(CR_f76Executando("Calculadora"))
        Programa.Encerra()
        ' Ending the module also closes the program started from the customization menu.
        Assert.False(CR_f76Executando("Calculadora"))
    End Sub

    <Fact>
    Public Sub Acesso_RecursoNegado_DesabilitaSeuMenu()
        Executa("REPLACE INTO SEG_NIVEL (Nivel, NomeNivel, PrivilegioNivel) VALUES (1, 'Usuário', '1111')")
        Executa("REPLACE INTO SEG_USUARIO (CodUsuario, Senha, Nivel) VALUES ('USR1', 'usr1', 1)")
        Executa("REPLACE INTO SEG_USUARIO_EMPRESA (CodUsuario, CodEmpresa) VALUES ('USR1', '001')")
        Executa("DELETE FROM SEG_RECURSO_USUARIO")
        Executa("INSERT INTO SEG_RECURSO_USUARIO (NroModulo, CodUsuario, ItemID, Privilegio) VALUES (77, 'USR1', 'CADASTRO', '1111'), (77, 'USR1', 'COMPET', '0000'), (77, 'USR1', 'RELESP', '1000')")
        ' USR1 signs in with resource privileges of its own. The resources denied to it disable
        ' their menus, as the asserts check, and `D_Priv.Compet` holds the string given for
        ' COMPET.
        Dim oMDI = Programa.Inicia(False, "", "USR1", "usr1")
        Assert.False(oMDI.mnuCadOpc(0).Enabled)
        Assert.True(oMDI.mnuCadOpc(1).Enabled)
        Assert.False(oMDI.mnuOpcRel(6).Enabled)
        Assert.Equal("0000", D_Priv.Compet)
        Programa.Encerra()
    End Sub

    <Fact>
    Public Sub HorarioRestrito_BloqueiaEReabreComOutroUsuario()
        ' USR2's allowed hours begin an hour from now, so signing in now falls outside them.
        Executa("REPLACE INTO SEG_USUARIO (CodUsuario, Senha, Nivel, HoraIniAcesso, HoraFimAcesso) VALUES ('USR2', 'usr2', 1, ADDTIME(CURTIME(), '01:00:00'), ADDTIME(CURTIME(), '02:00:00'))")
        Executa("REPLACE INTO SEG_USUARIO_EMPRESA (CodUsuario, CodEmpresa) VALUES ('USR2', '001')")
        Executa("REPLACE INTO PARAMETRO_INSTALACAO (parInsNroSequencial, parInsNomeParametro, parInsConteudoParam) VALUES (2, 'RestricaoHorario', '1')")
        Executa("DELETE FROM AUD_REGISTRO")
        Dim oMDI = Programa.Inicia(False, "", "USR2", "usr2")
        ' The restriction parameter is removed once the start has used it, so it affects no later
        ' start.
        Executa("DELETE FROM PARAMETRO_INSTALACAO WHERE parInsNomeParametro = 'RestricaoHorario'")
        ' The queued ADMIN credentials answer the sign-in that follows the lock. The loop below
        ' pumps messages for up to 10 seconds until ADMIN is the user.
        Dialogos.Entra("ADMIN", "admin")
        Dim dFim As Date = Now.AddSeconds(10)
        Do While HSIS.UsrNome <> "ADMIN" And Now < dFim
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal("ADMIN", HSIS.UsrNome)
        Assert.Equal("ATIVO", oMDI.stBar.Panels.Item(3).Text)
        ' The lock caused by the restricted hours is recorded exactly once in the audit table,
        ' which was emptied before the start.
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AUD_REGISTRO WHERE Texto = 'Módulo bloqueado por entrada em horário restrito'")))
        Programa.Encerra()
    End Sub
End Class
