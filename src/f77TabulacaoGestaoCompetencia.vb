' Lists, in a grid, the competences tabulated for one person's management record and edition, and
' lets the user edit, save or delete each competence's semester and annual scores. The caller must
' set FichaGestao before the form loads, because Form_Load and both loaders read that record, and
' then call Exibe, which fills the grid and shows the form. A double-click on a row loads that
' competence into o77TabulacaoGestaoCompetencia through sCarregaObjeto, and the toolbar's SALVA
' and EXCLUI write it back through o77CadTabulacaoGestaoCompet. Clicking Cancel clears the fields
' and reloads the grid, and every save, delete and code-driven unload ends that way.
Partial Friend Class f77TabulacaoGestaoCompetencia
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Created on each click of cmdCadastroAvaliador; its Selecao event copies the chosen evaluator
    ''' into the form.
    ''' </summary>
    Private WithEvents fCadAvaliador As f77CadAvaliador
    ''' <summary>
    ''' Loads the parameter records for the company and edition; only the first one is kept, in the
    ''' next field.
    ''' </summary>
    Private o77CadFichaGestaoParametro As o77CadFichaGestaoParametro
    ''' <summary>
    ''' Holds the inclusion and revision date windows that SALVA and EXCLUI check, and is passed to
    ''' the comments form. It stays Nothing if the loader returns no collection.
    ''' </summary>
    Private o77FichaGestaoParametro As o77FichaGestaoParametro
    ''' <summary>
    ''' Carrega with competence 0 fills the grid with every competence; with a code it fills
    ''' sCarregaObjeto's single record.
    ''' </summary>
    Private o77CadTabulacaoGestaoCompet As o77CadTabulacaoGestaoCompet
    ''' <summary>
    ''' The record being edited; its key fields are written again before each save or delete, so
    ''' stale keys from a load are never used.
    ''' </summary>
    Private o77TabulacaoGestaoCompetencia As o77TabulacaoGestaoCompetencia
    Private o77FichaGestao As o77FichaGestao
    ''' <summary>
    ''' Competence code of the picked row. Cancel sets it to 0, and a double-click on a row whose
    ''' code is zero sets it to -1.
    ''' </summary>
    Private iCodCompetencia As Short
    ''' <summary>
    ''' While True, the score Change handlers do not enable Save, so text filled by code does not
    ''' count as an edit.
    ''' </summary>
    Private fLoading As Boolean
    Private fInclusao As Boolean
    Private fModoExibe As Boolean

    Private Sub chkExcluiTabulacao_Click() Handles chkExcluiTabulacao.Click
        If chkExcluiTabulacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            CRTBAR1.CR_SetBarra("001220000")
        Else
            CRTBAR1.CR_SetBarra("002220000")
        End If
    End Sub

    ''' <summary>
    ''' The evaluator form is opened fresh each time; its selection comes back through
    ''' fCadAvaliador_Selecao.
    ''' </summary>
    Private Sub cmdCadastroAvaliador_Click() Handles cmdCadastroAvaliador.Click
        fCadAvaliador = New f77CadAvaliador
        VBLibrary.VB6Methods.Load6(fCadAvaliador)
        fCadAvaliador.Exibe(True, 0)
    End Sub

    ''' <summary>
    ''' Hands the parameter and the current record to the comments form, which then blocks this
    ''' form.
    ''' </summary>
    Private Sub cmdComentarios_Click() Handles cmdComentarios.Click
        f77TabulacaoGestaoCompCom.FichaGestaoParametro = o77FichaGestaoParametro
        f77TabulacaoGestaoCompCom.FichaGestaoCompetencia = o77TabulacaoGestaoCompetencia
        f77TabulacaoGestaoCompCom.BloqueiaFormulario(Me)
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim fFicGestaoSemestralSF As Boolean
        Dim fFicGestaoAnuallSF As Boolean
        Dim bTransacao As Boolean
        ' Any error goes to the handler, which rolls back only if a transaction was opened.
        On Error GoTo Erro_CRTBAR1_Clicado
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "EXCLUI"
                With o77FichaGestaoParametro
                    ' Dates are compared as yyyymmdd strings, so text order matches date order,
                    ' e.g. "20240105" < "20240110". A date outside its window sets that window's
                    ' flag.
                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        fFicGestaoSemestralSF = True
                    End If
                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        fFicGestaoAnuallSF = True
                    End If
                End With
                ' The warning shows only when both windows are closed, and it does not stop the
                ' delete, which still asks for confirmation.
                If fFicGestaoSemestralSF And fFicGestaoAnuallSF Then VBLibrary.VB6Methods.MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                ' Answering No clicks Cancel, which clears the form and reloads the grid without
                ' deleting.
                If (CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No) Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.vbTBCancela)
                    GoTo Fim
                Else
                    With o77TabulacaoGestaoCompetencia
                        .CodPessoa = o77FichaGestao.CodPessoa
                        .Edicao = o77FichaGestao.Edicao
                        .CodEmpresa = o77FichaGestao.CodEmpresa
                        ' Fixed key values: branch 0 and a lotation code of 17 "X" characters, the
                        ' same as in Form_Load and SALVA.
                        .NroFilial = 0
                        .P_EmpLotac = CR77Lib.P_EmpLotac
                        .CodLotacao = VBLibrary.VB6Methods.String6(17, "X")
                        .CodCompetencia = iCodCompetencia
                        ' With the box checked, Exclui receives competence 0, the same code
                        ' sCarregaGrade passes to Carrega to list every competence, instead of the
                        ' picked one.
                        If chkExcluiTabulacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                            Me.o77TabulacaoGestaoCompetencia.CodCompetencia = 0
                        End If
                        o77CadTabulacaoGestaoCompet.Exclui(o77TabulacaoGestaoCompetencia)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.vbTBCancela)
                    End With
                End If
            ' These keys need no action here, so they fall through to Fim.
            Case "SELECT"
            Case "EDITA"
            Case "INCLUI"
            Case "SALVA"
                With o77FichaGestaoParametro
                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        fFicGestaoSemestralSF = True
                    End If
                    If VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) < VBLibrary.VB6Methods.Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or VBLibrary.VB6Methods.Format6(Today, "yyyymmdd", 0, 0) > VBLibrary.VB6Methods.Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        fFicGestaoAnuallSF = True
                    End If
                End With
                If fFicGestaoSemestralSF And fFicGestaoAnuallSF Then VBLibrary.VB6Methods.MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                ' Both scores must be numeric before anything is written; GoTo Fim skips the save
                ' and leaves the entered values on screen.
                If Not VBLibrary.VB6Methods.IsNumeric6(txtNotaSemestral.Text) Then VBLibrary.VB6Methods.MsgBox6("Informe uma nota válida!", MsgBoxStyle.Critical, "Crítica") : txtNotaSemestral.SetFocus() : GoTo Fim
                If Not VBLibrary.VB6Methods.IsNumeric6(txtNotaAnual.Text) Then VBLibrary.VB6Methods.MsgBox6("Informe uma nota válida!", MsgBoxStyle.Critical, "Crítica") : txtNotaAnual.SetFocus() : GoTo Fim
                With o77TabulacaoGestaoCompetencia
                    .CodPessoa = o77FichaGestao.CodPessoa
                    .Edicao = o77FichaGestao.Edicao
                    .CodEmpresa = o77FichaGestao.CodEmpresa
                    .NroFilial = 0
                    .P_EmpLotac = CR77Lib.P_EmpLotac
                    .CodLotacao = VBLibrary.VB6Methods.String6(17, "X")
                    .CodCompetencia = iCodCompetencia
                    ' CShort fails on an empty or non-numeric evaluator code. The handler then
                    ' shows the error, and no rollback is needed because no transaction is open
                    ' yet.
                    .CodAvaliador = CShort(txtCodAvaliador.Text)
                    .NotaSemestral = CDbl(txtNotaSemestral.Text)
                    .NotaAnual = CDbl(txtNotaAnual.Text)
                End With
                With o77CadTabulacaoGestaoCompet
                    ' A save replaces the row: it is deleted by key, then inserted again. Inclui
                    ' relies on Exclui having cleared that key first, in one transaction that the
                    ' handler undoes if Inclui raises.
                    CR77LibLogin.HSIS.BDConexao.BeginTrans()
                    ' Set right after BeginTrans, so only a failure inside Exclui, Inclui or the
                    ' commit triggers RollbackTrans.
                    bTransacao = True
                    .Exclui(o77TabulacaoGestaoCompetencia)
                    .Inclui(o77TabulacaoGestaoCompetencia)
                    CR77LibLogin.HSIS.BDConexao.CommitTrans()
                    ' Cleared after the commit, so an error raised by the Cancel click below does
                    ' not roll back committed work.
                    bTransacao = False
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.vbTBCancela)
                End With
            ' Resets the form: clears the scores, forgets the competence, unchecks the delete box
            ' and rebuilds the grid from the database.
            Case "CANCELA"
                sLimpaTela()
                iCodCompetencia = 0
                grGrid.SetFocus()
                chkExcluiTabulacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                CRTBAR1.CR_SetBarra("002220000")
                sCarregaGrade()
            Case Else
        End Select
Fim:
        Exit Sub
Erro_CRTBAR1_Clicado:
        ' Only rolls back a transaction this handler opened, tracked by bTransacao.
        If bTransacao Then CR77LibLogin.HSIS.BDConexao.RollbackTrans()
        J_sExibeMsg(Err(), "CRTBAR1_Clicado")
        ' Resume Fim ends the handler, so an error never leaves the sub at the failing line.
        Resume Fim
    End Sub

    ''' <summary>
    ''' Fills only the screen fields; SALVA later reads the evaluator code back from
    ''' txtCodAvaliador.
    ''' </summary>
    Private Sub fCadAvaliador_Selecao(ByVal oAval As o77Avaliador) Handles fCadAvaliador.Selecao
        With oAval
            txtCodAvaliador.Text = CShort(.CodAvaliador)
            lblNomAvaliador.Caption = .NomeAvaliador
        End With
    End Sub

    ''' <summary>
    ''' Requires o77FichaGestao to be set already, because every With block below dereferences it.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        With o77FichaGestao
            txtEdicao.Text = .Edicao
            txtNroMatrExterno.Text = .NroMatrExterno
            lblNome.Caption = .NomeExtenso
            txtCodAvaliador.Text = CShort(.CodAvaliador)
            lblNomAvaliador.Caption = .NomAvaliador
            chkSupervisor.Value = If(.AvaliadorSupervisor, VBLibrary.VBRUN.CheckBoxConstants.vbChecked, VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked)
        End With
        o77CadFichaGestaoParametro = New o77CadFichaGestaoParametro
        With o77CadFichaGestaoParametro
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .Carrega(o77FichaGestao.CodEmpresa, o77FichaGestao.Edicao)
            ' Item(1) takes the first parameter record of a 1-based collection.
            If Not .FichaGestaoParametros Is Nothing Then o77FichaGestaoParametro = .FichaGestaoParametros.Item(1)
        End With
        Me.o77CadTabulacaoGestaoCompet = New o77CadTabulacaoGestaoCompet
        With Me.o77CadTabulacaoGestaoCompet
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With
        ' A default record with the key fields filled, so the comments button has a record before
        ' any row is picked.
        Me.o77TabulacaoGestaoCompetencia = New o77TabulacaoGestaoCompetencia
        With Me.o77TabulacaoGestaoCompetencia
            .CodPessoa = o77FichaGestao.CodPessoa
            .Edicao = o77FichaGestao.Edicao
            .CodEmpresa = o77FichaGestao.CodEmpresa
            .NroFilial = 0
            .P_EmpLotac = CR77Lib.P_EmpLotac
            .CodLotacao = VBLibrary.VB6Methods.String6(17, "X")
        End With
        CRTBAR1.CR_SetBarra("002220000")
    End Sub

    ''' <summary>
    ''' UnloadMode 1 is an unload requested by code (VB6 vbFormCode). Cancel is clicked first so the
    ''' form is reset before it closes.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If UnloadMode = 1 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.vbTBCancela)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Resume Next lets every reference be released even if positioning the form fails.
        On Error Resume Next
        CR77Lib.CR_s77SetLeftPos(Me, 1)
        Me.o77CadFichaGestaoParametro = Nothing
        Me.o77FichaGestaoParametro = Nothing
        Me.o77CadTabulacaoGestaoCompet = Nothing
        Me.o77TabulacaoGestaoCompetencia = Nothing
        Me.o77FichaGestao = Nothing
    End Sub

    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            ' Row 0 is the header row, so a double-click there is ignored.
            If .Row <> 0 Then
                .Col = 0
                ' Column 0 holds the competence code. A zero code resets the toolbar and marks the
                ' selection as -1 instead of loading a record.
                If Val(.Text) = 0 Then
                    CRTBAR1.CR_SetBarra("002220000")
                    iCodCompetencia = -1
                Else
                    iCodCompetencia = CShort(Val(.Text))
                    txtEdicao.Enabled = False
                    sCarregaObjeto()
                    CRTBAR1.CR_SetBarra("001110000")
                    fraNotas.Enabled = True
                    txtNotaSemestral.SetFocus()
                    ' Extends the selection to the last column, so the whole row appears selected.
                    .ColSel = .Cols - 1
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Any edit by the user enables Save, unless code is filling the box under fLoading.
    ''' </summary>
    Private Sub txtNotaAnual_Change() Handles txtNotaAnual.Change
        If fLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbTBSalva, CRToolBar80.crEnumTBBotaoStatus.vbTBHabilitado)
    End Sub

    Private Sub txtNotaSemestral_Change() Handles txtNotaSemestral.Change
        If fLoading = True Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.vbTBSalva, CRToolBar80.crEnumTBBotaoStatus.vbTBHabilitado)
    End Sub

    ''' <summary>
    ''' Call after FichaGestao is set. Show(0) opens the form modeless, and the grid is loaded
    ''' before it appears.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean)
        CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("002220000")
        fModoExibe = ModoSelecao
        sCarregaGrade()
        MyBase.Show(0, Nothing)
    End Sub

    ''' <summary>
    ''' Must be assigned before the form loads; Form_Load and both loaders read it.
    ''' </summary>
    Public WriteOnly Property FichaGestao() As o77FichaGestao
        Set(ByVal Value As o77FichaGestao)
            o77FichaGestao = Value
        End Set
    End Property

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo((Mostra))
    End Sub

    ''' <summary>
    ''' Rebuilds the 4-column grid and reloads every competence, passing code 0. A score of -1 means
    ''' no score and is shown blank.
    ''' </summary>
    Private Sub sCarregaGrade()
        Dim fAchouAvaliador As Boolean
        Dim iLin As Short
        Dim oTabGestCompet As o77TabulacaoGestaoCompetencia
        On Error GoTo Erro_sCarregaGrade
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' fLoading stays True for the whole fill and is reset at Fim, even after an error.
        fLoading = True
        With grGrid
            .Cols = 4
            .Row = 0
            .Col = 0 : .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter : .ColWidth(0) = 1500 : .Text = "Cód. Competência"
            .Col = 1 : .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : .ColWidth(1) = 2500 : .Text = "Denominação"
            .Col = 2 : .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter : .ColWidth(2) = 950 : .Text = "Nota Sem."
            .Col = 3 : .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter : .ColWidth(3) = 950 : .Text = "Nota Anual"
            CRObsoletas.CR_sLimpaGrid(grGrid)
            iLin = 0
            With Me.o77CadTabulacaoGestaoCompet
                .Carrega(Me.o77FichaGestao.CodPessoa, Me.o77FichaGestao.Edicao, 0)
                If Not .FichaGestaoCompetTabuladas Is Nothing Then
                    For Each oTabGestCompet In .FichaGestaoCompetTabuladas
                        ' The first competence whose semester score is not -1 sets the evaluator
                        ' shown on screen. The supervisor box is checked only when the record
                        ' flags a supervisor evaluator and the two evaluator codes match.
                        If Not fAchouAvaliador Then
                            If oTabGestCompet.NotaSemestral <> -1 Then
                                Me.txtCodAvaliador.Text = CShort(oTabGestCompet.CodAvaliador)
                                Me.lblNomAvaliador.Caption = oTabGestCompet.NomAvaliador
                                Me.chkSupervisor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
                                If (Me.o77FichaGestao.AvaliadorSupervisor And Me.o77FichaGestao.CodAvaliador = oTabGestCompet.CodAvaliador) Then Me.chkSupervisor.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
                                fAchouAvaliador = True
                            End If
                        End If
                        iLin = iLin + 1
                        With grGrid
                            ' Grows the grid one row at a time. With Rows = 2, the second record
                            ' (iLin = 2) raises Rows to 3.
                            If iLin > .Rows - 1 Then .Rows = iLin + 1
                            .Row = iLin
                            .Col = 0 : .Text = CShort(oTabGestCompet.CodCompetencia)
                            .Col = 1 : .Text = oTabGestCompet.DenCompetencia
                            .Col = 2 : .Text = If(oTabGestCompet.NotaSemestral = -1, "", CObj(oTabGestCompet.NotaSemestral))
                            .Col = 3 : .Text = If(oTabGestCompet.NotaAnual = -1, "", CObj(oTabGestCompet.NotaAnual))
                        End With
                        ' Lets the screen repaint between rows while a long list loads.
                        VBLibrary.VB6Methods.DoEvents6()
                    Next
                End If
            End With
        End With
Fim:
        oTabGestCompet = Nothing
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_sCarregaGrade:
        J_sExibeMsg(Err(), "sCarregaGrade")
        Resume Fim
    End Sub

    ''' <summary>
    ''' Loads the one record for iCodCompetencia and takes its first item. The person and evaluator
    ''' codes are then replaced with the management record's values.
    ''' </summary>
    Private Sub sCarregaObjeto()
        On Error GoTo Erro_sCarregaObjeto
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With Me.o77CadTabulacaoGestaoCompet
            .Carrega(Me.o77FichaGestao.CodPessoa, Me.o77FichaGestao.Edicao, iCodCompetencia)
            If Not .FichaGestaoCompetTabuladas Is Nothing Then
                Me.o77TabulacaoGestaoCompetencia = .FichaGestaoCompetTabuladas.Item(1)
                With Me.o77TabulacaoGestaoCompetencia
                    .CodPessoa = Me.o77FichaGestao.CodPessoa
                    .CodAvaliador = Me.o77FichaGestao.CodAvaliador
                    iCodCompetencia = .CodCompetencia
                    ' Any negative score is shown blank here, while the grid blanks only -1.
                    txtNotaSemestral.Text = If(.NotaSemestral < 0, "", CObj(.NotaSemestral))
                    txtNotaAnual.Text = If(.NotaAnual < 0, "", CObj(.NotaAnual))
                End With
            End If
        End With
Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_sCarregaObjeto:
        J_sExibeMsg(Err(), "sCarregaObjeto")
        Resume Fim
    End Sub

    ''' <summary>
    ''' Clears the scores under fLoading so the Change handlers do not enable Save, and disables the
    ''' score frame until another row is picked.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error GoTo Erro_sLimpaTela
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        txtNotaSemestral.Text = ""
        txtNotaAnual.Text = ""
        fraNotas.Enabled = False
Fim:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Erro_sLimpaTela:
        J_sExibeMsg(Err(), "sLimpaTela")
        Resume Fim
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
End Class
