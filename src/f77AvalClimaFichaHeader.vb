''' <summary>
''' Builds the climate-survey sheets: the header (AVD_AVALCLIMA_FICHAHDR) and the questions on
''' it, in order (AVD_AVALCLIMA_FICHADET). An active sheet has efhHabilitado 0, which is what the
''' survey control offers. Editing starts from a click on the list.
''' </summary>
Partial Friend Class f77AvalClimaFichaHeader

    ''' <summary>
    ''' While True, txCodFicha_Change leaves the toolbar alone, so filling the screen from code does
    ''' not mark it as changed.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Privilege string for this screen, set from D_DES.D_Priv.MontFicha in Form_Load; INCLUI,
    ''' EXCLUI and SALVA each check it through CR_f76ChecaUsrPriv before acting.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' The save mode: 1 (Salva_Auto_Modo_Inclusao) after INCLUI, 0 for a sheet loaded from the list.
    ''' </summary>
    Private liModoEdicao As Short
    ''' <summary>
    ''' Sheet header object, bound to the session connection in Form_Load. sMostraGrid also walks it
    ''' as a cursor, so its current fields change whenever the grid is rebuilt.
    ''' </summary>
    Private oFicha As o77AvalClimaFichaHeader
    ''' <summary>
    ''' Question rows of a sheet. grFichas_Click reads them into lstFicha, and SALVA reconciles the
    ''' stored rows with that list.
    ''' </summary>
    Private oDet As o77AvalClimaFichaDetalhe

    ''' <summary>
    ''' Dispatches toolbar keys. A runtime error in any branch jumps to Trata_Erro, which shows the
    ''' message and resumes at Sair_Func, where the mouse pointer is restored.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim i, j As Short
        Dim cRemover As Collection

        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' sLimpaTela sets liModoEdicao back to 0, so the include mode has to be set after
                ' it.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                sLimpaTela()
                liModoEdicao = gCR77EnumModoBD.Salva_Auto_Modo_Inclusao
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                txCodFicha.Enabled = True
                ' A new sheet starts active; a checked box is stored as Habilitado 0.
                chkHabilitada.Value = 1
                txCodFicha.SetFocus()
                CRTBAR1.CR_SetBarra("2022100")

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' A sheet that has been answered stays.
                oFicha.CodFicha = txCodFicha.Text
                If oFicha.TemFichaAssociada() <> 0 Then
                    MsgBox6("A ficha possui respostas e não pode ser excluída!", vbCritical, "Exclusão")
                    Exit Sub
                End If
                ' The sheet is deleted only on a Yes. CANCELA is clicked either way, which clears
                ' the screen and reloads the grid.
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.Yes Then
                    oFicha.Exclui()
                    oAudit.CR_Registra("Montagem Ficha Pesquisa/Exclui/Cód.: " & txCodFicha.Text)
                End If
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

            Case "SALVA"
                ' Saving is checked against the include privilege, both for a new sheet and for an
                ' edit.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                If Trim(txCodFicha.Text) = "" Or Trim(txDenominacao.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    Exit Sub
                End If
                ' A sheet with no questions is refused before anything is written.
                If lstFicha.ListCount = 0 Then
                    MsgBox6("Inclua as questões da ficha!", vbCritical, "Crítica")
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oFicha
                    .CodFicha = Trim(txCodFicha.Text)
                    .Denominacao = txDenominacao.Text
                    ' The check box is stored inverted: checked (1) saves 0, unchecked saves 1.
                    ' sMostraGrid shows 0 as "Sim", and grFichas_Click turns "Sim" back into a
                    ' checked box.
                    .Habilitado = If(chkHabilitada.Value = 1, 0S, 1S)
                    ' BuscaChave runs with the trimmed code before Salva. Salva receives
                    ' liModoEdicao, which is 1 after INCLUI and 0 after a list click, and leaves
                    ' its outcome in Retorno.
                    .BuscaChave()
                    .Salva(liModoEdicao)
                    ' Any nonzero Retorno stops here, before the detail rows are touched, so a
                    ' header that was not saved gets no question changes; Retorno 2 ends without a
                    ' message.
                    If .Retorno <> 0 Then
                        ' 15: the code already exists; 45: it no longer does.
                        If .Retorno <> 2 Then oErr.CR_ExibeErros(.Retorno, "", 16, "Crítica", 1)
                        GoTo Sair_Func
                    End If
                End With

                ' Questions taken off the list leave the sheet, with the answers this company gave
                ' them; the others are kept or added in the order of the list.
                cRemover = New Collection
                ' Walks every stored question of the sheet (TotalSet True) and gathers into
                ' cRemover the codes not found in lstFicha's ItemData.
                oDet.CodFicha = oFicha.CodFicha
                oDet.TotalSet = True
                oDet.MontaSet()
                Do While oDet.Retorno = 0
                    For j = 0 To lstFicha.ListCount - 1
                        ' The For leaves j equal to ListCount only when nothing matched. For
                        ' example, stored 3, 5, 7 and a list of 5, 7 put only 3 in cRemover.
                        If lstFicha.ItemData(j) = oDet.CodQuestao Then Exit For
                    Next
                    If j = lstFicha.ListCount Then cRemover.Add(oDet.CodQuestao)
                    oDet.LeProximo()
                Loop
                ' Deletions run after the walk ends, because they set oDet.CodQuestao, the field
                ' the walk reads.
                For Each vCodQuestao As Object In cRemover
                    oDet.CodQuestao = vCodQuestao
                    oDet.Exclui(HSIS.CodEmpresa)
                Next
                ' OrdemQuestao is the 1-based list position, so list items 0, 1, 2 save orders 1,
                ' 2, 3. BuscaChave picks alteration for a row already stored and inclusion for a
                ' new one.
                For i = 0 To lstFicha.ListCount - 1
                    oDet.CodQuestao = lstFicha.ItemData(i)
                    oDet.OrdemQuestao = i + 1
                    oDet.Salva(If(oDet.BuscaChave(), gCR77EnumModoBD.Salva_Auto_Modo_Alteracao, gCR77EnumModoBD.Salva_Auto_Modo_Inclusao))
                Next
                ' Audited as "Inclui" when the mode is 1, otherwise as "Edita".
                oAudit.CR_Registra("Montagem Ficha Pesquisa/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & oFicha.CodFicha)
                ' Clicking CANCELA after a save clears the edit area and refreshes the grid with
                ' the saved sheet.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBarra("1022200")
                sMostraGrid()
        End Select

' Every path through the handler except SAI ends here, so the hourglass set by SALVA is always
' reset.
Sair_Func:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sair_Func
    End Sub

    ''' <summary>
    ''' Loads the question pool, builds the grid header and lists the sheets once the form is
    ''' visible.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim oQst As New o77AvalClimaQuestoes

        setaHelpContextID(Me)

        ' From here on a failing step is skipped and the form still opens.
        On Error Resume Next

        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45
        CRTBAR1.CR_SetBarra("1022200")
        lsUsrPrivInd = D_DES.D_Priv.MontFicha

        ' The header and detail objects share the session connection and database kind.
        oFicha = New o77AvalClimaFichaHeader()
        oFicha.BD = HSIS.BDConexao
        oFicha.TipoBanco = HSIS.BDClasse
        oDet = New o77AvalClimaFichaDetalhe()
        oDet.BD = HSIS.BDConexao
        oDet.TipoBanco = HSIS.BDClasse

        ' Every question, as "code - text", with its code in ItemData.
        oQst.BD = HSIS.BDConexao
        oQst.TipoBanco = HSIS.BDClasse
        oQst.MontaSet()
        Do While oQst.Retorno = 0
            lstQuestoes.AddItem(oQst.CodQuestao & " - " & oQst.texto)
            lstQuestoes.ItemData(lstQuestoes.NewIndex) = oQst.CodQuestao
            oQst.LeProximo()
        Loop

        With grFichas
            .Cols = 3
            .set_ColWidth(0, 1200) : .TextMatrix(0, 0) = "Código"
            .set_ColWidth(1, 6500) : .TextMatrix(0, 1) = "Denominação"
            .set_ColWidth(2, 1000) : .TextMatrix(0, 2) = "Ativa"
        End With

        ' The form is shown and drawn before sMostraGrid runs its query.
        Me.Show(0, Nothing)
        DoEvents6()
        sMostraGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds grFichas from every sheet. It shrinks to the header row, then takes as many rows as
    ''' fit the height at 230 per row (a height of 2300 gives 10), leaving blank filler rows that a
    ''' click treats as a cancel.
    ''' </summary>
    Private Sub sMostraGrid()
        Dim i As Short
        On Error GoTo Trata_Erro

        lfLoading = True
        grFichas.Rows = 1
        grFichas.Rows = grFichas.Height / 230
        With oFicha
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                i = i + 1
                ' Past the filler rows, the grid grows one row per extra sheet.
                If i > grFichas.Rows - 1 Then grFichas.Rows = i + 1
                grFichas.TextMatrix(i, 0) = .CodFicha
                grFichas.TextMatrix(i, 1) = .Denominacao
                grFichas.TextMatrix(i, 2) = If(.Habilitado = 0, "Sim", "Não")
                .LeProximo()
            Loop
        End With

Sair_Func:
        lfLoading = False
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Sair_Func
    End Sub

    ''' <summary>
    ''' Clears the edit area with lfLoading set, so the Change handlers leave the toolbar alone. It
    ''' also sets liModoEdicao back to 0, which marks the next save as an edit unless INCLUI
    ''' follows.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True
        frEdicao.Caption = "<>"
        frEdicao.Enabled = False
        txCodFicha.Text = ""
        txDenominacao.Text = ""
        chkHabilitada.Value = 0
        lstFicha.Clear()
        liModoEdicao = 0
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Loads the clicked row: the header fields come from the grid cells, the questions from oDet
    ''' in stored order.
    ''' </summary>
    Private Sub grFichas_Click() Handles grFichas.Click
        With grFichas
            .Col = 0
            ' An empty code cell is a blank filler row.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                Exit Sub
            End If
            ' sLimpaTela runs first because it ends with lfLoading False; the flag is raised again
            ' for the fills that follow.
            sLimpaTela()
            lfLoading = True
            txCodFicha.Text = .Text
            txDenominacao.Text = .TextMatrix(.Row, 1)
            chkHabilitada.Value = If(.TextMatrix(.Row, 2) = "Sim", 1S, 0S)
            ' .Text is the code cell here, since Col was set to 0 above.
            oDet.CodFicha = .Text
            oDet.TotalSet = True
            oDet.MontaSet()
            Do While oDet.Retorno = 0
                lstFicha.AddItem(oDet.CodQuestao & " - " & oDet.texto)
                lstFicha.ItemData(lstFicha.NewIndex) = oDet.CodQuestao
                oDet.LeProximo()
            Loop
            lfLoading = False
            frEdicao.Caption = "Edição"
            frEdicao.Enabled = True
            ' The code is the key, so an edit cannot change it.
            txCodFicha.Enabled = False
            CRTBAR1.CR_SetBarra("2012100")
            ' Stretches the selection across the whole row.
            .ColSel = .Cols - 1
        End With
    End Sub

    ''' <summary>
    ''' Copies the selected pool question, its text and its code, to the end of the sheet list.
    ''' </summary>
    Private Sub cmdInclui_Click() Handles cmdInclui.Click
        Dim i As Integer
        If lstQuestoes.ListIndex < 0 Then Exit Sub
        ' A question is on a sheet once.
        For i = 0 To lstFicha.ListCount - 1
            If lstFicha.ItemData(i) = lstQuestoes.ItemData(lstQuestoes.ListIndex) Then Exit Sub
        Next
        lstFicha.AddItem(lstQuestoes.List(lstQuestoes.ListIndex))
        lstFicha.ItemData(lstFicha.NewIndex) = lstQuestoes.ItemData(lstQuestoes.ListIndex)
        ' The toolbar is set to its changed state; nothing is written until SALVA.
        CRTBAR1.CR_SetBarra("2021100")
    End Sub

    ''' <summary>
    ''' A removed question leaves the database only on SALVA, through cRemover.
    ''' </summary>
    Private Sub cmdRemove_Click() Handles cmdRemove.Click
        If lstFicha.ListIndex < 0 Then Exit Sub
        lstFicha.RemoveItem(lstFicha.ListIndex)
        CRTBAR1.CR_SetBarra("2021100")
    End Sub

    ''' <summary>
    ''' A single handler serves the code box, the name box and the check box.
    ''' </summary>
    Private Sub txCodFicha_Change() Handles txCodFicha.Change, txDenominacao.Change, chkHabilitada.Click
        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021100")
    End Sub

End Class
