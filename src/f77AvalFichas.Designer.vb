<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalFichas
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents fraColaboradores As VBLibrary.VB6Frame
	Public WithEvents cmdRemoveTodos As VBLibrary.VB6CommandButton
	Public WithEvents cmdRemoveSel As VBLibrary.VB6CommandButton
	Public WithEvents cmdSelecionaColabs As VBLibrary.VB6CommandButton
	Public WithEvents lstColabSelecionados As VBLibrary.VB6ListBox
	Public WithEvents fraFiltroSelecao As VBLibrary.VB6Frame
	Public WithEvents cbSelEdicao As VBLibrary.VB6ComboBox
	Public WithEvents cbSelTipoAvaliacao As VBLibrary.VB6ComboBox
	Public WithEvents cbSelFilial As VBLibrary.VB6ComboBox
	Public WithEvents cbSelFiltro2 As VBLibrary.VB6ComboBox
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents lblSelFilial As VBLibrary.VB6Label
	Public WithEvents lblSelFiltro2 As VBLibrary.VB6Label
	Public WithEvents fraColaborador As VBLibrary.VB6Frame
	Public WithEvents CRMATR1 As CRSelMat80.CRMATR
	Public WithEvents fraFicha As VBLibrary.VB6Frame
	Public WithEvents grAval As VBLibrary.VB6MSFlexGrid
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents stBar1 As VBLibrary.VB6StatusBar
	Public WithEvents picTitulo As VBLibrary.VB6PictureBox
	Public WithEvents lblSubtitulo As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents stBar1_Control As System.Windows.Forms.StatusStrip
	Public WithEvents stBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents stBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents stBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents stBar1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77AvalFichas))
		Me.fraColaboradores = New VBLibrary.VB6Frame
		Me.cmdRemoveTodos = New VBLibrary.VB6CommandButton
		Me.cmdRemoveSel = New VBLibrary.VB6CommandButton
		Me.cmdSelecionaColabs = New VBLibrary.VB6CommandButton
		Me.lstColabSelecionados = New VBLibrary.VB6ListBox
		Me.fraFiltroSelecao = New VBLibrary.VB6Frame
		Me.cbSelEdicao = New VBLibrary.VB6ComboBox
		Me.cbSelTipoAvaliacao = New VBLibrary.VB6ComboBox
		Me.cbSelFilial = New VBLibrary.VB6ComboBox
		Me.cbSelFiltro2 = New VBLibrary.VB6ComboBox
		Me.Label10 = New VBLibrary.VB6Label
		Me.Label11 = New VBLibrary.VB6Label
		Me.lblSelFilial = New VBLibrary.VB6Label
		Me.lblSelFiltro2 = New VBLibrary.VB6Label
		Me.fraColaborador = New VBLibrary.VB6Frame
		Me.CRMATR1 = New CRSelMat80.CRMATR
		Me.fraFicha = New VBLibrary.VB6Frame
		Me.grAval = New VBLibrary.VB6MSFlexGrid
		Me.Label2 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.stBar1 = New VBLibrary.VB6StatusBar
		Me.stBar1_Control = New System.Windows.Forms.StatusStrip
		Me.stBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.stBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
		Me.stBar1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
		Me.stBar1_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
		Me.picTitulo = New VBLibrary.VB6PictureBox
		Me.lblTitulo = New VBLibrary.VB6Label
		Me.lblSubtitulo = New VBLibrary.VB6Label
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.fraColaboradores.SuspendLayout()
		Me.fraFiltroSelecao.SuspendLayout()
		Me.fraColaborador.SuspendLayout()
		CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraFicha.SuspendLayout()
		CType(Me.grAval, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.stBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.stBar1_Control.SuspendLayout()
		CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picTitulo.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'fraColaboradores
		'
		Me.fraColaboradores.BackColor = System.Drawing.SystemColors.Control
		Me.fraColaboradores.Controls.Add(Me.cmdRemoveTodos)
		Me.fraColaboradores.Controls.Add(Me.cmdRemoveSel)
		Me.fraColaboradores.Controls.Add(Me.cmdSelecionaColabs)
		Me.fraColaboradores.Controls.Add(Me.lstColabSelecionados)
		Me.fraColaboradores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraColaboradores.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraColaboradores.Location = New System.Drawing.Point(532, 120)
		Me.fraColaboradores.Name = "fraColaboradores"
		Me.fraColaboradores.Size = New System.Drawing.Size(481, 187)
		Me.fraColaboradores.TabIndex = 18
		Me.fraColaboradores.TabStop = False
		Me.fraColaboradores.Text = "Colaboradores Selecionados"
		'
		'cmdRemoveTodos
		'
		Me.cmdRemoveTodos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemoveTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemoveTodos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemoveTodos.Location = New System.Drawing.Point(143, 156)
		Me.cmdRemoveTodos.Name = "cmdRemoveTodos"
		Me.cmdRemoveTodos.Size = New System.Drawing.Size(107, 21)
		Me.cmdRemoveTodos.TabIndex = 22
		Me.cmdRemoveTodos.Text = "&Remove Todos"
		Me.cmdRemoveTodos.UseVisualStyleBackColor = False
		'
		'cmdRemoveSel
		'
		Me.cmdRemoveSel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemoveSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemoveSel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemoveSel.Location = New System.Drawing.Point(9, 156)
		Me.cmdRemoveSel.Name = "cmdRemoveSel"
		Me.cmdRemoveSel.Size = New System.Drawing.Size(129, 21)
		Me.cmdRemoveSel.TabIndex = 21
		Me.cmdRemoveSel.Text = "Remo&ve Selecionado"
		Me.cmdRemoveSel.UseVisualStyleBackColor = False
		'
		'cmdSelecionaColabs
		'
		Me.cmdSelecionaColabs.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelecionaColabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSelecionaColabs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelecionaColabs.Location = New System.Drawing.Point(342, 156)
		Me.cmdSelecionaColabs.Name = "cmdSelecionaColabs"
		Me.cmdSelecionaColabs.Size = New System.Drawing.Size(128, 21)
		Me.cmdSelecionaColabs.TabIndex = 20
		Me.cmdSelecionaColabs.Text = "&Busca Colaboradores"
		Me.cmdSelecionaColabs.UseVisualStyleBackColor = False
		'
		'lstColabSelecionados
		'
		Me.lstColabSelecionados.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstColabSelecionados.ItemHeight = 14
		Me.lstColabSelecionados.Location = New System.Drawing.Point(10, 20)
		Me.lstColabSelecionados.Name = "lstColabSelecionados"
		Me.lstColabSelecionados.Size = New System.Drawing.Size(459, 130)
		Me.lstColabSelecionados.TabIndex = 19
		'
		'fraFiltroSelecao
		'
		Me.fraFiltroSelecao.BackColor = System.Drawing.SystemColors.Control
		Me.fraFiltroSelecao.Controls.Add(Me.cbSelEdicao)
		Me.fraFiltroSelecao.Controls.Add(Me.cbSelTipoAvaliacao)
		Me.fraFiltroSelecao.Controls.Add(Me.cbSelFilial)
		Me.fraFiltroSelecao.Controls.Add(Me.cbSelFiltro2)
		Me.fraFiltroSelecao.Controls.Add(Me.Label10)
		Me.fraFiltroSelecao.Controls.Add(Me.Label11)
		Me.fraFiltroSelecao.Controls.Add(Me.lblSelFilial)
		Me.fraFiltroSelecao.Controls.Add(Me.lblSelFiltro2)
		Me.fraFiltroSelecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFiltroSelecao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFiltroSelecao.Location = New System.Drawing.Point(8, 120)
		Me.fraFiltroSelecao.Name = "fraFiltroSelecao"
		Me.fraFiltroSelecao.Size = New System.Drawing.Size(518, 81)
		Me.fraFiltroSelecao.TabIndex = 9
		Me.fraFiltroSelecao.TabStop = False
		Me.fraFiltroSelecao.Text = "Filtro de Seleção"
		'
		'cbSelEdicao
		'
		Me.cbSelEdicao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSelEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSelEdicao.Location = New System.Drawing.Point(48, 24)
		Me.cbSelEdicao.Name = "cbSelEdicao"
		Me.cbSelEdicao.Size = New System.Drawing.Size(113, 21)
		Me.cbSelEdicao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbSelEdicao.TabIndex = 13
		'
		'cbSelTipoAvaliacao
		'
		Me.cbSelTipoAvaliacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSelTipoAvaliacao.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSelTipoAvaliacao.ForeColor = System.Drawing.Color.Black
		Me.cbSelTipoAvaliacao.Location = New System.Drawing.Point(336, 23)
		Me.cbSelTipoAvaliacao.Name = "cbSelTipoAvaliacao"
		Me.cbSelTipoAvaliacao.Size = New System.Drawing.Size(175, 22)
		Me.cbSelTipoAvaliacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbSelTipoAvaliacao.TabIndex = 12
		'
		'cbSelFilial
		'
		Me.cbSelFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSelFilial.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSelFilial.Location = New System.Drawing.Point(48, 51)
		Me.cbSelFilial.Name = "cbSelFilial"
		Me.cbSelFilial.Size = New System.Drawing.Size(81, 22)
		Me.cbSelFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbSelFilial.TabIndex = 11
		Me.cbSelFilial.Visible = False
		'
		'cbSelFiltro2
		'
		Me.cbSelFiltro2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSelFiltro2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSelFiltro2.Location = New System.Drawing.Point(200, 51)
		Me.cbSelFiltro2.Name = "cbSelFiltro2"
		Me.cbSelFiltro2.Size = New System.Drawing.Size(311, 22)
		Me.cbSelFiltro2.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbSelFiltro2.TabIndex = 10
		Me.cbSelFiltro2.Visible = False
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(4, 27)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(40, 13)
		Me.Label10.TabIndex = 17
		Me.Label10.Text = "Edição"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(239, 26)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(93, 13)
		Me.Label11.TabIndex = 16
		Me.Label11.Text = "Tipo de Avaliação"
		'
		'lblSelFilial
		'
		Me.lblSelFilial.AutoSize = True
		Me.lblSelFilial.BackColor = System.Drawing.SystemColors.Control
		Me.lblSelFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelFilial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSelFilial.Location = New System.Drawing.Point(16, 54)
		Me.lblSelFilial.Name = "lblSelFilial"
		Me.lblSelFilial.Size = New System.Drawing.Size(27, 13)
		Me.lblSelFilial.TabIndex = 15
		Me.lblSelFilial.Text = "Filial"
		Me.lblSelFilial.Visible = False
		'
		'lblSelFiltro2
		'
		Me.lblSelFiltro2.AutoSize = True
		Me.lblSelFiltro2.BackColor = System.Drawing.SystemColors.Control
		Me.lblSelFiltro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelFiltro2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSelFiltro2.Location = New System.Drawing.Point(136, 54)
		Me.lblSelFiltro2.Name = "lblSelFiltro2"
		Me.lblSelFiltro2.Size = New System.Drawing.Size(60, 13)
		Me.lblSelFiltro2.TabIndex = 14
		Me.lblSelFiltro2.Text = "lblSelFiltro2"
		Me.lblSelFiltro2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblSelFiltro2.Visible = False
		'
		'fraColaborador
		'
		Me.fraColaborador.BackColor = System.Drawing.SystemColors.Control
		Me.fraColaborador.Controls.Add(Me.CRMATR1)
		Me.fraColaborador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraColaborador.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraColaborador.Location = New System.Drawing.Point(8, 207)
		Me.fraColaborador.Name = "fraColaborador"
		Me.fraColaborador.Size = New System.Drawing.Size(518, 100)
		Me.fraColaborador.TabIndex = 7
		Me.fraColaborador.TabStop = False
		Me.fraColaborador.Text = "Seleção individual"
		'
		'CRMATR1
		'
		Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_BackTransparent
		Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRMATR1.Location = New System.Drawing.Point(11, 14)
		Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
		Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
		Me.CRMATR1.Name = "CRMATR1"
		Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
		Me.CRMATR1.Size = New System.Drawing.Size(502, 76)
		Me.CRMATR1.TabIndex = 8
		'
		'fraFicha
		'
		Me.fraFicha.BackColor = System.Drawing.SystemColors.Control
		Me.fraFicha.Controls.Add(Me.grAval)
		Me.fraFicha.Controls.Add(Me.Label2)
		Me.fraFicha.Controls.Add(Me.Label1)
		Me.fraFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFicha.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFicha.Location = New System.Drawing.Point(8, 308)
		Me.fraFicha.Name = "fraFicha"
		Me.fraFicha.Size = New System.Drawing.Size(1005, 246)
		Me.fraFicha.TabIndex = 5
		Me.fraFicha.TabStop = False
		Me.fraFicha.Text = "Fichas do Filtro"
		'
		'grAval
		'
		Me.grAval.AllowBigSelection = False
		Me.grAval.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.grAval.BackColorBkg = System.Drawing.Color.Empty
		Me.grAval.BackColorFixed = System.Drawing.Color.Empty
		Me.grAval.BackColorSel = System.Drawing.Color.Empty
		Me.grAval.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.grAval.FixedCols = 0
		Me.grAval.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
		Me.grAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grAval.ForeColorFixed = System.Drawing.Color.Empty
		Me.grAval.ForeColorSel = System.Drawing.Color.Empty
		Me.grAval.FormatString = Nothing
		Me.grAval.GridColor = System.Drawing.Color.Empty
		Me.grAval.GridColorFixed = System.Drawing.Color.Empty
		Me.grAval.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grAval.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.grAval.GridLineWidth = CType(0, Short)
		Me.grAval.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.grAval.Location = New System.Drawing.Point(8, 21)
		Me.grAval.Name = "grAval"
		Me.grAval.Redraw = False
		Me.grAval.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grAval.Size = New System.Drawing.Size(986, 201)
		Me.grAval.TabIndex = 6
		'
		'Label2
		'
		Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.VB6_Flat
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6_FixedSingle
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label2.Location = New System.Drawing.Point(8, 226)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(36, 13)
		Me.Label2.TabIndex = 24
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(48, 226)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(506, 13)
		Me.Label1.TabIndex = 23
		Me.Label1.Text = "As linhas com esta cor representam as fichas do filtro que ainda não foram preenc" & _
		"hidos todos avaliadores."
		'
		'stBar1
		'
		Me.stBar1.Location = New System.Drawing.Point(0, 88)
		Me.stBar1.Name = "stBar1"
        Me.stBar1.Size = New System.Drawing.Size(2, 2)
		Me.stBar1.StatusStrip = Me.stBar1_Control
		'
		'stBar1_Control
		'
		Me.stBar1_Control.BackColor = System.Drawing.SystemColors.Control
		Me.stBar1_Control.Dock = System.Windows.Forms.DockStyle.Top
		Me.stBar1_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar1_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar1_Panel1, Me.stBar1_Panel2, Me.stBar1_Panel3, Me.stBar1_Panel4})
		Me.stBar1_Control.Location = New System.Drawing.Point(0, 88)
		Me.stBar1_Control.Name = "stBar1_Control"
		Me.stBar1_Control.ShowItemToolTips = True
		Me.stBar1_Control.Size = New System.Drawing.Size(1020, 22)
		Me.stBar1_Control.TabIndex = 4
		'
		'stBar1_Panel1
		'
		Me.stBar1_Panel1.AutoSize = False
		Me.stBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar1_Panel1.DoubleClickEnabled = True
		Me.stBar1_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar1_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar1_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar1_Panel1.Name = "stBar1_Panel1"
		Me.stBar1_Panel1.Size = New System.Drawing.Size(98, 17)
		Me.stBar1_Panel1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "edicao" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Edição:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1800" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar1_Panel1.Text = "Edição:"
		Me.stBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'stBar1_Panel2
		'
		Me.stBar1_Panel2.AutoSize = False
		Me.stBar1_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar1_Panel2.DoubleClickEnabled = True
		Me.stBar1_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar1_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar1_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar1_Panel2.Name = "stBar1_Panel2"
		Me.stBar1_Panel2.Size = New System.Drawing.Size(98, 17)
		Me.stBar1_Panel2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "nome" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Nome:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4599" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar1_Panel2.Text = "Nome:"
		Me.stBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'stBar1_Panel3
		'
		Me.stBar1_Panel3.AutoSize = False
		Me.stBar1_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar1_Panel3.DoubleClickEnabled = True
		Me.stBar1_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar1_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar1_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar1_Panel3.Name = "stBar1_Panel3"
		Me.stBar1_Panel3.Size = New System.Drawing.Size(98, 17)
		Me.stBar1_Panel3.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "abrangencia" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Abrangência:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4499" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar1_Panel3.Text = "Abrangência:"
		Me.stBar1_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'stBar1_Panel4
		'
		Me.stBar1_Panel4.AutoSize = False
		Me.stBar1_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar1_Panel4.DoubleClickEnabled = True
		Me.stBar1_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar1_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar1_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar1_Panel4.Name = "stBar1_Panel4"
		Me.stBar1_Panel4.Size = New System.Drawing.Size(98, 17)
		Me.stBar1_Panel4.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "fichasemaval" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Fichas sem aval: 0" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2300" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar1_Panel4.Text = "Fichas sem aval: 0"
		Me.stBar1_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'picTitulo
		'
		Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
		Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6_FixedSingle
		Me.picTitulo.Controls.Add(Me.lblTitulo)
		Me.picTitulo.Controls.Add(Me.lblSubtitulo)
		Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
		Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picTitulo.Location = New System.Drawing.Point(0, 0)
		Me.picTitulo.Name = "picTitulo"
		Me.picTitulo.Size = New System.Drawing.Size(1020, 49)
		Me.picTitulo.TabIndex = 0
		'
		'lblTitulo
		'
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_BackTransparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(285, 13)
		Me.lblTitulo.TabIndex = 2
		Me.lblTitulo.Text = "Gestão de Desempenho - Avaliadores das Fichas"
		'
		'lblSubtitulo
		'
		Me.lblSubtitulo.AutoSize = True
		Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_BackTransparent
		Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSubtitulo.Location = New System.Drawing.Point(28, 26)
		Me.lblSubtitulo.Name = "lblSubtitulo"
		Me.lblSubtitulo.Size = New System.Drawing.Size(284, 13)
		Me.lblSubtitulo.TabIndex = 3
		Me.lblSubtitulo.Text = "Permite selecionar as fichas para informar seus avaliadores"
		'
		'CRTBAR1
		'
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(1020, 39)
		Me.CRTBAR1.TabIndex = 1
		'
		'f77AvalFichas
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(1020, 560)
		Me.Controls.Add(Me.stBar1)
		Me.Controls.Add(Me.fraColaboradores)
		Me.Controls.Add(Me.fraFiltroSelecao)
		Me.Controls.Add(Me.fraColaborador)
		Me.Controls.Add(Me.fraFicha)
		Me.Controls.Add(Me.stBar1_Control)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.picTitulo)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, 1)
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77AvalFichas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Avaliação de Desempenho"
		Me.fraColaboradores.ResumeLayout(False)
		Me.fraFiltroSelecao.ResumeLayout(False)
		Me.fraFiltroSelecao.PerformLayout()
		Me.fraColaborador.ResumeLayout(False)
		CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraFicha.ResumeLayout(False)
		Me.fraFicha.PerformLayout()
		CType(Me.grAval, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.stBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.stBar1_Control.ResumeLayout(False)
		Me.stBar1_Control.PerformLayout()
		CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picTitulo.ResumeLayout(False)
		Me.picTitulo.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
