''' <summary>The management-sheet jobs of customers CST0027/CST0109: model sheets, their tabulation and report.</summary>
Public Class GestaoTests
    Implements IDisposable

    ''' <summary>
    ''' No constructor prepares state here. Each test starts the main window through `Inicia`, and
    ''' only child windows are closed afterwards.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Programa.FechaFilhas()
    End Sub

    ''' <summary>The main window for the customer, without the start's own messages.</summary>
    Private Shared Function Inicia(Optional ByVal pCliente As String = "CST0027") As MDIAvalDesemp
        Dim oMDI = Programa.Inicia(False, pCliente)
        ' Messages from the start-up are cleared, so later assertions on `Dialogos.Mensagens` see
        ' only what the test's own steps produced.
        Dialogos.Mensagens.Clear()
        Return oMDI
    End Function

    ''' <summary>Edition 2091 open today; goals 1 and 2 of filial 1, lotação 1.</summary>
    Private Shared Sub PreparaEdicao()
        ' REPLACE rewrites the edition row on every run. Its dates run from yesterday to tomorrow,
        ' so today falls inside each period. One test moves the inclusion and revision ends to
        ' yesterday to get the opposite case.
        Executa("REPLACE INTO AVD_FICHA_GESTAO_PARAMETROS VALUES ('001', '2091', CURDATE() - INTERVAL 1 DAY, CURDATE() + INTERVAL 1 DAY, CURDATE() - INTERVAL 1 DAY, CURDATE() + INTERVAL 1 DAY, 5)")
        ' The goals are deleted before they are inserted, so reruns do not collide on the same
        ' keys.
        Executa("DELETE FROM AVD_META WHERE CodEmpresa = '001' AND NroFilial = 1 AND CodLotacao = '1'")
        Executa("INSERT INTO AVD_META (CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta, Denominacao) VALUES ('001', 1, '001', '1', 1, 'Vendas'), ('001', 1, '001', '1', 2, 'Custos')")
    End Sub

    ''' <summary>Employees 9501 and 9503 (filial 1, lotação 1) under supervisor 9502, evaluator 951;
    ''' the edition-2091 sheets hold goals 1 (60) and 2 (40) and competencies 941 and 942, not yet graded.</summary>
    Private Shared Sub PreparaColaboradores()
        PreparaEdicao()
        Executa("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa IN (9501, 9502, 9503)")
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao) VALUES (9501, '001', 1, 9501, 'Ana Gestão', '1'), (9502, '001', 1, 9502, 'Bruno Chefe', '1'), (9503, '001', 1, 9503, 'Carla Dias', '1')")
        Executa("DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa IN (9501, 9502, 9503)")
        Executa("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuCodPessoaSuperv, pfuCodLotacao) VALUES (9501, 9502, '1'), (9503, 9502, '1')")
        ' The delete also removes any evaluator already linked to person 9502. This leaves 951 as
        ' the only evaluator for that supervisor, which the supervisor tests depend on.
        Executa("DELETE FROM AVD_AVALIADOR WHERE CodAvaliador IN (951, 952) OR CodPessoa = 9502")
        Executa("INSERT INTO AVD_AVALIADOR VALUES (951, 'Bruno Chefe', 9502), (952, 'Diana Externa', 0)")
        ' The whole goal-sheet table is emptied, not just this edition. The weight tests can then
        ' assert on every row in the table.
        Executa("DELETE FROM AVD_FICHA_GESTAO_CORPO_META")
        Executa("INSERT INTO AVD_FICHA_GESTAO_CORPO_META (Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta, Peso) VALUES ('2091', '001', 1, '001', '1', 1, 60), ('2091', '001', 1, '001', '1', 2, 40)")
        Executa("REPLACE INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (941, 'Liderança'), (942, 'Negociação'), (943, 'Foco')")
        Executa("DELETE FROM AVD_FICHA_GESTAO_CORPO_COMP WHERE Edicao = '2091'")
        Executa("INSERT INTO AVD_FICHA_GESTAO_CORPO_COMP VALUES ('2091', '001', 0, '001', 'XXXXXXXXXXXXXXXXX', 941), ('2091', '001', 0, '001', 'XXXXXXXXXXXXXXXXX', 942)")
        ' The tabulation and development-plan tables start empty, so every grade, comment or plan
        ' item a test finds was written by that test.
        LimpaTabelas("AVD_FICHA_GESTAO_TAB_META", "AVD_FICHA_GESTAO_TAB_COMP", "AVD_FICHA_GESTAO_PDI_DET", "AVD_FICHA_GESTAO_PDI_COM")
    End Sub

    ''' <summary>Opens Tabulação de Gestão on edition 2091 with the employee of that number.</summary>
    Private Shared Function AbreTabulacao(ByVal pMatricula As String) As f77TabulacaoGestao
        Dim oMDI = Inicia()
        Dim f As f77TabulacaoGestao = Programa.Abre(oMDI.mnuAvalOpc(7))
        ' The edition is filled before the employee is typed. Changing the edition afterwards
        ' clears the employee, as one test below shows.
        f.txtEdicao.Text = "2091"
        Usuario.Digita(f.CRMATR1, "txMatricula", pMatricula)
        Return f
    End Function

    Private Shared Sub ClicaDuplo(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pLinha As Integer)
        ' The handler reads the grid's current `Row`, so it is set before the event is raised.
        pGrade.Row = pLinha
        ' `OnDoubleClick` is protected on `Control`, so reflection is used to raise the
        ' double-click as if the user had done it.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pGrade, {EventArgs.Empty})
    End Sub

    Private Shared Function Linha(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pCodigo As String) As Integer
        ' Rows 1 to Rows−1 are searched, which skips header row 0. With `Rows` = 3, `Range(1, 2)`
        ' checks rows 1 and 2. The match on column 0 is exact, and `First` throws if no row
        ' matches, failing the test.
        Return Enumerable.Range(1, pGrade.Rows - 1).First(Function(r) pGrade.TextMatrix(r, 0) = pCodigo)
    End Function

    Private Shared Sub Escolhe(ByVal pLista As VBLibrary.VB6ListBox, ByVal pCodigo As Integer)
        ' The item is found by its `ItemData` code rather than its position, and it is marked
        ' selected. `First` throws when no item carries the code.
        pLista.Selected(Enumerable.Range(0, pLista.ListCount).First(Function(i) pLista.ItemData(i) = pCodigo)) = True
    End Sub

    <Fact>
    Public Sub FichaModeloCompetencia_IncluiEdicaoComCompetencias()
        ' The edition's body is removed so that INCLUI creates it fresh. The REPLACE makes sure
        ' competencies 941 to 943 exist.
        Executa("DELETE FROM AVD_FICHA_GESTAO_CORPO_COMP WHERE Edicao = '2044'")
        Executa("REPLACE INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (941, 'Liderança'), (942, 'Negociação'), (943, 'Foco')")
        Dim oMDI = Inicia()
        Dim f As f77CadFichaGestaoCorpoCompetencia = Programa.Abre(oMDI.mnuFichaGestaoModeloOpcao(0))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txtEdicao.Text = "2044"
        ' List 0 with button 0 adds the chosen competency to the sheet. Competency 942 is left
        ' out, so the saved codes are 941 and 943.
        Escolhe(f.lstCampos(0), 941)
        f.cmdAdicionaOuRemove(0).PerformClick()
        Escolhe(f.lstCampos(0), 943)
        f.cmdAdicionaOuRemove(0).PerformClick()
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("941,943", Valor("SELECT GROUP_CONCAT(CodCompetencia ORDER BY CodCompetencia) FROM AVD_FICHA_GESTAO_CORPO_COMP WHERE Edicao = '2044' AND CodEmpresa = '001'"))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub FichaModeloCompetencia_TabuladaNaoSaiEEdicaoRepetidaRecusada()
        PreparaColaboradores()
        ' Employee 9501 already has a grade for 941 on this edition, which makes 941 impossible to
        ' remove from the sheet.
        Executa("INSERT INTO AVD_FICHA_GESTAO_TAB_COMP (CodPessoa, Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodCompetencia, CodAvaliador, NotaSemestral, NotaAnual) VALUES (9501, '2091', '001', 0, '001', 'XXXXXXXXXXXXXXXXX', 941, 951, 6, 9)")
        ' A second edition gives the grid another row to click before the edited one.
        Executa("REPLACE INTO AVD_FICHA_GESTAO_CORPO_COMP VALUES ('2090', '001', 0, '001', 'XXXXXXXXXXXXXXXXX', 943)")
        Dim oMDI = Inicia()
        Dim f As f77CadFichaGestaoCorpoCompetencia = Programa.Abre(oMDI.mnuFichaGestaoModeloOpcao(0))
        Assert.True(Mostra(f.grGrid))
        ClicaLinha(f.grGrid, Linha(f.grGrid, "2090"))     ' the user looks at 2090 first
        ClicaLinha(f.grGrid, Linha(f.grGrid, "2091"))
        ClicaBotao(f.CRTBAR1, "EDITA")
        ' List 1 with button 1 removes each competency from the sheet body.
        For Each iCodigo In {941, 942}
            Escolhe(f.lstCampos(1), iCodigo)
            f.cmdAdicionaOuRemove(1).PerformClick()
        Next
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' Removing 941 is refused because of its tabulated grade. Competency 942 has none and is
        ' removed, which leaves only 941 stored.
        Assert.Equal({"O registro não pode ser excluído: está sendo utilizado em Fichas Tabuladas - Competencia: 941."}, Dialogos.Mensagens)
        Assert.Equal("941", Valor("SELECT GROUP_CONCAT(CodCompetencia) FROM AVD_FICHA_GESTAO_CORPO_COMP WHERE Edicao = '2091'"))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txtEdicao.Text = "2091"
        ' Saving a new sheet under an edition that already exists is refused, and the count below
        ' stays at 1.
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Contains("Edição já cadastrada!", Dialogos.Mensagens)
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_GESTAO_CORPO_COMP WHERE Edicao = '2091'")))
    End Sub

    <Fact>
    Public Sub FichaModeloMeta_IncluiMetasComPesos()
        PreparaEdicao()
        Executa("DELETE FROM AVD_FICHA_GESTAO_CORPO_META")
        ' The 2090 sheet's goals can still be picked for 2091's.
        Executa("INSERT INTO AVD_FICHA_GESTAO_CORPO_META (Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta, Peso) VALUES ('2090', '001', 1, '001', '1', 1, 50), ('2090', '001', 1, '001', '1', 2, 50)")
        Dim oMDI = Inicia()
        Dim f As f77CadFichaGestaoCorpoMeta = Programa.Abre(oMDI.mnuFichaGestaoModeloOpcao(1))
        f.txtEdicao.Text = "2091"
        ' `Escolhera` sets the code the next picker returns. The two pickers fill filial 1 and
        ' lotação 1, matching the goals that `PreparaEdicao` inserts.
        Usuario.Escolhera("1")
        f.cmdPL1(0).PerformClick()
        Usuario.Escolhera("1")
        f.cmdPL1(1).PerformClick()
        ' Each pass includes one goal with its weight. The weights are 60 + 40 = 100, so the sheet
        ' totals 100 and can be left.
        For Each vMeta In {({"1", "60"}), ({"2", "40"})}
            ClicaBotao(f.CRTBAR1, "INCLUI")
            Usuario.Escolhera(vMeta(0))
            f.cmdPL1(2).PerformClick()
            f.mskDataIni.Text = "01/01/2091"
            f.mskDataFim.Text = "30/06/2091"
            f.txtPeso.Text = vMeta(1)
            f.txtIndicador.Text = "Meta " & vMeta(0)
            ClicaBotao(f.CRTBAR1, "SALVA")
        Next
        Assert.Equal({"2"}, Usuario.Listados)   ' goal 1 is already on 2091's sheet
        ' The filter on the end date checks that the typed end date was stored as a date value.
        Assert.Equal("1:60,2:40", Valor("SELECT GROUP_CONCAT(CodMeta, ':', Peso ORDER BY CodMeta) FROM AVD_FICHA_GESTAO_CORPO_META WHERE Edicao = '2091' AND NroFilial = 1 AND CodLotacao = '1' AND DataFinal = '2091-06-30'"))
        Assert.True(Mostra(f.grGrid))
        ' Leaving succeeds here because the weights sum to 100. In the next test a total of 90
        ' keeps the window open.
        ClicaBotao(f.CRTBAR1, "SAI")
        Assert.True(f.IsDisposed)
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub FichaModeloMeta_CriticasEPesosForaDe100()
        PreparaColaboradores()
        ' With goal 2 removed, the sheet keeps goal 1 at weight 60. The weights below are added to
        ' that 60.
        Executa("DELETE FROM AVD_FICHA_GESTAO_CORPO_META WHERE CodMeta = 2")
        Dim oMDI = Inicia()
        Dim f As f77CadFichaGestaoCorpoMeta = Programa.Abre(oMDI.mnuFichaGestaoModeloOpcao(1))
        f.txtEdicao.Text = "2091"
        ClicaBotao(f.CRTBAR1, "INCLUI")
        Usuario.Escolhera("1")
        f.cmdPL1(0).PerformClick()
        Usuario.Escolhera("1")
        f.cmdPL1(1).PerformClick()
        ' The second INCLUI clears the filial and lotação picked above, so the next save lacks a
        ' filial.
        ClicaBotao(f.CRTBAR1, "INCLUI")
        ClicaBotao(f.CRTBAR1, "SALVA")
        Usuario.Escolhera("2")
        f.cmdPL1(2).PerformClick()
        f.mskDataIni.Text = "01/07/2091"
        f.mskDataFim.Text = "30/06/2091"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' The failed saves above produce these three messages, compared in this exact order.
        Assert.Equal({"Informe a filial.", "Selecione uma Meta.", "A data inicial não pode ser maior que a data final."}, Dialogos.Mensagens)
        f.mskDataIni.Text = "01/01/2091"
        ' With the dates in order and weight 30, the save passes, and goal 2 at 30 joins goal 1 at
        ' 60.
        f.txtPeso.Text = "30"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ClicaBotao(f.CRTBAR1, "SAI")
        ' 60 + 30 = 90, not 100, so SAI is refused and the window stays open with the weight
        ' message.
        Assert.False(f.IsDisposed)
        Assert.Contains("A somatória dos pesos das metas devem ser de 100%", Dialogos.Mensagens)
        ClicaLinha(f.grGrid, 1)
        ' The Yes answer is queued before EXCLUI because the deletion asks for confirmation.
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ' Only goal 2 at 30 remains, which shows that grid row 1 held goal 1.
        Assert.Equal("2:30", Valor("SELECT GROUP_CONCAT(CodMeta, ':', Peso) FROM AVD_FICHA_GESTAO_CORPO_META"))
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        ' With goal 2 alone at 100, the total is 100, so the save and the exit below both pass.
        ' The start date stored earlier is kept.
        f.txtPeso.Text = "100"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("2:100:2091-01-01", Valor("SELECT CONCAT(CodMeta, ':', Peso, ':', DataInicial) FROM AVD_FICHA_GESTAO_CORPO_META"))
        ClicaBotao(f.CRTBAR1, "SAI")
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub TabulacaoGestao_ColaboradorTrazOSupervisorComoAvaliador()
        PreparaColaboradores()
        Dim f = AbreTabulacao("9501")
        ' Employee 9501's supervisor is person 9502, who is evaluator 951. The evaluator's code
        ' and name are filled, the supervisor box is checked and the goals button is enabled.
        Assert.Equal("951", f.txtCodAvaliador.Text)
        Assert.Equal("Bruno Chefe", f.lblNomAvaliador.Caption)
        Assert.Equal(VBLibrary.VBRUN.CheckBoxConstants.vbChecked, f.chkSupervisor.Value)
        Assert.True(f.cmdCorpo(0).Enabled)
        f.cmdCorpo(0).PerformClick()
        Dim fMeta = Aberto(Of f77TabulacaoGestaoMeta)()
        Assert.Equal("2091", fMeta.txtEdicao.Text)
        Assert.Equal("Ana Gestão", fMeta.lblNome.Caption)
        ' Grid rows follow goal order after the header, so row 2 column 1 shows goal 2's name.
        Assert.Equal("Custos", fMeta.grGrid.TextMatrix(2, 1))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TabulacaoGestao_SupervisorSemCadastroViraAvaliador()
        PreparaColaboradores()
        Executa("DELETE FROM AVD_AVALIADOR WHERE CodAvaliador = 951")
        ' Evaluator 951 is gone and no other evaluator is linked to person 9502, so the expected
        ' code is the current maximum plus one. For example, a maximum of 952 gives 953.
        Dim iNovo As Integer = CInt(Valor("SELECT MAX(CodAvaliador) + 1 FROM AVD_AVALIADOR"))
        Dim f = AbreTabulacao("9503")
        ' Opening the employee creates that evaluator for the supervisor, named after them, and
        ' fills its code.
        Assert.Equal(CStr(iNovo), f.txtCodAvaliador.Text)
        Assert.Equal("Bruno Chefe", Valor("SELECT NomeAvaliador FROM AVD_AVALIADOR WHERE CodPessoa = 9502 AND CodAvaliador = " & iNovo))
        Assert.True(f.cmdCorpo(1).Enabled)
    End Sub

    <Fact>
    Public Sub TabulacaoGestao_SemSupervisorEscolheAvaliadorEExigeEdicao()
        PreparaColaboradores()
        ' Without a supervisor no evaluator is found. The supervisor box and the goals button stay
        ' disabled until an evaluator is chosen by hand.
        Executa("UPDATE PESSOA_FUNC SET pfuCodPessoaSuperv = NULL WHERE pfuCodPessoa = 9503")
        Dim f = AbreTabulacao("9503")
        Assert.Equal("", f.txtCodAvaliador.Text)
        Assert.False(f.chkSupervisor.Enabled)
        Assert.False(f.cmdCorpo(0).Enabled)
        f.txtEdicao.Text = ""       ' another edition clears the employee, who is picked again
        Digita(f.CRMATR1, "txMatricula", "9503")
        f.cmdCadastroAvaliador.PerformClick()
        Dim fAval = Aberto(Of f77CadAvaliador)()
        ' The evaluator grid shows codes padded to four digits, so row lookup uses "0952" rather
        ' than "952".
        ClicaLinha(fAval.grGrid, Linha(fAval.grGrid, "0952"))
        ClicaBotao(fAval.CRTBAR1, "SELECT")
        Assert.Equal("Diana Externa", f.lblNomAvaliador.Caption)
        Assert.True(f.cmdCorpo(0).Enabled)
        f.cmdCorpo(0).PerformClick()
        ' An evaluator is now set but the edition is empty, so opening the goals gives only the
        ' edition message.
        Assert.Equal({"Informe a Edição da Ficha de Gestão"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TabulacaoMeta_SalvaNotasDaMeta()
        PreparaColaboradores()
        ' Employee 9503's grade for goal 2 must not appear in employee 9501's grid.
        Executa("INSERT INTO AVD_FICHA_GESTAO_TAB_META VALUES (9503, '2091', '001', 1, '001', '1', 2, 951, 9, 9)")
        Dim f = AbreTabulacao("9501")
        f.cmdCorpo(0).PerformClick()
        Dim fMeta = Aberto(Of f77TabulacaoGestaoMeta)()
        ' The grid has 3 rows: the header plus goals 1 and 2.
        Assert.Equal(3, fMeta.grGrid.Rows)
        Assert.True(Mostra(fMeta.grGrid))
        Assert.Equal("", fMeta.grGrid.TextMatrix(2, 2))    ' 9503's grade is not 9501's
        ' Double-clicking row 2 loads goal 2 into the grade fields.
        ClicaDuplo(fMeta.grGrid, 2)
        fMeta.txtNotaSemestral.Text = "7,5"
        fMeta.txtNotaAnual.Text = "8"
        ClicaBotao(fMeta.CRTBAR1, "SALVA")
        ' "7,5" is typed with a comma and stored as 7.5000. The evaluator saved is the one filled
        ' on opening.
        Assert.Equal("2:951:7.5000:8.0000", Valor("SELECT CONCAT(CodMeta, ':', CodAvaliador, ':', NotaSemestral, ':', NotaAnual) FROM AVD_FICHA_GESTAO_TAB_META WHERE CodPessoa = 9501 AND Edicao = '2091' AND NroFilial = 1 AND CodLotacao = '1'"))
        ' The grid shows the grade as it was typed, with its comma.
        Assert.Equal("7,5", fMeta.grGrid.TextMatrix(2, 2))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TabulacaoMeta_CriticaForaDoPeriodoEExclusoes()
        PreparaColaboradores()
        ' Moving the inclusion and revision ends to yesterday puts today outside the edition's
        ' period.
        Executa("UPDATE AVD_FICHA_GESTAO_PARAMETROS SET DataFimInclusao = CURDATE() - INTERVAL 1 DAY, DataFimRevisao = CURDATE() - INTERVAL 1 DAY WHERE Edicao = '2091'")
        Executa("INSERT INTO AVD_FICHA_GESTAO_TAB_META VALUES (9501, '2091', '001', 1, '001', '1', 1, 951, 5, 6), (9501, '2091', '001', 1, '001', '1', 2, 951, 7, 8), (9503, '2091', '001', 1, '001', '1', 2, 951, 9, 9)")
        Dim f = AbreTabulacao("9501")
        f.cmdCorpo(0).PerformClick()
        Dim fMeta = Aberto(Of f77TabulacaoGestaoMeta)()
        ClicaDuplo(fMeta.grGrid, 1)
        ' A non-numeric semester grade is reported as a missing grade, and the save stops there.
        fMeta.txtNotaSemestral.Text = "bom"
        ClicaBotao(fMeta.CRTBAR1, "SALVA")
        ' The answers are used in the order the deletion asks. OK closes the out-of-period
        ' warning, which does not stop the deletion, and Yes confirms it.
        Dialogos.Responde(DialogResult.OK, DialogResult.Yes)
        ClicaBotao(fMeta.CRTBAR1, "EXCLUI")
        Assert.Equal({"Informe a Nota Semestral da meta.", "O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", "Confirma a exclusão do registro?"}, Dialogos.Mensagens)
        ' Only goal 1, the row loaded by the double-click, is removed for employee 9501.
        Assert.Equal("2", Valor("SELECT GROUP_CONCAT(CodMeta) FROM AVD_FICHA_GESTAO_TAB_META WHERE CodPessoa = 9501"))
        ' With this box checked, the deletion removes every goal row of employee 9501, while
        ' employee 9503's row stays.
        fMeta.chkExcluiTabulacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked
        Dialogos.Responde(DialogResult.OK, DialogResult.Yes)
        ClicaBotao(fMeta.CRTBAR1, "EXCLUI")
        Assert.Equal("9503", Valor("SELECT GROUP_CONCAT(CodPessoa) FROM AVD_FICHA_GESTAO_TAB_META"))
    End Sub

    <Fact>
    Public Sub TabulacaoCompetencia_SalvaNotasEComentarios()
        PreparaColaboradores()
        ' Employee 9503's grade for 942 must not show in employee 9501's grid.
        Executa("INSERT INTO AVD_FICHA_GESTAO_TAB_COMP (CodPessoa, Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodCompetencia, CodAvaliador, NotaSemestral, NotaAnual) VALUES (9503, '2091', '001', 0, '001', 'XXXXXXXXXXXXXXXXX', 942, 951, 4, 4)")
        Dim f = AbreTabulacao("9501")
        f.cmdCorpo(1).PerformClick()
        Dim fComp = Aberto(Of f77TabulacaoGestaoCompetencia)()
        Assert.Equal("Negociação", fComp.grGrid.TextMatrix(2, 1))
        Assert.True(Mostra(fComp.grGrid))
        Assert.Equal("", fComp.grGrid.TextMatrix(2, 2))    ' 9503's grade is not 9501's
        ' Row 1 is competency 941. After saving, column 3 shows the annual grade 9.
        ClicaDuplo(fComp.grGrid, 1)
        fComp.txtNotaSemestral.Text = "6"
        fComp.txtNotaAnual.Text = "9"
        ClicaBotao(fComp.CRTBAR1, "SALVA")
        Assert.Equal("9", fComp.grGrid.TextMatrix(1, 3))
        ClicaDuplo(fComp.grGrid, 1)
        ' While the comment window is open, the competency window is disabled. It is enabled again
        ' once the comment window is left.
        fComp.cmdComentarios.PerformClick()
        Dim fCom = Aberto(Of f77TabulacaoGestaoCompCom)()
        Assert.False(fComp.Enabled)
        ' Comment box 0 is stored in `SemComAvaliado` and box 3 in `AnoComAvaliador`, as the query
        ' below reads them.
        fCom.txtComentario(0).Text = "Cresci no semestre"
        fCom.txtComentario(3).Text = "Bom ano"
        ClicaBotao(fCom.CRTBAR1, "SALVA")
        ClicaBotao(fCom.CRTBAR1, "SAI")
        Assert.True(fComp.Enabled)
        Assert.Equal("951:6.0000:9.0000:Cresci no semestre:Bom ano", Valor("SELECT CONCAT(CodAvaliador, ':', NotaSemestral, ':', NotaAnual, ':', SemComAvaliado, ':', AnoComAvaliador) FROM AVD_FICHA_GESTAO_TAB_COMP WHERE CodPessoa = 9501 AND Edicao = '2091' AND CodCompetencia = 941"))
        Assert.Empty(Dialogos.Mensagens)
        ' A comment the insert can't take shows its error and leaves the stored row as it was.
        ClicaDuplo(fComp.grGrid, 1)
        fComp.cmdComentarios.PerformClick()
        fCom = Aberto(Of f77TabulacaoGestaoCompCom)()
        fCom.txtComentario(3).Text = "Bom ano [revisar]"
        ClicaBotao(fCom.CRTBAR1, "SALVA")
        ' `Assert.Single` checks that exactly one message appeared; its text is not compared.
        Assert.Single(Dialogos.Mensagens)
        Assert.Equal("Cresci no semestre:Bom ano", Valor("SELECT CONCAT(SemComAvaliado, ':', AnoComAvaliador) FROM AVD_FICHA_GESTAO_TAB_COMP WHERE CodPessoa = 9501 AND CodCompetencia = 941"))
    End Sub

    <Fact>
    Public Sub TabulacaoCompetencia_NotaInvalidaEComentarioSemNota()
        PreparaColaboradores()
        Dim f = AbreTabulacao("9501")
        f.cmdCorpo(1).PerformClick()
        Dim fComp = Aberto(Of f77TabulacaoGestaoCompetencia)()
        ' Row 2 is competency 942. Saving with empty grades gives the invalid-grade message.
        ClicaDuplo(fComp.grGrid, 2)
        ClicaBotao(fComp.CRTBAR1, "SALVA")
        fComp.cmdComentarios.PerformClick()
        Dim fCom = Aberto(Of f77TabulacaoGestaoCompCom)()
        fCom.txtComentario(1).Text = "Ano bom"
        ' Saving a comment with no grades still writes the row, with zero grades. The field shows
        ' "0" and the stored annual grade is 0.0000 beside comment box 1.
        ClicaBotao(fCom.CRTBAR1, "SALVA")
        Assert.Equal("0", fComp.txtNotaSemestral.Text)
        Assert.Equal("0.0000:Ano bom", Valor("SELECT CONCAT(NotaAnual, ':', AnoComAvaliado) FROM AVD_FICHA_GESTAO_TAB_COMP WHERE CodPessoa = 9501 AND CodCompetencia = 942"))
        Dialogos.Responde(DialogResult.Yes)
        ' Deleting from the comment window removes employee 9501's whole grade row, so the count
        ' below is 0.
        ClicaBotao(fCom.CRTBAR1, "EXCLUI")
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_GESTAO_TAB_COMP WHERE CodPessoa = 9501")))
        Assert.Equal({"Informe uma nota válida!", "Confirma a exclusão do registro?"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub PlanoDeDesenvolvimento_SalvaItemEComentarios()
        PreparaColaboradores()
        Dim f = AbreTabulacao("9501")
        ' Button 2 opens the development plan. `CRTBAR1` handles the plan items and `CRTBAR2`
        ' handles the plan comments.
        f.cmdCorpo(2).PerformClick()
        Dim fPDI = Aberto(Of f77TabulacaoGestaoPDIDet)()
        ' Each pass includes one item. The codes follow the order of inclusion, so the first
        ' action gets code 1 and the second code 2.
        For Each sAcao In {"Curso de negociação", "Mentoria"}
            ClicaBotao(fPDI.CRTBAR1, "INCLUI")
            fPDI.txtTexto(0).Text = "Alta"
            fPDI.txtTexto(1).Text = sAcao
            fPDI.txtTexto(2).Text = "RH"
            fPDI.txtTexto(3).Text = "12/2091"
            ClicaBotao(fPDI.CRTBAR1, "SALVA")
        Next
        ClicaBotao(fPDI.CRTBAR2, "INCLUI")
        fPDI.txtComent(0).Text = "Quero liderar"
        fPDI.txtComent(5).Text = "Aprovado"
        ' Comment box 0 is stored in `SemComAvaliado` and box 5 in `AnoComComite`.
        ClicaBotao(fPDI.CRTBAR2, "SALVA")
        Assert.Equal("1:Curso de negociação,2:Mentoria", Valor("SELECT GROUP_CONCAT(CodPDI, ':', Acao ORDER BY CodPDI) FROM AVD_FICHA_GESTAO_PDI_DET WHERE CodPessoa = 9501 AND Edicao = '2091' AND Prioridade = 'Alta' AND Prazo = '12/2091'"))
        Assert.Equal("Quero liderar:Aprovado", Valor("SELECT CONCAT(SemComAvaliado, ':', AnoComComite) FROM AVD_FICHA_GESTAO_PDI_COM WHERE CodPessoa = 9501 AND Edicao = '2091'"))
        ' Column 2 of the grid holds the action, and row 2 holds the second item.
        Assert.Equal("Mentoria", fPDI.grGrid.TextMatrix(2, 2))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub PlanoDeDesenvolvimento_EditaEExcluiItemEComentarios()
        PreparaColaboradores()
        Executa("INSERT INTO AVD_FICHA_GESTAO_PDI_DET VALUES (9501, '2091', 1, 'Alta', 'Curso', 'RH', '06/2091'), (9501, '2091', 2, 'Baixa', 'Leitura', 'Gestor', '12/2091')")
        ' Only the first comment column is filled, so the edit below can be seen keeping it.
        Executa("INSERT INTO AVD_FICHA_GESTAO_PDI_COM (CodPessoa, Edicao, SemComAvaliado) VALUES (9501, '2091', 'Antes')")
        Dim f = AbreTabulacao("9501")
        f.cmdCorpo(2).PerformClick()
        Dim fPDI = Aberto(Of f77TabulacaoGestaoPDIDet)()
        Assert.Equal("Antes", fPDI.txtComent(0).Text)
        Assert.True(Mostra(fPDI.grGrid))
        ' Double-clicking row 1 loads item 1, and saving rewrites it under the same code 1.
        ClicaDuplo(fPDI.grGrid, 1)
        fPDI.txtTexto(1).Text = "Curso avançado"
        ClicaBotao(fPDI.CRTBAR1, "SALVA")
        ClicaLinha(fPDI.grGrid, 2)
        ' Answering No keeps the item, so both rows remain.
        Dialogos.Responde(DialogResult.No)
        ClicaBotao(fPDI.CRTBAR1, "EXCLUI")
        Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_GESTAO_PDI_DET WHERE CodPessoa = 9501")))
        ClicaLinha(fPDI.grGrid, 2)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(fPDI.CRTBAR1, "EXCLUI")
        Assert.Equal("1:Curso avançado", Valor("SELECT GROUP_CONCAT(CodPDI, ':', Acao) FROM AVD_FICHA_GESTAO_PDI_DET WHERE CodPessoa = 9501"))
        ' Editing the comments keeps the stored "Antes" and adds box 2 as `SemComAvaliador`.
        ClicaBotao(fPDI.CRTBAR2, "EDITA")
        fPDI.txtComent(2).Text = "Concordo"
        ClicaBotao(fPDI.CRTBAR2, "SALVA")
        Assert.Equal("Antes:Concordo", Valor("SELECT CONCAT(SemComAvaliado, ':', SemComAvaliador) FROM AVD_FICHA_GESTAO_PDI_COM WHERE CodPessoa = 9501"))
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(fPDI.CRTBAR2, "EXCLUI")
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_GESTAO_PDI_COM WHERE CodPessoa = 9501")))
        ' Three confirmations were asked: the refused deletion, the accepted deletion and the
        ' comment deletion.
        Assert.Equal(Enumerable.Repeat("Confirma a exclusão do registro?", 3), Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub RelatorioDeGestao_ImprimeAFichaDaEdicaoFilialELotacao()
        Dim oMDI = Inicia("CST0109")
        Dim f As f77RelGestao = Programa.Abre(oMDI.mnuOpcRel(2))
        f.txtEdicao.Text = ""
        ' Printing without an edition gives one message. The list is then cleared, so the final
        ' empty check covers only the second print.
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        Assert.Equal({"Informe a edição!"}, Dialogos.Mensagens)
        Dialogos.Mensagens.Clear()
        f.txtEdicao.Text = "2091"
        Usuario.Escolhera("1")
        f.cmdPL1(0).PerformClick()
        Usuario.Escolhera("1")
        f.cmdPL1(1).PerformClick()
        Dim sArquivo As String = IO.Path.Combine(HSIS.DiretorioTemp, "adcFichaGestao.txt")
        ' The old request file is deleted first, so the read below sees only what this print
        ' wrote. If no file is written, `ReadAllText` throws.
        IO.File.Delete(sArquivo)
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        Dim sPedido As String = IO.File.ReadAllText(sArquivo)
        ' The selection is built from the edition, filial and lotação picked above.
        Assert.Contains("Seleção: {AVD_FICHA_GESTAO_CORPO_META.EDICAO} = '2091' AND {AVD_FICHA_GESTAO_CORPO_META.NROFILIAL} = 1 AND {AVD_FICHA_GESTAO_CORPO_META.CODLOTACAO} = '1'", sPedido)
        Assert.Contains("Fórmula 0: NotasImp = 1", sPedido)
        Assert.Empty(Dialogos.Mensagens)
    End Sub
End Class
