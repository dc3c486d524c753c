Partial Class f77RelatorioGeral
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents SSTab1_TabPage6 As System.Windows.Forms.TabPage
	Public WithEvents cmdDesTodos_005 As VBLibrary.VB6CommandButton
	Public WithEvents cmdSelTodos_005 As VBLibrary.VB6CommandButton
	Public WithEvents lstNivelHierarquico As VBLibrary.VB6CheckedListBox
	Public WithEvents SSTab1_TabPage7 As System.Windows.Forms.TabPage
	Public WithEvents cmdDesTodos_006 As VBLibrary.VB6CommandButton
	Public WithEvents cmdSelTodos_006 As VBLibrary.VB6CommandButton
	Public WithEvents lstCargo As VBLibrary.VB6CheckedListBox
	Public WithEvents SSTab1_TabPage8 As System.Windows.Forms.TabPage
	Public WithEvents lstCompetencia As VBLibrary.VB6CheckedListBox
	Public WithEvents cmdDesTodos_007 As VBLibrary.VB6CommandButton
	Public WithEvents cmdSelTodos_007 As VBLibrary.VB6CommandButton
	Public WithEvents SSTab1_TabPage9 As System.Windows.Forms.TabPage
	Public WithEvents lstItemAvaliacao As VBLibrary.VB6CheckedListBox
	Public WithEvents cmdDesTodos_008 As VBLibrary.VB6CommandButton
	Public WithEvents cmdSelTodos_008 As VBLibrary.VB6CommandButton
	Public WithEvents SSTab1_TabPage10 As System.Windows.Forms.TabPage
	Public WithEvents lstTendencia As VBLibrary.VB6CheckedListBox
	Public WithEvents cmdSelTodos_009 As VBLibrary.VB6CommandButton
	Public WithEvents cmdDesTodos_009 As VBLibrary.VB6CommandButton
	Public WithEvents SSTab1_TabPage11 As System.Windows.Forms.TabPage
	Public WithEvents lstMedia As VBLibrary.VB6CheckedListBox
	Public WithEvents cmdDesTodos_010 As VBLibrary.VB6CommandButton
	Public WithEvents cmdSelTodos_010 As VBLibrary.VB6CommandButton
#End Region
End Class
