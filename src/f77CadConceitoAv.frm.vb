' A modal form that lists the evaluation concepts of one group in a two-column grid and lets the
' user include, edit, delete or pick one. Exibe stores the group, sets up the grid, fills it
' through sCarregaGrade and shows the form modally. Toolbar clicks drive everything through
' CRTBAR1_Clicado, which moves between the list tab (0) and the edit tab (1), and each save or
' delete ends with a simulated Cancel click that clears the fields and reloads the grid. The
' oConceitoAv object is shared by loading, saving, deleting and the Selecao event, and fLoading
' stops programmatic text changes from switching the toolbar into its changed state.
Imports VBLibrary

Friend Class f77CadConceitoAv
#Region "Propriedades"
    ''' <summary>
    ''' Raised from the SELECT button with the current oConceitoAv, after which the form unloads.
    ''' </summary>
    Public Event Selecao(ByVal oConceitoAv As o77ConceitoAv)
    Private oCadGrupoConceitoAv As New o77CadGrupoConceitoAv
    Private oCadConceitoAvaliacao As New o77CadConceitoAv
    ''' <summary>
    ''' sCarregaGrade's For Each loop and sCarregaObjeto both reassign this field, so it holds
    ''' whichever concept was loaded last.
    ''' </summary>
    Private oConceitoAv As New o77ConceitoAv
    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' True while code fills or clears the text boxes, so their Change handlers leave the toolbar
    ''' alone.
    ''' </summary>
    Private fLoading As Boolean
    ''' <summary>
    ''' Chooses Inclui or Edita in SALVA and the word written to the audit entry.
    ''' </summary>
    Private fInclusao As Boolean
    ''' <summary>
    ''' Set by Exibe; sCarregaGrade uses it once to open the concept in iCodigo for editing, then
    ''' clears it.
    ''' </summary>
    Private fModoExibe As Boolean
    Private mCodGrupo As String = ""
    Public Property CodGrupo() As String
        Get
            CodGrupo = mCodGrupo
        End Get
        Set(ByVal Value As String)
            mCodGrupo = Value
        End Set
    End Property
    Private mGrupoDesc As String = ""
    Public Property GrupoDesc() As String
        Get
            GrupoDesc = mGrupoDesc
        End Get
        Set(ByVal Value As String)
            mGrupoDesc = Value
        End Set
    End Property
    ''' <summary>
    ''' Code of the concept in focus: -1 after clicking a blank grid row, 0 after Cancel or while
    ''' including; sCarregaGrade uses it to find the row to reselect.
    ''' </summary>
    Private iCodigo As Short
#End Region
#Region "Construtor"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
#End Region
#Region "Controle de Formulário"
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        ' Any error jumps to TrataErro, which shows the message and resumes at Sair so the mouse
        ' pointer is always restored.
        On Error GoTo TrataErro
        Dim sSql As String = ""
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "SELECT"
                RaiseEvent Selecao(oConceitoAv)
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                ' Edit, include and save all require the crEditar privilege; delete requires
                ' crExcluir.
                If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEditar, 0) = False Then Exit Sub
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                CRTBAR1.CR_SetBarra("211211000")
                ' The code identifies the record being edited, so it is locked during editing but
                ' left open while including.
                txtCodConceito.Enabled = False
                Call sCarregaObjeto()
            Case "INCLUI"
                If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEditar, 0) = False Then Exit Sub
                Call sLimpaTela()
                fInclusao = True
                ' Proximo proposes the next code for the group; it lives only in the text box, and
                ' SALVA reads the code back from there, so a user change to it is honoured.
                iCodigo = oCadConceitoAvaliacao.Proximo(mCodGrupo)
                txtCodConceito.Text = CStr(iCodigo)
                txtCodConceito.Enabled = True
                CRTBAR1.CR_SetBarra("222212000")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                iCodigo = 0
                txtDescricao.SetFocus()
            Case "EXCLUI"
                If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExcluir, 0) = False Then Exit Sub
                ' A No answer falls back to the Cancel path, returning to the list without
                ' deleting.
                Dim iRet As MsgBoxResult = oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1)
                If iRet = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA)
                    Exit Sub
                End If
                ' Val and CStr turn the text into a plain number before concatenation, e.g.
                ' "12abc" becomes 12 and empty text becomes 0. The query looks for evaluation
                ' sheets whose Nota holds this code.
                sSql = "SELECT Nota FROM AVD_FICHA_PESSOA WHERE (Nota = " & CStr(Val(txtCodConceito.Text)) & ")"
                If oModObj.CR_fNaoPodeExcluir(sSql, "Ficha de Avaliação Tabulada") Then Exit Sub

                ' CShort raises on non-numeric or out-of-range text, which lands in TrataErro
                ' before anything is deleted.
                oConceitoAv.CodConceito = CShort(txtCodConceito.Text)
                oCadConceitoAvaliacao.ExcluiConceito(oConceitoAv)
                oAudit.CR_Registra("Cad. " & "ConceitoAvaliacoes" & "/" & "Exclui" & _
                                   "/Código: " & (txtCodConceito.Text))
                ' Returns to the list tab and reloads the grid so the deleted row disappears.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA)
            Case "SALVA"
                If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEditar, 0) = False Then Exit Sub
                ' Checks run in order: code numeric, points numeric, points within 0 to 100
                ' inclusive (100 passes, 101 and -1 fail).
                If Not VB6Methods.IsNumeric6(txtCodConceito.Text) Then
                    VB6Methods.MsgBox6("Código do conceito não informado ou inválido!", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If
                If Not VB6Methods.IsNumeric6(txNroPontos.Text) Then
                    VB6Methods.MsgBox6("Número de pontos não informado ou inválido!", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If
                If ((Val(txNroPontos.Text) < 0) Or (Val(txNroPontos.Text) > 100)) Then
                    VB6Methods.MsgBox6("Número de pontos deve estar entre 0 e 100!", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oConceitoAv
                    .CodConceito = CShort(txtCodConceito.Text)
                    .Descricao = txtDescricao.Text
                    ' The group comes from mCodGrupo as set by Exibe, not from any field on the
                    ' form.
                    .CodGrupoConceito = mCodGrupo
                    .NroPontos = Val(txNroPontos.Text)
                End With
                If fInclusao = True Then
                    oCadConceitoAvaliacao.Inclui(oConceitoAv)
                Else
                    oCadConceitoAvaliacao.Edita(oConceitoAv)
                End If
                ' Reached only if Inclui or Edita returned without raising; an error skips both
                ' the audit entry and the Cancel click, leaving the user on the edit tab.
                oAudit.CR_Registra("Cad. " & "ConceitoAvaliacoes" & "/" & _
                                   If(fInclusao, "Inclui/", "Edita/") & "Código: " & CStr(oConceitoAv.CodConceito))
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA)
            Case "CANCELA"
                ' Also the target of the simulated Cancel clicks from save, delete, blank-row
                ' clicks and leaving tab 1.
                Call sLimpaTela()
                iCodigo = 0
                CRTBAR1.CR_SetBarra("122222000")
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                fInclusao = False
                ' iCodigo is 0 here, so the reload preselects no row.
                Call sCarregaGrade()
        End Select
Sair:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call J_sExibeMsg(Err(), "CRTBAR1_Clicado")
        Resume Sair
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False
        ' Privilege key used by every CR_f76ChecaUsrPriv check in this form.
        sUsrPrivInd = D_Priv.CONCEITOAV

        ' Both register objects and the audit object share the HSIS database class and connection.
        With oCadConceitoAvaliacao
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With
        With oCadGrupoConceitoAv
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With
        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' The form cannot close while VerificaGrupo fails for the group; setting Cancel to 1 keeps
        ' it open with the 100-point warning.
        If Not oCadGrupoConceitoAv.VerificaGrupo(mCodGrupo) Then
            VB6Methods.MsgBox6("O último conceito cadastrado deve equivaler a 100 pontos!", MsgBoxStyle.Critical, "Aviso")
            Cancel = 1
            Exit Sub
        End If
        ' Releasing the objects ignores errors.
        On Error Resume Next
        oCadConceitoAvaliacao = Nothing
        oConceitoAv = Nothing
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            ' Column 0 holds the code; blank filler rows, which sCarregaGrade adds to fill the
            ' visible height, have empty text and are treated as a Cancel.
            .Col = 0
            If .Text = "" Then
                iCodigo = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA)
            Else
                iCodigo = CShort(.Text)
                txtCodConceito.Text = CStr(iCodigo)
                CRTBAR1.CR_SetBarra("211211000")
                ' Extending ColSel to the last column highlights the whole row.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If .Text = "" Then
                iCodigo = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA)
            Else
                iCodigo = CShort(.Text)
                txtCodConceito.Text = CStr(iCodigo)
                ' Loads the concept for the clicked code, then simulates Edit to open tab 1 with
                ' it.
                sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_EDITA)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Leaving the edit tab discards unsaved input by simulating Cancel.
        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_CANCELA)
        End If
    End Sub

    Private Sub txNroPontos_Change() Handles txNroPontos.Change
        ' Any user typing marks the record as changed; the fLoading check skips this during
        ' programmatic fills.
        If fLoading = False Then CRTBAR1.CR_SetBarra("220112000")
    End Sub

    Private Sub txtDescricao_Change() Handles txtDescricao.Change
        If fLoading = False Then CRTBAR1.CR_SetBarra("220112000")
    End Sub
#End Region
#Region "Métodos de Acesso"
    ''' <summary>
    ''' ModoSelecao enables the SELECT button and the one-time auto-edit in sCarregaGrade; pCodigo
    ''' becomes the group code for every load and save.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As String, ByVal pGrupoDesc As String)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("122222000")
        fModoExibe = ModoSelecao
        mCodGrupo = pCodigo
        stbar1.Panels(1).Text = "Grupo: " & mCodGrupo & " - " & pGrupoDesc
        With grGrid
            .Cols = 2
            .Row = 0
            .Col = 0
            .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(0) = 950
            .Text = "Código"
            .Col = 1
            .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' The description column takes the grid width minus the 950-twip code column and a
            ' further 315 twips.
            .ColWidth(1) = .Width - 1265
            .Text = "Descrição"
        End With
        Call sCarregaGrade()
        ' Shown modally, so Exibe returns only after the form closes.
        Me.Show(1, Nothing)
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub
#End Region
#Region "Métodos Privados"
    Private Sub sCarregaGrade()
        On Error GoTo TrataErro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        With grGrid
            ' Setting Rows to 1 drops all data rows but keeps the header. The grid is then padded
            ' to height/230 rows, e.g. a height of 2300 gives 10 rows.
            .Rows = 1
            .Rows = CInt(.Height / 230)
            Dim iRow As Short
            Dim iIndex As Short = 0
            grGrid.Redraw = False
            With oCadConceitoAvaliacao
                .Carrega(CShort(0), mCodGrupo)
                If Not .ConceitoAvaliacoes Is Nothing Then
                    For Each oConceitoAv In .ConceitoAvaliacoes
                        iIndex = iIndex + 1
                        With grGrid
                            ' Grows the grid only when the concepts outnumber the padded rows.
                            If iIndex > .Rows - 1 Then .Rows = iIndex + 1
                            .Row = iIndex
                            .Col = 0
                            .Text = CStr(oConceitoAv.CodConceito)
                            ' Remembers which row holds iCodigo so it can be reselected below.
                            If iCodigo = oConceitoAv.CodConceito Then iRow = iIndex
                            .Col = 1
                            .Text = oConceitoAv.Descricao
                        End With
                        ' Redraw is off during the fill; DoEvents lets pending UI messages run
                        ' between rows.
                        VB6Methods.DoEvents6()
                    Next
                End If
            End With
            If iIndex > 0 Then
                SSTab1.Enabled = True
                ' Runs only when the grid has at least one concept, so an empty group never enters
                ' edit mode automatically.
                If fModoExibe = True And iCodigo > 0 Then
                    Call sCarregaObjeto()
                    grGrid.Row = iRow
                    grGrid.Col = 0
                    grGrid.ColSel = grGrid.Cols - 1
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_EDITA)
                    fModoExibe = False
                End If
            End If
        End With
Sair:
        ' Sair restores fLoading, Redraw and the pointer even after an error.
        fLoading = False
        grGrid.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call J_sExibeMsg(Err(), "sCarregaGrade")
        Resume Sair
    End Sub
    Private Sub sCarregaObjeto()
        'Rotina de carregamento dos objetos na tela
        On Error GoTo TrataErro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        With oCadConceitoAvaliacao
            ' Prefixing "0" turns empty text into 0, the same argument sCarregaGrade passes when
            ' listing the group, and "7" becomes "07", which is 7.
            .Carrega(CShort(0 & txtCodConceito.Text), mCodGrupo)
            If Not .ConceitoAvaliacoes Is Nothing Then
                oConceitoAv = .item(1)  'só deve ter um
                With oConceitoAv
                    ' Syncs iCodigo with the loaded concept so the next grid reload reselects its
                    ' row.
                    iCodigo = .CodConceito
                    txtDescricao.Text = .Descricao
                    txNroPontos.Text = CStr(.NroPontos)
                End With
            End If
        End With
Sair:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call J_sExibeMsg(Err(), "sCarregaObjeto")
        Resume Sair
    End Sub

    Private Sub sLimpaTela()
        'Limpa o conteúdo dos objetos na tela
        On Error GoTo TrataErro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Clearing the boxes fires their Change events; fLoading keeps those from switching the
        ' toolbar.
        fLoading = True
        txtCodConceito.Text = ""
        txtDescricao.Text = ""
        txNroPontos.Text = ""
Sair:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call J_sExibeMsg(Err(), "sLimpaTela")
        Resume Sair
    End Sub
#End Region

End Class
