''' <summary>The registers whose forms were missing, driven through their toolbars as a user does.</summary>
Public Class FormulariosTests
    Implements IDisposable

    Public Sub New()
        Sessao.Prepara()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sessao.FechaJanelas()
    End Sub

    <Fact>
    Public Sub NivelSalvo_EscolhidoNaFichaModelo()
        ' Both tables start empty, so the first saved level gets code 1, which the queries below
        ' and the picker's grid row 1 rely on.
        LimpaTabelas("AVD_FICHA_HEADER", "AVD_NIVEL_HIERARQUICO")
        Dim fNivel As New f77CadNivelHierarquico
        VBLibrary.VB6Methods.Load6(fNivel)
        fNivel.Exibe(False, 0)
        ClicaBotao(fNivel.CRTBAR1, "INCLUI")
        fNivel.txDenominacao.Text = "Gerência"
        ' The weight is typed with a comma as decimal separator, and the check below expects the
        ' stored value to read back as 0.4.
        fNivel.txPesoMediaTecnica.Text = "0,4"
        ClicaBotao(fNivel.CRTBAR1, "SALVA")
        ' The register is closed before the sheet is opened, so the `Single()` lookup below can
        ' only find the instance that the sheet's level button opens.
        ClicaBotao(fNivel.CRTBAR1, "SAI")
        Assert.Equal("Gerência", Valor("SELECT Denominacao FROM AVD_NIVEL_HIERARQUICO WHERE CodNivel = 1"))
        Assert.Equal(0.4, CDbl(Valor("SELECT PesoMediaTecnica FROM AVD_NIVEL_HIERARQUICO WHERE CodNivel = 1")))

        ' The model sheet's level button opens the register as a picker, which returns the chosen
        ' level to the sheet.
        Dim fFicha As New f77CadFichaHeader
        VBLibrary.VB6Methods.Load6(fFicha)
        fFicha.Exibe(False, 0)
        ClicaBotao(fFicha.CRTBAR1, "INCLUI")
        fFicha.SSTAB1.Tab = 1 ' the user opens the edit tab
        fFicha.cmdCodNivel.PerformClick()
        ' `Single` throws unless exactly one level register is open, so this also checks that the
        ' button opened one picker and no more.
        Dim fEscolha As f77CadNivelHierarquico = Application.OpenForms.OfType(Of f77CadNivelHierarquico)().Single()
        ClicaLinha(fEscolha.grGrid, 1)
        ' SELECT on the picker hands the highlighted level back to the sheet. The asserts then
        ' check the code field, the name caption and that the picker disposed of itself.
        ClicaBotao(fEscolha.CRTBAR1, "SELECT")
        Assert.Equal("1", fFicha.txCodNivel.Text)
        Assert.Equal("Gerência", fFicha.lblNivel.Caption)
        Assert.True(fEscolha.IsDisposed)
        ' Empty means no message box appeared anywhere in the flow, whether warning or error.
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub TipoDeQuestao_SalvoComTitulos()
        LimpaTabelas("AVD_TPQUESTAOAVAL_TITCOL", "AVD_AVALCLIMA_TPQUESTAO")
        Dim f As New f77AvalClimaTpQuestao
        f.Show()
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txTipoQuestao.Text = "1"
        f.txDenominacao.Text = "Concordância"
        f.opResposta(0).Value = True
        f.txTitulo.Text = "Concordo"
        ' Each click appends the typed title as the next column. Two clicks give a column count of
        ' 2, with "Discordo" stored at order 2.
        f.cmdIncluiTitulo.PerformClick()
        f.txTitulo.Text = "Discordo"
        f.cmdIncluiTitulo.PerformClick()
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal(2, CInt(Valor("SELECT etqNroColunas FROM AVD_AVALCLIMA_TPQUESTAO WHERE etqTipoQuestao = 1")))
        Assert.Equal("Discordo", Valor("SELECT etcTituloColuna FROM AVD_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao = 1 AND etcNroOrdem = 2"))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub GrupoDeQuestoes_Salvo()
        LimpaTabelas("AVD_AVALCLIMA_QUESTAO", "AVD_QUESTAOAVAL_GRUPO")
        Dim f As New f77AvalClimaGrpQuestao
        f.Show()
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txCodGrupo.Text = "AMB"
        f.txDenominacao.Text = "Ambiente de trabalho"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("Ambiente de trabalho", Valor("SELECT egrDenominacao FROM AVD_QUESTAOAVAL_GRUPO WHERE egrCodGrupo = 'AMB'"))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub Questao_SalvaComTextoLongo()
        LimpaTabelas("AVD_AVALCLIMA_QUESTAO", "AVD_QUESTAOAVAL_GRUPO", "AVD_AVALCLIMA_TPQUESTAO")
        ' One group and one question type are inserted, so index 0 in each combo selects them.
        HSIS.BDConexao.Execute("INSERT INTO AVD_QUESTAOAVAL_GRUPO VALUES ('AMB', 'Ambiente')")
        HSIS.BDConexao.Execute("INSERT INTO AVD_AVALCLIMA_TPQUESTAO VALUES (2, 'Livre', 1, 1)")
        Dim f As New f77AvalClimaQuestoes
        f.Show()
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.cbGrupo.ListIndex = 0
        f.cbTipoQuestao.ListIndex = 0
        ' The text is 264 characters: 250 filler characters, then the 14-character question. The
        ' query below expects `eqsTexto1` to hold only the characters after the first 250, so the
        ' form splits long text across columns.
        f.txTexto.Text = New String("a"c, 250) & "O que mudaria?"
        ClicaBotao(f.CRTBAR1, "SALVA")
        Assert.Equal("O que mudaria?", Valor("SELECT eqsTexto1 FROM AVD_AVALCLIMA_QUESTAO WHERE eqsCodQuestao = 1 AND eqsCodGrupo = 'AMB' AND eqsTipoQuestao = 2"))
        Assert.Empty(Dialogos.Mensagens)
    End Sub

    <Fact>
    Public Sub FichaDePesquisa_MontadaComQuestao()
        LimpaTabelas("AVD_AVALCLIMA_FICHADET", "AVD_AVALCLIMA_FICHAHDR", "AVD_AVALCLIMA_QUESTAO", "AVD_QUESTAOAVAL_GRUPO")
        HSIS.BDConexao.Execute("INSERT INTO AVD_QUESTAOAVAL_GRUPO VALUES ('AMB', 'Ambiente')")
        ' Question 7 is the only question, so index 0 in `lstQuestoes` below picks it.
        HSIS.BDConexao.Execute("INSERT INTO AVD_AVALCLIMA_QUESTAO VALUES (7, 2, 'Gosta do ambiente?', '', 'AMB')")
        Dim f As New f77AvalClimaFichaHeader
        f.Show()
        ClicaBotao(f.CRTBAR1, "INCLUI")
        f.txCodFicha.Text = "F1"
        f.txDenominacao.Text = "Clima 2026"
        f.lstQuestoes.ListIndex = 0
        f.cmdInclui.PerformClick()
        ClicaBotao(f.CRTBAR1, "SALVA")
        ' A new research sheet is saved with `efhHabilitado` 0. Its one included question gets
        ' order 1.
        Assert.Equal(0, CInt(Valor("SELECT efhHabilitado FROM AVD_AVALCLIMA_FICHAHDR WHERE efhCodFicha = 'F1'")))
        Assert.Equal(1, CInt(Valor("SELECT efdOrdemQuestao FROM AVD_AVALCLIMA_FICHADET WHERE efdCodFicha = 'F1' AND efdCodQuestao = 7")))
        Assert.Empty(Dialogos.Mensagens)
    End Sub
End Class
