' Maintains a register of competencies, or of goals when the sheet type is 2. A grid lists codes
' and names, and a second tab edits one record. Exibe sets the mode and fills the grid through
' sCarregaGrade. Clicks on the grid load a record into the fields through sCarregaObjeto, and
' CRTBAR1_Clicado saves, deletes, prints or clears through oCadComp. The fLoading flag is shared
' by every fill routine and every change handler, so fields filled by code do not mark the record
' as edited.
Imports VBLibrary
Friend Class f77CadCompet
    Inherits VB6Form
    ''' <summary>
    ''' Raised only by the SELECT button, with the record held in oComp, just before the form
    ''' unloads.
    ''' </summary>
    Public Event Selecao(ByVal oComp As o77Compet)

    ''' <summary>
    ''' Declared WithEvents so that a group chosen in that window arrives in
    ''' fCadGrupoEscalasAv_Selecao; each new instance from cmdPL_Click takes over that handler.
    ''' </summary>
    Private WithEvents fCadGrupoEscalasAv As F77CadGrupoEscalasAv
    Private oCadGrupoEscalasAv As New o77CadGrupoEscalasAv
    Private oGrupoEscalasAv As New o77GrupoEscalasAv

    Private oCadComp As New o77CadCompet
    Private oComp As New o77Compet
    Private oCadParam As New o77CadParam
    ''' <summary>
    ''' Privilege key set in Form_Load and passed to every privilege check on the toolbar.
    ''' </summary>
    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' True while code fills controls; the change handlers, the tab click and the person response
    ''' return early while it is set.
    ''' </summary>
    Private fLoading As Boolean
    ''' <summary>
    ''' Chooses between Inclui and Edita on save; INCLUI sets it, and EDITA and CANCELA clear it.
    ''' </summary>
    Private fInclusao As Boolean
    ''' <summary>
    ''' Makes the first grid load open sCodCompet for editing, then is cleared so that later reloads
    ''' do not repeat this.
    ''' </summary>
    Private fModoExibe As Boolean
    Private sCodCompet As String = ""
    Private sCodGrupoEscala As String = ""

    ''' <summary>
    ''' Person chosen in the selector, or 0 when none is chosen; it is stored only when the portal
    ''' box is checked.
    ''' </summary>
    Private lCodPessoa As Integer
    ''' <summary>
    ''' Sheet type from Exibe; 2 keeps the goal-only controls (edition, portal, linked person) and
    ''' any other value hides them.
    ''' </summary>
    Private mTipoFicha As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub chkExibePortal_Click() Handles chkExibePortal.Click
        If fLoading Then
            Exit Sub
        End If

        ' The same toolbar pattern is set by every change handler and marks the record as edited.
        Me.CRTBAR1.CR_SetBarra("2221121")
        ' Checking the box unlocks the person selector and shows the edition field only where
        ' ADC_COMPETENCIA has an Edicao column; unchecking it resets and locks the selector.
        If Me.chkExibePortal.Value = 1 Then
            Me.CRMATR1.CR_iBloqueado = False

            If CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_COMPETENCIA", "Edicao") Then
                Me.lblEdicao.Visible = True
                Me.txEdicao.Visible = True
            End If
        Else
            Me.CRMATR1.CR_Reset()
            Me.CRMATR1.CR_iBloqueado = True
            ' In goal mode the edition field stays visible whether or not the box is checked.
            If Me.mTipoFicha <> 2 Then
                Me.lblEdicao.Visible = False
                Me.txEdicao.Visible = False
            End If
        End If

    End Sub

    Private Sub cmdItens_Click() Handles cmdItens.Click
        ' Opens the item register for the record on screen, passing its code, name, sheet type and
        ' edition; the button is enabled only after a record is picked in the grid.
        VB6Methods.Load6(f77CadItemCompet)
        f77CadItemCompet.Exibe(False, "", Me.txCodCompetencia.Text, Me.txDenominacao.Text, Me.mTipoFicha, Me.txEdicao.Text)
    End Sub

    Private Sub cmdPL_Click() Handles cmdPL.Click
        ' A fresh selector is made each time and opened in selection mode.
        fCadGrupoEscalasAv = New F77CadGrupoEscalasAv
        VB6Methods.Load6(fCadGrupoEscalasAv)
        fCadGrupoEscalasAv.Exibe(True, "")
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Call CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbOKOnly + vbCritical, Onde, Tipo)
    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        ' The person code is kept before the fLoading check, so a person set while a record loads
        ' still reaches lCodPessoa; only user changes mark the toolbar.
        If Status Then
            Me.lCodPessoa = Me.CRMATR1.CR_oCodPessoa
        Else
            Me.lCodPessoa = 0
        End If

        If fLoading Then
            Exit Sub
        End If

        Me.CRTBAR1.CR_SetBarra("2221121")
    End Sub

    Private Sub fCadGrupoEscalasAv_Selecao(ByVal pCodGrupoEsc As o77GrupoEscalasAv) Handles fCadGrupoEscalasAv.Selecao
        ' A null group code becomes an empty string; writing it to txCodGrupoEscalas fires that
        ' field's change handler, which marks the record as edited.
        Me.sCodGrupoEscala = If(pCodGrupoEsc.CodGrupo, "")
        Me.txCodGrupoEscalas.Text = Me.sCodGrupoEscala
        Me.lblGrupoEscalas.Caption = pCodGrupoEsc.Descricao
    End Sub

    ''' <summary>
    ''' Toolbar of the register. A new code is typed, starting from the next number when every code
    ''' is numeric, and stays fixed while editing. Saving, deleting and cancelling all end in
    ''' Cancel, which clears the screen and reloads the grid.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
        Dim sSQL As String
        Dim oReport As CRRelMgr80.CRGerenciadorRelatorios

        ' Any error shows a message and resumes at the exit label, which restores the mouse
        ' pointer that SALVA sets to the hourglass.
        On Error GoTo Erro_CRTBAR1_Clicado

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "SELECT"
                ' oComp holds the record last loaded by sCarregaObjeto, or else the last row read
                ' by sCarregaGrade.
                RaiseEvent Selecao(Me.oComp)
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                Me.fInclusao = False
                ' The code is the record's key and cannot be changed during an edit.
                Me.txCodCompetencia.Enabled = False
                ' The employee link can be changed only while the goal is shown in the portal.
                Me.CRMATR1.CR_iBloqueado = (Me.chkExibePortal.Value <> 1)
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabCaption(1) = "Edição"
                Me.SSTab1.TabEnabled(1) = True
                Me.CRTBAR1.CR_SetBarra("2112111")
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                Call sLimpaTela()
                Me.fInclusao = True
                Me.fLoading = True
                ' The proposed code comes from fCodCompetNumerica and is set under fLoading like
                ' the other fills; the field stays enabled so the user can type another code.
                Me.txCodCompetencia.Text = Me.oCadComp.fCodCompetNumerica()
                Me.fLoading = False
                Me.txCodCompetencia.Enabled = True
                ' A new record starts with the person selector locked until the portal box is
                ' checked.
                Me.CRMATR1.CR_iBloqueado = True
                Me.CRTBAR1.CR_SetBarra("2222121")
                Me.SSTab1.Enabled = True
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabEnabled(1) = True
                Me.SSTab1.TabCaption(1) = "Inclusão"
                ' Items can be opened only once the competency is saved.
                Me.cmdItens.Enabled = False
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' Single quotes in the code are doubled so the value stays one SQL literal; the
                ' same WHERE clause feeds both dependency checks.
                sSQL = " WHERE CodCompetencia = '" & Replace(Me.txCodCompetencia.Text, "'", "''") & "'"
                ' Deletion stops when CR_fNaoPodeExcluir returns True for either query, which look
                ' at model sheet details and at items carrying this code.
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT CodCompetencia FROM ADC_PARAM_DET" & sSQL, "Ficha de Avaliação Modelo") Then Exit Sub
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT CodCompetencia FROM ADC_COMPETENCIA_ITEM" & sSQL, "Itens de Avaliação") Then Exit Sub
                ' Answering No goes through Cancel and leaves the record unchanged.
                If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If
                ' Only the code of oComp is set before Exclui.
                Me.oComp.CodCompetencia = Me.txCodCompetencia.Text
                Me.oCadComp.Exclui(Me.oComp)
                CR77Lib.oAudit.CR_Registra("Cad.Competencias/Exclui/Código: " & Me.txCodCompetencia.Text)
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' Required fields are checked in order, and the first blank one stops the save;
                ' text made only of spaces counts as blank.
                If Trim(Me.txCodCompetencia.Text) = "" Then
                    VB6Methods.MsgBox6("Falta código da Competência!", vbCritical, "Crítica")
                    Exit Sub
                End If
                If Trim(Me.txDenominacao.Text) = "" Then
                    VB6Methods.MsgBox6("Falta nome da Competência!", vbCritical, "Crítica")
                    Exit Sub
                End If
                If Trim(Me.txDescricao.Text) = "" Then
                    VB6Methods.MsgBox6("Falta descrição da Competência!", vbCritical, "Crítica")
                    Exit Sub
                End If
                ' A goal shown in the portal belongs to an edition, whose sheets list it.
                If Me.txEdicao.Visible And Trim(Me.txEdicao.Text) = "" Then
                    VB6Methods.MsgBox6("Falta edição da Meta!", vbCritical, "Crítica")
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With Me.oComp
                    .CodCompetencia = Trim(Me.txCodCompetencia.Text)
                    .Denominacao = Me.txDenominacao.Text
                    ' Six slices of 250 characters, as sCarregaObjeto joins them.
                    .Descricao01 = Mid(Me.txDescricao.Text, 1, 250)
                    .Descricao02 = Mid(Me.txDescricao.Text, 251, 250)
                    .Descricao03 = Mid(Me.txDescricao.Text, 501, 250)
                    .Descricao04 = Mid(Me.txDescricao.Text, 751, 250)
                    .Descricao05 = Mid(Me.txDescricao.Text, 1001, 250)
                    ' Text beyond 1500 characters is not stored; a 600-character text fills slices
                    ' 01 to 03 (250, 250 and 100 characters) and leaves 04 to 06 empty, since Mid
                    ' past the end returns an empty string.
                    .Descricao06 = Mid(Me.txDescricao.Text, 1251, 250)
                    .CodGrupoEscalas = Me.txCodGrupoEscalas.Text
                    .ExibePortal = Me.chkExibePortal.Value
                    ' For example, with the portal box unchecked and lCodPessoa at 57, the value
                    ' stored is 0.
                    .CodPessoaVinculada = If(.ExibePortal = 1 And Me.lCodPessoa > 0, Me.lCodPessoa, 0)
                    .Edicao = Me.txEdicao.Text
                End With
                If Me.fInclusao Then
                    Me.oCadComp.Inclui(Me.oComp)
                Else
                    Me.oCadComp.Edita(Me.oComp)
                End If
                ' The audit entry uses the trimmed code held in oComp, not the raw field.
                CR77Lib.oAudit.CR_Registra("Cad.Competencias/" & If(Me.fInclusao, "Inclui/", "Edita/") & "Código: " & Me.oComp.CodCompetencia)
                ' Ending in Cancel clears the screen and reloads the grid, so a new or changed
                ' record shows in the list.
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "CANCELA"
                Call sLimpaTela()
                Me.fInclusao = False
                Me.cmdItens.Enabled = False
                Me.CRTBAR1.CR_SetBarra("1222221")
                ' fLoading keeps SSTab1_Click from pressing a button on leaving the edit tab.
                Me.fLoading = True
                Me.SSTab1.Tab = 0
                Me.fLoading = False
                Me.SSTab1.TabCaption(1) = "..."
                Me.SSTab1.TabEnabled(1) = False
                Call sCarregaGrade()
            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(Me.sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                oReport = New CRRelMgr80.CRGerenciadorRelatorios
                CRRelMgr80.CR77LibRelats.CR_s77SetRPreviewDim(oReport, Me.lblTitulo.Caption)
                With oReport
                    ' The report logs on with the session's data source and credentials, and
                    ' receives the company name as a formula with its quotes doubled.
                    .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                    .SetFormula("NomEmpr = '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("adcCompet_o.rpt", True, 0)
                    ' With a competency on screen only it is printed; otherwise the whole register.
                    .SelectionFormula = If(Me.txCodCompetencia.Text <> "", "{ADC_COMPETENCIA.CodCompetencia} = '" & Me.txCodCompetencia.Text & "'", "")
                    ' When Action(1) fails, the report's own error code and message are shown.
                    If Not .Action(1) Then CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                End With
        End Select

Saida_CRTBAR1_Clicado:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_CRTBAR1_Clicado:
        Call D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume Saida_CRTBAR1_Clicado
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Call CR77Lib.CR_s77SetLeftPos(Me, 0)
        ' Setup runs under fLoading so that initialising controls does not mark the record as
        ' edited.
        Me.fLoading = True

        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaption(1) = "..."
        Me.SSTab1.TabEnabled(1) = False

        Me.sUsrPrivInd = D_DES.D_Priv.Compet

        ' Each register object and the audit log take the session's database class and connection.
        With Me.oCadComp
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With

        With Me.oCadParam
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With

        With CR77Lib.oAudit
            .CR_iClasseBD = CR77LibLogin.HSIS.BDClasse
            .CR_iConexao = CR77LibLogin.HSIS.BDConexao
        End With

        With Me.oCadGrupoEscalasAv
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With

        ' A selector is created here too, so the WithEvents field is set before the button is
        ' used; cmdPL_Click replaces it.
        Me.fCadGrupoEscalasAv = New F77CadGrupoEscalasAv
        Me.lblGrupoEscalas.Caption = ""

        ' The person selector is set to list every person type and situation and to allow
        ' selection, then it is started on CRMATR1.
        With CRLibMatric.MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crCadaNenhum
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crPesoTodas
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crSituTodas
            .PermiteSelecao = True
        End With
        Call CRLibMatric.CR_fStartMATRIC(Me.CRMATR1)

        Me.fLoading = False
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors during unload are ignored, so a failure while closing the item register does not
        ' stop this form from closing.
        On Error Resume Next

        VB6Methods.Unload6(f77CadItemCompet)

        oCadComp = Nothing
        oComp = Nothing
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click

        With Me.grGrid

            ' Column 0 holds the code; an empty cell belongs to a blank filler row, and clicking
            ' it switches to inclusion.
            .Col = 0
            If .Text = "" Then
                Me.cmdItens.Enabled = False
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBINCLUIR)
                Exit Sub
            Else
                Me.txCodCompetencia.Text = .Text
                Me.cmdItens.Enabled = True
            End If

            Call sCarregaObjeto()

            ' Loading from the grid only shows the record: the selector stays locked and the
            ' toolbar shows a viewed record until EDITA.
            Me.CRMATR1.CR_iBloqueado = True
            Me.CRTBAR1.CR_SetBarra("2112111")

            ' Extending the selection to the last column highlights the whole row.
            .ColSel = .Cols - 1

        End With

    End Sub

    ''' <summary>
    ''' A double-click loads the record and goes straight to editing through the ALTERAR button.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With Me.grGrid
            .Col = 0
            If .Text = "" Then
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBINCLUIR)
            Else

                Me.txCodCompetencia.Text = .Text
                Call sCarregaObjeto()

                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBALTERAR)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Has no Handles clause here; when called outside a load, it marks the record as edited.
    ''' </summary>
    Private Sub optTipo_Click(ByRef Index As Short)
        If fLoading Then
            Exit Sub
        End If

        Me.CRTBAR1.CR_SetBarra("2221121")

    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Only the user leaving tab 1 triggers this, and it presses INCLUIR; code that switches
        ' tabs sets fLoading to avoid that.
        If fLoading Or PreviousTab <> 1 Then
            Exit Sub
        End If

        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBINCLUIR)
    End Sub

    Private Sub txCodGrupoEscalas_Change() Handles txCodGrupoEscalas.Change
        If Me.fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBarra("2221121")
    End Sub

    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If Me.fLoading Then
            Exit Sub
        End If

        Me.CRTBAR1.CR_SetBarra("2221121")
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        If Me.fLoading Then
            Exit Sub
        End If

        Me.CRTBAR1.CR_SetBarra("2221121")
    End Sub

    ''' <summary>
    ''' The selection mode, the code to open and the sheet type are stored before sCarregaGrade
    ''' runs, because the grid load reads all three.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As String, ByVal pTipoFicha As Short)
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        Me.CRTBAR1.CR_ModeloNovo = True
        Me.CRTBAR1.CR_PermiteSelecao = ModoSelecao
        Me.CRTBAR1.CR_SetBarra("1222221")

        Me.fModoExibe = ModoSelecao
        Me.sCodCompet = pCodigo
        Me.mTipoFicha = pTipoFicha

        ' Any type other than 2 hides every goal-only control and clears the edition and the
        ' portal box, so these save as empty and unchecked.
        If Me.mTipoFicha <> 2 Then
            Me.lblTitulo.Caption = "Competências/Potencial de Crescimento"
            Me.lblSubtitulo.Caption = "Permite cadastrar as Competências e Potencial de Crescimento."

            Me.lblEdicao.Visible = False
            Me.txEdicao.Text = ""
            Me.txEdicao.Visible = False
            Me.chkExibePortal.Value = VBRUN.CheckBoxConstants.vbUnchecked
            Me.chkExibePortal.Visible = False
            Me.CRMATR1.Visible = False
            Me.lblVincColabEsp.Visible = False
            Me.lblNotasMeta.Visible = False
        Else
            Me.lblTitulo.Caption = "Metas"
            Me.lblSubtitulo.Caption = "Permite cadastrar as Metas."
        End If


        ' Two columns, code and name; the name takes the remaining width, so a grid 5000 wide
        ' gives 5000 - 1300 - 120 = 3580.
        With Me.grGrid
            .Cols = 2
            .Row = 0
            .Col = 0
            .ColAlignment(0) = 7
            .ColWidth(0) = 1300
            .Text = "Cód."

            .Col = 1
            .ColAlignment(1) = 2
            .ColWidth(1) = .Width - .ColWidth(0) - 120
            .Text = "Denominação"
        End With


        Call sCarregaGrade()
        Me.Show()
    End Sub
    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        Me.CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub
    Private Sub sCarregaGrade()
        Dim i As Short, iLinha As Short

        On Error GoTo Erro_Carga

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.fLoading = True

        With Me.grGrid
            ' Cutting to one row drops the old data, then blank rows pad the grid to its height; a
            ' height of 2300 gives 2300 / 230 = 10 rows, the header plus nine blank rows.
            .Rows = 1
            .Rows = .Height / 230
        End With

        i = 0
        With Me.oCadComp
            ' An empty code loads every record of the sheet type.
            .Carrega("", Me.mTipoFicha)
            ' The loop variable is the oComp field itself, so after the loop the field holds the
            ' last record read.
            For Each oComp In .Competencias

                i = i + 1
                With Me.grGrid
                    ' Rows grow one at a time once the records outnumber the blank rows.
                    If i > .Rows - 1 Then
                        .Rows = i + 1
                    End If

                    .Row = i
                    .Col = 0
                    .Text = Me.oComp.CodCompetencia
                    ' Remembers the row of the code passed to Exibe; if no record matches, iLinha
                    ' stays 0, the header row.
                    If Me.sCodCompet = Me.oComp.CodCompetencia Then
                        iLinha = i
                    End If

                    .Col = 1
                    .Text = Me.oComp.Denominacao
                End With

                ' Lets the window process messages between rows during a long load.
                VB6Methods.DoEvents6()
            Next
        End With
        If i > 0 Then
            Me.SSTab1.Enabled = True
            ' Preselection happens only on the first load; clearing fModoExibe stops the reload
            ' after Cancel from reopening the record.
            If Me.fModoExibe And Me.sCodCompet <> "" Then
                Me.txCodCompetencia.Text = Me.sCodCompet
                ' sCarregaObjeto ends by clearing fLoading, so the rest of this block runs with
                ' the change handlers active.
                Call sCarregaObjeto()
                Me.grGrid.Row = iLinha
                Me.grGrid.Col = 0
                Me.grGrid.ColSel = Me.grGrid.Cols - 1
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBALTERAR)
                Me.fModoExibe = False
            End If
        End If

Final:
        Me.fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
Erro_Carga:
        Call D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume Final
    End Sub
    Private Sub sCarregaObjeto()
        On Error GoTo Erro_Carga

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Me.fLoading = True

        'Passa as informações do Banco de Dados para o Objeto:
        With Me.oCadComp
            ' Reloads the register filtered to the code on screen and takes its first entry, at
            ' index 1.
            .Carrega(Me.txCodCompetencia.Text, Me.mTipoFicha)

            If Not (.Competencias Is Nothing) Then

                Me.oComp = Me.oCadComp(1)
                With Me.oComp
                    Me.txDenominacao.Text = .Denominacao
                    ' Joins the six slices written by SALVA back into one text.
                    Me.txDescricao.Text = .Descricao01 & .Descricao02 & .Descricao03 & .Descricao04 & .Descricao05 & .Descricao06
                    Me.txCodGrupoEscalas.Text = .CodGrupoEscalas
                    ' The group's description is looked up by its code.
                    Me.lblGrupoEscalas.Caption = Me.oCadComp.GrupoEscalasDescricao(.CodGrupoEscalas)
                    ' Zero or less means no linked employee, and the selector and person code are cleared.
                    If .CodPessoaVinculada > 0 Then
                        Me.CRMATR1.CR_SetPessoa(.CodPessoaVinculada)
                    Else
                        Me.CRMATR1.CR_Reset()
                    End If
                    Me.txEdicao.Text = If(.Edicao, "")
                    ' Set under fLoading, so the check box's click handler returns without marking
                    ' the record as edited.
                    Me.chkExibePortal.Value = CInt(.ExibePortal)
                End With

            End If

        End With

Final:
        Me.fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
Erro_Carga:
        Call D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume Final
    End Sub

    Private Sub sLimpaTela()
        On Error GoTo Erro_Carga
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' fLoading keeps the clears from firing the change handlers.
        Me.fLoading = True

        Me.txCodCompetencia.Text = ""
        Me.txDenominacao.Text = ""
        Me.txDescricao.Text = ""
        Me.txCodGrupoEscalas.Text = ""
        Me.lblGrupoEscalas.Caption = ""
        Me.txEdicao.Text = ""
        Me.txEdicao.Enabled = True
        Me.CRMATR1.CR_Reset()
        ' Clearing unlocks the selector and enables the portal box and the edition field; callers
        ' such as INCLUI set their own lock afterwards.
        Me.CRMATR1.CR_iBloqueado = False
        Me.chkExibePortal.Value = VBRUN.CheckBoxConstants.vbUnchecked
        Me.chkExibePortal.Enabled = True
        Me.CRMATR1.Enabled = True

Final:
        Me.fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_Carga:
        Call D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume Final
    End Sub
    Private Sub txEdicao_Change() Handles txEdicao.Change
        If fLoading Then
            Exit Sub
        End If
        ' Edition changes mark the record as edited, like the other text fields.
        Call Me.CRTBAR1.CR_SetBarra("2221121")
    End Sub
End Class
