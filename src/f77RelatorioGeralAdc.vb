' Drives a report-options form. Handlers for the edition and sheet-type combos and for several
' check boxes keep choices consistent: checking the box-chart option clears the summary and detail
' options, and checking any of those clears the box chart. Index-driven buttons select or clear
' whole filter lists, and a person picker fills lstColabSelecionados, kept row-for-row in step
' with the mCodPessoas collection. The toolbar handler reads the edition, sheet type and break
' option, calls fGeraResumoRelats to fill the summary tables, then prints a report filtered by
' station number with the screen options passed as formulas.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f77RelatorioGeralAdc
    Inherits VBLibrary.VB6Form
#Region "Declarações"
    Private lCodPessoa As Integer
    ''' <summary>
    ''' A new instance is created on each click of cmdSelecionaColabs, and CR_FP must be set before
    ''' Exibe is called.
    ''' </summary>
    Private WithEvents fCadFichaDetalheColabs As f77CadFichaDetalheColabs
    Private mAbrangencia As Short
    Dim bAlterouGrupoFatores As Boolean
    Dim bAlterouGrupoCargos As Boolean
    ''' <summary>
    ''' Box-chart type: while it is 0 or less, the handlers never enable chkGrafBox, and when the
    ''' box is checked this value goes to the report as the GraficoBox formula.
    ''' </summary>
    Dim mTipoGraficoBOX As Short
    Dim mCodGrupoTendencias As Short
#End Region

#Region "Controles"
    'Required by the Windows Form Designer
#End Region

#Region "Handles"
    ''' <summary>
    ''' Picking an edition resets to the first report option and unchecks the box chart. The box
    ''' chart is enabled only when UsaFichaMetas is 1 and a box type exists, disabled when
    ''' UsaFichaMetas is not 1, and otherwise left as it was.
    ''' </summary>
    Private Sub cbSelEdicao_Click() Handles cbSelEdicao.Click
        SetaStatusBar(False)
        optRel(0).Value = True
        chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        If oFP.UsaFichaMetas = 1 Then
            chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            If mTipoGraficoBOX > 0 Then
                chkGrafBox.Enabled = True
            End If
        Else
            'compatibilizar código para modo antigo
            chkGrafBox.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Only index 0 with UsaFichaMetas 1 can enable the box chart, and enabling does not check it.
    ''' Any specific sheet type unchecks and disables it, so a stale checked box cannot reach the
    ''' print.
    ''' </summary>
    Private Sub cbSelTipoAvaliacao_Click() Handles cbSelTipoAvaliacao.Click
        'Sanitização da OpWIN-5881 e OpWIN-5886
        'igualando com parametro de CodGrupoTendencia
        'e com relatório de fichas antigo, i.e., usando fichaTabular2
        If (cbSelTipoAvaliacao.ListIndex = 0) And (oFP.UsaFichaMetas = 1) Then
            'Sanitização da OpWIN-4287
            'igualando com fichaTabular com fichas metas (parametro de UsaFichaMetas)
            'e com relatório de fichas antigo, i.e., usando fichaTabular2
            If (mTipoGraficoBOX > 0) Then
                chkGrafBox.Enabled = True
            End If
        Else
            chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkGrafBox.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Box-chart mode clears the options that conflict with it and pins the break to option 5.
    ''' </summary>
    Private Sub chkGrafBox_Click() Handles chkGrafBox.Click
        Dim i As Integer
        If chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            chkModoGrafico.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkSomenteNaoAval.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkSintetica.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkEvidComentPlanoAc.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            ' Option 5 is checked before the six options are disabled, so the print handler still
            ' reads a break of 5.
            optQbr(5).Value = True
            For i = 0 To 5
                optQbr(i).Enabled = False
            Next
        Else
            For i = 0 To 5
                optQbr(i).Enabled = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only checking clears the box chart; unchecking changes nothing else.
    ''' </summary>
    Private Sub chkModoGrafico_Click() Handles chkModoGrafico.Click
        If chkModoGrafico.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
        End If
    End Sub
    ''' <summary>
    ''' Only-unevaluated mode forces the summary option on and locks it, clears the lists on filter
    ''' indexes 7 and 8 and disables their tabs, and pins the break to 5. Unchecking undoes each of
    ''' these steps.
    ''' </summary>
    Private Sub chkSomenteNaoAval_Click() Handles chkSomenteNaoAval.Click
        Dim iLoop As Short
        If chkSomenteNaoAval.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkSintetica.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
            chkSintetica.Enabled = False
            chkEvidComentPlanoAc.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            ' The extra parentheses turn the literal into an expression, so the ByRef parameter
            ' receives a copy.
            cmdDesTodos_Click((7))
            cmdDesTodos_Click((8))
            optQbr(5).Value = True
            For iLoop = 0 To 5
                optQbr(iLoop).Enabled = False
            Next
            Me.SSTab1.TabEnabled(7) = False
            Me.SSTab1.TabEnabled(8) = False
        Else
            chkSintetica.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkSintetica.Enabled = True
            For iLoop = 0 To 5
                optQbr(iLoop).Enabled = True
            Next
            Me.SSTab1.TabEnabled(7) = True
            Me.SSTab1.TabEnabled(8) = True
        End If
    End Sub
    ''' <summary>
    ''' The summary option clears the box chart and the evidence option, and empties filter lists 7
    ''' and 8; unchecking leaves them empty.
    ''' </summary>
    Private Sub chkSintetica_Click() Handles chkSintetica.Click
        If chkSintetica.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
            chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            chkEvidComentPlanoAc.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked
            cmdDesTodos_Click((7))
            cmdDesTodos_Click((8))
        End If
    End Sub
    ''' <summary>
    ''' Index picks a filter list (0 and 2 to 8). Index 1 or any other value matches no case and
    ''' does nothing. After clearing, a non-empty list's current row moves to the first item.
    ''' </summary>
    Private Sub cmdDesTodos_Click(ByRef Index As Short)
        Dim i As Short
        Select Case Index
            Case 0
                For i = 0 To lstSituacao.ListCount - 1
                    lstSituacao.set_Selected(i, False)
                Next
                If (lstSituacao.ListCount > 0) Then lstSituacao.ListIndex = 0
            Case 2
                For i = 0 To lstFilial.ListCount - 1
                    lstFilial.set_Selected(i, False)
                Next
                If (lstFilial.ListCount > 0) Then lstFilial.ListIndex = 0
            Case 3
                For i = 0 To lstLotacao.ListCount - 1
                    lstLotacao.set_Selected(i, False)
                Next
                If (lstLotacao.ListCount > 0) Then lstLotacao.ListIndex = 0
            Case 4
                For i = 0 To lstTipoPessoa.ListCount - 1
                    lstTipoPessoa.set_Selected(i, False)
                Next
                If (lstTipoPessoa.ListCount > 0) Then lstTipoPessoa.ListIndex = 0
            Case 5
                For i = 0 To lstGrupoCargos.ListCount - 1
                    lstGrupoCargos.set_Selected(i, False)
                Next
                If (lstGrupoCargos.ListCount > 0) Then lstGrupoCargos.ListIndex = 0
            Case 6
                For i = 0 To lstCargo.ListCount - 1
                    lstCargo.set_Selected(i, False)
                Next
                If (lstCargo.ListCount > 0) Then lstCargo.ListIndex = 0
            Case 7
                For i = 0 To lstCompetencia.ListCount - 1
                    lstCompetencia.set_Selected(i, False)
                Next
                If (lstCompetencia.ListCount > 0) Then lstCompetencia.ListIndex = 0
            Case 8
                For i = 0 To lstItemAvaliacao.ListCount - 1
                    lstItemAvaliacao.set_Selected(i, False)
                Next
                If (lstItemAvaliacao.ListCount > 0) Then lstItemAvaliacao.ListIndex = 0
        End Select
    End Sub
    ''' <summary>
    ''' The Collection is 1-based and ListIndex 0-based, so the third row (ListIndex 2) removes item
    ''' 3. The collection entry goes first, because RemoveItem changes ListIndex.
    ''' </summary>
    Private Sub cmdRemoveSel_Click() Handles cmdRemoveSel.Click
        If (Me.lstColabSelecionados.ListIndex >= 0) Then
            mCodPessoas.Remove(Me.lstColabSelecionados.ListIndex + 1)
            Me.lstColabSelecionados.RemoveItem(Me.lstColabSelecionados.ListIndex)
        End If
    End Sub
    ''' <summary>
    ''' The list and the collection are emptied together so their rows stay paired.
    ''' </summary>
    Private Sub cmdRemoveTodos_Click() Handles cmdRemoveTodos.Click
        Me.lstColabSelecionados.Clear()
        mCodPessoas = New Collection
    End Sub
    Private Sub cmdSelecionaColabs_Click() Handles cmdSelecionaColabs.Click
        'Aqui você deve ter acesso a todos participantes... (controlados por parâmetro: lPodeVerTodosPart)
        'Aqui você não trabalha com a segurança do usuário logado. (o mesmo que você tem no GeD)
        ' ela simplesmente acessa todo mundo que ela tem possibilidade de acessar .... por isso o código abaixo existe....
        fCadFichaDetalheColabs = New f77CadFichaDetalheColabs
        fCadFichaDetalheColabs.CR_FP = oFP
        fCadFichaDetalheColabs.Exibe((True))
    End Sub
    ''' <summary>
    ''' Mirror of cmdDesTodos_Click with the same index mapping, selecting every row instead of
    ''' clearing it.
    ''' </summary>
    Private Sub cmdSelTodos_Click(ByRef Index As Short)
        Dim i As Short
        Select Case Index
            Case 0
                For i = 0 To lstSituacao.ListCount - 1
                    lstSituacao.set_Selected(i, True)
                Next
                If (lstSituacao.ListCount > 0) Then lstSituacao.ListIndex = 0
            Case 2
                For i = 0 To lstFilial.ListCount - 1
                    lstFilial.set_Selected(i, True)
                Next
                If (lstFilial.ListCount > 0) Then lstFilial.ListIndex = 0
            Case 3
                For i = 0 To lstLotacao.ListCount - 1
                    lstLotacao.set_Selected(i, True)
                Next
                If (lstLotacao.ListCount > 0) Then lstLotacao.ListIndex = 0
            Case 4
                For i = 0 To lstTipoPessoa.ListCount - 1
                    lstTipoPessoa.set_Selected(i, True)
                Next
                If (lstTipoPessoa.ListCount > 0) Then lstTipoPessoa.ListIndex = 0
            Case 5
                For i = 0 To lstGrupoCargos.ListCount - 1
                    lstGrupoCargos.set_Selected(i, True)
                Next
                If (lstGrupoCargos.ListCount > 0) Then lstGrupoCargos.ListIndex = 0
            Case 6
                For i = 0 To lstCargo.ListCount - 1
                    lstCargo.set_Selected(i, True)
                Next
                If (lstCargo.ListCount > 0) Then lstCargo.ListIndex = 0
            Case 7
                For i = 0 To lstCompetencia.ListCount - 1
                    lstCompetencia.set_Selected(i, True)
                Next
                If (lstCompetencia.ListCount > 0) Then lstCompetencia.ListIndex = 0
            Case 8
                For i = 0 To lstItemAvaliacao.ListCount - 1
                    lstItemAvaliacao.set_Selected(i, True)
                Next
                If (lstItemAvaliacao.ListCount > 0) Then lstItemAvaliacao.ListIndex = 0
        End Select
    End Sub
    ''' <summary>
    ''' Print builds this station's summary of the chosen edition and sheet type with the filters on
    ''' screen (fGeraResumoRelats, ADC_RESUMO_* tables) and prints it, filtered by the station, with
    ''' the options chosen as formulas. Exit closes the form.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Stays 0 when index 0 is chosen, which is passed on as the all-types value.
        Dim iTipoFicha As Short
        Dim iQuebra As Short
        Dim sEixoX As String = ""
        Dim sEixoY As String = ""

        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "IMPRIME"
                ' Both early exits come before the hourglass is set, so the cursor needs no reset.
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                If mEdicao = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Selecione uma Edição!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                ' Index 0, "TODAS", takes every sheet type; the others read "code - name".
                If cbSelTipoAvaliacao.ListIndex > 0 Then iTipoFicha = Val(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex))
                ' The break is the checked option: 0 company up to 5 individual.
                For iQuebra = 0 To 4
                    ' If none of options 0 to 4 is checked, the loop ends with iQuebra at 5, so
                    ' option 5 needs no test. For example, optQbr(2) checked gives 2.
                    If optQbr(iQuebra).Value Then Exit For
                Next
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The box-chart flag is passed as 1 or 0. A failed build shows message 289 and
                ' jumps to Trata_Fim to restore the cursor.
                If Not fGeraResumoRelats(mEdicao, iTipoFicha, iQuebra, If(chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, 1, 0), sEixoX, sEixoY) Then
                    CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
                    GoTo Trata_Fim
                End If
                CRRelMgr80.CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Relatório de Fichas")
                With Report1
                    .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                    ' The summary tables hold rows per station, and this formula keeps only the
                    ' rows this station just generated.
                    .SelectionFormula = "{ADC_RESUMO_HEADER.NroEstacao} = " & CR77LibLogin.HSIS.NroEstacao
                    ' Doubling single quotes keeps a company name with an apostrophe a valid
                    ' quoted literal in the formula.
                    .SetFormula("NomEmpr = '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    .SetFormula("TipoQuebra = " & iQuebra, 1)
                    ' The check box value is numeric (vbUnchecked 0, vbChecked 1), so the formula
                    ' receives that number directly.
                    .SetFormula("Sintetica = " & chkSintetica.Value, 2)
                    .SetFormula("EvidComentPlanoAc = " & chkEvidComentPlanoAc.Value, 3)
                    ' A checked box with type 2 sends "GraficoBox = 2"; an unchecked box sends 0
                    ' whatever the type.
                    .SetFormula("GraficoBox = " & If(chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, mTipoGraficoBOX, 0), 4)
                    .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("adcResumoFichas_o.rpt", True, 0)
                    ' A failed print shows the report's own error code and text, then falls
                    ' through to Trata_Fim like a success.
                    If Not .Action(1) Then CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
                End With
            Case "SAI"
                ' Leaves at once without restoring the cursor, which was never changed on this
                ' path.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select

' Shared exit for success, generation failure and runtime errors, so the cursor always returns to
' default.
Trata_Fim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado", 0)
        ' Resume clears the error state before the common exit runs.
        Resume Trata_Fim
    End Sub
    ''' <summary>
    ''' Forwards picker errors to the shared error display, with "Seleção de Matrícula" as context.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim iResp As Short
        iResp = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub
    ''' <summary>
    ''' A true Status means a person was picked. The code is added once, the row is formatted as the
    ''' registration padded or cut to 10 characters, then " - " and the name (e.g. "123" becomes
    ''' "123       - Name"), and the picker is reset for the next pick. A false Status restarts the
    ''' picker.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        Dim i As Short
        Dim bJaSelecionado As Boolean
        If (Status) Then
            'matriculas selecionadas
            For i = 1 To mCodPessoas.Count()
                ' A linear duplicate check keeps the collection and the list the same length,
                ' which cmdRemoveSel_Click relies on for its index arithmetic.
                If (mCodPessoas.Item(i) = CRMATR1.CR_oCodPessoa) Then
                    bJaSelecionado = True
                    Exit For
                End If
            Next
            If Not bJaSelecionado Then
                mCodPessoas.Add((CRMATR1.CR_oCodPessoa))
                Me.lstColabSelecionados.AddItem(VB.Left(CR77Lib.oModObj.CR_fGetMatrExterna(CRMATR1.CR_oCodPessoa) & Space(10), 10) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(CRMATR1.CR_oCodPessoa))
            End If
            CRMATR1.CR_Reset()
        Else
            CRLibMatric.CR_fStartMATRIC(CRMATR1)
        End If
    End Sub
#End Region

End Class
