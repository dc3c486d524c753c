' Lets the user edit the ordered competency and question tree of a form, and loads the filters,
' pick list and grid around it. Edits never change the tree in place: they rebuild the flat
' collection mNodes from TWQuestionario's nodes, then call InicializaTW and RecarregaTW to redraw
' the tree, so mNodes must keep each question after its competency. mNodeCompet holds the key of
' the picked node, and the move and remove handlers act on it. When the evaluation type read from
' cbTipoAvaliacao is 2 and exactly one collaborator is selected, removed nodes are also kept in
' mNodesExcluir. sGravaAvaliadores stores mAvaliadores for each person in mCodPessoas, and
' sMontaGrids sizes grAval's columns from oFP.Abrangencia.
Partial Friend Class f77CadFichaDetalhe
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Moves the picked question one place up within its competency. It swaps two parts of its key
    ''' with the key of the node above: the sequence part (text up to and including "%") and the
    ''' four-character part starting at "&amp;". It then swaps the two nodes' order in the rebuilt
    ''' list. If the node above has empty text, or is a competency (no "*" in its key), the picked
    ''' node is copied unchanged, so a question never moves above its competency.
    ''' </summary>
    Private Sub cmdMoverCima_Click() Handles cmdMoverCima.Click

        On Error Resume Next

        Dim mNodesAux As New Collection
        Dim node1 As VBLibrary.VB6Node

        Dim sKeyAux As String : Dim sKeyCorrig As String
        Dim sSeqAux As String : Dim sSeqCorrig As String
        Dim iItemRem As Short

        sKeyAux = "" : sKeyCorrig = ""
        sSeqAux = "" : sSeqCorrig = ""
        bApenasFinalizou = False

        If TWQuestionario.Nodes.Count > 0 Then
            mNodesAux = New Collection

            For Each node1 In TWQuestionario.Nodes

                If node1.Key = mNodeCompet Then
                    mNodeTextAux = If(Not IsNothing(node1.Previous), node1.Previous.Text, "")
                    If mNodeTextAux = "" Then
                        mNodesAux.Add(node1)
                    Else
                        If InStr(node1.Previous.Key, "*") <= 0 Then
                            mNodesAux.Add(node1)
                        Else
                            sSeqCorrig = Strings.Left(node1.Previous.Key, InStr(node1.Previous.Key, "%"))
                            sKeyCorrig = Mid(node1.Previous.Key, InStr(node1.Previous.Key, "&"), 4)

                            sSeqAux = Strings.Left(node1.Key, InStr(node1.Key, "%"))
                            sKeyAux = Mid(node1.Key, InStr(node1.Key, "&"), 4)

                            ' The previous key's segments are first parked as "90%" and "&90*".
                            ' This way both keys never carry the same segments at once while node1
                            ' takes them over; the placeholders are then turned into node1's old
                            ' segments.
                            node1.Previous.Key = Replace(node1.Previous.Key, sSeqCorrig, "90%")
                            node1.Previous.Key = Replace(node1.Previous.Key, sKeyCorrig, "&90*")

                            node1.Key = Replace(node1.Key, sSeqAux, sSeqCorrig)
                            node1.Key = Replace(node1.Key, sKeyAux, sKeyCorrig)

                            node1.Previous.Key = Replace(node1.Previous.Key, "90%", sSeqAux)
                            node1.Previous.Key = Replace(node1.Previous.Key, "&90*", sKeyAux)

                            ' Nodes is 1-based with Root at index 1, and Root is never copied, so
                            ' a node at tree index n sits at position n-1 in mNodesAux. Example:
                            ' Root 1, competency 2, questions 3 and 4; moving node 4 up gives
                            ' iItemRem = 2, which drops question 3 from the list, and then node 4
                            ' and node 3 are appended in that order.
                            iItemRem = node1.Previous.Index - 1

                            mNodesAux.Remove(iItemRem)

                            mNodesAux.Add(node1)
                            mNodesAux.Add(node1.Previous)

                            ' Recording the new key keeps the moved node as the target of the next
                            ' move.
                            mNodeCompet = node1.Key
                        End If
                    End If

                Else
                    If node1.Key <> "Root" Then
                        mNodesAux.Add(node1)
                    End If
                End If

            Next node1

            mNodes = mNodesAux
            InicializaTW()
            RecarregaTW()

            ' After the redraw the moved node sits at tree index iItemRem + 1 (3 in the example
            ' above), one place higher than before. When no swap happened, iItemRem stays 0 and
            ' index 1 is selected.
            TWQuestionario.SelectedItem = TWQuestionario.Nodes(iItemRem + 1)
            TWQuestionario.Nodes.Item(iItemRem + 1).Selected = True

        End If

        ' Runs whether or not anything moved, so the arrows are re-evaluated for whatever is
        ' selected now.
        VerifBotaoMoverSeq()

    End Sub

    ''' <summary>
    ''' After a move the arrows follow the selected question: up only while another question is
    ''' above it and down only while one is below it, within its competency.
    ''' </summary>
    Private Sub VerifBotaoMoverSeq()
        Dim oNode As VBLibrary.VB6Node = TWQuestionario.SelectedItem

        cmdMoverCima.Enabled = False
        cmdMoverBaixo.Enabled = False
        If oNode Is Nothing Then Exit Sub
        ' Competency keys have no "*" and cannot be moved, so both arrows stay off for them.
        If InStr(oNode.Key, "*") <= 0 Then Exit Sub
        ' Previous and Next are siblings under the same competency, because RecarregaTW adds each
        ' question as a child of its competency.
        cmdMoverCima.Enabled = Not oNode.Previous Is Nothing
        cmdMoverBaixo.Enabled = Not oNode.Next Is Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from mNodes in list order, adding under an existing node keyed "Root". A
    ''' node without "*" becomes a competency under Root and becomes the current parent; each node
    ''' with "*" goes under the last competency seen, so list order alone decides which competency a
    ''' question belongs to. The loop variable mNode is a form-level field.
    ''' </summary>
    Private Sub RecarregaTW()
        Dim i As VBLibrary.VB6Node
        Dim iChaveAux As String

        iChaveAux = ""
        For Each mNode In mNodes

            If InStr(mNode.Key, "*") <= 0 Then
                i = TWQuestionario.Nodes.Add("Root", VBLibrary.VB6TreeNodeRelationshipConstants.tvwChild, mNode.Key, mNode.Text, 0, 0)
                i.Tag = mNode.Tag
                i.Image = 2 'new
                i.Expanded = True
                iChaveAux = mNode.Key
            Else
                i = TWQuestionario.Nodes.Add(iChaveAux, VBLibrary.VB6TreeNodeRelationshipConstants.tvwChild, mNode.Key, mNode.Text, 0, 0)
                i.Tag = mNode.Tag
                i.Image = 3 'new
                i.Expanded = True
            End If

        Next mNode

    End Sub

    ''' <summary>
    ''' Configures and opens the PL1 pick list; only Index 0 (competencies) gets columns and SQL,
    ''' and any other index opens PL1 with just the connection and index set. Sql receives the
    ''' FROM/WHERE body, while Campo1 and Campo2 receive the selected columns.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)

        Dim sNomTabela As String = ""

        bApenasFinalizou = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = Index

        Select Case Index
            Case 0

                ' UsaGrupoConceitos = 0 lists only competency items with no concept group (null or
                ' empty); any other value lists only items that have one.
                If oSP.UsaGrupoConceitos = 0 Then
                    sNomTabela = "(ADC_COMPETENCIA INNER JOIN ADC_COMPETENCIA_ITEM ON ADC_COMPETENCIA.CodCompetencia = ADC_COMPETENCIA_ITEM.CodCompetencia)" & " WHERE " & "(ADC_COMPETENCIA_ITEM.CodGrupoConceitos is null or ADC_COMPETENCIA_ITEM.CodGrupoConceitos = '')"
                Else
                    sNomTabela = "(ADC_COMPETENCIA INNER JOIN ADC_COMPETENCIA_ITEM ON ADC_COMPETENCIA.CodCompetencia = ADC_COMPETENCIA_ITEM.CodCompetencia)" & " WHERE " & "(not ADC_COMPETENCIA_ITEM.CodGrupoConceitos is null and ADC_COMPETENCIA_ITEM.CodGrupoConceitos <> '')"
                End If

                ' The evaluation type is the trimmed text before the first "-" of the selected
                ' entry, e.g. "2 - ..." gives "2". For type 2 the list is limited to the edition
                ' mEdicao, with quotes doubled for the SQL literal.
                If IsDBNullToDouble((Trim(Strings.Left(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), InStr(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), "-") - 1)))) = 2 Then
                    sNomTabela = sNomTabela & " AND ADC_COMPETENCIA.Edicao = '" & Replace(mEdicao, "'", "''") & "'"
                    ' With exactly one collaborator selected, competencies linked to that person
                    ' are offered together with those linked to -1 or 0; otherwise only those with
                    ' a linked code of 0 or less appear.
                    If lstColabSelecionados.Items.Count = 1 Then
                        sNomTabela = sNomTabela & " AND " & "ADC_COMPETENCIA.CodPessoaVinculada IN (-1,0, " & mCodPessoas.Item(1) & ")"
                    Else
                        sNomTabela = sNomTabela & " AND ADC_COMPETENCIA.CodPessoaVinculada <= " & "0"
                    End If
                Else
                    ' Other types take only competencies not tied to any edition.
                    sNomTabela = sNomTabela & "AND (ADC_COMPETENCIA.Edicao is null or ADC_COMPETENCIA.Edicao = '')"
                End If

                With PL1
                    .Tipo = CRPLst80.crEnumTipoPickList.plBasedeDados
                    .TituloCol1 = "Competência"
                    .TituloCol2 = "Denominação"
                    ' DISTINCT sits in the first column because the join returns one row per
                    ' competency item.
                    .Campo1 = "DISTINCT ADC_COMPETENCIA.CodCompetencia"
                    .Campo2 = "ADC_COMPETENCIA.Denominacao"
                    .Sql = sNomTabela
                    .SqlOrdCod = "ADC_COMPETENCIA.CodCompetencia"
                    .SqlOrdAlfa = "ADC_COMPETENCIA.Denominacao"
                End With
        End Select

        PL1.Ativa()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        CRTBAR1.CR_SetBarra("2221101")

    End Sub

    ''' <summary>
    ''' Removes the picked question from the list and redraws the tree. A picked competency (no "*")
    ''' is copied back unchanged, so it and its questions stay. A picked question is dropped, and it
    ''' is also queued in mNodesExcluir when the type is 2 and exactly one collaborator is selected.
    ''' Each other node except Root is kept in order.
    ''' </summary>
    Private Sub cmdRemoveSel_Click() Handles cmdRemoveSel.Click

        On Error Resume Next

        Dim mNodesAux As New Collection
        Dim node1 As VBLibrary.VB6Node

        Dim iTpAvaliacao As String

        If TWQuestionario.Nodes.Count > 0 Then
            mNodesAux = New Collection

            For Each node1 In TWQuestionario.Nodes

                If node1.Key = mNodeCompet Then
                    If InStr(node1.Key, "*") <= 0 Then
                        mNodesAux.Add(node1)
                    Else
                        ' Same type parsing as in cmdPLst_Click: trimmed text before the first
                        ' "-".
                        iTpAvaliacao = Trim(Strings.Left(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), InStr(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), "-") - 1))
                        If IsDBNullToDouble(iTpAvaliacao) = 2 Then
                            If lstColabSelecionados.ListCount = 1 Then
                                mNodesExcluir.Add(node1)
                            End If
                        End If
                    End If
                Else
                    If node1.Key <> "Root" Then
                        mNodesAux.Add(node1)
                    End If
                End If

            Next node1

            mNodes = mNodesAux

            ' Clearing mNodeCompet leaves the move and remove handlers without a picked node until
            ' another one is chosen.
            mNodeCompet = ""
            bApenasFinalizou = False
            InicializaTW()
            RecarregaTW()
            CRTBAR1.CR_SetBarra("2221101")
        End If

    End Sub

    ''' <summary>
    ''' Empties the tree and the list without reloading, since nothing is left to show. For type 2
    ''' with one collaborator, mNodesExcluir is pointed at the old mNodes collection before mNodes
    ''' gets a new one. Collection is a reference type, so the old nodes stay reachable through
    ''' mNodesExcluir.
    ''' </summary>
    Private Sub cmdRemoveTudo_Click() Handles cmdRemoveTudo.Click

        Dim iTpAvaliacao As String

        InicializaTW()
        bApenasFinalizou = False
        mNodeCompet = ""
        iTpAvaliacao = Trim(Strings.Left(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), InStr(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), "-") - 1))
        If IsDBNullToDouble(iTpAvaliacao) = 2 Then
            If lstColabSelecionados.ListCount = 1 Then
                mNodesExcluir = mNodes
            End If
        End If
        mNodes = New Collection

    End Sub

    ''' <summary>
    ''' Resets the filter combos to their first entry; cbCargo is reset only when it has entries. It
    ''' also empties the selected people and the question list, so the next redraw starts from
    ''' nothing.
    ''' </summary>
    Private Sub sLimpaCampos()

        cbFilial.ListIndex = 0
        cbLotacao.ListIndex = 0
        cbGrupoAtividades.ListIndex = 0
        If cbCargo.ListCount > 0 Then
            cbCargo.ListIndex = 0
        End If
        cbAplicacaoFicha.ListIndex = 0
        lstColabSelecionados.Clear()
        txCompetencia.Text = ""
        lblCompetencia.Caption = ""
        txPesoQuestao.Text = ""
        chkFinalizada.Value = 0
        cmdRemoveSel.Enabled = False
        cmdMoverCima.Enabled = False
        cmdMoverBaixo.Enabled = False
        mCodPessoas = New Collection
        mNodes = New Collection

    End Sub

    ''' <summary>
    ''' Opens f77CadFichaDetalheAval with the form's mode, extra-evaluator flag and parameter
    ''' objects. mAbortado is read once Exibe returns, and the result is True only when it is False.
    ''' </summary>
    Private Function fListaAvaliadores() As Boolean
        Dim mOk As Boolean
        Dim mTotAvaliadores As Integer

        mOk = False
        mTotAvaliadores = mAvaliadores.Count

        fCadFichaDetalheAval = New f77CadFichaDetalheAval

        fCadFichaDetalheAval.UsaAvalExtra = mUsaAvalExtra
        fCadFichaDetalheAval.Modo = fModo
        fCadFichaDetalheAval.CR_Param = oFP
        fCadFichaDetalheAval.CR_SubParam = oSP
        fCadFichaDetalheAval.CR_ParamDet = oFD

        fCadFichaDetalheAval.Exibe(True)

        If Not mAbortado Then
            mOk = True
        End If

        Return mOk

    End Function

    ''' <summary>
    ''' Saves the evaluator list mAvaliadores under the detail's key. With people in mCodPessoas,
    ''' each person gets its own key: every "-1" in pFD.ChvIdentificacao is replaced by that
    ''' person's code, so person 57 puts "57" where "-1" was. For each key the stored evaluators are
    ''' cleared first, then each item of mAvaliadores is stamped with key, company, edition and type
    ''' and passed to Inclui. With no people, the key is used as it is.
    ''' </summary>
    Private Sub sGravaAvaliadores(ByVal pFD As o77ParamDet)
        Dim mFDAval As o77ParamDetTpAval

        Dim lPessoa As Short
        Dim TotPessoas As Short

        mFDAval = New o77ParamDetTpAval

        If mCodPessoas.Count > 0 Then
            TotPessoas = mCodPessoas.Count
            For lPessoa = 1 To TotPessoas
                With pFD
                    ' This object only carries the key for LimpaAvaliadores; the loop below reuses
                    ' the variable for each evaluator.
                    mFDAval.ChvIdentificacao = Replace(.ChvIdentificacao, "-1", mCodPessoas.Item(lPessoa))
                    mFDAval.CodEmpresa = .CodEmpresa
                    mFDAval.Edicao = .Edicao
                    mFDAval.TipoAvaliacao = .TipoAvaliacao
                End With
                oCadFDAval.LimpaAvaliadores(mFDAval)
                For Each mFDAval In mAvaliadores
                    mFDAval.CodEmpresa = pFD.CodEmpresa
                    mFDAval.ChvIdentificacao = Replace(pFD.ChvIdentificacao, "-1", mCodPessoas.Item(lPessoa))
                    mFDAval.Edicao = pFD.Edicao
                    mFDAval.TipoAvaliacao = pFD.TipoAvaliacao
                    oCadFDAval.Inclui(mFDAval)
                Next
            Next
        Else

            With pFD
                mFDAval.ChvIdentificacao = .ChvIdentificacao
                mFDAval.CodEmpresa = .CodEmpresa
                mFDAval.Edicao = .Edicao
                mFDAval.TipoAvaliacao = .TipoAvaliacao
            End With
            oCadFDAval.LimpaAvaliadores(mFDAval)
            For Each mFDAval In mAvaliadores
                mFDAval.CodEmpresa = pFD.CodEmpresa
                mFDAval.ChvIdentificacao = pFD.ChvIdentificacao
                mFDAval.Edicao = pFD.Edicao
                mFDAval.TipoAvaliacao = pFD.TipoAvaliacao
                oCadFDAval.Inclui(mFDAval)
            Next

        End If

    End Sub

    Private Sub sCarregaAplicacaoFicha()

        With cbAplicacaoFicha
            .Clear()
            .AddItem("Todos do Filtro", -1)
            .AddItem("Colaboradores específicos", -1)
            .SelectedIndex = 0
            .ListIndex = .SelectedIndex
        End With

    End Sub

    ''' <summary>
    ''' Fills the combo with the lotações of company P_EmpLotac whose lotHabilitado is 0, ordered by
    ''' code, after a leading "TODAS" entry.
    ''' </summary>
    Private Sub sCarregaLotacoes(ByRef pObj As VBLibrary.VB6ComboBox)

        On Error GoTo L1

        Dim rs As ADODB.Recordset
        Dim sSql As String

        Dim mErrNum As Short

        sSql = "SELECT lotCodLotacao, lotDenominacao"
        sSql = sSql & " FROM "
        sSql = sSql & "LOTACAO"
        sSql = sSql & " WHERE "
        sSql = sSql & "lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"

        sSql = sSql & " AND "
        sSql = sSql & "lotHabilitado = 0"

        'inclusão de "levanta a DB em ordem de codigo
        sSql = sSql & " ORDER BY "
        sSql = sSql & "lotCodLotacao ASC"

        rs = HSIS.BDConexao.Execute(sSql)

        With pObj
            .Clear()

            .AddItem("TODAS", -1)

            Do While Not rs.EOF

                ' Code and name are trimmed, cut and space-padded to exactly 17 and 70 characters.
                ' Every entry therefore has the code in its first 17 characters followed by " - ";
                ' e.g. code "A12" becomes "A12" plus 14 spaces.
                .AddItem(Strings.Left(Strings.Left(Trim(rs.Fields("lotCodlotacao").Value), 17) & Space(17), 17) & " - " & Strings.Left(Strings.Left(Trim(rs.Fields("lotDenominacao").Value), 70) & Space(70), 70), -1)

                rs.MoveNext()
            Loop

            ' "TODAS" was added before the loop, so this holds whenever it is reached and the
            ' first entry is selected.
            If .ListCount > 0 Then
                .SelectedIndex = 0
                .ListIndex = .SelectedIndex
            End If
        End With
L0:
        If Not (rs Is Nothing) Then
            rs.Close()
        End If
        rs = Nothing

        Exit Sub

L1:
        ' CR_TrataErros decides the outcome: vbIgnore resumes at the statement after the failing
        ' one, and anything else goes to L0 so the recordset is still closed.
        mErrNum = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaLotacoes")
        If mErrNum = VBLibrary.VB6MsgBoxResult.vbIgnore Then
            Resume Next
        Else
            Resume L0
        End If

    End Sub

    ''' <summary>
    ''' Lists the editions from o77CadParam.Carrega for the current company, passing True when
    ''' chkExibeSomenteAtivas is checked (value 1). Each entry gets " (Finalizada)" when Finalizada
    ''' is 1. The oFP declared here is local and hides the form's oFP, which sMontaGrids reads, so
    ''' loading leaves that one untouched.
    ''' </summary>
    Private Sub sCarregaCBEdicoes(ByVal pCombo As VBLibrary.VB6ComboBox)

        Dim oFP As New o77Param
        Dim oColFP As o77CadParam : oColFP = New o77CadParam
        oColFP.BDClasse = HSIS.BDClasse
        With oColFP
            .BDConexao = HSIS.BDConexao
            pCombo.Clear()
            pCombo.AddItem("TODAS", -1)
            Call .Carrega("", HSIS.CodEmpresa, CType(If(chkExibeSomenteAtivas.Value = 1, True, False), Boolean))
            For Each oFP In .FichasParam
                pCombo.AddItem(oFP.Edicao & If(oFP.Finalizada = 1, " (Finalizada)", ""), -1)
            Next
        End With
        ' Index 0 is "TODAS", so when any edition exists the first edition is selected instead;
        ' with none, the selection is not set here.
        If pCombo.ListCount > 1 Then
            pCombo.SelectedIndex = 1 'chk
            pCombo.ListIndex = pCombo.SelectedIndex 'chk
        End If
    End Sub

    Private Sub sCarregaGrupoAtividades(ByRef pObj As VBLibrary.VB6ComboBox)
        On Error Resume Next

        Dim rs As ADODB.Recordset
        Dim mSql As String
        'Carrega combo-box com a descrição do grupo de atividades

        mSql = "SELECT GA.CodGrupo, GA.Denominacao"
        pObj.Clear()

        mSql = mSql & " FROM CES_GRUPO_ATIVIDADE GA, EMPRESA_DESCRITOR ED"
        mSql = mSql & " WHERE GA.CodEmpresa = ED.dcrCodEmpCargo"
        mSql = mSql & " AND ED.dcrCodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"

        rs = HSIS.BDConexao.Execute(mSql)

        With pObj
            .AddItem("TODOS", -1)

            ' Under On Error Resume Next a failed Execute leaves rs as Nothing, so the loop checks
            ' that before reading EOF.
            Do While Not rs Is Nothing AndAlso Not rs.EOF
                .AddItem(Strings.Left((rs.Fields("CodGrupo").Value & Space(8)), 8) & " - " & rs.Fields("Denominacao").Value, -1)
                rs.MoveNext()
            Loop

            If .ListCount > 0 Then
                .SelectedIndex = 0
                .ListIndex = .SelectedIndex
            End If
        End With

        If Not (rs Is Nothing) Then
            rs.Close()
        End If
        rs = Nothing

    End Sub

    ''' <summary>
    ''' Sets up the header row of grAval with ten columns and 30 rows. When a specific edition is
    ''' chosen (cbSelEdicao index above 0), each scope column is hidden with width 0 unless
    ''' oFP.Abrangencia selects it: Filial for 2, 3, 5, 7; Lotação for 3; Grupo de Atividades for 4,
    ''' 5; Cargo for 6, 7. For example, Abrangencia 5 shows only Filial and Grupo de Atividades.
    ''' With "TODAS" every column keeps its width.
    ''' </summary>
    Private Sub sMontaGrids()

        With grAval
            .Clear()
            .Cols = 10
            .Rows = 30

            .Row = 0
            .Col = 0
            .ColAlignment(.Col) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(.Col) = 850
            .Text = "Edição"

            .Col = 1
            .ColAlignment(.Col) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(.Col) = 1500
            .Text = "Tipo de Ficha"

            .Col = 2
            .ColAlignment(.Col) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(.Col) = 800
            If cbSelEdicao.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    ' Empty Case branches keep the width just set.
                    Case 2, 3, 5, 7

                    Case Else
                        .ColWidth(.Col) = 0
                End Select
            End If
            .Text = "Filial"

            .Col = 3
            .ColAlignment(.Col) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(.Col) = 3500
            If cbSelEdicao.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    Case 3
                    Case Else
                        .ColWidth(.Col) = 0
                End Select
            End If
            .Text = "Lotação"

            .Col = 4
            .ColAlignment(.Col) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(.Col) = 2500
            If cbSelEdicao.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    Case 4, 5
                    Case Else
                        .ColWidth(.Col) = 0
                End Select
            End If
            .Text = "Grupo de Atividades"

            .Col = 5
            .ColAlignment(.Col) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(.Col) = 3500
            If cbSelEdicao.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    Case 6, 7
                    Case Else
                        .ColWidth(.Col) = 0
                End Select
            End If
            .Text = "Cargo"

            .Col = 6
            .ColAlignment(.Col) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' Colaborador takes what remains of the grid width after columns 0 to 5, the 1200 of
            ' Finalizada and 360 more, with 3500 as the floor. For width 15000 and Abrangencia 5:
            ' 15000 - (850+1500+800+0+2500+0+1560) = 7790. With every column shown the result
            ' would be 790, which is raised to 3500.
            .ColWidth(.Col) = .Width - (.ColWidth(0) + .ColWidth(1) + .ColWidth(2) + .ColWidth(3) + .ColWidth(4) + .ColWidth(5) + 1200 + 360)
            If .ColWidth(6) < 3500 Then
                .ColWidth(.Col) = 3500
            End If
            .Text = "Colaborador"

            .Col = 7
            .ColAlignment(.Col) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(.Col) = 1200 : .Text = "Finalizada"

            .Col = 8
            ' Columns 8 and 9 exist with zero width and an empty header.
            .ColWidth(.Col) = 0 : .Text = ""

            .Col = 9
            .ColWidth(.Col) = 0 : .Text = ""

        End With

    End Sub


End Class
