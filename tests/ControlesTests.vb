''' <summary>The maker's controls through the program's forms: the toolbar of a record form, the
''' person selector and the pick list, on the database.</summary>
Public Class ControlesTests
    Implements IDisposable

    ''' <summary>
    ''' A new instance is built for each test, so Sessao.Prepara runs before every test and Dispose
    ''' closes its windows afterwards.
    ''' </summary>
    Public Sub New()
        Sessao.Prepara()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sessao.FechaJanelas()
    End Sub

    <Fact>
    Public Sub Competencia_IncluiESalva()
        LimpaTabelas("AVD_COMPETENCIA")
        Dim oForm As New f77CadCompetencia
        ' Every test loads the form with Load6 before calling Exibe, the same order each time.
        VBLibrary.VB6Methods.Load6(oForm)
        oForm.Exibe(False, 0)
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        oForm.txDenominacao.Text = "Liderança"
        oForm.txDescricao.Text = "Conduz a equipe"
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        ' The table was emptied first, so the first saved competency is expected under code 1.
        Assert.Equal("Liderança", Valor("SELECT Denominacao FROM AVD_COMPETENCIA WHERE CodCompetencia = 1"))
    End Sub

    <Fact>
    Public Sub Competencia_ExclusaoRecusadaQuandoUsadaEmFicha()
        LimpaTabelas("AVD_COMPETENCIA", "AVD_FICHA_COMPETENCIA")
        ' The competency is inserted directly and tied to a ficha row, which is what makes the
        ' delete below be refused.
        HSIS.BDConexao.Execute("INSERT INTO AVD_COMPETENCIA (CodCompetencia, Denominacao) VALUES (1, 'Liderança')")
        HSIS.BDConexao.Execute("INSERT INTO AVD_FICHA_COMPETENCIA (Edicao, CodNivel, Periodo, CodCompetencia) VALUES ('2024', 1, 1, 1)")
        Dim oForm As New f77CadCompetencia
        VBLibrary.VB6Methods.Load6(oForm)
        oForm.Exibe(False, 0)
        ClicaLinha(oForm.grGrid, 1)
        ClicaBotao(oForm.CRTBAR1, "EXCLUI")
        ' Dialogos.Mensagens keeps the text of each message box answered during the test. The
        ' refusal is checked both by its message and by the row still being there.
        Assert.Contains(Dialogos.Mensagens, Function(m) m.Contains("Ficha de Avaliação Modelo"))
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM AVD_COMPETENCIA")))
    End Sub

    <Fact>
    Public Sub Avaliador_SeletorPreencheAPessoaDaMatricula()
        LimpaTabelas("AVD_AVALIADOR", "MATRICULA_EXTERNA")
        ' Two people share matrícula 1234 in different companies. The test expects person 501 of
        ' company '001', so the number alone would not tell them apart.
        HSIS.BDConexao.Execute("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao) VALUES (501, '001', 1, 1234, 'Maria Souza', '01'), (502, '002', 1, 1234, 'Outra Empresa', '01')")
        Dim oForm As New f77CadAvaliador
        VBLibrary.VB6Methods.Load6(oForm)
        oForm.Exibe(False, 0)
        ClicaBotao(oForm.CRTBAR1, "INCLUI")
        Digita(oForm.CRMATR1, "txMatricula", "1234")
        Assert.Equal("Maria Souza", oForm.txNomeAvaliador.Text)
        ClicaBotao(oForm.CRTBAR1, "SALVA")
        Assert.Equal(501, CInt(Valor("SELECT CodPessoa FROM AVD_AVALIADOR")))
    End Sub

    <Fact>
    Public Sub Meta_ListaDeFiliaisDevolveAEscolhida()
        ' Deleting before inserting lets the test run again without emptying the FILIAL table.
        HSIS.BDConexao.Execute("DELETE FROM FILIAL WHERE filNroFilial = 2")
        HSIS.BDConexao.Execute("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial) VALUES ('001', 2, 'Filial 2')")
        Dim oForm As New f77CadMeta
        VBLibrary.VB6Methods.Load6(oForm)
        oForm.Exibe(False, 0)
        Escolhera("2")
        oForm.cmdPL1(0).PerformClick()
        Assert.Equal("2", oForm.txtNroFilial.Text)
        Assert.Equal("Filial 2", oForm.lblNroFilial.Caption)
    End Sub
End Class
