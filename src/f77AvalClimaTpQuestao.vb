''' <summary>
''' Register of the question types of the climate survey (AVD_AVALCLIMA_TPQUESTAO): an answer in
''' one of the titled columns (AVD_TPQUESTAOAVAL_TITCOL, which the tabulation reads) or a free
''' text. Editing starts from a click on the list.
''' </summary>
Partial Friend Class f77AvalClimaTpQuestao

    Private lfLoading As Boolean
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' The save mode: 1 (Salva_Auto_Modo_Inclusao) after INCLUI, 0 for a type loaded from the list.
    ''' </summary>
    Private liModoEdicao As Short
    Private oTipo As o77AvalClimaTpQuestao

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim i As Short
        Dim cTitulos As Collection

        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                sLimpaTela()
                liModoEdicao = gCR77EnumModoBD.Salva_Auto_Modo_Inclusao
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                txTipoQuestao.Enabled = True
                txTipoQuestao.SetFocus()
                CRTBAR1.CR_SetBarra("2022100")

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' A type that questions use stays.
                If oModObj.CR_fNaoPodeExcluir("SELECT eqsCodQuestao FROM AVD_AVALCLIMA_QUESTAO WHERE eqsTipoQuestao=" & CStr(Val(txTipoQuestao.Text)), "Cadastro de Questões") Then Exit Sub
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.Yes Then
                    oTipo.TipoQuestao = CShort(txTipoQuestao.Text)
                    oTipo.Exclui()
                    oAudit.CR_Registra("Tipo de Questão/Exclui/Cód.: " & txTipoQuestao.Text)
                End If
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                If Val(txTipoQuestao.Text) < 1 Or Not IsNumeric6(txTipoQuestao.Text) Then
                    oErr.CR_Msg(168, 16, "Crítica")
                    txTipoQuestao.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Or Not (opResposta(0).Value Or opResposta(1).Value) Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    Exit Sub
                End If
                If opResposta(0).Value And lstTitulos.ListCount = 0 Then
                    MsgBox6("Informe os títulos das colunas de resposta!", vbCritical, "Crítica")
                    txTitulo.SetFocus()
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oTipo
                    .TipoQuestao = CShort(txTipoQuestao.Text)
                    .Denominacao = txDenominacao.Text
                    .TipoResposta = If(opResposta(1).Value, 1S, 0S)
                    .NroColunas = CShort(txNroColunas.Text)
                    .BuscaChave()
                    .Salva(liModoEdicao)
                    If .Retorno <> 0 Then
                        ' 15: the type already exists; 45: it no longer does.
                        If .Retorno <> 2 Then oErr.CR_ExibeErros(.Retorno, "", 16, "Crítica", 1)
                        GoTo Sair_Func
                    End If
                End With
                ' The titles are written again, numbered from 1 in the order of the list.
                cTitulos = New Collection
                For i = 0 To lstTitulos.ListCount - 1
                    cTitulos.Add(lstTitulos.List(i))
                Next
                oTipo.SalvaTitulos(cTitulos)
                oAudit.CR_Registra("Tipo de Questão/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & txTipoQuestao.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBarra("1022200")
                sMostraGrid()
        End Select

Sair_Func:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sair_Func
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        On Error Resume Next

        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45
        CRTBAR1.CR_SetBarra("1022200")
        lsUsrPrivInd = D_DES.D_Priv.TipoQuestao

        oTipo = New o77AvalClimaTpQuestao()
        oTipo.BD = HSIS.BDConexao
        oTipo.TipoBanco = HSIS.BDClasse

        With grTipos
            .Cols = 4
            .set_ColWidth(0, 800) : .TextMatrix(0, 0) = "Tipo"
            .set_ColWidth(1, 4500) : .TextMatrix(0, 1) = "Denominação"
            .set_ColWidth(2, 1500) : .TextMatrix(0, 2) = "Resposta"
            .set_ColWidth(3, 1000) : .TextMatrix(0, 3) = "Colunas"
        End With

        Me.Show(0, Nothing)
        DoEvents6()
        sMostraGrid()
    End Sub

    Private Sub sMostraGrid()
        Dim i As Short
        On Error GoTo Trata_Erro

        lfLoading = True
        grTipos.Rows = 1
        grTipos.Rows = grTipos.Height / 230
        With oTipo
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                i = i + 1
                If i > grTipos.Rows - 1 Then grTipos.Rows = i + 1
                grTipos.TextMatrix(i, 0) = CStr(.TipoQuestao)
                grTipos.TextMatrix(i, 1) = .Denominacao
                grTipos.TextMatrix(i, 2) = If(.TipoResposta = 1, "Texto livre", "Em colunas")
                grTipos.TextMatrix(i, 3) = CStr(.NroColunas)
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

    Private Sub sLimpaTela()
        lfLoading = True
        frEdicao.Caption = "<>"
        frEdicao.Enabled = False
        txTipoQuestao.Text = ""
        txDenominacao.Text = ""
        opResposta(0).Value = False
        opResposta(1).Value = False
        txTitulo.Text = ""
        lstTitulos.Clear()
        txNroColunas.Text = "0"
        liModoEdicao = 0
        lfLoading = False
    End Sub

    Private Sub grTipos_Click() Handles grTipos.Click
        With grTipos
            .Col = 0
            ' An empty code cell is a blank filler row.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                Exit Sub
            End If
            sLimpaTela()
            lfLoading = True
            oTipo.TipoQuestao = CShort(.Text)
            oTipo.TotalSet = False
            oTipo.MontaSet()
            If oTipo.Retorno = 0 Then
                txTipoQuestao.Text = CStr(oTipo.TipoQuestao)
                txDenominacao.Text = oTipo.Denominacao
                opResposta(oTipo.TipoResposta).Value = True
                For Each vTitulo As Object In oTipo.Titulos()
                    lstTitulos.AddItem(vTitulo)
                Next
                txNroColunas.Text = CStr(oTipo.NroColunas)
                frEdicao.Caption = "Edição"
                frEdicao.Enabled = True
                ' The type is the key, so an edit cannot change it.
                txTipoQuestao.Enabled = False
                CRTBAR1.CR_SetBarra("2012100")
            End If
            lfLoading = False
            .ColSel = .Cols - 1
        End With
    End Sub

    ''' <summary>
    ''' A free-text answer has one column and no titles; an answer in columns has one per title.
    ''' </summary>
    Private Sub opResposta_Click(ByRef Index As Short)
        txTitulo.Enabled = (Index = 0)
        lstTitulos.Enabled = (Index = 0)
        If Index = 1 Then lstTitulos.Clear()
        sContaColunas()
    End Sub

    Private Sub cmdIncluiTitulo_Click() Handles cmdIncluiTitulo.Click
        If Trim(txTitulo.Text) = "" Or Not opResposta(0).Value Then Exit Sub
        lstTitulos.AddItem(Trim(txTitulo.Text))
        txTitulo.Text = ""
        sContaColunas()
    End Sub

    Private Sub cmdRemoveTitulo_Click() Handles cmdRemoveTitulo.Click
        If lstTitulos.ListIndex < 0 Then Exit Sub
        lstTitulos.RemoveItem(lstTitulos.ListIndex)
        sContaColunas()
    End Sub

    Private Sub sContaColunas()
        If lfLoading Then Exit Sub
        txNroColunas.Text = CStr(If(opResposta(1).Value, 1, lstTitulos.ListCount))
        CRTBAR1.CR_SetBarra("2021100")
    End Sub

    Private Sub txDenominacao_Change() Handles txDenominacao.Change, txTipoQuestao.Change
        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021100")
    End Sub

End Class
