' Runs the evaluation form ("ficha") detail screen: it prints the model-form report for the chosen
' edition, reacts to selections returned by child forms through their Selecao events, sets the
' filter controls by the edition's scope, loads cargo combos from the database, and moves a
' questionnaire tree node down. Changing cbSelEdicao runs SetaStatusBar, which resets and reloads
' the shared state (mEdicao, mAbrangencia, oFP, the type combos), and then runs sCarregaGrid. The
' fLoad flag is raised around that reload so that chkExibeSomenteAtivas_Click does not reload the
' editions in the middle of it.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports System.Runtime

Partial Friend Class f77CadFichaDetalhe
    Inherits VB6Form


    '= private members ==============================================================

    '= privates =====================================================================


    Private Sub sImprime()
        ' The report is limited by a selection formula on the edition. A new report manager is
        ' made for each print and gets the server logon from the shared connection record before
        ' its formulas, file name and Action are set.
        Dim sFormula As String = ""
        ' The report is limited to the edition shown in the combo, without any "(" suffix.
        Dim sEdicao As String = cbSelEdicao.Text
        ' InStr is 1-based, so Left keeps the characters before "(" and Trim drops the space. For
        ' example "ED1 (x)" gives InStr = 5, Left takes 4 characters, "ED1 ", which trims to
        ' "ED1".
        If InStr(sEdicao, "(") > 0 Then sEdicao = Trim(VB.Left(sEdicao, InStr(sEdicao, "(") - 1))
        sFormula = "{ADC_PARAM_DET.EDICAO} = '" & sEdicao & "'"

        Dim Relator As New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Relator, "Fichas Modelo")

        Relator.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        Relator.SelectionFormula = sFormula
        Relator.SetFormula("NotasImp = 1", 0)
        ' Single quotes in the company name are doubled so that the name stays inside the quoted
        ' report formula literal.
        Relator.SetFormula("NomEmpr = '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
        Relator.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("adcModFichas_o.rpt", True, 0)
        ' Action(1) returns False when the report fails, and the manager's error code and message
        ' are then passed to the shared error display.
        If Not Relator.Action(1) Then
            Dim iRet As Short = CR77Lib.oErr.CR_ExibeErros(Relator.CodErro, Relator.MsgErro, 16, "Impressão", 0)
        End If

    End Sub

    Private Sub cbAplicacaoFicha_Change() Handles cbAplicacaoFicha.SelectedIndexChanged
        ' Index 0 clears the chosen collaborators. Index 1 opens the collaborator selection form
        ' with filters taken from the combos that SetaStatusBar enabled for the edition's scope.
        If cbAplicacaoFicha.ListIndex > 0 Then

            ' A new instance is assigned to the event-bound field, so its Selecao event reaches
            ' fCadFichaDetalheColabs_Selecao.
            fCadFichaDetalheColabs = New f77CadFichaDetalheColabs

            If cbAplicacaoFicha.ListIndex = 1 Then
                With fCadFichaDetalheColabs
                    .CR_FP = oFP
                    .CR_NroFilial = 0
                    .CR_CodLotacao = ""
                    .CR_CodGrupoCargos = ""
                    .CR_CodCargo = ""
                    bApenasFinalizou = False

                    ' Each filter is checked only if its combo is enabled. On a failed check the
                    ' combo is put back to its first entry and the form is not shown. The filial
                    ' is rejected only when nothing is selected (-1), while the other three also
                    ' reject their first entry (index 0).
                    If cbFilial.Enabled Then
                        If cbFilial.ListIndex = -1 Then
                            MsgBox6("Selecione uma filial!", MsgBoxStyle.Critical, "Aviso")
                            cbAplicacaoFicha.ListIndex = 0
                            Exit Sub
                        Else
                            ' The filial entry text is converted straight to Short, so the entry
                            ' must be purely numeric.
                            .CR_NroFilial = CShort(cbFilial.List(cbFilial.ListIndex))
                        End If
                    End If

                    If cbLotacao.Enabled Then
                        If cbLotacao.ListIndex = 0 Then
                            MsgBox6("Selecione uma lotação!", MsgBoxStyle.Critical, "Aviso")
                            cbAplicacaoFicha.ListIndex = 0
                            Exit Sub
                        Else
                            ' The code is the trimmed text before the first "-". For example "0012
                            ' - Vendas" gives "0012". An entry with no "-" makes InStr return 0,
                            ' Left gets a length of -1 and raises an error.
                            .CR_CodLotacao = Trim(VB.Left(cbLotacao.List(cbLotacao.ListIndex), InStr(cbLotacao.List(cbLotacao.ListIndex), "-") - 1))
                        End If
                    End If

                    If cbGrupoAtividades.Enabled Then
                        If cbGrupoAtividades.ListIndex = 0 Then
                            MsgBox6("Selecione um grupo de atividades!", MsgBoxStyle.Critical, "Aviso")
                            cbAplicacaoFicha.ListIndex = 0
                            Exit Sub
                        Else
                            .CR_CodGrupoCargos = Trim(VB.Left(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), InStr(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), "-") - 1))
                        End If
                    End If

                    If cbCargo.Enabled Then
                        If cbCargo.ListIndex = 0 Then
                            MsgBox6("Selecione um cargo!", MsgBoxStyle.Critical, "Aviso")
                            cbAplicacaoFicha.ListIndex = 0
                            Exit Sub
                        Else
                            .CR_CodCargo = Trim(VB.Left(cbCargo.List(cbCargo.ListIndex), InStr(cbCargo.List(cbCargo.ListIndex), "-") - 1))
                        End If
                    End If

                    ' The people picked in the form come back through its Selecao event, which is
                    ' handled below.
                    .Exibe(True)
                End With
            End If

        Else
            lstColabSelecionados.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Keeps the returned collection in mCodPessoas and rebuilds the list from it, using 1-based
    ''' Collection indexing. Each line is the external registration padded or cut to 10 characters,
    ''' then " - " and the name. For example "123" gives "123       - " followed by the name.
    ''' </summary>
    Private Sub fCadFichaDetalheColabs_Selecao(ByVal pCodPessoas As Collection) Handles fCadFichaDetalheColabs.Selecao
        Dim iLaco As Short
        mCodPessoas = pCodPessoas
        lstColabSelecionados.Clear()
        If pCodPessoas.Count > 0 Then
            For iLaco = 1 To pCodPessoas.Count
                lstColabSelecionados.AddItem(VB.Left(CStr(CR77Lib.oModObj.CR_fGetMatrExterna(pCodPessoas(iLaco))) & Space(10), 10) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(pCodPessoas(iLaco)), -1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps the chosen cargos in mCodCargos and lists them as given. A non-empty choice clears the
    ''' chosen collaborators and disables fraAplicacao. An empty choice enables fraAplicacao again
    ''' only when fModo = 1.
    ''' </summary>
    Private Sub fSelCargosElegiveis_Selecao(ByVal pColecao As Collection) Handles fSelCargosElegiveis.Selecao
        Dim iLaco As Short
        mCodCargos = pColecao
        lstCargosSelecionados.Clear()
        If pColecao.Count > 0 Then
            For iLaco = 1 To pColecao.Count
                lstCargosSelecionados.AddItem(pColecao(iLaco), -1)
            Next
            lstColabSelecionados.Clear()
            fraAplicacao.Enabled = False
        Else
            If fModo = 1 Then
                fraAplicacao.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' mAbortado is the same flag that fCadItemCompet_Selecao sets, so it holds whichever selection
    ''' event fired last. The evaluator types are taken from D_DES.G_Type_Avaliadores and not from
    ''' the pType_Avaliadores argument.
    ''' </summary>
    Private Sub fCadFichaDetalheAval_Selecao(ByVal pAvaliadores As Collection, ByRef pFD As o77ParamDet, ByVal pCancela As Boolean, ByVal pType_Avaliadores As Object) Handles fCadFichaDetalheAval.Selecao
        mAvaliadores = pAvaliadores
        mAbortado = pCancela
        If Not mAbortado Then
            mType_Avaliadores = D_DES.G_Type_Avaliadores.Clone
        End If
    End Sub


    Private Sub fCadItemCompet_Selecao(ByVal pItemCompet As o77ItemCompet, ByVal pCancela As Boolean) Handles fCadItemCompet.Selecao
        oICompet = pItemCompet
        mAbortado = pCancela
    End Sub


    ''' <summary>
    ''' fLoad is held True while the status bar and grid are rebuilt. Index 0 hides the filial
    ''' filter and the second filter and resets the filial filter to its first entry.
    ''' </summary>
    Private Sub cbSelEdicao_Change() Handles cbSelEdicao.SelectedIndexChanged
        fLoad = True
        SetaStatusBar(False)

        If (cbSelEdicao.ListIndex = 0) Then

            lblSelFilial.Visible = False
            cbSelFilial.Visible = False
            cbSelFilial.ListIndex = 0
            lblSelFiltro2.Visible = False
            cbSelFiltro2.Visible = False

        End If

        sCarregaGrid()
        fLoad = False
    End Sub
    ''' <summary>
    ''' Clears the status panels, mEdicao and mAbrangencia, and takes the edition from the combo.
    ''' When mEdicao is not empty it loads the form (oFP), fills the panels and the type combos, and
    ''' enables or shows the filter controls for the form's scope. When mDuplicaFicha is set,
    ''' cbSelFiltro2 keeps its contents.
    ''' </summary>
    Private Sub SetaStatusBar(ByVal pEdita As Boolean)
        Dim iIdx As Short
        Dim aTipoFicha() As Short

        mEdicao = ""
        stBar1.Panels.Item(1).Text = "Edição: "
        stBar1.Panels.Item(2).Text = "Nome: "
        stBar1.Panels.Item(3).Text = "Abrangência: "
        stBar1.Panels.Item(4).Text = "Status: "
        If Not mDuplicaFicha Then

            cbSelFiltro2.Clear()
        End If
        mAbrangencia = 0
        If cbSelEdicao.ListIndex > 0 Then
            If InStr(cbSelEdicao.List(cbSelEdicao.ListIndex), "(") > 0 Then
                mEdicao = Trim(VB.Left(cbSelEdicao.List(cbSelEdicao.ListIndex), InStr(cbSelEdicao.List(cbSelEdicao.ListIndex), "(") - 1))
            Else
                mEdicao = cbSelEdicao.List(cbSelEdicao.ListIndex)
            End If
        End If

        ' In edit mode the selected grid row overrides the combo. Column 0 is the edition and the
        ' first character of column 1 is the type, so "2 - Metas" gives 2. That character must be
        ' a digit for CShort to succeed.
        If pEdita Then
            With grAval
                .Col = 0
                mEdicao = Trim(.Text)
                .Col = 1
                mTipoAvaliacao = CShort(Trim(VB.Left(.Text, 1)))
            End With
        End If

        If mEdicao <> "" Then

            ' The toolbar is reconfigured only when the combo entry has no "(" suffix. This test
            ' reads the combo even when the edition came from the grid.
            If InStr(cbSelEdicao.List(cbSelEdicao.ListIndex), "(") = 0 Then
                CRTBAR1.CR_SetBarra("1222201")
            End If
            oFP = oCadFP.BuscaFicha(HSIS.CodEmpresa, mEdicao)
            stBar1.Panels.Item(1).Text += mEdicao
            stBar1.Panels.Item(2).Text += oFP.Nome
            stBar1.Panels.Item(3).Text += fBuscaNomeAbrangencia(oFP.Abrangencia)
            ' Finalizada = 1 shows "Fechada" and any other value shows "Aberta". This panel is
            ' overwritten, while the first three panels are appended to.
            stBar1.Panels.Item(4).Text = "Status: " & IIf(oFP.Finalizada = 1, "Fechada", "Aberta")
            mAbrangencia = oFP.Abrangencia
            oFD.Abrangencia = oFP.Abrangencia
            lblQtdMinMetas.Caption = CStr(oSP.QtdMinMetas) & ""
            lblQtdmaxmetas.Caption = CStr(oSP.QtdMaxMetas) & ""
            cbSelTipoAvaliacao.Clear()
            cbTipoAvaliacao.Clear()
            ' Each type code 1, 2 or 3 adds the matching text to both combos, and other codes are
            ' ignored. cbSelTipoAvaliacao always has "TODAS" first, so only cbTipoAvaliacao can
            ' end up empty. In that case the warning is shown and the method exits before
            ' mUsaAvalExtra and the scope controls are updated.
            aTipoFicha = oCadSP.BuscaTipoFichas(HSIS.CodEmpresa, mEdicao)
            cbSelTipoAvaliacao.AddItem("TODAS", -1)
            For iIdx = 0 To UBound(aTipoFicha)
                Select Case aTipoFicha(iIdx)
                    Case 1
                        cbSelTipoAvaliacao.AddItem("1 - Competências", -1)
                        cbTipoAvaliacao.AddItem("1 - Competências", -1)
                    Case 2
                        cbSelTipoAvaliacao.AddItem("2 - Metas", -1)
                        cbTipoAvaliacao.AddItem("2 - Metas", -1)
                    Case 3
                        cbSelTipoAvaliacao.AddItem("3 - Potencial", -1)
                        cbTipoAvaliacao.AddItem("3 - Potencial", -1)
                End Select
            Next
            If cbSelTipoAvaliacao.ListCount > 0 Then
                cbSelTipoAvaliacao.ListIndex = 0
            End If
            If cbTipoAvaliacao.ListCount > 0 Then
                cbTipoAvaliacao.ListIndex = 0
            Else
                MsgBox6("Nenhum tipo de ficha cadastrado para esta Edição!", MsgBoxStyle.Critical, "Aviso")
                Exit Sub
            End If
            ' The type code is the text before "-", for example "1 - Competências" gives "1". This
            ' is the first type listed, so mUsaAvalExtra reflects that type only.
            Dim sTipoAvaliacao As String = Trim(VB.Left(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), InStr(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), "-") - 1))

            mUsaAvalExtra = oCadFP.fPermiteAvaliacaoExtra(HSIS.CodEmpresa, mEdicao, CShort(sTipoAvaliacao))
            cbSelFilial.Visible = False
            lblSelFilial.Visible = False
            lblSelFiltro2.Visible = False
            cbSelFiltro2.Visible = False
            Select Case oFP.Abrangencia

                Case e77Abrangencia.TODOS
                    cbFilial.Enabled = False
                    cbLotacao.Enabled = False
                    cbGrupoAtividades.Enabled = False
                    cbCargo.Enabled = False
                    cmdSelCargos.Enabled = False

                Case e77Abrangencia.POR_FILIAL

                    cbFilial.Enabled = True
                    cbLotacao.Enabled = False
                    cbGrupoAtividades.Enabled = False
                    cbCargo.Enabled = False
                    cmdSelCargos.Enabled = False
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True

                Case e77Abrangencia.POR_FILIAL_LOTACAO
                    cbFilial.Enabled = True
                    cbLotacao.Enabled = True
                    cbGrupoAtividades.Enabled = False
                    cbCargo.Enabled = False
                    cmdSelCargos.Enabled = False
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    If Not mDuplicaFicha Then
                        sCarregaLotacoes(cbSelFiltro2)
                        lblSelFiltro2.Caption = "Lotação"
                        lblSelFiltro2.Visible = True
                        cbSelFiltro2.Visible = True
                    End If
                Case e77Abrangencia.POR_GRUPO_ATIV
                    cbFilial.Enabled = False
                    cbLotacao.Enabled = False
                    cbGrupoAtividades.Enabled = True
                    cbCargo.Enabled = False
                    cmdSelCargos.Enabled = False
                    If Not mDuplicaFicha Then
                        sCarregaGrupoAtividades(cbSelFiltro2)

                        lblSelFiltro2.Caption = "Grupo de Atividades"
                        lblSelFiltro2.Visible = True
                        cbSelFiltro2.Visible = True
                    End If
                Case e77Abrangencia.POR_FILIAL_GRUPO_ATIV
                    cbFilial.Enabled = True
                    cbLotacao.Enabled = False
                    cbGrupoAtividades.Enabled = True
                    cbCargo.Enabled = False
                    cmdSelCargos.Enabled = False
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    If Not mDuplicaFicha Then
                        sCarregaGrupoAtividades(cbSelFiltro2)
                        lblSelFiltro2.Caption = "Grupo de Atividades"
                        lblSelFiltro2.Visible = True
                        cbSelFiltro2.Visible = True
                    End If
                Case e77Abrangencia.POR_CARGO
                    cbFilial.Enabled = False
                    cbLotacao.Enabled = False
                    cbGrupoAtividades.Enabled = False
                    cbCargo.Enabled = True
                    cmdSelCargos.Enabled = True
                    If Not mDuplicaFicha Then
                        cbSelFiltro2.Clear()
                        cbSelFiltro2.AddItem("TODOS", -1)
                        cbSelFiltro2.ListIndex = 0

                        lblSelFiltro2.Caption = "Cargo"
                        lblSelFiltro2.Visible = True
                        cbSelFiltro2.Visible = True
                    End If
                Case e77Abrangencia.POR_FILIAL_CARGO
                    cbFilial.Enabled = True
                    cbLotacao.Enabled = False
                    cbGrupoAtividades.Enabled = False
                    cbCargo.Enabled = True
                    cmdSelCargos.Enabled = True
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    If Not mDuplicaFicha Then
                        cbSelFiltro2.Clear()
                        cbSelFiltro2.AddItem("TODOS", -1)
                        cbSelFiltro2.ListIndex = 0

                        lblSelFiltro2.Caption = "Cargo"
                        lblSelFiltro2.Visible = True
                        cbSelFiltro2.Visible = True
                    End If
                Case e77Abrangencia.POR_LOTACAO
                    cbFilial.Enabled = False
                    cbLotacao.Enabled = False
                    cbGrupoAtividades.Enabled = False
                    cbCargo.Enabled = False
                    cmdSelCargos.Enabled = False
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Lists the enabled cargos (Habilitado = 0) of the cargo company, with the quotes in the
    ''' company code doubled. The eligibility filter applies only when the ElegivelAvalCompet column
    ''' exists. pTipoFicha 0 requires both eligibility flags, 1 requires competências, 2 requires
    ''' metas, and any other value adds no filter.
    ''' </summary>
    Private Sub sCarregaCargos(ByRef pObj As VB6ComboBox, Optional ByRef pTipoFicha As Short = 0)
        Dim sSQL As String
        Dim Rst As ADODB.Recordset
        Dim iRet As Short

        ' CR_TrataErros decides the recovery. A return of 5 resumes at the next statement, and any
        ' other value jumps to Fim, which closes the recordset only if Execute produced one.
        On Error GoTo Erro_SQL
        sSQL = "SELECT CodCargo, Denominacao"
        pObj.Clear()
        sSQL = sSQL & " FROM CES_CARGO"

        sSQL = sSQL & " WHERE "
        sSQL = sSQL & "CES_CARGO.CodEmpresa = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
        sSQL = sSQL & " AND "
        sSQL = sSQL & "CES_CARGO.Habilitado = 0"

        If CR77Lib.oModObj.CR_f77ExisteColunaTabela("CES_CARGO", "ElegivelAvalCompet") Then
            If pTipoFicha = 0 Or pTipoFicha = 1 Then
                sSQL = sSQL & " AND "
                sSQL = sSQL & "CES_CARGO.ElegivelAvalCompet = 1"
            End If
            If pTipoFicha = 0 Or pTipoFicha = 2 Then
                sSQL = sSQL & " AND "
                sSQL = sSQL & "CES_CARGO.ElegivelAvalMetas = 1"
            End If
        End If

        sSQL = sSQL & " ORDER BY "
        sSQL = sSQL & "CodCargo ASC"

        Rst = HSIS.BDConexao.Execute(sSQL)
        pObj.AddItem("TODOS", -1)
        While Not Rst.EOF
            ' Each entry is the code padded or cut to 8 characters, then " - " and the
            ' denomination. The "-" separator is what code extraction elsewhere relies on.
            pObj.AddItem(VB.Left(Rst.Fields("CodCargo").Value & Space(8), 8) & " - " & Rst.Fields("Denominacao").Value, -1)
            Rst.MoveNext()
        End While
        If pObj.ListCount > 0 Then
            pObj.SelectedIndex = 0
            pObj.ListIndex = pObj.SelectedIndex
        End If

Fim:
        If Not Rst Is Nothing Then
            Rst.Close()
        End If
        Rst = Nothing
        Exit Sub

Erro_SQL:
        iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaCargos")
        If iRet = 5 Then
            Resume Next
        End If
        Resume Fim
        Resume
    End Sub

    Private Sub chkExibeSomenteAtivas_Click() Handles chkExibeSomenteAtivas.Click
        ' This is skipped while fLoad is set, so a programmatic change to the checkbox during a
        ' reload does not reload the edition combo.
        If Not fLoad Then
            sCarregaCBEdicoes(cbSelEdicao)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the node order in colNodesAux and swaps the selected node (mNodeCompet) with its
    ''' next sibling when that sibling's key contains "*". The tree is then rebuilt from mNodes. On
    ''' Error Resume Next hides failures, for example when no node matches, indexNodeOrigem stays 0
    ''' and node 1 is selected.
    ''' </summary>
    Private Sub cmdMoverBaixo_Click() Handles cmdMoverBaixo.Click
        Dim nodAux1 As VB6Node

        On Error Resume Next


        Dim colNodesAux As New Collection

        Dim sKeyValueFatorCompet As String = ""
        Dim sKeyValueFatorCompetProx As String = ""
        Dim sKeyValueSubGrupo As String = ""
        Dim sKeyValueGrupo As String = ""
        Dim bEncontrouItemFat As Boolean
        Dim indexNodeOrigem As Short
        bApenasFinalizou = False
        If TWQuestionario.Nodes.Count > 0 Then
            colNodesAux = New Collection
            For Each nodAux1 In TWQuestionario.Nodes

                If nodAux1.Key = mNodeCompet Then
                    ' Empty text means there is no next sibling (or it has empty text), so the
                    ' node keeps its place.
                    mNodeTextAux = If(IsNothing(nodAux1.Next) = False, nodAux1.Next.Text, "")

                    If mNodeTextAux = "" Then
                        colNodesAux.Add(nodAux1)

                    Else
                        If InStr(nodAux1.Next.Key, "*") <= 0 Then
                            colNodesAux.Add(nodAux1)
                        Else

                            ' Each key has a group prefix up to and including "%" and a
                            ' 4-character fragment starting at "&". The next key first gets the
                            ' placeholders "90%" and "&90*" so the two rounds of Replace do not
                            ' overwrite each other. For example, prefixes "3%" and "4%" with
                            ' fragments "&05*" and "&06*" end up swapped between the two nodes.
                            sKeyValueSubGrupo = VB.Left(nodAux1.Next.Key, InStr(nodAux1.Next.Key, "%"))
                            sKeyValueFatorCompetProx = Mid(nodAux1.Next.Key, InStr(nodAux1.Next.Key, "&"), 4)

                            sKeyValueGrupo = VB.Left(nodAux1.Key, InStr(nodAux1.Key, "%"))
                            sKeyValueFatorCompet = Mid(nodAux1.Key, InStr(nodAux1.Key, "&"), 4)

                            nodAux1.Next.Key = Replace(nodAux1.Next.Key, sKeyValueSubGrupo, "90%")
                            nodAux1.Next.Key = Replace(nodAux1.Next.Key, sKeyValueFatorCompetProx, "&90*")

                            nodAux1.Key = Replace(nodAux1.Key, sKeyValueGrupo, sKeyValueSubGrupo)
                            nodAux1.Key = Replace(nodAux1.Key, sKeyValueFatorCompet, sKeyValueFatorCompetProx)

                            nodAux1.Next.Key = Replace(nodAux1.Next.Key, "90%", sKeyValueGrupo)
                            nodAux1.Next.Key = Replace(nodAux1.Next.Key, "&90*", sKeyValueFatorCompet)
                            indexNodeOrigem = nodAux1.Index

                            ' The sibling is added before the current node, and bEncontrouItemFat
                            ' makes the loop skip it when it is reached, so it is not added twice.
                            colNodesAux.Add(nodAux1.Next)
                            colNodesAux.Add(nodAux1)
                            bEncontrouItemFat = True
                            mNodeCompet = nodAux1.Key
                        End If


                    End If

                Else
                    If nodAux1.Key <> "Root" Then
                        If Not bEncontrouItemFat Then

                            colNodesAux.Add(nodAux1)

                        End If
                        ' The flag is reset after one non-root node, so only the node right after
                        ' the swap is skipped.
                        bEncontrouItemFat = False
                    End If
                End If

            Next
            mNodes = colNodesAux
            InicializaTW()

            RecarregaTW()

            ' Node indexes are 1-based and the moved node now sits one place further down, so
            ' index + 1 reselects it. Calling the click handler refreshes the details shown for
            ' it.
            TWQuestionario.SelectedItem = TWQuestionario.Nodes.Item(indexNodeOrigem + 1)
            TWQuestionario.Nodes.Item(indexNodeOrigem + 1).Selected = True
            TWQuestionario_NodeClick(TWQuestionario.Nodes(indexNodeOrigem + 1))

        End If

    End Sub
End Class
