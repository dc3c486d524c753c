''' <summary>The report jobs: Geral (classic and portal), Controle de Metas, Especiais. The report
''' stand-in writes each request (report, selection formula, formulas) to a text file.</summary>
Public Class RelatoriosTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each Fact and disposes it afterwards, so this
    ''' runs at the end of every test, including one whose assertion failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Programa.FechaFilhas()
    End Sub

    ''' <summary>The request the report stand-in wrote for that report file, then forgets it.</summary>
    Private Shared Function Relatorio(ByVal pNome As String) As String
        ' The request file is named after the report with ".txt" under CRSessao.DiretorioTemp.
        ' Tests call this once before acting to delete any leftover request, so the later read
        ' sees only what this test asked for.
        Dim sArquivo As String = IO.Path.Combine(CRSessao.DiretorioTemp, pNome & ".txt")
        ' An empty string means no request was written, which is what the refusal tests assert
        ' with Assert.Equal("", ...).
        If Not IO.File.Exists(sArquivo) Then Return ""
        Dim sTexto As String = IO.File.ReadAllText(sArquivo)
        IO.File.Delete(sArquivo)
        Return sTexto
    End Function

    ''' <summary>The line of the request that starts with pCampo ("Seleção: ", "Fórmula 1: ").</summary>
    Private Shared Function Linha(ByVal pTexto As String, ByVal pCampo As String) As String
        ' vbCrLf is listed before vbLf so a CRLF ending is split as one separator and no stray
        ' carriage return stays on the line. When no line starts with pCampo the result is
        ' Nothing, and the assertion then fails showing that.
        Return pTexto.Split({vbCrLf, vbLf}, StringSplitOptions.None).FirstOrDefault(Function(l) l.StartsWith(pCampo))
    End Function

    ''' <summary>Ticks (or unticks) item i of a check list as a user clicks it.</summary>
    Private Shared Sub Marca(ByVal pLista As VBLibrary.VB6CheckedListBox, ByVal pItem As Integer, Optional ByVal pValor As Boolean = True)
        ' ListIndex is moved first so the form's click handler treats this item as the current
        ' one, as after a real click.
        pLista.ListIndex = pItem
        pLista.Selected(pItem) = pValor
        ' OnClick is protected on Control, so it is called through reflection to raise the Click
        ' event the form handles.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pLista, {EventArgs.Empty})
    End Sub

    ''' <summary>The index of the first item of the list that starts with pInicio.</summary>
    Private Shared Function Item(ByVal pLista As VBLibrary.VB6CheckedListBox, ByVal pInicio As String) As Integer
        ' First throws when no item starts with pInicio, so a missing option fails the test at
        ' once. Callers pass "1 " with a space so that an item such as "10" cannot match.
        Return Enumerable.Range(0, pLista.ListCount).First(Function(i) pLista.List(i).StartsWith(pInicio))
    End Function

    ''' <summary>Acts on the employee picker once it is shown (it is modal).</summary>
    Private Shared Sub NoSeletor(ByVal pAcao As Action(Of f77CadFichaDetalheColabs))
        ' The picker is modal, so the click that opens it does not return until it closes. The
        ' action is therefore armed beforehand on a WinForms timer, whose Tick runs on the UI
        ' thread inside the modal loop, polling every 50 ms.
        Dim oTimer As New Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    Dim oForm = Application.OpenForms.OfType(Of f77CadFichaDetalheColabs).FirstOrDefault(Function(f) f.Visible)
                                    ' Until the picker is visible, each tick does nothing and
                                    ' waits for the next.
                                    If oForm Is Nothing Then Return
                                    ' The timer is disposed before the action runs, so it cannot
                                    ' tick again and act a second time while the action pumps
                                    ' messages.
                                    oTimer.Dispose()
                                    pAcao(oForm)
                                End Sub
        oTimer.Start()
    End Sub

    ''' <summary>The classic filters' rows: two branches and lotações, levels, cargos, competencies, editions.</summary>
    Private Shared Sub DadosClassicos()
        ' REPLACE INTO rewrites the row when its key already exists, so running this setup again
        ' does not clash. Item 1 of the branch list is this Filial 2, which the first classic test
        ' expects as mteNroFilial = 2.
        Executa("REPLACE INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 2, 'Filial 2', 0)")
        Executa("REPLACE INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', '2', 'Lotação 2', 0)")
        Executa("REPLACE INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppPesFisCadastro) VALUES ('01', 'Empregado', 1), ('02', 'Estagiário', 1)")
        ' Emptying these tables lets the plain INSERTs below start from a known state whatever
        ' earlier tests left.
        LimpaTabelas("AVD_FICHA_HEADER", "AVD_NIVEL_HIERARQUICO", "AVD_COMPETENCIA", "AVD_COMPETENCIA_ITEM", "AVD_TENDENCIA", "CES_GRUPO_ATIVIDADE", "CES_CLASSE_CARGO", "CES_CARGO")
        ' Two editions give the edition combos their 2023 and 2024 entries.
        Executa("INSERT INTO AVD_FICHA_HEADER (Edicao, CodNivel, Periodo) VALUES ('2023', 1, 2), ('2024', 1, 2)")
        Executa("INSERT INTO AVD_NIVEL_HIERARQUICO (CodNivel, Denominacao, CodGrupo) VALUES (1, 'Operacional', 'G1'), (2, 'Gerencial', 'G2')")
        Executa("INSERT INTO CES_GRUPO_ATIVIDADE (CodEmpresa, CodGrupo, Denominacao) VALUES ('001', 'G1', 'Grupo 1')")
        ' Both cargos belong to group G1, the group of level 1 (Operacional), so choosing level 1
        ' offers them on the cargo tab.
        Executa("INSERT INTO CES_CLASSE_CARGO (CodEmpresa, CodCargo, CodGrupo) VALUES ('001', 'ANALISTA', 'G1'), ('001', 'OP', 'G1')")
        Executa("INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao) VALUES ('001', 'ANALISTA', 'Analista'), ('001', 'OP', 'Operador')")
        Executa("INSERT INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (1, 'Liderança'), (2, 'Comunicação')")
        Executa("INSERT INTO AVD_COMPETENCIA_ITEM (CodCompetencia, CodItem, Descricao01) VALUES (1, 1, 'Orienta'), (1, 2, 'Delega')")
        ' Two tendencies. Ticking item 1 of the list yields CodTendencia = 2 in the selection
        ' formula.
        Executa("INSERT INTO AVD_TENDENCIA (CodTendencia, Denominacao, NotaMinima, NotaMaxima) VALUES (1, 'Baixa', 0, 50), (2, 'Alta', 50, 100)")
    End Sub

    ''' <summary>Edition 2024 of company 001: one competency sheet (weight 100 shared by its items,
    ''' tendency group of four) filled for Ana (701, Filial 1, Lotação 1, admitted 2020, type 01)
    ''' and Bruno (702, Filial 2, Lotação 2, admitted 2022, type 02) by evaluator 801.</summary>
    Private Shared Sub DadosPortal()
        ' The portal data builds on the classic rows (branches, lotações, cargos, groups) and then
        ' replaces all portal tables.
        DadosClassicos()
        LimpaTabelas("ADC_PARAM", "ADC_TIPO_FICHAS", "ADC_PARAM_DET", "ADC_FICHA_TAB", "ADC_FICHA_TAB_COMPLEM", "ADC_COMPETENCIA", "ADC_COMPETENCIA_ITEM",
                     "ADC_GRUPO_TENDENCIA_AVALIACAO", "ADC_TENDENCIA_AVALIACAO", "ADC_GRUPO_CONCEITOS", "ADC_CONCEITO_AVALIACAO",
                     "MATRICULA_EXTERNA", "PESSOA_FUNC", "PESSOA_FIS_FUNC", "PESSOA_PESS")
        ' PesoTotal 100 and tendency group 1 (the four levels below) set the edition's total
        ' weight and final tendency scale.
        Executa("INSERT INTO ADC_PARAM (CodEmpresa, Edicao, NomeAvaliacao, Abrangencia, PesoTotal, CodGrupoTendencias) VALUES ('001', '2024', 'Avaliação 2024', 1, 100, 1)")
        ' Sheet type 1 lies on axis 1 and uses concept groups, so answers are reported by concept.
        ' The tabulation dates cover the whole of 2024.
        Executa("INSERT INTO ADC_TIPO_FICHAS (CodEmpresa, Edicao, TipoFicha, NomeAvaliacao, NroEixo, PesoTotal, TipoPeso, CodGrupoTendencias, UsaGrupoConceitos, DataIniTabulacao, DataFimTabulacao) VALUES ('001', '2024', 1, 'Competências', 1, 100, 1, 1, 1, '2024-01-01', '2024-12-31')")
        Executa("INSERT INTO ADC_GRUPO_TENDENCIA_AVALIACAO (Codigo, Descricao, TipoGrafico) VALUES (1, 'Quatro', 1)")
        ' Four tendencies split 100 into quarters. Ana's 70 falls in the third quarter ("3 -
        ' Bom"), and Bruno's 100 in the fourth, whose recommendation is "Promover".
        Executa("INSERT INTO ADC_TENDENCIA_AVALIACAO (CodGrupo, Codigo, Descricao, Recomendacao01) VALUES (1, 1, 'Insuficiente', 'Treinar'), (1, 2, 'Regular', 'Orientar'), (1, 3, 'Bom', 'Manter'), (1, 4, 'Ótimo', 'Promover')")
        Executa("INSERT INTO ADC_GRUPO_CONCEITOS (CodGrupo, Descricao) VALUES ('GC', 'Conceitos')")
        ' Concept 1 is given to item I1 and concept 2 to I2 below, so Ana's I2 answer reads "2 -
        ' Regular".
        Executa("INSERT INTO ADC_CONCEITO_AVALIACAO (CodGrupo, CodConceito, Descricao, NroPontos) VALUES ('GC', 1, 'Bom', 80), ('GC', 2, 'Regular', 60)")
        Executa("INSERT INTO ADC_COMPETENCIA (CodCompetencia, Denominacao, Descricao01) VALUES ('C1', 'Liderança', 'Conduz a equipe')")
        Executa("INSERT INTO ADC_COMPETENCIA_ITEM (CodCompetencia, CodItem, Denominacao, CodGrupoConceitos) VALUES ('C1', 'I1', 'Orienta', 'GC'), ('C1', 'I2', 'Delega', 'GC')")
        ' Both people have situation '1'. Matrícula 1002 is what the picker test types to find
        ' Bruno.
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao, mteCodAgrupMatr) VALUES (701, '001', 1, 1001, 'Ana', '1', 'CLT'), (702, '001', 2, 1002, 'Bruno', '1', 'CLT')")
        ' Admission dates drive the admission filter: only Bruno's 2022-05-01 falls in 01/01/2022
        ' to 31/12/2022.
        Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodLotacao, pfuDtInicioContrato) VALUES (701, '1', '2020-03-10'), (702, '2', '2022-05-01')")
        Executa("INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo) VALUES (701, 'ANALISTA'), (702, 'OP')")
        ' Ticking type "01" keeps only Ana (701).
        Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa) VALUES (701, '01'), (702, '02')")
        ' Per person: key, then grade and percent reached on items I1 and I2.
        For Each vPessoa As Object() In {New Object() {701, "K1", 80, 90, 60, 70}, New Object() {702, "K2", 100, 100, 100, 100}}
            ' Index 0 of each array is the person's code. Each item gets a parameter row under the
            ' person's sheet key, and TipoAvaliacao 1 ties it to sheet type 1.
            For Each sItem As String In {"I1", "I2"}
                ' The ? placeholders are bound in order: key, item, person.
                Executa("INSERT INTO ADC_PARAM_DET (CodEmpresa, Edicao, ChvIdentificacao, CodCompetencia, CodItemCompet, TipoAvaliacao, CodPessoaAvaliado) VALUES ('001', '2024', ?, 'C1', ?, 1, ?)", vPessoa(1), sItem, vPessoa(0))
            Next
            ' Evaluator 801 grades both items of each person. With weight 50 per item, Ana's 80
            ' and 60 give 40 + 30 = 70, and her percents 90 and 70 give 45 + 35 = 80. Bruno's 100s
            ' give 100.
            Executa("INSERT INTO ADC_FICHA_TAB (Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodCompetencia, CodItemCompet, CodAvaliador, CodConceitoSel, CodGPConceitoSel, Nota, PercentAting) VALUES ('2024', ?, ?, 1, 'C1', 'I1', 801, 1, 'GC', ?, ?), ('2024', ?, ?, 1, 'C1', 'I2', 801, 2, 'GC', ?, ?)",
                    vPessoa(1), vPessoa(0), vPessoa(2), vPessoa(3), vPessoa(1), vPessoa(0), vPessoa(4), vPessoa(5))
        Next
        ' Only Ana's I1 answer has an evidence text, read back as Evidencia01.
        Executa("INSERT INTO ADC_FICHA_TAB_COMPLEM (Edicao, ChvIdentificacao, CodAvaliado, CodCompetencia, CodItemCompet, CodAvaliador, TipoAvaliador, TipoComplemento, NroSequencial, Conteudo01) VALUES ('2024', 'K1', 701, 'C1', 'I1', 801, 1, 1, 1, 'Conduziu o projeto')")
    End Sub

    ''' <summary>Ana (701) reports to Carla (703, Filial 1), Bruno (702) to Davi (704, Filial 2).</summary>
    Private Shared Sub DadosMetas()
        DadosPortal()
        ' Carla is in Filial 1 and Davi in Filial 2, so filtering on Filial 2 leaves Davi as the
        ' only manager.
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao) VALUES (703, '001', 1, 1003, 'Carla', '1'), (704, '001', 2, 1004, 'Davi', '1')")
        ' Adding 2 maps 701 to 703 and 702 to 704. It touches every PESSOA_FUNC row, and only the
        ' two set up by DadosPortal exist.
        Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = pfuCodPessoa + 2")
    End Sub

    <Fact>
    Public Sub Geral_Classico_FiltrosViramAFormulaDoRelatorio()
        DadosClassicos()
        Dim oMDI = Programa.Inicia()
        ' Started without the portal flag, menu item 0 opens the classic form f77RelatorioGeral.
        ' With Inicia(True) it opens f77RelatorioGeralAdc.
        Dim oForm As f77RelatorioGeral = Programa.Abre(oMDI.mnuOpcRel(0))
        Relatorio("adcCompetenciasPColab_o")
        oForm.optRel(3).Value = True                    ' Competências por Colaborador
        oForm.CmbEdicao(0).ListIndex = 1                ' 2023 a 2024
        Marca(oForm.lstSituacao, Item(oForm.lstSituacao, "1 "))
        Marca(oForm.lstSituacao, Item(oForm.lstSituacao, "3 "))
        Marca(oForm.lstFilial, 1)
        ' Level item 0 becomes CodNivel = 1 in the formula.
        Marca(oForm.lstNivelHierarquico, 0)
        oForm.SSTab1.Tab = 7                            ' the chosen level's cargos
        Marca(oForm.lstCargo, 0)
        Marca(oForm.lstTendencia, 1)
        ' Dates are typed day first. 01/02/2020 becomes Date(2020,02,01).
        oForm.mskDtAdmI.Text = "01/02/2020"
        oForm.mskDtAdmF.Text = "31/12/2021"
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Dim sPedido As String = Relatorio("adcCompetenciasPColab_o")
        ' The expected terms follow the filter order: editions, period, situations (including a
        ' two-space code besides the ticked 1 and 3), branch, level, cargo, tendency, admission
        ' range.
        Assert.Equal("Seleção: UCASE({AVD_FICHA_PESSOA.Edicao}) >= '2023' AND UCASE({AVD_FICHA_PESSOA.Edicao}) <= '2024' AND {AVD_FICHA_PESSOA.Periodo} = 2" &
                     " AND {MATRICULA_EXTERNA.mteUltSituacao} IN ['  ','1','3'] AND {MATRICULA_EXTERNA.mteNroFilial} = 2 AND {AVD_FICHA_PESSOA.CodNivel} = 1" &
                     " AND {PESSOA_FIS_FUNC.pffCodCargo} = 'ANALISTA' AND {AVD_FICHA_PESSOA_HEADER.CodTendencia} = 2" &
                     " AND {PESSOA_FUNC.pfuDtInicioContrato}>=Date(2020,02,01) AND {PESSOA_FUNC.pfuDtInicioContrato}<=Date(2021,12,31)", Linha(sPedido, "Seleção: "))
        Assert.Equal("Fórmula 1: Titulo = 'Competências por Colaborador'", Linha(sPedido, "Fórmula 1: "))
    End Sub

    <Fact>
    Public Sub Geral_Classico_EdicoesInvertidasEAdmissaoInvalida_Recusadas()
        DadosClassicos()
        Dim oMDI = Programa.Inicia()
        Dim oForm As f77RelatorioGeral = Programa.Abre(oMDI.mnuOpcRel(0))
        Relatorio("adcRecomendacoesPTend_o")
        oForm.optRel(1).Value = True
        oForm.CmbEdicao(1).ListIndex = 1                ' 2024 a 2023
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        ' Dialogos.Mensagens collects the messages shown, so a refusal is checked there.
        Assert.Contains("Intervalo inicial não pode ser maior que o final!", Dialogos.Mensagens)
        ' Restoring the end edition lets the second attempt pass the edition check and be refused
        ' only for the admission range, whose start lies after its end.
        oForm.CmbEdicao(1).ListIndex = 0
        oForm.mskDtAdmI.Text = "01/02/2021"
        oForm.mskDtAdmF.Text = "01/01/2021"
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Contains("Data inválida.", Dialogos.Mensagens)
        ' Neither refused attempt wrote a request.
        Assert.Equal("", Relatorio("adcRecomendacoesPTend_o"))
    End Sub

    <Fact>
    Public Sub Geral_Classico_FichaDoGestor_UsaOLayoutPorFase()
        DadosClassicos()
        Dim oMDI = Programa.Inicia()
        Dim oForm As f77RelatorioGeral = Programa.Abre(oMDI.mnuOpcRel(0))
        Relatorio("adcFichaPorFase")
        oForm.optRel(7).Value = True
        Assert.True(oForm.fraTipoAvaliacao.Enabled)
        oForm.optTipoAvaliacao(1).Value = True          ' Gestor
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Dim sPedido As String = Relatorio("adcFichaPorFase")
        Assert.Equal("Fórmula 1: Titulo = 'Avaliação de Desenvolvimento de Carreira'", Linha(sPedido, "Fórmula 1: "))
        ' The manager option turns into formula 2 with TipoAvaliacao = 1.
        Assert.Equal("Fórmula 2: TipoAvaliacao = 1", Linha(sPedido, "Fórmula 2: "))
    End Sub

    <Fact>
    Public Sub Geral_Classico_Cliente0015_NotaPositivaEPorLotacaoSoNoSqlServer()
        DadosClassicos()
        ' The second argument starts the program under client code CST0015.
        Dim oMDI = Programa.Inicia(False, "CST0015")
        Dim oForm As f77RelatorioGeral = Programa.Abre(oMDI.mnuOpcRel(0))
        Relatorio("adcRecomendacoesPTend_o")
        Relatorio("adcCompetGrafico_o")
        oForm.optRel(1).Value = True
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        ' For this client the selection gains a positive-grade condition at its end.
        Assert.EndsWith(" AND {AVD_FICHA_PESSOA.Nota} > 0", Linha(Relatorio("adcRecomendacoesPTend_o"), "Seleção: "))
        oForm.optRel(10).Value = True                   ' Competências por Lotação
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Contains("Rotina desenvolvida somente para o Banco de Dados Sql Server.", Dialogos.Mensagens)
        ' The refused option writes no request for its report.
        Assert.Equal("", Relatorio("adcCompetGrafico_o"))
    End Sub

    <Fact>
    Public Sub Geral_Classico_UsuarioComODireitoDoRelatorio_Imprime()
        DadosClassicos()
        ' User USR3 gets level 1 and, below, privileges on items RELAT and RELGERAL of module 77.
        Executa("REPLACE INTO SEG_NIVEL (Nivel, NomeNivel, PrivilegioNivel) VALUES (1, 'Usuário', '1111')")
        Executa("REPLACE INTO SEG_USUARIO (CodUsuario, Senha, Nivel) VALUES ('USR3', 'usr3', 1)")
        Executa("REPLACE INTO SEG_USUARIO_EMPRESA (CodUsuario, CodEmpresa) VALUES ('USR3', '001')")
        ' Emptying the table first leaves only USR3's two privilege rows.
        Executa("DELETE FROM SEG_RECURSO_USUARIO")
        Executa("INSERT INTO SEG_RECURSO_USUARIO (NroModulo, CodUsuario, ItemID, Privilegio) VALUES (77, 'USR3', 'RELAT', '1111'), (77, 'USR3', 'RELGERAL', '1111')")
        Dim oMDI = Programa.Inicia(False, "", "USR3", "usr3")
        Dim oForm As f77RelatorioGeral = Programa.Abre(oMDI.mnuOpcRel(0))
        Relatorio("adcRecomendacoesPTend_o")
        oForm.optRel(1).Value = True
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.DoesNotContain("Usuário sem privilégio para esta operação.", Dialogos.Mensagens)
        Assert.StartsWith("Relatório: adcRecomendacoesPTend_o.rpt", Relatorio("adcRecomendacoesPTend_o"))
        ' The program is closed and the privileges removed so later tests do not log in with them.
        Programa.Encerra()
        Executa("DELETE FROM SEG_RECURSO_USUARIO")
    End Sub

    <Fact>
    Public Sub Geral_Portal_GeraOResumoDasFichasEImprime()
        DadosPortal()
        Dim oMDI = Programa.Inicia(True)
        Dim oForm As f77RelatorioGeralAdc = Programa.Abre(oMDI.mnuOpcRel(0))
        Relatorio("adcResumoFichas_o")
        ' Option 2 of the break choice becomes formula 1 TipoQuebra = 2.
        oForm.optQbr(2).Value = True                    ' quebra por Lotação
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Dim sPedido As String = Relatorio("adcResumoFichas_o")
        ' Summary rows are written per station, and the report selects only those of
        ' HSIS.NroEstacao.
        Assert.Equal("Seleção: {ADC_RESUMO_HEADER.NroEstacao} = " & HSIS.NroEstacao, Linha(sPedido, "Seleção: "))
        Assert.Equal("Fórmula 1: TipoQuebra = 2", Linha(sPedido, "Fórmula 1: "))
        ' One summary header is written per person with a filled sheet.
        Assert.Equal("2", "" & Valor("SELECT COUNT(*) FROM ADC_RESUMO_HEADER"))
        ' The grouping key joins Ana's company, branch 1, lotação 1, group G1 and cargo ANALISTA.
        Assert.Equal("001;1;1;G1;ANALISTA", Valor("SELECT ChvAgrup FROM ADC_RESUMO_HEADER WHERE CodPessoa = 701"))
        ' Items weigh 100 / 2: grades 80 and 60 give 40 + 30, the third quarter of 100.
        Assert.Equal(70D, CDec(Valor("SELECT NotaFinal FROM ADC_RESUMO_SUBHEADER WHERE CodPessoa = 701")))
        Assert.Equal("3 - Bom", Valor("SELECT TendenciaFinal FROM ADC_RESUMO_SUBHEADER WHERE CodPessoa = 701"))
        Assert.Equal("Promover", Valor("SELECT RecomendacaoFinal01 FROM ADC_RESUMO_SUBHEADER WHERE CodPessoa = 702"))
        ' I1's grade 80 weighs 50 of 100: 40.
        Assert.Equal(40D, CDec(Valor("SELECT NotaFinalItem FROM ADC_RESUMO_DETALHE_ITEM WHERE CodPessoa = 701 AND CodItemCompet = 'I1'")))
        ' I1's percent 90 halved gives 45.
        Assert.Equal(45D, CDec(Valor("SELECT NotaPercentFinalItem FROM ADC_RESUMO_DETALHE_ITEM WHERE CodPessoa = 701 AND CodItemCompet = 'I1'")))
        ' Both items' halved percents sum: 45 + 35 = 80.
        Assert.Equal(80D, CDec(Valor("SELECT NotaPercentFinalCompet FROM ADC_RESUMO_DETALHE WHERE CodPessoa = 701")))
        Assert.Equal("2 - Regular", Valor("SELECT Resposta FROM ADC_RESUMO_DETALHE_ITEM_AVAL WHERE CodPessoa = 701 AND CodItemCompet = 'I2'"))
        Assert.Equal("Conduziu o projeto", Valor("SELECT Evidencia01 FROM ADC_RESUMO_DETALHE_ITEM_AVAL WHERE CodPessoa = 701 AND CodItemCompet = 'I1'"))
    End Sub

    <Fact>
    Public Sub Geral_Portal_FiltrosDeTipoDePessoaEAdmissao()
        DadosPortal()
        Dim oMDI = Programa.Inicia(True)
        Dim oForm As f77RelatorioGeralAdc = Programa.Abre(oMDI.mnuOpcRel(0))
        Marca(oForm.lstTipoPessoa, Item(oForm.lstTipoPessoa, "01"))
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Equal("701", "" & Valor("SELECT GROUP_CONCAT(CodPessoa) FROM ADC_RESUMO_HEADER"))
        ' ListIndex still points at the ticked item, so this unticks it and the next run filters
        ' by admission only.
        Marca(oForm.lstTipoPessoa, oForm.lstTipoPessoa.ListIndex, False)
        oForm.mskDtAdmI.Text = "01/01/2022"
        oForm.mskDtAdmF.Text = "31/12/2022"
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Equal("702", "" & Valor("SELECT GROUP_CONCAT(CodPessoa) FROM ADC_RESUMO_HEADER"))
    End Sub

    <Fact>
    Public Sub Geral_Portal_ColaboradorEscolhidoNoSeletor()
        DadosPortal()
        Dim oMDI = Programa.Inicia(True)
        Dim oForm As f77RelatorioGeralAdc = Programa.Abre(oMDI.mnuOpcRel(0))
        ' Armed before the click below, since the picker is modal.
        NoSeletor(Sub(f)
                      Digita(f.CRMATR1, "txMatricula", "1002")
                      ClicaBotao(f.CRTBAR1, "SELECT")
                  End Sub)
        oForm.cmdSelecionaColabs.PerformClick()
        ' The matrícula is padded with spaces before the name.
        Assert.Equal("1002       - Bruno", oForm.lstColabSelecionados.List(0))
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Equal("702", "" & Valor("SELECT GROUP_CONCAT(CodPessoa) FROM ADC_RESUMO_HEADER"))
    End Sub

    <Fact>
    Public Sub Geral_Portal_SomenteNaoAvaliadas()
        DadosPortal()
        Dim oMDI = Programa.Inicia(True)
        Dim oForm As f77RelatorioGeralAdc = Programa.Abre(oMDI.mnuOpcRel(0))
        oForm.chkSomenteNaoAval.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        ' Every item of both sheets is graded, so nothing is left to list.
        Assert.Contains("Nenhum registro encontrado.", Dialogos.Mensagens)
        ' A grade of -1 marks Bruno's I2 as not evaluated, so he appears.
        Executa("UPDATE ADC_FICHA_TAB SET Nota = -1 WHERE CodAvaliado = 702 AND CodItemCompet = 'I2'")
        Relatorio("adcResumoFichas_o")
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Equal("Fórmula 2: Sintetica = 1", Linha(Relatorio("adcResumoFichas_o"), "Fórmula 2: "))
        Assert.Equal("702", "" & Valor("SELECT GROUP_CONCAT(CodPessoa) FROM ADC_RESUMO_HEADER"))
        ' Only I1 counts: 100 times weight 50 of 100 gives 50, and the ungraded I2 adds nothing.
        Assert.Equal(50D, CDec(Valor("SELECT NotaFinal FROM ADC_RESUMO_SUBHEADER")))
    End Sub

    <Fact>
    Public Sub Geral_Portal_FourInBox_TendenciaFinalPelosEixos()
        DadosPortal()
        Executa("UPDATE ADC_PARAM SET UsaFichaMetas = 1")
        ' A goals sheet (type 2) on axis 2 gives the edition a second axis for the four-in-box
        ' chart.
        Executa("INSERT INTO ADC_TIPO_FICHAS (CodEmpresa, Edicao, TipoFicha, NomeAvaliacao, NroEixo, PesoTotal, TipoPeso, CodGrupoTendencias, DataIniTabulacao, DataFimTabulacao) VALUES ('001', '2024', 2, 'Metas', 2, 100, 1, 1, '2024-01-01', '2024-12-31')")
        Executa("INSERT INTO ADC_PARAM_DET (CodEmpresa, Edicao, ChvIdentificacao, CodCompetencia, CodItemCompet, TipoAvaliacao, CodPessoaAvaliado) VALUES ('001', '2024', 'K1M', 'C1', 'I1', 2, 701)")
        ' Ana's single goal graded 60 at full weight gives 60 on axis 2.
        Executa("INSERT INTO ADC_FICHA_TAB (Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodCompetencia, CodItemCompet, CodAvaliador, Nota) VALUES ('2024', 'K1M', 701, 1, 'C1', 'I1', 801, 60)")
        Dim oMDI = Programa.Inicia(True)
        Dim oForm As f77RelatorioGeralAdc = Programa.Abre(oMDI.mnuOpcRel(0))
        Relatorio("adcResumoFichas_o")
        ' The chart option is enabled because the edition uses goals sheets.
        Assert.True(oForm.chkGrafBox.Enabled)
        oForm.chkGrafBox.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Equal("Fórmula 4: GraficoBox = 1", Linha(Relatorio("adcResumoFichas_o"), "Fórmula 4: "))
        ' Bruno has no goals sheet, so his axes don't weigh the same and he is left out. Ana's
        ' competencies (70) pass the first of two bands of 50 and her goals (60) too: cell 2 + 2.
        Assert.Equal("701", "" & Valor("SELECT GROUP_CONCAT(CodPessoa) FROM ADC_RESUMO_HEADER"))
        Assert.Equal("4 - Ótimo", Valor("SELECT TendenciaFinal FROM ADC_RESUMO_HEADER"))
        ' Ana's goals subheader alone scores 60, in the third quarter: "3 - Bom".
        Assert.Equal("3 - Bom", Valor("SELECT TendenciaFinal FROM ADC_RESUMO_SUBHEADER WHERE TipoFicha = 2"))

        ' Each person's axes are their own: Ana's competencies typed 12 don't swap the axes of
        ' Bruno, whose 100 and 40 fall in the second column and first row: cell 2.
        Executa("INSERT INTO ADC_TIPO_FICHAS (CodEmpresa, Edicao, TipoFicha, NomeAvaliacao, NroEixo, PesoTotal, TipoPeso, CodGrupoTendencias, UsaGrupoConceitos, DataIniTabulacao, DataFimTabulacao) VALUES ('001', '2024', 12, 'Competências 2', 1, 100, 1, 1, 1, '2024-01-01', '2024-12-31')")
        ' Ana's competency sheet moves to type 12, which is also on axis 1.
        Executa("UPDATE ADC_PARAM_DET SET TipoAvaliacao = 12 WHERE ChvIdentificacao = 'K1'")
        Executa("INSERT INTO ADC_PARAM_DET (CodEmpresa, Edicao, ChvIdentificacao, CodCompetencia, CodItemCompet, TipoAvaliacao, CodPessoaAvaliado) VALUES ('001', '2024', 'K2M', 'C1', 'I1', 2, 702)")
        Executa("INSERT INTO ADC_FICHA_TAB (Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodCompetencia, CodItemCompet, CodAvaliador, Nota) VALUES ('2024', 'K2M', 702, 1, 'C1', 'I1', 801, 40)")
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Equal("2 - Regular", Valor("SELECT TendenciaFinal FROM ADC_RESUMO_HEADER WHERE CodPessoa = 702"))
        ' Sixteen cells, bands of 25: Bruno's 100 and 80 fall in the fourth column and row, cell 16.
        Executa("UPDATE ADC_FICHA_TAB SET Nota = 80 WHERE ChvIdentificacao = 'K2M'")
        For i As Integer = 5 To 16
            ' Codes 5 to 16 make the tendency group sixteen long, a four by four grid.
            Executa("INSERT INTO ADC_TENDENCIA_AVALIACAO (CodGrupo, Codigo, Descricao) VALUES (1, ?, ?)", i, "Célula " & i)
        Next
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Equal("16 - Célula 16", Valor("SELECT TendenciaFinal FROM ADC_RESUMO_HEADER WHERE CodPessoa = 702"))
    End Sub

    <Fact>
    Public Sub ControleDeMetas_GestoresDosFiltrosVaoParaAFormula()
        DadosMetas()
        Dim oMDI = Programa.Inicia(True)
        Dim oForm As f77RelatorioMetasAdc = Programa.Abre(oMDI.mnuOpcRel(1))
        Relatorio("adcVerifMetas_o")
        Assert.Equal(2, oForm.lstGestoresSelecionados.SelCount)
        ' Item 1 of the branch list is Filial 2, so only Davi stays selected and listed, shown
        ' with his company.
        Marca(oForm.lstFilial, 1)
        Assert.Equal("(001) 1004 - Davi", oForm.lstGestoresSelecionados.List(0))
        Assert.Equal(1, oForm.lstGestoresSelecionados.SelCount)
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        ' The expected selection keeps its leading and trailing spaces. IN [704] is Davi's person
        ' code.
        Assert.Equal("Seleção:  {ADC_FICHA_TAB.Edicao} = '2024' AND {MATRICULA_EXTERNA.mteCodEmpresa} = '001' AND {MATRICULA_EXTERNA_1.mteCodPessoa} IN [704] ",
                     Linha(Relatorio("adcVerifMetas_o"), "Seleção: "))
    End Sub

    <Fact>
    Public Sub ControleDeMetas_SemGestorSelecionado_Recusa()
        DadosMetas()
        Dim oMDI = Programa.Inicia(True)
        Dim oForm As f77RelatorioMetasAdc = Programa.Abre(oMDI.mnuOpcRel(1))
        Relatorio("adcVerifMetas_o")
        oForm.SSTab1.Tab = 6                            ' Gestores
        ' Button 1 of the untick-all set clears the managers list on this tab.
        oForm.cmdDesTodos(1).PerformClick()
        ClicaBotao(oForm.CRTBAR1, "IMPRIME")
        Assert.Contains("Nenhum gestor selecionado para consulta!", Dialogos.Mensagens)
        Assert.Equal("", Relatorio("adcVerifMetas_o"))
    End Sub

    <Fact>
    Public Sub Especiais_AbreODialogoQueNaoListaRelatorio()
        Dim oMDI = Programa.Inicia()
        ' Menu item 6 opens the special reports dialog, which needs no rows set up.
        Dim oForm As f77DlgRelatEspecial = Programa.Abre(oMDI.mnuOpcRel(6))
        Assert.Equal("Nenhum relatório especial está disponível neste módulo.", oForm.lblMensagem.Caption)
        ClicaBotao(oForm.CRTBAR1, "SAI")
        ' SAI closes the dialog and disposes it.
        Assert.True(oForm.IsDisposed)
    End Sub
End Class
