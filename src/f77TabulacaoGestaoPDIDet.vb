''' <summary>
''' Form for maintaining the development-plan (PDI) items and the comment record of one management
''' record, whose person and edition come from the o77FichaGestao object assigned through
''' FichaGestao. That object must be set before the form loads and before Exibe is called, because
''' Form_Load and sCarregaGrade both read it. Form_Load creates the Cad* objects and points them at
''' the login database, then loads the parameter row and the comment record; Exibe fills the grid
''' and shows the form. CRTBAR1 handles grid items through two tabs, the list and an inclusion/edit
''' tab, while CRTBAR2 handles the comment frame. Both toolbars save or delete through the Cad*
''' objects and then reset the screen through the btTBNovo button. The fLoading, fInclusao and
''' bCRTBAR2 flags are shared by the handlers and decide whether Save is enabled and whether Inclui
''' or Edita runs.
''' </summary>
Friend Class f77TabulacaoGestaoPDIDet
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Holds the inclusion and revision date windows for the edition; it stays Nothing when Carrega
    ''' returns no parameter row, and every EXCLUI and SALVA branch reads it.
    ''' </summary>
    Private o77CadFichaGestaoParametro As o77CadFichaGestaoParametro
    Private o77FichaGestaoParametro As o77FichaGestaoParametro

    ''' <summary>
    ''' Loads, inserts, updates and deletes PDI items; o77FichaGestaoPDIDet is the object it reads
    ''' from and writes to.
    ''' </summary>
    Private o77CadFichaGestaoPDIDet As o77CadFichaGestaoPDIDet
    Private o77FichaGestaoPDIDet As o77FichaGestaoPDIDet

    ''' <summary>
    ''' Same role as the PDI pair, but for the single comment record keyed only by person and
    ''' edition.
    ''' </summary>
    Private o77CadFichaGestaoPDICom As o77CadFichaGestaoPDICom
    Private o77FichaGestaoPDICom As o77FichaGestaoPDICom

    Private o77FichaGestao As o77FichaGestao

    ''' <summary>
    ''' Set while code fills or clears text boxes, so the Change handlers do not enable Save for
    ''' changes the user did not make.
    ''' </summary>
    Private fLoading As Boolean
    ''' <summary>
    ''' Chooses Inclui over Edita in both SALVA branches; INCLUI sets it and EDITA and CANCELA clear
    ''' it.
    ''' </summary>
    Private fInclusao As Boolean
    ' Exibe a grade clicada no modo de seleção?
    Private fModoExibe As Boolean
    ''' <summary>
    ''' True only while the comment frame is in edit or inclusion mode; txtComent_Change checks it
    ''' so that loading comments does not enable CRTBAR2's Save.
    ''' </summary>
    Private bCRTBAR2 As Boolean

    ''' <summary>
    ''' Dispatches CRTBAR1 buttons by key. Save and delete end by clicking btTBNovo to reset the
    ''' screen, but an error jumps to TrataErro, skips that reset and leaves the edit tab as it was.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim bAvComInadimplente As Boolean, bReComInadimplente As Boolean

        On Error GoTo TrataErro
        Select Case button.Key
            Case "SAI"
                Call VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            ' Does not reload data; it relies on the grid click having already filled txtCodPDI,
            ' the text boxes and o77FichaGestaoPDIDet through sCarregaObjeto.
            Case "EDITA"
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                Call CRTBAR1.CR_SetBarra("221210000")

            Case "INCLUI"
                ' sLimpaTela runs under fLoading, so clearing does not enable Save; the
                ' ProximoCodPDI assignment below runs after fLoading is reset and fires
                ' txtCodPDI_Change, which does enable Save.
                Call sLimpaTela()
                fInclusao = True
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                Call CRTBAR1.CR_SetBarra("222110000")
                txtCodPDI.Text = Me.o77CadFichaGestaoPDIDet.ProximoCodPDI

            Case "EXCLUI"
                With Me.o77FichaGestaoParametro
                    ' Both dates are formatted as yyyymmdd strings, so comparing the strings gives
                    ' date order because year, then month, then day are compared in turn.
                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or
                        VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        bAvComInadimplente = True
                    End If

                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or
                        VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        bReComInadimplente = True
                    End If
                End With
                ' The warning appears only when today is outside both windows; inside either one,
                ' no message is shown. In every case it is only a warning, and the delete
                ' continues to the confirmation.
                If bAvComInadimplente And bReComInadimplente Then
                    VBLibrary.VB6Methods.MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                End If

                ' A No answer resets the toolbar and leaves before anything is deleted; Exit Sub
                ' skips Saida, which is harmless here because this branch never sets the
                ' hourglass.
                If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBNovo)
                    Exit Sub
                End If
                ' Garante informação obrigatória da classe
                With Me.o77FichaGestaoPDIDet
                    ' The delete key is person and edition from the header record plus the code
                    ' shown in txtCodPDI, not the grid row currently highlighted.
                    .CodPessoa = Me.o77FichaGestao.CodPessoa
                    .Edicao = Me.o77FichaGestao.Edicao
                    .CodPDI = txtCodPDI.Text

                    Me.o77CadFichaGestaoPDIDet.Exclui(Me.o77FichaGestaoPDIDet)
                End With

                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBNovo)

            Case "SALVA"
                ' The hourglass is reset at Saida, whether the save succeeds or raises an error.
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With Me.o77FichaGestaoParametro
                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or
                        VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        bAvComInadimplente = True
                    End If

                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or
                        VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        bReComInadimplente = True
                    End If
                End With
                ' Same two-window check as EXCLUI, with no confirmation afterwards; the save runs
                ' even when the warning was shown.
                If bAvComInadimplente And bReComInadimplente Then
                    VBLibrary.VB6Methods.MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                End If

                ' Garante informação obrigatória da classe
                With Me.o77FichaGestaoPDIDet
                    ' Every field is copied from the screen each time, so Edita writes whatever
                    ' the text boxes hold, including values the user left unchanged.
                    .CodPessoa = Me.o77FichaGestao.CodPessoa
                    .Edicao = Me.o77FichaGestao.Edicao
                    .CodPDI = txtCodPDI.Text
                    .Prioridade = txtTexto(0).Text
                    .Acao = txtTexto(1).Text
                    .Responsavel = txtTexto(2).Text
                    .Prazo = txtTexto(3).Text

                    If fInclusao Then
                        Me.o77CadFichaGestaoPDIDet.Inclui(Me.o77FichaGestaoPDIDet)
                    Else
                        Me.o77CadFichaGestaoPDIDet.Edita(Me.o77FichaGestaoPDIDet)
                    End If
                End With

                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBNovo)

            Case "CANCELA"
                ' Returns to the list tab and locks the edit tab; reloading the grid drops any
                ' unsaved text and shows rows saved in the meantime.
                Call CRTBAR1.CR_SetBarra("122220000")
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                fInclusao = False

                Call sCarregaGrade()
        End Select

Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call D_DES.J_sExibeMsg(Err, "Operação")
        Resume Saida
    End Sub

    ''' <summary>
    ''' Handles the comment frame, which has no tab of its own: edit and insert only unlock
    ''' fraComentario and set bCRTBAR2 so that typing enables Save.
    ''' </summary>
    Private Sub CRTBAR2_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR2.Clicado
        Dim bAvComInadimplente As Boolean, bReComInadimplente As Boolean

        On Error GoTo TrataErro
        Select Case button.Key
            Case "EDITA"
                fInclusao = False
                Call CRTBAR2.CR_SetBarra("021210000")
                bCRTBAR2 = True
                fraComentario.Enabled = True

            Case "INCLUI"
                ' Option 1 clears only the six comment boxes and leaves the PDI fields alone.
                Call sLimpaTela(1)
                fInclusao = True
                Call CRTBAR2.CR_SetBarra("222110000")
                bCRTBAR2 = True
                fraComentario.Enabled = True

            Case "EXCLUI"
                With Me.o77FichaGestaoParametro
                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or
                        VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        bAvComInadimplente = True
                    End If

                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or
                        VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        bReComInadimplente = True
                    End If
                End With
                If bAvComInadimplente And bReComInadimplente Then
                    VBLibrary.VB6Methods.MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                End If

                ' Same confirmation pattern as CRTBAR1, but No resets CRTBAR2 instead.
                If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    Call CRTBAR2.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBNovo)
                    Exit Sub
                End If
                ' Garante informação obrigatória da classe
                With Me.o77FichaGestaoPDICom
                    ' Only person and edition are set, which is the whole key of the comment
                    ' record, matching the two-argument Carrega in sCarregaObjeto.
                    .CodPessoa = Me.o77FichaGestao.CodPessoa
                    .Edicao = Me.o77FichaGestao.Edicao

                    Me.o77CadFichaGestaoPDICom.Exclui(Me.o77FichaGestaoPDICom)
                End With

                Call CRTBAR2.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBNovo)

            Case "SALVA"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With Me.o77FichaGestaoParametro
                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or
                        VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        bAvComInadimplente = True
                    End If

                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or
                        VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        bReComInadimplente = True
                    End If
                End With
                If bAvComInadimplente And bReComInadimplente Then
                    VBLibrary.VB6Methods.MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                End If

                ' Garante informação obrigatória da classe
                With Me.o77FichaGestaoPDICom
                    ' These values come from the text boxes and not from whatever object Form_Load
                    ' left in the field, so each save carries all six comment values.
                    .CodPessoa = Me.o77FichaGestao.CodPessoa
                    .Edicao = Me.o77FichaGestao.Edicao
                    .SemComAvaliado = txtComent(0).Text
                    .AnoComAvaliado = txtComent(1).Text
                    .SemComAvaliador = txtComent(2).Text
                    .AnoComAvaliador = txtComent(3).Text
                    .SemComComite = txtComent(4).Text
                    .AnoComComite = txtComent(5).Text

                    If fInclusao Then
                        Me.o77CadFichaGestaoPDICom.Inclui(Me.o77FichaGestaoPDICom)
                    Else
                        Me.o77CadFichaGestaoPDICom.Edita(Me.o77FichaGestaoPDICom)
                    End If
                End With

                Call CRTBAR2.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBNovo)

            Case "CANCELA"
                ' Carrega os Dados da Classe
                Call sLimpaTela(1)
                Call sCarregaObjeto(1)

                fInclusao = False
                bCRTBAR2 = False
                fraComentario.Enabled = False
        End Select

Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call D_DES.J_sExibeMsg(Err, "Operação")
        Resume Saida
    End Sub

    ''' <summary>
    ''' Order matters here: the header fields and each Cad* object read o77FichaGestao, and each
    ''' Cad* object needs its BDClasse and BDConexao before its first Carrega.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        With Me.o77FichaGestao
            ' Cabeçalho
            Me.txtEdicao.Text = .Edicao
            Me.txtNroMatrExterno.Text = .NroMatrExterno
            Me.lblNome.Caption = .NomeExtenso
        End With

        Me.o77CadFichaGestaoParametro = New o77CadFichaGestaoParametro
        With Me.o77CadFichaGestaoParametro
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            Call .Carrega(Me.o77FichaGestao.CodEmpresa, Me.o77FichaGestao.Edicao)
            ' Only the first parameter row is used; when none comes back, the field stays Nothing
            ' for the period checks.
            If Not .FichaGestaoParametros Is Nothing Then
                Me.o77FichaGestaoParametro = .FichaGestaoParametros(1)
            End If
        End With

        ' Classe de negocio
        Me.o77CadFichaGestaoPDIDet = New o77CadFichaGestaoPDIDet
        With Me.o77CadFichaGestaoPDIDet
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao

            ' Cria uma instancia vazia para garantir o acesso as propriedades
            Me.o77FichaGestaoPDIDet = New o77FichaGestaoPDIDet
            With Me.o77FichaGestaoPDIDet
                .CodPessoa = Me.o77FichaGestao.CodPessoa
                .Edicao = Me.o77FichaGestao.Edicao
            End With
        End With

        Me.o77CadFichaGestaoPDICom = New o77CadFichaGestaoPDICom
        With Me.o77CadFichaGestaoPDICom
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao

            ' Carrega os Dados da Classe
            Call sCarregaObjeto(1)

            Me.o77FichaGestaoPDICom = New o77FichaGestaoPDICom
            With Me.o77FichaGestaoPDICom
                .CodPessoa = Me.o77FichaGestao.CodPessoa
                .Edicao = Me.o77FichaGestao.Edicao
            End With
        End With
    End Sub

    ''' <summary>
    ''' Other unload modes pass through without touching the toolbar.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If UnloadMode = 1 Then
            'Se clicou no X de fechar, assumir como se o usuário tivesse cancelado a solicitação
            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBNovo)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so that releasing the references always completes and never blocks
        ' the unload.
        On Error Resume Next
        Call CR77Lib.CR_s77SetLeftPos(Me, 1)

        ' Obj de Negocio
        Me.o77CadFichaGestaoParametro = Nothing
        Me.o77FichaGestaoParametro = Nothing
        Me.o77CadFichaGestaoPDIDet = Nothing
        Me.o77FichaGestaoPDIDet = Nothing
        Me.o77CadFichaGestaoPDICom = Nothing
        Me.o77FichaGestaoPDICom = Nothing
    End Sub

    ''' <summary>
    ''' Row 0 is the header written by sCarregaGrade, so it is ignored.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            If .Row = 0 Then Exit Sub

            ' Column 0 holds the PDI code; Val of an empty or non-numeric cell gives 0, which is
            ' treated as no record and resets the toolbar.
            .Col = 0

            If Val(.Text) = 0 Then
                Call CRTBAR1.CR_SetBarra("122220000")
                Exit Sub
            Else
                txtCodPDI.Text = Val(.Text)
                ' Filling the text boxes fires their Change handlers with fLoading off and enables
                ' Save; the CR_SetBarra right after replaces that button state.
                Call sCarregaObjeto()
                Call CRTBAR1.CR_SetBarra("211210000")
            End If

            ' Extends the selection to the last column so the whole row is highlighted.
            .ColSel = .Cols - 1
        End With
    End Sub

    ''' <summary>
    ''' Same lookup as the single click, but it then presses btTBDetalhes instead of setting a fixed
    ''' toolbar pattern.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            If .Row = 0 Then Exit Sub

            .Col = 0

            If Val(.Text) = 0 Then
                Call CRTBAR1.CR_SetBarra("122220000")
                Exit Sub
            Else
                txtCodPDI.Text = Val(.Text)
                Call sCarregaObjeto()
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBDetalhes)
            End If

            .ColSel = .Cols - 1
        End With
    End Sub

    ''' <summary>
    ''' Any switch away from tab 1, whether by the user or by code setting SSTab1.Tab to 0, takes
    ''' the same reset path as the toolbar.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If PreviousTab = 1 Then
            ' Está saindo da aba de edicao
            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btTBNovo)
            Exit Sub
        End If
    End Sub

    Private Sub txtCodPDI_Change() Handles txtCodPDI.Change
        ' Skipped during sCarregaGrade and sLimpaTela; sCarregaObjeto does not set fLoading, so a
        ' record load reaches this line.
        If fLoading Then Exit Sub

        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBAtiva)
    End Sub

    Private Sub txtComent_Change(ByRef Index As Short)
        If fLoading Then Exit Sub
        ' Both guards must pass: no programmatic fill may be running, and the comment frame must
        ' have been opened through EDITA or INCLUI.
        If Not bCRTBAR2 Then Exit Sub

        Call CRTBAR2.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBAtiva)
    End Sub

    Private Sub txtTexto_Change(ByRef Index As Short)
        If fLoading Then Exit Sub

        Call CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.btTBSalva, CRToolBar80.crEnumTBBotaoStatus.crTBAtiva)
    End Sub

    ''' <summary>
    ''' Must run after FichaGestao is set. It resets CRTBAR1 to its list state, fills the grid, and
    ''' then shows the form; 0 is VB6's modeless style.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean)
        Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        Call CRTBAR1.CR_SetBarra("122220000")
        fModoExibe = ModoSelecao

        Call sCarregaGrade()

        Call Me.Show(0, Nothing)
    End Sub

    ''' <summary>
    ''' Write-only; the form never returns the header record, it only reads its person, edition,
    ''' company and display fields.
    ''' </summary>
    Public WriteOnly Property FichaGestao() As o77FichaGestao
        Set(ByVal Value As o77FichaGestao)
            Me.o77FichaGestao = Value
        End Set
    End Property

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        Call CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    ''' <summary>
    ''' Rebuilds the five-column grid from storage. fLoading stays True until Saida, even while
    ''' DoEvents lets other events run in the middle of the loop.
    ''' </summary>
    Private Sub sCarregaGrade()
        Dim lCt As Short
        Dim oCla_Grade As o77FichaGestaoPDIDet

        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        With grGrid
            ' Configura a Grade
            .Cols = 5
            .Row = 0
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 500
            .Text = "Cód. "
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 2800
            .Text = "Prioridade"
            .Col = 2
            .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(2) = 2800
            .Text = "Ação"
            .Col = 3
            .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(3) = 2800
            .Text = "Responsável"
            .Col = 4
            .ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(4) = 2800
            .Text = "Prazo"

            ' Runs after the header is written, so the grid keeps its captions while the old data
            ' rows are cleared.
            Call CRObsoletas.CR_sLimpaGrid(grGrid)

            lCt = 0
            With Me.o77CadFichaGestaoPDIDet
                ' Passes 0 as the code where sCarregaObjeto passes a specific one, and writes each
                ' returned item as one grid row.
                Call .Carrega(Me.o77FichaGestao.CodPessoa, Me.o77FichaGestao.Edicao, 0)
                If Not .FichaGestaoPDIDets Is Nothing Then
                    For Each oCla_Grade In .FichaGestaoPDIDets
                        lCt = lCt + 1
                        With grGrid
                            ' Rows grow only when needed: with Rows = 2 (header plus one), the
                            ' second item gives lCt = 2 > 1, so Rows becomes 3.
                            If lCt > .Rows - 1 Then .Rows = lCt + 1

                            .Row = lCt
                            .Col = 0
                            .Text = oCla_Grade.CodPDI
                            .Col = 1
                            .Text = oCla_Grade.Prioridade
                            .Col = 2
                            .Text = oCla_Grade.Acao
                            .Col = 3
                            .Text = oCla_Grade.Responsavel
                            .Col = 4
                            .Text = oCla_Grade.Prazo
                        End With

                        Call VBLibrary.VB6Methods.DoEvents6()
                    Next
                End If
            End With

            ' An empty result leaves SSTab1 as it was instead of disabling it; INCLUI also enables
            ' it.
            If lCt > 0 Then SSTab1.Enabled = True
        End With

Saida:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume Saida
    End Sub

    ''' <summary>
    ''' pOpcao 0 loads the PDI item whose code is in txtCodPDI, and 1 loads the comment record; any
    ''' other value does nothing except toggle the cursor.
    ''' </summary>
    Private Sub sCarregaObjeto(Optional ByRef pOpcao As Short = 0)
        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case pOpcao
            Case 0
                ' Carrega os Dados da Classe
                With Me.o77CadFichaGestaoPDIDet
                    ' CInt(Val(...)) turns an empty or non-numeric code into 0. Only the first
                    ' returned item is used, through the collection's 1-based index.
                    Call .Carrega(Me.o77FichaGestao.CodPessoa, Me.o77FichaGestao.Edicao, CInt(Val(txtCodPDI.Text)))
                    If Not .FichaGestaoPDIDets Is Nothing Then
                        Me.o77FichaGestaoPDIDet = .FichaGestaoPDIDets(1)
                        With Me.o77FichaGestaoPDIDet
                            txtCodPDI.Text = .CodPDI
                            txtTexto(0).Text = .Prioridade
                            txtTexto(1).Text = .Acao
                            txtTexto(2).Text = .Responsavel
                            txtTexto(3).Text = .Prazo
                        End With
                    End If
                End With

            Case 1
                ' Carrega os Dados da Classe
                With Me.o77CadFichaGestaoPDICom
                    Call .Carrega(Me.o77FichaGestao.CodPessoa, Me.o77FichaGestao.Edicao)
                    If Not .FichaGestaoPDIComs Is Nothing Then
                        Me.o77FichaGestaoPDICom = .FichaGestaoPDIComs(1)
                        With Me.o77FichaGestaoPDICom
                            txtComent(0).Text = .SemComAvaliado
                            txtComent(1).Text = .AnoComAvaliado
                            txtComent(2).Text = .SemComAvaliador
                            txtComent(3).Text = .AnoComAvaliador
                            txtComent(4).Text = .SemComComite
                            txtComent(5).Text = .AnoComComite
                        End With
                    End If
                End With
                ' The toolbar pattern depends on whether a comment record exists, so CRTBAR2
                ' offers different buttons before and after the first save.
                If Me.o77CadFichaGestaoPDICom.FichaGestaoPDIComs Is Nothing Then
                    CRTBAR2.CR_SetBarra("122220000")
                Else
                    CRTBAR2.CR_SetBarra("011220000")
                End If
        End Select

Saida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume Saida
    End Sub

    ''' <summary>
    ''' Clears one group of fields under fLoading so the Change handlers leave Save as it is; option
    ''' 0 is the PDI tab and 1 is the comment frame.
    ''' </summary>
    Private Sub sLimpaTela(Optional ByRef pOpcao As Short = 0)
        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        Select Case pOpcao
            Case 0
                txtCodPDI.Text = ""
                txtTexto(0).Text = ""
                txtTexto(1).Text = ""
                txtTexto(2).Text = ""
                txtTexto(3).Text = ""

            Case 1
                txtComent(0).Text = ""
                txtComent(1).Text = ""
                txtComent(2).Text = ""
                txtComent(3).Text = ""
                txtComent(4).Text = ""
                txtComent(5).Text = ""
        End Select

Saida:
        ' Reset in Saida so that an error while clearing cannot leave every Change handler
        ' silenced.
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume Saida
    End Sub

    ''' <summary>
    ''' Creates the designer controls, then groups the numbered text boxes and labels into the
    ''' txtComent, lblComent, txtTexto and lbl arrays that the handlers index.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        txtComent = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtComent_005, txtComent_004, txtComent_003, txtComent_002, txtComent_001, txtComent_000})
        lblComent = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblComent_005, lblComent_004, lblComent_003, lblComent_002, lblComent_001, lblComent_000})
        txtTexto = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtTexto_003, txtTexto_002, txtTexto_001, txtTexto_000})
        lbl = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lbl_003, lbl_002, lbl_001, lbl_000})
        MyBase.ObjectIsInitializing = False
    End Sub
End Class
