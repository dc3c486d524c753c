' Maintains the sheet types (competencies, goals, potential) configured for one edition, with a
' grid of existing records on the first tab and an editor on the second. The Edicao property must
' be set before Form_Load, which connects the data objects, fills the combos and the grid, and
' uses the types returned by fCarregaGrid to offer only types not yet present. Toolbar clicks go
' through CRTBAR1_Clicado: INCLUI and EDITA open the editor and set fModo, and SALVA validates the
' fields and calls sSalva. After a save or a delete the grid and the type list are rebuilt and the
' cancel button is pressed to go back to the list. Grid clicks set mTipoFicha, which EDITA and
' EXCLUI rely on, and Form_Unload refuses to close while oCadSP.ValidaFichas reports an axis
' weight mismatch.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class f77CadSubParametros
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Mode of the editor: INCLUI sets 1 for insert and EDITA sets 0 for edit; sSalva calls Inclui
    ''' or Edita based on it.
    ''' </summary>
    Dim fModo As Short
    ''' <summary>
    ''' Holds whichever record was last built, loaded or iterated, because sSalva, sCarregaCampos
    ''' and fCarregaGrid each reassign it.
    ''' </summary>
    Dim oSP As New o77SubParam
    ''' <summary>
    ''' Data access for sheet types; each Carrega call refills FichasParam, which fCarregaGrid and
    ''' sCarregaCampos then read.
    ''' </summary>
    Dim oCadSP As New o77CadSubParam
    Dim oCadParam As New o77CadParam
    ''' <summary>
    ''' Edition header fetched in Form_Load; its TipoMetas and UsaFichaMetas decide how the goals
    ''' options behave.
    ''' </summary>
    Dim oParam As New o77Param
	''' <summary>
	''' Declared WithEvents so the picker's Selecao event reaches fCadGrupoTendenciaAval_Selecao.
	''' </summary>
	Public WithEvents fCadGrupoTendenciaAval As F77CadGrupoTendenciaAval
	''' <summary>
	''' Privilege key set in Form_Load and passed to every CR_f76ChecaUsrPriv check on this form.
	''' </summary>
	Dim lsUsrPrivInd As String = ""
	''' <summary>
	''' Edition code used in every query; it comes only from the Edicao property.
	''' </summary>
	Dim mEdicao As String = ""
    ''' <summary>
    ''' Sheet type of the selected record (1, 2 or 3) taken from the first character of its label,
    ''' or -1 when no row is selected; EDITA and EXCLUI use it as the record key.
    ''' </summary>
    Dim mTipoFicha As Short
    ''' <summary>
    ''' When 0, sCarregaTipoFichas never offers "2-Metas".
    ''' </summary>
    Dim mUsaFichaMetas As Short
    ''' <summary>
    ''' Set only by user edits of txPesoTotal, and cleared by sSalva, sLimpaCampos and sMontaGrid;
    ''' SALVA uses it to warn in edit mode.
    ''' </summary>
    Dim mAlterouPeso As Boolean ' social 195 - PESO DAS EDIÇÕES E SUBPARAMETROS 
    ''' <summary>
    ''' True while Form_Load or EDITA fills the fields, so weight text written by code is not
    ''' counted as a user change.
    ''' </summary>
    Dim fLoad As Boolean
    ' Privileges checked by CR_f76ChecaUsrPriv and the toolbar buttons this form presses.
    Private Const AC_EDITA As Short = 2
    Private Const AC_EXCLUI As Short = 3
    Private Const ACAO_EDIT As Short = 4
    Private Const ACAO_CANCEL As Short = 7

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

    Private Sub cbAbrangencia_Click()
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    ''' <summary>
    ''' Like the other click and change handlers, any user edit puts the toolbar into the same state
    ''' that INCLUI and EDITA set when they open the editor.
    ''' </summary>
    Private Sub cbEixo_Click() Handles cbEixo.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub cbQ1_Click() Handles cbQ1.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub cbQ2_Click() Handles cbQ2.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub cbQ3_Click() Handles cbQ3.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub cbQ4_Click() Handles cbQ4.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    ''' <summary>
    ''' ListIndex 0 to 3 follows the "90" to "360 graus" items, and each step enables one more
    ''' quadrant and presets it by the order from sCarregaQuadrantes. For example, index 2 sets Q2
    ''' to Gestor (2), Q3 to Pares (3) and Q4 to Nenhuma (0), and disables Q4. sCarregaCampos sets
    ''' this combo before the quadrants, so stored Q values win over these presets.
    ''' </summary>
    Private Sub cbTipoAvaliacao_Click() Handles cbTipoAvaliacao.Click
        Select Case cbTipoAvaliacao.ListIndex
            Case 0
                cbQ2.ListIndex = 0
                cbQ3.ListIndex = 0
                cbQ4.ListIndex = 0
                cbQ2.Enabled = False
                cbQ3.Enabled = False
                cbQ4.Enabled = False
                chkUsaConsensual.Value = 0
                chkUsaConsensual.Enabled = False
            Case 1
                cbQ2.ListIndex = 2
                cbQ3.ListIndex = 0
                cbQ4.ListIndex = 0
                cbQ2.Enabled = True
                cbQ3.Enabled = False
                cbQ4.Enabled = False
                ' Consensual evaluation is open only at index 1, and only while external
                ' evaluation is unchecked; chkPermiteAvalExterna_Click keeps the same rule.
                chkUsaConsensual.Enabled = (chkPermiteAvalExterna.Value <> 1)
            Case 2
                cbQ2.ListIndex = 2
                cbQ3.ListIndex = 3
                cbQ4.ListIndex = 0
                cbQ2.Enabled = True
                cbQ3.Enabled = True
                cbQ4.Enabled = False
                chkUsaConsensual.Value = 0
                chkUsaConsensual.Enabled = False
            Case 3
                cbQ2.ListIndex = 2
                cbQ3.ListIndex = 3
                cbQ4.ListIndex = 4
                cbQ2.Enabled = True
                cbQ3.Enabled = True
                cbQ4.Enabled = True
                chkUsaConsensual.Value = 0
                chkUsaConsensual.Enabled = False
        End Select
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    ''' <summary>
    ''' The type is read from the first character of the label, so "2-Metas" gives 2. The goals
    ''' frame shows only for type 2. When the edition's TipoMetas is 0, individual is forced on and
    ''' locked. Individual is reset on every change, so switching type drops an earlier check.
    ''' </summary>
    Private Sub cbTipoFicha_Click() Handles cbTipoFicha.Click
        chkPermiteIndividual.Checked = False
        chkPermiteIndividual.Enabled = True
        Select Case VB.Left(cbTipoFicha.List(cbTipoFicha.ListIndex), 1)
            Case 1
                fraMetas.Visible = False
            Case 2
                fraMetas.Visible = True
                fraMetas.Enabled = True
                If oParam.TipoMetas = 0 Then
                    chkPermiteIndividual.Checked = True
                    chkPermiteIndividual.Enabled = False
                End If
            Case 3
                fraMetas.Visible = False
        End Select
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub cbTratativaPeso_Click() Handles cbTratativaPeso.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub chkFinalizada_Click() Handles chkFinalizada.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub chkPermiteAlterarResposta_Click() Handles chkPermiteAlterarResposta.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    ''' <summary>
    ''' External evaluation and consensual evaluation exclude each other. Checking external clears
    ''' and locks consensual, and unchecking it re-enables consensual only when the evaluation type
    ''' is at index 1.
    ''' </summary>
    Private Sub chkPermiteAvalExterna_Click() Handles chkPermiteAvalExterna.Click
        CRTBAR1.CR_SetBarra("2221100")
        If chkPermiteAvalExterna.Value = 1 Then
            chkUsaConsensual.Value = 0
            chkUsaConsensual.Enabled = False
        Else
            If cbTipoAvaliacao.ListIndex = 1 Then
                chkUsaConsensual.Enabled = True
            End If
        End If
    End Sub
    Private Sub chkPermiteGerarPDI_Click()
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub chkPermiteIndividual_Click() Handles chkPermiteIndividual.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub chkUsaConsensual_Click() Handles chkUsaConsensual.Click
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    ''' <summary>
    ''' Opens the trend-group picker; the chosen group comes back through the Selecao event rather
    ''' than from this call.
    ''' </summary>
    Private Sub cmdPL_Click() Handles cmdPL.Click
		fCadGrupoTendenciaAval = New F77CadGrupoTendenciaAval
		Load6(fCadGrupoTendenciaAval)
		fCadGrupoTendenciaAval.Exibe(True, 0)
	End Sub
	''' <summary>
	''' Dispatches on the toolbar button key; ACAO_CANCEL and ACAO_EDIT presses elsewhere in the
	''' form end up here as "CANCELA" and "EDITA".
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
		Dim fCarrega() As Short
		Dim oFicha As o77CadParamDet
        oFicha = New o77CadParamDet

		Select Case Button.Key
			Case "INCLUI"
				' Opens the editor in insert mode without clearing it, so the fields hold whatever
				' sLimpaCampos or an earlier load left there.
				If CR_f76ChecaUsrPriv(lsUsrPrivInd, AC_EDITA, 0) Then
					CRTBAR1.CR_SetBarra("2221100")
					SSTab1.TabEnabled(1) = True
					SSTab1.Tab = 1
					fModo = 1
				End If
			Case "EDITA"
                ' fLoad brackets sCarregaCampos so that writing the stored weight into txPesoTotal
                ' does not set mAlterouPeso.
                fLoad = True
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, AC_EDITA, 0) Then
                    CRTBAR1.CR_SetBarra("2221100")
                    SSTab1.TabEnabled(1) = True
                    SSTab1.Tab = 1
                    ' The type is locked while editing because SALVA reads mTipoFicha back from
                    ' this combo, so the record key cannot change.
                    cbTipoFicha.Enabled = False
                    ' Loads the record for mTipoFicha, which the last grid click or double click
                    ' set.
                    sCarregaCampos(mEdicao, mTipoFicha)
                    txNome.SetFocus()
                    fModo = 0
                    fLoad = False
                End If
			Case "SALVA"

                ' Example: "3-Potencial" gives 3. In edit mode the combo is locked, so this
                ' re-reads the same key.
                mTipoFicha = VB.Left(cbTipoFicha.List(cbTipoFicha.ListIndex), 1)

				' Checks run in a fixed order: name, weight, admission months, quadrants,
				' consensual, goal limits, trend group, then the six dates. The first failure
				' shows a message, focuses its field where possible, and stops the save.
				If Trim(txNome.Text) = "" Then
                    MsgBox6("Nome da avaliaçao não informado!", MsgBoxStyle.Critical, "Aviso")
                    txNome.SetFocus()
                ElseIf Not IsNumeric6(txPesoTotal.Text) Or Trim(txPesoTotal.Text) = "" Or Val(txPesoTotal.Text) <= 0 Then
                    MsgBox6("Peso da avaliaçao incorreto ou não informado!", MsgBoxStyle.Critical, "Aviso")
                    txPesoTotal.SetFocus()
                Else
                    ' This is a warning only and the save goes on. In edit mode, if the user
                    ' changed the weight and CarregaFichas returns any sheet for the edition, the
                    ' user is told to review item weights.
                    If mAlterouPeso And fModo = 0 Then
                        ' social 195 - PESO DAS EDIÇÕES E SUBPARAMETROS 
                        ' verifica se o subparametro já tem pesos dos itens preenchidos
                        oFicha.BDClasse = HSIS.BDClasse
                        oFicha.BDConexao = HSIS.BDConexao
                        oFicha.CarregaFichas(mEdicao, HSIS.CodEmpresa, "", False)
                        If oFicha.Fichas.Count > 0 Then
                            MsgBox6("O Peso da avaliaçao foi alterado. É necessário corrigir o peso dos itens em 'Avaliação/Fichas de Avaliação Modelo'!", MsgBoxStyle.Information, "Aviso")
                        End If
                    End If

                    ' A blank admission field passes and later saves as 0 through Val; only
                    ' non-blank, non-numeric text stops the save.
                    If Not IsNumeric6(txTempoMinAdmissao.Text) And Trim(txTempoMinAdmissao.Text) <> "" Then
                        MsgBox6("Tempo mínimo de meses de admissão para participar da ficha incorreto!", MsgBoxStyle.Critical, "Aviso")
                        txTempoMinAdmissao.SetFocus()
                    ElseIf fValidaQuadrantes() <> 1 Then
                        ' Consensual evaluation needs Q1 and Q2 at index 2 or lower (Nenhuma,
                        ' Auto-avaliação or Gestor); Pares (3) or Subordinados (4) stop the save.
                        If chkUsaConsensual.Value = 1 Then
                            If cbQ1.ListIndex > 2 Then
                                MsgBox6("Este quadrante não permite avaliação consensual!", MsgBoxStyle.Critical, "Aviso")
                                Exit Sub
                            End If
                            If cbQ2.ListIndex > 2 Then
                                MsgBox6("Este quadrante não permite avaliação consensual!", MsgBoxStyle.Critical, "Aviso")
                                Exit Sub
                            End If
                        End If
                        ' Goal limits are checked only for type 2. A blank or negative value is
                        ' rejected, while 0 is accepted.
                        If VB.Left(cbTipoFicha.List(cbTipoFicha.ListIndex), 1) = 2 Then
                            If Trim(txQtdMinMetas.Text) = "" Or Val(txQtdMinMetas.Text) < 0 Then
                                MsgBox6("Quantidade mínima de metas não informada!", MsgBoxStyle.Critical, "Aviso")
                                txQtdMinMetas.SetFocus()
                                Exit Sub
                            End If
                            If Trim(txQtdMaxMetas.Text) = "" Or Val(txQtdMaxMetas.Text) < 0 Then
                                MsgBox6("Quantidade máxima de metas não informada!", MsgBoxStyle.Critical, "Aviso")
                                txQtdMaxMetas.SetFocus()
                                Exit Sub
                            End If
                        End If
                        If Trim(txGrupoTendencias.Text) = "" Then
                            MsgBox6("Nenhum grupo de tendências selecionado!", MsgBoxStyle.Critical, "Aviso")
                            cmdPL.SetFocus()
                            Exit Sub
                        End If

                        ' Each date is tested on FormattedText, the text shaped by the
                        ' "##/##/####" mask that its GotFocus handler applies.
                        If Not IsDate6(txeDtIniInclusao.FormattedText) Then
                            MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical, "Aviso")
                            txeDtIniInclusao.SetFocus()
                            Exit Sub
                        End If

                        If Not IsDate6(txeDtFimInclusao.FormattedText) Then
                            MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical, "Aviso")
                            txeDtFimInclusao.SetFocus()
                            Exit Sub
                        End If

                        If Not IsDate6(txeDtIniRevisao.FormattedText) Then
                            MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical, "Aviso")
                            txeDtIniRevisao.SetFocus()
                            Exit Sub
                        End If

                        If Not IsDate6(txeDtFimRevisao.FormattedText) Then
                            MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical, "Aviso")
                            txeDtFimRevisao.SetFocus()
                            Exit Sub
                        End If

                        If Not IsDate6(txeDtIniAvaliacao.FormattedText) Then
                            MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical, "Aviso")
                            txeDtIniAvaliacao.SetFocus()
                            Exit Sub
                        End If

                        If Not IsDate6(txeDtFimAvaliacao.FormattedText) Then
                            MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical, "Aviso")
                            txeDtFimAvaliacao.SetFocus()
                            Exit Sub
                        End If

                        ' sSalva catches its own errors, so the refresh below runs even when the
                        ' write fails. Rebuilding the type list removes a newly added type, and
                        ' pressing cancel clears the editor and returns to the list tab.
                        sSalva()
                        grAval.Clear()
                        sMontaGrid()
                        ' The returned array has 0 at index 0, and index n holds the type of grid
                        ' row n.
                        fCarrega = fCarregaGrid(mEdicao)
                        sCarregaTipoFichas(fCarrega, mUsaFichaMetas)
                        CRTBAR1.CR_ClicaBotao(ACAO_CANCEL)
                    End If
                End If
            Case "EXCLUI"

				' Deletes the record keyed by edition, company and mTipoFicha from the last grid
				' selection, then refreshes the same way a save does.
				If CR_f76ChecaUsrPriv(lsUsrPrivInd, AC_EXCLUI, 0) Then
                    oCadSP.Exclui(mEdicao, HSIS.CodEmpresa, mTipoFicha)
					grAval.Clear()
					sMontaGrid()
					fCarrega = fCarregaGrid(mEdicao)
					sCarregaTipoFichas(fCarrega, mUsaFichaMetas)
					CRTBAR1.CR_ClicaBotao(ACAO_CANCEL)
				End If
			' Clears and closes the editor. The toolbar state then depends on whether any sheet
			' type is still left to add.
			Case "CANCELA"
				sLimpaCampos()
                cbTipoFicha.Enabled = True
				SSTab1.TabEnabled(1) = False
				SSTab1.Tab = 0
				If Me.cbTipoFicha.ListCount > 0 Then
					CRTBAR1.CR_SetBarra("1222200")
				Else
					CRTBAR1.CR_SetBarra("2222200")
				End If
			Case "IMPRIME"
			' Unload runs Form_Unload, which can refuse to close the form.
			Case "SAI"
				Unload6(Me)
		End Select
    End Sub
    ''' <summary>
    ''' Writes the sheet type on screen for the edition: a new one when fModo is 1, otherwise the
    ''' one being edited (mTipoFicha). Lists and dates are stored as sCarregaCampos reads them back.
    ''' An error is shown and nothing is written.
    ''' </summary>
    Private Sub sSalva()
        On Error GoTo L1

        oSP = New o77SubParam
        With oSP
            .CodEmpresa = HSIS.CodEmpresa
            .Edicao = mEdicao
            .Nome = txNome.Text
            .TipoFicha = mTipoFicha
            ' Example: "4 - 360 graus" is index 3 and is stored as 4. NroEixo and TipoPeso use the
            ' same +1 offset, while Q1 to Q4 keep the raw index.
            .TipoAvaliacao = cbTipoAvaliacao.ListIndex + 1
            .NroEixo = cbEixo.ListIndex + 1
            .TipoPeso = cbTratativaPeso.ListIndex + 1
            .PermiteIndividual = chkPermiteIndividual.Value
            .UsaConsensual = chkUsaConsensual.Value
            ' SALVA has already checked that this text is numeric and above zero.
            .PesoTotal = CDbl(txPesoTotal.Text)
            .DataIniInclusao = txeDtIniInclusao.FormattedText
            .DataFimInclusao = txeDtFimInclusao.FormattedText
            .DataIniRevisao = txeDtIniRevisao.FormattedText
            .DataFimRevisao = txeDtFimRevisao.FormattedText
            .DataIniTabulacao = txeDtIniAvaliacao.FormattedText
            .DataFimTabulacao = txeDtFimAvaliacao.FormattedText
            .PermiteAlterarResposta = chkPermiteAlterarResposta.Value
            .PermiteAvaliacaoExtra = chkPermiteAvalExterna.Value
            .TextoAbertura = txTextoInicio.Text
            .TextoFim = txTextoFim.Text
            .Q1 = cbQ1.ListIndex
            .Q2 = cbQ2.ListIndex
            .Q3 = cbQ3.ListIndex
            .Q4 = cbQ4.ListIndex
            .Finalizada = chkFinalizada.Value
            ' Val turns blank goal, group and admission fields into 0.
            .QtdMinMetas = Val(txQtdMinMetas.Text)
            .QtdMaxMetas = Val(txQtdMaxMetas.Text)
            .CodGrupoTendencias = Val(txGrupoTendencias.Text)
            .TempoMinAdmissao = Val(txTempoMinAdmissao.Text)
            .UsaGrupoConceitos = chkUsaGrupoConceitos.Value
            .NotificaAvaliador = chkNotificaAvaliador.Value
        End With
        If fModo = 1 Then
            oCadSP.Inclui(oSP)
        Else
            oCadSP.Edita(oSP)
        End If
        ' Cleared only after Inclui or Edita returns, so a failed write keeps the pending weight
        ' warning.
        mAlterouPeso = False
        Exit Sub

L1:
        D_DES.J_sExibeMsg(Err, "sSalva")
    End Sub

	''' <summary>
	''' Loads the record for the edition and sheet type and copies the first item of FichasParam
	''' into the fields. When nothing is found, the fields are left as they are. oP only looks up
	''' the trend-group description.
	''' </summary>
	Private Sub sCarregaCampos(ByVal pEdicao As String, ByVal pTipoFicha As Short)
        Dim oP As o77CadGrupoTendenciaAval
        oP = New o77CadGrupoTendenciaAval
        oP.BDClasse = HSIS.BDClasse
        oP.BDConexao = HSIS.BDConexao
        oCadSP.Carrega(pEdicao, HSIS.CodEmpresa, pTipoFicha, False)
        If oCadSP.FichasParam.Count > 0 Then
            oSP = New o77SubParam
            oSP = oCadSP.FichasParam.Item(1)
            With oSP
                txNome.Text = .Nome
                cbTipoAvaliacao.ListIndex = .TipoAvaliacao - 1
                cbEixo.ListIndex = .NroEixo - 1
                ' grAval_Click adds the row's type to the combo when it is missing, because
                ' sCarregaTipoFichas leaves out existing types; without that, this loop would
                ' match nothing.
                For i As Short = 0 To cbTipoFicha.ListCount - 1
                    If VB.Left(cbTipoFicha.List(i), 1) = .TipoFicha Then
                        cbTipoFicha.ListIndex = i
                    End If
                Next
                chkPermiteIndividual.Value = .PermiteIndividual
                chkUsaConsensual.Value = .UsaConsensual
                ' This assignment raises txPesoTotal_Change, which does nothing here because EDITA
                ' has set fLoad.
                txPesoTotal.Text = oLib.CR_fFormataValor(.PesoTotal)
                cbTratativaPeso.ListIndex = .TipoPeso - 1
                txeDtIniInclusao.Text = .DataIniInclusao
                txeDtFimInclusao.Text = .DataFimInclusao
                txeDtIniRevisao.Text = .DataIniRevisao
                txeDtFimRevisao.Text = .DataFimRevisao
                txeDtIniAvaliacao.Text = .DataIniTabulacao
                txeDtFimAvaliacao.Text = .DataFimTabulacao
                chkPermiteAlterarResposta.Value = .PermiteAlterarResposta
                chkPermiteAvalExterna.Value = .PermiteAvaliacaoExtra
                txTextoInicio.Text = .TextoAbertura
                txTextoFim.Text = .TextoFim
                cbQ1.ListIndex = .Q1
                cbQ2.ListIndex = .Q2
                cbQ3.ListIndex = .Q3
                cbQ4.ListIndex = .Q4
                chkFinalizada.Value = .Finalizada
                ' Numeric values go into Text through implicit conversion, which Option Strict Off
                ' allows.
                txQtdMinMetas.Text = .QtdMinMetas
                txQtdMaxMetas.Text = .QtdMaxMetas
                txGrupoTendencias.Text = .CodGrupoTendencias
                lblGrupoTendencias.Caption = oP.BuscaDescricao(.CodGrupoTendencias)
                txTempoMinAdmissao.Text = .TempoMinAdmissao

                chkUsaGrupoConceitos.Value = .UsaGrupoConceitos
                chkNotificaAvaliador.Value = .NotificaAvaliador
            End With
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 after a message when the quadrants are invalid, and 0 otherwise. Index 0
    ''' ("Nenhuma") means unset. There may be no gaps, so a set quadrant needs every earlier one
    ''' set, and no set quadrant may repeat an earlier one. Example: Q1=1, Q2=0, Q3=3 fails the gap
    ''' check, and Q1=2, Q2=2 is ambiguous.
    ''' </summary>
    Private Function fValidaQuadrantes() As Short
        Dim i As Integer
        If cbQ4.ListIndex > 0 Then
            i = 0
            If i = cbQ3.ListIndex OrElse i = cbQ2.ListIndex OrElse i = cbQ1.ListIndex Then
                MsgBox6("As informações dos quadrantes está incorreta!", MsgBoxStyle.Critical, "Aviso")
                Return 1
            End If
        End If
        If cbQ3.ListIndex > 0 Then
            i = 0
            If i = cbQ2.ListIndex OrElse i = cbQ1.ListIndex Then
                MsgBox6("As informações dos quadrantes está incorreta!", MsgBoxStyle.Critical, "Aviso")
                Return 1
            End If
        End If
        If cbQ2.ListIndex > 0 AndAlso 0 = cbQ1.ListIndex Then
            MsgBox6("As informações dos quadrantes está incorreta!", MsgBoxStyle.Critical, "Aviso")
            Return 1
        End If
        ' The duplicate checks only need to consider set quadrants, since the checks above already
        ' reject gaps.
        If cbQ4.ListIndex > 0 Then
            i = cbQ4.ListIndex
            If i = cbQ3.ListIndex OrElse i = cbQ2.ListIndex OrElse i = cbQ1.ListIndex Then
                MsgBox6("Seleção ambígua de quadrantes!", MsgBoxStyle.Critical, "Aviso")
                Return 1
            End If
        End If
        If cbQ3.ListIndex > 0 Then
            i = cbQ3.ListIndex
            If i = cbQ2.ListIndex OrElse i = cbQ1.ListIndex Then
                MsgBox6("Seleção ambígua de quadrantes!", MsgBoxStyle.Critical, "Aviso")
                Return 1
            End If
        End If
        If cbQ2.ListIndex > 0 AndAlso cbQ2.ListIndex = cbQ1.ListIndex Then
            MsgBox6("Seleção ambígua de quadrantes!", MsgBoxStyle.Critical, "Aviso")
            Return 1
        End If
        Return 0
	End Function
	Private Sub sLimpaCampos()
		txNome.Text = ""
		txPesoTotal.Text = ""
		txTextoInicio.Text = ""
		txTextoFim.Text = ""
		' Masks are removed before the text is emptied, and each date field gets its mask back in
		' its GotFocus handler.
		txeDtIniInclusao.Mask = ""
		txeDtIniRevisao.Mask = ""
		txeDtIniAvaliacao.Mask = ""
		txeDtFimInclusao.Mask = ""
		txeDtFimRevisao.Mask = ""
		txeDtFimAvaliacao.Mask = ""
		txeDtIniInclusao.Text = ""
		txeDtIniRevisao.Text = ""
		txeDtIniAvaliacao.Text = ""
		txeDtFimInclusao.Text = ""
		txeDtFimRevisao.Text = ""
		txeDtFimAvaliacao.Text = ""
        txQtdMinMetas.Text = ""
        txQtdMaxMetas.Text = ""

		' Resets the combos to the same first items that Form_Load selects.
		cbTipoAvaliacao.ListIndex = 0
        cbTratativaPeso.ListIndex = 0 'Automático
        If Me.cbTipoFicha.ListCount > 0 Then
            cbTipoFicha.ListIndex = 0
        End If
        cbEixo.ListIndex = 0
		chkPermiteAlterarResposta.Value = System.Windows.Forms.CheckState.Unchecked
		chkPermiteAvalExterna.Value = System.Windows.Forms.CheckState.Unchecked
		chkPermiteIndividual.Value = System.Windows.Forms.CheckState.Unchecked
		chkUsaConsensual.Value = System.Windows.Forms.CheckState.Unchecked
		chkFinalizada.Value = System.Windows.Forms.CheckState.Unchecked
        txGrupoTendencias.Text = ""
        lblGrupoTendencias.Caption = ""
        mAlterouPeso = False
	End Sub

    ''' <summary>
    ''' Shows the picked group. SALVA requires txGrupoTendencias to be non-blank, and sSalva stores
    ''' it through Val.
    ''' </summary>
    Private Sub fCadGrupoTendenciaAval_Selecao(ByVal oGTA As o77GrupoTendenciaAval) Handles fCadGrupoTendenciaAval.Selecao
        txGrupoTendencias.Text = oGTA.Codigo
        lblGrupoTendencias.Caption = oGTA.Descricao
    End Sub
	
	Public Sub Exibe()

        ' Sets up the toolbar and then presses cancel, so the form opens on the list tab with an
        ' empty editor.
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_ModeloNovo = True
		CRTBAR1.CR_PermiteSelecao = False
		CRTBAR1.CR_SetBarra("1222220")
		CRTBAR1.CR_ClicaBotao(ACAO_CANCEL)

        Me.Show(0, Nothing)
		
	End Sub
	
	''' <summary>
	''' Order matters: the data objects get their connection before any query, the combos are filled
	''' before sLimpaCampos or sCarregaCampos select items, and fCarregaGrid runs before
	''' sCarregaTipoFichas, which needs its result.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Me.Top = 15
        Me.Left = 600
        fLoad = True
        lsUsrPrivInd = D_Priv.PARAM
        lblGrupoTendencias.Caption = ""
        ' -1 means no grid row is selected yet.
        mTipoFicha = -1 ' Inicia paramtero 

        With oCadParam
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        With oCadSP
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        sCarregaQuadrantes(cbQ1)
        sCarregaQuadrantes(cbQ2)
        sCarregaQuadrantes(cbQ3)
        sCarregaQuadrantes(cbQ4)

		cbTipoAvaliacao.AddItem("1 - 90 graus", -1)
		cbTipoAvaliacao.AddItem("2 - 180 graus", -1)
		cbTipoAvaliacao.AddItem("3 - 270 graus", -1)
		cbTipoAvaliacao.AddItem("4 - 360 graus", -1)
        cbTipoAvaliacao.ListIndex = 0

        cbTratativaPeso.AddItem("Automático", -1)
        cbTratativaPeso.AddItem("Manual", -1)
        cbTratativaPeso.ListIndex = 0

        cbEixo.AddItem("X", -1)
        cbEixo.AddItem("Y", -1)
        cbEixo.ListIndex = 0

        fraMetas.Visible = False
        fraQuadrantes.Height = 3675
        sMontaGrid()
        oParam = oCadParam.BuscaFicha(HSIS.CodEmpresa, mEdicao)
        ' The status bar is filled only when BuscaFicha found the edition, that is, when
        ' CodEmpresa is non-empty.
        If oParam.CodEmpresa <> "" Then
            stBar1.Panels.Item(1).Text = "Edição: " & mEdicao
            stBar1.Panels.Item(2).Text = "Nome: " & oParam.Nome
            stBar1.Panels.Item(3).Text = "Abrangência: " & fBuscaNomeAbrangencia(oParam.Abrangencia)
            stBar1.Panels.Item(4).Text = "Peso Total: " & oParam.PesoTotal
        End If
        Dim fCarrega() As Short
        fCarrega = fCarregaGrid(mEdicao)
        ' Kept in a field so that refreshes after a save or delete apply the same goals rule.
        mUsaFichaMetas = oParam.UsaFichaMetas
        sCarregaTipoFichas(fCarrega, mUsaFichaMetas)

        CRTBAR1.CR_SetBarra("1222200")
        SSTab1.Tab = 0

        SSTab1.TabEnabled(1) = False

        mAlterouPeso = False
        fLoad = False

    End Sub

    ''' <summary>
    ''' Offers only types the edition does not have yet, and also drops goals when pUsaFichaMetas is
    ''' 0. Example: pJaExiste {0,1,3} with pUsaFichaMetas 1 leaves only "2-Metas". The 0 placeholder
    ''' at index 0 matches no type.
    ''' </summary>
    Private Sub sCarregaTipoFichas(ByRef pJaExiste() As Short, ByRef pUsaFichaMetas As Short)
        Dim bOk1 As Boolean
        Dim bOk2 As Boolean
        Dim bOk3 As Boolean
        Dim i As Short

        bOk1 = True ' Tradicional(Competências)
        bOk2 = True ' Metas
        bOk3 = True ' Potencial

        For i = 0 To UBound6(pJaExiste, 1)
            If pJaExiste(i) = 1 Then bOk1 = False 'Tradicional(Competências)
            If pJaExiste(i) = 2 Then bOk2 = False 'Metas
            If pJaExiste(i) = 3 Then bOk3 = False 'Potencial
        Next
        If pUsaFichaMetas = 0 Then bOk2 = False
        cbTipoFicha.Clear()
        If bOk1 Then cbTipoFicha.AddItem("1-Competências", -1)
        If bOk2 Then cbTipoFicha.AddItem("2-Metas", -1)
        If bOk3 Then cbTipoFicha.AddItem("3-Potencial", -1)
        If cbTipoFicha.ListCount > 0 Then cbTipoFicha.ListIndex = 0

    End Sub
	''' <summary>
	''' Maps stored codes to grid labels; any other value returns Nothing. The labels differ from
	''' the combo items, but grid clicks read only the first character, so both forms give the same
	''' type.
	''' </summary>
	Private Function fBuscaNomeTipoAval(ByVal pSubTipoAval As Short) As String
		Select Case pSubTipoAval
			Case 1
				fBuscaNomeTipoAval = "1 - 90 graus"
			Case 2
				fBuscaNomeTipoAval = "2 - 180 graus"
			Case 3
				fBuscaNomeTipoAval = "3 - 270 graus"
			Case 4
				fBuscaNomeTipoAval = "4 - 360 graus"
		End Select
	End Function
	Private Function fBuscaNomeTipoFicha(ByVal pTipoFicha As Short) As String
		Select Case pTipoFicha
			Case 1
				fBuscaNomeTipoFicha = "1 - Competências"
			Case 2
				fBuscaNomeTipoFicha = "2 - Metas"
			Case 3
                fBuscaNomeTipoFicha = "3 - Potencial"
        End Select
    End Function
    ''' <summary>
    ''' Label for the edition's abrangência code in the status bar; unknown codes return Nothing.
    ''' </summary>
    Private Function fBuscaNomeAbrangencia(ByVal pAbrang As Short) As String
        Select Case pAbrang
            Case 1
                fBuscaNomeAbrangencia = "1 - Empresa"
            Case 2
                fBuscaNomeAbrangencia = "2 - Empresa/Filial"
            Case 3
                fBuscaNomeAbrangencia = "3 - Empresa/Filial/Lotação"
            Case 4
                fBuscaNomeAbrangencia = "4 - Empresa/Grupo Atividade"
            Case 5
                fBuscaNomeAbrangencia = "5 - Empresa/Filial/Grupo Atividade"
            Case 6
                fBuscaNomeAbrangencia = "6 - Empresa/Cargo"
            Case 7
                fBuscaNomeAbrangencia = "7 - Empresa/Filial/Cargo"
            Case 8
                fBuscaNomeAbrangencia = "8 - Empresa/Colaborador"
        End Select
    End Function
    ''' <summary>
    ''' Passes type 0 to Carrega and writes every returned record into rows from 1 on. Rows is
    ''' raised to 30 plus the row number each time, so the third record sets 33 rows. Returns the
    ''' types by row, and with no records it returns the single-element array {0}.
    ''' </summary>
    Private Function fCarregaGrid(ByVal pEdicao As String) As Short()
        Dim iLin As Short
        Dim aTipoFicha() As Short
        iLin = 1
        ReDim aTipoFicha(0)
        oSP = New o77SubParam
        oCadSP.Carrega(pEdicao, HSIS.CodEmpresa, 0, False)
        With grAval
            .Redraw = False
            For Each oSP In oCadSP.FichasParam
                .Rows = 30 + iLin
                .Row = iLin
                .Col = 0
                .Text = oSP.Edicao
                .Col = 1
                .Text = oSP.Nome
                .Col = 2
                .Text = fBuscaNomeTipoFicha(oSP.TipoFicha)
                .Col = 3
                .Text = fBuscaNomeTipoAval(oSP.TipoAvaliacao)
                .Col = 4
                ' NroEixo 1 shows "X" and any other value shows "Y"; TipoPeso 1 shows "Automático"
                ' and anything else shows "Manual".
                .Text = If(oSP.NroEixo = 1, "X", "Y")
                .Col = 5
                .Text = Format6(oSP.PesoTotal, "#,##0.00", 0, 0)
                .Col = 6
                .Text = If(oSP.TipoPeso = 1, "1 - Automático", "2 - Manual")
                .Col = 7
                .Text = If(oSP.PermiteIndividual = 1, "Sim", "Não")
                .Col = 8
                .Text = If(oSP.UsaConsensual = 1, "Sim", "Não")
                .Col = 9
                .Text = If(oSP.PermiteAlterarResposta = 1, "Sim", "Não")
                .Col = 10
                .Text = If(oSP.PermiteAvaliacaoExtra = 1, "Sim", "Não")
                .Col = 11
                .Text = oSP.DataIniInclusao
                .Col = 12
                .Text = oSP.DataFimInclusao
                .Col = 13
                .Text = oSP.DataIniRevisao
                .Col = 14
                .Text = oSP.DataFimRevisao
                .Col = 15
                .Text = oSP.DataIniTabulacao
                .Col = 16
                .Text = oSP.DataFimTabulacao
                .Col = 17
                .Text = If(oSP.Finalizada = 1, "Sim", "Não")

                ReDim Preserve aTipoFicha(iLin)
                aTipoFicha(iLin) = oSP.TipoFicha
                iLin = iLin + 1
            Next
            .Redraw = True
        End With
        fCarregaGrid = aTipoFicha
    End Function
    ''' <summary>
    ''' The item order is the stored Q value and is relied on by cbTipoAvaliacao_Click and the
    ''' consensual check. The combo is recognised by its Name, so only cbQ1 starts on
    ''' Auto-avaliação.
    ''' </summary>
    Private Sub sCarregaQuadrantes(ByRef pCombo As VBLibrary.VB6ComboBox)
        pCombo.AddItem("Nenhuma", -1)
        pCombo.AddItem("Auto-avaliação", -1)
        pCombo.AddItem("Gestor", -1)
        pCombo.AddItem("Pares", -1)
        pCombo.AddItem("Subordinados", -1)
        pCombo.ListIndex = 0
        If pCombo.Name = "cbQ1" Then pCombo.ListIndex = 1
    End Sub

	''' <summary>
	''' Writes the 18 header cells on row 0. Column 0 has zero width but holds the edition code,
	''' which grid clicks test to tell filled rows from empty ones.
	''' </summary>
	Private Sub sMontaGrid()
		mAlterouPeso = False
		With grAval
			.Cols = 18
			.Rows = 30
			.Row = 0
			
			.Col = 0
			.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(0) = 0
			.Text = "Edição"
			
			.Col = 1
			.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.ColWidth(1) = 3500
			.Text = "Nome"
			
			.Col = 2
			.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.ColWidth(2) = 1400
			.Text = "Tipo de Ficha"
			
			.Col = 3
            .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(3) = 1200
            .Text = "Tipo Aval."

            .Col = 4
            .ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(4) = 800
            .Text = "Eixo"

            .Col = 5
			.ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.ColWidth(5) = 1000
			.Text = "Peso Total"
			
			.Col = 6
			.ColAlignment(6) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
			.ColWidth(6) = 1200
			.Text = "Tipo de Peso"
			
			.Col = 7
			.ColAlignment(7) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(7) = 1500
			.Text = "Permite Indiv."
			
			.Col = 8
			.ColAlignment(8) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(8) = 1200
			.Text = "Usa Consens."
			
			.Col = 9
			.ColAlignment(9) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(9) = 1500
			.Text = "Permite Alt. Resp."
			
			.Col = 10
			.ColAlignment(10) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(10) = 1500
			.Text = "Permite Aval. Extra"
			
			.Col = 11
			.ColAlignment(11) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(11) = 1500
			.Text = "Data Ini Inc."
			
			.Col = 12
			.ColAlignment(12) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(12) = 1500
			.Text = "Data Fim Inc."
			
			.Col = 13
			.ColAlignment(13) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(13) = 1500
			.Text = "Data Ini Rev."
			
			.Col = 14
			.ColAlignment(14) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(14) = 1500
			.Text = "Data Fim Rev."
			
			.Col = 15
			.ColAlignment(15) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(15) = 1500
			.Text = "Data Ini Aval."
			
			.Col = 16
			.ColAlignment(16) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(16) = 1500
			.Text = "Data Fim Aval."
			
			.Col = 17
			.ColAlignment(17) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(17) = 1200
            .Text = "Finalizada"
        End With
    End Sub
    ''' <summary>
    ''' ValidaFichas returns 1 for an X axis mismatch and 2 for a Y axis mismatch, as the messages
    ''' show. Setting Cancel to -1 keeps the form open until the weights agree.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Dim OK As Short
        OK = oCadSP.ValidaFichas(mEdicao, HSIS.CodEmpresa)
        If OK = 1 Then
            MsgBox6("A soma dos pesos das fichas do Eixo X não atinge ou ultrapassa o peso da Edição!" & vbCrLf & "É necessário verificar ou desativar os tipos de fichas para sair da tela.", MsgBoxStyle.Critical, "Aviso")
            Cancel = -1
        ElseIf OK = 2 Then
            MsgBox6("A soma dos pesos das fichas do Eixo Y não atinge ou ultrapassa o peso da Edição!" & vbCrLf & "É necessário verificar ou desativar os tipos de fichas para sair da tela.", MsgBoxStyle.Critical, "Aviso")
            Cancel = -1
        End If
    End Sub

    ''' <summary>
    ''' An empty hidden column 0 means the row has no record, and the toolbar is then reset by
    ''' whether types remain to add. Otherwise the type comes from column 2, the goals frame follows
    ''' it, and the type is selected in the combo.
    ''' </summary>
    Private Sub grAval_Click() Handles grAval.Click
        Dim i As Short
        Dim lAddTipoFicha As Boolean


        With grAval
            .Col = 0
            mTipoFicha = -1
            If Trim(.Text) = "" Then
                If Me.cbTipoFicha.ListCount > 0 Then
                    CRTBAR1.CR_SetBarra("1222200")
                Else
                    CRTBAR1.CR_SetBarra("2222200")
                End If
            Else

                .Col = 2
                mTipoFicha = VB.Left(.Text, 1)
                If mTipoFicha = 2 Then
                    fraMetas.Visible = True
                Else
                    fraMetas.Visible = False
                End If

                For i = 0 To cbTipoFicha.ListCount - 1
                    If VB.Left(cbTipoFicha.List(i), 1) = mTipoFicha Then
                        cbTipoFicha.ListIndex = i
                        lAddTipoFicha = True
                    End If
                Next
                ' The type is added when missing so that EDITA's sCarregaCampos can select it.
                If Not lAddTipoFicha Then
                    Select Case mTipoFicha
                        Case 1
                            cbTipoFicha.AddItem("1-Competências", -1)
                        Case 2
                            cbTipoFicha.AddItem("2-Metas", -1)
                        Case 3
                            cbTipoFicha.AddItem("3-Potencial", -1)
                    End Select

                End If

                CRTBAR1.CR_SetBarra("2112100")
                ' Selecting from column 0 to the last column highlights the whole row.
                .Col = 0
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' With edit privilege, records the row's type and presses the edit button, so a double click
    ''' behaves like selecting the row and choosing EDITA.
    ''' </summary>
    Private Sub grAval_DblClick() Handles grAval.DblClick
        grAval.Col = 0
        mTipoFicha = -1
        If Trim(grAval.Text) <> "" Then
            If CR_f76ChecaUsrPriv(lsUsrPrivInd, AC_EDITA, 0) Then

                grAval.Col = 2
                mTipoFicha = VB.Left(grAval.Text, 1)

                grAval.Col = 0
                grAval.ColSel = grAval.Cols - 1
                CRTBAR1.CR_ClicaBotao(ACAO_EDIT)
            End If

        End If
    End Sub

    Private Sub txEdicao_Change()
        CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txeDtFimAvaliacao_Change() Handles txeDtFimAvaliacao.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txeDtFimAvaliacao_GotFocus() Handles txeDtFimAvaliacao.GotFocus
        ' The mask comes back on focus because sLimpaCampos removes it; the date handlers below do
        ' the same.
        txeDtFimAvaliacao.Mask = "##/##/####"
    End Sub

    Private Sub txeDtFimInclusao_Change() Handles txeDtFimInclusao.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txeDtFimInclusao_GotFocus() Handles txeDtFimInclusao.GotFocus
        txeDtFimInclusao.Mask = "##/##/####"
    End Sub

    Private Sub txeDtFimRevisao_Change() Handles txeDtFimRevisao.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txeDtFimRevisao_GotFocus() Handles txeDtFimRevisao.GotFocus
        txeDtFimRevisao.Mask = "##/##/####"
    End Sub

    Private Sub txeDtIniAvaliacao_Change() Handles txeDtIniAvaliacao.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txeDtIniAvaliacao_GotFocus() Handles txeDtIniAvaliacao.GotFocus
        txeDtIniAvaliacao.Mask = "##/##/####"
    End Sub

    Private Sub txeDtIniInclusao_Change() Handles txeDtIniInclusao.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txeDtIniInclusao_GotFocus() Handles txeDtIniInclusao.GotFocus
        txeDtIniInclusao.Mask = "##/##/####"
    End Sub

    Private Sub txeDtIniRevisao_Change() Handles txeDtIniRevisao.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txeDtIniRevisao_GotFocus() Handles txeDtIniRevisao.GotFocus
        txeDtIniRevisao.Mask = "##/##/####"
    End Sub

    Private Sub txGrupoTendencias_Change() Handles txGrupoTendencias.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txNome_Change() Handles txNome.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txPesoTotal_Change() Handles txPesoTotal.Change
        ' This is the only change handler that checks fLoad, because it alone feeds the weight
        ' warning in SALVA.
        If Not fLoad Then
            mAlterouPeso = True ' social 195 - PESO DAS EDIÇÕES E SUBPARAMETROS 
            CRTBAR1.CR_SetBarra("2221100")
        End If
	End Sub
	
	Private Sub txQtdMaxMetas_Change() Handles txQtdMaxMetas.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txQtdMinMetas_Change() Handles txQtdMinMetas.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txTempoMinAdmissao_Change() Handles txTempoMinAdmissao.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txTempoMinAdmissao_GotFocus() Handles txTempoMinAdmissao.GotFocus
        ' Selects the existing text so that typing replaces it.
        txTempoMinAdmissao.SelStart = 0
        txTempoMinAdmissao.SelLength = Len6(txTempoMinAdmissao.Text)
    End Sub

    Private Sub txTextoFim_Change() Handles txTextoFim.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
    Private Sub txTextoInicio_Change() Handles txTextoInicio.Change
        CRTBAR1.CR_SetBarra("2221100")
    End Sub
#Region "Property Procedures"
    ''' <summary>
    ''' Must be set before the form loads, because Form_Load queries the edition header and the grid
    ''' by mEdicao.
    ''' </summary>
    Public Property Edicao() As String
        Get
            Edicao = mEdicao
        End Get
        Set(ByVal Value As String)
            mEdicao = Value
        End Set
    End Property
#End Region
End Class
