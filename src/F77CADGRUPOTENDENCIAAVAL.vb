' A register form for groups of evaluation trends: a grid lists the groups, and an edit tab adds,
' changes or deletes them through a shared toolbar handler. sCarregaGrade fills the grid, a grid
' click loads one group into the fields through sCarregaObjeto, and saving or deleting ends by
' clicking Cancel, which reloads the grid. The fLoading flag is raised while code fills the
' controls, so their change handlers do not switch the toolbar into editing state. When the
' quadrant metrics are enabled, the chart type decides how many limit boxes are shown, and the
' form refuses to close until the group's trend count matches that chart.
Option Strict Off
Option Explicit On

Imports CR77Glb
Imports CR77Lib = CRLib80.CR77Lib
Imports CR77LibLogin = CRLgnMgr80.CR77LibLogin
Imports CR77LibView = CRCustom80.CR77LibView

Friend Class F77CadGrupoTendenciaAval
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Raised only by the SELECT button, with the group object currently loaded in the form.
    ''' </summary>
    Public Event Selecao(ByVal oGrupoTendenciaAval As o77GrupoTendenciaAval)
    ''' <summary>
    ''' Data access object that lists, loads, numbers, inserts, updates and deletes groups; its
    ''' connection is set in Form_Load.
    ''' </summary>
    Private oCadGrupoTendenciaAval As o77CadGrupoTendenciaAval = New o77CadGrupoTendenciaAval
    ''' <summary>
    ''' Group currently shown, and the object passed to Inclui, Edita, Exclui and Selecao.
    ''' </summary>
    Private oGrupoTendenciaAval As o77GrupoTendenciaAval = New o77GrupoTendenciaAval
	''' <summary>
	''' Passed to every privilege check on the toolbar.
	''' </summary>
	Private sUsrPrivInd As String = ""

	''' <summary>
	''' True while code writes into the controls; every change handler returns early while it is
	''' set.
	''' </summary>
	Private fLoading As Boolean
	''' <summary>
	''' Chooses between Inclui and Edita when saving; set by INCLUI and cleared by EDITA and
	''' CANCELA.
	''' </summary>
	Private fInclusao As Boolean
''' <summary>
''' Set by Exibe in selection mode so the first grid load preselects the given code, then cleared so
''' later reloads do not repeat it.
''' </summary>
Private fModoExibe As Boolean
    ''' <summary>
    ''' Code of the current group; it is -1 after a click on an empty grid row.
    ''' </summary>
    Private iCodigo As Short
    ''' <summary>
    ''' True only when the metrics condition in Form_Load holds; it is passed to the data calls and
    ''' shows the quadrant fields.
    ''' </summary>
    Dim bUsaMetricas As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
        ' The toolbar event is wired here by hand, not with Handles, so every button is routed to
        ' CRTBAR1_Clicado.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

''' <summary>
''' Opens the trend register for the group in iCodigo; the button is enabled only after a single
''' click on a filled grid row.
''' </summary>
Private Sub cmdTendencias_Click() Handles cmdTendencias.Click
Dim objF77TendenciaAval As New F77CadTendenciaAval

    objF77TendenciaAval.CodGrupo = iCodigo

    VBLibrary.VB6Methods.Load6(objF77TendenciaAval)
    objF77TendenciaAval.Exibe()
End Sub

    ''' <summary>
    ''' Toolbar of the register. New groups take the next code. The quadrant limits and chart type
    ''' are saved only when the metrics are in use. Saving, deleting and cancelling end in Cancel,
    ''' which clears the screen and reloads the grid.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
        Dim sSQL As String

        On Error GoTo TrataErro

        ' Button keys are compared as literal strings, so a renamed key would fall through
        ' silently.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SELECT"
                ' The event fires before the form unloads, so a handler still receives the loaded
                ' group.
                RaiseEvent Selecao(oGrupoTendenciaAval)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                ' Only switches to the edit tab; the fields already hold the group loaded by the
                ' grid click.
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crALTERAR, 0) Then Exit Sub
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                CRTBAR1.CR_SetBarra("222212000")
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crALTERAR, 0) Then Exit Sub
                Call sLimpaTela()
                fInclusao = True
                ' The new code is reserved on screen only; nothing is written until SALVA.
                iCodigo = oCadGrupoTendenciaAval.Proximo()
                txCodGrupo.Text = CStr(iCodigo)
                ' Setting the chart index to 0 hides the third and fourth limits, and its handler
                ' clears them; fLoading stops that handler from changing the toolbar.
                fLoading = True
                cbTipoGrafico.ListIndex = 0
                txLimQ1.Text = ""
                txLimQ2.Text = ""
                fLoading = False
                cmdTendencias.Enabled = False
                CRTBAR1.CR_SetBarra("222212000")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crDELETAR, 0) Then Exit Sub
                ' Editions, sheet types and the group's own trends refer to the group by its code.
                sSQL = " = " & CStr(Val(txCodGrupo.Text))
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT Edicao FROM ADC_PARAM WHERE CodGrupoTendencias" & sSQL, "Edições de Avaliação") Then Exit Sub
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT Edicao FROM ADC_TIPO_FICHAS WHERE CodGrupoTendencias" & sSQL, "Tipos de Fichas") Then Exit Sub
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT Codigo FROM ADC_TENDENCIA_AVALIACAO WHERE CodGrupo" & sSQL, "Tendências do Grupo") Then Exit Sub
                ' Answering No cancels through the toolbar, so the screen is reset just as after a
                ' deletion.
                If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crbtnCancelar)
                    Exit Sub
                End If
                oGrupoTendenciaAval.Codigo = CShort(txCodGrupo.Text)
                oCadGrupoTendenciaAval.Exclui(oGrupoTendenciaAval)
                CR77Lib.oAudit.CR_Registra("Cad. Grupo TendenciaAval/Exclui/Código: " & txCodGrupo.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crbtnCancelar)
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crALTERAR, 0) Then Exit Sub
                ' A description of spaces only counts as missing, and nothing is saved.
                If Trim(txDescricao.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta descrição do Grupo de Tendências!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oGrupoTendenciaAval
                    .Codigo = CShort(txCodGrupo.Text)
                    .Descricao = txDescricao.Text
                    .Desativado = chkDesativado.Value
                    ' An empty limit is stored as 0, which sCarregaObjeto shows empty again.
                    .TipoGrafico = cbTipoGrafico.ListIndex
                    ' The leading "0" lets an empty box convert: "" becomes "0" (0), and "75"
                    ' becomes "075" (75).
                    .MetricaQ1 = CDbl("0" & Trim(txLimQ1.Text))
                    .MetricaQ2 = CDbl("0" & Trim(txLimQ2.Text))
                    .MetricaQ3 = CDbl("0" & Trim(txLimQ3.Text))
                    .MetricaQ4 = CDbl("0" & Trim(txLimQ4.Text))
                End With
                ' The audit entry below uses the same flag to record Inclui or Edita.
                If fInclusao Then
                    oCadGrupoTendenciaAval.Inclui(oGrupoTendenciaAval, bUsaMetricas)
                Else
                    oCadGrupoTendenciaAval.Edita(oGrupoTendenciaAval, bUsaMetricas)
                End If
                CR77Lib.oAudit.CR_Registra("Cad. Grupo TendenciaAval/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & txCodGrupo.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crbtnCancelar)
            Case "CANCELA"
                ' Clears the code, description and flag only, then rebuilds the grid from the
                ' database.
                Call sLimpaTela()
                fInclusao = False
                cmdTendencias.Enabled = False
                CRTBAR1.CR_SetBarra("122222000")
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                Call sCarregaGrade()
        End Select

TrataFim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Shows the error, then resumes at TrataFim so the hourglass set by SALVA is reset.
TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado", 0)
        Resume TrataFim
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        CR77Lib.CR_s77SetLeftPos(Me, 0)

        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        ' The form's data object and the audit log use the same database class and connection from
        ' the login session.
        oCadGrupoTendenciaAval.BDClasse = CR77LibLogin.HSIS.BDClasse
        oCadGrupoTendenciaAval.BDConexao = CR77LibLogin.HSIS.BDConexao

        CR77Lib.oAudit.CR_iClasseBD = CR77LibLogin.HSIS.BDClasse
        CR77Lib.oAudit.CR_iConexao = CR77LibLogin.HSIS.BDConexao

        ' Filling the combo raises its index change event; the flag keeps the toolbar as it is.
        fLoading = True

        cbTipoGrafico.AddItem("4 box", -1)
        cbTipoGrafico.AddItem("9 box", -1)
        cbTipoGrafico.AddItem("16 box", -1)

        cbTipoGrafico.ListIndex = 0

        fLoading = False

        ' The metrics are used only for that customer ID, and only if the table has the
        ' TipoGrafico column, so older databases keep the simple form.
        If CR77LibLogin.HSIS.CustomID = "CST0057" Then
            If CR77Lib.f77ExisteColunaTabela("ADC_GRUPO_TENDENCIA_AVALIACAO", "TipoGrafico") Then
                bUsaMetricas = True
                pnlMetricasQuadrantes.Visible = True
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors in this check are skipped, so they do not block closing.
        On Error Resume Next

        Dim oTendencia As o77CadTendenciaAval = New o77CadTendenciaAval
        oTendencia.BDClasse = CR77LibLogin.HSIS.BDClasse
        oTendencia.BDConexao = CR77LibLogin.HSIS.BDConexao

        ' Loads the trends of the current group and compares their count with the chart: 4 box
        ' needs 4 levels, 9 box needs 9 and 16 box needs 16; otherwise Cancel = 1 keeps the form
        ' open.
        If bUsaMetricas Then
            oTendencia.Carrega(0, iCodigo)

            Select Case cbTipoGrafico.SelectedIndex
                Case 0
                    If oTendencia.Contador <> 4 Then
                        MessageBox.Show("O cadastro de tendências precisa conter 4 níveis! Revise antes de sair.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Cancel = 1 : Exit Sub
                    End If

                Case 1
                    If oTendencia.Contador <> 9 Then
                        MessageBox.Show("O cadastro de tendências precisa conter 9 níveis! Revise antes de sair.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Cancel = 1 : Exit Sub
                    End If

                Case 2
                    If oTendencia.Contador <> 16 Then
                        MessageBox.Show("O cadastro de tendências precisa conter 16 níveis! Revise antes de sair.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Cancel = 1 : Exit Sub
                    End If

                Case Else

            End Select

        End If

        ' Releasing the data objects here means this form is not meant to be used again after
        ' unloading.
        CR77Lib.CR_s77SetLeftPos(Me, 1)
        oCadGrupoTendenciaAval = Nothing
        oGrupoTendenciaAval = Nothing

    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click

        ' ATENÇÃO: Se este evento mudar, alterar o tratamento em grGrid_DblClick() também

        With Me.grGrid
            ' The code is read from column 0, so the cell selection is moved there first.
            .Col = 0

            ' Empty rows come from the blank rows that sCarregaGrade adds to fill the grid height.
            If .Text = "" Then
                iCodigo = -1

                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crbtnCancelar)

                Me.cmdTendencias.Enabled = False

            Else
                iCodigo = CShort(.Text)
                Me.txCodGrupo.Text = CStr(iCodigo)

                Call sCarregaObjeto()

                Me.CRTBAR1.CR_SetBarra("211211000")

                ' Extends the selection across all columns so the whole row is highlighted.
                .ColSel = .Cols - 1
                Me.cmdTendencias.Enabled = True

            End If
        End With

    End Sub

    ''' <summary>
    ''' Same lookup as the single click, but it goes straight to editing and leaves the trends
    ''' button disabled.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick

        With Me.grGrid
            .Col = 0

            If .Text = "" Then
                iCodigo = -1

                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crbtnCancelar)
                Me.cmdTendencias.Enabled = False
            Else
                iCodigo = CShort(.Text)
                Me.txCodGrupo.Text = CStr(iCodigo)

                Call sCarregaObjeto()

                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crbtnAlterar)
                .ColSel = .Cols - 1

                Me.cmdTendencias.Enabled = False
            End If
        End With

    End Sub

    ''' <summary>
    ''' Leaving the edit tab by clicking another tab cancels and discards unsaved changes.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        ' Se estiver saindo da guia de edição...
        If PreviousTab = 1 Then
            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crbtnCancelar)

        End If

    End Sub

	Private Sub txDescricao_Change() Handles txDescricao.Change
		' Any typed change switches the toolbar into editing state; a load by code does not.
		If fLoading Then
			Exit Sub
		End If

        CRTBAR1.CR_SetBarra("220112000")
	End Sub

    Private Sub chkDesativado_Click() Handles chkDesativado.Click

        If fLoading Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("220112000")
    End Sub

    ''' <summary>
    ''' Sets up the toolbar and grid headers, loads the grid and shows the form; in selection mode
    ''' pCodigo is preselected and opened for editing.
    ''' </summary>
    Public Overloads Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        Me.CRTBAR1.CR_ModeloNovo = True

        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("122222000")

        Me.fModoExibe = ModoSelecao
        iCodigo = pCodigo

        With Me.grGrid
            .Cols = 3

            .Row = 0
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(0) = 950
            .Text = "Código"
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' The description takes the rest of the width: the two side columns use 950 each, so
            ' 2240 leaves 340 spare.
            .ColWidth(1) = .Width - 2240
            .Text = "Descrição"
            .Col = 2
            .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(2) = 950
            .Text = "Desativado"
        End With

        Call sCarregaGrade()

        ' Exibe o Formulário
        Me.Show(0, Nothing)

    End Sub
    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)

        CRTBAR1.CR_MostraTitulo(Mostra)


    End Sub
	Private Sub sCarregaGrade()
Dim iLinha As Short
Dim iPos As Short
Dim oColecao As o77CadGrupoTendenciaAval

		On Error GoTo TrataErro

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.fLoading = True

		With grGrid

		.Rows = 1

		' Blank rows fill the visible height, about 230 twips each; a 2300-high grid gets 10 rows,
		' the header included.
		.Rows = .Height / 230

		iPos = 0

		grGrid.Redraw = False

        oColecao = oCadGrupoTendenciaAval
        oColecao.Carrega(0, False, bUsaMetricas)

        If Not oColecao.GrupoTendenciaAval Is Nothing Then
            ' The loop variable is the form field, so after loading it holds the last group listed
            ' until sCarregaObjeto replaces it.
            For Each oGrupoTendenciaAval In oColecao.GrupoTendenciaAval
                iPos = iPos + 1

				If iPos > .Rows - 1 Then
					.Rows = iPos + 1
				End If

				.Row = iPos
				' Remembers the row of the preselected code so it can be highlighted after the
				' loop.
				If oGrupoTendenciaAval.Codigo = iCodigo Then iLinha = iPos
				.Col = 0
				' The code is padded to six digits, so 42 shows as "000042"; CShort reads it back
				' as 42 on click.
				.Text = VBLibrary.VB6Methods.Format6(oGrupoTendenciaAval.Codigo, "00000#", 0, 0)

				.Col = 1
				.Text = oGrupoTendenciaAval.Descricao

                .Col = 2
                .Text = If(oGrupoTendenciaAval.Desativado = 1, "Sim", "Não")

                VBLibrary.VB6Methods.DoEvents6()
            Next

        End If

        oColecao = Nothing

        If iPos > 0 Then
            Me.SSTab1.Enabled = True
            ' Runs only on the first load after Exibe in selection mode, when a positive code was
            ' given.
            If Me.fModoExibe And iCodigo > 0 Then
                Me.txCodGrupo.Text = CStr(iCodigo)
                sCarregaObjeto()
                Me.grGrid.Row = iLinha
                Me.grGrid.Col = 0
                Me.grGrid.ColSel = Me.grGrid.Cols - 1
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crbtnAlterar)
                Me.fModoExibe = False
            End If
        End If

		End With

TrataFimLoop: 
		Me.fLoading = False
		Me.grGrid.Redraw = True
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

		Exit Sub

TrataErro: 
		Dim lErro As Short
		lErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sCarregaGrade", 0)
		

		Resume TrataFimLoop


	End Sub
	
	''' <summary>
	''' Loads the group whose code is in txCodGrupo and copies it into the fields while fLoading is
	''' set.
	''' </summary>
	Private Sub sCarregaObjeto()
Dim oColecao As o77CadGrupoTendenciaAval

		On Error GoTo TrataErro

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.fLoading = True

        oColecao = oCadGrupoTendenciaAval
        ' An empty box gives "0" and loads code 0; "12" gives "012", that is 12.
        oColecao.Carrega(CShort("0" & txCodGrupo.Text), False, bUsaMetricas)

        If Not oColecao.GrupoTendenciaAval Is Nothing Then
            ' Only the first item of the collection is used.
            oGrupoTendenciaAval = oColecao(1)

            With oGrupoTendenciaAval

                iCodigo = .Codigo
                Me.txCodGrupo.Text = CStr(.Codigo)
                Me.txDescricao.Text = .Descricao
                ' A flag of 1 gives "01", which converts to the checked value under Option Strict
                ' Off.
                Me.chkDesativado.Value = "0" & CStr(.Desativado)

                Me.txLimQ1.Text = ""
                Me.txLimQ2.Text = ""
                Me.txLimQ3.Text = ""
                Me.txLimQ4.Text = ""

                If bUsaMetricas Then
                    ' The chart type is set before the limits because its handler clears the
                    ' hidden limit boxes; a limit of 0 is shown as empty.
                    Me.cbTipoGrafico.SelectedIndex = .TipoGrafico
                    Me.txLimQ1.Text = "" & If(.MetricaQ1 = 0, "", .MetricaQ1)
                    Me.txLimQ2.Text = "" & If(.MetricaQ2 = 0, "", .MetricaQ2)
                    Me.txLimQ3.Text = "" & If(.MetricaQ3 = 0, "", .MetricaQ3)
                    Me.txLimQ4.Text = "" & If(.MetricaQ4 = 0, "", .MetricaQ4)

                End If


            End With

        End If

        oColecao = Nothing

TrataFimLoop: 
		Me.fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

		Exit Sub

TrataErro: 
		Dim lErro As Short
		lErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sCarregaObjeto", 0)
		

		Resume TrataFimLoop


	End Sub
	
	''' <summary>
	''' Resets only the code, description and check box; the chart type and limits are reset by
	''' INCLUI itself.
	''' </summary>
	Private Sub sLimpaTela()
		On Error GoTo TrataErro

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Me.fLoading = True

        Me.txCodGrupo.Text = ""
		Me.txDescricao.Text = ""
		Me.chkDesativado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked

TrataFimLoop: 
		Me.fLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

		Exit Sub

TrataErro: 
		Dim lErro As Short
		lErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sLimpaTela", 0)
		

		Resume TrataFimLoop


	End Sub

    Private Sub cbTipoGrafico_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTipoGrafico.SelectedIndexChanged
        ' Index 0 shows two limits, 1 shows three and 2 shows all four, one per quadrant line of
        ' the chosen chart.
        Select Case cbTipoGrafico.SelectedIndex
            Case 0
                lblLimQ3.Visible = False
                txLimQ3.Visible = False
                lblLimQ4.Visible = False
                txLimQ4.Visible = False

            Case 1
                lblLimQ3.Visible = True
                txLimQ3.Visible = True
                lblLimQ4.Visible = False
                txLimQ4.Visible = False

            Case 2
                lblLimQ3.Visible = True
                txLimQ3.Visible = True
                lblLimQ4.Visible = True
                txLimQ4.Visible = True

            Case Else

        End Select

        ' Runs even while loading, so hidden limits always end up empty and are saved as 0.
        Call sLimpaLimitesQ()

        If fLoading Then Exit Sub

        CRTBAR1.CR_SetBarra("220112000")

    End Sub

    ''' <summary>
    ''' Empties the third and fourth limits when they are hidden, so a smaller chart never keeps
    ''' values from a larger one.
    ''' </summary>
    Private Sub sLimpaLimitesQ()
        If Not txLimQ3.Visible Then
            txLimQ3.Text = ""
        End If

        If Not txLimQ4.Visible Then
            txLimQ4.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Each limit box, like the other fields, switches the toolbar to editing state only for typed
    ''' changes.
    ''' </summary>
    Private Sub txLimQ1_Change() Handles txLimQ1.Change
        If fLoading Then Exit Sub

        CRTBAR1.CR_SetBarra("220112000")

    End Sub
    Private Sub txLimQ2_Change() Handles txLimQ2.Change
        If fLoading Then Exit Sub

        CRTBAR1.CR_SetBarra("220112000")

    End Sub
    Private Sub txLimQ3_Change() Handles txLimQ3.Change
        If fLoading Then Exit Sub

        CRTBAR1.CR_SetBarra("220112000")

    End Sub

    Private Sub txLimQ4_Change() Handles txLimQ4.Change
        If fLoading Then Exit Sub

        CRTBAR1.CR_SetBarra("220112000")

    End Sub

End Class
