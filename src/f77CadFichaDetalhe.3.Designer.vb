Imports VBLibrary

Partial Friend Class f77CadFichaDetalhe
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents Label2 As VB6Label
	Public WithEvents Label12 As VB6Label
	Public WithEvents Label4 As VB6Label
	Public WithEvents Label14_000 As VB6Label
	Public WithEvents Label13 As VB6Label
    Public WithEvents fraAplicacao As VB6Frame
    Public WithEvents lstColabSelecionados As VB6ListBox
    Public WithEvents cbAplicacaoFicha As VB6ComboBox
    Public WithEvents Label3 As VB6Label
    Public WithEvents stBar1_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ImageList1_Control As System.Windows.Forms.ImageList
    Public WithEvents cmdSelCargos As VB6CommandButton
    Public WithEvents lstCargosSelecionados As VB6ListBox
    Public WithEvents cmdReplicaMetasOrg As VB6CommandButton
#End Region
End Class
