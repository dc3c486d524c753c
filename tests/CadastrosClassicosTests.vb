''' <summary>The classic registers of the Cadastros menu,
''' opened from the main window's menus or from the form that calls them.</summary>
Public Class CadastrosClassicosTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a fresh instance of this class for each test and disposes it afterwards, so
    ''' Programa.FechaFilhas runs after every test, passed or failed. The tests share one session
    ''' and one database, so each test starts from whatever this call leaves open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Programa.FechaFilhas()
    End Sub

    ''' <summary>Opens the form of that menu item in the classic main window (of that customer).</summary>
    Private Shared Function Abre(Of T As Form)(ByVal pItem As Func(Of MDIAvalDesemp, ToolStripItem), Optional ByVal pCliente As String = "") As T
        ' The menu item is chosen through a lambda because the main window exists only once
        ' Programa.Inicia has returned it. pCliente is empty for the plain tests and "CST0027" for
        ' the management customer, whose forms show other captions and rules.
        Dim oMDI As MDIAvalDesemp = Programa.Inicia(False, pCliente)
        ' Dialogos.Esquece runs after the start and before the form opens. The tests later compare
        ' Dialogos.Mensagens with exactly the messages their own clicks raise.
        Dialogos.Esquece()
        ' CType throws InvalidCastException if the menu item opens a form of another type than T,
        ' so a menu index pointing at the wrong register fails right here.
        Return CType(Programa.Abre(pItem(oMDI)), T)
    End Function

    ''' <summary>Selects that text of the box and clicks it, as a user picks a word.</summary>
    Private Shared Sub ClicaTexto(ByVal pCaixa As TextBox, ByVal pTexto As String)
        ' IndexOf("") is 0, so an empty pTexto selects nothing at the start of the box; the
        ' recommendation test uses this as a click outside any period heading. A word not in the
        ' text gives IndexOf -1, and Select throws ArgumentOutOfRangeException.
        pCaixa.Select(pCaixa.Text.IndexOf(pTexto), pTexto.Length)
        ' OnClick is protected on Control, so reflection raises the Click event on the box. The
        ' selection set just before is what the form's handler sees, as after a real click.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pCaixa, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The IMPRIME tests expect a text file named after the report in the session's temp directory.
    ''' If no file was written, ReadAllText throws FileNotFoundException and the test fails.
    ''' </summary>
    Private Shared Function Relatorio(ByVal pNome As String) As String
        Return IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, pNome & ".txt"))
    End Function

    ' ---- Competências ----

    <Fact>
    Public Sub Competencias_IncluiAbreItensEditaImprimeEExclui()
        ' With these tables empty, the two competencies included below are expected to get codes 1
        ' and 2, and every assert by CodCompetencia relies on that.
        LimpaTabelas("AVD_COMPETENCIA", "AVD_COMPETENCIA_ITEM", "AVD_FICHA_COMPETENCIA")
        Dim f = Abre(Of f77CadCompetencia)(Function(m) m.mnuCadOpc(0))
        For Each sNome As String In {"Liderança", "Comunicação"}
            ClicaBotao(f.CRTBAR1, "INCLUI")
            f.txDenominacao.Text = sNome
            ' A 600-character description is spread over numbered columns. The assert on
            ' Descricao03 expects 100 characters there, which fits 250-character columns: 250 +
            ' 250 + 100.
            f.txDescricao.Text = New String("d"c, 600)
            ' Option 1 is expected to be stored as CodTipo 1. The edit below picks option 0 and
            ' checks CodTipo 0.
            f.optTipo(1).Value = True
            ClicaBotao(f.CRTBAR1, "SALVA")
            ' A new competency opens its items at once.
            Assert.Equal(sNome, Aberto(Of f77CadItemCompetencia)().lblCompetencia.Caption)
        Next
        f.SSTab1.Tab = 0 ' back to the list
        Assert.Equal("Comunicação", Valor("SELECT Denominacao FROM AVD_COMPETENCIA WHERE CodCompetencia = 2"))
        Assert.Equal(100, CInt(Valor("SELECT LENGTH(Descricao03) FROM AVD_COMPETENCIA WHERE CodCompetencia = 2")))
        Assert.Equal(1, CInt(Valor("SELECT CodTipo FROM AVD_COMPETENCIA WHERE CodCompetencia = 2")))

        ' Grid row 1 is the first record, Liderança with code 1, which the assert by
        ' CodCompetencia = 1 then checks.
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.txDenominacao.Text = "Liderança de equipes"
        f.optTipo(0).Value = True
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("Liderança de equipes", Valor("SELECT Denominacao FROM AVD_COMPETENCIA WHERE CodCompetencia = 1"))
        Assert.Equal(0, CInt(Valor("SELECT CodTipo FROM AVD_COMPETENCIA WHERE CodCompetencia = 1")))

        ' Row 2 is competency 2. Its code must appear in the report's selection formula, and the
        ' same record is then deleted.
        ClicaLinha(f.grGrid, 2)
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        Assert.Contains("Seleção: {AVD_COMPETENCIA.CodCompetencia} = 2", Relatorio("adcCompetencia_o"))
        ' An item is inserted straight into the database, so the deletion has an item of
        ' competency 2 to remove with it.
        Executa("INSERT INTO AVD_COMPETENCIA_ITEM (CodCompetencia, CodItem, Descricao01) VALUES (2, 1, 'Define metas')")
        ' The Yes answer is queued before EXCLUI, so the confirmation it asks for is answered. The
        ' confirmation is then the only message recorded.
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_COMPETENCIA")))
        Assert.Equal({"Confirma a exclusão do registro?"}, Dialogos.Mensagens)
        ' The next competency takes the freed code 2, and none of the deleted one's items.
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txDenominacao.Text = "Negociação"
        ' A one-character description is enough to pass the required-description check that
        ' Competencias_SemDescricaoNaoSalva triggers with none.
        f.txDescricao.Text = "d"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Dim oItens = Aberto(Of f77CadItemCompetencia)()
        ' Expected "Negociação|2|": the items window shows the new name, the highest code is the
        ' freed 2 again, and the first cell of the items grid is empty, so no item of the deleted
        ' competency came back.
        Assert.Equal("Negociação|2|", oItens.lblCompetencia.Caption & "|" & Valor("SELECT MAX(CodCompetencia) FROM AVD_COMPETENCIA") & "|" & oItens.grGrid.TextMatrix(1, 1))
    End Sub

    <Fact>
    Public Sub Competencias_SemDescricaoNaoSalva()
        LimpaTabelas("AVD_COMPETENCIA")
        Dim f = Abre(Of f77CadCompetencia)(Function(m) m.mnuCadOpc(0))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txDenominacao.Text = "Liderança"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' Saving without a description gives exactly this one message and writes no row.
        Assert.Equal({"Falta descrição da Competência!"}, Dialogos.Mensagens)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_COMPETENCIA")))
    End Sub

    <Fact>
    Public Sub Competencias_ClienteDeGestao_ExclusaoRecusadaNaFichaDeGestao()
        ' The gestão body table is cleared and then filled with a row pointing at competency 1, so
        ' only that reference blocks the deletion.
        LimpaTabelas("AVD_COMPETENCIA", "AVD_FICHA_COMPETENCIA", "AVD_FICHA_GESTAO_CORPO_COMP")
        Executa("INSERT INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (?, ?)", 1, "Liderança")
        ' Executa binds every value as adVarChar, so numbers such as 1 go in as text and the
        ' database converts them to the column types.
        Executa("INSERT INTO AVD_FICHA_GESTAO_CORPO_COMP (Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodCompetencia) VALUES (?, ?, ?, ?, ?, ?)", "2024", "001", 1, "001", "10", 1)
        Dim f = Abre(Of f77CadCompetencia)(Function(m) m.mnuCadOpc(0), "CST0027")
        ' For the CST0027 customer the items button is captioned with the maturity-level wording.
        Assert.Equal("Níveis de Maturidade", f.cmdItens.Caption)
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ' No Dialogos.Responde is queued: the refusal is the only message, so no confirmation is
        ' asked before the reference check.
        Assert.Equal({"O registro não pode ser excluído: está sendo utilizado em Ficha de Gestão Modelo."}, Dialogos.Mensagens)
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_COMPETENCIA")))
    End Sub

    ' ---- Itens de competência ----

    ''' <summary>Opens the items of competency 1 through the competency register's button.</summary>
    Private Shared Function AbreItens(Optional ByVal pCliente As String = "") As f77CadItemCompetencia
        ' Callers must insert competency 1 first. Row 1 is selected and put in edit mode before
        ' cmdItens is clicked, and the items form is then found among the open windows.
        Dim f = Abre(Of f77CadCompetencia)(Function(m) m.mnuCadOpc(0), pCliente)
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.cmdItens.PerformClick()
        Return Aberto(Of f77CadItemCompetencia)()
    End Function

    Private Shared Sub IncluiItem(ByVal f As f77CadItemCompetencia, ByVal pDescricao As String)
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txDescricao.Text = pDescricao
        ClicaBotao(f.CRTBAR1, "SALVA")
    End Sub

    <Fact>
    Public Sub ItensDeCompetencia_IncluiEditaEExclui()
        LimpaTabelas("AVD_COMPETENCIA", "AVD_COMPETENCIA_ITEM", "AVD_FICHA_COMP_ITEM")
        Executa("INSERT INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (?, ?)", 1, "Liderança")
        Dim f = AbreItens()
        Assert.Equal("Liderança", f.lblCompetencia.Caption)
        IncluiItem(f, "Delega tarefas")
        IncluiItem(f, New String("i"c, 300))
        ' The second item has 300 characters, and the assert expects 50 in Descricao02, which
        ' again fits 250-character columns.
        Assert.Equal(50, CInt(Valor("SELECT LENGTH(Descricao02) FROM AVD_COMPETENCIA_ITEM WHERE CodCompetencia = 1 AND CodItem = 2")))
        Assert.True(Mostra(f.grGrid))
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.txDescricao.Text = "Delega e acompanha"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("Delega e acompanha", Valor("SELECT Descricao01 FROM AVD_COMPETENCIA_ITEM WHERE CodItem = 1"))
        ' Row 2 is the long item, code 2. After the confirmed deletion only item 1 remains.
        ClicaLinha(f.grGrid, 2)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_COMPETENCIA_ITEM")))
        Assert.Equal({"Confirma a exclusão do registro?"}, Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub ItensDeCompetencia_ExclusaoRecusadaNaFichaModelo()
        LimpaTabelas("AVD_COMPETENCIA", "AVD_COMPETENCIA_ITEM", "AVD_FICHA_COMP_ITEM")
        Executa("INSERT INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (?, ?)", 1, "Liderança")
        Executa("INSERT INTO AVD_COMPETENCIA_ITEM (CodCompetencia, CodItem, Descricao01) VALUES (?, ?, ?)", 1, 1, "Delega tarefas")
        ' The model-form row references item 1 of competency 1, so its deletion is refused with no
        ' confirmation asked.
        Executa("INSERT INTO AVD_FICHA_COMP_ITEM (Edicao, CodNivel, Periodo, CodCompetencia, CodItem) VALUES (?, ?, ?, ?, ?)", "2024", 1, 1, 1, 1)
        Dim f = AbreItens()
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"O registro não pode ser excluído: está sendo utilizado em Ficha de Avaliação Modelo."}, Dialogos.Mensagens)
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_COMPETENCIA_ITEM")))
    End Sub

    <Fact>
    Public Sub ItensDeCompetencia_ClienteDeGestao_NoMaximoQuatro()
        LimpaTabelas("AVD_COMPETENCIA", "AVD_COMPETENCIA_ITEM")
        Executa("INSERT INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (?, ?)", 1, "Liderança")
        Dim f = AbreItens("CST0027")
        Assert.Equal("Níveis de Maturidade", f.lblTitulo.Caption)
        ' Five inclusions are tried, but the CST0027 customer keeps at most four items per
        ' competency. The fifth is not saved and, as the asserts show, no message is raised.
        For i As Integer = 1 To 5
            IncluiItem(f, "Nível " & i)
        Next
        Assert.Equal(4, CInt(Valor("SELECT COUNT(*) FROM AVD_COMPETENCIA_ITEM")))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub ItensDeCompetencia_EscolhidoNoCorpoDaFichaModelo()
        ' The hierarchy level, model form header, competency, items and the form's competency row
        ' are all set up, so the body can open with competency 2 and its item 1 already chosen.
        LimpaTabelas("AVD_COMPETENCIA", "AVD_COMPETENCIA_ITEM", "AVD_FICHA_HEADER", "AVD_FICHA_COMPETENCIA", "AVD_FICHA_COMP_ITEM", "AVD_NIVEL_HIERARQUICO")
        Executa("INSERT INTO AVD_NIVEL_HIERARQUICO (CodNivel, Denominacao) VALUES (1, 'Gerência')")
        Executa("INSERT INTO AVD_FICHA_HEADER (Edicao, CodNivel, Periodo) VALUES ('2024', 1, 1)")
        Executa("INSERT INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (2, 'Comunicação')")
        Executa("INSERT INTO AVD_COMPETENCIA_ITEM (CodCompetencia, CodItem, Descricao01) VALUES (2, 1, 'Escuta'), (2, 2, 'Escreve')")
        Executa("INSERT INTO AVD_FICHA_COMPETENCIA (Edicao, CodNivel, Periodo, CodCompetencia) VALUES ('2024', 1, 1, 2)")
        Executa("INSERT INTO AVD_FICHA_COMP_ITEM (Edicao, CodNivel, Periodo, CodCompetencia, CodItem) VALUES ('2024', 1, 1, 2, 1)")
        ' mnuAvalOpc(0) opens the model form's header. From it the body and then the items picker
        ' are reached, each through its own button.
        Dim fFicha = Abre(Of f77CadFichaHeader)(Function(m) m.mnuAvalOpc(0))
        Assert.True(Mostra(fFicha.grGrid))
        ClicaLinha(fFicha.grGrid, 1)
        ClicaBotao(fFicha.CRTBAR1, "EDITA")
        fFicha.cmdCorpo.PerformClick()
        Dim fCorpo = Aberto(Of f77CadFichaCorpo)()
        Assert.True(Mostra(fCorpo.grGrid))
        ClicaLinha(fCorpo.grGrid, 1)
        ClicaBotao(fCorpo.CRTBAR1, "EDITA")
        fCorpo.cmdIncluiItem.PerformClick()
        Dim fItem = Aberto(Of f77CadItemCompetencia)()
        Assert.Equal("Comunicação", fItem.lblCompetencia.Caption)
        Assert.True(Mostra(fItem.grGrid))
        ' Row 2 is item 2, Escreve, the one not yet on the form. SELECT must add it, close the
        ' picker and leave the body's list with two entries.
        ClicaLinha(fItem.grGrid, 2)
        ClicaBotao(fItem.CRTBAR1, "SELECT")
        Assert.True(fItem.IsDisposed)
        ' GROUP_CONCAT sorted by CodItem gives "1,2": the item already there plus the one just
        ' picked.
        Assert.Equal("1,2", CStr(Valor("SELECT GROUP_CONCAT(CodItem ORDER BY CodItem) FROM AVD_FICHA_COMP_ITEM WHERE Edicao = '2024' AND CodNivel = 1 AND Periodo = 1 AND CodCompetencia = 2")))
        Assert.Equal(2, fCorpo.List1.ListCount)
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    ' ---- Níveis hierárquicos ----

    <Fact>
    Public Sub NiveisHierarquicos_EditaEExcluiSoOQueNaoEstaEmFicha()
        LimpaTabelas("AVD_NIVEL_HIERARQUICO", "AVD_FICHA_HEADER", "CES_GRUPO_ATIVIDADE")
        ' Group G1 is the only activity group, so ListIndex 1 in the combo is expected to be G1.
        Executa("INSERT INTO CES_GRUPO_ATIVIDADE (CodEmpresa, CodGrupo, Denominacao) VALUES (?, ?, ?)", "001", "G1", "Gestão")
        Executa("INSERT INTO AVD_NIVEL_HIERARQUICO (CodNivel, Denominacao) VALUES (1, 'Gerência'), (2, 'Operação')")
        ' Level 1 is used by a model form header, which later blocks its deletion. Level 2 is used
        ' by none.
        Executa("INSERT INTO AVD_FICHA_HEADER (Edicao, CodNivel, Periodo) VALUES (?, ?, ?)", "2024", 1, 1)
        Dim f = Abre(Of f77CadNivelHierarquico)(Function(m) m.mnuCadOpc(1))
        ClicaLinha(f.grGrid, 2)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.cbGrupo.ListIndex = 1
        ' The weight is typed with a decimal comma, "0,6", and is expected in the database as 0.6.
        f.txPesoMediaAvaliacao.Text = "0,6"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("G1", Valor("SELECT CodGrupo FROM AVD_NIVEL_HIERARQUICO WHERE CodNivel = 2"))
        Assert.Equal(0.6, CDbl(Valor("SELECT PesoMediaAvaliacao FROM AVD_NIVEL_HIERARQUICO WHERE CodNivel = 2")))

        ClicaLinha(f.grGrid, 1)
        ' No answer is queued here. The refusal comes without a confirmation, so the list holds
        ' only that message.
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"O registro não pode ser excluído: está sendo utilizado em Ficha de Avaliação Modelo."}, Dialogos.Mensagens)
        ClicaLinha(f.grGrid, 2)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ' After deleting level 2, only level 1 is left, so the GROUP_CONCAT is "1".
        Assert.Equal("1", CStr(Valor("SELECT GROUP_CONCAT(CodNivel) FROM AVD_NIVEL_HIERARQUICO")))
    End Sub

    ' ---- Tendências, Recomendações ----

    <Fact>
    Public Sub Tendencias_IncluiComRecomendacaoEExcluiAsDuas()
        LimpaTabelas("AVD_TENDENCIA", "AVD_RECOMENDACAO")
        Dim f = Abre(Of f77CadTendencia)(Function(m) m.mnuCadOpc(2))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txQuadrante.Text = "2"
        f.txDenominacao.Text = "Em desenvolvimento"
        f.txNotaMin.Text = "50"
        ' The maximum is typed with a decimal comma, "75,5", and is read back as 75.5.
        f.txNotaMax.Text = "75,5"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal(75.5, CDbl(Valor("SELECT NotaMaxima FROM AVD_TENDENCIA WHERE CodTendencia = 1")))

        ' A click outside a period heading lets the user include a recommendation.
        ClicaTexto(f.txRecomendacao, "")
        ' The selection sits outside any period heading, so the button offers inclusion instead of
        ' editing.
        Assert.Equal("&Inclui", f.cmdEdita.Caption)
        f.cmdEdita.PerformClick()
        Dim fRec = Aberto(Of f77CadRecomendacao)()
        ' Period 1 is the semiannual one. After the recommendations window closes, the trend's
        ' text starts with the SEMESTRAL heading followed by the saved text.
        fRec.optPeriodo(1).Value = True
        fRec.txDescricao.Text = "Treinamento semestral"
        ClicaBotao(fRec.CRTBAR1, "SALVA")
        Assert.Equal("Treinamento semestral", Valor("SELECT Descricao01 FROM AVD_RECOMENDACAO WHERE CodTendencia = 1 AND Periodo = 1"))
        ClicaBotao(fRec.CRTBAR1, "SAI")
        Assert.StartsWith("SEMESTRAL" & vbCrLf & "Treinamento semestral", f.txRecomendacao.Text)

        f.SSTab1.Tab = 0 ' back to the list
        Assert.True(Mostra(f.grGrid))
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.txDenominacao.Text = "Em evolução"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("Em evolução", Valor("SELECT Denominacao FROM AVD_TENDENCIA WHERE CodTendencia = 1"))
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        Assert.Contains("Seleção: {AVD_TENDENCIA.CodTendencia} = 1", Relatorio("adcTendencias_o"))
        ' The confirmed deletion of the trend must also remove its recommendation, as the two
        ' counts of zero show.
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_TENDENCIA")))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_RECOMENDACAO")))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        ' A new inclusion after the deletion must start with an empty maximum, not the deleted
        ' record's value.
        Assert.Equal("", f.txNotaMax.Text)
    End Sub

    <Fact>
    Public Sub Tendencias_NotaAcimaDeCemNaoSalva()
        LimpaTabelas("AVD_TENDENCIA")
        Dim f = Abre(Of f77CadTendencia)(Function(m) m.mnuCadOpc(2))
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txDenominacao.Text = "Destaque"
        f.txNotaMax.Text = "120"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal({"A nota não pode ser superior a 100"}, Dialogos.Mensagens)
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM AVD_TENDENCIA")))
    End Sub

    <Fact>
    Public Sub Recomendacoes_PeriodoEscolhidoAbreSeuTextoEGravaAEdicao()
        LimpaTabelas("AVD_TENDENCIA", "AVD_RECOMENDACAO")
        Executa("INSERT INTO AVD_TENDENCIA (CodTendencia, Denominacao, NotaMinima, NotaMaxima) VALUES (1, 'Destaque', 80, 100)")
        ' Periods 0 and 2 get texts. Clicking the ANUAL heading must open period 2's text,
        ' Promover, in edit mode.
        Executa("INSERT INTO AVD_RECOMENDACAO (CodTendencia, Periodo, Descricao01) VALUES (1, 0, 'Acompanhar'), (1, 2, 'Promover')")
        Dim f = Abre(Of f77CadTendencia)(Function(m) m.mnuCadOpc(2))
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        ClicaTexto(f.txRecomendacao, "ANUAL")
        Assert.Equal("&Edita", f.cmdEdita.Caption)
        f.cmdEdita.PerformClick()
        Dim fRec = Aberto(Of f77CadRecomendacao)()
        Assert.Equal("Promover", fRec.txDescricao.Text)
        Assert.True(fRec.optPeriodo(2).Value)
        ' 9 + 1400 = 1409 characters. With 250-character columns, five are full and Descricao06
        ' keeps the remaining 159, as the assert expects.
        fRec.txDescricao.Text = "Promover " & New String("p"c, 1400)
        ClicaBotao(fRec.CRTBAR1, "SALVA")
        Assert.Equal(159, CInt(Valor("SELECT LENGTH(Descricao06) FROM AVD_RECOMENDACAO WHERE CodTendencia = 1 AND Periodo = 2")))
        ' Saving period 2 must leave period 0's text untouched.
        Assert.Equal("Acompanhar", Valor("SELECT Descricao01 FROM AVD_RECOMENDACAO WHERE Periodo = 0"))
        ClicaBotao(fRec.CRTBAR1, "SAI")
        f.SSTab1.Tab = 0     ' back to the list, which clears the record
        ' The recommendations window was closed with SAI before, so closing the trend register
        ' must not raise a message or fail on it.
        ClicaBotao(f.CRTBAR1, "SAI")     ' the recommendations' window is already closed
        Assert.True(f.IsDisposed)
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    ' ---- Metas ----

    Private Shared Sub EscolheFilialELotacao(ByVal f As f77CadMeta, ByVal pFilial As String, ByVal pLotacao As String)
        ' The answer for each picker is set with Escolhera before its button is clicked. The
        ' branch goes first, because choosing a workplace with no branch gives "Informe a
        ' filial.".
        Escolhera(pFilial)
        f.cmdPL1(0).PerformClick()
        Escolhera(pLotacao)
        f.cmdPL1(1).PerformClick()
    End Sub

    <Fact>
    Public Sub Metas_CodigoPorFilialELotacao()
        LimpaTabelas("AVD_META", "AVD_FICHA_GESTAO_TAB_META")
        ' Only the branch and workplace codes the test uses are deleted and inserted again. Other
        ' rows of these shared tables stay as they are.
        Executa("DELETE FROM FILIAL WHERE filCodEmpresa = '001' AND filNroFilial IN (1, 2)")
        Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial) VALUES ('001', 1, 'Matriz'), ('001', 2, 'Filial 2')")
        Executa("DELETE FROM LOTACAO WHERE lotCodEmpresa = '001' AND lotCodLotacao IN ('10', '20')")
        Executa("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao) VALUES ('001', '10', 'Vendas'), ('001', '20', 'Compras')")
        Dim f = Abre(Of f77CadMeta)(Function(m) m.mnuCadOpc(6), "CST0027")
        ' Two goals go to branch 1, workplace 10, and one to branch 2, workplace 10, so the
        ' expected codes show whether numbering restarts per branch and workplace.
        For Each vLugar As String() In {({"1", "10"}), ({"1", "10"}), ({"2", "10"})}
            EscolheFilialELotacao(f, vLugar(0), vLugar(1))
            ClicaBotao(f.CRTBAR1, "INCLUI")
            f.txtDenominacao.Text = "Vender mais"
            f.txtDescricao.Text = "Crescer 10%"
            ClicaBotao(f.CRTBAR1, "SALVA")
        Next
        ' Expected "1-10-1,1-10-2,2-10-1": codes count 1, 2 within branch 1 and start again at 1
        ' for branch 2.
        Assert.Equal("1-10-1,1-10-2,2-10-1", Valor("SELECT GROUP_CONCAT(NroFilial, '-', CodLotacao, '-', CodMeta ORDER BY NroFilial, CodMeta) FROM AVD_META WHERE CodEmpresa = '001' AND P_EmpLotac = '001'"))
        Assert.Equal("Vender mais", f.grGrid.TextMatrix(1, 1))
        Assert.True(Mostra(f.grGrid))

        ' The grid still lists branch 2's goals, the last ones chosen, so row 1 is that goal, and
        ' its edited description is checked by NroFilial = 2.
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.txtDescricao.Text = "Crescer 20%"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("Crescer 20%", Valor("SELECT Descricao01 FROM AVD_META WHERE NroFilial = 2"))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub Metas_LotacaoSemFilialEExclusaoDeMetaTabulada()
        LimpaTabelas("AVD_META", "AVD_FICHA_GESTAO_TAB_META")
        Executa("DELETE FROM FILIAL WHERE filCodEmpresa = '001' AND filNroFilial = 1")
        Executa("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial) VALUES ('001', 1, 'Matriz')")
        Executa("DELETE FROM LOTACAO WHERE lotCodEmpresa = '001' AND lotCodLotacao = '10'")
        Executa("INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao) VALUES ('001', '10', 'Vendas')")
        Executa("INSERT INTO AVD_META (CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta, Denominacao) VALUES ('001', 1, '001', '10', 1, 'Vender mais')")
        Executa("INSERT INTO AVD_FICHA_GESTAO_TAB_META (CodPessoa, Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta) VALUES (501, '2024', '001', 1, '001', '10', 1)")
        Dim f = Abre(Of f77CadMeta)(Function(m) m.mnuCadOpc(6), "CST0027")
        f.cmdPL1(1).PerformClick()
        Assert.Equal({"Informe a filial."}, Dialogos.Mensagens)
        EscolheFilialELotacao(f, "1", "10")
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ' Last() is used because the earlier "Informe a filial." message is still in the list.
        Assert.Equal("O registro não pode ser excluído: está sendo utilizado em Ficha de Modelo de Gestão Tabulada.", Dialogos.Mensagens.Last())
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_META")))
    End Sub

    ' ---- Parâmetros da ficha de gestão ----

    Private Shared Sub Datas(ByVal f As f77CadFichaGestaoParametro, ByVal ParamArray pDatas() As String)
        ' The four dates are, in order: inclusion start, inclusion end, revision start and
        ' revision end.
        f.mskDataIniInclusao.Text = pDatas(0)
        f.mskDataFimInclusao.Text = pDatas(1)
        f.mskDataIniRevisao.Text = pDatas(2)
        f.mskDataFimRevisao.Text = pDatas(3)
    End Sub

    <Fact>
    Public Sub Parametros_IncluiEdicaoComLimitePadraoEEdita()
        LimpaTabelas("AVD_FICHA_GESTAO_PARAMETROS", "AVD_FICHA_GESTAO_TAB_COMP", "AVD_FICHA_GESTAO_TAB_META")
        Dim f = Abre(Of f77CadFichaGestaoParametro)(Function(m) m.mnuCadOpc(7), "CST0027")
        ClicaBotao(f.CRTBAR1, "INCLUI")
        ' A new edition starts with a goal limit of 5, and the 2025 edition keeps it when saved.
        Assert.Equal("5", f.txtLimiteMetas.Text)
        f.txtEdicao.Text = "2024"
        Datas(f, "01/02/2024", "28/02/2024", "01/08/2024", "31/08/2024")
        ClicaBotao(f.CRTBAR1, "SALVA")
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txtEdicao.Text = "2025"
        Datas(f, "01/02/2025", "28/02/2025", "01/08/2025", "31/08/2025")
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' The date typed day-first as "28/02/2024" must come back as 2024-02-28, so the day and
        ' month are not swapped.
        Assert.Equal("2024-02-28", CDate(Valor("SELECT DataFimInclusao FROM AVD_FICHA_GESTAO_PARAMETROS WHERE CodEmpresa = '001' AND Edicao = '2024'")).ToString("yyyy-MM-dd"))
        Assert.Equal(5, CInt(Valor("SELECT LimiteMetas FROM AVD_FICHA_GESTAO_PARAMETROS WHERE Edicao = '2025'")))

        Assert.True(Mostra(f.grGrid))
        ' Row 2 is edition 2025, whose limit is then raised from 5 to 8.
        ClicaLinha(f.grGrid, 2)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.txtLimiteMetas.Text = "8"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal(8, CInt(Valor("SELECT LimiteMetas FROM AVD_FICHA_GESTAO_PARAMETROS WHERE Edicao = '2025'")))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub Parametros_DataInvalidaEExclusaoDeEdicaoTabulada()
        LimpaTabelas("AVD_FICHA_GESTAO_PARAMETROS", "AVD_FICHA_GESTAO_TAB_COMP", "AVD_FICHA_GESTAO_TAB_META")
        Executa("INSERT INTO AVD_FICHA_GESTAO_PARAMETROS (CodEmpresa, Edicao, LimiteMetas) VALUES ('001', '2024', 5)")
        Executa("INSERT INTO AVD_FICHA_GESTAO_TAB_META (CodPessoa, Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta) VALUES (501, '2024', '001', 1, '001', '10', 1)")
        Dim f = Abre(Of f77CadFichaGestaoParametro)(Function(m) m.mnuCadOpc(7), "CST0027")
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txtEdicao.Text = "2025"
        ' 31 February does not exist, so saving stops with "Data inválida." and nothing is
        ' written. CANCELA then leaves inclusion mode so the list can be used.
        Datas(f, "01/02/2025", "31/02/2025", "01/08/2025", "31/08/2025")
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal({"Data inválida."}, Dialogos.Mensagens)
        ClicaBotao(f.CRTBAR1, "CANCELA")
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ' Last() is used because the date message came first. The refusal arrives without a
        ' confirmation being answered.
        Assert.Equal("O registro não pode ser excluído: está sendo utilizado em Tabulação de Gestão.", Dialogos.Mensagens.Last())
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_FICHA_GESTAO_PARAMETROS")))
    End Sub

    <Fact>
    Public Sub Parametros_FecharNaoFechaAsMetas()
        Dim fMeta = Abre(Of f77CadMeta)(Function(m) m.mnuCadOpc(6), "CST0027")
        ' The second register is opened from the main window already open, not through Abre, which
        ' would call Programa.Inicia and Dialogos.Esquece again.
        Dim f = CType(Programa.Abre(Aberto(Of MDIAvalDesemp)().mnuCadOpc(7)), f77CadFichaGestaoParametro)
        ClicaBotao(f.CRTBAR1, "SAI")
        Assert.True(f.IsDisposed)
        Assert.False(fMeta.IsDisposed)
    End Sub

    ' ---- Conceitos de avaliação ----

    <Fact>
    Public Sub ConceitosDeAvaliacao_IncluiEditaEExcluiSoOQueNaoEstaEmFicha()
        LimpaTabelas("AVD_CONCEITO_AVALIACAO", "AVD_FICHA_PESSOA")
        Dim f = Abre(Of f77CadConceitoAvaliacao)(Function(m) m.mnuCadOpc(9))
        For Each sDescricao As String In {"Supera", "Atende"}
            ClicaBotao(f.CRTBAR1, "INCLUI")
            f.txtDescricao.Text = sDescricao
            ClicaBotao(f.CRTBAR1, "SALVA")
        Next
        Assert.Equal("Atende", Valor("SELECT Descricao FROM AVD_CONCEITO_AVALIACAO WHERE CodConceito = 2"))
        Assert.True(Mostra(f.grGrid))
        ClicaLinha(f.grGrid, 1)
        ClicaBotao(f.CRTBAR1, "EDITA")
        f.txtDescricao.Text = "Supera as expectativas"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("Supera as expectativas", Valor("SELECT Descricao FROM AVD_CONCEITO_AVALIACAO WHERE CodConceito = 1"))

        ' A tabulated form row with Nota 1 now uses concept 1, so its deletion is refused even
        ' though Yes is queued.
        Executa("INSERT INTO AVD_FICHA_PESSOA (CodPessoa, Edicao, CodNivel, Periodo, CodCompetencia, CodItem, Nota) VALUES (501, '2024', 1, 1, 1, 1, 1)")
        ClicaLinha(f.grGrid, 1)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal("O registro não pode ser excluído: está sendo utilizado em Ficha de Avaliação Tabulada.", Dialogos.Mensagens.Last())
        ' Row 2 is concept 2, Atende, which no form uses. After it is deleted only concept 1
        ' remains.
        ClicaLinha(f.grGrid, 2)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal("1", CStr(Valor("SELECT GROUP_CONCAT(CodConceito) FROM AVD_CONCEITO_AVALIACAO")))
    End Sub

    ' ---- Avaliadores internos ----

    ''' <summary>Opens the evaluators from the management tabulation, whose evaluator button
    ''' opens once an employee with no supervisor is chosen.</summary>
    Private Shared Function AbreAvaliadores() As f77CadAvaliador
        Executa("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa = 501")
        ' Person 501 gets matricula 1234. Typing that matricula in the tabulation is expected to
        ' pick an employee with no supervisor, which enables the evaluator button.
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao) VALUES (501, '001', 1, 1234, 'Maria Souza', '01')")
        Dim fTab = Abre(Of f77TabulacaoGestao)(Function(m) m.mnuAvalOpc(7), "CST0027")
        Digita(fTab.CRMATR1, "txMatricula", "1234")
        fTab.cmdCadastroAvaliador.PerformClick()
        Return Aberto(Of f77CadAvaliador)()
    End Function

    <Fact>
    Public Sub Avaliadores_IncluidoEEscolhidoNaTabulacao()
        LimpaTabelas("AVD_AVALIADOR", "AVD_FICHA_PESSOA_HEADER")
        ' Code 0 is taken by the default evaluator, so the two included below get codes 1 and 2.
        Executa("INSERT INTO AVD_AVALIADOR (CodAvaliador, NomeAvaliador) VALUES (0, 'Avaliador Padrão')")
        Dim f = AbreAvaliadores()
        For Each sNome As String In {"Ana Lima", "Bruno Reis"}
            ClicaBotao(f.CRTBAR1, "INCLUI")
            f.txNomeAvaliador.Text = sNome
            ClicaBotao(f.CRTBAR1, "SALVA")
        Next
        Assert.Equal("Bruno Reis", Valor("SELECT NomeAvaliador FROM AVD_AVALIADOR WHERE CodAvaliador = 2"))
        Assert.True(Mostra(f.grGrid))
        ' Row 1 is the default evaluator, so row 2 is code 1, Ana Lima. Picking the employee
        ' replaces the name with hers and stores CodPessoa 501.
        ClicaLinha(f.grGrid, 2)
        ClicaBotao(f.CRTBAR1, "EDITA")
        Digita(f.CRMATR1, "txMatricula", "1234")
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("Maria Souza/501", Valor("SELECT NomeAvaliador || '/' || CodPessoa FROM AVD_AVALIADOR WHERE CodAvaliador = 1"))
        ' The next one included has no employee unless one is picked.
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txNomeAvaliador.Text = "Carla Dias"
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' The third evaluator's CodPessoa must equal Bruno's, who had none picked, so employee 501
        ' chosen for code 1 does not carry over to the next inclusion.
        Assert.Equal(Valor("SELECT CodPessoa FROM AVD_AVALIADOR WHERE CodAvaliador = 2"), Valor("SELECT CodPessoa FROM AVD_AVALIADOR WHERE CodAvaliador = 3"))
        ' Row 3 is code 2, Bruno Reis. It is both printed and sent back to the tabulation by
        ' SELECT.
        ClicaLinha(f.grGrid, 3)
        ClicaBotao(f.CRTBAR1, "IMPRIME")
        Assert.Contains("Seleção: {AVD_AVALIADOR.CodAvaliador} = 2", Relatorio("adcAvaliadores_o"))
        ClicaBotao(f.CRTBAR1, "SELECT")
        Dim fTab = Aberto(Of f77TabulacaoGestao)()
        Assert.Equal("2", fTab.txtCodAvaliador.Text)
        Assert.Equal("Bruno Reis", fTab.lblNomAvaliador.Caption)
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub Avaliadores_PadraoEAvaliadorDeFichaNaoSaoExcluidos()
        LimpaTabelas("AVD_AVALIADOR", "AVD_FICHA_PESSOA_HEADER")
        Executa("INSERT INTO AVD_AVALIADOR (CodAvaliador, NomeAvaliador) VALUES (0, 'Avaliador Padrão'), (1, 'Ana Lima'), (2, 'Bruno Reis')")
        Executa("INSERT INTO AVD_FICHA_PESSOA_HEADER (CodPessoa, Edicao, CodNivel, Periodo, CodAvaliador) VALUES (501, '2024', 1, 1, 1)")
        Dim f = AbreAvaliadores()
        ' Row 1 is the default evaluator. The queued Yes answers the confirmation, and the refusal
        ' follows it, so the check for the default evaluator comes after the confirmation.
        ClicaLinha(f.grGrid, 1)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ClicaLinha(f.grGrid, 2)
        ' Row 2 is code 1, used in a tabulated form header. No answer is queued because the
        ' refusal comes without a confirmation.
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        ClicaLinha(f.grGrid, 3)
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(f.CRTBAR1, "EXCLUI")
        Assert.Equal({"Confirma a exclusão do registro?", "Não é permitido excluir o Avaliador Padrão!",
                      "O registro não pode ser excluído: está sendo utilizado em Fichas Tabuladas.", "Confirma a exclusão do registro?"}, Dialogos.Mensagens)
        ' Only code 2 is deleted, leaving "0,1".
        Assert.Equal("0,1", CStr(Valor("SELECT GROUP_CONCAT(CodAvaliador ORDER BY CodAvaliador) FROM AVD_AVALIADOR")))
    End Sub
End Class
