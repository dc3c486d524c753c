Partial Class f77CadFichaDetalhe
    Inherits VBLibrary.VB6Form

#Region "Windows Form Designer generated code "
    Public WithEvents ImageList1 As VBLibrary.VB6ImageList
    Public WithEvents stBar1 As VBLibrary.VB6StatusBar
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cbSelFiltro2 As VBLibrary.VB6ComboBox
    Public WithEvents cbSelFilial As VBLibrary.VB6ComboBox
    Public WithEvents cbSelTipoAvaliacao As VBLibrary.VB6ComboBox
    Public WithEvents cmdDuplicaFicha As VBLibrary.VB6CommandButton
    Public WithEvents chkExibeSomenteAtivas As VBLibrary.VB6CheckBox
    Public WithEvents cbSelEdicao As VBLibrary.VB6ComboBox
    Public WithEvents grAval As VBLibrary.VB6MSFlexGrid
    Public WithEvents lblSelFiltro2 As VBLibrary.VB6Label
    Public WithEvents lblSelFilial As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents fraQuestionario As VBLibrary.VB6Frame
    Public WithEvents fraPesoManual As VBLibrary.VB6Frame
    Public WithEvents txPesoQuestao As VBLibrary.VB6TextBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents chkFinalizada As VBLibrary.VB6CheckBox
    Public WithEvents fraInformacao As VBLibrary.VB6Frame
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents lblQtdMinMetas As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents lblQtdmaxmetas As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents cmdMoverBaixo As VBLibrary.VB6CommandButton
    Public WithEvents cmdMoverCima As VBLibrary.VB6CommandButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents cmdRemoveTudo As VBLibrary.VB6CommandButton
    Public WithEvents cmdRemoveSel As VBLibrary.VB6CommandButton
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCompetencia As VBLibrary.VB6TextBox
    Public WithEvents TWQuestionario As VBLibrary.VB6TreeView
    Public WithEvents lblPesoTotal As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents lblCompetencia As VBLibrary.VB6Label
    Public WithEvents fraFiltro As VBLibrary.VB6Frame
    Public WithEvents cbCargo As VBLibrary.VB6ComboBox
    Public WithEvents cbTipoAvaliacao As VBLibrary.VB6ComboBox
    Public WithEvents cbGrupoAtividades As VBLibrary.VB6ComboBox
    Public WithEvents cbLotacao As VBLibrary.VB6ComboBox
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
#End Region 
End Class
