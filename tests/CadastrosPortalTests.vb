''' <summary>The registers the Cadastros menu opens in portal mode (module option 9/24 = "1"),
''' reached through the main window's menus and the buttons of the forms that open them.</summary>
Public Class CadastrosPortalTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this initializer starts a main
    ''' window for every test, and Dispose then calls Programa.FechaFilhas when that test ends.
    ''' </summary>
    Private ReadOnly oMDI As MDIAvalDesemp = Programa.Inicia(True)
    ''' <summary>
    ''' Only the first exception raised inside a Quando action is kept, because later failures
    ''' usually follow from it. The test cannot see it until the modal call returns, and Verifica
    ''' rethrows it then.
    ''' </summary>
    Private mErro As Exception

    Public Sub Dispose() Implements IDisposable.Dispose
        Programa.FechaFilhas()
    End Sub

    ''' <summary>Acts on the next form of that type shown modally, while it is open; a failure is
    ''' kept for Verifica.</summary>
    Private Sub Quando(Of T As Form)(ByVal pAcao As Action(Of T))
        ' A Windows Forms timer ticks on the UI thread through the message loop, so it still fires
        ' while the test's click is blocked inside a modal ShowDialog loop. That is why Quando
        ' must be armed before the click that opens the dialog. It polls every 50 ms until such a
        ' form is visible.
        Dim oTimer As New Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    ' Takes the most recently opened visible instance of T, so a
                                    ' hidden instance of the same type is ignored. When none is
                                    ' visible yet, the tick returns and the timer keeps polling.
                                    Dim oForm As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
                                    If oForm Is Nothing Then Return
                                    ' The timer is disposed before the action runs, so the action
                                    ' runs once. The action may itself open nested modal dialogs
                                    ' that pump messages, and a live timer would tick again and
                                    ' re-enter it on the same form.
                                    oTimer.Dispose()
                                    Try
                                        pAcao(oForm)
                                    Catch ex As Exception
                                        ' Keeps the earliest failure if actions in several nested
                                        ' dialogs fail.
                                        mErro = If(mErro, ex)
                                        ' Without hiding, the failed dialog would stay open, the
                                        ' test's ShowDialog call would never return, and the test
                                        ' would hang instead of reaching Verifica.
                                        oForm.Hide()    ' ends its modal loop
                                    End Try
                                End Sub
        ' Quando returns at once. The action runs later, during whichever click opens a form of
        ' type T modally.
        oTimer.Start()
    End Sub

    Private Sub Verifica()
        ' The messages shown so far, joined with " | ", go into the text, and the exception from
        ' the dialog becomes the inner exception. A failure deep in nested dialogs therefore shows
        ' both what the forms said and the original error.
        If mErro IsNot Nothing Then Throw New Exception("Na janela modal: " & String.Join(" | ", Dialogos.Mensagens), mErro)
    End Sub

    ''' <summary>The grid row whose first column is pCodigo.</summary>
    Private Shared Function Linha(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pCodigo As String) As Integer
        ' Rows 1 to Rows - 1 are searched and row 0 is skipped, so with Rows = 3 only rows 1 and 2
        ' are checked. The match is exact text, which is why tendency groups are looked up as
        ' "000001" rather than "1". If no row matches, or the grid has only row 0, First throws
        ' and the test fails.
        Return Enumerable.Range(1, pGrade.Rows - 1).First(Function(r) pGrade.TextMatrix(r, 0) = pCodigo)
    End Function

    ''' <summary>
    ''' The row is clicked before the toolbar button because the button acts on the row that is
    ''' currently selected.
    ''' </summary>
    Private Shared Sub Escolhe(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pCodigo As String, ByVal pBarra As Control, ByVal pBotao As String)
        ClicaLinha(pGrade, Linha(pGrade, pCodigo))
        ClicaBotao(pBarra, pBotao)
    End Sub

    ' ---- Competências, Escalas (the scale-group picker) ----

    <Fact>
    Public Sub Competencias_IncluiComOGrupoDeEscalasEscolhido()
        ' Both tables are emptied so that codes start from 1 and the picker lists only the two
        ' groups inserted on the next line.
        LimpaTabelas("ADC_COMPETENCIA", "ADC_GRUPO_ESCALAS")
        Executa("INSERT INTO ADC_GRUPO_ESCALAS (CodGrupo, Descricao) VALUES ('1', 'De 1 a 5'), ('2', 'De 1 a 10')")
        ' CType fails at once if menu entry 0 opens a form of another class.
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(0)), f77CadCompet)
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        oForm.txCodCompetencia.Text = "1"
        oForm.txDenominacao.Text = "Liderança"
        oForm.txDescricao.Text = "Conduz a equipe"
        ' The picker is fetched with Aberto and used straight away. This works because the click
        ' returns without waiting on a modal loop, unlike the forms driven through Quando.
        oForm.cmdPL.PerformClick()
        Dim oGrupos = Aberto(Of F77CadGrupoEscalasAv)()
        ' SELECT picks group 2. The form shows that group's description in the caption, and the
        ' saved row holds its code.
        Escolhe(oGrupos.grGrid, "2", oGrupos.CRTBAR1, "SELECT")
        Assert.Equal("De 1 a 10", oForm.lblGrupoEscalas.Caption)
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal("2", Valor("SELECT CodGrupoEscala FROM ADC_COMPETENCIA WHERE CodCompetencia = '1'"))

        ' The next one is offered the next number, and editing changes only the record chosen.
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        ' After competency 1 is saved, INCLUI offers 2.
        Assert.Equal("2", oForm.txCodCompetencia.Text)
        oForm.txDenominacao.Text = "Comunicação"
        oForm.txDescricao.Text = "Expõe as ideias"
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.True(Mostra(oForm.grGrid))
        ' Choosing row 1 before EDITA is what limits the edit to competency 1. The next two
        ' asserts check that competency 2 was left as it was.
        Escolhe(oForm.grGrid, "1", oForm.CRTBAR1, "EDITA")
        oForm.txDenominacao.Text = "Liderança de equipes"
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal("Liderança de equipes", Valor("SELECT Denominacao FROM ADC_COMPETENCIA WHERE CodCompetencia = '1'"))
        Assert.Equal("Comunicação", Valor("SELECT Denominacao FROM ADC_COMPETENCIA WHERE CodCompetencia = '2'"))

        ' Printing with a competency on screen prints only that one.
        Escolhe(oForm.grGrid, "2", oForm.CRTBAR1, "IMPRIME")
        ' The print step writes adcCompet_o.txt into HSIS.DiretorioTemp. The test checks that the
        ' selection formula in it filters on the competency on screen, code 2.
        Assert.Contains("{ADC_COMPETENCIA.CodCompetencia} = '2'", IO.File.ReadAllText(IO.Path.Combine(HSIS.DiretorioTemp, "adcCompet_o.txt")))

        ' Codes are numbered by value, not as text: after 9 and 10 comes 11.
        Executa("INSERT INTO ADC_COMPETENCIA (CodCompetencia, Denominacao) VALUES ('9', 'Ética'), ('10', 'Foco')")
        ' CANCELA leaves the current state before INCLUI, so the next code is worked out again
        ' from the table that now holds 1, 2, 9 and 10. Taking the largest as text would give "9"
        ' and offer 10, while the numeric maximum of 10 gives 11.
        ClicaBotao(oForm.CRTBAR1, "CANCELA")
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        Assert.Equal("11", oForm.txCodCompetencia.Text)
    End Sub

    <Fact>
    Public Sub Competencias_ExclusaoRecusadaComItens()
        LimpaTabelas("ADC_COMPETENCIA", "ADC_COMPETENCIA_ITEM", "ADC_PARAM_DET")
        Executa("INSERT INTO ADC_COMPETENCIA (CodCompetencia, Denominacao, Descricao01) VALUES ('1', 'Liderança', 'Conduz')")
        Executa("INSERT INTO ADC_COMPETENCIA_ITEM (CodCompetencia, CodItem, Denominacao) VALUES ('1', '1', 'Delega')")
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(0)), f77CadCompet)
        ' The competency has an item in ADC_COMPETENCIA_ITEM, so deleting it is refused with a
        ' message naming the items register, and the row count stays at 1.
        Escolhe(oForm.grGrid, "1", oForm.CRTBAR1, "EXCLUI")
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Itens de Avaliação"))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM ADC_COMPETENCIA")))
    End Sub

    ' ---- Metas ----

    <Fact>
    Public Sub Metas_IncluiNoPortalComEdicaoEColaborador()
        LimpaTabelas("ADC_COMPETENCIA", "MATRICULA_EXTERNA")
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao) VALUES (501, '001', 1, 1234, 'Maria Souza', '01')")
        ' Menu entry 6 opens the same form class as entry 0, but with the title Metas, and the
        ' goal rules below apply there.
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(6)), f77CadCompet)
        Assert.Equal("Metas", oForm.lblTitulo.Caption)
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        oForm.txCodCompetencia.Text = "M1"
        oForm.txDenominacao.Text = "Reduzir custos"
        oForm.txDescricao.Text = "Reduzir os custos em 10%"
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Contains("Falta edição da Meta!", Dialogos.Mensagens)

        ' Value 1 checks the box. The edition and the registration number typed into the CRMATR1
        ' control are what the second save needs.
        oForm.chkExibePortal.Value = 1
        oForm.txEdicao.Text = "2024"
        Digita(oForm.CRMATR1, "txMatricula", "1234")
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal("2024", Valor("SELECT Edicao FROM ADC_COMPETENCIA WHERE CodCompetencia = 'M1'"))
        Assert.Equal(1, CInt(Valor("SELECT ExibePortal FROM ADC_COMPETENCIA WHERE CodCompetencia = 'M1'")))
        ' Registration 1234 leads to person 501 through the MATRICULA_EXTERNA row inserted above,
        ' and that person code is the one stored as CodPessoaVinculada.
        Assert.Equal(501, CInt(Valor("SELECT CodPessoaVinculada FROM ADC_COMPETENCIA WHERE CodCompetencia = 'M1'")))
    End Sub

    ' ---- Itens, Conceitos (the concept-group picker) ----

    <Fact>
    Public Sub Itens_IncluiComOGrupoDeConceitosEscolhido()
        PreparaItens()
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(0)), f77CadCompet)
        ' Competency 1 is selected first because the item form opens for the competency chosen in
        ' the grid.
        ClicaLinha(oForm.grGrid, Linha(oForm.grGrid, "1"))
        ' The item form opens modally from cmdItens, so its script is armed here and runs during
        ' the PerformClick below.
        Quando(Of f77CadItemCompet)(
            Sub(f)
                ClicaBotao(f.CRTBAR1, "INCLUI")
                f.txCodItem.Text = "2"
                f.txDenominacao.Text = "Dá retorno"
                f.txDescricao.Text = "Dá retorno à equipe"
                ' This nested Quando is armed inside the item form's script because the
                ' concept-group picker opens modally from that form's cmdPL on the next line.
                Quando(Of F77CadGrupoConceitosAv)(Sub(g) Escolhe(g.grGrid, "G2", g.CRTBAR1, "SELECT"))
                f.cmdPL.PerformClick()
                ClicaBotao(f.CRTBAR1, "SALVA")
                ' SAI closes the item form, which ends its modal loop and lets the cmdItens click
                ' return to the test.
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oForm.cmdItens.PerformClick()
        ' Verifica is called before the asserts, so a failure inside the dialogs is reported
        ' instead of a misleading database mismatch.
        Verifica()
        Assert.Equal("G2", Valor("SELECT CodGrupoConceitos FROM ADC_COMPETENCIA_ITEM WHERE CodCompetencia = '1' AND CodItem = '2'"))
        Assert.Equal("Dá retorno", Valor("SELECT Denominacao FROM ADC_COMPETENCIA_ITEM WHERE CodCompetencia = '1' AND CodItem = '2'"))
    End Sub

    <Fact>
    Public Sub Itens_GrupoDeConceitosFixoQuandoUsadoEmFicha()
        PreparaItens()
        ' The ADC_FICHA_TAB row uses competency 1, item 1. Changing that item's concept group is
        ' therefore refused, and the asserts check the message and that G1 is still stored.
        Executa("INSERT INTO ADC_FICHA_TAB (Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodCompetencia, CodItemCompet) VALUES ('2024', 'X', 501, 1, '1', '1')")
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(0)), f77CadCompet)
        ClicaLinha(oForm.grGrid, Linha(oForm.grGrid, "1"))
        Quando(Of f77CadItemCompet)(
            Sub(f)
                Escolhe(f.grGrid, "1", f.CRTBAR1, "EDITA")
                Quando(Of F77CadGrupoConceitosAv)(Sub(g) Escolhe(g.grGrid, "G2", g.CRTBAR1, "SELECT"))
                f.cmdPL.PerformClick()
                ClicaBotao(f.CRTBAR1, "SALVA")
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oForm.cmdItens.PerformClick()
        Verifica()
        Assert.Contains(Dialogos.Mensagens, Function(m) m.StartsWith("Um grupo de conceitos não pode ser vinculado"))
        Assert.Equal("G1", Valor("SELECT CodGrupoConceitos FROM ADC_COMPETENCIA_ITEM WHERE CodCompetencia = '1' AND CodItem = '1'"))
    End Sub

    ''' <summary>Competency 1 with item 1 in concept group G1, groups G1 and G2, and an edition
    ''' whose goal sheets use concept groups (the item form shows the group then).</summary>
    Private Shared Sub PreparaItens()
        ' ADC_PARAM_DET and ADC_FICHA_TAB are cleared too, so rows left by other tests cannot
        ' change which groups can be edited or what the item form shows.
        LimpaTabelas("ADC_COMPETENCIA", "ADC_COMPETENCIA_ITEM", "ADC_GRUPO_CONCEITOS", "ADC_FICHA_TAB", "ADC_TIPO_FICHAS", "ADC_PARAM_DET")
        Executa("INSERT INTO ADC_COMPETENCIA (CodCompetencia, Denominacao, Descricao01) VALUES ('1', 'Liderança', 'Conduz')")
        Executa("INSERT INTO ADC_COMPETENCIA_ITEM (CodCompetencia, CodItem, Denominacao, Descricao01, CodGrupoConceitos) VALUES ('1', '1', 'Delega', 'Delega tarefas', 'G1')")
        Executa("INSERT INTO ADC_GRUPO_CONCEITOS (CodGrupo, Descricao) VALUES ('G1', 'Frequência'), ('G2', 'Intensidade')")
        ' Edition 2024 has a sheet type with UsaGrupoConceitos = 1, which is the case the class
        ' summary ties to the item form showing the concept group.
        Executa("INSERT INTO ADC_TIPO_FICHAS (CodEmpresa, Edicao, TipoFicha, NomeAvaliacao, UsaGrupoConceitos) VALUES ('001', '2024', 2, 'Metas', 1)")
    End Sub

    ' ---- Tendências, Tendências do grupo ----

    <Fact>
    Public Sub Tendencias_IncluiGrupoESuasTendencias()
        LimpaTabelas("ADC_GRUPO_TENDENCIA_AVALIACAO", "ADC_TENDENCIA_AVALIACAO")
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(2)), F77CadGrupoTendenciaAval)
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        oForm.txDescricao.Text = "Nine box"
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal("Nine box", Valor("SELECT Descricao FROM ADC_GRUPO_TENDENCIA_AVALIACAO WHERE Codigo = 1"))

        ClicaLinha(oForm.grGrid, Linha(oForm.grGrid, "000001"))
        oForm.cmdTendencias.PerformClick()
        ' The tendencies form is fetched with Aberto, like the pickers, because the cmdTendencias
        ' click returns without a modal loop.
        Dim oTend = Aberto(Of F77CadTendenciaAval)()
        ' Codes are numbered within the group: the two tendencies saved here get Codigo 1 and 2 in
        ' group 1, as the asserts below read them.
        For Each sTendencia As String In {"Alto potencial", "Em desenvolvimento"}
            ClicaBotao(oTend.CRTBAR1, "INCLUI")
            oTend.txtDescricao.Text = sTendencia
            oTend.txtRecomendacao.Text = "Plano para " & sTendencia
            ClicaBotao(oTend.CRTBAR1, "SALVA")
        Next
        Assert.Equal("Em desenvolvimento", Valor("SELECT Descricao FROM ADC_TENDENCIA_AVALIACAO WHERE CodGrupo = 1 AND Codigo = 2"))
        ' The recommendation text is stored in the column Recomendacao01.
        Assert.Equal("Plano para Alto potencial", Valor("SELECT Recomendacao01 FROM ADC_TENDENCIA_AVALIACAO WHERE CodGrupo = 1 AND Codigo = 1"))
    End Sub

    <Fact>
    Public Sub Tendencias_ExclusaoRecusadaComEdicao()
        LimpaTabelas("ADC_GRUPO_TENDENCIA_AVALIACAO", "ADC_TENDENCIA_AVALIACAO", "ADC_PARAM", "ADC_TIPO_FICHAS")
        Executa("INSERT INTO ADC_GRUPO_TENDENCIA_AVALIACAO (Codigo, Descricao) VALUES (1, 'Nine box')")
        ' Edition 2024 in ADC_PARAM points at tendency group 1, so deleting the group is refused
        ' with a message naming the editions register.
        Executa("INSERT INTO ADC_PARAM (CodEmpresa, Edicao, NomeAvaliacao, CodGrupoTendencias, Finalizada, TipoMetas) VALUES ('001', '2024', 'Avaliação', 1, 1, 1)")
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(2)), F77CadGrupoTendenciaAval)
        Escolhe(oForm.grGrid, "000001", oForm.CRTBAR1, "EXCLUI")
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Edições de Avaliação"))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM ADC_GRUPO_TENDENCIA_AVALIACAO")))
    End Sub

    <Fact>
    Public Sub Tendencias_ComMetricas_SaidaRecusadaSemOsNiveisDoGrafico()
        LimpaTabelas("ADC_GRUPO_TENDENCIA_AVALIACAO", "ADC_TENDENCIA_AVALIACAO")
        ' Group 1 has TipoGrafico 0 and only three tendencies, one fewer than the four levels the
        ' exit message asks for.
        Executa("INSERT INTO ADC_GRUPO_TENDENCIA_AVALIACAO (Codigo, Descricao, TipoGrafico) VALUES (1, 'Four box', 0)")
        Executa("INSERT INTO ADC_TENDENCIA_AVALIACAO (CodGrupo, Codigo, Descricao) VALUES (1, 1, 'A'), (1, 2, 'B'), (1, 3, 'C')")
        ' A second main window is started with the extra argument "CST0057", and this group form
        ' is opened from that window's menu. The check on leaving is exercised there.
        Dim oMDI57 = Programa.Inicia(True, "CST0057")
        Dim oForm = CType(Programa.Abre(oMDI57.mnuCadOpc(2)), F77CadGrupoTendenciaAval)
        ClicaLinha(oForm.grGrid, Linha(oForm.grGrid, "000001"))
        ClicaBotao(oForm.CRTBAR1, "SAI")
        Assert.Contains("O cadastro de tendências precisa conter 4 níveis! Revise antes de sair.", Dialogos.Mensagens)
        ' Leaving was refused, so the form is still alive and the test can try SAI again.
        Assert.False(oForm.IsDisposed)

        ' The fourth level goes straight into the table with the form still open. The exit that
        ' succeeds next shows the count is read when SAI is clicked, not when the form was loaded.
        Executa("INSERT INTO ADC_TENDENCIA_AVALIACAO (CodGrupo, Codigo, Descricao) VALUES (1, 4, 'D')")
        ClicaBotao(oForm.CRTBAR1, "SAI")
        Assert.True(oForm.IsDisposed)
    End Sub

    ' ---- Avaliadores, Empresas do avaliador ----

    <Fact>
    Public Sub Avaliadores_IncluiExigindoOUsuarioDoPortal()
        LimpaTabelas("ADC_AVALIADOR")
        Quando(Of f77CadAvaliadorAv)(
            Sub(f)
                For Each sNome As String In {"João Externo", "Ana Parceira"}
                    ClicaBotao(f.CRTBAR1, "INCLUI")
                    f.txNomeAvaliador.Text = sNome
                    f.txEmail.Text = sNome.Split(" "c)(0).ToLower() & "@externo.com"
                    ClicaBotao(f.CRTBAR1, "SALVA")
                    ' The first word in upper case becomes the user, for example "JOÃO".
                    f.txUsuario.Text = sNome.Split(" "c)(0).ToUpper()
                    f.txSenha.Text = "segredo"
                    ClicaBotao(f.CRTBAR1, "SALVA")
                Next
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oMDI.mnuCadOpc(4).PerformClick()
        Verifica()
        Assert.Contains("Falta usuário de acesso ao portal!", Dialogos.Mensagens)
        ' The first evaluator got code 1, and its user, email and password are stored exactly as
        ' typed before the second save.
        Assert.Equal("segredo", Valor("SELECT Pwd FROM ADC_AVALIADOR WHERE CodAvaliador = 1 AND Usuario = 'JOÃO' AND Email = 'joão@externo.com'"))
        Assert.Equal("Ana Parceira", Valor("SELECT NomeAvaliador FROM ADC_AVALIADOR WHERE CodAvaliador = 2"))
    End Sub

    <Fact>
    Public Sub Avaliadores_ColaboradorVinculado_AcessoEEmailDoRH()
        LimpaTabelas("ADC_AVALIADOR", "MATRICULA_EXTERNA")
        ' Only person 601 is deleted from PESSOA_PESS rather than emptying the table. REPLACE
        ' creates the person type, or overwrites it if it exists, without a duplicate-key error.
        Executa("DELETE FROM PESSOA_PESS WHERE pesCodPessoa = 601")
        Executa("REPLACE INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppPesFisCadastro) VALUES ('CL', 'Colaborador', 1)")
        Executa("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao) VALUES (601, '001', 1, 2345, 'Carlos Lima', '01')")
        Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesEmail, pesUserID) VALUES (601, 'CL', 'carlos@empresa.com', 'CARLOS')")
        Quando(Of f77CadAvaliadorAv)(
            Sub(f)
                ClicaBotao(f.CRTBAR1, "INCLUI")
                ' Typing registration 2345 is the only data entry. Name, person code, portal user
                ' and email in the saved row all come from the MATRICULA_EXTERNA and PESSOA_PESS
                ' rows above.
                Digita(f.CRMATR1, "txMatricula", "2345")
                ClicaBotao(f.CRTBAR1, "SALVA")
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oMDI.mnuCadOpc(4).PerformClick()
        Verifica()
        ' The || operator joins the columns into one string, so a single query checks all five.
        ' The last part is a fixed password the evaluator gets when linked to a collaborator.
        Assert.Equal("Carlos Lima|601|CARLOS|carlos@empresa.com|123456", Valor("SELECT NomeAvaliador || '|' || CodPessoa || '|' || Usuario || '|' || Email || '|' || Pwd FROM ADC_AVALIADOR"))
    End Sub

    <Fact>
    Public Sub EmpresasDoAvaliador_VinculaEDesvinculaConfirmando()
        LimpaTabelas("ADC_AVALIADOR", "ADC_AVALIADOR_EMPRESA")
        Executa("INSERT INTO ADC_AVALIADOR (CodAvaliador, NomeAvaliador, Usuario) VALUES (1, 'João Externo', 'JOAO')")
        ' These locals are set inside the nested dialogs and asserted only after they close. A
        ' mismatch is then reported as a plain assertion failure instead of being wrapped by
        ' Verifica.
        Dim iVinculos As Integer, iDesvinculo As Integer, iMensagens As Integer, iRestantes As Integer, bMarcada As Boolean, sEscapou As String = ""
        Quando(Of f77CadAvaliadorAv)(
            Sub(f)
                ClicaLinha(f.grGrid, Linha(f.grGrid, "0001"))
                Quando(Of f77CadEmpAv)(
                    Sub(e)
                        ' Row is set directly before the double-click, which acts on the current
                        ' row. Company "001" is located with Linha.
                        e.Grid1.Row = Linha(e.Grid1, "001")
                        ' The first double-click links the evaluator to company 001, which gives
                        ' iVinculos = 1.
                        DuploClique(e.Grid1)
                        iVinculos = CInt(Valor("SELECT COUNT(*) FROM ADC_AVALIADOR_EMPRESA WHERE CodAvaliador = 1 AND CodEmpresa = '001'"))
                        iDesvinculo = Dialogos.Mensagens.Count
                        ' The next confirmation is answered No, so this double-click keeps the
                        ' link. The following one is answered Yes and removes it, which leaves
                        ' iRestantes at 0.
                        Dialogos.Responde(DialogResult.No)
                        DuploClique(e.Grid1)
                        Dialogos.Responde(DialogResult.Yes)
                        DuploClique(e.Grid1)
                        iMensagens = Dialogos.Mensagens.Count
                        iRestantes = CInt(Valor("SELECT COUNT(*) FROM ADC_AVALIADOR_EMPRESA"))
                        ' Linked meanwhile from elsewhere: the insert's error is shown and the grid shows no link.
                        Executa("INSERT INTO ADC_AVALIADOR_EMPRESA (CodAvaliador, CodEmpresa) VALUES (1, '001')")
                        ' MethodInfo.Invoke wraps any exception from the handler in
                        ' TargetInvocationException. sEscapou stays empty only if the failed
                        ' insert is handled inside the form.
                        Try
                            DuploClique(e.Grid1)
                        Catch ex As Reflection.TargetInvocationException
                            sEscapou = ex.InnerException.Message
                        End Try
                        ' CellPicture is compared by reference with the form's OK picture, so
                        ' bMarcada is True only if the cell shows that exact image.
                        bMarcada = e.Grid1.CellPicture Is e.picOK.Picture
                        ClicaBotao(e.CRTBAR1, "SAI")
                    End Sub)
                ' The companies form opens modally from this button, so its script is armed just
                ' above.
                f.cmdEmpresasVinc.PerformClick()
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oMDI.mnuCadOpc(4).PerformClick()
        Verifica()
        Assert.Equal(1, iVinculos)
        Assert.Equal(iDesvinculo + 2, iMensagens)    ' unlinking asks each time
        Assert.Equal(0, iRestantes)
        Assert.Equal("", sEscapou)
        ' After the duplicate link, the last message the test sees starts with "Erro 15".
        Assert.StartsWith("Erro 15", Dialogos.Mensagens.Last())
        Assert.False(bMarcada)
    End Sub

    <Fact>
    Public Sub Avaliadores_ExclusaoRecusadaComFichaTabulada()
        LimpaTabelas("ADC_AVALIADOR", "ADC_FICHA_TAB")
        Executa("INSERT INTO ADC_AVALIADOR (CodAvaliador, NomeAvaliador, Usuario) VALUES (1, 'João Externo', 'JOAO')")
        ' This tabulated sheet row has CodAvaliador 1, so deleting evaluator 1 is refused with a
        ' message naming that register.
        Executa("INSERT INTO ADC_FICHA_TAB (Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodCompetencia, CodItemCompet, CodAvaliador) VALUES ('2024', 'X', 501, 1, '1', '1', 1)")
        Quando(Of f77CadAvaliadorAv)(
            Sub(f)
                Escolhe(f.grGrid, "0001", f.CRTBAR1, "EXCLUI")
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oMDI.mnuCadOpc(4).PerformClick()
        Verifica()
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Fichas Tabuladas"))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM ADC_AVALIADOR")))
    End Sub

    Private Shared Sub DuploClique(ByVal pGrade As VBLibrary.VB6MSFlexGrid)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pGrade, {EventArgs.Empty})
    End Sub

    ' ---- Parâmetros, Tipos de ficha ----

    <Fact>
    Public Sub Parametros_IncluiEdicaoETipoDeFicha()
        LimpaTabelas("ADC_PARAM", "ADC_TIPO_FICHAS", "ADC_GRUPO_TENDENCIA_AVALIACAO")
        Executa("INSERT INTO ADC_GRUPO_TENDENCIA_AVALIACAO (Codigo, Descricao) VALUES (1, 'Four box'), (2, 'Nine box')")
        ' Menu entry 7 opens the edition parameters form. Its tendency-group picker is fetched
        ' with Aberto because the cmdPL click returns without a modal loop.
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(7)), f77CadFichaParametro)
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        oForm.txEdicao.Text = "2025"
        oForm.txNome.Text = "Avaliação 2025"
        oForm.txPesoTotal.Text = "100"
        oForm.cmdPL.PerformClick()
        Dim oGrupos = Aberto(Of F77CadGrupoTendenciaAval)()
        Escolhe(oGrupos.grGrid, "000002", oGrupos.CRTBAR1, "SELECT")
        Assert.Equal("Nine box", oForm.lblGrupoTendencias.Caption)
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal("Avaliação 2025", Valor("SELECT NomeAvaliacao FROM ADC_PARAM WHERE Edicao = '2025'"))
        ' The saved edition holds group code 2, not the description shown in the caption.
        Assert.Equal(2, CInt(Valor("SELECT CodGrupoTendencias FROM ADC_PARAM WHERE Edicao = '2025'")))

        ' The edition row is chosen by its text "2025" before cmdTipoFichas, which opens the sheet
        ' types for that edition.
        ClicaLinha(oForm.grAval, Linha(oForm.grAval, "2025"))
        oForm.cmdTipoFichas.PerformClick()
        Dim oTipos = Aberto(Of f77CadSubParametros)()
        ClicaBotao(oTipos.CRTBAR1, "INCLUI")
        oTipos.txNome.Text = "Competências 2025"
        oTipos.txPesoTotal.Text = "100"
        oTipos.cbTipoAvaliacao.ListIndex = 1
        oTipos.cmdPL.PerformClick()
        oGrupos = Aberto(Of F77CadGrupoTendenciaAval)()
        Escolhe(oGrupos.grGrid, "000001", oGrupos.CRTBAR1, "SELECT")
        For Each oData In {oTipos.txeDtIniInclusao, oTipos.txeDtFimInclusao, oTipos.txeDtIniRevisao, oTipos.txeDtFimRevisao, oTipos.txeDtIniAvaliacao, oTipos.txeDtFimAvaliacao}
            ' The mask is set before the text so "01/03/2025" fits the "##/##/####" pattern. The
            ' asserted DataFimTabulacao equals that date, since the VB literal #3/1/2025# puts the
            ' month first.
            oData.Mask = "##/##/####"
            oData.Text = "01/03/2025"
        Next
        ClicaBotao(oTipos.CRTBAR1, "SALVA")
        ' The first sheet type saved for edition 2025 gets TipoFicha 1.
        Assert.Equal("Competências 2025", Valor("SELECT NomeAvaliacao FROM ADC_TIPO_FICHAS WHERE Edicao = '2025' AND TipoFicha = 1"))
        Assert.Equal(2, CInt(Valor("SELECT TipoAvaliacao FROM ADC_TIPO_FICHAS WHERE Edicao = '2025'")))
        Assert.Equal(1, CInt(Valor("SELECT CodGrupoTendencias FROM ADC_TIPO_FICHAS WHERE Edicao = '2025'")))
        Assert.Equal(#3/1/2025#, CDate(Valor("SELECT DataFimTabulacao FROM ADC_TIPO_FICHAS WHERE Edicao = '2025'")))
        ClicaBotao(oTipos.CRTBAR1, "SAI")
        ' With valid data, SAI closes and disposes the form, unlike the refused exits in the next
        ' tests.
        Assert.True(oTipos.IsDisposed)
    End Sub

    <Fact>
    Public Sub Parametros_SaidaRecusadaComDuasEdicoesAbertas()
        LimpaTabelas("ADC_PARAM")
        ' Both editions have Finalizada = 0, which is what this exit refusal is about.
        Executa("INSERT INTO ADC_PARAM (CodEmpresa, Edicao, NomeAvaliacao, CodGrupoTendencias, Finalizada, TipoMetas) VALUES ('001', '2024', 'A', 1, 0, 1), ('001', '2025', 'B', 1, 0, 1)")
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(7)), f77CadFichaParametro)
        ClicaBotao(oForm.CRTBAR1, "SAI")
        Assert.Contains("Somente uma Edição pode estar ativa! Finalize as demais edições para prosseguir.", Dialogos.Mensagens)
        Assert.False(oForm.IsDisposed)
    End Sub

    <Fact>
    Public Sub TiposDeFicha_QuadrantesComLacunaRecusados_SaidaRecusadaSemOPeso()
        LimpaTabelas("ADC_PARAM", "ADC_TIPO_FICHAS")
        Executa("INSERT INTO ADC_PARAM (CodEmpresa, Edicao, NomeAvaliacao, PesoTotal, CodGrupoTendencias, Finalizada, TipoMetas) VALUES ('001', '2025', 'A', 100, 1, 0, 1)")
        ' The only sheet type of edition 2025 is on axis 1 with PesoTotal 60, while the edition's
        ' PesoTotal is 100.
        Executa("INSERT INTO ADC_TIPO_FICHAS (CodEmpresa, Edicao, TipoFicha, NomeAvaliacao, TipoAvaliacao, NroEixo, PesoTotal, TipoPeso) VALUES ('001', '2025', 1, 'Competências', 1, 1, 60, 1)")
        Dim oForm = CType(Programa.Abre(oMDI.mnuCadOpc(7)), f77CadFichaParametro)
        ClicaLinha(oForm.grAval, Linha(oForm.grAval, "2025"))
        oForm.cmdTipoFichas.PerformClick()
        Dim oTipos = Aberto(Of f77CadSubParametros)()
        ' Row 1 is the first row after row 0, and here that is the only sheet type.
        ClicaLinha(oTipos.grAval, 1)
        ClicaBotao(oTipos.CRTBAR1, "EDITA")
        ' Changing the evaluation type and setting quadrant 2 to its first entry makes the save
        ' fail the quadrant check named in the message asserted below.
        oTipos.cbTipoAvaliacao.ListIndex = 2
        oTipos.cbQ2.ListIndex = 0
        ClicaBotao(oTipos.CRTBAR1, "SALVA")
        Assert.Contains("As informações dos quadrantes está incorreta!", Dialogos.Mensagens)

        ' Leaving is refused with the axis X weight-sum message, and the form stays open.
        ClicaBotao(oTipos.CRTBAR1, "SAI")
        Assert.Contains(Dialogos.Mensagens, Function(m) m.StartsWith("A soma dos pesos das fichas do Eixo X"))
        Assert.False(oTipos.IsDisposed)
    End Sub

    ' ---- Conceitos, Conceitos do grupo ----

    <Fact>
    Public Sub Conceitos_IncluiGrupoESeusConceitos()
        LimpaTabelas("ADC_GRUPO_CONCEITOS", "ADC_CONCEITO_AVALIACAO")
        Dim sGrupo As String = ""
        ' The concept groups register opens modally from menu entry 9. The concepts form opens
        ' modally from it, so the Quando calls are nested.
        Quando(Of F77CadGrupoConceitosAv)(
            Sub(f)
                ClicaBotao(f.CRTBAR1, "INCLUI")
                f.txtCodGrupo.Text = "G1"
                f.txtDescricao.Text = "Frequência"
                ClicaBotao(f.CRTBAR1, "SALVA")
                ClicaLinha(f.grGrid, Linha(f.grGrid, "G1"))
                Quando(Of f77CadConceitoAv)(
                    Sub(c)
                        Dim oPainel As ToolStripItem = c.stbar1.Panels.Item(1)     ' the whole text shows
                        sGrupo = oPainel.Text & "|" & (oPainel.Width >= TextRenderer.MeasureText(oPainel.Text, oPainel.Font).Width)
                        ' Each entry is description and points split on "|", so "Às vezes|50"
                        ' gives "Às vezes" and "50". The two concepts get codes 1 and 2 in order.
                        For Each p In {"Às vezes|50", "Sempre|100"}
                            ClicaBotao(c.CRTBAR1, "INCLUI")
                            c.txtDescricao.Text = p.Split("|"c)(0)
                            c.txNroPontos.Text = p.Split("|"c)(1)
                            ClicaBotao(c.CRTBAR1, "SALVA")
                        Next
                        ClicaBotao(c.CRTBAR1, "SAI")
                    End Sub)
                f.cmdConceitos.PerformClick()
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oMDI.mnuCadOpc(9).PerformClick()
        Verifica()
        Assert.Equal("Frequência", Valor("SELECT Descricao FROM ADC_GRUPO_CONCEITOS WHERE CodGrupo = 'G1'"))
        Assert.Equal(100, CInt(Valor("SELECT NroPontos FROM ADC_CONCEITO_AVALIACAO WHERE CodGrupo = 'G1' AND CodConceito = 2")))
        Assert.Equal("Às vezes", Valor("SELECT Descricao FROM ADC_CONCEITO_AVALIACAO WHERE CodGrupo = 'G1' AND CodConceito = 1"))
        Assert.Equal("Grupo: G1 - Frequência|True", sGrupo)
    End Sub

    <Fact>
    Public Sub Conceitos_PontosForaDaFaixaESaidaSemCem_Recusados()
        LimpaTabelas("ADC_GRUPO_CONCEITOS", "ADC_CONCEITO_AVALIACAO")
        Executa("INSERT INTO ADC_GRUPO_CONCEITOS (CodGrupo, Descricao) VALUES ('G1', 'Frequência')")
        Dim bAberta As Boolean
        Quando(Of F77CadGrupoConceitosAv)(
            Sub(f)
                ClicaLinha(f.grGrid, Linha(f.grGrid, "G1"))
                Quando(Of f77CadConceitoAv)(
                    Sub(c)
                        ClicaBotao(c.CRTBAR1, "INCLUI")
                        c.txtDescricao.Text = "Às vezes"
                        ' 101 is outside the 0 to 100 range, so this save is refused and the 50
                        ' saved next becomes concept 1.
                        c.txNroPontos.Text = "101"
                        ClicaBotao(c.CRTBAR1, "SALVA")
                        c.txNroPontos.Text = "50"
                        ClicaBotao(c.CRTBAR1, "SALVA")
                        ' The last concept saved has 50 points, not 100, so leaving is refused and
                        ' the form stays open, which bAberta records.
                        ClicaBotao(c.CRTBAR1, "SAI")
                        bAberta = Not c.IsDisposed
                        ClicaBotao(c.CRTBAR1, "INCLUI")
                        c.txtDescricao.Text = "Sempre"
                        c.txNroPontos.Text = "100"
                        ' With a last concept of 100 points, the SAI that follows closes the form
                        ' and ends the modal loop.
                        ClicaBotao(c.CRTBAR1, "SALVA")
                        ClicaBotao(c.CRTBAR1, "SAI")
                    End Sub)
                f.cmdConceitos.PerformClick()
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oMDI.mnuCadOpc(9).PerformClick()
        Verifica()
        Assert.Contains("Número de pontos deve estar entre 0 e 100!", Dialogos.Mensagens)
        Assert.Contains("O último conceito cadastrado deve equivaler a 100 pontos!", Dialogos.Mensagens)
        Assert.True(bAberta)
        Assert.Equal(50, CInt(Valor("SELECT NroPontos FROM ADC_CONCEITO_AVALIACAO WHERE CodGrupo = 'G1' AND CodConceito = 1")))
    End Sub

    <Fact>
    Public Sub Conceitos_ExclusoesRecusadasEmUso()
        LimpaTabelas("ADC_GRUPO_CONCEITOS", "ADC_CONCEITO_AVALIACAO", "AVD_FICHA_PESSOA")
        Executa("INSERT INTO ADC_GRUPO_CONCEITOS (CodGrupo, Descricao) VALUES ('G1', 'Frequência')")
        Executa("INSERT INTO ADC_CONCEITO_AVALIACAO (CodGrupo, CodConceito, Descricao, NroPontos) VALUES ('G1', 1, 'Sempre', 100)")
        ' This AVD_FICHA_PESSOA row exists only for the in-use checks: both the group and the
        ' concept must survive the deletes below.
        Executa("INSERT INTO AVD_FICHA_PESSOA (Edicao, CodPessoa, CodNivel, Periodo, CodCompetencia, CodItem, Nota) VALUES ('2024', 501, 1, 1, 1, 1, 1)")
        Quando(Of F77CadGrupoConceitosAv)(
            Sub(f)
                ' Group G1 still has a concept, so this deletion is refused with a message naming
                ' the group's concepts register.
                Escolhe(f.grGrid, "G1", f.CRTBAR1, "EXCLUI")
                ClicaLinha(f.grGrid, Linha(f.grGrid, "G1"))
                Quando(Of f77CadConceitoAv)(
                    Sub(c)
                        ' The confirmation is answered Yes before EXCLUI, so the refusal asserted
                        ' later cannot come from a declined confirmation.
                        Dialogos.Responde(DialogResult.Yes)
                        Escolhe(c.grGrid, "1", c.CRTBAR1, "EXCLUI")
                        ClicaBotao(c.CRTBAR1, "SAI")
                    End Sub)
                f.cmdConceitos.PerformClick()
                ClicaBotao(f.CRTBAR1, "SAI")
            End Sub)
        oMDI.mnuCadOpc(9).PerformClick()
        Verifica()
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Conceitos do Grupo"))
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Ficha de Avaliação Tabulada"))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM ADC_CONCEITO_AVALIACAO")))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM ADC_GRUPO_CONCEITOS")))
    End Sub

    ' ---- Escalas ----

    <Fact>
    Public Sub Escalas_IncluiGrupoESuasEscalasPeloSeletorDaCompetencia()
        LimpaTabelas("ADC_GRUPO_ESCALAS", "ADC_ESCALA_NOTAS")
        ' "Escala das Notas" (mnuCadOpc_010) is hidden at start and not in the menu array: it opens nothing.
        Assert.False(oMDI.mnuCadOpc_010.Visible)
        Assert.Null(Programa.Abre(oMDI.mnuCadOpc_010))
        Dim oCompet = CType(Programa.Abre(oMDI.mnuCadOpc(0)), f77CadCompet)
        ClicaBotao(oCompet.CRTBAR1, "INCLUI")
        oCompet.cmdPL.PerformClick()
        Dim oForm = Aberto(Of F77CadGrupoEscalasAv)()
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        oForm.txtCodGrupo.Text = "E1"
        oForm.txtDescricao.Text = "De 0 a 100"
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal("De 0 a 100", Valor("SELECT Descricao FROM ADC_GRUPO_ESCALAS WHERE CodGrupo = 'E1'"))

        ' After SAI the picker is opened again, so the instance used below is a new one that lists
        ' E1.
        ClicaBotao(oForm.CRTBAR1, "SAI")
        oCompet.cmdPL.PerformClick()
        oForm = Aberto(Of F77CadGrupoEscalasAv)()
        ClicaLinha(oForm.grGrid, Linha(oForm.grGrid, "E1"))
        oForm.cmdEscalas.PerformClick()
        Dim oEscala = Aberto(Of f77CadEscalaAv)()
        ' Each entry is description, start value and end value split on "|". The two scales get
        ' codes 1 and 2 in group E1, both with OrdemGrauEquiv 1.
        For Each p In {"Regular|0|59", "Bom|60|100"}
            ClicaBotao(oEscala.CRTBAR1, "INCLUI")
            oEscala.txtDescricao.Text = p.Split("|"c)(0)
            oEscala.txValorInicial.Text = p.Split("|"c)(1)
            oEscala.txValorFinal.Text = p.Split("|"c)(2)
            oEscala.txOrdemGrauEquiv.Text = "1"
            ClicaBotao(oEscala.CRTBAR1, "SALVA")
        Next
        Assert.Equal(60, CInt(Valor("SELECT ValorIni FROM ADC_ESCALA_NOTAS WHERE CodGrupoEscala = 'E1' AND CodEscala = 2")))
        Assert.Equal("Regular", Valor("SELECT Descricao FROM ADC_ESCALA_NOTAS WHERE CodGrupoEscala = 'E1' AND CodEscala = 1"))
    End Sub

    <Fact>
    Public Sub Escalas_ValorForaDaFaixaEExclusoesEmUso_Recusados()
        LimpaTabelas("ADC_GRUPO_ESCALAS", "ADC_ESCALA_NOTAS", "AVD_FICHA_PESSOA")
        Executa("INSERT INTO ADC_GRUPO_ESCALAS (CodGrupo, Descricao) VALUES ('E1', 'De 0 a 100')")
        ' The group has one scale from 0 to 100, and the AVD_FICHA_PESSOA row below keeps both the
        ' group and the scale in use.
        Executa("INSERT INTO ADC_ESCALA_NOTAS (CodGrupoEscala, CodEscala, Descricao, ValorIni, ValorFim, OrdemGrauEquiv) VALUES ('E1', 1, 'Bom', 0, 100, 1)")
        Executa("INSERT INTO AVD_FICHA_PESSOA (Edicao, CodPessoa, CodNivel, Periodo, CodCompetencia, CodItem, Nota) VALUES ('2024', 501, 1, 1, 1, 1, 1)")
        Dim oCompet = CType(Programa.Abre(oMDI.mnuCadOpc(0)), f77CadCompet)
        ClicaBotao(oCompet.CRTBAR1, "INCLUI")
        oCompet.cmdPL.PerformClick()
        Dim oForm = Aberto(Of F77CadGrupoEscalasAv)()
        ' E1 has a scale, so deleting the group is refused with a message naming that register.
        Escolhe(oForm.grGrid, "E1", oForm.CRTBAR1, "EXCLUI")
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Escalas do Grupo"))

        ClicaLinha(oForm.grGrid, Linha(oForm.grGrid, "E1"))
        oForm.cmdEscalas.PerformClick()
        Dim oEscala = Aberto(Of f77CadEscalaAv)()
        Escolhe(oEscala.grGrid, "1", oEscala.CRTBAR1, "EDITA")
        oEscala.txValorFinal.Text = "120"
        oEscala.txtDescricao.Text = "Ótimo"
        ClicaBotao(oEscala.CRTBAR1, "SALVA")
        Assert.Contains("Valor final deve estar entre 0 e 100!", Dialogos.Mensagens)
        ' The comma-decimal text "100,5" is refused with the same message, so that message now
        ' appears twice.
        oEscala.txValorFinal.Text = "100,5"
        ClicaBotao(oEscala.CRTBAR1, "SALVA")
        Assert.Equal(2, Dialogos.Mensagens.FindAll(Function(m) m = "Valor final deve estar entre 0 e 100!").Count)
        ' The deletion confirmation is answered Yes, so the refusal that follows comes from the
        ' tabulated-sheet check. The scale keeps its description "Bom".
        Dialogos.Responde(DialogResult.Yes)
        Escolhe(oEscala.grGrid, "1", oEscala.CRTBAR1, "EXCLUI")
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Ficha de Avaliação Tabulada"))
        Assert.Equal("Bom", Valor("SELECT Descricao FROM ADC_ESCALA_NOTAS WHERE CodEscala = 1"))
    End Sub
End Class
