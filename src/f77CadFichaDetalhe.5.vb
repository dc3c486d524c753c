' Builds and edits a tree of question groups (competencies) and their question items for an
' evaluation form, and copies the questions of an organizational goals form onto the matching
' individual forms. sCarregaFichaDet resets the tree through InicializaTW, loads the form's detail
' rows through oCadFD and sets the combos from them. It then hangs competency nodes (key "%" +
' code, tag "&" + code) under "Root" and item nodes (key "%code*item") under each competency.
' Clicking an item stores its key and its neighbours' keys in form fields, and in weight mode 2
' exposes the weight parsed from the node text, which txPesoQuestao_KeyUp writes back on Enter.
' cmdReplicaMetasOrg_Click gets the model's question list from fCarregaQuestoes, syncs each
' individual form within oSP.QtdMaxMetas and reports who was changed and who was not.
Imports VB = Microsoft.VisualBasic
Imports VBRUN = Microsoft.VisualBasic.Constants
Imports VBLibrary
Imports VBLibrary.MSComctlLib
Imports System.ComponentModel
Imports CRSql80.CRSql
Imports CRProg80.CRProc
Imports CRLib80.CRLib
Imports CR_URLCheck
Imports Microsoft.Win32

Partial Class f77CadFichaDetalhe
    Inherits VB6Form

    ''' <summary>
    ''' The weight box is cleared and disabled first, so a click that exits early (root or
    ''' competency node) leaves it blank; only item nodes go on to update the selection fields.
    ''' </summary>
    Private Sub TWQuestionario_NodeClick(ByVal Node As VB6Node) Handles TWQuestionario.NodeClick
        ' Any failing statement in this handler is skipped and execution continues with the next
        ' one.
        On Error Resume Next
        txPesoQuestao.Text = ""
        txPesoQuestao.Enabled = False
        ' Only the "Root" node has no parent.
        If Node.Parent Is Nothing Then
            Exit Sub
        End If
        ' Competency nodes get a tag of "&" + code in sCarregaFichaDet, so they stop here and
        ' never become the current selection.
        If VB.Left(CStr(Node.Tag), 1) = "&" Then
            Exit Sub
        End If
        ' Neighbour keys fall back to an empty string when the node is the first or last among its
        ' siblings.
        Me.mNodeCompetAnterior = If(Not (IsNothing(Node.Previous)), Node.Previous.Key, "")
        Dim mNodeCompLocal As String
        mNodeCompLocal = Node.Key
        ' IIf evaluates both branches, so the key is read into mNodeCompLocal beforehand and only
        ' chosen here.
        Me.mNodeCompet = IIf(Not (IsNothing(Node.Key)), mNodeCompLocal, "")
        Me.mNodeCompetProximo = If(Not (IsNothing(Node.Next)), Node.Next.Key, "")
        '... por default os botões ficam sempre habilitados
        Me.cmdRemoveSel.Enabled = True
        Me.cmdMoverBaixo.Enabled = True
        Me.cmdMoverCima.Enabled = True
        If mTipoPeso = 2 Then
            ' Item keys have the form "%competency*item", so the "*" identifies an item node and
            ' only items allow editing the weight.
            If InStr(Node.Key, "*") > 0 Then
                txPesoQuestao.Enabled = True
                ' Takes the text after "Peso: " and drops the final character (the closing
                ' parenthesis). Example: "A1 - Meta (Peso: 5)" has length 19 and "Peso: " at 12,
                ' so the start is 18 and the length is 19 - 18 = 1, giving "5".
                txPesoQuestao.Text = Trim(Mid(Node.Text, InStr(Node.Text, "Peso: ") + 6, VB6Methods.Len6(Node.Text) - (InStr(Node.Text, "Peso: ") + 6)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the tree and adds only the expanded "Root" node, whose key every competency node is
    ''' attached to, so this must run before any nodes are loaded.
    ''' </summary>
    Private Sub InicializaTW()
        Dim oItem As VB6Node
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With TWQuestionario
            .Nodes.Clear()
            .Style = TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .LabelEdit = LabelEditConstants.tvwManual
            .ImageList = ImageList1
            ' The key "Root" is what sCarregaFichaDet passes as the parent of each competency
            ' node.
            oItem = .Nodes.Add(Nothing, TreeRelationshipConstants.tvwNext, "Root", "Grupos de Questões", 0, 0)
            oItem.Image = 1
            oItem.Expanded = True
        End With
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Reads oSP for the form type, reloads the detail rows of pFD's key and, for each row,
    ''' repositions the combos and adds the competency and item nodes. Any exception goes to oErr,
    ''' and the mouse pointer is reset in Finally.
    ''' </summary>
    Private Sub sCarregaFichaDet(ByVal pFD As o77ParamDet)
        '29/11/2006
        Dim sCodCompet As String = ""
        Dim sNodeCompet As String = ""
        Dim sNodeItemCompet As String = ""
        Dim sNomeCompet As String = ""
        Dim oNodo As VB6Node
        Dim oAux As New o77ParamDet
        Dim bEnc As Boolean

        Try
            Call InicializaTW()
            ' oSP stays in the form field; its TipoPeso decides below whether item labels carry a
            ' weight.
            oSP = oCadSP.BuscaFicha(HSIS.CodEmpresa, mEdicao, pFD.TipoAvaliacao)
            ' The application frame is enabled only when the form type allows individual forms and
            ' the screen is in mode 1.
            If oSP.PermiteIndividual = 1 Then
                If fModo = 1 Then
                    '... só habilita a FrameAplicacao quando não é consulta
                    fraAplicacao.Enabled = True
                End If
            Else
                fraAplicacao.Enabled = False
            End If
            '*** Não carrega a Ficha Modelo, pois já está carregada ***
            '... verifica se recupera as informações da Competência e do ItemCompet da Ficha Individual
            Call oCadFD.Carrega(pFD.Edicao, pFD.CodEmpresa, pFD.ChvIdentificacao, False)
            ' Each row holds one competency/item pair; rows with an empty competency code only set
            ' the combos and the checkbox.
            For Each oAux In oCadFD.Fichas
                '... localiza o TipoAvaliacao na ComboBox
                Dim i As Int16
                For i = 0 To cbTipoAvaliacao.ListCount - 1
                    ' Entries look like "code - name": the text before the first "-" is trimmed
                    ' and converted to a number, e.g. "3 - Anual" gives 3. An entry without "-"
                    ' makes Left receive -1 and raise an error, which ends in the Catch block.
                    If CDbl(VB.Trim(Microsoft.VisualBasic.Left(cbTipoAvaliacao.List(i), VB.InStr(cbTipoAvaliacao.List(i), "-") - 1))) = pFD.TipoAvaliacao Then
                        Me.cbTipoAvaliacao.SelectedIndex = i
                        Exit For
                    End If
                Next i
                If oFD.NroFilial > 0 Then
                    '... localiza a Filial na Combo
                    For i = 0 To cbFilial.ListCount - 1
                        ' Val reads the leading number of the entry, so "12 - Centro" matches
                        ' branch 12.
                        If Val(cbFilial.List(i)) = oFD.NroFilial Then
                            Me.cbFilial.SelectedIndex = i
                            Exit For
                        End If
                    Next i
                End If
                If oFD.CodLotacao <> "" Then
                    '... localiza a Lotação na Combo
                    For i = 1 To Me.cbLotacao.ListCount - 1
                        If VB.Trim(Microsoft.VisualBasic.Left(Me.cbLotacao.List(i), VB.InStr(cbLotacao.List(i), "-") - 1)) = oFD.CodLotacao Then
                            Me.cbLotacao.SelectedIndex = i
                            Exit For
                        End If
                    Next i
                End If
                If oFD.CodGrupoCargos <> "" Then
                    '... localiza o Grupo de Atividades na Combo
                    For i = 1 To Me.cbGrupoAtividades.ListCount - 1
                        If VB.Trim(Microsoft.VisualBasic.Left(Me.cbGrupoAtividades.List(i), VB.InStr(cbGrupoAtividades.List(i), "-") - 1)) = oFD.CodGrupoCargos Then
                            Me.cbGrupoAtividades.SelectedIndex = i
                            Exit For
                        End If
                    Next i
                End If
                If oFD.CodCargo <> "" Then
                    '... localiza o Cargo na Combo
                    If Me.fModo = 0 Then
                        '... na consulta
                        Me.cbCargo.Enabled = False
                        Me.cmdSelCargos.Enabled = False
                        Me.cbCargo.Clear()
                        Me.cbCargo.AddItem(Microsoft.VisualBasic.Left(String.Concat(oFD.CodCargo, Space(8)), 8) & " - " & oModObj.CR_f76GetNomeCargo(P_EmpCargo, oFD.CodCargo), -1)
                        ' ... posiciona o índice no último item adicionado
                        Me.cbCargo.SelectedIndex = Me.cbCargo.ListCount - 1
                    Else
                        '... na manutenção
                        Me.cbCargo.Enabled = True
                        Me.cmdSelCargos.Enabled = True
                        ' When duplicating, the first entry is selected instead of searching for
                        ' the code.
                        If mDuplicaFicha = True Then
                            '... posiciona a combobox
                            Me.cbCargo.SelectedIndex = 0
                        Else
                            For i = 1 To Me.cbCargo.ListCount - 1
                                If VB.Trim(Microsoft.VisualBasic.Left(Me.cbCargo.List(i), VB.InStr(cbCargo.List(i), "-") - 1)) = oFD.CodCargo Then
                                    Me.cbCargo.SelectedIndex = i
                                    Exit For
                                End If
                            Next i
                        End If
                    End If
                End If
                ' A competency node is considered only when the code differs from the previous
                ' row's and is not empty. Its name is fetched only for rows that have an item, and
                ' only when Carrega returns exactly one competency.
                If oAux.CodCompetencia <> sCodCompet And oAux.CodCompetencia <> "" Then
                    If oAux.CodItemCompet <> "" Then
                        oCadCompet.Carrega(oAux.CodCompetencia, 0)
                        If oCadCompet.Competencias.Count = 1 Then
                            For Each oCompet In oCadCompet.Competencias
                                sNomeCompet = oCompet.Denominacao
                            Next
                        End If
                    End If
                    '... verificação da existência das competências na TW ---> tretamento para duplicidade
                    bEnc = False
                    ' Node indexes start at 1. The tag minus its first character is compared with
                    ' the code, so a competency seen earlier in non-adjacent rows (tag "&C01"
                    ' gives "C01") is not added a second time.
                    For i = 1 To Me.TWQuestionario.Nodes.Count
                        If Me.TWQuestionario.Nodes(i).Tag <> "" Then
                            If VB.Right(Me.TWQuestionario.Nodes(i).Tag, VB6Methods.Len6(Me.TWQuestionario.Nodes(i).Tag) - 1) = oAux.CodCompetencia Then
                                bEnc = True
                                Exit For
                            End If
                        End If
                    Next
                    If Not bEnc Then
                        ' The "%" key is the prefix that the item nodes below use as their parent
                        ' key; mNodes keeps every node created.
                        oNodo = Me.TWQuestionario.Nodes.Add("Root", TreeRelationshipConstants.tvwChild, "%" & oAux.CodCompetencia, oAux.CodCompetencia & " - " & sNomeCompet, 0, 0)
                        oNodo.Tag = "&" & oAux.CodCompetencia
                        oNodo.Image = 2
                        oNodo.Expanded = True
                        sCodCompet = oAux.CodCompetencia
                        Me.mNodes.Add(oNodo)
                    End If
                End If
                ' Set for every row, so the checkbox ends up with the last row's Finalizada value.
                Me.chkFinalizada.Value = CInt(oAux.Finalizada)
                If oAux.CodCompetencia <> "" Then
                    sNodeCompet = "%" & oAux.CodCompetencia
                    sNodeItemCompet = sNodeCompet & "*" & oAux.CodItemCompet
                    ' The item name is taken only when exactly one item is returned; otherwise
                    ' sNomeItemCompet keeps its earlier value.
                    Call oCadItemCompet.Carrega(oAux.CodCompetencia, oAux.CodItemCompet, False)
                    If oCadItemCompet.Itens.Count = 1 Then
                        For Each oICompet In oCadItemCompet.Itens
                            sNomeItemCompet = oICompet.Denominacao
                        Next
                    End If
                    ' With TipoPeso 1 the label has no weight; otherwise " (Peso: n)" is appended,
                    ' which the click and key handlers parse back.
                    If oSP.TipoPeso = 1 Then
                        oNodo = Me.TWQuestionario.Nodes.Add(sNodeCompet, TreeRelationshipConstants.tvwChild, sNodeItemCompet, oAux.CodItemCompet & " - " & sNomeItemCompet, 0, 0)
                    Else
                        oNodo = Me.TWQuestionario.Nodes.Add(sNodeCompet, TreeRelationshipConstants.tvwChild, sNodeItemCompet, oAux.CodItemCompet & " - " & sNomeItemCompet & " (Peso: " & oAux.PesoItem & ")", 0, 0)
                    End If
                    ' The item tag has no "&" prefix, which lets TWQuestionario_NodeClick treat
                    ' these nodes as selectable.
                    oNodo.Tag = oAux.CodItemCompet
                    oNodo.Image = 3
                    oNodo.Expanded = True
                    Me.mNodes.Add(oNodo)
                End If
            Next
            '... seleciona o Node correto quando existem informações
            If Me.TWQuestionario.Nodes.Count > 1 Then
                Me.TWQuestionario.SelectedItem = Me.TWQuestionario.Nodes(2)
            End If
            Me.TWQuestionario.SetFocus()
            ' The cargo change handler runs once the combo selection has been set
            ' programmatically.
            Call cbCargo_Change()
        Catch ex As Exception
            ' The message includes the stack trace; the Finally block restores the pointer whether
            ' or not this runs.
            Dim _ret_f77CadFichaDetalhe_sCarregaFichaDet As Short = oErr.CR_ExibeErros(Err.Number, Err.Description & vbNewLine & ex.StackTrace, 16, "Exibição da Tela", 0)
        Finally
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End Try
    End Sub

    ''' <summary>
    ''' Para caso de relacionamento de metas organizacionais, carrega as questões da ficha e a competência pai
    ''' </summary>
    Private Function fCarregaQuestoes(ByVal pFD As o77ParamDet) As TD_QuestoesReplicar()
        ' Returns one entry per change of competency/item pair that has a non-empty item, with
        ' Existe False. Only consecutive repeats are merged. On error the message is shown and the
        ' entries collected so far are returned.
        On Error GoTo L1
        Dim sCodCompet As String = ""
        Dim sCodItem As String = ""
        Dim Questoes As New TD_QuestoesReplicar
        fCarregaQuestoes = New TD_QuestoesReplicar() {}

        ' ******************** Inicialização de objetos para carregamento das estruturas
        oSP = oCadSP.BuscaFicha(HSIS.CodEmpresa, mEdicao, pFD.TipoAvaliacao)
        With oCadFD
            Call .Carrega(pFD.Edicao, pFD.CodEmpresa, pFD.ChvIdentificacao, False)
            For Each opFD As o77ParamDet In oCadFD.Fichas
                ' The comparison is against the previous row only, so an identical pair in a
                ' non-adjacent row yields another entry.
                If opFD.CodCompetencia <> sCodCompet Or sCodItem <> opFD.CodItemCompet Then
                    If opFD.CodItemCompet <> "" Then
                        ' IIf turns Nothing codes into empty strings, so the later equality tests
                        ' in the replication compare strings.
                        Questoes.Competencia = IIf(opFD.CodCompetencia IsNot Nothing, opFD.CodCompetencia, "")
                        Questoes.CompetItem = IIf(opFD.CodItemCompet IsNot Nothing, opFD.CodItemCompet, "")
                        Questoes.Existe = False
                        fCarregaQuestoes.Add(Questoes)
                    End If
                    sCodCompet = opFD.CodCompetencia
                    sCodItem = opFD.CodItemCompet
                End If
            Next
        End With

L0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Function
        ' ******************** Captura e exibe as ocorrências de erro
L1:
        Dim _ret_f77CadFichaDetalhe_fReplicaQuestoes As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        ' Jumps back to L0 so the pointer is reset and the function exits with its current value.
        Resume L0
        Resume
    End Function

    ''' <summary>
    ''' Enter (key code 13) applies the typed weight to the node whose key is in mNodeCompet, the
    ''' item last stored by TWQuestionario_NodeClick.
    ''' </summary>
    Private Sub txPesoQuestao_KeyUp(ByRef KeyCode As Short, ByRef Shift As Short) Handles txPesoQuestao.KeyUp
        Dim oNode As VB6Node
        If KeyCode = 13 Then
            bApenasFinalizou = False
            For Each oNode In TWQuestionario.Nodes
                If oNode.Key = mNodeCompet Then
                    ' Replaces the slice from "Peso: " up to the last character. Example: in "A1 -
                    ' Meta (Peso: 5)" (length 19, "Peso: " at 12) the slice is Mid(text, 12, 7) =
                    ' "Peso: 5", and typing 8 gives "A1 - Meta (Peso: 8)".
                    oNode.Text = Replace(oNode.Text, Trim(Mid(oNode.Text, InStr(oNode.Text, "Peso: "), VB6Methods.Len6(oNode.Text) - InStr(oNode.Text, "Peso: "))), "Peso: " & txPesoQuestao.Text)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, each individual form in the model's scope is synced. Questions absent
    ''' from the model are removed unless their competency is linked to a person, and missing model
    ''' questions are added, but only when the resulting count fits oSP.QtdMaxMetas. The others are
    ''' listed in a summary.
    ''' </summary>
    Private Sub cmdReplicaMetasOrg_Click() Handles cmdReplicaMetasOrg.Click
        ' ********************* retorna as questões das fichas avaliação do modelo
        Dim Resps() As TD_QuestoesReplicar
        Dim RespsExclude() As TD_QuestoesRemover
        Dim Questoes As New TD_QuestoesRemover
        Dim n1 As Short = 0
        Dim oNPr As New o77ParamDet
        Dim seq As Short = 0
        Dim nUltItem As Short = 0
        Dim aResp() As Long = {} 'lista de respondentes que são atualizados
        Dim aNotUpdate() As Long = {} 'lista de respondentes que não são atualizados
        Dim Mudou As Boolean = False
        Dim Atualizado As Boolean = False
        Dim bRemove As Boolean = False
        Dim bFalhaExclusao As Boolean = False

        Try
            If MessageBox.Show("Este processo replica todas as questões organizacionais da ficha para os colaboradores que ainda não completaram o limite de metas, retornando ao final para verificação manual, a relação de colaboradores não atualizados devido já possuírem o limite de metas atingido." & vbNewLine &
                               vbNewLine &
                               "Deseja atualizar todas as questões da ficha de metas organizacionais selecionada para todos colaboradores com fichas de metas individuais da mesma abrangência?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Resps lists the model's question pairs; an empty array has UBound -1, so the
                ' per-employee loop is skipped.
                Resps = fCarregaQuestoes(oFD)
                '... caso existam questões na ficha organizacional
                If UBound(Resps) + 1 > 0 Then
                    Call oCadFD.CarregaFichasIndiv(mEdicao, HSIS.CodEmpresa, oFD.ChvIdentificacao, True)
                    ' ****************** Loop nos colaboradores com fichas individuais da abrangência da ficha modelo carregada
                    For Each oFDIndiv As o77ParamDet In oCadFD.Fichas
                        ' Loads this individual form's questions into oCadFD.QuestoesFichas.
                        oCadFD.CarregaQuestoesFicha(oFDIndiv)
                        ' The removal list, the counters and the flags start over for each employee.
                        RespsExclude = {}
                        seq = 0
                        nUltItem = 0
                        bRemove = False
                        ' Resps is shared by all employees, so its Existe marks must be cleared
                        ' before each form is compared.
                        For n1 = 0 To UBound(Resps)
                            Resps(n1).Existe = False
                        Next
                        '... Verifica as questões(Itens) existentes na ficha para exclui-las caso não sejam da ficha modelo
                        For Each oFPi As o77ParamDet In oCadFD.QuestoesFichas
                            ' nUltItem ends as the highest NroItem on the form, so added questions
                            ' get numbers after it.
                            If oFPi.NroItem > nUltItem Then nUltItem = oFPi.NroItem
                            For n1 = 0 To UBound(Resps)
                                Mudou = False
                                If Resps(n1).Competencia = oFPi.CodCompetencia And Resps(n1).CompetItem = oFPi.CodItemCompet Then
                                    Resps(n1).Existe = True
                                    Mudou = True
                                    Exit For
                                End If
                            Next
                            ' ************** Na ficha modelo não está esta questão, assim será excluída
                            If Mudou = False Then
                                oCadCompet.Carrega(oFPi.CodCompetencia, 2)
                                If oCadCompet.Competencias.Count > 0 Then
                                    ' The competency collection is indexed from 1.
                                    oCompet = oCadCompet.Competencias(1)
                                    If oCompet.CodPessoaVinculada <= 0 Then
                                        ' *** Exclui item
                                        Questoes.Competencia = oFPi.CodCompetencia
                                        Questoes.CompetItem = oFPi.CodItemCompet
                                        RespsExclude.Add(Questoes)
                                        ' Cancels the increment below, so seq counts only the
                                        ' questions that remain. Example: 5 questions with 2
                                        ' removable leave seq = 3.
                                        seq -= 1
                                    End If
                                End If
                            End If
                            seq += 1
                        Next

                        ' ********************** Inclui as questões faltantes que existem no modelo e não existem na FP individual
                        n1 = 0
                        For i As Short = 0 To UBound(Resps)
                            If Resps(i).Existe = False Then n1 += 1
                        Next
                        ' n1 now counts the model questions missing from the form. Example: seq 3
                        ' plus 1 missing gives 4, accepted when QtdMaxMetas is 4 or more.
                        If n1 + seq <= oSP.QtdMaxMetas Then
                            ' RespsExclude starts empty with UBound -1, so nothing is deleted when
                            ' no question was queued.
                            For i As Integer = 0 To UBound(RespsExclude)
                                oNPr = New o77ParamDet
                                oNPr.CodEmpresa = oFD.CodEmpresa
                                oNPr.Edicao = oFD.Edicao
                                oNPr.ChvIdentificacao = oFDIndiv.ChvIdentificacao
                                oNPr.CodCompetencia = RespsExclude(i).Competencia
                                oNPr.CodItemCompet = RespsExclude(i).CompetItem

                                ' The first failed deletion stops deletions for this employee,
                                ' blocks the inclusions through bRemove and lists the employee as
                                ' not updated.
                                If oCadFD.ExcluiItem(oNPr, False) = False Then
                                    bRemove = True
                                    bFalhaExclusao = True
                                    'exibir coleção de respondentes dos itens que não foram removidos
                                    aNotUpdate.Add(oFDIndiv.CodPessoaAvaliado)
                                    Exit For
                                Else
                                    ' Several deletions can succeed for the same employee, so the
                                    ' Contains check keeps one entry per person.
                                    If Not aResp.Contains(oFDIndiv.CodPessoaAvaliado) Then
                                        aResp.Add(oFDIndiv.CodPessoaAvaliado)
                                    End If
                                End If
                            Next

                            If bRemove = False Then
                                Atualizado = False
                                For i As Short = 0 To UBound(Resps)
                                    If Resps(i).Existe = False Then
                                        ' The new question copies the individual form's scope and
                                        ' people and the model's Abrangencia; it starts with
                                        ' weight 0, not finalized, and the next free item number.
                                        oNPr = New o77ParamDet
                                        oNPr.CodEmpresa = oFD.CodEmpresa
                                        oNPr.Edicao = oFD.Edicao
                                        oNPr.ChvIdentificacao = oFDIndiv.ChvIdentificacao
                                        oNPr.CodCompetencia = Resps(i).Competencia
                                        oNPr.CodItemCompet = Resps(i).CompetItem
                                        oNPr.TipoAvaliacao = oFDIndiv.TipoAvaliacao
                                        oNPr.NroFilial = oFDIndiv.NroFilial
                                        oNPr.CodLotacao = oFDIndiv.CodLotacao
                                        oNPr.CodGrupoCargos = oFDIndiv.CodGrupoCargos
                                        oNPr.CodCargo = oFDIndiv.CodCargo
                                        oNPr.CodPessoaAvaliado = oFDIndiv.CodPessoaAvaliado
                                        oNPr.CodPessoaRespons = oFDIndiv.CodPessoaRespons
                                        nUltItem += 1
                                        oNPr.NroItem = nUltItem
                                        oNPr.PesoItem = 0
                                        oNPr.Finalizada = 0
                                        oNPr.Abrangencia = oFD.Abrangencia
                                        oCadFD.Inclui(oNPr)
                                        Atualizado = True
                                    End If
                                Next
                                'adiciona uma única vez
                                If Atualizado Then
                                    If Not aResp.Contains(oFDIndiv.CodPessoaAvaliado) Then
                                        aResp.Add(oFDIndiv.CodPessoaAvaliado)
                                    End If
                                End If
                            End If
                        Else
                            ' Adding the missing questions would exceed QtdMaxMetas, so this form
                            ' is left untouched.
                            aNotUpdate.Add(oFDIndiv.CodPessoaAvaliado)
                        End If
                    Next
                End If
                '... exibe mensagem de término
                MessageBox.Show(String.Format("Processo concluído! {0} É necessário gerar as fichas novamente para atualização das questões.", vbNewLine & vbNewLine), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)

                '... exibição de relatório com listagem dos colaboradores que não foram atualizados por terem as metas organizacionais preenchidas
                Dim sbColabs As New System.Text.StringBuilder
                ' Each listed line is the person's external registration followed by the name.
                For Each nCodPess As Integer In aNotUpdate
                    sbColabs.AppendLine(oModObj.CR_fGetMatrExterna(nCodPess) & " - " & oModObj.CR_fGetNomePessoa(nCodPess))
                Next
                ' The summary always shows both totals; the list of people not updated is written
                ' only when that array has entries.
                With New CRResMgr80.CRGerenciadorResumos
                    .CR_DirTemp = HSIS.DiretorioTemp
                    .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.CR_RES_Retorna_Codigo_Ent
                    .CR_NomeArquivo = "AvalAplicMetasOrg"
                    .CR_NroEstacao = HSIS.NroEstacao
                    .CR_Titulo = "Relação de colaboradores alterados e não alterados"
                    .CR_GravaTexto(HSIS.CodEmpresa & " - " & HSIS.NomeEmpresa)
                    .CR_GravaTexto("Arquivo: AvalNaoAplic")
                    .CR_GravaTexto("*---------------------------------------")
                    ' Both arrays start empty (UBound -1), so UBound + 1 is their element count,
                    ' e.g. 0 when nobody changed.
                    .CR_GravaTexto(String.Format("Total de colaboradores alterados: {0}", UBound(aResp) + 1))
                    .CR_GravaTexto(String.Format("Total de colaboradores não alterados: {0}", UBound(aNotUpdate) + 1))
                    .CR_GravaTexto("*---------------------------------------")
                    If UBound(aNotUpdate) > -1 Then
                        ' Once any removal fails, bFalhaExclusao stays True for the rest of the run, so
                        ' this heading covers the whole list.
                        If bFalhaExclusao Then
                            .CR_GravaTexto("A sincronização da ficha organizacional implica em remover algumas questões existentes nas fichas dos colaboradores, para isso é necessário excluir as gerações (tabulações) dos colaboradores listados abaixo:")
                        Else
                            .CR_GravaTexto("Não foi possível atualizar as metas organizacionais nos colaboradores abaixo devido o número de questões estar fora do limite cadastrado:")
                        End If
                        .CR_GravaTexto("")
                        .CR_GravaTexto(sbColabs.ToString)
                    End If
                    Call .CR_ExibeResumo(True)
                End With
            End If
        Catch ex As Exception
            Dim _ret As Short = oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Replica Metas Organizacionais", 0)
        End Try
    End Sub

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Every shared field of the form gets an empty string or a new object before
    ''' InitializeComponents creates the controls.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        sEdicao = ""
        oFD = New o77ParamDet
        oFP = New o77Param
        oCadFD = New o77CadParamDet
        oCadFP = New o77CadParam
        oCadSP = New o77CadSubParam
        oSP = New o77SubParam
        oCadFDAval = New o77CadParamDetTpAval
        oCadFichaTab = New o77CadFichaTab
        mNodeCompetAnterior = ""
        mNodeCompet = ""
        mNodeCompetProximo = ""
        mEdicao = ""
        mCodPessoas = New Collection
        mCodCargos = New Collection
        mAvaliadores = New Collection
        mFDAval = New o77ParamDetTpAval
        oICompet = New o77ItemCompet
        sNomeItemCompet = ""
        oCadCompet = New o77CadCompet
        oCompet = New o77Compet
        oCadItemCompet = New o77CadItemCompet
        mTmpCbCargo = ""
        mType_Avaliadores = New Type_Avaliadores(True)
        mNodeTextAux = ""
        mNodesExcluir = New Collection
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        Me.Label14 = New VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Me.Label14_000})
        Me.cmdPLst = New VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPLst_000})
        ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' The components container is disposed only on an explicit dispose; the base Dispose always
    ''' runs through Finally.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region
End Class
