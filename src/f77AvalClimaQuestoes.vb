''' <summary>
''' Register of the climate-survey questions (AVD_AVALCLIMA_QUESTAO): group, question type and a
''' text of up to 500 characters, kept in two 250-character slices (texto and texto1). Editing
''' starts from a click on the list.
''' </summary>
Partial Friend Class f77AvalClimaQuestoes

    Private lfLoading As Boolean
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' The save mode: 1 (Salva_Auto_Modo_Inclusao) after INCLUI, 0 for a question loaded from the list.
    ''' </summary>
    Private liModoEdicao As Short
    Private oQst As o77AvalClimaQuestoes

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                sLimpaTela()
                liModoEdicao = gCR77EnumModoBD.Salva_Auto_Modo_Inclusao
                ' A new question takes the next free number.
                txCodQuestao.Text = CStr(oQst.ProximoRegistro())
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                cbGrupo.SetFocus()
                CRTBAR1.CR_SetBarra("2022100")

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' A question on a survey sheet stays.
                If oModObj.CR_fNaoPodeExcluir("SELECT efdCodQuestao FROM AVD_AVALCLIMA_FICHADET WHERE efdCodQuestao=" & CStr(Val(txCodQuestao.Text)), "Ficha de Pesquisa") Then Exit Sub
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.Yes Then
                    oQst.CodQuestao = CShort(txCodQuestao.Text)
                    oQst.Exclui()
                    oAudit.CR_Registra("Cadastro de Questões/Exclui/Cód.: " & txCodQuestao.Text)
                End If
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)

            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0) Then Exit Sub
                If cbGrupo.ListIndex < 0 Or cbTipoQuestao.ListIndex < 0 Or Trim(txTexto.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oQst
                    .CodQuestao = CShort(txCodQuestao.Text)
                    .CodGrupo = Split(cbGrupo.Text, " - ")(0)
                    .TipoQuestao = CShort(Split(cbTipoQuestao.Text, " - ")(0))
                    .texto = Mid(txTexto.Text, 1, 250)
                    .texto1 = Mid(txTexto.Text, 251, 250)
                    .BuscaChave()
                    .Salva(liModoEdicao)
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Cadastro de Questões/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & txCodQuestao.Text)
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    ElseIf .Retorno <> 2 Then
                        oErr.CR_ExibeErros(.Retorno, "", 16, "Crítica", 1)
                    End If
                End With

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
        Dim oGrupo As New o77AvalClimaGrupoQuestao
        Dim oTipo As New o77AvalClimaTpQuestao

        setaHelpContextID(Me)

        On Error Resume Next

        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45
        CRTBAR1.CR_SetBarra("1022200")
        lsUsrPrivInd = D_DES.D_Priv.CadQuestao

        oQst = New o77AvalClimaQuestoes()
        oQst.BD = HSIS.BDConexao
        oQst.TipoBanco = HSIS.BDClasse

        ' The combos list "code - name" of the groups and of the question types.
        oGrupo.BD = HSIS.BDConexao
        oGrupo.TipoBanco = HSIS.BDClasse
        oGrupo.MontaSet()
        Do While oGrupo.Retorno = 0
            cbGrupo.AddItem(oGrupo.CodGrupo & " - " & oGrupo.Denominacao)
            oGrupo.LeProximo()
        Loop
        oTipo.BD = HSIS.BDConexao
        oTipo.TipoBanco = HSIS.BDClasse
        oTipo.MontaSet()
        Do While oTipo.Retorno = 0
            cbTipoQuestao.AddItem(oTipo.TipoQuestao & " - " & oTipo.Denominacao)
            oTipo.LeProximo()
        Loop

        With grQuestoes
            .Cols = 3
            .set_ColWidth(0, 900) : .TextMatrix(0, 0) = "Código"
            .set_ColWidth(1, 2500) : .TextMatrix(0, 1) = "Grupo"
            .set_ColWidth(2, 5800) : .TextMatrix(0, 2) = "Texto"
        End With

        Me.Show(0, Nothing)
        DoEvents6()
        sMostraGrid()
    End Sub

    Private Sub sMostraGrid()
        Dim i As Short
        On Error GoTo Trata_Erro

        lfLoading = True
        grQuestoes.Rows = 1
        grQuestoes.Rows = grQuestoes.Height / 230
        With oQst
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                i = i + 1
                If i > grQuestoes.Rows - 1 Then grQuestoes.Rows = i + 1
                grQuestoes.TextMatrix(i, 0) = CStr(.CodQuestao)
                grQuestoes.TextMatrix(i, 1) = .DenomGrupo
                grQuestoes.TextMatrix(i, 2) = .texto & .texto1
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
        txCodQuestao.Text = ""
        cbGrupo.ListIndex = -1
        cbTipoQuestao.ListIndex = -1
        txTexto.Text = ""
        liModoEdicao = 0
        lfLoading = False
    End Sub

    ''' <summary>
    ''' Chooses the combo entry whose "code - name" starts with pCodigo.
    ''' </summary>
    Private Sub sSelecionaCodigo(ByVal pCombo As VBLibrary.VB6ComboBox, ByVal pCodigo As String)
        Dim i As Integer
        pCombo.ListIndex = -1
        For i = 0 To pCombo.ListCount - 1
            If Split(pCombo.List(i), " - ")(0) = pCodigo Then pCombo.ListIndex = i
        Next
    End Sub

    Private Sub grQuestoes_Click() Handles grQuestoes.Click
        With grQuestoes
            .Col = 0
            ' An empty code cell is a blank filler row.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                Exit Sub
            End If
            lfLoading = True
            oQst.CodQuestao = CShort(.Text)
            oQst.TotalSet = False
            oQst.MontaSet()
            If oQst.Retorno = 0 Then
                txCodQuestao.Text = CStr(oQst.CodQuestao)
                sSelecionaCodigo(cbGrupo, oQst.CodGrupo)
                sSelecionaCodigo(cbTipoQuestao, CStr(oQst.TipoQuestao))
                txTexto.Text = oQst.texto & oQst.texto1
                liModoEdicao = 0
                frEdicao.Caption = "Edição"
                frEdicao.Enabled = True
                CRTBAR1.CR_SetBarra("2012100")
            End If
            lfLoading = False
            .ColSel = .Cols - 1
        End With
    End Sub

    Private Sub txTexto_Change() Handles txTexto.Change, cbGrupo.Click, cbTipoQuestao.Click
        If Not lfLoading Then CRTBAR1.CR_SetBarra("2021100")
    End Sub

End Class
