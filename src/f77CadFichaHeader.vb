' Maintains evaluation sheet headers, keyed by edition, hierarchical level and period, in a grid
' plus an edit tab, driven by toolbar button keys. Exibe must run after the form is loaded: it
' builds the grid headers and fills the grid through sCarregaGrade. A grid click loads one header
' through sCarregaObjeto. The toolbar handler then includes, edits, deletes, saves, cancels or
' hands the record back through the Selecao event. The handlers share oFH as the working record,
' fInclusao to choose insert or update, and fLoading to keep programmatic control changes from
' marking the form as edited.
Imports VBLibrary
Imports CRSegMgr80
Imports CRToolBar80

Partial Friend Class f77CadFichaHeader
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Raised by the SELECT button with the current oFH, just before this form unloads.
    ''' </summary>
    Event Selecao(ByVal oFH As o77FichaHeader)
    ''' <summary>
    ''' Opened by cmdCorpo with the current header's key.
    ''' </summary>
    WithEvents fCadFichaCorpo As f77CadFichaCorpo
    ''' <summary>
    ''' Level picker; its Selecao event fills txCodNivel and lblNivel through fCadNvl_Selecao.
    ''' </summary>
    WithEvents fCadNvl As f77CadNivelHierarquico
    ''' <summary>
    ''' Carrega with an empty edition and zeros lists every header; with a full key it loads one,
    ''' read back as oCadFH(1).
    ''' </summary>
    Dim oCadFH As New o77CadFichaHeader
    ''' <summary>
    ''' Shared working record: sCarregaGrade leaves it on the last listed header, sCarregaObjeto
    ''' replaces it with the selected one, and SALVA and EXCLUI overwrite its key fields before
    ''' passing it on.
    ''' </summary>
    Dim oFH As New o77FichaHeader
    Dim sUsrPrivInd As String = ""

    ''' <summary>
    ''' True while code fills controls, so cbPeriodo_Click and txObservacao_Change do not switch the
    ''' toolbar to the edited state.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' Chooses Inclui over Edita in SALVA; cleared after each save and by CANCELA.
    ''' </summary>
    Dim fInclusao As Boolean
    Dim fModoExibe As Boolean
    Dim iCodigo As Short
    ''' <summary>
    ''' Indices 0 to 2 match cbPeriodo.ListIndex and the stored Periodo, so Periodo 1 is shown in
    ''' the grid as "1-Semestral".
    ''' </summary>
    Dim vPeriodo(4) As String
    Private Sub cbPeriodo_Click() Handles cbPeriodo.Click
        If (Not fLoading) Then
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub
    ''' <summary>
    ''' The choice comes back asynchronously through fCadNvl_Selecao.
    ''' </summary>
    Private Sub cmdCodNivel_Click() Handles cmdCodNivel.Click
        fCadNvl = New f77CadNivelHierarquico
        VB6Methods.Load6(fCadNvl)
        fCadNvl.Exibe(True, 0)
    End Sub
    ''' <summary>
    ''' Passes the header's key, with the period as the combo index, so the body form works on the
    ''' same header.
    ''' </summary>
    Private Sub cmdCorpo_Click() Handles cmdCorpo.Click
        fCadFichaCorpo = New f77CadFichaCorpo
        VB6Methods.Load6(fCadFichaCorpo)
        fCadFichaCorpo.Edicao = txEdicao.Text
        fCadFichaCorpo.Nivel = CShort(txCodNivel.Text)
        fCadFichaCorpo.NomeNivel = lblNivel.Caption
        fCadFichaCorpo.Periodo = CShort(cbPeriodo.ListIndex)
        fCadFichaCorpo.Exibe(False, 0)
    End Sub
    ''' <summary>
    ''' Dispatches on button.Key; any error shows a message and resumes at LbLimpa so the hourglass
    ''' pointer is always restored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        'Trata Botoes genericos
        On Error GoTo LDeu_Erro
        Dim oTabul As o77Tabulacao = New o77Tabulacao
        Dim sMsg As String = ""

        Select Case button.Key
            Case "SAI"

                VB6Methods.Unload6(Me)
                Exit Sub

            Case "SELECT"

                RaiseEvent Selecao(oFH)

                VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"

                ' EDITA, INCLUI and SALVA need the edit privilege, EXCLUI the delete privilege; a
                ' refusal leaves the screen unchanged.
                If (Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crpEdita, 0)) Then Exit Sub

                fInclusao = False

                ' Key fields stay disabled from sCarregaObjeto, so editing only changes the
                ' observation.
                SSTAB1.Tab = 1
                SSTAB1.TabCaption(1) = "Edição"
                SSTAB1.TabEnabled(1) = True

                CRTBAR1.CR_SetBarra("2112110")

            Case "INCLUI"

                If (Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crpEdita, 0)) Then Exit Sub
                ' Clears the fields, with the period reset to index 2, and enables the key fields;
                ' cmdCorpo stays off until SALVA re-enables it.
                Call sLimpaTela()

                fInclusao = True
                CRTBAR1.CR_SetBarra("2222120")

                SSTAB1.Enabled = True
                SSTAB1.Tab = 1
                SSTAB1.TabEnabled(1) = True
                SSTAB1.TabCaption(1) = "Inclusão"

                cbPeriodo.Enabled = True
                cmdCodNivel.Enabled = True
                txEdicao.Enabled = True

                txEdicao.SetFocus()

                cmdCorpo.Enabled = False

            Case "EXCLUI"

                If (Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crpExclui, 0)) Then Exit Sub

                ' Finds person sheets of this header that already have an evaluation date; a
                ' nonzero result from CR_fNaoPodeExcluir aborts the delete. Quotes are doubled, so
                ' edition O'B becomes 'O''B', and Val turns non-numeric level text into 0.
                sMsg = "SELECT DataAvaliacao"
                sMsg = sMsg & " FROM "
                sMsg = sMsg & "AVD_FICHA_PESSOA_HEADER"
                sMsg = sMsg & " WHERE "
                sMsg = sMsg & "Edicao = '" & Replace(txEdicao.Text, "'", "''") & "'"
                sMsg = sMsg & " AND "
                sMsg = sMsg & "CodNivel = " & CStr(Val(txCodNivel.Text))
                sMsg = sMsg & " AND "
                sMsg = sMsg & "Periodo = " & CStr(cbPeriodo.ListIndex)
                sMsg = sMsg & " AND "
                sMsg = sMsg & "DataAvaliacao IS NOT NULL"

                If (CR77Lib.oModObj.CR_fNaoPodeExcluir(sMsg, "Fichas Tabuladas") <> 0) Then
                    Exit Sub
                End If

                ' Answering No runs Cancel, returning to the list.
                If (CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No) Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtbCancela)
                    Exit Sub
                End If

                ' Untabulated sheets for the same edition, level and period are cleared before the
                ' header itself is deleted; then the delete is audited and Cancel reloads the
                ' grid.
                oTabul.BDClasse = CR77LibLogin.HSIS.BDClasse
                oTabul.BDConexao = CR77LibLogin.HSIS.BDConexao
                oTabul.Edicao = txEdicao.Text
                oTabul.CodNivel = CShort(txCodNivel.Text)
                oTabul.Periodo = CShort(cbPeriodo.ListIndex)

                oTabul.LimpaFichaNaoTabulada()

                With oFH
                    .Edicao = txEdicao.Text
                    .CodNivel = CShort(txCodNivel.Text)
                    .Periodo = CShort(cbPeriodo.ListIndex)
                End With

                oCadFH.Exclui(oFH)
                CR77Lib.oAudit.CR_Registra("Ficha Aval. Hdr/Exclui/Edicao: " & txEdicao.Text)

                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtbCancela)

            Case "SALVA"

                If (Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crpEdita, 0)) Then Exit Sub

                ' A blank edition, even one of only spaces, is rejected; GoTo LbLimpa skips the
                ' save but still resets the pointer.
                If (Trim(txEdicao.Text) = "") Then
                    VB6Methods.MsgBox6("Informe a Edição da Avaliação!", MsgBoxStyle.Critical, "Crítica")
                    GoTo LbLimpa
                End If

                ' Val gives 0 for empty or non-numeric text, so a missing level is rejected here.
                If (Val(txCodNivel.Text) = 0) Then
                    VB6Methods.MsgBox6("Informe o Nível Hierárquico!", MsgBoxStyle.Critical, "Crítica")
                    GoTo LbLimpa
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oFH
                    .Edicao = txEdicao.Text
                    .CodNivel = CShort(txCodNivel.Text)
                    .Periodo = CShort(cbPeriodo.ListIndex)
                    .Observacao = txObservacao.Text
                End With

                If (fInclusao) Then
                    oCadFH.Inclui(oFH)
                Else
                    oCadFH.Edita(oFH)
                End If

                ' After an edit, Cancel reloads the list. After an insert, the tab stays open so
                ' the body can be opened. Clearing fInclusao makes a second SALVA update the same
                ' record instead of inserting it again.
                cmdCorpo.Enabled = True
                CR77Lib.oAudit.CR_Registra("Ficha Aval. Hdr/" & If(fInclusao, "Inclui/", "Edita/") & "Edicao: " & txEdicao.Text)

                If (Not fInclusao) Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtbCancela)
                End If

                fInclusao = False

            Case "CANCELA"
                ' Returns to the list view, locks the key fields and reloads the grid.
                CRTBAR1.CR_SetBarra("1222220")
                SSTAB1.Tab = 0
                SSTAB1.TabCaption(1) = "..."
                SSTAB1.TabEnabled(1) = False
                txEdicao.Enabled = False
                cmdCodNivel.Enabled = False
                fInclusao = False
                sCarregaGrade()

        End Select
' Shared exit for both success and error paths.
LbLimpa:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LDeu_Erro: D_DES.J_sExibeMsg(Err(), "CRTBAR1_Clicado")
        Resume LbLimpa
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        ' The period items are added in vPeriodo order, which fixes the index-to-period mapping
        ' used everywhere. oCadFH and the audit object take the login's database class and
        ' connection.
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        CR77Lib.CR_s77SetLeftPos(Me, 0)

        SSTAB1.Tab = 0
        SSTAB1.TabCaption(1) = "..."
        SSTAB1.TabEnabled(1) = False

        sUsrPrivInd = D_DES.D_Priv.FICHA

        vPeriodo(0) = "Experiência"
        vPeriodo(1) = "Semestral"
        vPeriodo(2) = "Anual"
        cbPeriodo.AddItem(vPeriodo(0), -1)
        cbPeriodo.AddItem(vPeriodo(1), -1)
        cbPeriodo.AddItem(vPeriodo(2), -1)

        With oCadFH
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With

        With CR77Lib.oAudit
            .CR_iClasseBD = CR77LibLogin.HSIS.BDClasse
            .CR_iConexao = CR77LibLogin.HSIS.BDConexao
        End With
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors in any cleanup step are ignored so the remaining steps still run.
        On Error Resume Next
        CR77Lib.CR_s77SetLeftPos(Me, 1)

        VB6Methods.Unload6(fCadFichaCorpo)
        fCadNvl = Nothing
        oCadFH = Nothing
        oFH = Nothing
    End Sub
    ''' <summary>
    ''' Column 0 holds the edition. Column 1 holds "code-name", cut at the first "-", so "12-X"
    ''' gives 12. The first character of column 2 becomes the period index. An empty edition marks a
    ''' filler row and resets the toolbar.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid

            .Col = 0
            If (.Text = "") Then
                CRTBAR1.CR_SetBarra("1222220")
                Exit Sub
            End If

            txEdicao.Text = .Text
            .Col = 1
            txCodNivel.Text = Strings.Left(.Text, InStr(.Text, "-") - 1)
            .Col = 2
            cbPeriodo.ListIndex = CInt(Val(Strings.Left(.Text, 1)))

            Call sCarregaObjeto()
            CRTBAR1.CR_SetBarra("2112110")

            ' Selects the whole clicked row.
            .Col = 0
            .ColSel = .Cols - 1
        End With
    End Sub
    ''' <summary>
    ''' Loads the clicked header, then triggers Select, which raises Selecao with oFH and closes the
    ''' form; the period combo is not read from the row here.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid

            .Col = 0
            If (.Text = "") Then
                CRTBAR1.CR_SetBarra("1222220")
                Exit Sub
            End If

            txEdicao.Text = .Text
            .Col = 1
            txCodNivel.Text = Strings.Left(.Text, InStr(.Text, "-") - 1)

            Call sCarregaObjeto()
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtbSeleciona)

            .ColSel = .Cols - 1
        End With
    End Sub
    ''' <summary>
    ''' Leaving the edit tab acts as Cancel.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTAB1.Click
        Select Case PreviousTab
            Case 1
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crtbCancela)
        End Select
    End Sub
    Private Sub fCadNvl_Selecao(ByVal oNvl As o77NivelHierarquico) Handles fCadNvl.Selecao
        txCodNivel.Text = CStr(oNvl.CodNivel)
        lblNivel.Caption = oNvl.Denominacao
    End Sub
    Private Sub txObservacao_Change() Handles txObservacao.Change
        If (Not fLoading) Then
            CRTBAR1.CR_SetBarra("2221120")
        End If
    End Sub
    ''' <summary>
    ''' ModoSelecao shows or hides the selection button. The grid gets three columns with titles in
    ''' row 0, is filled, and the form is shown modeless.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
        'O parâmetro ModoSelecao define se o botao de selecao aparecera ou nao
        '----------------------------------------------------------------------
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True


        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("1222220")

        fModoExibe = ModoSelecao
        iCodigo = pCodigo

        lblNivel.Caption = ""

        With grGrid
            .Cols = 3
            .Row = 0

            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(0) = 950
            .Text = "Edição"

            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(1) = 3830
            .Text = "Nível"

            .Col = 2
            .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(2) = 950
            .Text = "Periodo"

            Call sCarregaGrade()
        End With

        Me.Show(0, Nothing)
    End Sub
    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub
    ''' <summary>
    ''' Lists every header. Setting Rows to 1 drops old content, and the grid is then padded to the
    ''' rows that fit its height, so a height of 2300 gives 10 rows with blank fillers. Rows are
    ''' added once the headers exceed that count, and DoEvents keeps the window responsive per row.
    ''' </summary>
    Private Sub sCarregaGrade()
        'Carrega objeto "grGrid" com os itens a serem listados
        '-----------------------------------------------------
        On Error GoTo LDeu_Erro
        Dim d_AuxI As Short = 0
        Dim FHs As Object
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True


        With grGrid
            .Rows = 1
            .Rows = CInt(.Height / 230)

            oCadFH.Carrega("", 0, 0)
            For Each FHs In oCadFH.FichasHeader
                oFH = CType(FHs, o77FichaHeader)
                d_AuxI = CShort(d_AuxI + 1)
                With grGrid
                    If (d_AuxI > .Rows - 1) Then
                        .Rows = d_AuxI + 1
                    End If

                    .Row = d_AuxI

                    .Col = 0
                    .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                    .Text = oFH.Edicao

                    .Col = 1
                    .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = CStr(oFH.CodNivel) & "-" &
                        oFH.NomeNivel

                    .Col = 2
                    .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    ' Periodo indexes vPeriodo directly, so it must stay within 0 to 4.
                    .Text = CStr(oFH.Periodo) & "-" &
                        vPeriodo(oFH.Periodo)

                End With

                VB6Methods.DoEvents6()
            Next FHs

            ' The tab control is only enabled when at least one header was listed.
            If (d_AuxI > 0) Then
                SSTAB1.Enabled = True
            End If
        End With

LbLimpa:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LDeu_Erro:
        D_DES.J_sExibeMsg(Err(), "sCarregaGrade")
        Resume LbLimpa
    End Sub
    ''' <summary>
    ''' Reloads the selected header by its full key and locks the key fields, so an edit cannot
    ''' change which record is saved.
    ''' </summary>
    Private Sub sCarregaObjeto()
        'Carrega atributos do objeto selecionado no grid
        '-----------------------------------------------
        On Error GoTo LDeu_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With oCadFH
            .Carrega(txEdicao.Text, CShort(txCodNivel.Text), CShort(cbPeriodo.ListIndex))

            ' When nothing is returned, the level name and observation keep their previous values.
            If (Not .FichasHeader Is Nothing) Then
                oFH = oCadFH(1)
                With oFH
                    lblNivel.Caption = .NomeNivel
                    txObservacao.Text = .Observacao
                End With
            End If
        End With

        txEdicao.Enabled = False
        cmdCodNivel.Enabled = False
        cbPeriodo.Enabled = False

LbLimpa:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LDeu_Erro:
        D_DES.J_sExibeMsg(Err(), "sCarregaObjeto")
        Resume LbLimpa

    End Sub
    Private Sub sLimpaTela()
        'Limpa todos os componentes da tela
        '----------------------------------
        On Error GoTo LDeu_Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' fLoading keeps the period and observation changes below from marking the form as edited.
        fLoading = True

        txEdicao.Text = ""
        txCodNivel.Text = ""

        cbPeriodo.ListIndex = 2
        txObservacao.Text = ""

LbLimpa:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

LDeu_Erro:
        D_DES.J_sExibeMsg(Err(), "sLimpaTela")
        Resume LbLimpa
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

End Class
