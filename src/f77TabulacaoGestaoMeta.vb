' Handles the screen where goals on a management sheet get their semester and annual grades. The
' caller hands in the sheet through FichaGestao, then calls Exibe. Form_Load builds the parameter
' and tabulation objects from that sheet. sCarregaGrade then lists the goals in the grid.
' Double-clicking a row goes through sCarregaObjeto to load that goal into the grade boxes. The
' toolbar handler saves or deletes that goal and always finishes by triggering Cancel, which
' clears the boxes and reloads the grid. fLoading stops the grade boxes' Change handlers from
' enabling Save while code fills them.
Imports VBLibrary

Partial Friend Class f77TabulacaoGestaoMeta
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Declared WithEvents so the evaluator register's Selecao event can write the chosen evaluator
    ''' back into this form.
    ''' </summary>
    Private WithEvents fCadAvaliador As f77CadAvaliador

    ''' <summary>
    ''' Form_Load creates and loads this helper for the sheet's company and edition, then keeps its
    ''' first parameter record in o77FichaGestaoParametro.
    ''' </summary>
    Private o77CadFichaGestaoParametro As o77CadFichaGestaoParametro
    ''' <summary>
    ''' Holds the inclusion and revision date windows that the delete branch checks against today.
    ''' </summary>
    Private o77FichaGestaoParametro As o77FichaGestaoParametro
    ''' <summary>
    ''' Reads and writes tabulation rows; Form_Load gives it the shared database class and
    ''' connection.
    ''' </summary>
    Private o77CadTabulacaoGestaoMeta As o77CadTabulacaoGestaoMeta
    ''' <summary>
    ''' Record that is filled and passed to Exclui and Inclui; sCarregaObjeto replaces it with the
    ''' loaded row for the selected goal.
    ''' </summary>
    Private o77TabulacaoGestaoMeta As o77TabulacaoGestaoMeta
    ''' <summary>
    ''' Set only through the FichaGestao property; Form_Load reads it immediately, so it must be
    ''' assigned before the form loads.
    ''' </summary>
    Private o77FichaGestao As o77FichaGestao

    ''' <summary>
    ''' Code of the goal picked in the grid; zero means no goal is selected, and the save branch
    ''' rejects that.
    ''' </summary>
    Private lCodMeta As Integer

    ''' <summary>
    ''' While True, the grade boxes' Change handlers do nothing, so filling them from code does not
    ''' enable Save.
    ''' </summary>
    Private fLoading As Boolean
    Private fInclusao As Boolean
    Private fModoExibe As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub chkExcluiTabulacao_Click() Handles chkExcluiTabulacao.Click

        ' Ticking or unticking the box switches the toolbar between two preset state strings.
        If chkExcluiTabulacao.Value = VBRUN.CheckBoxConstants.vbChecked Then
            Me.CRTBAR1.CR_SetBarra("001220000")
        Else
            Me.CRTBAR1.CR_SetBarra("002220000")
        End If

    End Sub

    ''' <summary>
    ''' Each click creates a new register form; its Selecao event arrives in fCadAvaliador_Selecao.
    ''' </summary>
    Private Sub cmdCadastroAvaliador_Click() Handles cmdCadastroAvaliador.Click
        fCadAvaliador = New f77CadAvaliador
        VB6Methods.Load6(fCadAvaliador)
        fCadAvaliador.Exibe(True, 0)
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button key. Save and Delete end by triggering Cancel, so the
    ''' screen is cleared and the grid reloaded after each change. Any error is shown and then
    ''' control resumes at sai, which restores the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim f_bAvaliadorValidado As Boolean
        Dim f_bValidaInclusaoRevisao As Boolean

        On Error GoTo trata_erro

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "EXCLUI"

                With Me.o77FichaGestaoParametro
                    ' Dates are formatted as yyyymmdd, so comparing the strings follows calendar
                    ' order, because the year comes first and every part has a fixed width. Each
                    ' flag is set when today falls outside the matching window.
                    If VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VB6Methods.Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or _
                                    VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VB6Methods.Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        f_bAvaliadorValidado = True
                    End If
                    If VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VB6Methods.Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or _
                                    VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VB6Methods.Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        f_bValidaInclusaoRevisao = True
                    End If
                End With

                ' The message appears only when today is outside both windows; the confirmation
                ' prompt follows either way.
                If f_bAvaliadorValidado And f_bValidaInclusaoRevisao Then
                    VB6Methods.MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                End If

                ' Answering No triggers Cancel and leaves the stored rows untouched.
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA)
                    Exit Sub
                Else
                    With Me.o77TabulacaoGestaoMeta
                        .CodPessoa = Me.o77FichaGestao.CodPessoa
                        .Edicao = Me.o77FichaGestao.Edicao
                        .CodEmpresa = o77FichaGestao.CodEmpresa
                        .NroFilial = o77FichaGestao.NroFilial
                        .P_EmpLotac = o77FichaGestao.P_EmpLotac
                        .CodLotacao = Me.o77FichaGestao.CodLotacao
                        .CodMeta = Me.lCodMeta

                        ' With the checkbox ticked, the record sent to Exclui carries meta code 0
                        ' instead of the selected goal.
                        If chkExcluiTabulacao.Value = VBRUN.CheckBoxConstants.vbChecked Then
                            Me.o77TabulacaoGestaoMeta.CodMeta = 0
                        End If

                    End With

                    Me.o77CadTabulacaoGestaoMeta.Exclui(Me.o77TabulacaoGestaoMeta)

                    Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA)
                End If
            ' Each failed check leaves through Exit Select, which falls through to sai, so the
            ' hourglass pointer is always reset.
            Case "SALVA"

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                ' Verifica se ha meta selecionada.
                If Val(lCodMeta) = 0 Then
                    VB6Methods.MsgBox6("Selecione uma Meta.", MsgBoxStyle.Critical, "Crítica")
                    Exit Select
                End If

                ' IsNumeric6 must accept both grades before the record is built.
                If Not VB6Methods.IsNumeric6(txtNotaSemestral.Text) Then
                    VB6Methods.MsgBox6("Informe a Nota Semestral da meta.", MsgBoxStyle.Critical, "Crítica")
                    txtNotaSemestral.SetFocus()
                    Exit Select
                End If

                If Not VB6Methods.IsNumeric6(txtNotaAnual.Text) Then
                    VB6Methods.MsgBox6("Informe a Nota Anual da meta.", MsgBoxStyle.Critical, "Crítica")
                    txtNotaAnual.SetFocus()
                    Exit Select
                End If

                With Me.o77TabulacaoGestaoMeta
                    .CodPessoa = Me.o77FichaGestao.CodPessoa
                    .Edicao = Me.o77FichaGestao.Edicao
                    .CodEmpresa = Me.o77FichaGestao.CodEmpresa
                    .NroFilial = Me.o77FichaGestao.NroFilial
                    .P_EmpLotac = Me.o77FichaGestao.P_EmpLotac
                    .CodLotacao = Me.o77FichaGestao.CodLotacao
                    .CodMeta = Me.lCodMeta
                    .CodAvaliador = txtCodAvaliador.Text
                    .NotaSemestral = txtNotaSemestral.Text
                    .NotaAnual = txtNotaAnual.Text
                End With

                ' Saving deletes and then inserts, so an existing row for the same keys is
                ' replaced rather than duplicated.
                With Me.o77CadTabulacaoGestaoMeta
                    .Exclui(Me.o77TabulacaoGestaoMeta)
                    .Inclui(Me.o77TabulacaoGestaoMeta)
                End With

                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA)
            ' Resets the selection and disables the grade frame before reloading the grid, so the
            ' screen shows the newly stored grades.
            Case "CANCELA"
                sLimpaTela()
                Me.lCodMeta = 0

                Me.fraNotas.Enabled = False
                Me.grGrid.SetFocus()

                chkExcluiTabulacao.Value = VBRUN.CheckBoxConstants.vbUnchecked

                sCarregaGrade()
                Me.CRTBAR1.CR_SetBarra("002220000")
        End Select

sai:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        ' Resume sai clears the error state and reaches the cleanup common to every branch.
        J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume sai
    End Sub

    Private Sub fCadAvaliador_Selecao(ByVal oAval As o77Avaliador) Handles fCadAvaliador.Selecao

        ' Fills in the evaluator chosen in the register form. The value is stored later when Save
        ' copies txtCodAvaliador into the record.
        txtCodAvaliador.Text = oAval.CodAvaliador
        lblNomAvaliador.Caption = oAval.NomeAvaliador

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        ' Copies the sheet header into the labels, then prepares the data objects that the grid
        ' and toolbar handlers use.
        Me.Icon = CR77LibView.FMDI.Icon

        ' The sheet comes from FichaGestao, which the caller sets before loading the form.
        With Me.o77FichaGestao
            txtEdicao.Text = .Edicao
            txtNroMatrExterno.Text = .NroMatrExterno
            lblNome.Caption = .NomeExtenso
            txtCodAvaliador.Text = .CodAvaliador
            lblNomAvaliador.Caption = .NomAvaliador
            chkSupervisor.Value = If(.AvaliadorSupervisor, VBRUN.CheckBoxConstants.vbChecked, VBRUN.CheckBoxConstants.vbUnchecked)
        End With

        Me.o77CadFichaGestaoParametro = New o77CadFichaGestaoParametro
        With Me.o77CadFichaGestaoParametro
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
            ' The parameter collection is one-based, so Item(1) is its first record.
            .Carrega(Me.o77FichaGestao.CodEmpresa, Me.o77FichaGestao.Edicao)
            If Not .FichaGestaoParametros Is Nothing Then
                Me.o77FichaGestaoParametro = .FichaGestaoParametros.Item(1)
            End If
        End With

        Me.o77CadTabulacaoGestaoMeta = New o77CadTabulacaoGestaoMeta
        With Me.o77CadTabulacaoGestaoMeta
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        ' Pre-fills the record with the sheet's keys; Save and Delete set them again before each
        ' call.
        Me.o77TabulacaoGestaoMeta = New o77TabulacaoGestaoMeta
        With Me.o77TabulacaoGestaoMeta
            .CodPessoa = Me.o77FichaGestao.CodPessoa
            .Edicao = Me.o77FichaGestao.Edicao
            .CodEmpresa = Me.o77FichaGestao.CodEmpresa
            .NroFilial = Me.o77FichaGestao.NroFilial
            .P_EmpLotac = Me.o77FichaGestao.P_EmpLotac
            .CodLotacao = Me.o77FichaGestao.CodLotacao
        End With

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        ' UnloadMode 1 is VB6's vbFormCode, meaning the unload was started from code (for example
        ' the Exit button). Cancel runs first in that case.
        If UnloadMode = 1 Then
            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbbCANCELA)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        ' Resume Next lets every reference be released even if one step fails.
        On Error Resume Next
        CR_s77SetLeftPos(Me, 1)

        Me.o77CadFichaGestaoParametro = Nothing
        Me.o77FichaGestaoParametro = Nothing
        Me.o77CadTabulacaoGestaoMeta = Nothing
        Me.o77TabulacaoGestaoMeta = Nothing

    End Sub

    Private Sub grGrid_DblClick() Handles grGrid.DblClick

        With grGrid
            ' Row 0 is the header row, so double-clicking it selects nothing.
            If .Row = 0 Then Exit Sub

            .Col = 0
            ' Column 0 holds the goal code. An empty or non-numeric cell gives Val 0, so lCodMeta
            ' stays zero; "37" gives 37.
            If Val(.Text) = 0 Then
                lCodMeta = 0
                Me.CRTBAR1.CR_SetBarra("022220000")
                Exit Sub
            Else
                lCodMeta = Val(.Text)
                sCarregaObjeto()

                Me.CRTBAR1.CR_SetBarra("001110000")

                Me.fraNotas.Enabled = True
                txtNotaSemestral.SetFocus()

                ' The current column is 0, so extending ColSel to the last column highlights the
                ' whole row.
                .ColSel = .Cols - 1
            End If
        End With

    End Sub

    ''' <summary>
    ''' Editing either grade enables Save unless the text was set by code under fLoading.
    ''' </summary>
    Private Sub txtNotaAnual_Change() Handles txtNotaAnual.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.crSTATTBHabilitado)
    End Sub

    Private Sub txtNotaSemestral_Change() Handles txtNotaSemestral.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbbSALVA, CRToolBar80.crEnumTBBotaoStatus.crSTATTBHabilitado)
    End Sub

    ''' <summary>
    ''' Sets up the toolbar and remembers the selection mode. It fills the grid before Show(0),
    ''' which shows the form modeless.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean)
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_ModeloNovo = True
        Me.CRTBAR1.CR_PermiteSelecao = ModoSelecao

        Me.CRTBAR1.CR_SetBarra("002220000")

        Me.fModoExibe = ModoSelecao
        Me.sCarregaGrade()

        Me.Show(0, Nothing)
    End Sub

    Public WriteOnly Property FichaGestao() As o77FichaGestao
        Set(ByVal value As o77FichaGestao)
            Me.o77FichaGestao = value
        End Set
    End Property

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        Me.CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    ''' <summary>
    ''' Rebuilds the four-column grid from the tabulation rows for the sheet, loaded with meta code
    ''' 0. Column widths are in twips.
    ''' </summary>
    Private Sub sCarregaGrade()
        Dim TabuladaAvaliacao As Boolean
        Dim oTabuladaMeta As o77TabulacaoGestaoMeta

        On Error GoTo trata_erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        With grGrid
            .Cols = 4
            .Row = 0

            .Col = 0
            .set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(0, 950)
            .Text = "Cód. Meta"

            .Col = 1
            .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(1, 3000)
            .Text = "Denominação"

            .Col = 2
            .set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(2, 1000)
            .Text = "Nota Sem."

            .Col = 3
            .set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(3, 1000)
            .Text = "Nota Anual"

        End With

        ' Clears earlier data rows before the new rows are added.
        CR_sLimpaGrid(Me.grGrid)

        Dim Lin As Short = 0
        With Me.o77CadTabulacaoGestaoMeta
            .Carrega(Me.o77FichaGestao.CodPessoa, Me.o77FichaGestao.Edicao, Me.o77FichaGestao.CodEmpresa, Me.o77FichaGestao.NroFilial, Me.o77FichaGestao.P_EmpLotac, Me.o77FichaGestao.CodLotacao, 0)

            If Not .FichaGestaoMetaTabuladas Is Nothing Then
                For Each oTabuladaMeta In .FichaGestaoMetaTabuladas
                    ' carrega a nota do meta, caso este avaliador tenha efetuado a pontuação.
                    If TabuladaAvaliacao = False AndAlso oTabuladaMeta.NotaSemestral <> -1 Then
                        txtCodAvaliador.Text = oTabuladaMeta.CodAvaliador
                        lblNomAvaliador.Caption = oTabuladaMeta.NomAvaliador
                        chkSupervisor.Value = VBRUN.CheckBoxConstants.vbUnchecked

                        ' The supervisor box is ticked only when the sheet's evaluator is a
                        ' supervisor and is also the one who graded this row.
                        If Me.o77FichaGestao.AvaliadorSupervisor And Me.o77FichaGestao.CodAvaliador = oTabuladaMeta.CodAvaliador Then
                            chkSupervisor.Value = VBRUN.CheckBoxConstants.vbChecked
                        End If

                        TabuladaAvaliacao = True
                    End If

                    Lin = Lin + 1

                    With grGrid
                        ' The grid grows one row at a time. For example, with Rows = 2 (header
                        ' plus one row), Lin = 2 sets Rows to 3.
                        If Lin > .Rows - 1 Then .Rows = Lin + 1

                        .Row = Lin

                        ' codigo da meta
                        .Col = 0
                        .Text = oTabuladaMeta.CodMeta

                        ' denominacao da meta
                        .Col = 1
                        .Text = oTabuladaMeta.DenMeta

                        ' nota semestral
                        .Col = 2
                        ' A grade of -1 marks "not graded" and is shown as an empty cell.
                        .Text = If(oTabuladaMeta.NotaSemestral = -1, "", CObj(oTabuladaMeta.NotaSemestral))

                        ' nota anual
                        .Col = 3
                        .Text = If(oTabuladaMeta.NotaAnual = -1, "", CObj(oTabuladaMeta.NotaAnual))

                    End With

                    ' Lets the form repaint and handle messages while a long list loads.
                    VB6Methods.DoEvents6()
                    ' Proximo item
                Next oTabuladaMeta
            End If
        End With

sai:
        oTabuladaMeta = Nothing
        ' Reached after errors too, so fLoading is never left True.
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        J_sExibeMsg(Err, "sCarregaGrade")
        Resume sai
    End Sub

    ''' <summary>
    ''' Loads only the selected goal. The first returned row becomes the working record, and its
    ''' code and grades fill the form.
    ''' </summary>
    Private Sub sCarregaObjeto()
        On Error GoTo trata_erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With Me.o77CadTabulacaoGestaoMeta
            .Carrega(Me.o77FichaGestao.CodPessoa, Me.o77FichaGestao.Edicao, Me.o77FichaGestao.CodEmpresa, Me.o77FichaGestao.NroFilial, Me.o77FichaGestao.P_EmpLotac, Me.o77FichaGestao.CodLotacao, Val(lCodMeta))

            If Not .FichaGestaoMetaTabuladas Is Nothing Then
                Me.o77TabulacaoGestaoMeta = .FichaGestaoMetaTabuladas.Item(1)

                With Me.o77TabulacaoGestaoMeta
                    lCodMeta = .CodMeta
                    ' Any negative grade is shown as an empty box, which covers the -1 marker used
                    ' in the grid.
                    txtNotaSemestral.Text = If(.NotaSemestral < 0, "", CObj(.NotaSemestral))
                    txtNotaAnual.Text = If(.NotaAnual < 0, "", CObj(.NotaAnual))
                End With
            End If
        End With

sai:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        J_sExibeMsg(Err, "sCarregaObjeto")
        Resume sai
    End Sub

    ''' <summary>
    ''' Clears both grade boxes under fLoading so their Change handlers do not enable Save, then
    ''' disables the grade frame.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error GoTo trata_erro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        txtNotaSemestral.Text = ""
        txtNotaAnual.Text = ""
        Me.fraNotas.Enabled = False

sai:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

trata_erro:
        J_sExibeMsg(Err, "sLimpaTela")
        Resume sai

    End Sub


End Class
