Option Strict Off
Option Explicit On

Imports CR77LibLogin.HSIS
Imports CR77Lib
Imports CR77LibView

Partial Friend Class f77CadAvaliadorAv
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Raised only by the SELECT toolbar button, just before the form unloads, carrying whatever
    ''' evaluator is in oAval at that moment.
    ''' </summary>
    Public Event Selecao(ByVal oAval As o77AvaliadorAv)

	'--------------------------------------------------------------------------------
	'    VB Form       : f77CadAvaliadorAv
	'--------------------------------------------------------------------------------
	'    Objetivo      : Cadastro de Avaliadores externos
	'--------------------------------------------------------------------------------

    Private oCadAval As o77CadAvaliadorAv = New o77CadAvaliadorAv
    ''' <summary>
    ''' Shared working object: sCarregaGrade uses it as its For Each variable, sCarregaObjeto loads
    ''' the clicked evaluator into it, SALVA and EXCLUI fill it before writing, and Selecao hands it
    ''' to the caller.
    ''' </summary>
    Private oAval As o77AvaliadorAv = New o77AvaliadorAv

    ''' <summary>
    ''' Set in Form_Load from D_DES.D_Priv.AVALIADOR and passed to CR_f76ChecaUsrPriv before every
    ''' edit, include, delete and save.
    ''' </summary>
    Private sUsrPrivInd As String = "" ' 0 ninguem acessa; maior que 1 apenas usuários com maior privilégio; igual a 1 todos acessam
	''' <summary>
	''' True while code itself fills controls (sCarregaGrade, sCarregaObjeto, sLimpaTela), so the
	''' Change and Click handlers do not mark the record as edited or flag a typed password.
	''' </summary>
	Private fLoading As Boolean
	''' <summary>
	''' Chooses between oCadAval.Inclui and oCadAval.Edita in SALVA and picks the audit text; only
	''' INCLUI sets it True.
	''' </summary>
	Private fInclusao As Boolean
	''' <summary>
	''' Set by Exibe and consumed once by sCarregaGrade, which then opens lCodigo for editing and
	''' clears the flag.
	''' </summary>
	Private fModoExibe As Boolean
	''' <summary>
	''' Code of the current evaluator: the next free code after INCLUI, the clicked row's code, or
	''' -1 when a blank grid row is clicked; sCarregaGrade uses it to find the row to reselect.
	''' </summary>
	Private lCodigo As Integer
    ''' <summary>
    ''' A positive value means the evaluator is linked to a person, whose login and e-mail are read
    ''' from that person's record and locked; -1 after an empty selection and 0 after clearing, both
    ''' saved as 0.
    ''' </summary>
    Private lCodPessoa As Integer
    ''' <summary>
    ''' Set only by txSenha_Change outside loading and reset by INCLUI and CANCELA; SALVA sends the
    ''' typed password only when it is True.
    ''' </summary>
    Private fAlterouPwd As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' Every toolbar button press reaches CRTBAR1_Clicado through this handler.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_001, optOrdem_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Only a user click marks the record as edited; clicks caused by loading are skipped through
    ''' fLoading.
    ''' </summary>
    Private Sub chkDesativado_Click() Handles chkDesativado.Click
        If Not fLoading Then
            ' 2221120
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub

    Private Sub chkTrocaSenha_Click() Handles chkTrocaSenha.Click
        If Not fLoading Then
            '2221120
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub

    ''' <summary>
    ''' Reads the code and name from the grid's current row, not from the text boxes, so it acts on
    ''' the highlighted row.
    ''' </summary>
    Private Sub cmdEmpresasVinc_Click() Handles cmdEmpresasVinc.Click
        Dim oframe As f77CadEmpAv = New f77CadEmpAv
        With grGrid
            .Col = 0
            ' A cell showing "0012" gives Val 12 and then Int16 12; an empty cell gives 0.
            oframe.CodAvaliador = CType(Val(.Text), Int16)
            .Col = 1
            oframe.NomeAvaliador = .Text
        End With
        ' Opened modally, so this handler waits until the linked-companies form closes.
        oframe.Show(1, Nothing)
    End Sub


    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        ' Errors from the person selector are shown through oErr.CR_ExibeErros with style 16.
        Call oErr.CR_ExibeErros(CodErro, Descricao, 16S, Onde, Tipo)
    End Sub

    ''' <summary>
    ''' Status True means a person was picked: name, login and e-mail come from the person record
    ''' and those fields are locked. False unlinks the evaluator and unlocks them for manual entry.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        If Status Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            txNomeAvaliador.Text = CRMATR1.CR_oNomePessoa
            ' When the user picks a person, fLoading is False, so each change to txSenha here runs
            ' txSenha_Change and sets fAlterouPwd; SALVA then stores the password shown.
            txSenha.Text = ""
            Me.txUsuario.Text = Me.fGetAcessoPortal(Me.lCodPessoa) & ""
            txEmail.Text = CR77Lib.oModObj.CR_f77BuscaEmail(Me.lCodPessoa) & ""
            If Me.txUsuario.Text <> "" Then
                'A senha de avaliadores que são pessoa integrada com o RH é cadastrada para o login HSIS sempre como "123456"
                txSenha.Text = "123456"
            End If
            txUsuario.Enabled = False
            txSenha.Enabled = False
            txEmail.Enabled = False
            chkTrocaSenha.Enabled = False
        Else
            ' Any non-positive value is saved as 0 by SALVA, so -1 here is stored as not linked.
            lCodPessoa = -1
            txUsuario.Text = ""
            txSenha.Text = ""
            txEmail.Text = ""
            txUsuario.Enabled = True
            txSenha.Enabled = True
            txEmail.Enabled = True
            chkTrocaSenha.Enabled = True
        End If
        ' Skipped while fLoading is set, so a load alone does not mark the record as edited.
        If Not fLoading Then
            '2221120
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub

    ''' <summary>
    ''' Looks up pesUserID in PESSOA_PESS for the given person and returns it as text. A missing row
    ''' or blank value returns "" after an information message; a database error is reported and
    ''' also returns "".
    ''' </summary>
    Private Function fGetAcessoPortal(ByVal pCodPessoa As Integer) As String
        Dim sSQL As String = ""
        Dim Rst As ADODB.Recordset
        Dim lAcesso As String = ""

        On Error GoTo L1

        lAcesso = ""

        sSQL = "SELECT peslogin, pesUserID FROM PESSOA_PESS "
        ' pCodPessoa is an Integer, so the SQL receives a plain number such as "WHERE pesCodPessoa
        ' = 57".
        sSQL = sSQL & " WHERE pesCodPessoa = " & pCodPessoa
        Rst = BDConexao.Execute(sSQL)

        If Not Rst.EOF Then
            ' Concatenating with "" turns a database Null into an empty string.
            lAcesso = "" & Rst.Fields("pesUserId").Value
        End If

        If Trim(lAcesso) = "" Then
            VBLibrary.VB6Methods.MsgBox6("Usuário não tem acesso ao portal cadastrado! Revise o cadastro deste colaborador.", MsgBoxStyle.Information, "Aviso")
        End If

        fGetAcessoPortal = lAcesso & ""
L0:
        ' L0 runs both after success and after the error path resumes here; if Execute itself
        ' failed, Rst is still Nothing and is not closed.
        If Not Rst Is Nothing Then Rst.Close()
        Rst = Nothing
        Exit Function
L1:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "fGetAcessoPortal")
        fGetAcessoPortal = ""
        Resume L0

    End Function

    ''' <summary>
    ''' Toolbar of the register. New evaluators take the next code. A password is written only when
    ''' it was typed (or set for a linked employee), so editing keeps the stored one. Saving,
    ''' deleting and cancelling end in Cancel, which clears the screen and reloads the grid.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
        ' Any error jumps to L_Erro, which shows the message and resumes at L_Fim so the hourglass
        ' pointer is restored.
        On Error GoTo L_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SELECT"
                ' The evaluator passed is whatever oAval last held, either a clicked row or the
                ' last row read by sCarregaGrade.
                RaiseEvent Selecao(oAval)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                ' Only switches to the edit tab; the fields were already filled when a grid row
                ' was clicked.
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                CRTBAR1.CR_SetBarra("2112110")
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                Call sLimpaTela()
                fInclusao = True
                fAlterouPwd = False
                ' 0 marks a new evaluator as not linked to a person until the selector answers.
                lCodPessoa = 0
                ' The code from Proximo is shown in txCodAvaliador, and SALVA reads it back from
                ' there with Val.
                lCodigo = oCadAval.Proximo()
                txCodAvaliador.Text = CStr(lCodigo)
                CRTBAR1.CR_SetBarra("2222120")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' Deletion stops when any ADC_FICHA_TAB row uses this code; Val strips the
                ' padding, so "0012" becomes 12.
                If oModObj.CR_fNaoPodeExcluir("SELECT CodAvaliador FROM ADC_FICHA_TAB WHERE CodAvaliador = " & CStr(Val(txCodAvaliador.Text)), "Fichas Tabuladas") Then Exit Sub
                ' Answering No cancels as well, which clears the screen and reloads the grid.
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If
                oAval.CodAvaliador = Val(txCodAvaliador.Text)
                oCadAval.Exclui(oAval)
                oAudit.CR_Registra("Cad. Avaliadores/Exclui/Código: " & txCodAvaliador.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' Name and portal login are both required; either check leaves the form unchanged
                ' and unsaved.
                If Trim(txNomeAvaliador.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta nome do Avaliador!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                ' The evaluator enters the portal with this login.
                If Trim(txUsuario.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta usuário de acesso ao portal!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oAval
                    .CodAvaliador = Val(txCodAvaliador.Text)
                    .NomeAvaliador = txNomeAvaliador.Text
                    ' For example, -1 left by an empty person selection is stored as 0.
                    .CodPessoa = If(lCodPessoa > 0, lCodPessoa, 0)
                    .Usuario = txUsuario.Text
                    ' When no password was typed, Pwd and PwdTemp both get "".
                    .Pwd = If(fAlterouPwd, txSenha.Text, "")
                    .PwdTemp = .Pwd
                    .Email = txEmail.Text
                    ' Checkbox values are stored as they are; the grid later shows "Não" when
                    ' Desativado is 1.
                    .TrocaSenhaProxAc = chkTrocaSenha.Value
                    .Desativado = chkDesativado.Value
                End With
                If fInclusao Then
                    oCadAval.Inclui(oAval)
                Else
                    oCadAval.Edita(oAval)
                End If
                oAudit.CR_Registra("Cad. Avaliadores/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & txCodAvaliador.Text)
                ' Pressing Cancela afterwards reloads the grid, so the saved row appears with its
                ' new values.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "CANCELA"
                Call sLimpaTela()
                fInclusao = False
                fAlterouPwd = False
                lCodPessoa = 0
                ' Leaving the edit tab makes SSTab1_Click press Cancela again, which the toolbar
                ' ignores while this click runs.
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                ' Back to the list state; only the grid tab stays usable until a row is chosen or
                ' Novo is pressed.
                CRTBAR1.CR_SetBarra("1222220")
                Call sCarregaGrade()
        End Select

L_Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L_Erro:
        D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume L_Fim
    End Sub

    ''' <summary>
    ''' Prepares the form: hides the edit tab, reads the privilege, checks the table, hands the
    ''' shared connection to oCadAval and oAudit, sets up the person selector, and writes the grid
    ''' header row.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        On Error GoTo L_Erro

        Me.Icon = FMDI.Icon
        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False
        sUsrPrivInd = D_DES.D_Priv.AVALIADOR

        'Verificar se a tabela 'ADC_AVALIADOR' existe
        If Not oModObj.CR_f77ExisteColunaTabela("ADC_AVALIADOR", "*") Then
            VBLibrary.VB6Methods.MsgBox6("Tabela não encontrada. Rode o serviço 743 para criação da mesma!", MsgBoxStyle.Critical, "Aviso")
            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub
        End If

        With oCadAval
            .BDClasse = BDClasse
            .BDConexao = BDConexao
        End With
        With oAudit
            .CR_iClasseBD = BDClasse
            .CR_iConexao = BDConexao
        End With

        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crEnumTpCadastroColaborador
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crEnumTpPessoaNaoDefinido
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crEnumTodosAtivos
            .PermiteSelecao = True
        End With

        Dim fOK As Boolean = CRLibMatric.CR_fStartMATRIC(CRMATR1)
        With grGrid
            ' Row 0 is the header; data rows start at 1 and hold code, name and active flag.
            .Cols = 3
            .Row = 0
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(0) = 1000
            .Text = "Código"
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 4500
            .Text = "Nome do Avaliador"
            .Col = 2
            .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(2) = 950
            .Text = "Ativo"
        End With

        Exit Sub

L_Erro:
        ' The error is shown under the label "Carrega" and the sub ends without resuming.
        D_DES.J_sExibeMsg(Err, "Carrega")


    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors while releasing the objects are ignored so the unload goes through.
        On Error Resume Next
        oCadAval = Nothing
        oAval = Nothing


    End Sub

    ''' <summary>
    ''' Padding rows have an empty code cell, and clicking one presses Novo. Any other row loads
    ''' that evaluator into the fields without changing tab.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click

        With grGrid
            .Col = 0
            If .Text = "" Then
                lCodigo = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEnumTBBotaoNovo)
            Else
                ' CShort turns the padded text back into a number, for example "0012" into 12.
                lCodigo = CShort(.Text)
                txCodAvaliador.Text = CStr(lCodigo)
                sCarregaObjeto()
                CRTBAR1.CR_SetBarra("2112110")
                'Força que seja destacada a linha em toda a sua extensão, conforme padrão do grid do HSIS
                .ColSel = .Cols - 1
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same as grGrid_Click, except that a filled row also presses the toolbar's Altera button.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick

        With grGrid
            .Col = 0
            If .Text = "" Then
                lCodigo = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEnumTBBotaoNovo)
            Else
                lCodigo = CShort(.Text)
                txCodAvaliador.Text = CStr(lCodigo)
                sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEnumTBBotaoAltera)
                'Força que seja destacada a linha em toda a sua extensão, conforme padrão do grid do HSIS
                .ColSel = .Cols - 1
            End If
        End With

    End Sub

    ''' <summary>
    ''' Reloads the grid whenever the sort option changes, using the order read in sCarregaGrade.
    ''' </summary>
    Private Sub optOrdem_Click(ByRef Index As Short)

        Call sCarregaGrade()

    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        ' Runs only when the user leaves the edit tab (index 1).
        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEnumTBBotaoNovo)
        End If

    End Sub

    Private Sub txEmail_Change() Handles txEmail.Change
        If Not fLoading Then
            ' 2221120
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub

    Private Sub txNomeAvaliador_Change() Handles txNomeAvaliador.Change
        If Not fLoading Then
            '2221120
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub

	''' <summary>
	''' Entry point for callers. With ModoSelecao True the toolbar allows selection, and a positive
	''' pCodigo makes sCarregaGrade open that evaluator for editing. The modal Show blocks until the
	''' form unloads.
	''' </summary>
	Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        '1222220
        CRTBAR1.CR_SetBarra("1222220")

        fModoExibe = ModoSelecao
        lCodigo = pCodigo

        Call sCarregaGrade()

        Me.Show(1, Nothing)

    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)

        CRTBAR1.CR_MostraTitulo(Mostra)

    End Sub

	''' <summary>
	''' Rebuilds the grid from oCadAval. Rows are first sized to fill the grid's height (Height /
	''' 230), for example 4600 / 230 = 20 rows, the header plus 19 blank ones. The grid only grows
	''' when there are more evaluators, and blank rows act as the Novo target for clicks.
	''' </summary>
	Private Sub sCarregaGrade()

		Dim iLinhaSel As Short
		Dim iLinha As Short

		On Error GoTo L_Erro
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True

		With grGrid
			.Rows = 1
			.Rows = .Height / 230
		End With

		iLinha = 0
		grGrid.Redraw = False

		With oCadAval

            ' Sorts by order 1 when optOrdem(1) is selected, otherwise by order 0.
            .OrdemSet = If(optOrdem(1).Value, 1, 0)
            ' Carrega(0) fills .Avaliadores for the list; sCarregaObjeto passes one evaluator's
            ' code instead.
            .Carrega(0)
			' The loop variable is the field oAval, so after the loop it holds the last evaluator
			' listed.
			For Each oAval In .Avaliadores
				iLinha = iLinha + 1
                With grGrid
                    If iLinha > .Rows - 1 Then .Rows = iLinha + 1
                    .Row = iLinha
                    .Col = 0
                    ' "000#" pads the code to four digits, so 12 shows as "0012".
                    .Text = VBLibrary.VB6Methods.Format6(oAval.CodAvaliador, "000#", 0, 0)

                    ' Remembers the row of lCodigo for reselection; if no row matches, iLinhaSel
                    ' stays 0.
                    If lCodigo = oAval.CodAvaliador Then iLinhaSel = iLinha

                    .Col = 1
                    .Text = oAval.NomeAvaliador
                    .Col = 2
                    .Text = If(oAval.Desativado = 1, "Não", "Sim")
                End With
				' Lets the window process messages after each row while a long list loads.
				Call VBLibrary.VB6Methods.DoEvents6()
			Next

		End With

		If iLinha > 0 Then
			SSTab1.Enabled = True
			' Only the first load after Exibe opens the requested evaluator; fModoExibe is cleared
			' afterwards.
			If fModoExibe And (lCodigo > 0) Then
				txCodAvaliador.Text = CStr(lCodigo)
				Call sCarregaObjeto()
				grGrid.Row = iLinhaSel
				grGrid.Col = 0
				grGrid.ColSel = grGrid.Cols - 1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEnumTBBotaoAltera)
				fModoExibe = False
			End If
		End If

L_Exibe: 
		' Both the normal path and the error path end here, so fLoading, Redraw and the pointer
		' are restored.
		fLoading = False
		grGrid.Redraw = True
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

L_Erro: 
        D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume L_Exibe
    End Sub

	''' <summary>
	''' Loads the evaluator whose code is in txCodAvaliador and fills the fields from it. Linked
	''' evaluators get login and e-mail from the person record with those fields locked; others get
	''' the stored login, password and e-mail.
	''' </summary>
	Private Sub sCarregaObjeto()

		On Error GoTo L_Erro
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True

		With oCadAval
            ' Prefixing "0" makes an empty box load code 0 and leaves "0012" as 12 ("00012").
            .Carrega(CInt(0 & Me.txCodAvaliador.Text))
            If Not .Avaliadores Is Nothing Then

                ' Only the first item of the loaded collection is used.
                oAval = .Item(1)
                With oAval
                    lCodigo = .CodAvaliador
                    txNomeAvaliador.Text = .NomeAvaliador

                    lCodPessoa = .CodPessoa
                    If lCodPessoa > 0 Then
                        ' Shows the linked person in the selector while fLoading is still True.
                        Me.CRMATR1.CR_SetPessoa(lCodPessoa)
                        'Busca o usuário HSIS deste colaborador, já que este não pode ser alterado:
                        Me.txUsuario.Text = Me.fGetAcessoPortal(Me.lCodPessoa) & ""
                        If Me.txUsuario.Text <> "" Then
                            'A senha de avaliadores que são pessoa integrada com o RH é cadastrada para o login HSIS sempre como "123456"
                            txSenha.Text = "123456"
                        End If
                        txUsuario.Enabled = False
                        txSenha.Enabled = False
                        txEmail.Enabled = False
                        chkTrocaSenha.Enabled = False
                        txEmail.ToolTipText = "O e-mail deste avaliador é alterado pelo Registro de Pessoal"
                        txUsuario.ToolTipText = "O acesso deste avaliador é alterado pelo Registro de Pessoal"
                        'Busca o e-mail do colaborador, já que este não pode ser alterado:
                        txEmail.Text = CR77Lib.oModObj.CR_f77BuscaEmail(Me.lCodPessoa) & ""
                    Else
                        txUsuario.Enabled = True
                        txSenha.Enabled = True
                        txEmail.Enabled = True
                        chkTrocaSenha.Enabled = True
                        txUsuario.ToolTipText = ""
                        txUsuario.Text = .Usuario
                        ' Filled under fLoading, so fAlterouPwd stays False and an untouched
                        ' password is not sent on save.
                        txSenha.Text = .Pwd
                        txEmail.Text = .Email
                    End If

                    chkTrocaSenha.Value = .TrocaSenhaProxAc
                    chkDesativado.Value = .Desativado

                End With

            End If
		End With

L_Fim:
		fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

L_Erro:
		D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
		Resume L_Fim
	End Sub

	''' <summary>
	''' Clears every field and the person selector under fLoading. fInclusao, fAlterouPwd and
	''' lCodPessoa are reset by the callers, not here.
	''' </summary>
	Private Sub sLimpaTela()

		' Objetivo : Inicializar o form

		On Error GoTo L_Erro
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		fLoading = True

        txCodAvaliador.Text = ""
        txNomeAvaliador.Text = ""

        txUsuario.Text = ""
        txSenha.Text = ""

        txEmail.Text = ""

        chkDesativado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        chkTrocaSenha.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        CRMATR1.CR_Reset()
L_Fim: 
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
L_Erro: 
        D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume L_Fim
    End Sub

    Private Sub txSenha_Change() Handles txSenha.Change
        If Not fLoading Then
            ' 2221120
            CRTBAR1.CR_SetBarra("2221120")
            ' Any user edit of the password, including clearing it, marks it to be saved.
            fAlterouPwd = True
        End If
    End Sub

    Private Sub txUsuario_Change() Handles txUsuario.Change
        If Not fLoading Then
            ' 2221120
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub

	''' <summary>
	''' Only typed keys are converted, for example 97 ('a') becomes 65 ('A'); text loaded by code
	''' keeps its case.
	''' </summary>
	Private Sub txUsuario_KeyPress(ByRef KeyAscii As Short) Handles txUsuario.KeyPress

		' Objetivo : transforma tec minusculas em maisculas

		KeyAscii = Asc(UCase(VBLibrary.VB6VariantMethods.Chr6(KeyAscii)))

	End Sub

End Class
