''' <summary>The climate survey from the main window (Cadastros › Pesquisa de Clima, Relatórios ›
''' Pesquisa de Clima - Tabulação): question types, groups, questions, the sheet, the survey control
''' and the tabulation of the answers that the portal writes to AVD_AVALCLIMA_INDIV.</summary>
Public Class PesquisaClimaTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The tabulation is closed as the user closes it: its Unload ends the run it counts.
        For Each f In Application.OpenForms.OfType(Of f77AvalClimaFichaTabulacao)().ToList()
            ClicaBotao(f.CRTBAR1, "SAI")
        Next
        ' Every other open form is disposed and the main window stays. Abre's next call to
        ' Programa.Inicia can then reuse it while the mode, customer and user are unchanged.
        Programa.FechaFilhas()
    End Sub

    Private Shared Sub Limpa()
        ' The tabulation output table is emptied as well, so Linhas and the COUNT checks read only
        ' rows written by the current test.
        LimpaTabelas("AVD_AVALCLIMA_TABIMP", "AVD_AVALCLIMA_INDIV", "AVD_AVALCLIMA_CONTROLE", "AVD_AVALCLIMA_FICHADET", "AVD_AVALCLIMA_FICHAHDR",
                     "AVD_AVALCLIMA_QUESTAO", "AVD_QUESTAOAVAL_GRUPO", "AVD_TPQUESTAOAVAL_TITCOL", "AVD_AVALCLIMA_TPQUESTAO")
    End Sub

    ''' <summary>Type 1 answers in the columns Concordo/Neutro/Discordo, type 2 in free text; group
    ''' AMB with question 1 (type 1) and question 2 (type 2).</summary>
    Private Shared Sub Questoes()
        Limpa()
        ' The third and fourth values are the answer kind and the column count, read back later as
        ' 1:0:3 and 2:1:1. Type 1 is answered in three columns and type 2 in one free text.
        Executa("INSERT INTO AVD_AVALCLIMA_TPQUESTAO VALUES (1, 'Concordância', 0, 3), (2, 'Livre', 1, 1)")
        ' The column number an answer stores in einColunaResposta picks its title by order: 1
        ' Concordo, 2 Neutro, 3 Discordo.
        Executa("INSERT INTO AVD_TPQUESTAOAVAL_TITCOL VALUES (1, 1, 'Concordo'), (1, 2, 'Neutro'), (1, 3, 'Discordo')")
        Executa("INSERT INTO AVD_QUESTAOAVAL_GRUPO VALUES ('AMB', 'Ambiente')")
        Executa("INSERT INTO AVD_AVALCLIMA_QUESTAO VALUES (1, 1, 'Gosta do ambiente?', '', 'AMB'), (2, 2, 'O que mudaria?', '', 'AMB')")
    End Sub

    ''' <summary>Sheet F1 with both questions, survey P1 active on it, and the answers of four
    ''' people as the portal writes them: R1 and R2 (filial 1, lotação 1, type 01) and R3 and R4
    ''' (filial 2, lotação 2, type 02); R4 left question 1 unanswered, R3 question 2.</summary>
    Private Shared Sub Pesquisa()
        Questoes()
        Executa("INSERT INTO AVD_AVALCLIMA_FICHAHDR VALUES ('F1', 'Clima 2026', 0)")
        Executa("INSERT INTO AVD_AVALCLIMA_FICHADET VALUES ('F1', 1, 1), ('F1', 2, 2)")
        ' Situacao 1 and Habilitado 0 are the values the control form shows as Aberta and Sim.
        ' Setting Habilitado to 1 makes the tabulation report that no survey is active.
        Executa("INSERT INTO AVD_AVALCLIMA_CONTROLE VALUES ('001', 'P1', 'F1', 'Pesquisa 2026', 1, 0, '2026-03-10')")
        ' REPLACE lets every run write these rows again without a duplicate-key failure on tables
        ' that this file does not empty.
        Executa("REPLACE INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao) VALUES ('01', 'Empregado'), ('02', 'Estagiário')")
        Executa("REPLACE INTO FILIAL VALUES ('001', 2, 'Filial 2', 0)")
        Executa("REPLACE INTO LOTACAO VALUES ('001', '2', 'Lotação 2', 0)")
        ' Question 1 over the four sheets: R1 and R3 chose column 1, R2 column 3, and R4 none. The
        ' tabulation therefore expects Concordo 2 (50%), Discordo 1 (25%) and N/R 1 (25%).
        Responde("R1", 1, 1, 1, "Mais treinamento")
        Responde("R2", 2, 1, 3, "Nada")
        Responde("R3", 3, 2, 1, Nothing)
        Responde("R4", 4, 2, 0, "Horários")
    End Sub

    ''' <summary>One person's sheet: a column for question 1 (0: none) and a text for question 2.</summary>
    Private Shared Sub Responde(ByVal pPesquisa As String, ByVal pNroFicha As Integer, ByVal pFilial As Integer, ByVal pColuna As Integer, ByVal pTexto As String)
        ' einPesquisa holds the respondent key (R1, R2...) and einCodAvalClima the survey P1. The
        ' seven placeholders take them in VALUES order.
        Const sIns As String = "INSERT INTO AVD_AVALCLIMA_INDIV (einCodEmpresa, einPesquisa, einCodAvalClima, einCodFicha, einNroFicha, einCodQuestao, " &
            "einColunaResposta, einTextoResposta1, einNroFilial, einCodLotacao, einTipoPessoa) VALUES ('001', ?, 'P1', 'F1', ?, ?, ?, ?, ?, ?, ?)"
        ' A row for question 1 is written only when a column was chosen. The filial number also
        ' gives the lotação code and the person type, so filial 2 becomes lotação '2' and type
        ' '02'.
        If pColuna > 0 Then Executa(sIns, pPesquisa, pNroFicha, 1, pColuna, "", pFilial, CStr(pFilial), "0" & pFilial)
        ' Nothing, unlike an empty string, writes no question 2 row, which is how R3 leaves it
        ' unanswered.
        If pTexto IsNot Nothing Then Executa(sIns, pPesquisa, pNroFicha, 2, 0, pTexto, pFilial, CStr(pFilial), "0" & pFilial)
    End Sub

    Private Shared Function Linhas(ByVal pWhere As String) As String
        ' Each tabulation row becomes filial:title:frequency:percent:text, and the rows are joined
        ' by '|' in filial, question, order and respondent order. CONCAT_WS drops NULLs, so an
        ' empty part between colons is an empty string. ROUND turns 50 into 50.00. pWhere is
        ' pasted into the SQL as written.
        Return CStr(Valor("SELECT GROUP_CONCAT(CONCAT_WS(':', etiNroFilial, TRIM(etiTituloColuna), etiFreqResposta, ROUND(etiPercentual, 2), etiTextoResposta1) " &
                          "ORDER BY etiNroFilial, etiNroQuestao, etiNroOrdem, etiPesquisa SEPARATOR '|') FROM AVD_AVALCLIMA_TABIMP WHERE " & pWhere))
    End Function

    ''' <summary>Opens the form of a menu item of the main window, with no message left from its start.</summary>
    Private Shared Function Abre(ByVal pMenu As Func(Of MDIAvalDesemp, ToolStripItem)) As Form
        ' Inicia signs in, chooses company 001, and restarts the main window only when the mode,
        ' customer or user differs from the last start.
        Dim oMDI As MDIAvalDesemp = Programa.Inicia()
        ' Messages raised while the program starts are cleared, so the assertions on Mensagens see
        ' only what the opened form and the test's clicks produce.
        Dialogos.Mensagens.Clear()
        ' The lambda picks the menu item from the main window just obtained. The result is the
        ' newest form that was not open before the click, or Nothing if none opened.
        Return Programa.Abre(pMenu(oMDI))
    End Function

    ''' <summary>The user clicks the node in the tree.</summary>
    Private Shared Sub ClicaNo(ByVal pArvore As VBLibrary.VB6TreeView, ByVal pNo As VBLibrary.VB6Node)
        pArvore.SelectedItem = pNo
        ' OnAfterSelect is protected on TreeView, so it is reached by reflection. With
        ' TreeViewAction.ByMouse it raises AfterSelect as a real click would, which runs the
        ' form's own node handler.
        GetType(TreeView).GetMethod("OnAfterSelect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pArvore, {New TreeViewEventArgs(pArvore.SelectedNode, TreeViewAction.ByMouse)})
    End Sub

    Private Shared Function Relatorio() As String
        ' The file is read again on each call, so every assertion sees the latest report written
        ' to the temporary directory.
        Return IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "acdTabAvalClima.txt"))
    End Function

    <Fact>
    Public Sub TiposDeQuestoes_PeloMenu_SalvaEmColunasELivreEEdita()
        Limpa()
        Dim f As f77AvalClimaTpQuestao = Abre(Function(m) m.mnuCadAvalClimaOpc(0))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txTipoQuestao.Text = "1"
        f.txDenominacao.Text = "Concordância"
        ' opResposta(0) saves answer kind 0 (columns) and opResposta(1) kind 1 (free text), as the
        ' type rows checked below show.
        f.opResposta(0).Value = True
        For Each sTitulo In {"Concordo", "Discordo"}
            f.txTitulo.Text = sTitulo
            ' Each click appends the typed title as the next column, so the two titles get orders
            ' 1 and 2.
            f.cmdIncluiTitulo.PerformClick()
        Next
        ClicaBotao(f.CRTBAR1, "SALVA")
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txTipoQuestao.Text = "2"
        f.txDenominacao.Text = "Livre"
        f.opResposta(1).Value = True
        ClicaBotao(f.CRTBAR1, "SALVA")

        ' The first type, clicked in the list, gets a third column.
        ClicaLinha(f.grTipos, 1)
        f.txTitulo.Text = "Neutro"
        f.cmdIncluiTitulo.PerformClick()
        ' Saving the clicked type with a third title raises its column count from 2 to 3. Neutro
        ' is stored with order 3, after Discordo, by order of addition.
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' Row 2 of the list holds the second type saved.
        Assert.Equal("Livre", f.grTipos.TextMatrix(2, 1))
        Assert.Equal("1:0:3|2:1:1", Valor("SELECT GROUP_CONCAT(CONCAT_WS(':', etqTipoQuestao, etqTipoResposta, etqNroColunas) SEPARATOR '|') FROM AVD_AVALCLIMA_TPQUESTAO"))
        Assert.Equal("Concordo|Discordo|Neutro", Valor("SELECT GROUP_CONCAT(etcTituloColuna ORDER BY etcNroOrdem SEPARATOR '|') FROM AVD_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao = 1"))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TiposDeQuestoes_SemTitulosOuEmUso_Recusados()
        Questoes()
        Dim f As f77AvalClimaTpQuestao = Abre(Function(m) m.mnuCadAvalClimaOpc(0))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txTipoQuestao.Text = "3"
        f.txDenominacao.Text = "Escala"
        f.opResposta(0).Value = True
        ' Type 3 is in columns but has no titles, so saving is refused with the first expected
        ' message.
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' CANCELA drops the refused inclusion, so the next row click selects an existing type.
        ClicaBotao(f.CRTBAR1, "CANCELA")
        ' Row 2 is type 2, which question 2 uses, so its exclusion is refused and the table keeps
        ' both types.
        ClicaLinha(f.grTipos, 2)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"Informe os títulos das colunas de resposta!", "O registro não pode ser excluído: está sendo utilizado em Cadastro de Questões."}, Dialogos.Mensagens)
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM AVD_AVALCLIMA_TPQUESTAO")))
    End Sub

    <Fact>
    Public Sub GruposDeQuestoes_PeloMenu_IncluiEditaEExclui()
        Limpa()
        Dim f As f77AvalClimaGrpQuestao = Abre(Function(m) m.mnuCadAvalClimaOpc(1))
        For Each vGrupo In {({"AMB", "Ambiente"}), ({"LID", "Liderança"}), ({"REM", "Remuneração"})}
            ClicaBotao(f.CRTBAR1, "INCLUI")
            f.txCodGrupo.Text = vGrupo(0)
            f.txDenominacao.Text = vGrupo(1)
            ClicaBotao(f.CRTBAR1, "SALVA")
        Next
        ' Clicking a row makes it editable at once. The new name is saved over LID without any
        ' EDITA click.
        ClicaLinha(f.grGrupos, 2)
        f.txDenominacao.Text = "Liderança e gestão"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ClicaLinha(f.grGrupos, 3)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal("AMB:Ambiente|LID:Liderança e gestão", Valor("SELECT GROUP_CONCAT(CONCAT_WS(':', egrCodGrupo, egrDenominacao) ORDER BY egrCodGrupo SEPARATOR '|') FROM AVD_QUESTAOAVAL_GRUPO"))
        ' After the exclusion, row 3 of the grid is left empty rather than keeping REM.
        Assert.Equal("", f.grGrupos.TextMatrix(3, 0))
        Assert.Equal({"Confirma a exclusão do registro?"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub GruposDeQuestoes_SemCodigoOuComQuestoes_Recusados()
        Questoes()
        Dim f As f77AvalClimaGrpQuestao = Abre(Function(m) m.mnuCadAvalClimaOpc(1))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        ' The group code is left blank, which produces the required-field message.
        f.txDenominacao.Text = "Sem código"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ClicaBotao(f.CRTBAR1, "CANCELA")
        ' Row 1 is AMB, which both questions use, so the exclusion is refused without a
        ' confirmation.
        ClicaLinha(f.grGrupos, 1)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"Campo de preenchimento obrigatório.", "O grupo possui questões cadastradas e não pode ser excluído!"}, Dialogos.Mensagens)
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_QUESTAOAVAL_GRUPO")))
    End Sub

    <Fact>
    Public Sub Questoes_PeloMenu_NumeradasEEditadas()
        Questoes()
        ' Only the questions are removed. The types and group AMB stay, so the form numbers new
        ' questions from 1.
        Executa("DELETE FROM AVD_AVALCLIMA_QUESTAO")
        Executa("INSERT INTO AVD_QUESTAOAVAL_GRUPO VALUES ('LID', 'Liderança')")
        Dim f As f77AvalClimaQuestoes = Abre(Function(m) m.mnuCadAvalClimaOpc(2))
        For Each sTexto In {"Gosta do ambiente?", "O que mudaria?"}
            ClicaBotao(f.CRTBAR1, "INCLUI")
            ' Index 0 is AMB and index 1 is LID, as the saved group codes below show.
            f.cbGrupo.ListIndex = 0
            ' The text starting with "G" takes index 0, type 1 Concordância. The other text takes
            ' index 1, type 2 Livre.
            f.cbTipoQuestao.ListIndex = If(sTexto.StartsWith("G"), 0, 1)
            f.txTexto.Text = sTexto
            ClicaBotao(f.CRTBAR1, "SALVA")
        Next
        ClicaLinha(f.grQuestoes, 1)
        Assert.Equal("1 - Concordância", f.cbTipoQuestao.Text)
        f.cbGrupo.ListIndex = 1
        f.txTexto.Text = "Confia no seu gestor?"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' No code is typed, yet the questions are stored as 1 and 2 in saving order. Question 1
        ' keeps its type while taking the new group and text.
        Assert.Equal("1:1:LID:Confia no seu gestor?|2:2:AMB:O que mudaria?", Valor("SELECT GROUP_CONCAT(CONCAT_WS(':', eqsCodQuestao, eqsTipoQuestao, eqsCodGrupo, eqsTexto) ORDER BY eqsCodQuestao SEPARATOR '|') FROM AVD_AVALCLIMA_QUESTAO"))
        ' After the edit, question 1, now in Liderança, appears in row 2 of the list.
        Assert.Equal("1:Liderança", f.grQuestoes.TextMatrix(2, 0) & ":" & f.grQuestoes.TextMatrix(2, 1))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub Questoes_SemGrupoOuNaFicha_Recusadas()
        Pesquisa()
        Dim f As f77AvalClimaQuestoes = Abre(Function(m) m.mnuCadAvalClimaOpc(2))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        ' No group is chosen, which produces the required-field message.
        f.cbTipoQuestao.ListIndex = 0
        f.txTexto.Text = "Sem grupo"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ClicaBotao(f.CRTBAR1, "CANCELA")
        ' Both questions are on sheet F1, so whichever question row 2 holds is refused as in use.
        ClicaLinha(f.grQuestoes, 2)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"Campo de preenchimento obrigatório.", "O registro não pode ser excluído: está sendo utilizado em Ficha de Pesquisa."}, Dialogos.Mensagens)
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM AVD_AVALCLIMA_QUESTAO")))
    End Sub

    <Fact>
    Public Sub FichaDePesquisa_PeloMenu_MontaEDepoisTiraUmaQuestao()
        Questoes()
        Dim f As f77AvalClimaFichaHeader = Abre(Function(m) m.mnuCadAvalClimaOpc(4))
        For Each sFicha In {"F1", "F2"}
            ClicaBotao(f.CRTBAR1, "INCLUI")
            f.txCodFicha.Text = sFicha
            f.txDenominacao.Text = "Clima " & sFicha
            ' The loop runs i = 1, then 0, so the list's second question is added first. Question
            ' 2 gets order 1 and question 1 order 2 on each sheet.
            For i = 1 To 0 Step -1
                f.lstQuestoes.ListIndex = i
                f.cmdInclui.PerformClick()
            Next
            ClicaBotao(f.CRTBAR1, "SALVA")
        Next
        Assert.Equal("F1:2:1|F1:1:2|F2:2:1|F2:1:2", Valor("SELECT GROUP_CONCAT(CONCAT_WS(':', efdCodFicha, efdCodQuestao, efdOrdemQuestao) ORDER BY efdCodFicha, efdOrdemQuestao SEPARATOR '|') FROM AVD_AVALCLIMA_FICHADET"))

        ' Question 2 leaves sheet F1, and with it the answers given to it.
        Executa("INSERT INTO AVD_AVALCLIMA_INDIV (einCodEmpresa, einPesquisa, einCodAvalClima, einCodFicha, einNroFicha, einCodQuestao) VALUES ('001', 'R1', 'P1', 'F1', 1, 1), ('001', 'R1', 'P1', 'F1', 1, 2)")
        ClicaLinha(f.grFichas, 1)
        ' Index 0 of the sheet list is the first question on it, question 2. Removing it leaves
        ' question 1, renumbered to order 1.
        f.lstFicha.ListIndex = 0
        f.cmdRemove.PerformClick()
        ' Unchecking the box is shown as Não in column 2 of the sheet list.
        f.chkHabilitada.Value = 0
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("1:1", Valor("SELECT GROUP_CONCAT(CONCAT_WS(':', efdCodQuestao, efdOrdemQuestao)) FROM AVD_AVALCLIMA_FICHADET WHERE efdCodFicha = 'F1'"))
        ' R1's answer to the removed question is gone and only the answer to question 1 remains.
        Assert.Equal("1", CStr(Valor("SELECT GROUP_CONCAT(einCodQuestao) FROM AVD_AVALCLIMA_INDIV")))
        Assert.Equal("Não", f.grFichas.TextMatrix(1, 2))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub FichaDePesquisa_SemQuestoesOuRespondida_Recusada()
        Pesquisa()
        Dim f As f77AvalClimaFichaHeader = Abre(Function(m) m.mnuCadAvalClimaOpc(4))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txCodFicha.Text = "F2"
        f.txDenominacao.Text = "Vazia"
        ' A sheet saved with no questions is refused with the first expected message.
        ClicaBotao(f.CRTBAR1, "SALVA")
        ClicaBotao(f.CRTBAR1, "CANCELA")
        ' Row 1 is F1, which has the answers written by Pesquisa, so it cannot be excluded.
        ClicaLinha(f.grFichas, 1)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"Inclua as questões da ficha!", "A ficha possui respostas e não pode ser excluída!"}, Dialogos.Mensagens)
        Assert.Equal("F1", Valor("SELECT GROUP_CONCAT(efhCodFicha) FROM AVD_AVALCLIMA_FICHAHDR"))
    End Sub

    <Fact>
    Public Sub ControleDePesquisas_PeloMenu_SoUmaAtiva()
        Questoes()
        ' F2 has NULL in the third column where F1 has 0. Both sheets are still offered to the
        ' survey picker.
        Executa("INSERT INTO AVD_AVALCLIMA_FICHAHDR VALUES ('F1', 'Clima 2026', 0), ('F2', 'Clima 2027', NULL)")
        Dim f As f77AvalClimaCtrlPesquisa = Abre(Function(m) m.mnuCadAvalClimaOpc(6))
        For Each vPesquisa In {({"P1", "F1", "10032026"}), ({"P2", "F2", "10032027"})}
            ClicaBotao(f.CRTBAR1, "INCLUI")
            f.txCodPesquisa.Text = vPesquisa(0)
            f.txDescricao.Text = "Pesquisa " & vPesquisa(0)
            ' The sheet code is queued as the user's choice, so the picker that cmdPlst(1) opens
            ' returns it.
            Usuario.Escolhera(vPesquisa(1))
            f.cmdPlst(1).PerformClick()
            ' The date is typed as bare digits ddmmyyyy. 10032026 is shown as 10/03/2026 and
            ' stored as 2026-03-10.
            f.txeDataRegistro.Text = vPesquisa(2)
            f.opPesqHabilitada(0).Value = True
            f.opSitPesquisa(0).Value = True
            ClicaBotao(f.CRTBAR1, "SALVA")
        Next
        ' The newer survey, saved active, leaves the first one inactive and closed.
        Assert.Equal("P2:Pesquisa P2:F2:Clima 2027:10/03/2027:Sim:Aberta", String.Join(":", Enumerable.Range(0, 7).Select(Function(c) f.grPesqCtrl.TextMatrix(1, c))))
        ' P2 fills row 1. P1 moves to row 2, now inactive and closed.
        Assert.Equal("P1:Pesquisa P1:F1:Clima 2026:10/03/2026:Não:Encerrada", String.Join(":", Enumerable.Range(0, 7).Select(Function(c) f.grPesqCtrl.TextMatrix(2, c))))

        ' A survey clicked in the list is edited; the sheet stays.
        Assert.True(Mostra(f.grPesqCtrl))
        ClicaLinha(f.grPesqCtrl, 2)
        ' Clicking row 2 loads P1 together with its sheet's name.
        Assert.Equal("Clima 2026", f.lblFicha.Caption)
        f.txDescricao.Text = "Pesquisa de 2026"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' P1 keeps Situacao 2 and Habilitado 1, shown as Encerrada and Não, while only its
        ' description changes. P2 keeps 1 and 0.
        Assert.Equal("P1:F1:Pesquisa de 2026:2:1:2026-03-10|P2:F2:Pesquisa P2:1:0:2027-03-10", Valor("SELECT GROUP_CONCAT(CONCAT_WS(':', CodPesquisa, CodFicha, DenPesquisa, Situacao, Habilitado, DataRegistro) ORDER BY CodPesquisa SEPARATOR '|') FROM AVD_AVALCLIMA_CONTROLE"))
        Assert.Equal("Pesquisa de 2026", f.grPesqCtrl.TextMatrix(2, 1))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub ControleDePesquisas_ExcluiSoSemRespostas()
        Pesquisa()
        ' P0 is closed and inactive and has no answers, because every answer belongs to P1.
        Executa("INSERT INTO AVD_AVALCLIMA_CONTROLE VALUES ('001', 'P0', 'F1', 'Pesquisa 2025', 2, 1, '2025-03-10')")
        Dim f As f77AvalClimaCtrlPesquisa = Abre(Function(m) m.mnuCadAvalClimaOpc(6))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txCodPesquisa.Text = "P3"
        f.txDescricao.Text = "Sem situação"
        f.txCodFicha.Text = "F1"
        f.txeDataRegistro.Text = "10032026"
        ' Neither active option was set, so this save is refused with the first expected message.
        ClicaBotao(f.CRTBAR1, "SALVA")
        ClicaBotao(f.CRTBAR1, "CANCELA")
        ClicaLinha(f.grPesqCtrl, 1)
        ' Row 1 is P1, whose answers are in AVD_AVALCLIMA_INDIV. It is refused before any
        ' confirmation is asked, which is why only one Yes is queued.
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ClicaLinha(f.grPesqCtrl, 2)
        Dialogos.Responde(DialogResult.Yes)
        ' Row 2 is P0, deleted once the queued Yes answers the confirmation.
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"Informe se a pesquisa está ativa!", "O registro não pode ser excluído: está sendo utilizado em Tabulação Individual.", "Confirma a exclusão do registro?"}, Dialogos.Mensagens)
        Assert.Equal("P1", Valor("SELECT GROUP_CONCAT(CodPesquisa) FROM AVD_AVALCLIMA_CONTROLE"))
        Assert.Equal("", f.grPesqCtrl.TextMatrix(2, 0))
    End Sub

    <Fact>
    Public Sub Tabulacao_PeloMenu_TabulaAEmpresaEImprime()
        Pesquisa()
        Dim f As f77AvalClimaFichaTabulacao = Abre(Function(m) m.mnuOpcRel(4))
        ' The label already names the active survey when the form opens.
        Assert.Equal("Pesquisa: P1 - Pesquisa 2026", f.lblPesquisa.Caption)
        ' Selecting every person type is needed, since tabulating with none selected is refused.
        f.cmdSelTodos.PerformClick()
        ' Of four sheets, 2 chose Concordo (50%), 1 Discordo (25%) and 1 none (N/R, 25%). The
        ' question 2 texts carry frequency 0 and their text.
        f.cmdTabula.PerformClick()
        ' Four sheets: question 1 in its columns, N/R for the one left blank; question 2 in texts.
        Assert.Equal("0:Concordo:2:50.00:|0:Neutro:0:0.00:|0:Discordo:1:25.00:|0:N/R:1:25.00:|0::0:0.00:Mais treinamento|0::0:0.00:Nada|0::0:0.00:Horários", Linhas("etiCodRelatorio = 'PESQCLIM' AND etiTipoQuebraRelatorio = 1"))
        ' Column lines read frequency - percent - title with a comma decimal. Free-text answers
        ' appear only as numbers 1, 2 and 3.
        Assert.Equal({"Questões Tabuladas", "Gosta do ambiente?", "2 -  50,00 - Concordo", "0 -   0,00 - Neutro", "1 -  25,00 - Discordo", "1 -  25,00 - N/R", "O que mudaria?", "1", "2", "3"},
                     f.TVQuestoes.Nodes.Cast(Of VBLibrary.VB6Node).Select(Function(n) n.Text.TrimEnd()).ToArray())
        ' Nodes is 1-based here: node 8 is "1", the first free-text answer, whose text fills
        ' txValorL.
        ClicaNo(f.TVQuestoes, f.TVQuestoes.Nodes(8))
        Assert.Equal("Mais treinamento", f.txValorL.Text)
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        Assert.Contains("Relatório: acdTabAvalClima", Relatorio())
        ' The report's selection is limited to this station's rows of the tabulation table.
        Assert.Contains("Seleção: {AVD_AVALCLIMA_TABIMP.etiNroEstacao} = " & HSIS.NroEstacao, Relatorio())
        Assert.Contains("Fórmula 2: Pesquisa= 'Pesquisa: P1 - Pesquisa 2026    Ficha: F1 - Clima 2026'", Relatorio())
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub Tabulacao_SemTextoLivre_UltimaQuestaoComSeuNR()
        Pesquisa()
        Executa("DELETE FROM AVD_AVALCLIMA_INDIV WHERE einCodQuestao = 2")     ' R1 to R3 remain
        ' A third question in columns, which only R1 answered, is the last one tabulated.
        Executa("INSERT INTO AVD_AVALCLIMA_QUESTAO VALUES (3, 1, 'Indicaria a empresa?', '', 'AMB')")
        Executa("INSERT INTO AVD_AVALCLIMA_FICHADET VALUES ('F1', 3, 3)")
        Executa("INSERT INTO AVD_AVALCLIMA_INDIV (einCodEmpresa, einPesquisa, einCodAvalClima, einCodFicha, einNroFicha, einCodQuestao, einColunaResposta, einNroFilial, einCodLotacao, einTipoPessoa) VALUES ('001', 'R1', 'P1', 'F1', 1, 3, 1, 1, '1', '01')")
        Dim f As f77AvalClimaFichaTabulacao = Abre(Function(m) m.mnuOpcRel(4))
        f.cmdSelTodos.PerformClick()
        f.cmdTabula.PerformClick()
        ' Three sheets remain (R1, R2, R3), and only R1 answered the third question. Concordo is
        ' 1/3 = 33.33 and N/R 2/3 = 66.67. The third question is stored as number 2.
        Assert.Equal("0:Concordo:1:33.33:|0:Neutro:0:0.00:|0:Discordo:0:0.00:|0:N/R:2:66.67:", Linhas("etiTipoQuebraRelatorio = 1 AND etiNroQuestao = 2"))
        ' The last tree node is the N/R line of the last question tabulated.
        Assert.Equal("2 -  66,67 - N/R", f.TVQuestoes.Nodes.Cast(Of VBLibrary.VB6Node).Last().Text.TrimEnd())
    End Sub

    <Fact>
    Public Sub Tabulacao_QuebraPorFilialDaEmpresa_SoParaORelatorio()
        Pesquisa()
        Dim f As f77AvalClimaFichaTabulacao = Abre(Function(m) m.mnuOpcRel(4))
        ' The report file is deleted first, so finding it below proves this tabulation wrote it
        ' without any IMPRIME click.
        IO.File.Delete(IO.Path.Combine(HSIS.DiretorioTemp, "acdTabAvalClima.txt"))
        f.cmdSelTodos.PerformClick()
        f.opRes(1).Value = True
        f.cmdTabula.PerformClick()
        ' Percentages count each filial's own sheets. Filial 1 has R1 Concordo and R2 Discordo,
        ' 50% each. Filial 2 has R3 Concordo and R4 N/R, 50% each.
        Assert.Equal("1:Concordo:1:50.00:|1:Neutro:0:0.00:|1:Discordo:1:50.00:|1:N/R:0:0.00:|1::0:0.00:Mais treinamento|1::0:0.00:Nada|" &
                     "2:Concordo:1:50.00:|2:Neutro:0:0.00:|2:Discordo:0:0.00:|2:N/R:1:50.00:|2::0:0.00:Horários", Linhas("etiTipoQuebraRelatorio = 2"))
        ' With a break by filial the tree stays empty and the single message explains why. Only
        ' the report shows the result.
        Assert.Equal(0, f.TVQuestoes.Nodes.Count)
        Assert.StartsWith("A opção de tabulação escolhida pode envolver mais de uma estrutura", Dialogos.Mensagens.Single())
        Assert.Contains("Relatório: acdTabAvalClima", Relatorio())
    End Sub

    <Fact>
    Public Sub Tabulacao_LotacaoEspecificaETipoDePessoa()
        Pesquisa()
        ' R5 answers in filial 2, lotação 2, column 3, but the update below gives it type 01.
        Responde("R5", 5, 2, 3, Nothing)
        Executa("UPDATE AVD_AVALCLIMA_INDIV SET einTipoPessoa = '01' WHERE einPesquisa = 'R5'")
        Dim f As f77AvalClimaFichaTabulacao = Abre(Function(m) m.mnuOpcRel(4))
        f.cbFilial.ListIndex = 1
        Usuario.Escolhera("2")
        ' Choosing a lotação switches both option groups to their third choice, as the next two
        ' assertions show.
        f.cmdPlst(0).PerformClick()
        Assert.True(f.optOpc(2).Value)
        Assert.True(f.opRes(2).Value)
        ' Item 1 of the list is type 02, so R5 (type 01) is left out. R3 Concordo and R4 N/R give
        ' 50% each.
        f.lstTpPes.Selected(1) = True
        f.cmdTabula.PerformClick()
        ' Only the type 02 sheets of filial 2, lotação 2 (R3 and R4), not R5.
        Assert.Equal("2:Concordo:1:50.00:|2:Neutro:0:0.00:|2:Discordo:0:0.00:|2:N/R:1:50.00:|2::0:0.00:Horários", Linhas("etiTipoQuebraRelatorio = 3 AND etiCodLotacao = '2'"))
        Assert.Equal("1 -  50,00 - Concordo", f.TVQuestoes.Nodes(3).Text.TrimEnd())
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub Tabulacao_SemTipoDePessoaOuSemPesquisaAtiva_Recusada()
        Pesquisa()
        Dim f As f77AvalClimaFichaTabulacao = Abre(Function(m) m.mnuOpcRel(4))
        ' No person type is selected, so nothing is tabulated.
        f.cmdTabula.PerformClick()
        Assert.Equal({"Selecione ao menos um tipo de pessoa."}, Dialogos.Mensagens)
        ' The form is closed with SAI, as a user would close it, before it is opened again.
        ClicaBotao(f.CRTBAR1, "SAI")
        ' Every survey is marked Habilitado 1, which leaves none active.
        Executa("UPDATE AVD_AVALCLIMA_CONTROLE SET Habilitado = 1")
        f = Abre(Function(m) m.mnuOpcRel(4))
        f.cmdSelTodos.PerformClick()
        f.cmdTabula.PerformClick()
        Assert.Equal({"Não há pesquisa de clima ativa no Controle de Pesquisas de Clima!", "Não há pesquisa de clima ativa no Controle de Pesquisas de Clima!"}, Dialogos.Mensagens)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_AVALCLIMA_TABIMP WHERE etiCodRelatorio = 'PESQCLIM'")))
    End Sub
End Class
