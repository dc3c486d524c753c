''' <summary>The evaluation jobs of the portal mode: model sheets per scope, eligible job titles,
''' employees by filters, evaluator types, sheet generation, evaluators of the sheets, deletion.</summary>
Public Class AvaliacaoPortalTests
    Implements IDisposable

    ''' <summary>
    ''' Pending user actions, each paired with the form type it waits for. The timer only ever looks
    ''' at the head of the queue, so actions fire strictly in the order they were queued. An action
    ''' for one type holds back every later one until a form of that type shows up.
    ''' </summary>
    Private Shared ReadOnly mAcoes As New Queue(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>
    ''' Form instances that already received an action. They stay listed until Dispose, so a second
    ''' queued action for the same type waits for a newly shown instance instead of reusing one that
    ''' is still open.
    ''' </summary>
    Private Shared ReadOnly mFeitas As New List(Of Form)
    ''' <summary>
    ''' One polling timer shared by all tests. It is created on the first Quando call and left
    ''' running; between tests only the queue and the list are reset.
    ''' </summary>
    Private Shared mTimer As Timer

    ''' <summary>
    ''' xUnit disposes the class instance after each test. Clearing here drops actions a test left
    ''' unconsumed, for example when an assertion failed before a dialog opened, and forgets handled
    ''' forms so they cannot match in the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mAcoes.Clear()
        mFeitas.Clear()
        Programa.FechaFilhas()
    End Sub

    ''' <summary>When a new form of type T is shown (the modal ones), the user does pAcao on it. The
    ''' action runs from the form's message loop, so the forms it opens get their actions too.</summary>
    Private Shared Sub Quando(Of T As Form)(ByVal pAcao As Action(Of T))
        ' Wraps the typed action so one queue can hold actions for different form types. The cast
        ' holds because the tick only hands over a form whose type is exactly T.
        mAcoes.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) pAcao(CType(f, T))))
        ' Once the timer exists, queuing is enough; a second timer would also serve the same queue
        ' head.
        If mTimer IsNot Nothing Then Return
        ' A Windows Forms timer ticks through the UI message loop, which keeps pumping while a
        ' form is shown modally. So the tick still runs while the test is blocked inside a dialog.
        mTimer = New Timer With {.Interval = 50}
        AddHandler mTimer.Tick, Sub()
                                    If mAcoes.Count = 0 Then Return
                                    ' The type must match exactly, so a derived form does not
                                    ' match. LastOrDefault takes the most recently opened visible
                                    ' instance not yet handled, which is the dialog just shown on
                                    ' top.
                                    Dim oForm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType() Is mAcoes.Peek().Key AndAlso f.Visible AndAlso Not mFeitas.Contains(f))
                                    ' The awaited dialog is not open or not visible yet, so the
                                    ' head waits for the next tick, 50 ms later.
                                    If oForm Is Nothing Then Return
                                    ' Marked before the action is posted, so a tick that comes
                                    ' before the action runs cannot hand this form to the next
                                    ' queued action.
                                    mFeitas.Add(oForm)
                                    Dim oAcao As Action(Of Form) = mAcoes.Dequeue().Value
                                    ' BeginInvoke posts the action instead of running it inside
                                    ' the tick, so it runs from the dialog's own message loop.
                                    ' When the action clicks something that opens another modal
                                    ' form, the timer keeps ticking in that nested loop and serves
                                    ' the next queued action.
                                    oForm.BeginInvoke(New MethodInvoker(Sub() oAcao(oForm)))
                                End Sub
        mTimer.Start()
    End Sub

    ''' <summary>Edition E1 of scope pAbrangencia (ADC_PARAM) with sheet type 1, competencies with
    ''' automatic weights and the self and manager quadrants, open today (ADC_TIPO_FICHAS);
    ''' competencies C1 (items I1, I2, I3) and C2 (item I1).</summary>
    Private Shared Sub Edicao(ByVal pAbrangencia As Short, Optional ByVal pTipoPeso As Short = 1)
        ' Every call starts from empty edition, sheet-type, model, generated-sheet and competency
        ' tables, so rows left by earlier tests cannot reach the assertions.
        LimpaTabelas("ADC_FICHA_TAB", "ADC_PARAM_DET_TPAVAL", "ADC_PARAM_DET", "ADC_TIPO_FICHAS", "ADC_PARAM", "ADC_COMPETENCIA_ITEM", "ADC_COMPETENCIA")
        ' The tests pass scopes 1, 4, 5, 6 and 7, and check the form fields and model keys that
        ' each scope yields.
        Executa("INSERT INTO ADC_PARAM (CodEmpresa, Edicao, NomeAvaliacao, Abrangencia, PesoTotal, TipoMetas) VALUES ('001', 'E1', 'Edição 1', ?, 100, 1)", pAbrangencia)
        ' pTipoPeso stays 1 unless a test asks for 2, as the manual-weight test does.
        TipoFicha(1, pTipoPeso)
        ' Both competencies are bound to person 0 and to no edition, unlike the goal competencies
        ' the individual-sheet tests add.
        Executa("INSERT INTO ADC_COMPETENCIA (CodCompetencia, Denominacao, CodPessoaVinculada) VALUES ('C1', 'Comunicação', 0), ('C2', 'Liderança', 0)")
        Executa("INSERT INTO ADC_COMPETENCIA_ITEM (CodCompetencia, CodItem, Denominacao) VALUES ('C1', 'I1', 'Clareza'), ('C1', 'I2', 'Escuta'), ('C1', 'I3', 'Síntese'), ('C2', 'I1', 'Exemplo')")
    End Sub

    Private Shared Sub TipoFicha(ByVal pTipo As Short, Optional ByVal pTipoPeso As Short = 1)
        ' The inclusion and revision windows run from the day before to 30 days after the database
        ' date, so the sheet type is open on any day the tests run. PesoTotal 100 is the total
        ' that manual weights must reach, and goals are limited to 1 to 3 until a test raises the
        ' maximum.
        Executa("INSERT INTO ADC_TIPO_FICHAS (CodEmpresa, Edicao, TipoFicha, NomeAvaliacao, TipoAvaliacao, PermiteIndividual, PesoTotal, TipoPeso, DataIniInclusao, DataFimInclusao, DataIniRevisao, DataFimRevisao, Q1, Q2, QtdMinMetas, QtdMaxMetas) VALUES ('001', 'E1', ?, 'Ficha', 2, 1, 100, ?, CURDATE() - INTERVAL 1 DAY, CURDATE() + INTERVAL 30 DAY, CURDATE() - INTERVAL 1 DAY, CURDATE() + INTERVAL 30 DAY, 1, 2, 1, 3)", pTipo, pTipoPeso)
    End Sub

    ''' <summary>A model sheet of E1 written as the form writes it: a row without competency, then
    ''' its questions (competency/item pairs), and its evaluator types.</summary>
    Private Shared Sub Ficha(ByVal pChave As String, ByVal pTipo As Short, ByVal pPessoa As Integer, ParamArray pQuestoes() As String)
        ' Index -1 writes the header row first, with empty competency and item and NroItem 0. Each
        ' question then gets its position plus one. For example, Ficha(k, 1, 0, "C1/I1", "C2/I1")
        ' writes NroItem 0, 1 and 2, the "::0 C1:I1:1 C2:I1:2" shape the tests compare against.
        For i As Integer = -1 To pQuestoes.Length - 1
            ' Each question must be written "competency/item"; a string without "/" gives a
            ' one-element array and v(1) throws.
            Dim v() As String = If(i < 0, {"", ""}, pQuestoes(i).Split("/"c))
            ' Branch and responsible person stay 0. pPessoa is 0 for scope models and a person
            ' code for individual ones, matching the last part of the keys the tests pass.
            Executa("INSERT INTO ADC_PARAM_DET (CodEmpresa, Edicao, ChvIdentificacao, CodCompetencia, CodItemCompet, TipoAvaliacao, NroFilial, CodPessoaAvaliado, CodPessoaRespons, NroItem) VALUES ('001', 'E1', ?, ?, ?, ?, 0, ?, 0, ?)", pChave, v(0), v(1), pTipo, pPessoa, i + 1)
        Next
        ' Writes evaluator types 0 and 4 with one evaluator each, the same "0:1 4:1" that a sheet
        ' saved through the form gets.
        Executa("INSERT INTO ADC_PARAM_DET_TPAVAL (CodEmpresa, Edicao, ChvIdentificacao, TipoAvaliacao, TipoAvaliador, QtdAvaliadores) VALUES ('001', 'E1', ?, ?, 0, 1), ('001', 'E1', ?, ?, 4, 1)", pChave, pTipo, pChave, pTipo)
    End Sub

    ''' <summary>Job titles C01 Analista and C02 Gerente (eligible for competencies), C03 Estagiário
    ''' (not eligible); people 101 Ana and 102 Bruno (analysts under 103), 103 Carla (manager, no
    ''' supervisor), 104 Davi (analyst under 103, dismissed), all of branch 1, lotação 1.</summary>
    Private Shared Sub Pessoas()
        ' Clears every table the people are spread over, so each call yields exactly these four
        ' people.
        LimpaTabelas("CES_CARGO", "TIPO_PESSOA", "PESSOA_PESS", "PESSOA_FIS_FUNC", "PESSOA_FUNC", "MATRICULA_EXTERNA")
        Executa("INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, ElegivelAvalCompet) VALUES ('001', 'C01', 'Analista', 1), ('001', 'C02', 'Gerente', 1), ('001', 'C03', 'Estagiário', 0)")
        Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppPesFisCadastro, tppCodAgrupMatr) VALUES ('01', 'Empregado', 1, 'M1')")
        ' Each array holds code, name, job title, supervisor and last status. Only 104 has status
        ' 3, and 103's supervisor is 0.
        For Each v As String() In {({"101", "Ana", "C01", "103", "1"}), ({"102", "Bruno", "C01", "103", "1"}), ({"103", "Carla", "C02", "0", "1"}), ({"104", "Davi", "C01", "103", "3"})}
            ' The external registration number equals the person code, so typing "101" into a
            ' registration field selects person 101.
            Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCodAgrupMatr) VALUES (?, '001', 1, ?, ?, ?, 'M1')", v(0), v(0), v(1), v(4))
            ' Contracts start a year before the database date, all of type 1 until a test changes
            ' one.
            Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodPessoaSuperv, pfuCodLotacao, pfuDtInicioContrato, pfuTipoContrato) VALUES (?, ?, '1', CURDATE() - INTERVAL 1 YEAR, '1')", v(0), v(3))
            Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (?, ?)", v(0), v(2))
            Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (?, '01')", v(0))
        Next
    End Sub

    Private Shared Function AbreModelos() As f77CadFichaDetalhe
        ' Inicia(True) returns the main window, whose menu items open the screens; option 0 opens
        ' the model-sheet screen.
        Dim oMDI = Programa.Inicia(True)
        Dim f = CType(Programa.Abre(oMDI.mnuAvalOpc(0)), f77CadFichaDetalhe)
        ' Drops the messages shown while the screen loaded, so each test's message assertions see
        ' only what its own steps produce.
        Dialogos.Mensagens.Clear()
        Return f
    End Function

    ''' <summary>The user picks competency pCompet in the pick list, then the items of those rows
    ''' in the item picker, and leaves the picker.</summary>
    Private Shared Sub IncluiQuestoes(ByVal f As f77CadFichaDetalhe, ByVal pCompet As String, ParamArray pLinhas() As Integer)
        ' Queues one picker action per requested row, all before the click. Each action needs a
        ' form instance not handled before, so the item picker must come up anew for every pick
        ' and once more for the final SAI.
        For Each iLinha As Integer In pLinhas
            Quando(Of f77CadItemCompet)(Sub(p)
                                            ClicaLinha(p.grGrid, iLinha)
                                            ClicaBotao(p.CRTBAR1, "SELECT")
                                        End Sub)
        Next
        ' Without this last action the test would stay blocked in the modal picker.
        Quando(Of f77CadItemCompet)(Sub(p) ClicaBotao(p.CRTBAR1, "SAI"))
        ' The pick-list answer is set before the click, because the click only returns once the
        ' queued picker chain has finished.
        Usuario.Escolhera(pCompet)
        f.cmdPLst(0).PerformClick()
    End Sub

    ''' <summary>Saves the sheet, confirming the evaluator types the dialog shows.</summary>
    Private Shared Sub Salva(ByVal f As f77CadFichaDetalhe)
        ' Queued before the save click, because that click opens the evaluator-type dialog modally
        ' and returns only after the dialog saves.
        Quando(Of f77CadFichaDetalheAval)(Sub(a) ClicaBotao(a.CRTBAR1, "SALVA"))
        ClicaBotao(f.CRTBAR1, "SALVA")
    End Sub

    ''' <summary>The user clicks the question (or competency) of that key in the tree.</summary>
    Private Shared Sub ClicaNo(ByVal f As f77CadFichaDetalhe, ByVal pChave As String)
        ' Selecting through the control's own SelectedItem picks the node by key; the TreeView
        ' cast then reads the resulting TreeNode.
        f.TWQuestionario.SelectedItem = f.TWQuestionario.Nodes(pChave)
        Dim oNo As TreeNode = DirectCast(f.TWQuestionario, TreeView).SelectedNode
        ' OnAfterSelect is protected, hence reflection. Raising it with TreeViewAction.ByMouse
        ' hands the selection to the form's AfterSelect handling as a mouse click would.
        GetType(TreeView).GetMethod("OnAfterSelect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TWQuestionario, {New TreeViewEventArgs(oNo, TreeViewAction.ByMouse)})
    End Sub

    ''' <summary>The rows pColunas gives (ordered as they say), one after the other.</summary>
    Private Shared Function Linhas(ByVal pColunas As String, ByVal pFrom As String) As String
        ' pColunas may end in its own ORDER BY, which lands inside GROUP_CONCAT, and pFrom may
        ' carry a WHERE clause. For example, Linhas("A ORDER BY B", "T WHERE C") runs SELECT
        ' GROUP_CONCAT(A ORDER BY B SEPARATOR ' ') FROM T WHERE C.
        Return CStr(Valor("SELECT GROUP_CONCAT(" & pColunas & " SEPARATOR ' ') FROM " & pFrom))
    End Function

    <Fact>
    Public Sub FichaModelo_IncluiQuestoesETiposDeAvaliador()
        Edicao(1)
        Dim f = AbreModelos()
        ' Index 1 selects sheet type 1. The individual-sheet tests use index 2 after adding type
        ' 2.
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        ' C1 rows 1 and 2 are I1 and I2, then C2 row 1 is I1. NroItem follows the order of
        ' inclusion across competencies, 1 to 3.
        IncluiQuestoes(f, "C1", 1, 2)
        IncluiQuestoes(f, "C2", 1)
        Salva(f)
        Assert.Empty(Dialogos.Mensagens)
        ' For scope 1 the key is edition, company, empty middle parts, sheet type 1 and person 0.
        ' The later tests show other scopes filling the middle parts with branch, group or job
        ' title.
        Assert.Equal("::0 C1:I1:1 C1:I2:2 C2:I1:3", Linhas("CodCompetencia || ':' || CodItemCompet || ':' || NroItem ORDER BY NroItem", "ADC_PARAM_DET WHERE ChvIdentificacao = 'E1#001#####1#0'"))
        Assert.Equal("0:1 4:1", Linhas("TipoAvaliador || ':' || QtdAvaliadores ORDER BY TipoAvaliador", "ADC_PARAM_DET_TPAVAL WHERE ChvIdentificacao = 'E1#001#####1#0'"))
        ' Column 9 of the list grid shows the key of the saved sheet.
        Assert.Equal("E1#001#####1#0", f.grAval.TextMatrix(1, 9))

        ' The same scope again is refused.
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        IncluiQuestoes(f, "C2", 1)
        ' This is a plain click, not Salva, because the refusal comes before the evaluator-type
        ' dialog would open.
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal({"Ficha já existe para esta abrangência!"}, Dialogos.Mensagens.ToArray())
    End Sub

    <Fact>
    Public Sub FichaModelo_EditaReordenaERemoveQuestoes()
        Edicao(1)
        Ficha("E1#001#####1#0", 1, 0, "C1/I1", "C1/I2", "C1/I3", "C2/I1")
        Dim f = AbreModelos()
        ClicaLinha(f.grAval, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        ' Tree keys are "Root", then "%" plus the competency, then "%" plus the competency, "*"
        ' and the item, in NroItem order.
        Assert.Equal("Root %C1 %C1*I1 %C1*I2 %C1*I3 %C2 %C2*I1", String.Join(" ", f.TWQuestionario.Nodes.Select(Function(n) n.Key)))
        ' I2 goes to the top, where it can only go down; then I1 goes below I3.
        ClicaNo(f, "%C1*I2")
        ' The order goes from I1 I2 I3 to I2 I1 I3. I2 is now at the top, so only moving down
        ' stays enabled.
        f.cmdMoverCima.PerformClick()
        Assert.False(f.cmdMoverCima.Enabled)
        Assert.True(f.cmdMoverBaixo.Enabled)
        ClicaNo(f, "%C1*I1")
        ' Moving I1 down gives I2 I3 I1; after C2's question is removed, the saved NroItem 1 to 3
        ' follow this order.
        f.cmdMoverBaixo.PerformClick()
        ClicaNo(f, "%C2*I1")
        f.cmdRemoveSel.PerformClick()
        Salva(f)
        Assert.Empty(Dialogos.Mensagens)
        Assert.Equal("::0 C1:I2:1 C1:I3:2 C1:I1:3", Linhas("CodCompetencia || ':' || CodItemCompet || ':' || NroItem ORDER BY NroItem", "ADC_PARAM_DET WHERE ChvIdentificacao = 'E1#001#####1#0'"))
        Assert.Equal("0:1 4:1", Linhas("TipoAvaliador || ':' || QtdAvaliadores ORDER BY TipoAvaliador", "ADC_PARAM_DET_TPAVAL WHERE ChvIdentificacao = 'E1#001#####1#0'"))
    End Sub

    <Fact>
    Public Sub FichaIndividual_QuestaoComFichaGerada_NaoSaiDoModelo()
        Edicao(1)
        Pessoas()
        TipoFicha(2)
        ' M2 is bound to person 101 and edition E1, a goal of that person rather than a shared
        ' competency.
        Executa("INSERT INTO ADC_COMPETENCIA (CodCompetencia, Denominacao, CodPessoaVinculada, Edicao) VALUES ('M2', 'Curso', 101, 'E1')")
        Ficha("E1#001#####2#101", 2, 101, "M2/Q1", "M2/Q2")
        ' A single generated row on Q1 is enough for the model to count as generated from.
        Executa("INSERT INTO ADC_FICHA_TAB (Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodCompetencia, CodItemCompet, CodAvaliador) VALUES ('E1', 'E1#001#####2#101', 101, 0, 'M2', 'Q1', 0)")
        Dim f = AbreModelos()
        ' Index 2 selects sheet type 2, added by TipoFicha(2).
        f.cbSelTipoAvaliacao.ListIndex = 2
        ClicaLinha(f.grAval, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        ' Editing an individual sheet lists its person among the chosen employees.
        Assert.Equal("101 - Ana", f.lstColabSelecionados.List(0))
        ClicaNo(f, "%M2*Q2")
        f.cmdRemoveSel.PerformClick()
        Salva(f)
        Assert.Equal({"Existem fichas geradas a partir deste modelo!"}, Dialogos.Mensagens.ToArray())
        ' The header, Q1 and Q2 rows are all still there: the removal of Q2 was not saved.
        Assert.Equal(3, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET")))

        ' Once the generated sheet is gone, the question goes after confirmation.
        Executa("DELETE FROM ADC_FICHA_TAB")
        ' Answers ahead the removal confirmation the next save asks.
        Dialogos.Responde(DialogResult.Yes)
        Salva(f)
        ' Last is used because the list still holds the earlier refusal.
        Assert.Equal("Deseja mesmo remover esta questão?", Dialogos.Mensagens.Last())
        Assert.Equal("::0 M2:Q1:1", Linhas("CodCompetencia || ':' || CodItemCompet || ':' || NroItem ORDER BY NroItem", "ADC_PARAM_DET WHERE ChvIdentificacao = 'E1#001#####2#101' AND CodPessoaAvaliado = 101"))
        Assert.Equal("0:1 4:1", Linhas("TipoAvaliador || ':' || QtdAvaliadores ORDER BY TipoAvaliador", "ADC_PARAM_DET_TPAVAL WHERE ChvIdentificacao = 'E1#001#####2#101'"))
    End Sub

    <Fact>
    Public Sub FichaModelo_SoFinalizada_GravaSemPedirAvaliadores()
        Edicao(1)
        Ficha("E1#001#####1#0", 1, 0, "C1/I1")
        Dim f = AbreModelos()
        ClicaLinha(f.grAval, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.chkFinalizada.Value = 1
        ' A plain click: a finished sheet saves without the evaluator-type dialog. Had the dialog
        ' opened with no queued action, the test would block.
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' Both the header row and the question row carry the flag.
        Assert.Equal("1 1", Linhas("Finalizada", "ADC_PARAM_DET WHERE ChvIdentificacao = 'E1#001#####1#0'"))
        ' The two evaluator-type rows Ficha wrote stay as they were.
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET_TPAVAL")))
        ' Only the active sheets are listed until the user asks for all.
        Assert.Equal("", f.grAval.TextMatrix(1, 0))
        ' Unchecking reloads the grid with finished sheets too; column 7 then reads "Sim".
        f.chkExibeSomenteAtivas.Value = 0
        Assert.Equal("Sim", f.grAval.TextMatrix(1, 7))
    End Sub

    <Fact>
    Public Sub FichaModelo_FilialEGrupo_FilialDoFiltroEGrupoExigido()
        ' Scope 5 asks for a branch and a group of activities.
        Edicao(5)
        LimpaTabelas("CES_GRUPO_ATIVIDADE")
        Executa("INSERT INTO CES_GRUPO_ATIVIDADE (CodEmpresa, CodGrupo, Denominacao) VALUES ('001', 'G1', 'Vendas')")
        Dim f = AbreModelos()
        ' The branch chosen in the filter becomes the branch of the new sheet.
        f.cbSelFilial.ListIndex = 1
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        Assert.Equal("1", f.cbFilial.Text)
        IncluiQuestoes(f, "C1", 1)
        ' Refused before the dialog, so a plain click is used.
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal({"Selecione um grupo de atividades!"}, Dialogos.Mensagens.ToArray())
        f.cbGrupoAtividades.ListIndex = 1
        Salva(f)
        ' The key now holds branch 1 and group G1, and both are also written to their own columns.
        Assert.Equal("E1#001#1##G1##1#0:1:G1", Linhas("DISTINCT ChvIdentificacao || ':' || NroFilial || ':' || CodGrupoCargos", "ADC_PARAM_DET"))
    End Sub

    <Fact>
    Public Sub FichaModelo_ExcluiComConfirmacao_RecusadoEmEdicaoFinalizada()
        Edicao(1)
        Ficha("E1#001#####1#0", 1, 0, "C1/I1")
        Dim f = AbreModelos()
        ClicaLinha(f.grAval, 1)
        ' Answers ahead the delete confirmation.
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ' The sum is 0: header, question and evaluator types all go.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET")) + CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET_TPAVAL")))
        Assert.Equal("", f.grAval.TextMatrix(1, 0))

        Ficha("E1#001#####1#0", 1, 0, "C1/I1")
        ' Finishes the edition itself, not the sheet.
        Executa("UPDATE ADC_PARAM SET Finalizada = 1")
        ' Unchecking reloads the lists, and the edition combo shows E1 with the finished suffix.
        f.chkExibeSomenteAtivas.Value = 0
        Assert.Equal("E1 (Finalizada)", f.cbSelEdicao.Text)
        Dialogos.Mensagens.Clear()
        ClicaLinha(f.grAval, 1)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"Não é possível excluir uma edição finalizada!"}, Dialogos.Mensagens.ToArray())
        ' The header and question rows are still there.
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET")))
    End Sub

    <Fact>
    Public Sub FichaModelo_PesosManuais_SomaIgualAoPesoDaFicha()
        ' Weight type 2 means each question's weight is typed by hand.
        Edicao(1, 2)
        Dim f = AbreModelos()
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        IncluiQuestoes(f, "C1", 1, 2)
        ' In this mode the tree keys carry extra prefixes, "aa%C1&aa*I1" and "aa%C1&ab*I2",
        ' instead of "%C1*I1".
        Peso(f, "aa%C1&aa*I1", "60")
        Peso(f, "aa%C1&ab*I2", "30")
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' 60 + 30 = 90, below the sheet weight of 100, so the save is refused before the dialog.
        Assert.Equal({"A soma dos pesos das questões é inferior o Peso da Avaliação!"}, Dialogos.Mensagens.ToArray())
        Peso(f, "aa%C1&ab*I2", "40")
        ' 60 + 40 = 100 is accepted, and the weights are stored with four decimals.
        Salva(f)
        Assert.Equal("I1:60.0000 I2:40.0000", Linhas("CodItemCompet || ':' || PesoItem ORDER BY NroItem", "ADC_PARAM_DET WHERE CodItemCompet <> ''"))
    End Sub

    ''' <summary>The user clicks the question, types its weight and presses Enter.</summary>
    Private Shared Sub Peso(ByVal f As f77CadFichaDetalhe, ByVal pChave As String, ByVal pPeso As String)
        ClicaNo(f, pChave)
        f.txPesoQuestao.Text = pPeso
        ' OnKeyUp is protected on Control. Raising it with Enter commits the typed weight as the
        ' key would.
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txPesoQuestao, {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub FichaModelo_Imprime_PedeORelatorioDaEdicao()
        Edicao(1)
        Dim f = AbreModelos()
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        ' Printing leaves its request in a file in the temp directory, read here instead of a
        ' rendered report.
        Dim sPedido As String = IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "adcModFichas_o.txt"))
        Assert.Contains("Seleção: {ADC_PARAM_DET.EDICAO} = 'E1'", sPedido)
        Assert.Contains("NomEmpr = 'Empresa 001'", sPedido)
    End Sub

    <Fact>
    Public Sub FichaModelo_Duplica_ParaOutroCargo()
        ' Scope 6 keys models by job title.
        Edicao(6)
        Pessoas()
        Ficha("E1#001#####C01#1#0", 1, 0, "C1/I1", "C2/I1")
        ' Ficha does not fill CodCargo, so it is set here to tie the model to C01.
        Executa("UPDATE ADC_PARAM_DET SET CodCargo = 'C01'")
        Dim f = AbreModelos()
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaLinha(f.grAval, 1)
        ' Duplicating loads the selected sheet's tree: Root, C1, C1*I1, C2 and C2*I1, five nodes.
        f.cmdDuplicaFicha.PerformClick()
        Assert.Equal(5, f.TWQuestionario.Nodes.Count)
        ' Index 2 is C02; the copy's key and CodCargo follow it.
        f.cbCargo.ListIndex = 2
        Salva(f)
        Assert.Empty(Dialogos.Mensagens)
        Assert.Equal("::0 C1:I1:1 C2:I1:2", Linhas("CodCompetencia || ':' || CodItemCompet || ':' || NroItem ORDER BY NroItem", "ADC_PARAM_DET WHERE ChvIdentificacao = 'E1#001####C02#1#0' AND CodCargo = 'C02'"))
    End Sub

    <Fact>
    Public Sub MetasOrganizacionais_ReplicadasNasFichasIndividuaisComResumo()
        Edicao(1)
        Pessoas()
        TipoFicha(2)
        ' Raises the goal maximum from the 3 set by TipoFicha.
        Executa("UPDATE ADC_TIPO_FICHAS SET QtdMaxMetas = 4")
        ' M1: organisational goal; M2, P1: goals of 101 and 102; OLD: an old organisational goal.
        Executa("INSERT INTO ADC_COMPETENCIA (CodCompetencia, Denominacao, CodPessoaVinculada, Edicao) VALUES ('M1', 'Vendas', 0, 'E1'), ('M2', 'Curso', 101, 'E1'), ('OLD', 'Antiga', -1, 'E1'), ('P1', 'Projetos', 102, 'E1')")
        ' Person 0 holds the organisational model, whose goals are replicated to the individual
        ' sheets.
        Ficha("E1#001#####2#0", 2, 0, "M1/Q1", "M1/Q2")
        Ficha("E1#001#####2#101", 2, 101, "M2/Q1", "OLD/Q1")
        Ficha("E1#001#####2#102", 2, 102, "P1/Q1", "P1/Q2", "P1/Q3")
        Dim f = AbreModelos()
        f.cbSelTipoAvaliacao.ListIndex = 2
        ClicaLinha(f.grAval, 1)
        Assert.True(f.cmdReplicaMetasOrg.Enabled)
        Dialogos.Responde(DialogResult.Yes)
        ' Replication is confirmed ahead with Yes.
        f.cmdReplicaMetasOrg.PerformClick()
        ' 101 keeps M2, gains M1's Q1 and Q2, and loses OLD, whose competency has
        ' CodPessoaVinculada -1. The lone ":" is the header row, sorted first.
        Assert.Equal(": M1:Q1 M1:Q2 M2:Q1", Linhas("CodCompetencia || ':' || CodItemCompet ORDER BY 1", "ADC_PARAM_DET WHERE ChvIdentificacao = 'E1#001#####2#101'"))
        ' 102 keeps its header and three P1 rows, unchanged.
        Assert.Equal(4, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET WHERE ChvIdentificacao = 'E1#001#####2#102'")))
        Dim sResumo As String = IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "AvalAplicMetasOrg_001.TXT"))
        ' Only one person counts as altered, while 102 is named in the summary.
        Assert.Contains("Total de colaboradores alterados: 1", sResumo)
        Assert.Contains("102 - Bruno", sResumo)
    End Sub

    <Fact>
    Public Sub CargosElegiveis_UmaFichaPorCargoEscolhido()
        Edicao(6)
        Pessoas()
        Dim f = AbreModelos()
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        Dim sCargos As String = ""
        ' Queued before the click that opens the job-title picker modally.
        Quando(Of f77SelCargosElegiveis)(Sub(c)
                                             ' C03 is not eligible and is not listed, so the third
                                             ' row is empty and the text ends "C01 C02 ".
                                             sCargos = c.grGrid.TextMatrix(1, 1) & " " & c.grGrid.TextMatrix(2, 1) & " " & c.grGrid.TextMatrix(3, 1)
                                             c.cmdMarcarTodos.PerformClick()
                                             ClicaBotao(c.CRTBAR1, "SELECT")
                                         End Sub)
        f.cmdSelCargos.PerformClick()
        Assert.Equal("C01 C02 ", sCargos)
        Assert.Equal({"C01      - Analista", "C02      - Gerente"}, Enumerable.Range(0, f.lstCargosSelecionados.ListCount).Select(Function(i) f.lstCargosSelecionados.List(i)).ToArray())
        IncluiQuestoes(f, "C1", 1)
        Salva(f)
        Assert.Empty(Dialogos.Mensagens)
        ' One model per chosen job title, each key and CodCargo holding its code.
        Assert.Equal("E1#001####C01#1#0:C01 E1#001####C02#1#0:C02", Linhas("DISTINCT ChvIdentificacao || ':' || CodCargo ORDER BY 1", "ADC_PARAM_DET WHERE CodItemCompet = 'I1'"))
        ' Two evaluator types for each of the two sheets.
        Assert.Equal(4, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET_TPAVAL")))
    End Sub

    ''' <summary>The codes of the people listed in the employee picker.</summary>
    Private Shared Function Listados(ByVal c As f77CadFichaDetalheColabs) As String
        ' Starts at row 1, skipping row 0, and drops empty codes so blank grid rows add nothing.
        Return String.Join(" ", Enumerable.Range(1, c.Grid1.Rows - 1).Select(Function(i) c.Grid1.TextMatrix(i, 2)).Where(Function(s) s <> ""))
    End Function

    <Fact>
    Public Sub Colaboradores_UmaFichaIndividualPorPessoaEscolhida()
        Edicao(1)
        Pessoas()
        Dim f = AbreModelos()
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        Dim sListados As String = ""
        ' Queued first, because setting cbAplicacaoFicha below opens the employee picker modally.
        Quando(Of f77CadFichaDetalheColabs)(Sub(c)
                                                ' Reprocessing fills the grid from the filters; 104
                                                ' is left out and no one is marked yet.
                                                c.cmdReprocessaSelec.PerformClick()
                                                sListados = Listados(c)
                                                c.cmdMarcaTodos.PerformClick()
                                                ClicaBotao(c.CRTBAR1, "SELECT")
                                            End Sub)
        f.cbAplicacaoFicha.ListIndex = 1
        ' 104 is the only person missing from the list.
        Assert.Equal("101 102 103", sListados)
        Assert.Equal(3, f.lstColabSelecionados.ListCount)
        IncluiQuestoes(f, "C1", 1)
        Salva(f)
        Assert.Empty(Dialogos.Mensagens)
        ' One individual sheet per person, with the person code ending each key.
        Assert.Equal("E1#001#####1#101:101 E1#001#####1#102:102 E1#001#####1#103:103", Linhas("ChvIdentificacao || ':' || CodPessoaAvaliado ORDER BY 1", "ADC_PARAM_DET WHERE CodItemCompet = 'I1'"))
        ' Three sheets with two evaluator types each; "_" matches one character, so 101 to 103.
        Assert.Equal(6, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET_TPAVAL WHERE ChvIdentificacao LIKE 'E1#001#####1#10_'")))

        ' A person with a sheet of that type gets no second one.
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        Quando(Of f77CadFichaDetalheColabs)(Sub(c)
                                                ' Only 102 is typed into the registration field.
                                                Usuario.Digita(c.CRMATR1, "txMatricula", "102")
                                                ClicaBotao(c.CRTBAR1, "SELECT")
                                            End Sub)
        f.cbAplicacaoFicha.ListIndex = 1
        IncluiQuestoes(f, "C2", 1)
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' 102 already got a type 1 sheet in the first part.
        Assert.Equal({"Ficha já existe para este(s) colaborador(es)!"}, Dialogos.Mensagens.ToArray())
    End Sub

    <Fact>
    Public Sub Colaboradores_FiltrosDoCargoDaFichaDesligadosETipoDeContrato()
        ' Scope 7, whose key carries branch and job title as the last assertion shows.
        Edicao(7)
        Pessoas()
        ' Only 102 gets contract type 2, for the contract-type filter.
        Executa("UPDATE PESSOA_FUNC SET pfuTipoContrato = '2' WHERE pfuCodPessoa = 102")
        LimpaTabelas("TIPCONTR")
        Executa("INSERT INTO TIPCONTR (Codigo, Descricao) VALUES ('1', 'Prazo indeterminado'), ('2', 'Estágio')")
        Dim f = AbreModelos()
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        ' Index 1 is C01, the job title the picker will inherit.
        f.cbCargo.ListIndex = 1
        Dim vListados As New List(Of String)
        Quando(Of f77CadFichaDetalheColabs)(Sub(c)
                                                ' The picker shows the sheet's job title locked,
                                                ' with one title selected, and the branch locked
                                                ' too.
                                                vListados.Add(c.lstCargo.Enabled & ":" & c.lstCargo.SelCount & ":" & c.cbFilial.Enabled)
                                                c.cmdReprocessaSelec.PerformClick()
                                                ' 101 and 102 are the active analysts: 103 has
                                                ' another job title and 104 is dismissed.
                                                vListados.Add(Listados(c))
                                                ' Including the dismissed adds 104.
                                                c.chkDesligados.Value = 1
                                                c.cmdReprocessaSelec.PerformClick()
                                                vListados.Add(Listados(c))
                                                ' Contract type 2 is chosen through its pick list,
                                                ' leaving only 102.
                                                Usuario.Escolhera("2")
                                                c.cmdPList(0).PerformClick()
                                                c.cmdReprocessaSelec.PerformClick()
                                                vListados.Add(Listados(c))
                                                vListados.Add(CStr(Mostra(c.Grid1)))
                                                ' Row 1 is 102, the only person listed.
                                                ClicaLinha(c.Grid1, 1)
                                                ClicaBotao(c.CRTBAR1, "SELECT")
                                            End Sub)
        f.cbAplicacaoFicha.ListIndex = 1
        Assert.Equal({"False:1:False", "101 102", "101 102 104", "102", "True"}, vListados.ToArray())
        IncluiQuestoes(f, "C1", 1)
        Salva(f)
        Assert.Empty(Dialogos.Mensagens)
        ' The key holds branch 1, job title C01 and person 102.
        Assert.Equal("E1#001#1###C01#1#102", Valor("SELECT ChvIdentificacao FROM ADC_PARAM_DET WHERE CodItemCompet = 'I1'"))
    End Sub

    <Fact>
    Public Sub GeraFichas_PorAbrangenciaComResumoDosNaoGerados()
        Edicao(1)
        Pessoas()
        Ficha("E1#001#####1#0", 1, 0, "C1/I1", "C2/I1")
        Dim oMDI = Programa.Inicia(True)
        ' Menu option 3 opens the generation screen.
        Dim g = CType(Programa.Abre(oMDI.mnuAvalOpc(3)), f77GeraFichas)
        Dialogos.Mensagens.Clear()
        Assert.Equal("E1#001#####1#0", g.grAval.TextMatrix(1, 9))
        ' Answers the generation confirmation ahead.
        Dialogos.Responde(DialogResult.Yes)
        g.cmdGeraFichas.PerformClick()
        Assert.Equal("Geração das fichas concluída!", Dialogos.Mensagens.Last())
        ' One sheet per evaluator slot (self, manager 103) for each active person with a supervisor.
        Const sLinhas As String = "CodAvaliado || ':' || TipoAvaliador || ':' || CodAvaliador || ':' || Nota ORDER BY 1"
        ' Fresh rows have Nota -1. Slot 0 has evaluator 0 and slot 41 has supervisor 103, for 101
        ' and 102 only.
        Assert.Equal("101:0:0:-1.0000 101:41:103:-1.0000 102:0:0:-1.0000 102:41:103:-1.0000", Linhas(sLinhas, "ADC_FICHA_TAB WHERE CodCompetencia = 'C1'"))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM ADC_FICHA_TAB WHERE CodCompetencia = ''")))    ' only the model's questions
        ' Max picks the greatest file name when several summaries are in the temp directory.
        Dim sResumo As String = IO.File.ReadAllText(IO.Directory.GetFiles(HSIS.DiretorioTemp, "AvalColabsNaoGerados_*.TXT").Max())
        ' 103, who has no supervisor, is listed as not generated; 104, dismissed, is not listed.
        Assert.Contains("103        - Carla", sResumo)
        Assert.DoesNotContain("Davi", sResumo)

        ' Generating again keeps the answers, unless the sheets are cleared first, and drops
        ' those of a question taken out of the model.
        Executa("UPDATE ADC_FICHA_TAB SET Nota = 80")
        ' Takes C2 out of the model.
        Executa("DELETE FROM ADC_PARAM_DET WHERE CodCompetencia = 'C2'")
        ' Answers No to the question the generation asks, and the marked notes survive.
        Dialogos.Responde(DialogResult.No)
        g.cmdGeraFichas.PerformClick()
        Assert.Equal(80, CInt(Valor("SELECT MIN(Nota) FROM ADC_FICHA_TAB")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM ADC_FICHA_TAB WHERE CodCompetencia = 'C2'")))
        ' Answered sheets are in the portal general report (of the edition's tendency group).
        Executa("REPLACE INTO ADC_GRUPO_TENDENCIA_AVALIACAO (Codigo, Descricao) VALUES (1, 'Única')")
        ' Adds a tendency group with one tendency, then binds the edition and sheet type to it
        ' with a tabulation window of today.
        Executa("REPLACE INTO ADC_TENDENCIA_AVALIACAO (CodGrupo, Codigo, Descricao) VALUES (1, 1, 'Boa')")
        Executa("UPDATE ADC_PARAM, ADC_TIPO_FICHAS SET ADC_PARAM.CodGrupoTendencias = 1, ADC_TIPO_FICHAS.CodGrupoTendencias = 1, NroEixo = 1, DataIniTabulacao = CURDATE(), DataFimTabulacao = CURDATE()")
        Dialogos.Mensagens.Clear()
        ' Report option 0 of the main menu.
        Dim r = CType(Programa.Abre(oMDI.mnuOpcRel(0)), f77RelatorioGeralAdc)
        ClicaBotao(r.CRTBAR1, "IMPRIME")
        ' Joined so a failure shows every message at once.
        Assert.Equal("", String.Join("|", Dialogos.Mensagens))
        ' Header rows exist for the two people with answered sheets.
        Assert.Equal("101 102", Linhas("CodPessoa ORDER BY 1", "ADC_RESUMO_HEADER"))
        r.Close()
        ' Clearing first makes the regeneration rewrite every row with Nota -1.
        g.chkLimpaFichas.Value = 1
        Dialogos.Responde(DialogResult.No)
        g.cmdGeraFichas.PerformClick()
        Assert.Equal("101:0:0:-1.0000 101:41:103:-1.0000 102:0:0:-1.0000 102:41:103:-1.0000", Linhas(sLinhas, "ADC_FICHA_TAB WHERE CodCompetencia = 'C1'"))
    End Sub

    <Fact>
    Public Sub GeraFichas_ColaboradorEscolhido_SoSuaFichaIndividual()
        Edicao(1)
        Pessoas()
        Ficha("E1#001#####1#0", 1, 0, "C1/I1")
        ' 101 also has an individual model with C2.
        Ficha("E1#001#####1#101", 1, 101, "C2/I1")
        Dim oMDI = Programa.Inicia(True)
        Dim g = CType(Programa.Abre(oMDI.mnuAvalOpc(3)), f77GeraFichas)
        ' Typing 101 selects the person and narrows the listed models to that person's individual
        ' sheet.
        Usuario.Digita(g.CRMATR1, "txMatricula", "101")
        Assert.Equal("101        - Ana", g.lstColabSelecionados.List(0))
        Assert.Equal("E1#001#####1#101", g.grAval.TextMatrix(1, 9))
        Assert.Equal("", g.grAval.TextMatrix(2, 9))
        g.cmdGeraFichas.PerformClick()
        ' Only the individual sheet's C2 rows are generated, for slots 0 and 41; the scope model's
        ' C1 is not used.
        Assert.Equal("E1#001#####1#101:101:C2:0 E1#001#####1#101:101:C2:41", Linhas("ChvIdentificacao || ':' || CodAvaliado || ':' || CodCompetencia || ':' || TipoAvaliador ORDER BY 1", "ADC_FICHA_TAB"))
    End Sub

    <Fact>
    Public Sub GeraFichas_ColaboradorSemFichaDoGrupoDoSeuCargo_ListadoEAbortado()
        ' Scope 4 works by group of job titles.
        Edicao(4)
        Pessoas()
        LimpaTabelas("CES_CLASSE_CARGO")
        ' C01 belongs to G1 and C02 to G2.
        Executa("INSERT INTO CES_CLASSE_CARGO (CodEmpresa, CodCargo, CodGrupo) VALUES ('001', 'C01', 'G1'), ('001', 'C02', 'G2')")
        ' A model exists for G1 only.
        Ficha("E1#001###G1##1#0", 1, 0, "C1/I1")
        Executa("UPDATE ADC_PARAM_DET SET CodGrupoCargos = 'G1'")
        Ficha("E1#001#####1#101", 1, 101, "C2/I1")
        Dim oMDI = Programa.Inicia(True)
        Dim g = CType(Programa.Abre(oMDI.mnuAvalOpc(3)), f77GeraFichas)
        Dialogos.Mensagens.Clear()
        Usuario.Digita(g.CRMATR1, "txMatricula", "101")
        Usuario.Digita(g.CRMATR1, "txMatricula", "103")
        Dialogos.Responde(DialogResult.Yes)
        ' 103's group G2 has no model, so generation stops after listing it and even 101 gets
        ' nothing.
        g.cmdGeraFichas.PerformClick()
        Assert.StartsWith("Alguns colaboradores selecionados não serão gerados por não possuírem modelos", Dialogos.Mensagens(0))
        Dim sResumo As String = IO.File.ReadAllText(IO.Directory.GetFiles(HSIS.DiretorioTemp, "ColabsSemFicha_*.TXT").Max())
        Assert.Contains("103        - Carla", sResumo)
        Assert.DoesNotContain("Ana", sResumo)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM ADC_FICHA_TAB")))
    End Sub

    ''' <summary>Generated sheet of E1 (C1/I1) for each person, with the evaluator of each slot
    ''' written "slot:evaluator".</summary>
    Private Shared Sub Gerada(ByVal pPessoa As Integer, ParamArray pSlots() As String)
        ' Each slot string is "slot:evaluator"; every row goes to the scope model key with C1/I1.
        For Each sSlot As String In pSlots
            Executa("INSERT INTO ADC_FICHA_TAB (Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodCompetencia, CodItemCompet, CodAvaliador) VALUES ('E1', 'E1#001#####1#0', ?, ?, 'C1', 'I1', ?)", pPessoa, sSlot.Split(":"c)(0), sSlot.Split(":"c)(1))
        Next
    End Sub

    <Fact>
    Public Sub AvaliadoresDasFichas_EscolheRecusaERemoveAvaliadores()
        Edicao(1)
        Pessoas()
        Ficha("E1#001#####1#0", 1, 0, "C1/I1")
        ' 101 gets five slots, three with evaluator -1; 102 gets two filled slots.
        Gerada(101, "0:0", "11:-1", "12:-1", "41:103", "51:-1")
        Gerada(102, "0:0", "41:103")
        LimpaTabelas("ADC_AVALIADOR_EMPRESA", "ADC_AVALIADOR")
        ' Two external evaluators, available to the Cliente slots.
        Executa("INSERT INTO ADC_AVALIADOR (CodAvaliador, NomeAvaliador, Usuario, Email) VALUES (1, 'Cliente Um', 'c1', 'c1@x.com'), (2, 'Cliente Dois', 'c2', 'c2@x.com')")
        Dim oMDI = Programa.Inicia(True)
        ' Menu option 11 opens the evaluators-of-sheets screen.
        Dim a = CType(Programa.Abre(oMDI.mnuAvalOpc(11)), f77AvalFichas)
        Dialogos.Mensagens.Clear()
        ' One of the two generated sheets, 101's, still has slots without an evaluator.
        Assert.Equal("Fichas s/ aval: 1/2", a.stBar1.Panels.Item(4).Text)
        ' The panel must be wide enough for its whole text.
        Assert.True(a.stBar1.Panels.Item(4).Width >= TextRenderer.MeasureText(a.stBar1.Panels.Item(4).Text, a.stBar1.Panels.Item(4).Font).Width)
        Assert.Equal("101 - Ana|102 - Bruno", a.grAval.TextMatrix(1, 6) & "|" & a.grAval.TextMatrix(2, 6))
        ' Employees picked by filters narrow the list.
        Quando(Of f77CadFichaDetalheColabs)(Sub(c)
                                                ' Only 102 is chosen.
                                                Usuario.Digita(c.CRMATR1, "txMatricula", "102")
                                                ClicaBotao(c.CRTBAR1, "SELECT")
                                            End Sub)
        a.cmdSelecionaColabs.PerformClick()
        ' The grid is narrowed to 102, leaving row 2 empty.
        Assert.Equal("102 - Bruno|", a.grAval.TextMatrix(1, 6) & "|" & a.grAval.TextMatrix(2, 6))
        ' Removing the chosen employees lists both people again, so row 1 is 101.
        a.cmdRemoveTodos.PerformClick()
        ClicaLinha(a.grAval, 1)
        Dim vGrade As New List(Of String)
        Quando(Of f77AvalFichasEdita)(Sub(e)
                                          ' Rows 1 to 5 follow 101's slots 0, 11, 12, 41 and 51 in
                                          ' order, each shown with its type and a sequence number.
                                          vGrade.Add(String.Join(",", Enumerable.Range(1, 5).Select(Function(i) e.grAval.TextMatrix(i, 0) & " " & e.grAval.TextMatrix(i, 1))))
                                          vGrade.Add(CStr(Mostra(e.grAval)))
                                          vGrade.Add(String.Join("|", {e.stBar1.Panels(1), e.stBar1.Panels(2), e.stBar2.Panels(1)}.Select(Function(p) p.Text & " " & p.Placement.ToString())))
                                          ' Both rows pick row 1 of the evaluator picker; the
                                          ' second pick is refused.
                                          For Each iLinha As Integer In {2, 3}   ' Cliente 1 and 2 get the same evaluator
                                              ClicaLinha(e.grAval, iLinha)
                                              ' Queued inside the dialog's own action before the
                                              ' click that opens the evaluator picker, so the
                                              ' nested loop serves it.
                                              Quando(Of f77CadAvaliadorAv)(Sub(p)
                                                                               ClicaLinha(p.grGrid, 1)
                                                                               ClicaBotao(p.CRTBAR1, "SELECT")
                                                                           End Sub)
                                              e.cmdPL.PerformClick()
                                          Next
                                          ' In the Pares row, typing 101 is refused because 101 is
                                          ' the evaluated person, and 102 is accepted.
                                          ClicaLinha(e.grAval, 5)                ' Pares: the evaluated person, then a colleague
                                          Usuario.Digita(e.CRMATR1, "txMatricula", "101")
                                          Usuario.Digita(e.CRMATR1, "txMatricula", "102")
                                          ' Row 2 holds the first external evaluator, row 3 stays
                                          ' empty after the refusal, and row 5 holds 102.
                                          vGrade.Add(e.grAval.TextMatrix(2, 2) & "|" & e.grAval.TextMatrix(3, 2) & "|" & e.grAval.TextMatrix(5, 2))
                                          ClicaLinha(e.grAval, 2)
                                          Dialogos.Responde(DialogResult.Yes)
                                          ' Removal of row 2 is confirmed ahead.
                                          e.cmdRemove.PerformClick()
                                          ClicaBotao(e.CRTBAR1, "SAI")
                                      End Sub)
        ' The edit click returns only after the queued dialog action leaves with SAI.
        ClicaBotao(a.CRTBAR1, "EDITA")
        Assert.Equal({"0 - Autoavaliação 00001,1 - Cliente 00001,1 - Cliente 00002,4 - Gestor 00001,5 - Pares 00001", "True", "Edição: E1 Main|Nome: Edição 1 Main|Avaliado: 101 - Ana Main", "1 - Cliente Um||102 - Bruno"}, vGrade.ToArray())
        Assert.Equal({"O avaliador já está em uso de outro quadrante!", "O avaliado não pode ser seu avaliador neste quadrante!", "Deseja mesmo remover este avaliador?"}, Dialogos.Mensagens.ToArray())
        ' The removed slot 11 now holds 0, while 12 keeps -1 from the refused pick and 51 holds
        ' 102.
        Assert.Equal("0:0 11:0 12:-1 41:103 51:102", Linhas("TipoAvaliador || ':' || CodAvaliador ORDER BY TipoAvaliador", "ADC_FICHA_TAB WHERE CodAvaliado = 101"))
    End Sub

    <Fact>
    Public Sub ExclusaoDeFichas_ApagaAsDoColaborador()
        Edicao(1)
        Pessoas()
        Ficha("E1#001#####1#0", 1, 0, "C1/I1")
        Ficha("E1#001#####1#101", 1, 101, "C2/I1")
        Gerada(101, "0:0", "41:103")
        Gerada(102, "0:0", "41:103")
        Dim oMDI = Programa.Inicia(True)
        ' Menu option 12 opens the sheet deletion screen.
        Dim x = CType(Programa.Abre(oMDI.mnuAvalOpc(12)), f77ExcluiFicha)
        Dialogos.Mensagens.Clear()
        ' No one is chosen yet.
        x.cmdExcluir.PerformClick()
        Usuario.Digita(x.CRMATR1, "txMatricula", "103")
        ' 103 has no sheets.
        x.cmdExcluir.PerformClick()
        Assert.Equal({"Nenhum colaborador selecionado!", "Nenhuma ficha encontrada para este colaborador!"}, Dialogos.Mensagens.ToArray())

        ' Only the answers, then everything of the person.
        Usuario.Digita(x.CRMATR1, "txMatricula", "101")
        x.chkExcluiSomenteAvaliacoes.Value = 1
        ' Only 101's generated rows go; 102's remain and the models keep all four rows.
        x.cmdExcluir.PerformClick()
        Assert.Equal("102 102", Linhas("CodAvaliado", "ADC_FICHA_TAB"))
        Assert.Equal(4, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET")))
        x.chkExcluiSomenteAvaliacoes.Value = 0
        ' The second pass also removes 101's individual model; the scope model stays in both
        ' tables.
        x.cmdExcluir.PerformClick()
        Assert.Equal("Operação concluída com sucesso!", Dialogos.Mensagens.Last())
        Assert.Equal("E1#001#####1#0 E1#001#####1#0", Linhas("ChvIdentificacao", "ADC_PARAM_DET"))
        Assert.Equal("E1#001#####1#0 E1#001#####1#0", Linhas("ChvIdentificacao", "ADC_PARAM_DET_TPAVAL"))
    End Sub

    <Fact>
    Public Sub TiposDeAvaliador_ExtrasIncluidosRemovidosECancelamento()
        Edicao(1)
        ' Allows extra evaluator types on this sheet type.
        Executa("UPDATE ADC_TIPO_FICHAS SET PermiteAvaliacaoExtra = 1")
        Dim f = AbreModelos()
        f.cbSelTipoAvaliacao.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "INCLUI")
        IncluiQuestoes(f, "C1", 1)
        Quando(Of f77CadFichaDetalheAval)(Sub(a)
                                              ' Index 1 in both combos gives the type and count
                                              ' read back later: "2 - Fornecedor" with 2
                                              ' evaluators.
                                              a.cbTipoAvaliador.ListIndex = 1
                                              a.cbQtdAval.ListIndex = 1
                                              a.cmdAdicionaAval.PerformClick()
                                              ClicaBotao(a.CRTBAR1, "SALVA")
                                          End Sub)
        ClicaBotao(f.CRTBAR1, "SALVA")
        Const sTipos As String = "TipoAvaliador || ':' || QtdAvaliadores ORDER BY TipoAvaliador"
        ' The extra type 2 with 2 evaluators joins the default types 0 and 4.
        Assert.Equal("0:1 2:2 4:1", Linhas(sTipos, "ADC_PARAM_DET_TPAVAL"))

        ' Editing shows the saved extra; cancelling the dialog saves nothing.
        ClicaLinha(f.grAval, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        ' Removes every question, so saving would leave only the header row.
        f.cmdRemoveTudo.PerformClick()
        Dim sExtra As String = ""
        Quando(Of f77CadFichaDetalheAval)(Sub(a)
                                              sExtra = a.grExtra.TextMatrix(1, 0) & ":" & a.grExtra.TextMatrix(1, 1) & ":" & Mostra(a.grExtra)
                                              ' Cancelling the dialog aborts the save.
                                              ClicaBotao(a.CRTBAR1, "CANCELA")
                                          End Sub)
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("2 - Fornecedor:2:True", sExtra)
        ' The header and I1 are still stored.
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET")))
        Quando(Of f77CadFichaDetalheAval)(Sub(a)
                                              ClicaLinha(a.grExtra, 1)
                                              a.cmdRemove.PerformClick()
                                              ' The extra type is removed and the dialog saves.
                                              ClicaBotao(a.CRTBAR1, "SALVA")
                                          End Sub)
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("0:1 4:1", Linhas(sTipos, "ADC_PARAM_DET_TPAVAL"))
        ' Only the header row is left, because the questions removed earlier are saved this time.
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM ADC_PARAM_DET")))
    End Sub
End Class
