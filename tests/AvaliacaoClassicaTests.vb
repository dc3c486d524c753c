''' <summary>The evaluation jobs of the classic mode: model sheets and their body, generation and
''' printing of the sheets, release to the portal, grade entry and the import of technical grades.</summary>
Public Class AvaliacaoClassicaTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit disposes the test class after every test, so this runs once per test; the tests later
    ''' find forms with Application.OpenForms(...).Single(), which throws if a form from an earlier
    ''' test were still open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Programa.FechaFilhas()
    End Sub

    ''' <summary>Level 1 "Gerência", competency 1 "Liderança" with items 1 and 2, no sheets.</summary>
    Private Shared Sub Cadastros()
        ' The tables are emptied from the people's sheet rows down to the levels, so every test
        ' that builds on these records starts from the same state whatever an earlier test left
        ' behind.
        LimpaTabelas("AVD_FICHA_PESSOA", "AVD_FICHA_PESSOA_HEADER", "AVD_FICHA_COMP_ITEM", "AVD_FICHA_COMPETENCIA",
                     "AVD_FICHA_HEADER", "AVD_COMPETENCIA_ITEM", "AVD_COMPETENCIA", "AVD_NIVEL_HIERARQUICO")
        Executa("INSERT INTO AVD_NIVEL_HIERARQUICO (CodNivel, Denominacao) VALUES (1, 'Gerência')")
        Executa("INSERT INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (1, 'Liderança')")
        ' Items 1 ("Orienta") and 2 ("Delega") of competency 1 are the two rows that a model sheet
        ' and a generated sheet later carry, which is why several tests expect counts of 2 or 4
        ' (two people × two items).
        Executa("INSERT INTO AVD_COMPETENCIA_ITEM (CodCompetencia, CodItem, Descricao01) VALUES (1, 1, 'Orienta'), (1, 2, 'Delega')")
    End Sub

    ''' <summary>The model sheet 2026 / level 1 / Anual, with competency 1 and its items 1 and 2.</summary>
    Private Shared Sub FichaModelo()
        Cadastros()
        ' Periodo 2 is the period the tests treat as "Anual" (the issuing test checks cbPeriodo
        ' shows "Anual" for this sheet), while picking list index 1 elsewhere saves or prints
        ' Periodo 1.
        Executa("INSERT INTO AVD_FICHA_HEADER (Edicao, CodNivel, Periodo) VALUES ('2026', 1, 2)")
        ' These inserts give no column list, so the values follow the table's column order:
        ' edition, level, period, competency, and for the item table the item code last.
        Executa("INSERT INTO AVD_FICHA_COMPETENCIA VALUES ('2026', 1, 2, 1)")
        Executa("INSERT INTO AVD_FICHA_COMP_ITEM VALUES ('2026', 1, 2, 1, 1), ('2026', 1, 2, 1, 2)")
    End Sub

    ''' <summary>People of company 001 in job class C1 (group G1 of level 1): registration, name,
    ''' last situation and admission date each.</summary>
    Private Shared Sub Pessoas(ParamArray pPessoas() As Object)
        LimpaTabelas("MATRICULA_EXTERNA", "PESSOA_FUNC", "PESSOA_FIS_FUNC", "PESSOA_PESS", "CES_CLASSE_CARGO", "TIPO_PESSOA", "HIST_AFASTAMENTO")
        Executa("UPDATE AVD_NIVEL_HIERARQUICO SET CodGrupo = 'G1' WHERE CodNivel = 1")
        Executa("INSERT INTO CES_CLASSE_CARGO (CodEmpresa, CodCargo, CodGrupo) VALUES ('001', 'C1', 'G1')")
        Executa("INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppPesFisCadastro, tppCodAgrupMatr) VALUES ('01', 'Empregado', 1, 'EMP')")
        ' The arguments come in groups of four (registration, name, last situation, admission
        ' date); a count that isn't a multiple of four makes pPessoas(i + 3) run past the array's
        ' end.
        For i As Integer = 0 To pPessoas.Length - 1 Step 4
            ' Mod binds tighter than +, so the person code is 1000 + (registration Mod 100):
            ' registration 101 gives 1001, 105 gives 1005. Registrations 101 and 201 would both
            ' give 1001 and collide.
            Dim iCod As Integer = 1000 + CInt(pPessoas(i)) Mod 100
            ' Each person goes in as company '001', branch 1, group 'EMP'; the last situation is
            ' the third argument of the group ("3" is the dismissed person in the issuing tests).
            Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCodAgrupMatr) VALUES (?, '001', 1, ?, ?, ?, 'EMP')", iCod, pPessoas(i), pPessoas(i + 1), pPessoas(i + 2))
            ' The admission date fills both the contract start and the extension end, so a single
            ' value decides how the issuing code sees the person's time in the company.
            Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato, pfuDtTermProrrogContr) VALUES (?, '1', ?, ?)", iCod, pPessoas(i + 3), pPessoas(i + 3))
            Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (?, 'C1')", iCod)
            Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (?, '01')", iCod)
        Next
    End Sub

    ''' <summary>Ana's sheet 2026 / level 1 / Anual as generated, evaluator 7 "Gestor Um", grades 1
    ''' to 5, trend "Bom" from 3 to 5.</summary>
    Private Shared Sub FichaGerada()
        FichaModelo()
        ' Registration 101 becomes person 1001, the code every row inserted below uses.
        Pessoas(101, "Ana Souza", "1", "2024-05-02")
        LimpaTabelas("AVD_AVALIADOR", "AVD_CONCEITO_AVALIACAO", "AVD_TENDENCIA", "AVD_FICHA_PESSOA_COMPLEMENTO")
        Executa("INSERT INTO AVD_AVALIADOR (CodAvaliador, NomeAvaliador) VALUES (7, 'Gestor Um')")
        Executa("INSERT INTO AVD_CONCEITO_AVALIACAO (CodConceito, Descricao) VALUES (1, 'Fraco'), (2, 'Regular'), (3, 'Bom'), (4, 'Ótimo'), (5, 'Excelente')")
        Executa("INSERT INTO AVD_TENDENCIA (CodTendencia, Denominacao, NotaMinima, NotaMaxima) VALUES (1, 'Bom', 3, 5)")
        ' The header has no DataAvaliacao, so the sheet counts as untabulated, and both item rows
        ' start with Nota 0, the value the grade-entry tests expect to see unchanged after a
        ' refused grade.
        Executa("INSERT INTO AVD_FICHA_PESSOA_HEADER (CodPessoa, Edicao, CodNivel, Periodo) VALUES (1001, '2026', 1, 2)")
        Executa("INSERT INTO AVD_FICHA_PESSOA (CodPessoa, Edicao, CodNivel, Periodo, CodCompetencia, CodItem, Nota) VALUES (1001, '2026', 1, 2, 1, 1, 0), (1001, '2026', 1, 2, 1, 2, 0)")
    End Sub

    ''' <summary>Presses a key on the form (its KeyDown sees the keys of every box).</summary>
    Private Shared Sub Tecla(ByVal pForm As Form, ByVal pTecla As Keys)
        ' OnKeyDown is protected, so it is reached by reflection on Control and run on the form
        ' itself rather than on a box; the form's own KeyDown handling then sees Enter or F4.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pForm, {New KeyEventArgs(pTecla)})
    End Sub

    ''' <summary>Picks level 1 in the level picker the button opens.</summary>
    Private Shared Sub EscolheNivel(ByVal pBotao As Button)
        pBotao.PerformClick()
        ' Single() makes the test fail when the button opened no picker, or more than one.
        Dim fNivel = Application.OpenForms.OfType(Of f77CadNivelHierarquico)().Single()
        ClicaLinha(fNivel.grGrid, 1)
        ' "SELECT" on the picker's toolbar hands the chosen row (level 1, "Gerência") back to the
        ' calling form's level fields.
        ClicaBotao(fNivel.CRTBAR1, "SELECT")
    End Sub

    <Fact>
    Public Sub FichaModelo_IncluidaPeloMenuComNivelEscolhido()
        Cadastros()
        ' Option 0 of the evaluation menu opens the model sheet register; Inicia with no arguments
        ' gives the default client, unlike the calls that pass a client code such as "CST0013".
        Dim f As f77CadFichaHeader = Programa.Abre(Programa.Inicia().mnuAvalOpc(0))
        ' Forgetting the recorded dialogs here keeps anything shown while the program starts out
        ' of the Mensagens checked at the end.
        Dialogos.Esquece()
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txEdicao.Text = "2026"
        ' List index 1 is saved as Periodo 1, which is the key the assertion below reads the
        ' observation from.
        f.cbPeriodo.ListIndex = 1
        EscolheNivel(f.cmdCodNivel)
        f.txObservacao.Text = "Semestre 1"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("Semestre 1", Valor("SELECT Observacao FROM AVD_FICHA_HEADER WHERE Edicao = '2026' AND CodNivel = 1 AND Periodo = 1"))
        ' Once the header is saved the body button is enabled, as the body can only be edited for
        ' an existing model sheet.
        Assert.True(f.cmdCorpo.Enabled)
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub FichaModelo_SemEdicaoOuNivel_Criticada()
        Cadastros()
        Dim f As f77CadFichaHeader = Programa.Abre(Programa.Inicia().mnuAvalOpc(0))
        Dialogos.Esquece()
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txObservacao.Text = "x"
        ' The first save has neither edition nor level and must report the missing edition; the
        ' second, with the edition filled in, must report the missing level. Both are refused, so
        ' the count stays 0.
        ClicaBotao(f.CRTBAR1, "SALVA")
        f.txEdicao.Text = "2026"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal({"Informe a Edição da Avaliação!", "Informe o Nível Hierárquico!"}, Dialogos.Mensagens)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_HEADER")))
    End Sub

    <Fact>
    Public Sub FichaModelo_ExclusaoRecusadaSeTabulada_SenaoLevaAsFichasNaoTabuladas()
        FichaModelo()
        ' Person 1001's sheet has an evaluation date (tabulated), 1002's has none, so the first
        ' deletion must be refused with a message naming tabulated sheets.
        Executa("INSERT INTO AVD_FICHA_PESSOA_HEADER (CodPessoa, Edicao, CodNivel, Periodo, DataAvaliacao) VALUES (1001, '2026', 1, 2, '2026-03-10'), (1002, '2026', 1, 2, NULL)")
        Executa("INSERT INTO AVD_FICHA_PESSOA (CodPessoa, Edicao, CodNivel, Periodo, CodCompetencia, CodItem) VALUES (1001, '2026', 1, 2, 1, 1), (1002, '2026', 1, 2, 1, 1)")
        Dim f As f77CadFichaHeader = Programa.Abre(Programa.Inicia().mnuAvalOpc(0))
        Dialogos.Esquece()
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_HEADER")))
        Assert.Contains("Fichas Tabuladas", Assert.Single(Dialogos.Mensagens))

        ' With the tabulated sheet gone only untabulated ones remain, so after the Yes to the
        ' confirmation the model and both of 1002's tables must be emptied together; the two
        ' messages are the refusal and the confirmation.
        Executa("DELETE FROM AVD_FICHA_PESSOA_HEADER WHERE CodPessoa = 1001")
        Executa("DELETE FROM AVD_FICHA_PESSOA WHERE CodPessoa = 1001")
        ClicaLinha(f.grGrid, 1)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_HEADER")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_PESSOA_HEADER")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_PESSOA")))
        Assert.Equal(2, Dialogos.Mensagens.Count)
    End Sub

    <Fact>
    Public Sub CorpoDaFicha_CompetenciaComSeusItensEItemReincluido()
        Cadastros()
        Executa("INSERT INTO AVD_FICHA_HEADER (Edicao, CodNivel, Periodo) VALUES ('2026', 1, 2)")
        Dim f As f77CadFichaHeader = Programa.Abre(Programa.Inicia().mnuAvalOpc(0))
        Dialogos.Esquece()
        ClicaLinha(f.grGrid, 1)
        ' The body button is pressed while the header is in edit mode, opening the body form for
        ' this edition, level and period.
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.cmdCorpo.PerformClick()
        Dim fCorpo = Application.OpenForms.OfType(Of f77CadFichaCorpo)().Single()
        ClicaBotao(fCorpo.CRTBAR1, "INCLUI")
        fCorpo.cmdPLCompet.PerformClick()
        Dim fComp = Application.OpenForms.OfType(Of f77CadCompetencia)().Single()
        ClicaLinha(fComp.grGrid, 1)
        ClicaBotao(fComp.CRTBAR1, "SELECT")
        ClicaBotao(fCorpo.CRTBAR1, "SALVA")
        Dialogos.Esquece()  ' the body can't show the items of a competency not yet saved (error 9)
        ClicaBotao(fCorpo.CRTBAR1, "CANCELA")
        ClicaLinha(fCorpo.grGrid, 1)
        ClicaBotao(fCorpo.CRTBAR1, "EDITA")
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_COMPETENCIA WHERE Edicao = '2026' AND CodNivel = 1 AND Periodo = 2 AND CodCompetencia = 1")))
        ' Saving the competency also wrote both of its items (1 and 2) into the model sheet's item
        ' table.
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_COMP_ITEM WHERE Edicao = '2026' AND CodCompetencia = 1")))

        ' The user removes item 2, then brings it back through the item picker.
        fCorpo.List1.ListIndex = 1
        ' The answer is queued before the click, since the removal asks for confirmation; the
        ' expected single message at the end is that confirmation.
        Dialogos.Responde(DialogResult.Yes)
        fCorpo.cmdRemoveItem.PerformClick()
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_COMP_ITEM WHERE CodItem = 2")))
        fCorpo.cmdIncluiItem.PerformClick()
        Dim fItem = Application.OpenForms.OfType(Of f77CadItemCompetencia)().Single()
        ' Row 2 of the item picker is item 2, so the re-inclusion must bring the count back to 1
        ' and the list back to two entries.
        ClicaLinha(fItem.grGrid, 2)
        ClicaBotao(fItem.CRTBAR1, "SELECT")
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_COMP_ITEM WHERE CodItem = 2")))
        Assert.Equal(2, fCorpo.List1.ListCount)
        Assert.Equal({"Confirma a exclusão do registro?"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub CorpoDaFicha_RemocaoRecusadaSeTabulada_NoMaximoSeisItens()
        FichaModelo()
        ' Items 3 to 6 added to the model give it six items, the limit, so including another item
        ' must be refused without opening the item picker.
        Executa("INSERT INTO AVD_COMPETENCIA_ITEM (CodCompetencia, CodItem, Descricao01) VALUES (1, 3, 'c'), (1, 4, 'd'), (1, 5, 'e'), (1, 6, 'f')")
        Executa("INSERT INTO AVD_FICHA_COMP_ITEM VALUES ('2026', 1, 2, 1, 3), ('2026', 1, 2, 1, 4), ('2026', 1, 2, 1, 5), ('2026', 1, 2, 1, 6)")
        ' One grade row for person 1001 on item 1 makes the model's sheet tabulated, so both
        ' removing the item and deleting the competency must be refused.
        Executa("INSERT INTO AVD_FICHA_PESSOA (CodPessoa, Edicao, CodNivel, Periodo, CodCompetencia, CodItem) VALUES (1001, '2026', 1, 2, 1, 1)")
        Dim f As f77CadFichaHeader = Programa.Abre(Programa.Inicia().mnuAvalOpc(0))
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.cmdCorpo.PerformClick()
        Dim fCorpo = Application.OpenForms.OfType(Of f77CadFichaCorpo)().Single()
        Dialogos.Esquece()
        ClicaLinha(fCorpo.grGrid, 1)
        ClicaBotao(fCorpo.CRTBAR1, "EDITA")
        fCorpo.cmdIncluiItem.PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of f77CadItemCompetencia)())
        fCorpo.List1.ListIndex = 0
        fCorpo.cmdRemoveItem.PerformClick()
        ClicaBotao(fCorpo.CRTBAR1, "EXCLUI")
        Assert.Equal(6, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_COMP_ITEM")))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_COMPETENCIA")))
        Assert.Equal("Ficha pode ter no máximo 6 itens de avaliação", Dialogos.Mensagens(0))
        ' Three messages are expected: the six-item limit first, then one refusal for the item
        ' removal and one for the deletion, both naming tabulated sheets.
        Assert.Equal(3, Dialogos.Mensagens.Count)
        Assert.All(Dialogos.Mensagens.Skip(1), Sub(m) Assert.Contains("Fichas Tabuladas", m))
    End Sub

    <Fact>
    Public Sub EmissaoCST0013_AnualGeraAsFichasEImprimeAsNaoTabuladas()
        FichaModelo()
        Pessoas(101, "Ana Souza", "1", "2024-05-02", 102, "Bruno Lima", "1", "2025-11-20", 103, "Caio Reis", "3", "2020-01-10",
                104, "Davi Melo", "1", "2019-02-01", 105, "Eva Nunes", "1", "2023-07-03")
        ' Caio, dismissed, keeps an unevaluated sheet; Davi was evaluated last year; Eva was away for half a year.
        Executa("INSERT INTO AVD_FICHA_PESSOA_HEADER (CodPessoa, Edicao, CodNivel, Periodo, DataAvaliacao) VALUES (1003, '2025', 1, 2, NULL), (1004, '2025', 1, 2, '2025-06-15')")
        ' Eva (1005) has an absence from April to September 2025 in the history table, columns
        ' given in table order.
        Executa("INSERT INTO HIST_AFASTAMENTO VALUES (1005, '2025-04-01', '2025-09-30', '05')")
        ' Client "CST0013" opens f77EmissaoFichas from option 3, while the default client opens
        ' f77EmissaoFichasSellevan from the same option.
        Dim oMDI = Programa.Inicia(False, "CST0013")
        Dim f As f77EmissaoFichas = Programa.Abre(oMDI.mnuAvalOpc(3))
        Dialogos.Esquece()
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        ' The mask is set before the text so "202603" is read as 2026/03.
        f.mskCompetencia.Mask = "####\/##"
        f.mskCompetencia.Text = "202603"
        f.mskDatIni.Text = "01012026"
        f.mskDatFim.Text = "31122026"
        f.cmdGera.PerformClick()
        ' Only Ana (1001) and Davi (1004) get 2026 sheets; Bruno, Caio and Eva get none. Two
        ' sheets × two items make the four item rows with grade 0 asserted next.
        Assert.Equal("1001,1004", Valor("SELECT GROUP_CONCAT(CodPessoa ORDER BY CodPessoa) FROM AVD_FICHA_PESSOA_HEADER WHERE Edicao = '2026' AND CodNivel = 1 AND Periodo = 2 AND DataAvaliacao IS NULL"))
        Assert.Equal(4, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_PESSOA WHERE Edicao = '2026' AND Nota = 0")))
        ' Caio's unevaluated 2025 sheet is gone too; the query has no edition filter, so any sheet
        ' of 1003 would fail it.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_PESSOA_HEADER WHERE CodPessoa = 1003")))

        ClicaBotao(f.CRTBAR1, "IMPRIME")
        ' The report is checked through a text file in the session's temporary folder, whose
        ' "Seleção" line must select untabulated sheets of this edition, level and period.
        Dim sRelatorio As String = IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "adcFichas_o.txt"))
        Assert.Contains("Seleção: {AVD_FICHA_HEADER.Edicao} = '2026' AND {AVD_FICHA_HEADER.CodNivel} = 1 AND {AVD_FICHA_HEADER.Periodo} = 2 AND ISNULL({AVD_FICHA_PESSOA_HEADER.DataAvaliacao})", sRelatorio)
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub EmissaoOutrosClientes_GeraAsFichasDoNivelEImprimePorFase()
        FichaModelo()
        Pessoas(101, "Ana Souza", "1", "2024-05-02", 102, "Bruno Lima", "1", "2026-12-01", 103, "Caio Reis", "3", "2020-01-10")
        Dim f As f77EmissaoFichasSellevan = Programa.Abre(Programa.Inicia().mnuAvalOpc(3))
        Dialogos.Esquece()
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        Assert.Equal("Anual", f.cbPeriodo.Text)
        ' With registration 102 typed, generation must make Bruno's sheet alone, even though his
        ' admission (2026-12-01) is late in the edition's year.
        Digita(f.CRMATR1, "txMatricula", "102")   ' Bruno's sheet alone first
        f.cmdGera.PerformClick()
        Assert.Equal("1002", Valor("SELECT GROUP_CONCAT(CodPessoa) FROM AVD_FICHA_PESSOA_HEADER"))
        Digita(f.CRMATR1, "txMatricula", "")
        f.cmdGera.PerformClick()
        Assert.Equal("1001,1002", Valor("SELECT GROUP_CONCAT(CodPessoa ORDER BY CodPessoa) FROM AVD_FICHA_PESSOA_HEADER WHERE Edicao = '2026' AND CodNivel = 1 AND Periodo = 2 AND DataAvaliacao IS NULL AND EditaFicha = 1"))
        ' This layout leaves the generated grades NULL, where the CST0013 layout writes 0.
        Assert.Equal(4, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_PESSOA WHERE Edicao = '2026' AND Nota IS NULL")))

        ' Printing asks for the layout: the Gestor phase goes to the per-phase report.
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        Dim fOpcao = Application.OpenForms.OfType(Of f77RelOpcaoSellevan)().Single()
        ' Element 1 of the evaluation-type options is the Gestor phase; it reaches the per-phase
        ' report as "TipoAvaliacao = 1".
        fOpcao.optTipoAvaliacao(1).Value = True
        ClicaBotao(fOpcao.CRTBAR1, "IMPRIME")
        Dim sRelatorio As String = IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "adcFichaPorFase.txt"))
        Assert.Contains("Seleção: {AVD_FICHA_HEADER.Edicao} = '2026' AND {AVD_FICHA_HEADER.CodNivel} = 1 AND {AVD_FICHA_HEADER.Periodo} = 2 AND ISNULL({AVD_FICHA_PESSOA_HEADER.DataAvaliacao})", sRelatorio)
        Assert.Contains("Fórmula 2: TipoAvaliacao = 1", sRelatorio)
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub EmissaoOutrosClientes_InicialGeraFichasEncerradasEOResumo()
        FichaModelo()
        Pessoas(101, "Ana Souza", "1", "2024-05-02")
        Dim f As f77EmissaoFichasSellevan = Programa.Abre(Programa.Inicia().mnuAvalOpc(3))
        Dialogos.Esquece()
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        f.cbPeriodo.ListIndex = 3  ' Inicial, offered while no sheet was generated
        f.cmdGera.PerformClick()
        ' CONCAT_WS skips NULLs, so the empty DataAvaliacao vanishes and the four values left are
        ' EditaFicha 0 and the auto, manager and final end flags at 1, a sheet generated already
        ' closed.
        Assert.Equal("0/1/1/1", Valor("SELECT CONCAT_WS('/', DataAvaliacao, EditaFicha, FimAvalAuto, FimAvalGestor, FimAvalFinal) FROM AVD_FICHA_PESSOA_HEADER WHERE CodPessoa = 1001 AND Edicao = '2026' AND Periodo = 2"))
        ' The summary's name carries the level, edition and station number padded to four digits
        ' (station 7 gives "0007").
        Dim sResumo As String = IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "AvlDsp_Inicial_N1_E2026_" & HSIS.NroEstacao.ToString("0000") & ".TXT"))
        Assert.StartsWith("Colaboradores gerados pelo método INICIAL", sResumo)
        Assert.Contains("Perído: 2 - Inicial", sResumo)
        Assert.Empty(Dialogos.Mensagens)
        ' Printing finds them by the period they were generated with.
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        ClicaBotao(Application.OpenForms.OfType(Of f77RelOpcaoSellevan)().Single().CRTBAR1, "IMPRIME")
        ' The consensus report must select Periodo 2, the period the Inicial sheets were saved
        ' with, not the list index picked.
        Assert.Contains("{AVD_FICHA_HEADER.Periodo} = 2 AND", IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "adcFichaConsenso.txt")))
    End Sub

    <Fact>
    Public Sub EmissaoCST0099_LimpaAsNaoTabuladas_ImpressaoConsensual()
        FichaModelo()
        ' Bruno's admission is the day the test runs, so he is always admitted in the current
        ' month whatever the run date.
        Pessoas(101, "Ana Souza", "1", "2024-05-02", 102, "Bruno Lima", "1", Today.ToString("yyyy-MM-dd"))
        ' Bruno, admitted this month, had a sheet that nobody filled in.
        Executa("INSERT INTO AVD_FICHA_PESSOA_HEADER (CodPessoa, Edicao, CodNivel, Periodo) VALUES (1002, '2026', 1, 2)")
        Executa("INSERT INTO AVD_FICHA_PESSOA (CodPessoa, Edicao, CodNivel, Periodo, CodCompetencia, CodItem) VALUES (1002, '2026', 1, 2, 1, 1)")
        Dim f As f77EmissaoFichasSellevan = Programa.Abre(Programa.Inicia(False, "CST0099").mnuAvalOpc(3))
        Dialogos.Esquece()
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        f.cmdGera.PerformClick()
        ' Generation for "CST0099" must leave only Ana's header and drop Bruno's unfilled sheet
        ' together with its item row.
        Assert.Equal("1001", Valor("SELECT GROUP_CONCAT(CodPessoa) FROM AVD_FICHA_PESSOA_HEADER"))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_PESSOA WHERE CodPessoa = 1002")))

        ClicaBotao(f.CRTBAR1, "IMPRIME")
        ClicaBotao(Application.OpenForms.OfType(Of f77RelOpcaoSellevan)().Single().CRTBAR1, "IMPRIME")
        Dim sRelatorio As String = IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "adcFichaConsenso.txt"))
        Assert.Contains("Fórmula 2: Emissao = 1", sRelatorio)
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub EmissaoCST0015_ImprimeDireto()
        FichaModelo()
        Dim f As f77EmissaoFichasSellevan = Programa.Abre(Programa.Inicia(False, "CST0015").mnuAvalOpc(3))
        Dialogos.Esquece()
        ' Printing before edition and level are filled in must be refused; only the level message
        ' is expected, once.
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        f.cbPeriodo.ListIndex = 1
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        ' Client "CST0015" prints straight to the sheet report without the layout options form.
        Assert.Empty(Application.OpenForms.OfType(Of f77RelOpcaoSellevan)())
        Dim sRelatorio As String = IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "adcFichas_o.txt"))
        Assert.Contains("{AVD_FICHA_HEADER.Periodo} = 1 AND", sRelatorio)
        Assert.Contains("Fórmula 1: Titulo = 'Avaliação de Desenvolvimento de Carreira'", sRelatorio)
        Assert.Equal({"Informe o Nível Hierárquico!"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub LiberacaoParaOPortal_IncluiEditaExclui()
        Cadastros()
        LimpaTabelas("WEB_AVALDESEMP_PARAMETRO")
        Dim f As f77LiberacaoAvaliacaoPortal = Programa.Abre(Programa.Inicia().mnuAvalOpc(4))
        Dialogos.Esquece()
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        f.mskDataInicio.Text = "01032026"
        f.mskDataFim.Text = "31032026"
        f.mskDataAntecedencia.Text = "25022026"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' The masked dates are typed day-month-year and stored as ISO dates; a new release saves
        ' Status 0 and TempoIndeterminado 0.
        Assert.Equal("2026-03-01/2026-03-31/2026-02-25/0/0", Valor("SELECT CONCAT_WS('/', DataInicio, DataFim, DataAntecedencia, Status, TempoIndeterminado) FROM WEB_AVALDESEMP_PARAMETRO WHERE Edicao = '2026' AND CodNivel = 1 AND Periodo = 2"))

        ' The user opens the release from the list, closes it with an open end and saves.
        Assert.True(Mostra(f.grGrid))
        ClicaLinha(f.grGrid, 1)
        Assert.Equal("01/03/2026", f.mskDataInicio.FormattedText)
        ' Option 1 of the status array and the checked open-end box must save as Status 1 and
        ' TempoIndeterminado 1.
        f.optStatus(1).Value = True
        f.chkTempoIndeterminado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("1/1", Valor("SELECT CONCAT(Status, '/', TempoIndeterminado) FROM WEB_AVALDESEMP_PARAMETRO"))

        ClicaLinha(f.grGrid, 1)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM WEB_AVALDESEMP_PARAMETRO")))
        Assert.Equal({"Confirma a exclusão do registro?"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub LiberacaoParaOPortal_FimAntesDoInicio_Criticado()
        Cadastros()
        LimpaTabelas("WEB_AVALDESEMP_PARAMETRO")
        Dim f As f77LiberacaoAvaliacaoPortal = Programa.Abre(Programa.Inicia().mnuAvalOpc(4))
        Dialogos.Esquece()
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txEdicao.Text = "2026"
        ' Saving with only the edition must report the missing level; after the level is picked,
        ' an end before the start must be refused with the date message, and nothing is saved.
        ClicaBotao(f.CRTBAR1, "SALVA")
        EscolheNivel(f.cmdCodNivel)
        f.mskDataInicio.Text = "01032026"
        f.mskDataFim.Text = "28022026"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM WEB_AVALDESEMP_PARAMETRO")))
        Assert.Equal({"Informe o Nível Hierárquico!", "A data inicial não pode ser maior que a data final."}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TabulacaoCST0013_NotaGravadaComEnterEFichaEncerradaComF4()
        FichaGerada()
        ' Option 6 opens grade entry; for "CST0013" it is f77Tabulacao, keyboard-driven and graded
        ' 1 to 5.
        Dim f As f77Tabulacao = Programa.Abre(Programa.Inicia(False, "CST0013").mnuAvalOpc(6))
        Dialogos.Esquece()
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        Digita(f.CRMATR1, "txMatricula", "101")
        Assert.Equal("LIDERANÇA", f.List1.Text)
        Assert.True(Mostra(f.grItens))
        f.Command1.PerformClick()
        Dim fAval = Application.OpenForms.OfType(Of f77CadAvaliador)().Single()
        ClicaLinha(fAval.grGrid, 1)
        ClicaBotao(fAval.CRTBAR1, "SELECT")
        f.mskDataAvaliacao.Text = "10032026"
        f.txNota.Text = "4"
        ' Each Enter saves the grade typed in txNota for the current item and moves on, so 4 goes
        ' to item 1 and 5 to item 2 ("4,5" is GROUP_CONCAT's comma list ordered by item).
        Tecla(f, Keys.Enter)
        f.txNota.Text = "5"
        Tecla(f, Keys.Enter)
        Assert.Equal("7/2026-03-10/4,5", Valor("SELECT CONCAT(H.CodAvaliador, '/', H.DataAvaliacao, '/', GROUP_CONCAT(P.Nota ORDER BY P.CodItem)) FROM AVD_FICHA_PESSOA_HEADER H JOIN AVD_FICHA_PESSOA P ON P.CodPessoa = H.CodPessoa WHERE H.CodPessoa = 1001 GROUP BY H.CodPessoa"))
        ' The grades fall in the 3 to 5 range of the only trend registered, "Bom".
        Assert.Equal("Bom", f.lblTendencia.Caption)

        Dialogos.Responde(DialogResult.Yes)
        ' F4 closes the sheet after the Yes to the confirmation: EditaFicha becomes 0 and the
        ' grade box is hidden.
        Tecla(f, Keys.F4)
        Assert.Equal(0, CInt(Valor("SELECT EditaFicha FROM AVD_FICHA_PESSOA_HEADER WHERE CodPessoa = 1001")))
        Assert.False(f.txNota.Visible)
        Assert.Equal({"Deseja realmente encerrar esta ficha?"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TabulacaoCST0013_SemAvaliadorOuNotaForaDaEscala_Criticada()
        FichaGerada()
        Dim f As f77Tabulacao = Programa.Abre(Programa.Inicia(False, "CST0013").mnuAvalOpc(6))
        Dialogos.Esquece()
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        Digita(f.CRMATR1, "txMatricula", "101")
        f.txNota.Text = "4"
        ' Enter before an evaluator is given must be refused; then a grade of 9, outside 1 to 5,
        ' must be refused, the box reset to "0", and both items keep their 0.
        Tecla(f, Keys.Enter)
        f.txtCodAvaliador.Text = "7"
        f.mskDataAvaliacao.Text = "10032026"
        f.txNota.Text = "9"
        Tecla(f, Keys.Enter)
        Assert.Equal({"Informe o Código do Avaliador", "Nota tem que ser um número inteiro entre 1 e 5."}, Dialogos.Mensagens)
        Assert.Equal("0", f.txNota.Text)
        Assert.Equal("0,0", Valor("SELECT GROUP_CONCAT(Nota) FROM AVD_FICHA_PESSOA"))
    End Sub

    <Fact>
    Public Sub TabulacaoCST0015_NotaSemLimiteDaEscala()
        FichaGerada()
        Dim f As f77Tabulacao = Programa.Abre(Programa.Inicia(False, "CST0015").mnuAvalOpc(6))
        Dialogos.Esquece()
        f.txEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        Digita(f.CRMATR1, "txMatricula", "101")
        f.txtCodAvaliador.Text = "7"
        f.mskDataAvaliacao.Text = "10032026"
        f.txNota.Text = "80"
        Tecla(f, Keys.Enter)
        ' For "CST0015" the 1 to 5 scale isn't enforced: 80 is stored and no message appears.
        Assert.Equal(80, CInt(Valor("SELECT Nota FROM AVD_FICHA_PESSOA WHERE CodItem = 1")))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TabulacaoOutrosClientes_NotaEvidenciasEFichaEncerrada()
        FichaGerada()
        ' The default client's grade entry is f77TabulacaoNovo, edited item by item from its grid
        ' with the toolbar.
        Dim f As f77TabulacaoNovo = Programa.Abre(Programa.Inicia().mnuAvalOpc(6))
        Dialogos.Esquece()
        f.txtEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        Digita(f.CRMATR1, "txMatricula", "101")
        ClicaLinha(f.msfGrid, 2)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.cmdCodAvaliador.PerformClick()
        Dim fAval = Application.OpenForms.OfType(Of f77CadAvaliador)().Single()
        ClicaLinha(fAval.grGrid, 1)
        ClicaBotao(fAval.CRTBAR1, "SELECT")
        f.mskDataAvaliacao.Text = "10032026"
        ' List index 3 of the grade combo is saved as grade 4, which also shows in column 4 of row
        ' 2 of the grid.
        f.cmbNota.ListIndex = 3
        f.txtEvidencias.Text = "Conduziu a mudança"
        f.txtComentarios.Text = "Equipe engajada"
        f.txtAcaoDesempenho.Text = "Curso de liderança"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("7/2026-03-10/4", Valor("SELECT CONCAT(H.CodAvaliador, '/', H.DataAvaliacao, '/', P.Nota) FROM AVD_FICHA_PESSOA_HEADER H JOIN AVD_FICHA_PESSOA P ON P.CodPessoa = H.CodPessoa AND P.CodItem = 2"))
        ' Evidence, comments and action are saved as complement rows for item 2 and type 0, read
        ' back ordered by complement type.
        Assert.Equal("Conduziu a mudança|Equipe engajada|Curso de liderança", Valor("SELECT GROUP_CONCAT(TextoSequencia ORDER BY TipoComplemento SEPARATOR '|') FROM AVD_FICHA_PESSOA_COMPLEMENTO WHERE CodPessoa = 1001 AND CodItem = 2 AND TipoAvaliacao = 0"))
        Assert.Equal("4", f.msfGrid.TextMatrix(2, 4))

        Dialogos.Responde(DialogResult.Yes)
        Tecla(f, Keys.F4)
        Assert.Equal(0, CInt(Valor("SELECT EditaFicha FROM AVD_FICHA_PESSOA_HEADER WHERE CodPessoa = 1001")))
        Assert.Equal({"Deseja realmente encerrar esta ficha?"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TabulacaoOutrosClientes_AvaliacaoDoGestorSemNota_CriticadaDepoisGravada()
        FichaGerada()
        ' Item 2 already has a manager grade of 3, so in the Gestor phase only item 1 lacks one.
        Executa("UPDATE AVD_FICHA_PESSOA SET NotaGestor = 3 WHERE CodItem = 2")
        Dim f As f77TabulacaoNovo = Programa.Abre(Programa.Inicia().mnuAvalOpc(6))
        Dialogos.Esquece()
        f.txtEdicao.Text = "2026"
        EscolheNivel(f.cmdCodNivel)
        f.cmbTipoAvaliacao.ListIndex = 1  ' Gestor
        Digita(f.CRMATR1, "txMatricula", "101")
        ClicaLinha(f.msfGrid, 2)                ' scored 3, then the item without a score
        ClicaLinha(f.msfGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.txtCodAvaliador.Text = "7"
        f.mskDataAvaliacao.Text = "10032026"
        ' Saving without a grade must give "Informe a Nota!"; after picking list index 1 and the
        ' finished box, item 1 gets NotaGestor 2 with Nota still 0, and the manager end flag is
        ' set but not the final one.
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal({"Informe a Nota!"}, Dialogos.Mensagens)
        f.cmbNota.ListIndex = 1
        f.chkTipoAvalicaoFinalizado.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("0/2/1/0", Valor("SELECT CONCAT(P.Nota, '/', P.NotaGestor, '/', H.FimAvalGestor, '/', H.FimAvalFinal) FROM AVD_FICHA_PESSOA P JOIN AVD_FICHA_PESSOA_HEADER H ON H.CodPessoa = P.CodPessoa WHERE P.CodItem = 1"))
        Assert.Single(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TabulacaoCST0148_ConsensoChamadoFinal()
        Dim f As f77TabulacaoNovo = Programa.Abre(Programa.Inicia(False, "CST0148").mnuAvalOpc(6))
        ' For "CST0148" the first evaluation type is named "Final" and the grade frame is hidden
        ' on opening.
        Assert.Equal("Final", f.cmbTipoAvaliacao.List(0))
        Assert.False(f.fraNotas.Visible)
    End Sub

    ''' <summary>Writes the import file into a folder "notas" of the session's temporary folder.</summary>
    Private Shared Sub ArquivoDeNotas(ByVal pLinhas() As String)
        Dim sPasta As String = IO.Path.Combine(HSIS.DiretorioTemp, "notas")
        ' The folder is rebuilt each time so a file or log from an earlier test can't change what
        ' the import validates.
        If IO.Directory.Exists(sPasta) Then IO.Directory.Delete(sPasta, True)
        IO.Directory.CreateDirectory(sPasta)
        IO.File.WriteAllLines(IO.Path.Combine(sPasta, "AVLDSP_IMPNOTATECNICA.TXT"), pLinhas)
    End Sub

    ''' <summary>Opens the import from the menu and picks the folder "notas" in the folder picker.</summary>
    Private Shared Function AbreImportacao(ParamArray pLinhas() As String) As f77ImportaNotaTecnica
        ' The client is started before the file is written and the form opened, so option 9 opens
        ' the technical-grade import of "CST0038".
        Dim oMDI = Programa.Inicia(False, "CST0038")
        ArquivoDeNotas(pLinhas)
        Dim f As f77ImportaNotaTecnica = Programa.Abre(oMDI.mnuAvalOpc(9))
        Dialogos.Esquece()
        f.cmdBusca.PerformClick()
        Dim fDir = Application.OpenForms.OfType(Of frmSelDir)().Single()
        fDir.lstPastas.ListIndex = fDir.lstPastas.Items.IndexOf("notas")
        ' OnDoubleClick is protected, so reflection raises the double click that enters the
        ' "notas" folder before OK confirms it.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fDir.lstPastas, {EventArgs.Empty})
        fDir.cmdOK.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub ImportaNotaTecnica_ValidaEGravaANota()
        FichaGerada()
        Dim f As f77ImportaNotaTecnica = Programa.Abre(Programa.Inicia(False, "CST0038").mnuAvalOpc(9))
        Dialogos.Esquece()
        ' The file is in the folder the import offers: the session's temporary folder.
        IO.File.WriteAllLines(IO.Path.Combine(HSIS.DiretorioTemp, "AVLDSP_IMPNOTATECNICA.TXT"), {"001;1;101;01;2026;1;2;8,50"})
        Assert.True(Mostra(f.msfLayout))
        ' The import button stays disabled until validation (button 0) passes on the file.
        Assert.False(f.cmdComando(1).Enabled)
        f.cmdComando(0).PerformClick()
        Assert.True(f.cmdComando(1).Enabled)
        f.cmdComando(1).PerformClick()
        Assert.Equal(8.5, CDbl(Valor("SELECT NotaMediaTecnica FROM AVD_FICHA_PESSOA_HEADER WHERE CodPessoa = 1001")))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub ImportaNotaTecnica_LinhasInvalidas_LogENaoImporta()
        FichaGerada()
        Dim f = AbreImportacao("001;1;101;01;2026;1;2;8,50", "001;1;101;01;2026;1;5;x", "001;1;999;01;2025;1;2;7,00", "001;1;101")
        ' The chosen folder is shown as a full path ending in a directory separator, which is why
        ' the log path below can be joined to it.
        Assert.Equal(IO.Path.GetFullPath(IO.Path.Combine(HSIS.DiretorioTemp, "notas")) & IO.Path.DirectorySeparatorChar, f.txtCaminho.Text)
        f.cmdComando(0).PerformClick()
        Assert.False(f.cmdComando(1).Enabled)
        ' One message reports the validation errors, and importing stays disabled.
        Assert.StartsWith("Ocorreram erros na validação do arquivo AVLDSP_IMPNOTATECNICA.TXT.", Assert.Single(Dialogos.Mensagens))
        Dim sLog As String = IO.Path.Combine(f.txtCaminho.Text, "AVLDSP_IMPNOTATECNICA_LOG" & HSIS.NroEstacao.ToString("0000") & ".TXT")
        Assert.Contains(sLog, IO.Directory.GetFiles(f.txtCaminho.Text))     ' named as the program names it
        Dim sTexto As String = IO.File.ReadAllText(sLog)
        Assert.Contains("Linha Processada: 2" & vbCrLf & "Campo 007: É Obrigatório e deve ser numérico de 0 a 2!" & vbCrLf & "Campo 010: É Obrigatório e deve ser numérico!" & vbCrLf & "Ficha de Avaliação Modelo não cadastrada!", sTexto)
        Assert.Contains("Linha Processada: 3" & vbCrLf & "Colaborador não encontrado!", sTexto)
        Assert.Contains("Linha Processada: 4" & vbCrLf & "Erro: Estrutura do arquivo incorreta", sTexto)
        Assert.DoesNotContain("Linha Processada: 1", sTexto)
        ' A file with any faulty line imports nothing, so even the valid first line leaves
        ' NotaMediaTecnica NULL.
        Assert.True(IsDBNull(Valor("SELECT NotaMediaTecnica FROM AVD_FICHA_PESSOA_HEADER WHERE CodPessoa = 1001")))

        ' Once the file is right, the validation passes and drops the log.
        IO.File.WriteAllLines(IO.Path.Combine(f.txtCaminho.Text, "AVLDSP_IMPNOTATECNICA.TXT"), {"001;1;101;01;2026;1;2;7,25"})
        ' Validating the corrected file again enables the import and deletes the log left by the
        ' failed validation.
        f.cmdComando(0).PerformClick()
        Assert.True(f.cmdComando(1).Enabled)
        Assert.False(IO.File.Exists(sLog))
    End Sub
End Class
