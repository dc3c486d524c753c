''' <summary>The program's own methods written for its forms, through those forms: a record
''' toolbar and the saving of an edition.</summary>
Public Class MetodosTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Sessao.Prepara runs before every test and
    ''' Dispose runs after it.
    ''' </summary>
    Public Sub New()
        Sessao.Prepara()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Windows that a test leaves open are closed here, so the next test does not find them.
        Sessao.FechaJanelas()
    End Sub

    <Fact>
    Public Sub CadCompet_IncluiSalvaEExclui()
        ' The competence tables are emptied first, so the count of zero after the exclusion
        ' reflects this test alone.
        LimpaTabelas("ADC_COMPETENCIA", "ADC_COMPETENCIA_ITEM", "ADC_PARAM_DET")
        Dim oForm As New f77CadCompet
        VBLibrary.VB6Methods.Load6(oForm)
        oForm.Exibe(False, "", 1)
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        oForm.txCodCompetencia.Text = "C1"
        oForm.txDenominacao.Text = "Comunicação"
        oForm.txDescricao.Text = "Expõe as ideias com clareza"
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal("Comunicação", Valor("SELECT Denominacao FROM ADC_COMPETENCIA WHERE CodCompetencia = 'C1'"))

        ClicaLinha(oForm.grGrid, 1)
        ' The Yes answer is queued before EXCLUI. The form's confirmation, checked below, is then
        ' accepted and the row is removed.
        Dialogos.Responde(DialogResult.Yes)
        ClicaBotao(oForm.CRTBAR1, "EXCLUI")
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Confirma a exclusão"))
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM ADC_COMPETENCIA")))
    End Sub

    <Fact>
    Public Sub CadFichaParametro_SalvaAEdicaoEditada()
        LimpaTabelas("ADC_PARAM")
        HSIS.BDConexao.Execute("INSERT INTO ADC_PARAM (CodEmpresa, Edicao, NomeAvaliacao, Abrangencia, PesoTotal, Finalizada, CodGrupoTendencias, TipoMetas) VALUES ('001', '2024', 'Avaliação 2024', 1, 100, 0, 1, 1)")
        Dim oForm As New f77CadFichaParametro
        oForm.Show()
        ClicaLinha(oForm.grAval, 1)
        ClicaBotao(oForm.CRTBAR1, "EDITA")
        oForm.txNome.Text = "Avaliação anual 2024"
        ' ListIndex 2, the third entry of the list, is expected back as Abrangencia 3 in the
        ' table.
        oForm.cbAbrangencia.ListIndex = 2
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal("Avaliação anual 2024", Valor("SELECT NomeAvaliacao FROM ADC_PARAM WHERE Edicao = '2024'"))
        Assert.Equal(3, CInt(Valor("SELECT Abrangencia FROM ADC_PARAM WHERE Edicao = '2024'")))
        ' The goal type has no field on the form and keeps its value.
        Assert.Equal(1, CInt(Valor("SELECT TipoMetas FROM ADC_PARAM WHERE Edicao = '2024'")))
    End Sub
End Class
