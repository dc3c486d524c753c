Partial Class f77RelatorioGeralAdc
	Inherits VBLibrary.VB6Form

    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents fraQbr As VBLibrary.VB6Frame
    Public WithEvents cbSelTipoAvaliacao As VBLibrary.VB6ComboBox
    Public WithEvents cbSelEdicao As VBLibrary.VB6ComboBox
    Public WithEvents fraColaboradores As VBLibrary.VB6Frame
    Public WithEvents lstColabSelecionados As VBLibrary.VB6ListBox
    Public WithEvents cmdSelecionaColabs As VBLibrary.VB6CommandButton
    Public WithEvents cmdRemoveSel As VBLibrary.VB6CommandButton
    Public WithEvents cmdRemoveTodos As VBLibrary.VB6CommandButton
    Public WithEvents fraDtAdm As VBLibrary.VB6Frame
    Public WithEvents mskDtAdmI As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDtAdmF As VBLibrary.VB6MaskEdBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents fraOptRel As VBLibrary.VB6Frame
    Public WithEvents chkGrafBox As VBLibrary.VB6CheckBox
    Public WithEvents chkSomenteNaoAval As VBLibrary.VB6CheckBox
    Public WithEvents chkSintetica As VBLibrary.VB6CheckBox
    Public WithEvents chkModoGrafico As VBLibrary.VB6CheckBox
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents lstSituacao As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents lstFilial As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents lstLotacao As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents lstTipoPessoa As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents lstGrupoCargos As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents lstCargo As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage7 As System.Windows.Forms.TabPage
End Class
