' Main MDI window of the evaluation module. On load it initializes the session, database and
' customizations, sets menu visibility from module options and the custom ID, and queues e-mails.
' Any failure unloads the form. The company panel writes the chosen company into HSIS, the
' registry and the shared objects, and then reopens the menus through sSetStatus. Menu control
' arrays open child forms by index. Two locks exist: a manual one tracked by fModuloBloqueado and
' the mnuArqOpc(3) Tag, and a Timer1 one tracked by I_ModBloqInatRestAcesso. Both are released
' only by a successful login prompt.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports CRSql80.CR77LibSql
Imports VBLibrary
Imports VBLibrary.News
Imports VBLibrary.VBRUN


Partial Friend Class MDIAvalDesemp
	Inherits VB6MdiForm
	''' <summary>
	''' Set only by the manual lock in mnuArqOpc_click. While it is True, MDIForm_QueryUnload
	''' refuses to close the window.
	''' </summary>
	Private fModuloBloqueado As Boolean
    ''' <summary>
    ''' Set on every failed exit of MDIForm_Load so that MDIForm_QueryUnload skips the closing
    ''' confirmation during the forced unload.
    ''' </summary>
    Private fErroCargaMDI As Boolean
    ''' <summary>
    ''' E-mails to send: the release notices and the reminders to the supervisors (filled by
    ''' sEnviaEmail, sent by CR_s77EnviaEmail).
    ''' </summary>
    Public vEmailAvaliacaoLiberacao() As TD_CtlEmailAvaliacao
    Public vEmailAvaliacaoAviso() As TD_CtlEmailAvaliacao
    ''' <summary>
    ''' The lock of Timer1 (inactivity or restricted hours), the idle seconds when it locked, and
    ''' the date the toolbar calendar returned.
    ''' </summary>
    Private I_ModBloqInatRestAcesso As Boolean
    ''' <summary>
    ''' While I_ProcGeracaoAtivo is above zero, Timer1 prompts for unlock only once the current idle
    ''' count falls below this value, which means the user has produced new input since the lock.
    ''' </summary>
    Private I_TempoAnterior As Integer
    Private I_dArgRet As String

	''' <summary>
	''' InitializeComponents wraps the individual menu items into control arrays. A handler's Index
	''' is the item's numeric suffix, so mnuAvalOpc(11) is mnuAvalOpc_011. Items left out of the
	''' arrays, such as mnuAvalOpc_005 or mnuCadOpc_003, are addressed by name in MDIForm_Load.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        mnuArqOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuArqOpc_000, mnuArqOpc_002, mnuArqOpc_003, mnuArqOpc_004, mnuArqOpc_006})
        mnuCadOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuCadOpc_000, mnuCadOpc_001, mnuCadOpc_002, mnuCadOpc_004, mnuCadOpc_006, mnuCadOpc_007, mnuCadOpc_009})
        mnuCadAvalClimaOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuCadAvalClimaOpc_000, mnuCadAvalClimaOpc_001, mnuCadAvalClimaOpc_002, mnuCadAvalClimaOpc_004, mnuCadAvalClimaOpc_006})
        mnuAvalOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuAvalOpc_000, mnuAvalOpc_001, mnuAvalOpc_003, mnuAvalOpc_004, mnuAvalOpc_006, mnuAvalOpc_007, mnuAvalOpc_009, mnuAvalOpc_011, mnuAvalOpc_012})
        mnuFichaGestaoModeloOpcao = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuFichaGestaoModeloOpcao_000, mnuFichaGestaoModeloOpcao_001})
        mnuOpcRel = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuOpcRel_000, mnuOpcRel_001, mnuOpcRel_002, mnuOpcRel_004, mnuOpcRel_006})
        mnuCustomOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuCustomOpc_000})
        mnuAjuOpc = New VB6ControlArray(Of VB6Menu)(New VB6Menu() {mnuAjuOpc_000, mnuAjuOpc_002})
        Me.ObjectIsInitializing = False
    End Sub

	''' <summary>
	''' Applies the company picked in the selection panel. On success it publishes the company
	''' everywhere and re-enables the menus. On failure the panel stays open and status panel 2
	''' stays blank.
	''' </summary>
	Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
		
		Me.MousePointer = vbHourglass
		
		cbEmpresa.ListIndex = cbEmpresa.SelectedIndex
		stBar.Panels.Item(2).Text = ""
		' Expects entries shaped "code-name". For "001 - Matriz" the code becomes "001" and the
		' name "Matriz", split at the first hyphen and trimmed.
		HSIS.CodEmpresa = Trim(VB.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1))
		HSIS.NomeEmpresa = Trim(Mid(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") + 1))
		If CR_f77IniciaEmpresa() Then
			stBar.Panels.Item(2).Text = HSIS.CodEmpresa & "-" & HSIS.NomeEmpresa
			
			' Records the selected code in HKEY_LOCAL_MACHINE\SOFTWARE under a subkey specific to
			' HSIS.VERSAO.
			With oRegistry
				.CR_HKEY = HKEY_LOCAL_MACHINE
				.CR_PermanentKey = "SOFTWARE"
                .CR_SubKey = "Mitadex\" & HSIS.VERSAO
                Call .CR_GravaValor("UltimaSelecao", "Empresa", HSIS.CodEmpresa)
            End With
			
			With oModObj
				.CR_NroWSAtual = HSIS.NroEstacao
				.CR_CodEmpresa = HSIS.CodEmpresa
                ' The restriction type is looked up per company, so it is refreshed on every
                ' selection.
                .CR_TipoRestricao = oSegMgr.CR_TipoRestricao(HSIS.CodEmpresa)
			End With
			
			oAudit.CR_aCodEmpresa = HSIS.CodEmpresa
			
			' Enable everything first, then take it back if the access check fails.
			Call sSetStatus(-1)
			
			' Not on a False Boolean gives True, and CInt of that is -1, which is non-zero. So the
			' menus are disabled again exactly when D_fVerificaAcesso returns False.
			If CInt(Not D_fVerificaAcesso) Then
				Call sSetStatus(0)
			End If
			
            fVerificaChaveCripto()


            picSelEmp.Visible = False
        End If
        Me.MousePointer = vbDefault
	End Sub
	
	''' <summary>
	''' Closes the panel without changing company. The EMPRESA toolbar button is re-enabled so the
	''' panel can be reopened from the toolbar.
	''' </summary>
	Private Sub cmdFecha_Click() Handles cmdFecha.Click
		picSelEmp.Visible = False
		Me.toolbar.Buttons.Item("EMPRESA").Enabled = True
	End Sub
	
	''' <summary>
	''' Each startup step must succeed before the next one runs. A failed check jumps to Sai, and a
	''' runtime error goes through ErrorHandler and then falls into Sai. Both paths flag
	''' fErroCargaMDI and unload the window.
	''' </summary>
	Private Sub MDIForm_Load() Handles MyBase.Load

        Dim CHKMOD As Integer
        Dim sMsg As String = ""
        Dim T_SenhaQualid As String = ""

        On Error GoTo ErrorHandler

        HSIS.MostraTituloTBar = False
        mnuArqOpc(4).Checked = HSIS.MostraTituloTBar

        Call CR_s76SetMDI(Me)

        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        fErroCargaMDI = False

        Call sSetStatus(0)

        ' CHKMOD is an Integer, so comparing it with False tests for 0. Startup stops only when
        ' the initializer returns zero.
        CHKMOD = CR_f77Inicializa(App6.PrevInstance, Command(), HSIS.NroModulo)

        If CHKMOD = False Then
            GoTo Sai
        End If

        CHKMOD = CR_f77VerificaAtualizacao()

        ' The update check is accepted only when it returns 0 or 1. Negative values or values
        ' above 1 abort the load.
        If CHKMOD < 0 Or CHKMOD > 1 Then
            GoTo Sai
        End If
        CHKMOD = CR_f76CarregaEmpresasUsuario()

        If CHKMOD = False Then
            GoTo Sai
        End If


        ' The results of the customization load and of oFator.CR_Inicializa are stored in CHKMOD
        ' but never tested, so neither of them stops the load.
        CHKMOD = CR_f77CarregaCustomizacoes()

        With oFator
            .CR_BDClasse = HSIS.BDClasse
            .CR_BDConexao = HSIS.BDConexao
            CHKMOD = .CR_Inicializa
        End With

        fBuscaChaveClienteNaMitadex()

        'Carrega o número e versão do executável
        stBar.Panels.Item(4).Text = "Versão: " & gVersaoLicenca.Replace("777", "800")

        App6.HelpFile = CR_f76SetCaminhoAjuda("CRAvd77.chm")

        Call setaHelpContextID(Me)

        ' Starts unlocked, with Tag "D" on the lock item. mnuArqOpc_click reads that Tag to choose
        ' between locking and unlocking.
        fModuloBloqueado = False
        stBar.Panels.Item(3).Text = "ATIVO"
        mnuArqOpc(3).Tag = "D"

        ' Optional items are hidden first. The blocks below switch on only the items that the
        ' options or custom ID call for.
        mnuAvalOpc_005.Visible = False
        mnuCadOpc(6).Visible = False
        mnuCadOpc(7).Visible = False
        mnuCadOpc_010.Visible = False
        mnuAvalOpc(1).Visible = False
        mnuAvalOpc(7).Visible = False
        mnuAvalOpc_008.Visible = False
        mnuAvalOpc_009.Visible = False
        mnuAvalOpc(9).Visible = False
        mnuAvalOpc_010.Visible = False
        mnuAvalOpc(11).Visible = False
        mnuAvalOpc(12).Visible = False
        mnuOpcRel(2).Visible = False

        Dim sOpcaoConfigInstitucional As String = ""

        Call oFAD.CR_fGetOpcaoModulo(9, 26, sOpcaoConfigInstitucional)

        ' When module option (9,26) is "1", toolbar button 99 is hidden.
        If sOpcaoConfigInstitucional.Trim = "1" Then
            Toolbar_Button99.Visible = False
        End If

        ' Qualidade na senha do usuário será definida no módulo admin
        CHKMOD = oFAD.CR_fGetOpcaoModulo(9, 1, T_SenhaQualid)

        ' Clamps the minimum password length to 6..10 and falls back to 6. For example, "8" gives
        ' 8, while "12" or an empty value (Val gives 0) gives 6.
        If Val(T_SenhaQualid) < 6 Or Val(T_SenhaQualid) > 10 Then
            T_TamMinSenha = 6
        Else
            T_TamMinSenha = CShort(Val(T_SenhaQualid))
        End If

        ' sMsg keeps option (9,24) for the later check. The menu handlers read the same option
        ' again to pick the alternate form set when it is "1".
        CHKMOD = oFAD.CR_fGetOpcaoModulo(9, 24, sMsg)

        If sMsg <> "1" Then
            mnuOpcRel(1).Visible = False

            ' Custom-ID adjustments apply only when option (9,24) is not "1". CST0013 and any
            ' unlisted ID keep the defaults set above.
            Select Case HSIS.CustomID
                Case "CST0013"

                Case "CST0038"
                    mnuAvalOpc_008.Visible = True
                    mnuAvalOpc_009.Visible = True
                    mnuOpcRel(1).Visible = False
                Case "CST0002"
                    mnuAvalOpc_008.Visible = True
                    mnuAvalOpc_009.Visible = True
                Case "CST0027",
                    "CST0109"

                    mnuCadOpc(0).Visible = True 'COMPETENCIAS
                    mnuCadOpc(1).Visible = False 'NIVEIS HIERARQUICOS
                    mnuCadOpc(2).Visible = False 'TENDENCIAS
                    mnuCadOpc_003.Visible = True
                    mnuCadOpc(4).Visible = True 'AVALIADORES
                    mnuCadOpc_005.Visible = True
                    mnuCadOpc(6).Visible = True 'META
                    mnuCadOpc(7).Visible = True 'PARAMETROS
                    mnuCadOpc_008.Visible = False
                    mnuCadOpc(9).Visible = False 'CONCEITOS AVALIAÇÃO

                    mnuAvalOpc(0).Visible = False 'FICHA AVALIAÇÃO
                    mnuAvalOpc(1).Visible = True 'FICHA GESTÃO
                    mnuAvalOpc_002.Visible = False
                    mnuAvalOpc(3).Visible = False 'EMISSÃO DE FICHAS
                    mnuAvalOpc(4).Visible = False 'LIBERAÇÃO PARA O PORTAL
                    mnuAvalOpc_005.Visible = True
                    mnuAvalOpc(6).Visible = False 'TABULAÇÃO
                    mnuAvalOpc(7).Visible = True 'TABULAÇÃO DE GESTÃO

                    mnuOpcRel(0).Visible = False 'GERAL
                    mnuOpcRel(1).Visible = False 'CONTROLE DE METAS
                    mnuOpcRel(2).Visible = True 'GESTÃO DE DESEMPENHO
                    mnuOpcRel_003.Visible = True
                    mnuOpcRel(4).Visible = True

                Case Else

            End Select

        End If

        '------- Pesquisa de Clima -------
        'Verifica se existe a tabela de pesquisas, somente se tiver ela é que vai liberar a opção no menu
        If oModObj.CR_f77ExisteColunaTabela("AVD_AVALCLIMA_FICHAHDR", "*") = False Then
            mnuCadOpc_011.Visible = False

            mnuOpcRel(1).Visible = False
            mnuOpcRel_003.Visible = True

            mnuOpcRel(4).Visible = False
        End If

        '------- Email
        ReDim vEmailAvaliacaoLiberacao(0)
        ReDim vEmailAvaliacaoAviso(0)
        If HSIS.CustomID <> "CST0109" Then
            sEnviaEmail(Me, 0, "", 0, 0, vEmailAvaliacaoAviso)

            Call CR_s77EnviaEmail(Me, 0, 0, 8, False, "", "")
        End If


        ' With option (9,24) set to "1", the menus switch to the alternate layout only if the
        ' approval flow routine exists. Otherwise a notice is shown and the menus stay as set
        ' above.
        If sMsg = "1" Then
            '----- Fluxo Solicitação ADC Metas
            If ExisteRotina(hTipoRotina.h18SolicADCMetas) = False Then
                MessageBox.Show("Fluxo de aprovação para as rotinas de avaliação do Portal não cadastrado! Revise.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                mnuCadOpc(7).Visible = True  'Adição de Ficha Gestão Modelo
                mnuCadOpc(2).Visible = True 'Tendências
                mnuCadOpc(0).Visible = True 'Competências

                mnuCadOpc(9).Visible = True 'Conceitos de Avaliação
                mnuCadOpc(1).Visible = False 'Níveis Hierárquicos
                mnuCadOpc_003.Visible = False 'Sepator
                mnuCadOpc(4).Visible = True ' Avaliadores
                mnuCadOpc(6).Visible = True 'Metas

                mnuAvalOpc(4).Visible = False 'Ajuste Solicitação de Ficha ADC Meta
                mnuAvalOpc_005.Visible = False
                mnuAvalOpc(6).Visible = False
                mnuAvalOpc(7).Visible = False ' TABULAÇÃO GESTÃO

                mnuAvalOpc_010.Visible = True
                mnuAvalOpc(11).Visible = True
                mnuAvalOpc(12).Visible = True

                mnuOpcRel(1).Visible = True

                'Verifica se a SP foi chamada e está aplicada, necessário pois existe a tabela mas pode não ter aplicado a SP de atualização
                If VerificaSPAtualizado() = False Then
                    MessageBox.Show("Rotina desatualizada! Por favor contate o suporte para executar o serviço 821 e reinicie o módulo.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    mnuCadOpc(7).Enabled = False 'Adição de Ficha Gestão Modelo
                    mnuCadOpc(2).Enabled = False 'Tendências
                    mnuCadOpc(0).Enabled = False 'Competências

                    mnuCadOpc(9).Enabled = False 'Conceitos de Avaliação
                    mnuCadOpc(4).Enabled = False 'Avaliadores
                    mnuCadOpc(6).Enabled = False 'Metas
                    mnuAvalOpc(0).Enabled = False
                    mnuAvalOpc(3).Enabled = False
                    mnuAvalOpc(11).Enabled = False
                    mnuAvalOpc(12).Enabled = False

                End If


            End If

        End If

        CR_sExibeMsg(1, "")

        Screen6.MousePointer = vbDefault
        Me.Show()

        Exit Sub



ErrorHandler:

        ' The error is displayed and execution then falls through to Sai, so a runtime error also
        ' unloads the window.
        CHKMOD = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carga da MDI", 0)

Sai:

        MousePointer = vbDefault

        ' Keeps MDIForm_QueryUnload from asking for confirmation while Unload6 closes the window
        ' after a failed start.
        fErroCargaMDI = True

        Unload6(Me)


    End Sub

    ''' <summary>
    ''' Returns True only when SIS_CONTROLE_SERVICO has rows for version '7770' and service numbers
    ''' 842, 821 and 781. They are checked in that order, and the first missing one returns False.
    ''' On an exception the error is shown and the result stays False.
    ''' </summary>
    Public Function VerificaSPAtualizado() As Boolean
        Dim Rs As ADODB.Recordset
        Dim sSQL As String

        VerificaSPAtualizado = False

        Try
            sSQL = "Select * FROM SIS_CONTROLE_SERVICO WHERE Versao = '7770' AND NroServico = 842"

            Rs = HSIS.BDConexao.Execute(sSQL, , 0)

            If Rs.EOF = True Then
                VerificaSPAtualizado = False
                Exit Function
            End If


            sSQL = "Select * FROM SIS_CONTROLE_SERVICO WHERE Versao = '7770' AND NroServico = 821"

            Rs = HSIS.BDConexao.Execute(sSQL, , 0)

            If Rs.EOF = True Then
                VerificaSPAtualizado = False
                Exit Function
            End If

            sSQL = "Select * FROM SIS_CONTROLE_SERVICO WHERE Versao = '7770' AND NroServico = 781"

            Rs = HSIS.BDConexao.Execute(sSQL, , 0)

            If Rs.EOF = True Then
                VerificaSPAtualizado = False
                Exit Function
            Else
                VerificaSPAtualizado = True
            End If

        Catch ex As Exception
            Call oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "VerificaSPAtualizado", 0)
        End Try

    End Function

	''' <summary>
	''' Cancel is a Short, so assigning True stores -1 and the close is cancelled. Outside a failed
	''' load, closing is cancelled whenever CR_f76ConfirmaEncerramento converts to non-zero.
	''' </summary>
	Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If fModuloBloqueado = True Then
            MsgBox6("Desbloqueie o Módulo para encerrar!", MsgBoxStyle.Critical, "Aviso")
            Cancel = True
            Exit Sub
        End If
        If fErroCargaMDI = False Then
            Cancel = CShort(CR_f76ConfirmaEncerramento())
        End If
    End Sub

    ''' <summary>
    ''' Under On Error Resume Next, a failure while closing the customizations still lets the
    ''' database connection be closed and released.
    ''' </summary>
    Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        MousePointer = vbHourglass

        Call CR_s77FechaCustomizacoes()


        HSIS.BDConexao.Close()
        HSIS.BDConexao = Nothing
    End Sub

    ''' <summary>
    ''' Index 0 opens the help file, and the toolbar AJUDA button reuses it. Index 2 shows the
    ''' session information form modally through Show(1).
    ''' </summary>
    Private Sub mnuAjuOpc_click(ByRef Index As Short)
        On Error Resume Next

        picSelEmp.Visible = False
        Select Case Index
            Case 0
                Call CR_s77ObtemAjuda(App6.HelpFile)
            Case 2
                f77InfoSessao.Show(1)
        End Select

    End Sub

    ''' <summary>
    ''' Handles the File menu. The toolbar SAI and EMPRESA buttons call it with 6 and 0.
    ''' </summary>
    Private Sub mnuArqOpc_click(ByRef Index As Short)

        Dim fLogouUser As Boolean

        Dim oPerfil As CRLgnMgr80.CRPerfil

        On Error Resume Next

        Select Case Index
            Case 0 ' Seleção de Empresa
                ' A company change is refused while any child form is open. Otherwise the panel
                ' opens and sSetStatus(0) keeps the menus disabled until cbEmpresa_Click succeeds.
                If Not (FMDI.ActiveForm Is Nothing) Then
                    Call oErr.CR_ExibeErros(725, "", 16, "Seleção", 1)
                Else
                    picSelEmp.Visible = True
                    Call sSetStatus(0)
                End If

            Case 2 ' Troca Senha
                fLogouUser = oLogin.CR_TrocaSenha(HSIS.UsrNome)

                If fLogouUser = True Then
                    Call oAudit.CR_Registra("Troca de Senha")
                End If

            Case 3 ' Bloqueia Módulo

                ' Tag "D" means unlocked and "B" means locked, and the caption is switched to
                ' match. Locking requires all child forms to be closed.
                If FMDI.mnuArqOpc(3).Tag = "D" Then

                    If Not (FMDI.ActiveForm Is Nothing) Then
                        MsgBox6("Feche todas as telas para bloquear o Módulo!", MsgBoxStyle.Critical, "Seleção")
                    Else

                        ' sSetStatus(0) disables items 2, 3 and 4 along with the menus. The lines
                        ' below then re-enable only item 3, so the user can still unlock.
                        Call sSetStatus(0)

                        FMDI.mnuArqOpc(0).Enabled = False
                        FMDI.mnuArqOpc(2).Enabled = False
                        FMDI.mnuArqOpc(4).Enabled = False
                        FMDI.mnuArqOpc(3).Enabled = True
                        FMDI.mnuArqOpc(3).Caption = "&Desbloqueia Módulo..."
                        FMDI.mnuArqOpc(3).Tag = "B"
                        picSelEmp.Visible = False
                        Me.Toolbar.Buttons.Item("EMPRESA").Enabled = False
                        stBar.Panels.Item(3).Text = "BLOQUEADO"
                        fModuloBloqueado = True

                    End If

                Else ' Desbloqueia Módulo

                    ' The module is unlocked only when the login returns a profile with a
                    ' non-empty CR_UserID. A cancelled or failed login leaves it locked. Access is
                    ' then re-applied the same way as in cbEmpresa_Click.
                    oPerfil = oLogin.CR_LoginInterno(HSIS.UsrNome)

                    If Not oPerfil Is Nothing Then

                        If oPerfil.CR_UserID <> "" Then

                            Call sSetStatus(-1)

                            If CInt(Not D_fVerificaAcesso) Then
                                Call sSetStatus(0)
                            End If


                            FMDI.mnuArqOpc(3).Caption = "&Bloqueia Módulo..."
                            FMDI.mnuArqOpc(3).Tag = "D"
                            FMDI.mnuArqOpc(0).Enabled = True
                            FMDI.mnuArqOpc(3).Enabled = True
                            FMDI.mnuArqOpc(2).Enabled = True
                            FMDI.mnuArqOpc(4).Enabled = True

                            fModuloBloqueado = False
                            stBar.Panels.Item(3).Text = "ATIVO"
                        End If
                    End If
                End If

            Case 4 ' Mostra títulos na toolbar

                ' Toggles the check mark and copies it to HSIS.MostraTituloTBar.
                mnuArqOpc(4).Checked = Not mnuArqOpc(4).Checked
                HSIS.MostraTituloTBar = mnuArqOpc(4).Checked

            Case 6 ' Saída
                ' Unloading raises MDIForm_QueryUnload, so the lock and confirmation rules still
                ' apply.
                Unload6(Me)
        End Select
    End Sub

    Private Sub mnuAvalOpc_Click(ByRef Index As Short)

        Dim sOpcaoConfigInstitucional As String

        On Error GoTo ErrorHandler

        sOpcaoConfigInstitucional = ""

        ' Option (9,24) is read on every click. When it is "1", the alternate forms are opened.
        Call oFAD.CR_fGetOpcaoModulo(9, 24, sOpcaoConfigInstitucional)

        MousePointer = vbHourglass
        picSelEmp.Visible = False

        Select Case Index
            Case 0 ' Ficha de avaliação modelo
                If sOpcaoConfigInstitucional = "1" Then
                    Load6(f77CadFichaDetalhe)
                    f77CadFichaDetalhe.Show()
                Else
                    Load6(f77CadFichaHeader)
                    f77CadFichaHeader.Exibe(False, 0)
                End If

            Case 3 ' Emissao da ficha de avaliação
                If sOpcaoConfigInstitucional = "1" Then
                    f77GeraFichas.Show()
                Else
                    ' Without the option, CST0013 gets its own emission form and every other ID
                    ' gets f77EmissaoFichasSellevan.
                    Select Case HSIS.CustomID
                        Case "CST0013"
                            f77EmissaoFichas.Show()
                        Case Else
                            f77EmissaoFichasSellevan.Show()
                    End Select
                End If

            Case 4 ' Liberação para o Portal
                f77LiberacaoAvaliacaoPortal.Show()

            Case 6 ' Tabulação de avaliação

                Select Case HSIS.CustomID
                    Case "CST0013", "CST0015"
                        f77Tabulacao.Show()
                    Case Else
                        f77TabulacaoNovo.Show()
                End Select


            Case 7 ' Tabulação de Gestão
                f77TabulacaoGestao.Show()

            Case 9
                f77ImportaNotaTecnica.Show()

            Case 11 ' Avaliadores
                f77AvalFichas.Show()
            Case 12 ' Exclusao de Fichas
                f77ExcluiFicha.Show()

        End Select

        MousePointer = vbDefault

        Exit Sub

' Shows the error and restores the mouse pointer, which would otherwise stay as an hourglass.
ErrorHandler:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Cadastros", 0)
        MousePointer = vbDefault

    End Sub

    Private Sub mnuCadAvalClimaOpc_Click(ByRef Index As Short)

        On Error GoTo ErrorHandler

        MousePointer = vbHourglass
        Select Case Index
            Case 0 'TIPO DO TEXTO DA PESQUISA DE CLIMA ORGANIZACIONAL
                f77AvalClimaTpQuestao.Show()

            Case 1 'GRUPO DE QUESTÕES
                f77AvalClimaGrpQuestao.Show()

            Case 2 'CADASTRO DE QUESTÕES
                f77AvalClimaQuestoes.Show()

            Case 4 'MONTAGEM DA FICHA
                f77AvalClimaFichaHeader.Show()
            Case 6 'CONTROLE PESQUISAS
                f77AvalClimaCtrlPesquisa.Show()
        End Select
        MousePointer = vbDefault

        Exit Sub

ErrorHandler:
        ' This handler reports through CR_TrataErros with the ErrorToString text, unlike the other
        ' menu handlers, which use CR_ExibeErros.
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Pesquisa de Clima")
        MousePointer = vbDefault
    End Sub

    Private Sub mnuCadOpc_Click(ByRef Index As Short)
        Dim sOpcaoConfigInstitucional As String

        Dim i As Short

        On Error GoTo ErrorHandler

        MousePointer = vbHourglass

        sOpcaoConfigInstitucional = ""

        ' The same option (9,24) switch as in mnuAvalOpc_Click applies here.
        Call oFAD.CR_fGetOpcaoModulo(9, 24, sOpcaoConfigInstitucional)

        picSelEmp.Visible = False

        Select Case Index
            Case 0 ' Competências

                If sOpcaoConfigInstitucional = "1" Then
                    Load6(f77CadCompet)
                    ' Competencies and Metas share f77CadCompet when the option is "1". The third
                    ' argument selects the mode: 1 for competencies and 2 for goals.
                    f77CadCompet.Exibe(False, "", 1)
                Else
                    Load6(f77CadCompetencia)
                    f77CadCompetencia.Exibe(False, 0)
                End If


            Case 1 ' Níveis Hierárquicos
                Load6(f77CadNivelHierarquico)
                f77CadNivelHierarquico.Exibe(False, 0)

            Case 2 ' Tendências
                If sOpcaoConfigInstitucional = "1" Then
                    Load6(F77CadGrupoTendenciaAval)
                    F77CadGrupoTendenciaAval.Exibe(False, 0)
                Else
                    Load6(f77CadTendencia)
                    f77CadTendencia.Exibe(False, 0)
                End If


            Case 4 ' Avaliadores
                If sOpcaoConfigInstitucional = "1" Then
                    Load6(f77CadAvaliadorAv)
                    f77CadAvaliadorAv.Exibe(False, 0)
                Else
                    Load6(f77CadAvaliadorAv)
                    f77CadAvaliadorAv.Exibe(False, 0)
                End If

            Case 6 ' Metas
                If sOpcaoConfigInstitucional = "1" Then
                    Load6(f77CadCompet)
                    f77CadCompet.Exibe(False, "", 2)
                Else
                    Load6(f77CadMeta)
                    f77CadMeta.Exibe(False, 0)
                End If

            Case 7 ' Paraemetros

                If sOpcaoConfigInstitucional = "1" Then
                    f77CadFichaParametro.Show()
                Else
                    Load6(f77CadFichaGestaoParametro)
                    f77CadFichaGestaoParametro.Exibe(False)
                End If

            Case 9 ' Conceitos de Avaliação
                If sOpcaoConfigInstitucional = "1" Then
                    Load6(F77CadGrupoConceitosAv)
                    F77CadGrupoConceitosAv.Exibe(False, 0)
                Else
                    Load6(f77CadConceitoAvaliacao)
                    f77CadConceitoAvaliacao.Exibe(False, 0)
                End If

            Case 10 ' Escala de Conceitos
                Load6(F77CadGrupoEscalasAv)
                F77CadGrupoEscalasAv.Exibe(False, 0)
        End Select

        MousePointer = vbDefault

        Exit Sub

ErrorHandler:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Cadastros", 0)
        MousePointer = vbDefault

    End Sub

    Private Sub mnuCustomOpc_Click(ByRef Index As Short)

        picSelEmp.Visible = False
        ' Each custom menu item carries its customization identifier in Tag, and that identifier
        ' is passed along with the module number.
        CR_s77ExecutaCustomizacao(HSIS.NroModulo, mnuCustomOpc(Index).Tag)

    End Sub


    Private Sub mnuFichaGestaoModeloOpcao_Click(ByRef Index As Short)
        Select Case Index
            Case 0 'FICHA COMPETENCIA
                Call Load6(f77CadFichaGestaoCorpoCompetencia)
                f77CadFichaGestaoCorpoCompetencia.Exibe(False)
            Case 1 'FICHA META
                Call Load6(f77CadFichaGestaoCorpoMeta)
                f77CadFichaGestaoCorpoMeta.Exibe(False)
        End Select

    End Sub


Private Sub mnuOpcRel_Click(ByRef Index As Short)

    Dim sOpcaoConfigInstitucional As String

    ' Under On Error Resume Next, a report form that fails to open is skipped silently and the
    ' pointer is still reset.
    On Error Resume Next

    sOpcaoConfigInstitucional = ""

    Call oFAD.CR_fGetOpcaoModulo(9, 24, sOpcaoConfigInstitucional)

    MousePointer = vbHourglass
    picSelEmp.Visible = False
    Select Case Index
        Case 0
            If sOpcaoConfigInstitucional = "1" Then
                f77RelatorioGeralAdc.Show()
            Else
                f77RelatorioGeral.Show()
            End If
        Case 1
            f77RelatorioMetasAdc.Show()
        Case 2
            f77RelGestao.Show()
        Case 4
            f77AvalClimaFichaTabulacao.Show()
        Case 6
            f77DlgRelatEspecial.Show()
    End Select
    MousePointer = vbDefault

End Sub

Private Sub mnuPesquisaClimaOpcao_Click(ByRef Index As Short)

    Select Case Index
        Case 1 'TABULAÇÃO DOS RESULTADOS
    End Select
End Sub

    ''' <summary>
    ''' Runs the inactivity and restricted-hours lock. Once locked, each later tick goes straight to
    ''' the unlock section.
    ''' </summary>
    Private Sub Timer1_Timer() Handles Timer1.Timer

        Dim LiInput As LASTINPUTINFO
        Dim lDevi As Integer
        Dim dIdle As Integer
        Dim oFrm As VB6Form

        LiInput.cbSize = Len6(LiInput)
        Call GetLastInputInfo(LiInput)
        ' GetLastInputInfo gives the tick count of the last keyboard or mouse input, so the
        ' difference is the idle time in milliseconds. For example, 42600 ms rounds to 43 seconds.
        lDevi = GetTickCount() - LiInput.dwTime
        ' Seconds are rounded to whole numbers.
        dIdle = CInt(FormatNumber(lDevi / 1000, 0))

        If I_ModBloqInatRestAcesso = False Then

            ' Remembers the idle count of the tick that may lock, for comparison during unlocking.
            I_TempoAnterior = dIdle

            ' Restricted hours apply only when I_RestricaoHorario is 1 and the user level is not
            ' 0. Being inside restricted hours locks at once. Otherwise only inactivity can lock.
            If I_RestricaoHorario = 1 And HSIS.UsrNivel <> 0 Then 'Verifica restricao de horario
                If oModObj.CR_f77VerificaRestrHorario(HSIS.UsrNome, I_ProcGeracaoAtivo) = False Then
                    'Veririca Intatividade
                    If I_TempoMaxInatividade > 0 Then
                        ' The limit is in minutes. With I_TempoMaxInatividade = 15, the lock
                        ' starts at 900 idle seconds. A value of 0 or less disables the inactivity
                        ' lock.
                        If dIdle >= I_TempoMaxInatividade * 60 Then
                            Call oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                        Else
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Call oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")
                End If
            Else

                If I_TempoMaxInatividade > 0 Then
                    If dIdle >= I_TempoMaxInatividade * 60 Then
                        Call oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If

            FMDI.Timer1.Interval = 1000
            I_ModBloqInatRestAcesso = True

            Call sSetStatus(0)

            FMDI.mnuArqOpc(0).Enabled = False
            FMDI.mnuArqOpc(2).Enabled = False
            FMDI.mnuArqOpc(3).Enabled = False
            FMDI.mnuArqOpc(4).Enabled = False
            FMDI.mnuArqOpc(6).Enabled = False
            picSelEmp.Visible = False

            Me.Toolbar.Buttons.Item("EMPRESA").Enabled = False
            stBar.Panels.Item(3).Text = "BLOQUEADO"

            ' Disables every visible form except this one, so the open screens cannot be used
            ' while locked.
            For Each oFrm In Forms6
                If oFrm.Visible = True And oFrm.Name <> Me.Name Then
                    oFrm.Enabled = False
                End If
            Next oFrm

        End If

        ' While a generation process is active, the unlock prompt waits until new input lowers the
        ' idle count. Otherwise the prompt appears on the same tick that locked, and again on each
        ' later tick until a login succeeds.
        If I_ProcGeracaoAtivo > 0 And dIdle >= I_TempoAnterior Then
            Exit Sub
        Else
            Dim oPerfil As CRLgnMgr80.CRPerfil
            ' A successful login may belong to a different user. The HSIS user fields and the
            ' audit user are overwritten before access is re-applied.
            oPerfil = oLogin.CR_LoginInternoFlexivel(HSIS.UsrNome)

            If Not oPerfil Is Nothing Then

                If oPerfil.CR_UserID <> "" Then
                    HSIS.UsrNivel = oPerfil.CR_UserNivel
                    HSIS.UsrNome = oPerfil.CR_UserID
                    HSIS.UsrNomeNivel = oPerfil.CR_UserNomeNivel
                    HSIS.UsrPrivilegioNivel = oPerfil.CR_UserPrivilegioNivel
                    oAudit.CR_aUserID = UCase(HSIS.UsrNome)
                    Call sSetStatus(-1)

                    If CInt(Not D_fVerificaAcesso) Then
                        Call sSetStatus(0)
                    End If


                    FMDI.mnuArqOpc(0).Enabled = True
                    FMDI.mnuArqOpc(3).Enabled = True
                    FMDI.mnuArqOpc(2).Enabled = True
                    FMDI.mnuArqOpc(4).Enabled = True
                    FMDI.mnuArqOpc(6).Enabled = True

                    stBar.Panels.Item(3).Text = "ATIVO"

                    ' Re-enables every form whose Enabled is False, not only the ones the lock
                    ' disabled.
                    For Each oFrm In Forms6
                        If oFrm.Enabled = False Then
                            oFrm.Enabled = True
                        End If
                    Next oFrm

                    I_ModBloqInatRestAcesso = False
                    FMDI.Timer1.Interval = 1000
                    I_TempoAnterior = dIdle

                    Call oAudit.CR_Registra("Módulo desbloqueado")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The toolbar buttons route to the menu handlers. CALENDAR keeps the returned date in
    ''' I_dArgRet.
    ''' </summary>
    Private Sub Toolbar_ButtonClick(ByVal Button As VB6Button) Handles Toolbar.ButtonClick

        Select Case Button.Key
            Case "SAI"
                Call mnuArqOpc_click(6)
            Case "EMPRESA"
                Call mnuArqOpc_click(0)
            Case "CALENDAR"
                MousePointer = vbHourglass
                I_dArgRet = oCalend.CR_GetData("")
                MousePointer = vbDefault
            Case "CALC"
                MousePointer = vbHourglass
                ' Calculator is started only when CR_f76Executando reports that it is not already
                ' running.
                If Not CR_f76Executando("Calculadora") Then
                    Call Shell("calc.exe", vbNormalFocus)
                End If
                MousePointer = vbDefault
            Case "AJUDA"
                Call mnuAjuOpc_click(0)

            Case "GRAVATELA"
                sAbreGravador()

        End Select

    End Sub

    ''' <summary>
    ''' pModo 0 disables and any other value enables. File items 0 and 6 are not touched, so company
    ''' selection and exit stay available.
    ''' </summary>
    Private Sub sSetStatus(ByVal pModo As Short)
        Dim i As Short

        On Error Resume Next

        mnuArqOpc(2).Enabled = Not (pModo = 0)
        mnuArqOpc(3).Enabled = Not (pModo = 0)
        mnuArqOpc(4).Enabled = Not (pModo = 0)


        mnuCadastros.Enabled = Not (pModo = 0)
        mnuAvaliacao.Enabled = Not (pModo = 0)
        mnuRelat.Enabled = Not (pModo = 0)
        mnuCustom.Enabled = Not (pModo = 0)

        ' The loop starts at button 2, so the first toolbar button keeps its current state.
        For i = 2 To Me.Toolbar.Buttons.Count
            Me.Toolbar.Buttons.Item(i).Enabled = Not (pModo = 0)
        Next i

    End Sub
    Private Sub MDIAvalDesemp_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        GetPosMonitor()

    End Sub
    ''' <summary>
    ''' Resizing also refreshes the monitor index and re-applies the background image for the
    ''' current custom ID.
    ''' </summary>
    Private Sub MDIAvalDesemp_Resize() Handles MyBase.Resize
        GetPosMonitor()
        CR_s76SetaImgFundo(HSIS.CustomID)
    End Sub

    ''' <summary>
    ''' Sets FMDINroTela to 1 when there are two or more screens and the window's horizontal center
    ''' lies past the width of the first screen in AllScreens. For example, X = 2000 and width 1600
    ''' give a center of 2800, which is more than 1920, so the index is 1. In every other case it is
    ''' 0.
    ''' </summary>
    Private Sub GetPosMonitor()
        Dim MonArray() As System.Windows.Forms.Screen
        Dim CntScreens As Integer

        MonArray = System.Windows.Forms.Screen.AllScreens
        CntScreens = MonArray.Count()

        If CntScreens >= 2 Then

            If Me.Location.X + (Me.Size.Width \ 2) > System.Windows.Forms.Screen.AllScreens(0).Bounds.Width Then
                FMDINroTela = 1
            Else
                FMDINroTela = 0
            End If

        Else
            FMDINroTela = 0
        End If
    End Sub
End Class
