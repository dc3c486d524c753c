Partial Class f77RelatorioGeralAdc
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
    Public WithEvents lstCompetencia As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage8 As System.Windows.Forms.TabPage
    Public WithEvents lstItemAvaliacao As VBLibrary.VB6CheckedListBox
    Public WithEvents stBar1 As VBLibrary.VB6StatusBar
    Public WithEvents stBar1_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents chkEvidComentPlanoAc As VBLibrary.VB6CheckBox
#End Region 

    Friend Structure tDetalhe
        Public NroEstacao As Short
        Public Edicao As String
        Public ChvAgrup As String
        Public CodPessoa As Integer
        Public TipoFicha As Short
        Public CodCompetencia As String
        Public DenominacaoCompetencia As String
        Public Descricao01 As String
        Public Descricao02 As String
        Public Descricao03 As String
        Public Descricao04 As String
        Public Descricao05 As String
        Public Descricao06 As String
        Public PesoCompetencia As Double
        Public NotaFinalCompet As Double
        Public NotaPercentFinalCompet As Double
    End Structure

    Friend Structure tDetalheItem
        Public NroEstacao As Short
        Public Edicao As String
        Public ChvAgrup As String
        Public CodPessoa As Integer
        Public TipoFicha As Short
        Public CodCompetencia As String
        Public CodItemCompet As String
        Public DenominacaoItemCompet As String
        Public Descricao01 As String
        Public Descricao02 As String
        Public Descricao03 As String
        Public Descricao04 As String
        Public Descricao05 As String
        Public Descricao06 As String
        Public PesoItem As Double
        Public NotaFinalItem As Double
        Public NotaPercentFinalItem As Double
    End Structure

    Friend Structure tDetalheItemAval
        Public NroEstacao As Short
        Public Edicao As String
        Public ChvAgrup As String
        Public CodPessoa As Integer
        Public TipoFicha As Short
        Public CodCompetencia As String
        Public CodItemCompet As String
        Public CodAvaliador As Integer
        Public TipoAvaliador As Short
        Public Resposta As String
        Public RespostaCons As String
        Public NotaAvaliador As Double
        Public NotaAvaliadorCons As Double
        Public NotaPercentAvaliador As Double
        Public NotaPercentAvaliadorCons As Double
        Public Evidencia01 As String
        Public Evidencia02 As String
        Public Evidencia03 As String
        Public Evidencia04 As String
        Public Comentario01 As String
        Public Comentario02 As String
        Public Comentario03 As String
        Public Comentario04 As String
        Public PlanoAcao01 As String
        Public PlanoAcao02 As String
        Public PlanoAcao03 As String
        Public PlanoAcao04 As String
    End Structure

    Friend Structure tHeader
        Public NroEstacao As Short
        Public Edicao As String
        Public ChvAgrup As String
        Public CodPessoa As Integer
        Public Abrangencia As Short
        Public QtdTipoFichas As Short
        Public NomeEdicao As String
        Public PesoEdicao As Double
        Public TendenciaFinal As String
        Public RecomendacaoFinal01 As String
        Public RecomendacaoFinal02 As String
        Public RecomendacaoFinal03 As String
        Public RecomendacaoFinal04 As String
        Public RecomendacaoFinal05 As String
        Public RecomendacaoFinal06 As String
        Public StatusAvaliacao As Short
        Public Observacao As String
        Public Finalizada As Short
    End Structure

    Friend Structure tSubHeader
        Public NroEstacao As Short
        Public Edicao As String
        Public ChvAgrup As String
        Public CodPessoa As Integer
        Public TipoFicha As Short
        Public NroEixo As Short
        Public PesoFicha As Double
        Public NotaFinal As Double
        Public TendenciaFinal As String
        Public RecomendacaoFinal01 As String
        Public RecomendacaoFinal02 As String
        Public RecomendacaoFinal03 As String
        Public RecomendacaoFinal04 As String
        Public RecomendacaoFinal05 As String
        Public RecomendacaoFinal06 As String
        Public StatusFicha As Short
        Public DataInicioTabulacao As String
        Public DataFimTabulacao As String
        Public Observacao As String
    End Structure

    Friend Structure tSubHeaderComplem
        Public NroEstacao As Short
        Public Edicao As String
        Public ChvAgrup As String
        Public CodPessoa As Integer
        Public TipoFicha As Short
        Public CodCompetencia As String
        Public CodItemCompet As String
        Public TipoComplemento As Short
        Public NroSequencial As Short
        Public Conteudo01 As String
        Public Conteudo02 As String
        Public Conteudo03 As String
        Public Conteudo04 As String
        Public DataInclusao As String
        Public PrazoConclusao As String
        Public DataConclusao As String
        Public Status As Short
    End Structure
End Class
