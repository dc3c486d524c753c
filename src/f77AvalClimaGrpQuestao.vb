''' <summary>
''' Register of the groups that the climate-survey questions are filed under
''' (AVD_QUESTAOAVAL_GRUPO). Editing starts from a click on the list.
''' </summary>
Partial Friend Class f77AvalClimaGrpQuestao

    ''' <summary>
    ''' While True, the Change handlers leave the toolbar alone.
    ''' </summary>
    Private lfLoading As Boolean
    ''' <summary>
    ''' Privilege string for this screen, set from D_DES.D_Priv.GrupoQuestao in Form_Load and
    ''' checked before include, delete and save.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' The save mode: 1 (Salva_Auto_Modo_Inclusao) after INCLUI, 0 for a group loaded from the list.
    ''' </summary>
    Private liModoEdicao As Short
    ''' <summary>
    ''' Group object bound to the session connection. sMostraGrid also walks it as a cursor, so its
    ''' fields hold the last group read.
    ''' </summary>
    Private oGrupo As o77AvalClimaGrupoQuestao

    ''' <summary>
    ''' Dispatches toolbar keys; any runtime error shows its message and resumes at Sair_Func to
    ''' restore the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim oCmd As ADODB.Command

        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' The include mode is set after sLimpaTela, which resets it to 0.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                sLimpaTela()
                liModoEdicao = gCR77EnumModoBD.Salva_Auto_Modo_Inclusao
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                ' The code box is enabled only for inclusion; grGrupos_Click disables it.
                txCodGrupo.Enabled = True
                txCodGrupo.SetFocus()
                CRTBAR1.CR_SetBarra("2022100")

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' A group that still files questions stays.
                oCmd = New ADODB.Command
                oCmd.ActiveConnection = HSIS.BDConexao
                oCmd.CommandText = "SELECT eqsCodQuestao FROM AVD_AVALCLIMA_QUESTAO WHERE eqsCodGrupo = ?"
                ' Searches AVD_AVALCLIMA_QUESTAO for rows whose eqsCodGrupo equals the code in the
                ' box; a single row is enough to refuse.
                oCmd.Parameters.Append(oCmd.CreateParameter("CodGrupo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 8, txCodGrupo.Text))
                If Not oCmd.Execute().EOF Then
                    MsgBox6("O grupo possui questões cadastradas e não pode ser excluído!", vbCritical, "Exclusão")
                    Exit Sub
                End If
                ' The group is deleted only on a Yes; CANCELA follows either way, which reloads
                ' the grid.
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.Yes Then
                    oGrupo.CodGrupo = txCodGrupo.Text
                    oGrupo.Exclui()
                    oAudit.CR_Registra("Grupo de Questões/Exclui/Cód.: " & txCodGrupo.Text)
                End If
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

            Case "SALVA"
                ' Saving is checked against the include privilege, both for a new group and for an
                ' edit.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                ' Each required field is checked on its own, so the focus lands on the empty one.
                If Trim(txCodGrupo.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txCodGrupo.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oGrupo
                    .CodGrupo = Trim(txCodGrupo.Text)
                    .Denominacao = txDenominacao.Text
                    ' BuscaChave runs before Salva, which receives liModoEdicao (1 after INCLUI, 0
                    ' otherwise) and reports in Retorno.
                    .BuscaChave()
                    .Salva(liModoEdicao)
                    ' Only a successful save is audited and clicks CANCELA, which clears the
                    ' screen and reloads the list.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Grupo de Questões/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & .CodGrupo)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    ' Retorno 2 ends without a message; other codes are shown and the edit area
                    ' stays open.
                    ElseIf .Retorno <> 2 Then
                        ' 15: the code already exists; 45: it no longer does.
                        oErr.CR_ExibeErros(.Retorno, "", 16, "Crítica", 1)
                    End If
                End With

            ' Clears the edit area, sets the toolbar and rebuilds the grid from the database.
            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBarra("1022200")
                sMostraGrid()
        End Select

' Every path except SAI ends here, so the hourglass set by SALVA is reset.
Sair_Func:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sair_Func
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        ' From here on a failing step is skipped and the form still opens.
        On Error Resume Next

        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45
        CRTBAR1.CR_SetBarra("1022200")
        lsUsrPrivInd = D_DES.D_Priv.GrupoQuestao

        ' The group object is created once and reused for the grid, saves and deletes.
        oGrupo = New o77AvalClimaGrupoQuestao()
        oGrupo.BD = HSIS.BDConexao
        oGrupo.TipoBanco = HSIS.BDClasse

        With grGrupos
            .Cols = 2
            .set_ColWidth(0, 1200) : .TextMatrix(0, 0) = "Código"
            .set_ColWidth(1, 6000) : .TextMatrix(0, 1) = "Denominação"
        End With

        ' The form is shown and drawn before the grid query runs.
        Me.Show(0, Nothing)
        DoEvents6()
        sMostraGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds grGrupos from every group, with filler rows sized at 230 per row of grid height (a
    ''' height of 2300 gives 10 rows), and grows one row per group past that.
    ''' </summary>
    Private Sub sMostraGrid()
        Dim i As Short
        On Error GoTo Trata_Erro

        lfLoading = True
        grGrupos.Rows = 1
        ' The first Rows = 1 clears the old content before the filler rows are added back.
        grGrupos.Rows = grGrupos.Height / 230
        With oGrupo
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                i = i + 1
                If i > grGrupos.Rows - 1 Then grGrupos.Rows = i + 1
                grGrupos.TextMatrix(i, 0) = .CodGrupo
                grGrupos.TextMatrix(i, 1) = .Denominacao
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
    ''' Clears the edit area under lfLoading and sets liModoEdicao back to 0.
    ''' </summary>
    Private Sub sLimpaTela()
        lfLoading = True
        frEdicao.Caption = "<>"
        frEdicao.Enabled = False
        txCodGrupo.Text = ""
        txDenominacao.Text = ""
        liModoEdicao = 0
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Fills the edit area straight from the grid cells, without a database read.
    ''' </summary>
    Private Sub grGrupos_Click() Handles grGrupos.Click
        With grGrupos
            .Col = 0
            ' An empty code cell is a blank filler row.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                Exit Sub
            End If
            ' lfLoading stops the Change handler from marking the screen as changed while the
            ' boxes are filled.
            lfLoading = True
            txCodGrupo.Text = .Text
            txDenominacao.Text = .TextMatrix(.Row, 1)
            lfLoading = False
            ' Set here because this click does not call sLimpaTela; it ends a pending INCLUI, so
            ' SALVA saves as an edit.
            liModoEdicao = 0
            frEdicao.Caption = "Edição"
            frEdicao.Enabled = True
            ' The code is the key, so an edit cannot change it.
            txCodGrupo.Enabled = False
            CRTBAR1.CR_SetBarra("2012100")
            ' Stretches the selection across the whole row.
            .ColSel = .Cols - 1
        End With
    End Sub

    ''' <summary>
    ''' A single handler serves the code and name boxes; typing marks the screen as changed.
    ''' </summary>
    Private Sub txCodGrupo_Change() Handles txCodGrupo.Change, txDenominacao.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021100")
    End Sub

End Class
