''' <summary>
''' Runs a competency record through the register's whole cycle: insert, edit, load by its code and
''' delete. It checks that the edited name replaces the old one and that the record is gone
''' afterwards.
''' </summary>
Public Class CadastrosTests
    <Fact>
    Public Sub CompetenciaDoPortal_IncluiEditaCarregaExclui()
        LimpaTabelas("ADC_COMPETENCIA")
        Dim oCad As New o77CadCompet With {.BDConexao = HSIS.BDConexao, .BDClasse = HSIS.BDClasse}
        ' The apostrophe in the description checks that quoted text comes back unchanged after
        ' writing and reading.
        Dim oComp As New o77Compet With {.CodCompetencia = "1", .Denominacao = "Liderança", .Descricao01 = "Conduz a equipe d'água"}
        oCad.Inclui(oComp)
        oComp.Denominacao = "Liderança de equipes"
        oCad.Edita(oComp)

        oCad.Carrega(oComp.CodCompetencia, 0)
        Assert.Equal(1, CInt(oCad.Contador))
        Assert.Equal("Liderança de equipes", oCad.Item(1).Denominacao)
        Assert.Equal("Conduz a equipe d'água", oCad.Item(1).Descricao01)

        oCad.Exclui(oComp)
        oCad.Carrega("", 0)
        Assert.Equal(0, CInt(oCad.Contador))
    End Sub
End Class
