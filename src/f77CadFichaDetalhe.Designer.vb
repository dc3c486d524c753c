Partial Class f77CadFichaDetalhe
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadFichaDetalhe))
		Me.ImageList1 = New VBLibrary.VB6ImageList
		Me.ImageList1_Control = New System.Windows.Forms.ImageList(Me.components)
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
		Me.SSTab1 = New VBLibrary.VB6SSTab
		Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.cbSelFiltro2 = New VBLibrary.VB6ComboBox
		Me.cbSelFilial = New VBLibrary.VB6ComboBox
		Me.cbSelTipoAvaliacao = New VBLibrary.VB6ComboBox
		Me.cmdReplicaMetasOrg = New VBLibrary.VB6CommandButton
		Me.cmdDuplicaFicha = New VBLibrary.VB6CommandButton
		Me.chkExibeSomenteAtivas = New VBLibrary.VB6CheckBox
		Me.cbSelEdicao = New VBLibrary.VB6ComboBox
		Me.grAval = New VBLibrary.VB6MSFlexGrid
		Me.lblSelFiltro2 = New VBLibrary.VB6Label
		Me.lblSelFilial = New VBLibrary.VB6Label
		Me.Label11 = New VBLibrary.VB6Label
		Me.Label10 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.PL1 = New CRPLst80.PL
		Me.fraQuestionario = New VBLibrary.VB6Frame
		Me.fraPesoManual = New VBLibrary.VB6Frame
		Me.txPesoQuestao = New VBLibrary.VB6TextBox
		Me.Label8 = New VBLibrary.VB6Label
		Me.chkFinalizada = New VBLibrary.VB6CheckBox
		Me.fraInformacao = New VBLibrary.VB6Frame
		Me.Label5 = New VBLibrary.VB6Label
		Me.lblQtdMinMetas = New VBLibrary.VB6Label
		Me.Label6 = New VBLibrary.VB6Label
		Me.lblQtdmaxmetas = New VBLibrary.VB6Label
		Me.Frame3 = New VBLibrary.VB6Frame
		Me.cmdMoverBaixo = New VBLibrary.VB6CommandButton
		Me.cmdMoverCima = New VBLibrary.VB6CommandButton
		Me.Frame2 = New VBLibrary.VB6Frame
		Me.cmdRemoveTudo = New VBLibrary.VB6CommandButton
		Me.cmdRemoveSel = New VBLibrary.VB6CommandButton
		Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
		Me.txCompetencia = New VBLibrary.VB6TextBox
		Me.TWQuestionario = New VBLibrary.VB6TreeView
		Me.lblPesoTotal = New VBLibrary.VB6Label
		Me.Label7 = New VBLibrary.VB6Label
		Me.Label9 = New VBLibrary.VB6Label
		Me.lblCompetencia = New VBLibrary.VB6Label
		Me.fraFiltro = New VBLibrary.VB6Frame
		Me.cmdSelCargos = New VBLibrary.VB6CommandButton
		Me.lstCargosSelecionados = New VBLibrary.VB6ListBox
		Me.cbCargo = New VBLibrary.VB6ComboBox
		Me.cbTipoAvaliacao = New VBLibrary.VB6ComboBox
		Me.cbGrupoAtividades = New VBLibrary.VB6ComboBox
		Me.cbLotacao = New VBLibrary.VB6ComboBox
		Me.cbFilial = New VBLibrary.VB6ComboBox
		Me.Label2 = New VBLibrary.VB6Label
		Me.Label12 = New VBLibrary.VB6Label
		Me.Label4 = New VBLibrary.VB6Label
		Me.Label14_000 = New VBLibrary.VB6Label
		Me.Label13 = New VBLibrary.VB6Label
		Me.fraAplicacao = New VBLibrary.VB6Frame
		Me.lstColabSelecionados = New VBLibrary.VB6ListBox
		Me.cbAplicacaoFicha = New VBLibrary.VB6ComboBox
		Me.Label3 = New VBLibrary.VB6Label
		CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.stBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.stBar1_Control.SuspendLayout()
		CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picTitulo.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1.SuspendLayout()
		Me.SSTab1_TabPage0.SuspendLayout()
		CType(Me.grAval, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTab1_TabPage1.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraQuestionario.SuspendLayout()
		Me.fraPesoManual.SuspendLayout()
		Me.fraInformacao.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.fraFiltro.SuspendLayout()
		Me.fraAplicacao.SuspendLayout()
		Me.SuspendLayout()
		'
		'ImageList1
		'
		Me.ImageList1.ImageList = Me.ImageList1_Control
		Me.ImageList1.MaskColor = System.Drawing.Color.Silver
		Me.ImageList1.Name = "ImageList1"
		Me.ImageList1.Name6 = "ImageList1"
		Me.ImageList1.ParentForm = CType(Me, VBLibrary.IVB6ComponentContainer)
		Me.ImageList1_Control.ImageStream = CType(resources.GetObject("ImageList1_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1_Control.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1_Control.Images.SetKeyName(0, "")
		Me.ImageList1_Control.Images.SetKeyName(1, "")
		Me.ImageList1_Control.Images.SetKeyName(2, "")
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
		Me.stBar1_Control.Size = New System.Drawing.Size(1022, 22)
		Me.stBar1_Control.TabIndex = 39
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
		Me.stBar1_Panel1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "edicao" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Edição:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10) & ""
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
		Me.stBar1_Panel2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "nome" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Nome:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4799" & Global.Microsoft.VisualBasic.ChrW(10) & ""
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
		Me.stBar1_Panel3.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "abrangencia" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Abrangência:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4799" & Global.Microsoft.VisualBasic.ChrW(10) & ""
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
		Me.stBar1_Panel4.Tag = "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Status: Aberta" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1600" & Global.Microsoft.VisualBasic.ChrW(10) & ""
		Me.stBar1_Panel4.Text = "Status: Aberta"
		Me.stBar1_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'picTitulo
		'
		Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
		Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.picTitulo.Controls.Add(Me.lblTitulo)
		Me.picTitulo.Controls.Add(Me.lblSubtitulo)
		Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
		Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picTitulo.Location = New System.Drawing.Point(0, 0)
		Me.picTitulo.Name = "picTitulo"
		Me.picTitulo.Size = New System.Drawing.Size(1022, 49)
		Me.picTitulo.TabIndex = 0
		'
		'lblTitulo
		'
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(338, 13)
		Me.lblTitulo.TabIndex = 2
		Me.lblTitulo.Text = "Gestão de Desempenho - Cadastro dos Modelos de Fichas"
		'
		'lblSubtitulo
		'
		Me.lblSubtitulo.AutoSize = True
		Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSubtitulo.Location = New System.Drawing.Point(28, 26)
		Me.lblSubtitulo.Name = "lblSubtitulo"
		Me.lblSubtitulo.Size = New System.Drawing.Size(422, 13)
		Me.lblSubtitulo.TabIndex = 3
		Me.lblSubtitulo.Text = "Realiza o cadastro dos modelos de fichas conforme abrangência da edição selecionad" & _
			"a"
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.AutoRedraw = True
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(1022, 39)
		Me.CRTBAR1.TabIndex = 1
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
		Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
		Me.SSTab1.Location = New System.Drawing.Point(8, 120)
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.ShowToolTips = True
		Me.SSTab1.Size = New System.Drawing.Size(1011, 406)
		Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.SSTab1.Tab = 0
		Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
		Me.SSTab1.TabIndex = 4
		Me.SSTab1.TabMaxWidth = 0
		'
		'SSTab1_TabPage0
		'
		Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage0.Controls.Add(Me.cbSelFiltro2)
		Me.SSTab1_TabPage0.Controls.Add(Me.cbSelFilial)
		Me.SSTab1_TabPage0.Controls.Add(Me.cbSelTipoAvaliacao)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdReplicaMetasOrg)
		Me.SSTab1_TabPage0.Controls.Add(Me.cmdDuplicaFicha)
		Me.SSTab1_TabPage0.Controls.Add(Me.chkExibeSomenteAtivas)
		Me.SSTab1_TabPage0.Controls.Add(Me.cbSelEdicao)
		Me.SSTab1_TabPage0.Controls.Add(Me.grAval)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblSelFiltro2)
		Me.SSTab1_TabPage0.Controls.Add(Me.lblSelFilial)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label11)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label10)
		Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
		Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
		Me.SSTab1_TabPage0.Size = New System.Drawing.Size(1003, 378)
		Me.SSTab1_TabPage0.TabIndex = 0
		Me.SSTab1_TabPage0.Text = "Geral"
		'
		'cbSelFiltro2
		'
		Me.cbSelFiltro2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSelFiltro2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSelFiltro2.Location = New System.Drawing.Point(667, 12)
		Me.cbSelFiltro2.Name = "cbSelFiltro2"
		Me.cbSelFiltro2.Size = New System.Drawing.Size(329, 22)
		Me.cbSelFiltro2.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbSelFiltro2.TabIndex = 54
		Me.cbSelFiltro2.Visible = False
		'
		'cbSelFilial
		'
		Me.cbSelFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSelFilial.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSelFilial.Location = New System.Drawing.Point(472, 14)
		Me.cbSelFilial.Name = "cbSelFilial"
		Me.cbSelFilial.Size = New System.Drawing.Size(84, 22)
		Me.cbSelFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbSelFilial.TabIndex = 52
		Me.cbSelFilial.Visible = False
		'
		'cbSelTipoAvaliacao
		'
		Me.cbSelTipoAvaliacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSelTipoAvaliacao.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSelTipoAvaliacao.ForeColor = System.Drawing.Color.Black
		Me.cbSelTipoAvaliacao.Location = New System.Drawing.Point(263, 14)
		Me.cbSelTipoAvaliacao.Name = "cbSelTipoAvaliacao"
		Me.cbSelTipoAvaliacao.Size = New System.Drawing.Size(172, 22)
		Me.cbSelTipoAvaliacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbSelTipoAvaliacao.TabIndex = 50
		'
		'cmdReplicaMetasOrg
		'
		Me.cmdReplicaMetasOrg.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReplicaMetasOrg.Enabled = False
		Me.cmdReplicaMetasOrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReplicaMetasOrg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReplicaMetasOrg.Location = New System.Drawing.Point(10, 352)
		Me.cmdReplicaMetasOrg.Name = "cmdReplicaMetasOrg"
		Me.cmdReplicaMetasOrg.Size = New System.Drawing.Size(193, 21)
		Me.cmdReplicaMetasOrg.TabIndex = 49
		Me.cmdReplicaMetasOrg.Text = "Replica metas organizacionais"
		Me.ToolTip1.SetToolTip(Me.cmdReplicaMetasOrg, "Replica as questões das metas organizacionais para todos colaboradores da abrangên" & _
			"cia com metas individuais.")
		Me.cmdReplicaMetasOrg.UseVisualStyleBackColor = False
		'
		'cmdDuplicaFicha
		'
		Me.cmdDuplicaFicha.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDuplicaFicha.Enabled = False
		Me.cmdDuplicaFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDuplicaFicha.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDuplicaFicha.Location = New System.Drawing.Point(873, 352)
		Me.cmdDuplicaFicha.Name = "cmdDuplicaFicha"
		Me.cmdDuplicaFicha.Size = New System.Drawing.Size(125, 21)
		Me.cmdDuplicaFicha.TabIndex = 49
		Me.cmdDuplicaFicha.Text = "Duplica &Ficha"
		Me.ToolTip1.SetToolTip(Me.cmdDuplicaFicha, "Duplica somente a ficha selecionada  não as identificações dos avaliadores")
		Me.cmdDuplicaFicha.UseVisualStyleBackColor = False
		'
		'chkExibeSomenteAtivas
		'
		Me.chkExibeSomenteAtivas.BackColor = System.Drawing.SystemColors.Control
		Me.chkExibeSomenteAtivas.Checked = True
		Me.chkExibeSomenteAtivas.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkExibeSomenteAtivas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExibeSomenteAtivas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkExibeSomenteAtivas.Location = New System.Drawing.Point(865, 39)
		Me.chkExibeSomenteAtivas.Name = "chkExibeSomenteAtivas"
		Me.chkExibeSomenteAtivas.Size = New System.Drawing.Size(129, 17)
		Me.chkExibeSomenteAtivas.TabIndex = 29
		Me.chkExibeSomenteAtivas.Text = "Exibe Somente Ativas"
		Me.chkExibeSomenteAtivas.UseVisualStyleBackColor = False
		'
		'cbSelEdicao
		'
		Me.cbSelEdicao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSelEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSelEdicao.Location = New System.Drawing.Point(50, 15)
		Me.cbSelEdicao.Name = "cbSelEdicao"
		Me.cbSelEdicao.Size = New System.Drawing.Size(113, 21)
		Me.cbSelEdicao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbSelEdicao.TabIndex = 27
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
		Me.grAval.GridLineWidth = 0
		Me.grAval.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.grAval.Location = New System.Drawing.Point(11, 60)
		Me.grAval.Name = "grAval"
		Me.grAval.Redraw = False
		Me.grAval.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.grAval.Size = New System.Drawing.Size(986, 289)
		Me.grAval.TabIndex = 6
		'
		'lblSelFiltro2
		'
		Me.lblSelFiltro2.BackColor = System.Drawing.SystemColors.Control
		Me.lblSelFiltro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelFiltro2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSelFiltro2.Location = New System.Drawing.Point(560, 15)
		Me.lblSelFiltro2.Name = "lblSelFiltro2"
		Me.lblSelFiltro2.Size = New System.Drawing.Size(104, 16)
		Me.lblSelFiltro2.TabIndex = 55
		Me.lblSelFiltro2.Text = "lblSelFiltro2"
		Me.lblSelFiltro2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblSelFiltro2.Visible = False
		'
		'lblSelFilial
		'
		Me.lblSelFilial.AutoSize = True
		Me.lblSelFilial.BackColor = System.Drawing.SystemColors.Control
		Me.lblSelFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelFilial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSelFilial.Location = New System.Drawing.Point(442, 17)
		Me.lblSelFilial.Name = "lblSelFilial"
		Me.lblSelFilial.Size = New System.Drawing.Size(27, 13)
		Me.lblSelFilial.TabIndex = 53
		Me.lblSelFilial.Text = "Filial"
		Me.lblSelFilial.Visible = False
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(166, 17)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(93, 13)
		Me.Label11.TabIndex = 51
		Me.Label11.Text = "Tipo de Avaliação"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(7, 18)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(40, 13)
		Me.Label10.TabIndex = 28
		Me.Label10.Text = "Edição"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(10, 44)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(41, 13)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "Fichas:"
		'
		'SSTab1_TabPage1
		'
		Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.SSTab1_TabPage1.Controls.Add(Me.PL1)
		Me.SSTab1_TabPage1.Controls.Add(Me.fraQuestionario)
		Me.SSTab1_TabPage1.Controls.Add(Me.fraFiltro)
		Me.SSTab1_TabPage1.Controls.Add(Me.fraAplicacao)
		Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
		Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
		Me.SSTab1_TabPage1.Size = New System.Drawing.Size(1003, 378)
		Me.SSTab1_TabPage1.TabIndex = 1
		Me.SSTab1_TabPage1.Text = "Edição"
		'
		'PL1
		'
		Me.PL1.AutoRedraw = True
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(720, -12)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 0
		'
		'fraQuestionario
		'
		Me.fraQuestionario.BackColor = System.Drawing.SystemColors.Control
		Me.fraQuestionario.Controls.Add(Me.fraPesoManual)
		Me.fraQuestionario.Controls.Add(Me.chkFinalizada)
		Me.fraQuestionario.Controls.Add(Me.fraInformacao)
		Me.fraQuestionario.Controls.Add(Me.Frame3)
		Me.fraQuestionario.Controls.Add(Me.Frame2)
		Me.fraQuestionario.Controls.Add(Me.cmdPLst_000)
		Me.fraQuestionario.Controls.Add(Me.txCompetencia)
		Me.fraQuestionario.Controls.Add(Me.TWQuestionario)
		Me.fraQuestionario.Controls.Add(Me.lblPesoTotal)
		Me.fraQuestionario.Controls.Add(Me.Label7)
		Me.fraQuestionario.Controls.Add(Me.Label9)
		Me.fraQuestionario.Controls.Add(Me.lblCompetencia)
		Me.fraQuestionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraQuestionario.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraQuestionario.Location = New System.Drawing.Point(364, 12)
		Me.fraQuestionario.Name = "fraQuestionario"
		Me.fraQuestionario.Size = New System.Drawing.Size(631, 357)
		Me.fraQuestionario.TabIndex = 5
		Me.fraQuestionario.TabStop = False
		Me.fraQuestionario.Text = "Montagem do Questionário"
		'
		'fraPesoManual
		'
		Me.fraPesoManual.BackColor = System.Drawing.SystemColors.Control
		Me.fraPesoManual.Controls.Add(Me.txPesoQuestao)
		Me.fraPesoManual.Controls.Add(Me.Label8)
		Me.fraPesoManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPesoManual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPesoManual.Location = New System.Drawing.Point(464, 294)
		Me.fraPesoManual.Name = "fraPesoManual"
		Me.fraPesoManual.Size = New System.Drawing.Size(153, 55)
		Me.fraPesoManual.TabIndex = 30
		Me.fraPesoManual.TabStop = False
		Me.fraPesoManual.Text = "Peso da Questão"
		'
		'txPesoQuestao
		'
		Me.txPesoQuestao.Enabled = False
		Me.txPesoQuestao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txPesoQuestao.HideSelection = False
		Me.txPesoQuestao.Location = New System.Drawing.Point(8, 25)
		Me.txPesoQuestao.MaxLength = 6
		Me.txPesoQuestao.Name = "txPesoQuestao"
		Me.txPesoQuestao.Size = New System.Drawing.Size(59, 20)
		Me.txPesoQuestao.TabIndex = 31
		Me.ToolTip1.SetToolTip(Me.txPesoQuestao, "Informe o peso da questão e pressione enter para atribuir o valor.")
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label8.Location = New System.Drawing.Point(72, 29)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(44, 13)
		Me.Label8.TabIndex = 32
		Me.Label8.Text = "<Enter>"
		'
		'chkFinalizada
		'
		Me.chkFinalizada.BackColor = System.Drawing.SystemColors.Control
		Me.chkFinalizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkFinalizada.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkFinalizada.Location = New System.Drawing.Point(465, 34)
		Me.chkFinalizada.Name = "chkFinalizada"
		Me.chkFinalizada.Size = New System.Drawing.Size(99, 16)
		Me.chkFinalizada.TabIndex = 26
		Me.chkFinalizada.Text = "Finalizada"
		Me.chkFinalizada.UseVisualStyleBackColor = False
		'
		'fraInformacao
		'
		Me.fraInformacao.BackColor = System.Drawing.SystemColors.Control
		Me.fraInformacao.Controls.Add(Me.Label5)
		Me.fraInformacao.Controls.Add(Me.lblQtdMinMetas)
		Me.fraInformacao.Controls.Add(Me.Label6)
		Me.fraInformacao.Controls.Add(Me.lblQtdmaxmetas)
		Me.fraInformacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraInformacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraInformacao.Location = New System.Drawing.Point(464, 232)
		Me.fraInformacao.Name = "fraInformacao"
		Me.fraInformacao.Size = New System.Drawing.Size(153, 53)
		Me.fraInformacao.TabIndex = 19
		Me.fraInformacao.TabStop = False
		Me.fraInformacao.Text = "Limite de Metas"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(16, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(45, 13)
		Me.Label5.TabIndex = 23
		Me.Label5.Text = "Mínimo:"
		'
		'lblQtdMinMetas
		'
		Me.lblQtdMinMetas.BackColor = System.Drawing.SystemColors.Control
		Me.lblQtdMinMetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblQtdMinMetas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblQtdMinMetas.Location = New System.Drawing.Point(64, 16)
		Me.lblQtdMinMetas.Name = "lblQtdMinMetas"
		Me.lblQtdMinMetas.Size = New System.Drawing.Size(22, 13)
		Me.lblQtdMinMetas.TabIndex = 22
		Me.lblQtdMinMetas.Text = "2"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(16, 32)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(46, 13)
		Me.Label6.TabIndex = 21
		Me.Label6.Text = "Máximo:"
		'
		'lblQtdmaxmetas
		'
		Me.lblQtdmaxmetas.BackColor = System.Drawing.SystemColors.Control
		Me.lblQtdmaxmetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblQtdmaxmetas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblQtdmaxmetas.Location = New System.Drawing.Point(64, 32)
		Me.lblQtdmaxmetas.Name = "lblQtdmaxmetas"
		Me.lblQtdmaxmetas.Size = New System.Drawing.Size(22, 13)
		Me.lblQtdmaxmetas.TabIndex = 20
		Me.lblQtdmaxmetas.Text = "5"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.cmdMoverBaixo)
		Me.Frame3.Controls.Add(Me.cmdMoverCima)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(464, 144)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(153, 81)
		Me.Frame3.TabIndex = 16
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Ordenação Fatores"
		'
		'cmdMoverBaixo
		'
		Me.cmdMoverBaixo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMoverBaixo.Enabled = False
		Me.cmdMoverBaixo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMoverBaixo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMoverBaixo.Location = New System.Drawing.Point(8, 48)
		Me.cmdMoverBaixo.Name = "cmdMoverBaixo"
		Me.cmdMoverBaixo.Size = New System.Drawing.Size(137, 21)
		Me.cmdMoverBaixo.TabIndex = 18
		Me.cmdMoverBaixo.Text = "&Mover para &baixo"
		Me.cmdMoverBaixo.UseVisualStyleBackColor = False
		'
		'cmdMoverCima
		'
		Me.cmdMoverCima.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMoverCima.Enabled = False
		Me.cmdMoverCima.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMoverCima.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMoverCima.Location = New System.Drawing.Point(8, 24)
		Me.cmdMoverCima.Name = "cmdMoverCima"
		Me.cmdMoverCima.Size = New System.Drawing.Size(137, 21)
		Me.cmdMoverCima.TabIndex = 17
		Me.cmdMoverCima.Text = "Mover para &cima"
		Me.cmdMoverCima.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.cmdRemoveTudo)
		Me.Frame2.Controls.Add(Me.cmdRemoveSel)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(464, 51)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(153, 86)
		Me.Frame2.TabIndex = 13
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Ações"
		'
		'cmdRemoveTudo
		'
		Me.cmdRemoveTudo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemoveTudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemoveTudo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemoveTudo.Location = New System.Drawing.Point(8, 48)
		Me.cmdRemoveTudo.Name = "cmdRemoveTudo"
		Me.cmdRemoveTudo.Size = New System.Drawing.Size(137, 21)
		Me.cmdRemoveTudo.TabIndex = 15
		Me.cmdRemoveTudo.Text = "Remover t&udo"
		Me.cmdRemoveTudo.UseVisualStyleBackColor = False
		'
		'cmdRemoveSel
		'
		Me.cmdRemoveSel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemoveSel.Enabled = False
		Me.cmdRemoveSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemoveSel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemoveSel.Location = New System.Drawing.Point(8, 19)
		Me.cmdRemoveSel.Name = "cmdRemoveSel"
		Me.cmdRemoveSel.Size = New System.Drawing.Size(137, 21)
		Me.cmdRemoveSel.TabIndex = 14
		Me.cmdRemoveSel.Text = "&Remover questão"
		Me.cmdRemoveSel.UseVisualStyleBackColor = False
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(205, 31)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 10
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'txCompetencia
		'
		Me.txCompetencia.Enabled = False
		Me.txCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCompetencia.Location = New System.Drawing.Point(107, 32)
		Me.txCompetencia.MaxLength = 8
		Me.txCompetencia.Name = "txCompetencia"
		Me.txCompetencia.Size = New System.Drawing.Size(95, 20)
		Me.txCompetencia.TabIndex = 9
		'
		'TWQuestionario
		'
		Me.TWQuestionario.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TWQuestionario.FullRowSelect = True
		Me.TWQuestionario.HideSelection = False
		Me.TWQuestionario.Indent = 38
		Me.TWQuestionario.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.TWQuestionario.Location = New System.Drawing.Point(8, 56)
		Me.TWQuestionario.Name = "TWQuestionario"
		Me.TWQuestionario.ShowRootLines = False
		Me.TWQuestionario.Size = New System.Drawing.Size(449, 292)
		Me.TWQuestionario.TabIndex = 8
		'
		'lblPesoTotal
		'
		Me.lblPesoTotal.BackColor = System.Drawing.SystemColors.Control
		Me.lblPesoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPesoTotal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPesoTotal.Location = New System.Drawing.Point(573, 16)
		Me.lblPesoTotal.Name = "lblPesoTotal"
		Me.lblPesoTotal.Size = New System.Drawing.Size(49, 13)
		Me.lblPesoTotal.TabIndex = 25
		Me.lblPesoTotal.Text = "0,00"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(452, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(117, 13)
		Me.Label7.TabIndex = 24
		Me.Label7.Text = "Peso da Avaliação:"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(5, 35)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(99, 13)
		Me.Label9.TabIndex = 12
		Me.Label9.Text = "Grupo de Questões"
		'
		'lblCompetencia
		'
		Me.lblCompetencia.BackColor = System.Drawing.SystemColors.Control
		Me.lblCompetencia.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.lblCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompetencia.ForeColor = System.Drawing.Color.Blue
		Me.lblCompetencia.Location = New System.Drawing.Point(231, 34)
		Me.lblCompetencia.Name = "lblCompetencia"
		Me.lblCompetencia.Size = New System.Drawing.Size(226, 15)
		Me.lblCompetencia.TabIndex = 11
		Me.lblCompetencia.Text = "Grupo"
		'
		'fraFiltro
		'
		Me.fraFiltro.BackColor = System.Drawing.SystemColors.Control
		Me.fraFiltro.Controls.Add(Me.cmdSelCargos)
		Me.fraFiltro.Controls.Add(Me.lstCargosSelecionados)
		Me.fraFiltro.Controls.Add(Me.cbCargo)
		Me.fraFiltro.Controls.Add(Me.cbTipoAvaliacao)
		Me.fraFiltro.Controls.Add(Me.cbGrupoAtividades)
		Me.fraFiltro.Controls.Add(Me.cbLotacao)
		Me.fraFiltro.Controls.Add(Me.cbFilial)
		Me.fraFiltro.Controls.Add(Me.Label2)
		Me.fraFiltro.Controls.Add(Me.Label12)
		Me.fraFiltro.Controls.Add(Me.Label4)
		Me.fraFiltro.Controls.Add(Me.Label14_000)
		Me.fraFiltro.Controls.Add(Me.Label13)
		Me.fraFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFiltro.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFiltro.Location = New System.Drawing.Point(8, 12)
		Me.fraFiltro.Name = "fraFiltro"
		Me.fraFiltro.Size = New System.Drawing.Size(349, 233)
		Me.fraFiltro.TabIndex = 33
		Me.fraFiltro.TabStop = False
		Me.fraFiltro.Text = "Filtro de Seleção"
		'
		'cmdSelCargos
		'
		Me.cmdSelCargos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSelCargos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelCargos.Location = New System.Drawing.Point(316, 153)
		Me.cmdSelCargos.Name = "cmdSelCargos"
		Me.cmdSelCargos.Size = New System.Drawing.Size(24, 24)
		Me.cmdSelCargos.TabIndex = 57
		Me.cmdSelCargos.Text = "..."
		Me.cmdSelCargos.UseVisualStyleBackColor = False
		'
		'lstCargosSelecionados
		'
		Me.lstCargosSelecionados.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstCargosSelecionados.ItemHeight = 14
		Me.lstCargosSelecionados.Location = New System.Drawing.Point(9, 181)
		Me.lstCargosSelecionados.Name = "lstCargosSelecionados"
		Me.lstCargosSelecionados.Size = New System.Drawing.Size(331, 46)
		Me.lstCargosSelecionados.TabIndex = 56
		'
		'cbCargo
		'
		Me.cbCargo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbCargo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbCargo.Location = New System.Drawing.Point(8, 154)
		Me.cbCargo.Name = "cbCargo"
		Me.cbCargo.Size = New System.Drawing.Size(304, 22)
		Me.cbCargo.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbCargo.TabIndex = 43
		'
		'cbTipoAvaliacao
		'
		Me.cbTipoAvaliacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbTipoAvaliacao.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbTipoAvaliacao.ForeColor = System.Drawing.Color.Black
		Me.cbTipoAvaliacao.Location = New System.Drawing.Point(8, 34)
		Me.cbTipoAvaliacao.Name = "cbTipoAvaliacao"
		Me.cbTipoAvaliacao.Size = New System.Drawing.Size(212, 22)
		Me.cbTipoAvaliacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbTipoAvaliacao.TabIndex = 40
		'
		'cbGrupoAtividades
		'
		Me.cbGrupoAtividades.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbGrupoAtividades.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbGrupoAtividades.Location = New System.Drawing.Point(8, 114)
		Me.cbGrupoAtividades.Name = "cbGrupoAtividades"
		Me.cbGrupoAtividades.Size = New System.Drawing.Size(332, 22)
		Me.cbGrupoAtividades.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbGrupoAtividades.TabIndex = 38
		'
		'cbLotacao
		'
		Me.cbLotacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbLotacao.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbLotacao.Location = New System.Drawing.Point(8, 74)
		Me.cbLotacao.Name = "cbLotacao"
		Me.cbLotacao.Size = New System.Drawing.Size(332, 22)
		Me.cbLotacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbLotacao.TabIndex = 36
		'
		'cbFilial
		'
		Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbFilial.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbFilial.Location = New System.Drawing.Point(240, 34)
		Me.cbFilial.Name = "cbFilial"
		Me.cbFilial.Size = New System.Drawing.Size(100, 22)
		Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbFilial.TabIndex = 34
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(5, 138)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(35, 13)
		Me.Label2.TabIndex = 44
		Me.Label2.Text = "Cargo"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(237, 17)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(27, 13)
		Me.Label12.TabIndex = 42
		Me.Label12.Text = "Filial"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(5, 17)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(93, 13)
		Me.Label4.TabIndex = 41
		Me.Label4.Text = "Tipo de Avaliação"
		'
		'Label14_000
		'
		Me.Label14_000.AutoSize = True
		Me.Label14_000.BackColor = System.Drawing.SystemColors.Control
		Me.Label14_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14_000.Location = New System.Drawing.Point(5, 98)
		Me.Label14_000.Name = "Label14_000"
		Me.Label14_000.Size = New System.Drawing.Size(103, 13)
		Me.Label14_000.TabIndex = 37
		Me.Label14_000.Text = "Grupo de Atividades"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(5, 58)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(46, 13)
		Me.Label13.TabIndex = 35
		Me.Label13.Text = "Lotação"
		'
		'fraAplicacao
		'
		Me.fraAplicacao.BackColor = System.Drawing.SystemColors.Control
		Me.fraAplicacao.Controls.Add(Me.lstColabSelecionados)
		Me.fraAplicacao.Controls.Add(Me.cbAplicacaoFicha)
		Me.fraAplicacao.Controls.Add(Me.Label3)
		Me.fraAplicacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAplicacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAplicacao.Location = New System.Drawing.Point(8, 250)
		Me.fraAplicacao.Name = "fraAplicacao"
		Me.fraAplicacao.Size = New System.Drawing.Size(349, 119)
		Me.fraAplicacao.TabIndex = 45
		Me.fraAplicacao.TabStop = False
		Me.fraAplicacao.Text = "Esta ficha se aplica"
		'
		'lstColabSelecionados
		'
		Me.lstColabSelecionados.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstColabSelecionados.ItemHeight = 14
		Me.lstColabSelecionados.Location = New System.Drawing.Point(8, 64)
		Me.lstColabSelecionados.Name = "lstColabSelecionados"
		Me.lstColabSelecionados.Size = New System.Drawing.Size(332, 46)
		Me.lstColabSelecionados.TabIndex = 48
		'
		'cbAplicacaoFicha
		'
		Me.cbAplicacaoFicha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbAplicacaoFicha.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbAplicacaoFicha.Location = New System.Drawing.Point(8, 35)
		Me.cbAplicacaoFicha.Name = "cbAplicacaoFicha"
		Me.cbAplicacaoFicha.Size = New System.Drawing.Size(332, 22)
		Me.cbAplicacaoFicha.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
		Me.cbAplicacaoFicha.TabIndex = 46
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(5, 19)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(110, 13)
		Me.Label3.TabIndex = 47
		Me.Label3.Text = "Selecione uma opção"
		'
		'f77CadFichaDetalhe
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(1022, 531)
		Me.Controls.Add(Me.stBar1)
		Me.Controls.Add(Me.SSTab1)
		Me.Controls.Add(Me.stBar1_Control)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.picTitulo)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, 1)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77CadFichaDetalhe"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Avaliação de Desempenho"
		CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.stBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.stBar1_Control.ResumeLayout(False)
		Me.stBar1_Control.PerformLayout()
		CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picTitulo.ResumeLayout(False)
		Me.picTitulo.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1.ResumeLayout(False)
		Me.SSTab1_TabPage0.ResumeLayout(False)
		Me.SSTab1_TabPage0.PerformLayout()
		CType(Me.grAval, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTab1_TabPage1.ResumeLayout(False)
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraQuestionario.ResumeLayout(False)
		Me.fraQuestionario.PerformLayout()
		Me.fraPesoManual.ResumeLayout(False)
		Me.fraPesoManual.PerformLayout()
		Me.fraInformacao.ResumeLayout(False)
		Me.fraInformacao.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.fraFiltro.ResumeLayout(False)
		Me.fraFiltro.PerformLayout()
		Me.fraAplicacao.ResumeLayout(False)
		Me.fraAplicacao.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
