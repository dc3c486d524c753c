' Grades one person's competency evaluation sheet. The sheet is identified by a header (edition,
' hierarchical level, period and evaluation type) plus a person chosen in CRMATR1, and
' o77Tabulacao loads it into the grid with per-item grades and per-competency averages. When
' CRMATR1 answers, sBuscaFichaTabulada fills the grid. A grid click makes sCarregaObjeto load one
' item's grade and texts into the edit frame, and the toolbar's Save writes them back through oTab
' and reloads the sheet. Each method here sets oTab's CodPessoa, Edicao, CodNivel and Periodo from
' the controls before calling it, and bLoad is raised while code fills controls so the Change and
' Click handlers stay quiet.
Partial Friend Class f77TabulacaoNovo
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Lookup forms for level and evaluator, created in Form_Load and again on each button click;
    ''' their Selecao events copy the chosen code and name into the form.
    ''' </summary>
    Private WithEvents fCadNvl As f77CadNivelHierarquico
    Private WithEvents fCadAvl As f77CadAvaliador
    ''' <summary>
    ''' Shared sheet object; every method here sets its key properties just before use, so its state
    ''' follows whatever the header controls hold at that moment.
    ''' </summary>
    Private oTab As New o77Tabulacao
    ''' <summary>
    ''' Five slots, of which Form_Load fills indexes 0 to 2 as the period combo's entries; the combo
    ''' index, not the text, is what goes to oTab.Periodo.
    ''' </summary>
    Dim vPeriodo(4) As String
    Dim lCodPessoa As Integer
    Dim lMatricula As Integer
    ''' <summary>
    ''' True while code fills controls; the Change and Click handlers test it so programmatic
    ''' updates neither reset CRMATR1 nor switch the toolbar.
    ''' </summary>
    Dim bLoad As Boolean
    ''' <summary>
    ''' Set by sCarregaObjeto when the clicked item is found and cleared by Cancel; it gates the
    ''' Edit button and the item part of Save.
    ''' </summary>
    Dim bEditaItem As Boolean
    ''' <summary>
    ''' Privilege code set in Form_Load from D_Priv.TABULA and checked by CR_f76ChecaUsrPriv before
    ''' Edit and Save.
    ''' </summary>
    Dim sUsrPrivInd As String = ""
    Dim sNomePessoa As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' The toolbar handler has no Handles clause, so it is wired here once per instance.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Editing any sheet or item field (this flag and the grade, date, evaluator and text handlers
    ''' below) puts the toolbar into one shared state string.
    ''' </summary>
    Private Sub chkTipoAvalicaoFinalizado_Click() Handles chkTipoAvalicaoFinalizado.Click
        If Not bLoad Then
            CRTBAR1.CR_SetBarra("020110000")
        End If
    End Sub

    Private Sub cmbNota_Click() Handles cmbNota.Click
        If Not bLoad Then
            CRTBAR1.CR_SetBarra("020110000")
        End If
    End Sub

    ''' <summary>
    ''' Changing a key field (period, type, edition or level) resets the person picker; the sheet is
    ''' reloaded only from CRMATR1_Resposta, so a new key takes effect once a person is answered
    ''' again.
    ''' </summary>
    Private Sub cmbPeriodo_Click() Handles cmbPeriodo.Click
        If Not bLoad Then
            CRMATR1.CR_Reset()
        End If
    End Sub

    Private Sub cmbTipoAvaliacao_Click() Handles cmbTipoAvaliacao.Click
        If Not bLoad Then
            CRMATR1.CR_Reset()
        End If
    End Sub

    ''' <summary>
    ''' A fresh lookup form replaces the field each time, and because the field is WithEvents the
    ''' Selecao handler follows the new instance.
    ''' </summary>
    Private Sub cmdCodAvaliador_Click() Handles cmdCodAvaliador.Click
        fCadAvl = New f77CadAvaliador
        VBLibrary.VB6Methods.Load6(fCadAvl)
        fCadAvl.Exibe(True, 0)
    End Sub

    Private Sub cmdCodNivel_Click() Handles cmdCodNivel.Click
        fCadNvl = New f77CadNivelHierarquico
        VBLibrary.VB6Methods.Load6(fCadNvl)
        fCadNvl.Exibe(True, 0)
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Call CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    ''' <summary>
    ''' lCodPessoa must be stored before sBuscaFichaTabulada runs, because that routine copies it
    ''' into oTab. A failed answer clears the body and returns the toolbar to the state set at load.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        If Status Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            lMatricula = CRMATR1.CR_oMatricula
            sNomePessoa = CRMATR1.CR_oNomePessoa
            Call sBuscaFichaTabulada()
            CRTBAR1.CR_SetBarra("010220000")
        Else
            CRTBAR1.CR_SetBarra("000000000")
            Call sLimpaCorpo()
        End If
    End Sub

    ''' <summary>
    ''' The evaluator code is set with bLoad False, so txtCodAvaliador_Change also switches the
    ''' toolbar to its editing state.
    ''' </summary>
    Private Sub fCadAvl_Selecao(ByVal oAval As o77Avaliador) Handles fCadAvl.Selecao
        txtCodAvaliador.Text = oAval.CodAvaliador
        lblNomeAvaliador.Caption = oAval.NomeAvaliador
    End Sub

    Private Sub fCadNvl_Selecao(ByVal oNvl As o77NivelHierarquico) Handles fCadNvl.Selecao
        txtCodNivel.Text = oNvl.CodNivel
        lblDenNivel.Caption = oNvl.Denominacao
    End Sub

    ''' <summary>
    ''' F4 asks for confirmation and then calls EditaEditaFicha(0) with the current key; under On
    ''' Error Resume Next a failing statement is skipped and no error is shown.
    ''' </summary>
    Private Sub Form_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles MyBase.KeyDown
        On Error Resume Next

        Select Case KeyCode
            Case Keys.F4
                If VBLibrary.VB6Methods.MsgBox6("Deseja realmente encerrar esta ficha?", vbYesNo + vbQuestion, "Atenção") = vbYes Then
                    With oTab
                        .CodPessoa = lCodPessoa
                        .Edicao = txtEdicao.Text
                        .CodNivel = CShort(txtCodNivel.Text)
                        .Periodo = cmbPeriodo.ListIndex
                        Call .EditaEditaFicha(0)
                    End With
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Toolbar of the grading. Edit opens the item loaded by a grid click; Save writes the
    ''' evaluator, the date, the item's grade and texts and the sheet's completion flag for the
    ''' evaluation type chosen, then reloads the sheet; Cancel closes the item.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
        ' Evaluation type index, passed as the type argument to each save call so the data lands
        ' under the grade the grid is showing.
        Dim iTipo As Short

        On Error GoTo PROC_ERR

        Select Case Button.Key
            Case "EDITA"
                ' Edit needs both the privilege and an item already loaded by a grid click.
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                If Not bEditaItem Then Exit Sub
                fraEdicao.Visible = True
                fraEdicao.Enabled = True
                CRTBAR1.CR_SetBarra("020210000")
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' Save checks evaluator, then date, then grade; the grade is only required when an
                ' item is open, so the sheet-level fields can be saved without one.
                If Val(txtCodAvaliador.Text) = 0 Then
                    VBLibrary.VB6Methods.MsgBox6("Informe o Código do Avaliador", vbCritical + vbOKOnly, "Crítica")
                    Exit Sub
                End If
                ' FormattedText includes the mask literals, so the date is checked and saved as it
                ' appears on screen.
                If Not VBLibrary.VB6Methods.IsDate6(mskDataAvaliacao.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                    Exit Sub
                End If
                If bEditaItem And cmbNota.ListIndex = -1 Then
                    VBLibrary.VB6Methods.MsgBox6("Informe a Nota!", vbCritical + vbOKOnly, "Crítica")
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                iTipo = cmbTipoAvaliacao.ListIndex
                With oTab
                    .CodPessoa = lCodPessoa
                    .Edicao = txtEdicao.Text
                    .CodNivel = CShort(txtCodNivel.Text)
                    .Periodo = cmbPeriodo.ListIndex
                    Call .EditaAvaliador(Val(txtCodAvaliador.Text))
                    Call .EditaDataAvalicao(mskDataAvaliacao.FormattedText)
                    ' The completion flag is stored per evaluation type; sBuscaFichaTabulada reads
                    ' it back with BuscaFimFicha for the type currently selected.
                    Call .EditaFimFicha(iTipo, chkTipoAvalicaoFinalizado.Value)
                    ' The texts go under complement types 1 evidence, 2 comments, 3 action, as sCarregaObjeto reads them.
                    If bEditaItem Then
                        Call .EditaTabulacao(CShort(Val(txtCodCompetencia.Text)), CShort(Val(txtCodItem.Text)), CShort(Val(cmbNota.Text)), iTipo)
                        Call .EditaTabulacaoComplementar(CShort(Val(txtCodCompetencia.Text)), CShort(Val(txtCodItem.Text)), iTipo, 1, txtEvidencias.Text)
                        Call .EditaTabulacaoComplementar(CShort(Val(txtCodCompetencia.Text)), CShort(Val(txtCodItem.Text)), iTipo, 2, txtComentarios.Text)
                        Call .EditaTabulacaoComplementar(CShort(Val(txtCodCompetencia.Text)), CShort(Val(txtCodItem.Text)), iTipo, 3, txtAcaoDesempenho.Text)
                    End If
                End With
                ' Reloading refreshes the grid and averages with the new grade, and the Cancel
                ' press that follows hides the edit frame and clears bEditaItem.
                Call sBuscaFichaTabulada()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "CANCELA"
                Call sLimpaEdicao()
                bEditaItem = False
                fraEdicao.Visible = False
                ' With a person loaded the toolbar returns to the loaded-sheet state, otherwise to
                ' the empty state.
                CRTBAR1.CR_SetBarra(If(lCodPessoa > 0, "010220000", "000000000"))
            Case "SAI"
                ' Leaves before PROC_EXIT, so the mouse pointer is not touched on this path.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select

' Reached after the other branches and after an error, so an hourglass set by Save is cleared
' either way.
PROC_EXIT:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

PROC_ERR:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado", 0)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' One-time setup of the toolbar, combos, grid columns, grade list and the panels shown per
    ''' CustomID. bLoad guards the start, but sLimpaCabecalho ends by setting it False, so the steps
    ''' after that call run with bLoad False until the last line.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)
        bLoad = True

        sUsrPrivInd = D_Priv.TABULA

        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = (10)
        Me.Left = (50)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        With CRTBAR1
            .CR_ModeloNovo = True
            .CR_PermiteSelecao = False
            .CR_SetBarra("000000000")
        End With

        Call sLimpaCabecalho()

        fCadNvl = New f77CadNivelHierarquico

        fCadAvl = New f77CadAvaliador

        vPeriodo(0) = "Experiência"
        vPeriodo(1) = "Semestral"
        vPeriodo(2) = "Anual"
        ' Period indexes 0, 1 and 2 match these three texts; index 2 is the default.
        cmbPeriodo.AddItem(vPeriodo(0), -1)
        cmbPeriodo.AddItem(vPeriodo(1), -1)
        cmbPeriodo.AddItem(vPeriodo(2), -1)
        cmbPeriodo.ListIndex = 2

        ' oTab uses the session's database class and connection for every later load and save.
        With oTab
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With MATRIC
            .Cadastro = CR_TPCAD_TODOS
            .Pessoa = CR_TPPESSOA_TODOS
            .Situacao = CR_ULTSIT_TODAS
            .PermiteSelecao = True
        End With

        ' The picker is started only after the MATRIC filters above are set.
        CR_fStartMATRIC(CRMATR1)

        With msfGrid
            Dim iWidth As Short
            Dim iTotWidth As Short
            Dim y As Short

            ' Width is read before the columns are set because column 3 is sized from it below.
            iWidth = CShort(.Width)

            .Cols = 6
            .Row = 0
            .Col = 0
            .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(0, 1000)
            .Text = "Competência"

            .Col = 1
            .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .set_ColWidth(1, 3500)
            .Text = "Denominação"

            .Col = 2
            .set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(2, 500)
            .Text = "Item"

            .Col = 3
            .set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .set_ColWidth(3, 4700)
            .Text = "Denominação"

            .Col = 4
            .set_ColAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(4, 500)
            .Text = "Nota"

            .Col = 5
            .set_ColAlignment(5, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(5, 1000)
            .Text = "Média"

            ' iTotWidth starts at zero, so this sums all six column widths.
            For y = 0 To .Cols - 1
                iTotWidth = CShort(iTotWidth + .get_ColWidth(y))
            Next

            ' Column 3 takes whatever the others leave: the fixed columns sum to
            ' 1000+3500+500+500+1000 = 6500, so a grid 12000 wide gives column 3 12000-6500-350 =
            ' 5150.
            iTotWidth = CShort(iTotWidth - .get_ColWidth(3))
            .set_ColWidth(3, iWidth - iTotWidth - 350)

        End With

        ' The first entry's label depends on CustomID but it stays index 0. The add order (first
        ' entry, Gestor, Auto Avaliação) must match the Case 0, 1, 2 branches that choose Nota,
        ' NotaGestor and NotaAuto in sBuscaFichaTabulada and sCarregaObjeto.
        If HSIS.CustomID = "CST0148" Then
            Call cmbTipoAvaliacao.AddItem("Final", -1)
        Else
            Call cmbTipoAvaliacao.AddItem("Consensual", -1)
        End If
        Call cmbTipoAvaliacao.AddItem("Gestor", -1)
        Call cmbTipoAvaliacao.AddItem("Auto Avaliação", -1)
        cmbTipoAvaliacao.ListIndex = 0

        Dim oConc As New o77CadConceitoAvaliacao

        With oConc
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
            .Carrega(0)
        End With

        If oConc.ConceitoAvaliacoes IsNot Nothing Then
            For Each oConceito As o77ConceitoAvaliacao In oConc.ConceitoAvaliacoes
                ' Entries are the numeric Val of each concept code; sCarregaObjeto matches grades
                ' against Val of these entries, and Save sends Val(cmbNota.Text).
                Call cmbNota.AddItem(Val(oConceito.CodConceito), -1)
            Next
        Else
            ' With no concepts both frames are disabled, so no sheet can be opened or graded.
            VBLibrary.VB6Methods.MsgBox6("Não existe Conceitos de Avaliação castrados, por favor, revise o cadastro!", vbCritical, "Crítica")
            fraCabecalho.Enabled = False
            fraCorpo.Enabled = False
        End If

        oConc = Nothing

        ' The extra average labels appear only for these IDs, the same ones for which
        ' sBuscaFichaTabulada fills them; for CST0148 the grade frame is hidden.
        Select Case HSIS.CustomID
            Case "CST0038", _
            "CST0002", _
            "CST0099"
                Label3.Visible = True
                lblMediaTecnica.Visible = True
                Label4.Visible = True
                lblMediaFinal.Visible = True
            Case "CST0148"
                fraNotas.Visible = False
        End Select

        bLoad = False
    End Sub

    ''' <summary>
    ''' Errors are ignored here while the lookup forms and oTab are released.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        With Me
            Call CR_s77SetLeftPos(Me, 1)
        End With
        fCadNvl = Nothing
        fCadAvl = Nothing
        oTab = Nothing
    End Sub

    ''' <summary>
    ''' Reads the codes in columns 0 and 2 of the clicked row; if either is blank, as on the
    ''' zero-height row between competencies, it presses CR_Clicar instead of loading an item.
    ''' </summary>
    Private Sub msfGrid_Click() Handles msfGrid.Click
        Dim sCodCmp As String = ""
        Dim sCodItem As String = ""

        With msfGrid
            .Col = 0
            sCodCmp = .Text
            .Col = 2
            sCodItem = .Text
            If Trim(sCodCmp) <> "" And Trim(sCodItem) <> "" Then
                txtCodCompetencia.Text = sCodCmp
                txtCodItem.Text = sCodItem
                Call sCarregaObjeto(CShort(Val(txtCodCompetencia.Text)), _
                                    CShort(Val(txtCodItem.Text)))
                CRTBAR1.CR_SetBarra("010210000")
                ' Selects the whole row so the loaded item stays highlighted.
                .Col = 0
                .ColSel = .Cols - 1
            Else
                CRTBAR1.CR_ClicaBotao(CRToolBar80.CR_Clicar)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the item as Click does, but then presses the toolbar's CR_Alterar button instead of
    ''' only setting the bar.
    ''' </summary>
    Private Sub msfGrid_DblClick() Handles msfGrid.DblClick
        Dim sCodCmp As String = ""
        Dim sCodItem As String = ""

        With msfGrid
            .Col = 0
            sCodCmp = .Text
            .Col = 2
            sCodItem = .Text
            If Trim(sCodCmp) <> "" And Trim(sCodItem) <> "" Then
                txtCodCompetencia.Text = sCodCmp
                txtCodItem.Text = sCodItem
                Call sCarregaObjeto(CShort(Val(txtCodCompetencia.Text)), _
                                    CShort(Val(txtCodItem.Text)))
                CRTBAR1.CR_ClicaBotao(CRToolBar80.CR_Alterar)
                .Col = 0
                .ColSel = .Cols - 1
            Else
                CRTBAR1.CR_ClicaBotao(CRToolBar80.CR_Clicar)
            End If
        End With
    End Sub

    Private Sub mskDataAvaliacao_Change() Handles mskDataAvaliacao.Change
        If Not bLoad Then
            CRTBAR1.CR_SetBarra("020110000")
        End If
    End Sub

    Private Sub txtAcaoDesempenho_Change() Handles txtAcaoDesempenho.Change
        If Not bLoad Then
            CRTBAR1.CR_SetBarra("020110000")
        End If
    End Sub

    Private Sub txtCodAvaliador_Change() Handles txtCodAvaliador.Change
        If Not bLoad Then
            CRTBAR1.CR_SetBarra("020110000")
        End If
    End Sub

    Private Sub txtCodNivel_Change() Handles txtCodNivel.Change
        If Not bLoad Then
            CRMATR1.CR_Reset()
        End If
    End Sub

    Private Sub txtComentarios_Change() Handles txtComentarios.Change
        If Not bLoad Then
            CRTBAR1.CR_SetBarra("020110000")
        End If
    End Sub

    Private Sub txtEdicao_Change() Handles txtEdicao.Change
        If Not bLoad Then
            CRMATR1.CR_Reset()
        End If
    End Sub

    Private Sub txtEvidencias_Change() Handles txtEvidencias.Change
        If Not bLoad Then
            CRTBAR1.CR_SetBarra("020110000")
        End If
    End Sub

    ''' <summary>
    ''' Loads the sheet for the current key and fills the evaluator, date, completion flag, grid and
    ''' averages. It needs a non-blank edition and a non-zero level; if the sheet has no
    ''' competencies or BuscaEditaFicha returns False, the body is cleared and disabled.
    ''' </summary>
    Private Sub sBuscaFichaTabulada()

        On Error GoTo PROC_ERR

        Dim oCmp As o77FichaCompetencia
        Dim oItem As o77FichaItemCompetencia
        Dim oAval As o77Avaliador
        Dim dNota As Double
        Dim retorno As Object = Nothing

        Dim i As Short

        If Trim(txtEdicao.Text) = "" Then
            VBLibrary.VB6Methods.MsgBox6("Informe a Edição da Avaliação!", vbCritical + vbOKOnly, "Crítica")
            Exit Sub
        End If

        If Val(txtCodNivel.Text) = 0 Then
            VBLibrary.VB6Methods.MsgBox6("Informe o Nível Hierárquico!", vbCritical + vbOKOnly, "Crítica")
            Exit Sub
        End If

        oAval = New o77Avaliador
        With oTab
            .CodPessoa = lCodPessoa
            .Edicao = txtEdicao.Text
            .CodNivel = CShort(txtCodNivel.Text)
            .Periodo = cmbPeriodo.ListIndex
            .Carrega()

            ' VB's And evaluates both operands, so BuscaEditaFicha runs even when there are no
            ' competencies.
            If .Competencias.Count > 0 And _
                .BuscaEditaFicha() Then
                fraCorpo.Enabled = True
                oAval = .BuscaAvaliador()
                If oAval IsNot Nothing Then
                    txtCodAvaliador.Text = oAval.CodAvaliador
                    lblNomeAvaliador.Caption = oAval.NomeAvaliador
                Else
                    txtCodAvaliador.Text = ""
                    lblNomeAvaliador.Caption = ""
                End If

                ' A DBNull date leaves the mask as it was.
                retorno = .BuscaDataAvaliacao()
                If Not IsDBNull(retorno) Then
                    mskDataAvaliacao.Text = retorno
                End If
                chkTipoAvalicaoFinalizado.Value = .BuscaFimFicha(VBLibrary.VB6SpecialMethods.ByVal6(cmbTipoAvaliacao.ListIndex))
                CR_sLimpaGrid(msfGrid)
                msfGrid.Redraw = False
                ' Row 0 holds the headers and i starts at 0, so the first item lands on row 1.
                msfGrid.Rows = 20
                For Each oCmp In .Competencias
                    ' Before each competency after the first, one row is skipped and given zero
                    ' height, which keeps equal values in the merged columns from joining across
                    ' two competencies. Two competencies with two items each fill rows 1 and 2,
                    ' hide row 3, fill rows 4 and 5, and end with Rows = 7.
                    If i <> 0 Then
                        i = CShort(i + 1)
                        msfGrid.set_RowHeight(i, 0)
                    End If
                    For Each oItem In oCmp.ItensAvaliacao
                        i = CShort(i + 1)
                        With msfGrid
                            ' Rows is kept one past the current row, which also shrinks the grid
                            ' from the 20 set above.
                            .Rows = i + 2
                            .Row = i
                            .Col = 0
                            .Text = VBLibrary.VB6Methods.Format6(oCmp.CodCompetencia, "000#", 0, 0)
                            .set_MergeCol(0, True)
                            .Col = 1
                            .Text = UCase(oCmp.Denominacao)
                            .set_MergeCol(1, True)

                            .Col = 2
                            .Text = VBLibrary.VB6Methods.Format6(oItem.CodItem, "000#", 0, 0)
                            .Col = 3
                            ' The ellipsis is appended even when the description is shorter than
                            ' 45 characters.
                            .Text = Strings.Left(oItem.Descricao01, 45) & "..."

                            .Col = 4
                            ' A negative grade means none was given and shows blank.
                            Select Case cmbTipoAvaliacao.ListIndex
                                Case 0
                                    If oItem.Nota >= 0 Then
                                        .Text = oItem.Nota
                                    Else
                                        .Text = ""
                                    End If
                                Case 1
                                    If oItem.NotaGestor >= 0 Then
                                        .Text = oItem.NotaGestor
                                    Else
                                        .Text = ""
                                    End If
                                Case 2
                                    If oItem.NotaAuto >= 0 Then
                                        .Text = oItem.NotaAuto
                                    Else
                                        .Text = ""
                                    End If
                            End Select
                            ' The competency average is recomputed for every item, so each row of
                            ' the group carries the same value and column 5 merges it into one
                            ' cell.
                            dNota = oTab.CalculaNota(oCmp.CodCompetencia, _
                                                     VBLibrary.VB6SpecialMethods.ByVal6(cmbTipoAvaliacao.ListIndex))
                            .Col = 5
                            If dNota >= 0 Then
                                .Text = VBLibrary.VB6Methods.Format6(dNota, "#,##0.00", 0, 0)
                            Else
                                .Text = ""
                            End If
                            .set_MergeCol(5, True)
                        End With
                        ' DoEvents lets the label repaint during the loop; i Mod 4 cycles the dots
                        ' from zero to three.
                        VBLibrary.VB6Methods.DoEvents6()
                        lblTendencia.ForeColor = System.Drawing.Color.Red
                        lblTendencia.FontBold = True
                        lblTendencia.Caption = "CARREGANDO" & VBLibrary.VB6Methods.String6(i Mod 4, ".")
                    Next
                Next
                msfGrid.Redraw = True
                lblTendencia.ForeColor = VBLibrary.VB6Support.FromOleColor6(32768)
                lblTendencia.FontBold = False
                ' Competency code 0 asks for the overall average of the selected type.
                dNota = .CalculaNota(0, VBLibrary.VB6SpecialMethods.ByVal6(cmbTipoAvaliacao.ListIndex))

                ' For this CustomID the average is multiplied by 2.5, so 3.2 is shown as 8.00 and
                ' passed on to BuscaTendencia; a negative value stays negative and still shows
                ' blank.
                If HSIS.CustomID = "CST0099" Then
                    dNota = dNota * 2.5
                End If

                If dNota >= 0 Then
                    lblMediaGeralColaborador.Caption = VBLibrary.VB6Methods.Format6(dNota, "#,##0.00", 0, 0)
                    lblTendencia.Caption = .BuscaTendencia(dNota, VBLibrary.VB6SpecialMethods.ByVal6(cmbTipoAvaliacao.ListIndex))
                Else
                    lblMediaGeralColaborador.Caption = ""
                    lblTendencia.Caption = ""
                End If

                ' These averages are filled only for type index 0, with one decimal, and use the
                ' same 2.5 scaling for CST0099.
                Select Case HSIS.CustomID
                    Case "CST0038", _
                    "CST0002", _
                    "CST0099"
                        If cmbTipoAvaliacao.ListIndex = 0 Then
                            dNota = .MediaFinal()
                            If HSIS.CustomID = "CST0099" Then
                                dNota = dNota * 2.5
                            End If
                            If dNota >= 0 Then
                                lblMediaFinal.Caption = VBLibrary.VB6Methods.Format6(dNota, "#,##0.0", 0, 0)
                            Else
                                lblMediaFinal.Caption = ""
                            End If
                            dNota = .BuscaMediaTecnica()
                            If HSIS.CustomID = "CST0099" Then
                                dNota = dNota * 2.5
                            End If
                            If dNota >= 0 Then
                                lblMediaTecnica.Caption = VBLibrary.VB6Methods.Format6(dNota, "#,##0.0", 0, 0)
                            Else
                                lblMediaTecnica.Caption = ""
                            End If

                        End If
                End Select

            Else
                Call sLimpaCorpo()
                fraCorpo.Enabled = False
            End If
        End With

PROC_EXIT:
        Exit Sub

PROC_ERR:
        With Err()
            Call CR77Lib.oErr.CR_ExibeErros(.Number, .Description, 16, "sBuscaFichaTabulada", 0)
        End With
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Reloads the sheet and copies the grade and the three complementary texts of one item for the
    ''' selected evaluation type into the edit frame.
    ''' </summary>
    Private Sub sCarregaObjeto(ByRef pCodCompetencia As Short, ByRef pCodItem As Short)

        On Error GoTo PROC_ERR

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Raised so that setting the combo and text boxes below does not trigger their toolbar
        ' changes.
        bLoad = True

        Dim oCmp As o77FichaCompetencia
        Dim oItem As o77FichaItemCompetencia
        Dim iAux As Short
        Dim i As Short

        With oTab
            .CodPessoa = lCodPessoa
            .Edicao = txtEdicao.Text
            .CodNivel = CShort(txtCodNivel.Text)
            .Periodo = cmbPeriodo.ListIndex
            .Carrega()

            If .Competencias.Count > 0 Then
                For Each oCmp In .Competencias
                    If oCmp.CodCompetencia = pCodCompetencia Then
                        For Each oItem In oCmp.ItensAvaliacao
                            If oItem.CodItem = pCodItem Then
                                ' This is the only place that sets bEditaItem True; when no item
                                ' matches it keeps its previous value.
                                bEditaItem = True

                                ' The grade is held as a Short and matched against Val of each
                                ' combo entry, so a grade of 3 selects the entry whose Val is 3.
                                Select Case cmbTipoAvaliacao.ListIndex
                                    Case 0
                                        iAux = oItem.Nota
                                    Case 1
                                        iAux = oItem.NotaGestor
                                    Case 2
                                        iAux = oItem.NotaAuto
                                End Select

                                ' An item without a score (no matching entry) shows none.
                                cmbNota.ListIndex = -1
                                For i = 0 To cmbNota.ListCount - 1
                                    If Val(cmbNota.List(i)) = iAux Then
                                        cmbNota.ListIndex = i
                                        Exit For
                                    End If
                                Next

                                txtEvidencias.Text = .CarregaFichaComplementar(VBLibrary.VB6SpecialMethods.ByVal6(oCmp.CodCompetencia), _
                                                                               VBLibrary.VB6SpecialMethods.ByVal6(oItem.CodItem), _
                                                                               VBLibrary.VB6SpecialMethods.ByVal6(cmbTipoAvaliacao.ListIndex), _
                                                                               1)

                                txtComentarios.Text = .CarregaFichaComplementar(VBLibrary.VB6SpecialMethods.ByVal6(oCmp.CodCompetencia), _
                                                                                VBLibrary.VB6SpecialMethods.ByVal6(oItem.CodItem), _
                                                                                VBLibrary.VB6SpecialMethods.ByVal6(cmbTipoAvaliacao.ListIndex), _
                                                                                2)

                                txtAcaoDesempenho.Text = .CarregaFichaComplementar(VBLibrary.VB6SpecialMethods.ByVal6(oCmp.CodCompetencia), _
                                                                                   VBLibrary.VB6SpecialMethods.ByVal6(oItem.CodItem), _
                                                                                   VBLibrary.VB6SpecialMethods.ByVal6(cmbTipoAvaliacao.ListIndex), _
                                                                                   3)

                            End If
                        Next
                    End If
                Next
            End If
        End With

PROC_EXIT:
        bLoad = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

PROC_ERR:
        Call J_sExibeMsg(Err, "sCarregaObjeto")
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Resets the header, with the edition defaulting to the current year, and clears the body.
    ''' </summary>
    Private Sub sLimpaCabecalho()

        On Error GoTo PROC_ERR

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        bLoad = True

        txtEdicao.Text = Year(Today)
        txtCodNivel.Text = ""
        lblDenNivel.Caption = ""
        fraEdicao.Visible = False
        Call sLimpaCorpo()

PROC_EXIT:
        bLoad = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

PROC_ERR:
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Clears everything below the header: evaluator, date, completion flag, grid, edit frame and
    ''' average labels.
    ''' </summary>
    Private Sub sLimpaCorpo()
        On Error GoTo PROC_ERR

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        bLoad = True

        txtCodAvaliador.Text = ""
        lblNomeAvaliador.Caption = ""
        CR_sLimpaMaskEdit(mskDataAvaliacao)
        chkTipoAvalicaoFinalizado.Value = 0
        CR_sLimpaGrid(msfGrid)
        Call sLimpaEdicao()
        lblMediaGeralColaborador.Caption = ""
        lblTendencia.Caption = ""

        lblMediaFinal.Caption = ""
        lblMediaTecnica.Caption = ""

' The exit sets bLoad to False rather than restoring its earlier value, so a caller that had
' raised it, such as sLimpaCabecalho, sees it False afterwards.
PROC_EXIT:
        bLoad = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

PROC_ERR:
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Empties the edit frame; used by Cancel and by sLimpaCorpo, and like the others it leaves
    ''' bLoad False on exit.
    ''' </summary>
    Private Sub sLimpaEdicao()
        On Error GoTo PROC_ERR

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        bLoad = True

        txtCodCompetencia.Text = ""
        txtCodItem.Text = ""
        cmbNota.ListIndex = -1
        txtEvidencias.Text = ""
        txtComentarios.Text = ""
        txtAcaoDesempenho.Text = ""

PROC_EXIT:
        bLoad = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

PROC_ERR:
        Resume PROC_EXIT

    End Sub

End Class
