Partial Class f77RelatorioGeral
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77RelatorioGeral))
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.fraCabecalho = New VBLibrary.VB6Frame
        Me.CmbEdicao_001 = New VBLibrary.VB6ComboBox
        Me.CmbEdicao_000 = New VBLibrary.VB6ComboBox
        Me.cmbPeriodo = New VBLibrary.VB6ComboBox
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.fraTipoAvaliacao = New VBLibrary.VB6Frame
        Me.optTipoAvaliacao_001 = New VBLibrary.VB6OptionButton
        Me.optTipoAvaliacao_000 = New VBLibrary.VB6OptionButton
        Me.optTipoAvaliacao_002 = New VBLibrary.VB6OptionButton
        Me.fraDtAdm = New VBLibrary.VB6Frame
        Me.mskDtAdmI = New VBLibrary.VB6MaskEdBox
        Me.mskDtAdmF = New VBLibrary.VB6MaskEdBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.fraOptRel = New VBLibrary.VB6Frame
        Me.optRel_004 = New VBLibrary.VB6OptionButton
        Me.optRel_002 = New VBLibrary.VB6OptionButton
        Me.optRel_003 = New VBLibrary.VB6OptionButton
        Me.optRel_005 = New VBLibrary.VB6OptionButton
        Me.optRel_006 = New VBLibrary.VB6OptionButton
        Me.optRel_001 = New VBLibrary.VB6OptionButton
        Me.optRel_007 = New VBLibrary.VB6OptionButton
        Me.fraQuebra = New VBLibrary.VB6Frame
        Me.OptQbr_001 = New VBLibrary.VB6OptionButton
        Me.OptQbr_002 = New VBLibrary.VB6OptionButton
        Me.OptQbr_003 = New VBLibrary.VB6OptionButton
        Me.fraOptVerif = New VBLibrary.VB6Frame
        Me.optVerif_002 = New VBLibrary.VB6OptionButton
        Me.optVerif_001 = New VBLibrary.VB6OptionButton
        Me.fraOptRelGraf = New VBLibrary.VB6Frame
        Me.optRel_008 = New VBLibrary.VB6OptionButton
        Me.optRel_009 = New VBLibrary.VB6OptionButton
        Me.optRel_010 = New VBLibrary.VB6OptionButton
        Me.optRel_011 = New VBLibrary.VB6OptionButton
        Me.fraGerador = New VBLibrary.VB6Frame
        Me.optGerModo_001 = New VBLibrary.VB6OptionButton
        Me.optGerModo_002 = New VBLibrary.VB6OptionButton
        Me.optGerTipo_001 = New VBLibrary.VB6OptionButton
        Me.optGerTipo_002 = New VBLibrary.VB6OptionButton
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdDesTodos_000 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_000 = New VBLibrary.VB6CommandButton
        Me.lstSituacao = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.lstEmpresa = New VBLibrary.VB6CheckedListBox
        Me.cmdSelTodos_001 = New VBLibrary.VB6CommandButton
        Me.cmdDesTodos_001 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.lstFilial = New VBLibrary.VB6CheckedListBox
        Me.cmdSelTodos_002 = New VBLibrary.VB6CommandButton
        Me.cmdDesTodos_002 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage
        Me.lstLotacao = New VBLibrary.VB6CheckedListBox
        Me.cmdSelTodos_003 = New VBLibrary.VB6CommandButton
        Me.cmdDesTodos_003 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage
        Me.lstTipoPessoa = New VBLibrary.VB6CheckedListBox
        Me.cmdSelTodos_004 = New VBLibrary.VB6CommandButton
        Me.cmdDesTodos_004 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage
        Me.cmdDesTodos_005 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_005 = New VBLibrary.VB6CommandButton
        Me.lstNivelHierarquico = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage7 = New System.Windows.Forms.TabPage
        Me.cmdDesTodos_006 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_006 = New VBLibrary.VB6CommandButton
        Me.lstCargo = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage8 = New System.Windows.Forms.TabPage
        Me.lstCompetencia = New VBLibrary.VB6CheckedListBox
        Me.cmdDesTodos_007 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_007 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage9 = New System.Windows.Forms.TabPage
        Me.lstItemAvaliacao = New VBLibrary.VB6CheckedListBox
        Me.cmdDesTodos_008 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_008 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage10 = New System.Windows.Forms.TabPage
        Me.lstTendencia = New VBLibrary.VB6CheckedListBox
        Me.cmdSelTodos_009 = New VBLibrary.VB6CommandButton
        Me.cmdDesTodos_009 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage11 = New System.Windows.Forms.TabPage
        Me.lstMedia = New VBLibrary.VB6CheckedListBox
        Me.cmdDesTodos_010 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_010 = New VBLibrary.VB6CommandButton
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCabecalho.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.fraTipoAvaliacao.SuspendLayout()
        Me.fraDtAdm.SuspendLayout()
        Me.fraOptRel.SuspendLayout()
        Me.fraQuebra.SuspendLayout()
        Me.fraOptVerif.SuspendLayout()
        Me.fraOptRelGraf.SuspendLayout()
        Me.fraGerador.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.SSTab1_TabPage5.SuspendLayout()
        Me.SSTab1_TabPage6.SuspendLayout()
        Me.SSTab1_TabPage7.SuspendLayout()
        Me.SSTab1_TabPage8.SuspendLayout()
        Me.SSTab1_TabPage9.SuspendLayout()
        Me.SSTab1_TabPage10.SuspendLayout()
        Me.SSTab1_TabPage11.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(470, 93)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(453, 76)
        Me.CRMATR1.TabIndex = 43
        '
        'fraCabecalho
        '
        Me.fraCabecalho.BackColor = System.Drawing.SystemColors.Control
        Me.fraCabecalho.Controls.Add(Me.CmbEdicao_001)
        Me.fraCabecalho.Controls.Add(Me.CmbEdicao_000)
        Me.fraCabecalho.Controls.Add(Me.cmbPeriodo)
        Me.fraCabecalho.Controls.Add(Me.Label9)
        Me.fraCabecalho.Controls.Add(Me.Label5)
        Me.fraCabecalho.Controls.Add(Me.Label4)
        Me.fraCabecalho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCabecalho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCabecalho.Location = New System.Drawing.Point(3, 93)
        Me.fraCabecalho.Name = "fraCabecalho"
        Me.fraCabecalho.Size = New System.Drawing.Size(467, 72)
        Me.fraCabecalho.TabIndex = 32
        Me.fraCabecalho.TabStop = False
        Me.fraCabecalho.Text = "Cabeçalho"
        '
        'CmbEdicao_001
        '
        Me.CmbEdicao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEdicao_001.Location = New System.Drawing.Point(158, 36)
        Me.CmbEdicao_001.Name = "CmbEdicao_001"
        Me.CmbEdicao_001.Size = New System.Drawing.Size(148, 21)
        Me.CmbEdicao_001.TabIndex = 77
        Me.CmbEdicao_001.Text = "Combo1"
        '
        'CmbEdicao_000
        '
        Me.CmbEdicao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEdicao_000.Location = New System.Drawing.Point(5, 36)
        Me.CmbEdicao_000.Name = "CmbEdicao_000"
        Me.CmbEdicao_000.Size = New System.Drawing.Size(146, 21)
        Me.CmbEdicao_000.TabIndex = 36
        Me.CmbEdicao_000.Text = "Combo1"
        '
        'cmbPeriodo
        '
        Me.cmbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodo.Location = New System.Drawing.Point(312, 36)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(147, 21)
        Me.cmbPeriodo.TabIndex = 33
        Me.cmbPeriodo.Text = "Combo1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(155, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 76
        Me.Label9.Text = "Edição Final"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(1, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Edição Inicial"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(309, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Período de Avaliação"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(927, 49)
        Me.Picture1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(242, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Colaboradores Avaliados e não Avaliados"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(306, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Emite o relatórios dos colaboradores avaliados e não avaliados."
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
        Me.CRTBAR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRTBAR1.Size = New System.Drawing.Size(927, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage6)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage7)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage8)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage9)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage10)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage11)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(3, 176)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(920, 269)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.fraTipoAvaliacao)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraDtAdm)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraOptRel)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraQuebra)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraOptVerif)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraOptRelGraf)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraGerador)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Opções"
        '
        'fraTipoAvaliacao
        '
        Me.fraTipoAvaliacao.BackColor = System.Drawing.SystemColors.Control
        Me.fraTipoAvaliacao.Controls.Add(Me.optTipoAvaliacao_001)
        Me.fraTipoAvaliacao.Controls.Add(Me.optTipoAvaliacao_000)
        Me.fraTipoAvaliacao.Controls.Add(Me.optTipoAvaliacao_002)
        Me.fraTipoAvaliacao.Enabled = False
        Me.fraTipoAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTipoAvaliacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTipoAvaliacao.Location = New System.Drawing.Point(228, 129)
        Me.fraTipoAvaliacao.Name = "fraTipoAvaliacao"
        Me.fraTipoAvaliacao.Size = New System.Drawing.Size(277, 43)
        Me.fraTipoAvaliacao.TabIndex = 78
        Me.fraTipoAvaliacao.TabStop = False
        Me.fraTipoAvaliacao.Text = "Tipo de Avaliação"
        '
        'optTipoAvaliacao_001
        '
        Me.optTipoAvaliacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipoAvaliacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipoAvaliacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoAvaliacao_001.Location = New System.Drawing.Point(116, 20)
        Me.optTipoAvaliacao_001.Name = "optTipoAvaliacao_001"
        Me.optTipoAvaliacao_001.Size = New System.Drawing.Size(63, 17)
        Me.optTipoAvaliacao_001.TabIndex = 81
        Me.optTipoAvaliacao_001.TabStop = True
        Me.optTipoAvaliacao_001.Text = "Gestor"
        Me.optTipoAvaliacao_001.UseVisualStyleBackColor = False
        '
        'optTipoAvaliacao_000
        '
        Me.optTipoAvaliacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipoAvaliacao_000.Checked = True
        Me.optTipoAvaliacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipoAvaliacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoAvaliacao_000.Location = New System.Drawing.Point(184, 20)
        Me.optTipoAvaliacao_000.Name = "optTipoAvaliacao_000"
        Me.optTipoAvaliacao_000.Size = New System.Drawing.Size(87, 17)
        Me.optTipoAvaliacao_000.TabIndex = 80
        Me.optTipoAvaliacao_000.TabStop = True
        Me.optTipoAvaliacao_000.Text = "Consensual"
        Me.optTipoAvaliacao_000.UseVisualStyleBackColor = False
        '
        'optTipoAvaliacao_002
        '
        Me.optTipoAvaliacao_002.BackColor = System.Drawing.SystemColors.Control
        Me.optTipoAvaliacao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipoAvaliacao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoAvaliacao_002.Location = New System.Drawing.Point(9, 20)
        Me.optTipoAvaliacao_002.Name = "optTipoAvaliacao_002"
        Me.optTipoAvaliacao_002.Size = New System.Drawing.Size(102, 17)
        Me.optTipoAvaliacao_002.TabIndex = 79
        Me.optTipoAvaliacao_002.TabStop = True
        Me.optTipoAvaliacao_002.Text = "Auto Avaliação"
        Me.optTipoAvaliacao_002.UseVisualStyleBackColor = False
        '
        'fraDtAdm
        '
        Me.fraDtAdm.BackColor = System.Drawing.SystemColors.Control
        Me.fraDtAdm.Controls.Add(Me.mskDtAdmI)
        Me.fraDtAdm.Controls.Add(Me.mskDtAdmF)
        Me.fraDtAdm.Controls.Add(Me.Label1)
        Me.fraDtAdm.Controls.Add(Me.Label2)
        Me.fraDtAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDtAdm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDtAdm.Location = New System.Drawing.Point(16, 172)
        Me.fraDtAdm.Name = "fraDtAdm"
        Me.fraDtAdm.Size = New System.Drawing.Size(173, 65)
        Me.fraDtAdm.TabIndex = 71
        Me.fraDtAdm.TabStop = False
        Me.fraDtAdm.Text = "Datas de Admissão"
        '
        'mskDtAdmI
        '
        Me.mskDtAdmI.AllowPromptAsInput = False
        Me.mskDtAdmI.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtAdmI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtAdmI.HidePromptOnLeave = True
        Me.mskDtAdmI.Location = New System.Drawing.Point(10, 36)
        Me.mskDtAdmI.Mask = "##/##/####"
        Me.mskDtAdmI.Name = "mskDtAdmI"
        Me.mskDtAdmI.ResetOnPrompt = False
        Me.mskDtAdmI.ResetOnSpace = False
        Me.mskDtAdmI.Size = New System.Drawing.Size(75, 20)
        Me.mskDtAdmI.TabIndex = 72
        Me.mskDtAdmI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtAdmF
        '
        Me.mskDtAdmF.AllowPromptAsInput = False
        Me.mskDtAdmF.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtAdmF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtAdmF.HidePromptOnLeave = True
        Me.mskDtAdmF.Location = New System.Drawing.Point(90, 36)
        Me.mskDtAdmF.Mask = "##/##/####"
        Me.mskDtAdmF.Name = "mskDtAdmF"
        Me.mskDtAdmF.ResetOnPrompt = False
        Me.mskDtAdmF.ResetOnSpace = False
        Me.mskDtAdmF.Size = New System.Drawing.Size(75, 20)
        Me.mskDtAdmF.TabIndex = 73
        Me.mskDtAdmF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Inicial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(87, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Final"
        '
        'fraOptRel
        '
        Me.fraOptRel.BackColor = System.Drawing.SystemColors.Control
        Me.fraOptRel.Controls.Add(Me.optRel_004)
        Me.fraOptRel.Controls.Add(Me.optRel_002)
        Me.fraOptRel.Controls.Add(Me.optRel_003)
        Me.fraOptRel.Controls.Add(Me.optRel_005)
        Me.fraOptRel.Controls.Add(Me.optRel_006)
        Me.fraOptRel.Controls.Add(Me.optRel_001)
        Me.fraOptRel.Controls.Add(Me.optRel_007)
        Me.fraOptRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOptRel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptRel.Location = New System.Drawing.Point(16, 12)
        Me.fraOptRel.Name = "fraOptRel"
        Me.fraOptRel.Size = New System.Drawing.Size(207, 160)
        Me.fraOptRel.TabIndex = 63
        Me.fraOptRel.TabStop = False
        Me.fraOptRel.Text = "Opções de Relatórios"
        '
        'optRel_004
        '
        Me.optRel_004.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_004.Location = New System.Drawing.Point(13, 77)
        Me.optRel_004.Name = "optRel_004"
        Me.optRel_004.Size = New System.Drawing.Size(189, 17)
        Me.optRel_004.TabIndex = 70
        Me.optRel_004.TabStop = True
        Me.optRel_004.Text = "Competências por Área"
        Me.optRel_004.UseVisualStyleBackColor = False
        '
        'optRel_002
        '
        Me.optRel_002.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_002.Location = New System.Drawing.Point(13, 37)
        Me.optRel_002.Name = "optRel_002"
        Me.optRel_002.Size = New System.Drawing.Size(189, 17)
        Me.optRel_002.TabIndex = 69
        Me.optRel_002.TabStop = True
        Me.optRel_002.Text = "Colaboradores não Avaliados"
        Me.optRel_002.UseVisualStyleBackColor = False
        '
        'optRel_003
        '
        Me.optRel_003.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_003.Location = New System.Drawing.Point(13, 57)
        Me.optRel_003.Name = "optRel_003"
        Me.optRel_003.Size = New System.Drawing.Size(189, 17)
        Me.optRel_003.TabIndex = 68
        Me.optRel_003.TabStop = True
        Me.optRel_003.Text = "Competências por Colaborador"
        Me.optRel_003.UseVisualStyleBackColor = False
        '
        'optRel_005
        '
        Me.optRel_005.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_005.Location = New System.Drawing.Point(13, 97)
        Me.optRel_005.Name = "optRel_005"
        Me.optRel_005.Size = New System.Drawing.Size(189, 17)
        Me.optRel_005.TabIndex = 67
        Me.optRel_005.TabStop = True
        Me.optRel_005.Text = "Competências por Empresa"
        Me.optRel_005.UseVisualStyleBackColor = False
        '
        'optRel_006
        '
        Me.optRel_006.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_006.Location = New System.Drawing.Point(13, 117)
        Me.optRel_006.Name = "optRel_006"
        Me.optRel_006.Size = New System.Drawing.Size(189, 17)
        Me.optRel_006.TabIndex = 66
        Me.optRel_006.TabStop = True
        Me.optRel_006.Text = "Para Avaliador - Automático"
        Me.optRel_006.UseVisualStyleBackColor = False
        '
        'optRel_001
        '
        Me.optRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_001.Checked = True
        Me.optRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_001.Location = New System.Drawing.Point(13, 17)
        Me.optRel_001.Name = "optRel_001"
        Me.optRel_001.Size = New System.Drawing.Size(189, 17)
        Me.optRel_001.TabIndex = 65
        Me.optRel_001.TabStop = True
        Me.optRel_001.Text = "Recomendações por Tendência"
        Me.optRel_001.UseVisualStyleBackColor = False
        '
        'optRel_007
        '
        Me.optRel_007.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_007.Location = New System.Drawing.Point(13, 137)
        Me.optRel_007.Name = "optRel_007"
        Me.optRel_007.Size = New System.Drawing.Size(189, 17)
        Me.optRel_007.TabIndex = 64
        Me.optRel_007.TabStop = True
        Me.optRel_007.Text = "Fichas"
        Me.optRel_007.UseVisualStyleBackColor = False
        '
        'fraQuebra
        '
        Me.fraQuebra.BackColor = System.Drawing.SystemColors.Control
        Me.fraQuebra.Controls.Add(Me.OptQbr_001)
        Me.fraQuebra.Controls.Add(Me.OptQbr_002)
        Me.fraQuebra.Controls.Add(Me.OptQbr_003)
        Me.fraQuebra.Enabled = False
        Me.fraQuebra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQuebra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQuebra.Location = New System.Drawing.Point(440, 12)
        Me.fraQuebra.Name = "fraQuebra"
        Me.fraQuebra.Size = New System.Drawing.Size(200, 104)
        Me.fraQuebra.TabIndex = 59
        Me.fraQuebra.TabStop = False
        Me.fraQuebra.Text = "Critérios de Quebra"
        Me.fraQuebra.Visible = False
        '
        'OptQbr_001
        '
        Me.OptQbr_001.BackColor = System.Drawing.SystemColors.Control
        Me.OptQbr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptQbr_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptQbr_001.Location = New System.Drawing.Point(16, 20)
        Me.OptQbr_001.Name = "OptQbr_001"
        Me.OptQbr_001.Size = New System.Drawing.Size(120, 17)
        Me.OptQbr_001.TabIndex = 62
        Me.OptQbr_001.TabStop = True
        Me.OptQbr_001.Text = "Empresa"
        Me.OptQbr_001.UseVisualStyleBackColor = False
        '
        'OptQbr_002
        '
        Me.OptQbr_002.BackColor = System.Drawing.SystemColors.Control
        Me.OptQbr_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptQbr_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptQbr_002.Location = New System.Drawing.Point(16, 40)
        Me.OptQbr_002.Name = "OptQbr_002"
        Me.OptQbr_002.Size = New System.Drawing.Size(120, 17)
        Me.OptQbr_002.TabIndex = 61
        Me.OptQbr_002.TabStop = True
        Me.OptQbr_002.Text = "Filial"
        Me.OptQbr_002.UseVisualStyleBackColor = False
        '
        'OptQbr_003
        '
        Me.OptQbr_003.BackColor = System.Drawing.SystemColors.Control
        Me.OptQbr_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptQbr_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptQbr_003.Location = New System.Drawing.Point(16, 60)
        Me.OptQbr_003.Name = "OptQbr_003"
        Me.OptQbr_003.Size = New System.Drawing.Size(120, 17)
        Me.OptQbr_003.TabIndex = 60
        Me.OptQbr_003.TabStop = True
        Me.OptQbr_003.Text = "Lotação"
        Me.OptQbr_003.UseVisualStyleBackColor = False
        '
        'fraOptVerif
        '
        Me.fraOptVerif.BackColor = System.Drawing.SystemColors.Control
        Me.fraOptVerif.Controls.Add(Me.optVerif_002)
        Me.fraOptVerif.Controls.Add(Me.optVerif_001)
        Me.fraOptVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOptVerif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptVerif.Location = New System.Drawing.Point(652, 172)
        Me.fraOptVerif.Name = "fraOptVerif"
        Me.fraOptVerif.Size = New System.Drawing.Size(253, 65)
        Me.fraOptVerif.TabIndex = 56
        Me.fraOptVerif.TabStop = False
        Me.fraOptVerif.Text = "Opções de Verificação"
        Me.fraOptVerif.Visible = False
        '
        'optVerif_002
        '
        Me.optVerif_002.BackColor = System.Drawing.SystemColors.Control
        Me.optVerif_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVerif_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optVerif_002.Location = New System.Drawing.Point(11, 40)
        Me.optVerif_002.Name = "optVerif_002"
        Me.optVerif_002.Size = New System.Drawing.Size(240, 17)
        Me.optVerif_002.TabIndex = 58
        Me.optVerif_002.TabStop = True
        Me.optVerif_002.Text = "Conforme Vinculação Cargo e Competência"
        Me.optVerif_002.UseVisualStyleBackColor = False
        '
        'optVerif_001
        '
        Me.optVerif_001.BackColor = System.Drawing.SystemColors.Control
        Me.optVerif_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVerif_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optVerif_001.Location = New System.Drawing.Point(11, 20)
        Me.optVerif_001.Name = "optVerif_001"
        Me.optVerif_001.Size = New System.Drawing.Size(237, 17)
        Me.optVerif_001.TabIndex = 57
        Me.optVerif_001.TabStop = True
        Me.optVerif_001.Text = "Colaboradores em Geral"
        Me.optVerif_001.UseVisualStyleBackColor = False
        '
        'fraOptRelGraf
        '
        Me.fraOptRelGraf.BackColor = System.Drawing.SystemColors.Control
        Me.fraOptRelGraf.Controls.Add(Me.optRel_008)
        Me.fraOptRelGraf.Controls.Add(Me.optRel_009)
        Me.fraOptRelGraf.Controls.Add(Me.optRel_010)
        Me.fraOptRelGraf.Controls.Add(Me.optRel_011)
        Me.fraOptRelGraf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOptRelGraf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptRelGraf.Location = New System.Drawing.Point(228, 12)
        Me.fraOptRelGraf.Name = "fraOptRelGraf"
        Me.fraOptRelGraf.Size = New System.Drawing.Size(200, 104)
        Me.fraOptRelGraf.TabIndex = 51
        Me.fraOptRelGraf.TabStop = False
        Me.fraOptRelGraf.Text = "Opções de Relatórios Gráficos"
        '
        'optRel_008
        '
        Me.optRel_008.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_008.Location = New System.Drawing.Point(13, 20)
        Me.optRel_008.Name = "optRel_008"
        Me.optRel_008.Size = New System.Drawing.Size(180, 17)
        Me.optRel_008.TabIndex = 55
        Me.optRel_008.TabStop = True
        Me.optRel_008.Text = "Competências por Empresa"
        Me.optRel_008.UseVisualStyleBackColor = False
        '
        'optRel_009
        '
        Me.optRel_009.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_009.Location = New System.Drawing.Point(13, 40)
        Me.optRel_009.Name = "optRel_009"
        Me.optRel_009.Size = New System.Drawing.Size(180, 17)
        Me.optRel_009.TabIndex = 54
        Me.optRel_009.TabStop = True
        Me.optRel_009.Text = "Competências por Filial"
        Me.optRel_009.UseVisualStyleBackColor = False
        '
        'optRel_010
        '
        Me.optRel_010.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_010.Location = New System.Drawing.Point(13, 60)
        Me.optRel_010.Name = "optRel_010"
        Me.optRel_010.Size = New System.Drawing.Size(180, 17)
        Me.optRel_010.TabIndex = 53
        Me.optRel_010.TabStop = True
        Me.optRel_010.Text = "Competências por Lotação"
        Me.optRel_010.UseVisualStyleBackColor = False
        '
        'optRel_011
        '
        Me.optRel_011.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_011.Location = New System.Drawing.Point(13, 80)
        Me.optRel_011.Name = "optRel_011"
        Me.optRel_011.Size = New System.Drawing.Size(180, 17)
        Me.optRel_011.TabIndex = 52
        Me.optRel_011.TabStop = True
        Me.optRel_011.Text = "Competências por Colaborador"
        Me.optRel_011.UseVisualStyleBackColor = False
        '
        'fraGerador
        '
        Me.fraGerador.BackColor = System.Drawing.SystemColors.Control
        Me.fraGerador.Controls.Add(Me.optGerModo_001)
        Me.fraGerador.Controls.Add(Me.optGerModo_002)
        Me.fraGerador.Controls.Add(Me.optGerTipo_001)
        Me.fraGerador.Controls.Add(Me.optGerTipo_002)
        Me.fraGerador.Controls.Add(Me.Label6)
        Me.fraGerador.Controls.Add(Me.Label7)
        Me.fraGerador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGerador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGerador.Location = New System.Drawing.Point(652, 12)
        Me.fraGerador.Name = "fraGerador"
        Me.fraGerador.Size = New System.Drawing.Size(207, 160)
        Me.fraGerador.TabIndex = 44
        Me.fraGerador.TabStop = False
        Me.fraGerador.Text = "Gerador"
        Me.fraGerador.Visible = False
        '
        'optGerModo_001
        '
        Me.optGerModo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optGerModo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGerModo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optGerModo_001.Location = New System.Drawing.Point(11, 36)
        Me.optGerModo_001.Name = "optGerModo_001"
        Me.optGerModo_001.Size = New System.Drawing.Size(187, 17)
        Me.optGerModo_001.TabIndex = 48
        Me.optGerModo_001.TabStop = True
        Me.optGerModo_001.Text = "Descritivo"
        Me.optGerModo_001.UseVisualStyleBackColor = False
        '
        'optGerModo_002
        '
        Me.optGerModo_002.BackColor = System.Drawing.SystemColors.Control
        Me.optGerModo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGerModo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optGerModo_002.Location = New System.Drawing.Point(11, 56)
        Me.optGerModo_002.Name = "optGerModo_002"
        Me.optGerModo_002.Size = New System.Drawing.Size(187, 17)
        Me.optGerModo_002.TabIndex = 47
        Me.optGerModo_002.TabStop = True
        Me.optGerModo_002.Text = "Gráfico"
        Me.optGerModo_002.UseVisualStyleBackColor = False
        '
        'optGerTipo_001
        '
        Me.optGerTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optGerTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGerTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optGerTipo_001.Location = New System.Drawing.Point(11, 105)
        Me.optGerTipo_001.Name = "optGerTipo_001"
        Me.optGerTipo_001.Size = New System.Drawing.Size(187, 17)
        Me.optGerTipo_001.TabIndex = 46
        Me.optGerTipo_001.TabStop = True
        Me.optGerTipo_001.Text = "Período: Específico ou Acumulado"
        Me.optGerTipo_001.UseVisualStyleBackColor = False
        '
        'optGerTipo_002
        '
        Me.optGerTipo_002.BackColor = System.Drawing.SystemColors.Control
        Me.optGerTipo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGerTipo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optGerTipo_002.Location = New System.Drawing.Point(11, 125)
        Me.optGerTipo_002.Name = "optGerTipo_002"
        Me.optGerTipo_002.Size = New System.Drawing.Size(187, 17)
        Me.optGerTipo_002.TabIndex = 45
        Me.optGerTipo_002.TabStop = True
        Me.optGerTipo_002.Text = "Data de Admissão"
        Me.optGerTipo_002.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label6.Location = New System.Drawing.Point(8, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Modo"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label7.Location = New System.Drawing.Point(5, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Tipo"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesTodos_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdSelTodos_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstSituacao)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Situações"
        '
        'cmdDesTodos_000
        '
        Me.cmdDesTodos_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_000.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_000.Name = "cmdDesTodos_000"
        Me.cmdDesTodos_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_000.TabIndex = 25
        Me.cmdDesTodos_000.Text = "Desmarca Todos"
        Me.cmdDesTodos_000.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_000
        '
        Me.cmdSelTodos_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_000.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_000.Name = "cmdSelTodos_000"
        Me.cmdSelTodos_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_000.TabIndex = 24
        Me.cmdSelTodos_000.Text = "Marca Todos"
        Me.cmdSelTodos_000.UseVisualStyleBackColor = False
        '
        'lstSituacao
        '
        Me.lstSituacao.CheckOnClick = True
        Me.lstSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSituacao.ItemDataValues = "lstSituacao\r0"
        Me.lstSituacao.Location = New System.Drawing.Point(16, 12)
        Me.lstSituacao.Name = "lstSituacao"
        Me.lstSituacao.Size = New System.Drawing.Size(413, 214)
        Me.lstSituacao.TabIndex = 23
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.lstEmpresa)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdSelTodos_001)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesTodos_001)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Empresas"
        '
        'lstEmpresa
        '
        Me.lstEmpresa.CheckOnClick = True
        Me.lstEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEmpresa.ItemDataValues = "lstEmpresa\r0"
        Me.lstEmpresa.Location = New System.Drawing.Point(16, 12)
        Me.lstEmpresa.Name = "lstEmpresa"
        Me.lstEmpresa.Size = New System.Drawing.Size(413, 214)
        Me.lstEmpresa.TabIndex = 13
        '
        'cmdSelTodos_001
        '
        Me.cmdSelTodos_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_001.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_001.Name = "cmdSelTodos_001"
        Me.cmdSelTodos_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_001.TabIndex = 12
        Me.cmdSelTodos_001.Text = "Marca Todos"
        Me.cmdSelTodos_001.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_001
        '
        Me.cmdDesTodos_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_001.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_001.Name = "cmdDesTodos_001"
        Me.cmdDesTodos_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_001.TabIndex = 11
        Me.cmdDesTodos_001.Text = "Desmarca Todos"
        Me.cmdDesTodos_001.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.lstFilial)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdSelTodos_002)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdDesTodos_002)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Filiais"
        '
        'lstFilial
        '
        Me.lstFilial.CheckOnClick = True
        Me.lstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFilial.ItemDataValues = "lstFilial\r0"
        Me.lstFilial.Location = New System.Drawing.Point(16, 12)
        Me.lstFilial.Name = "lstFilial"
        Me.lstFilial.Size = New System.Drawing.Size(413, 214)
        Me.lstFilial.TabIndex = 16
        '
        'cmdSelTodos_002
        '
        Me.cmdSelTodos_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_002.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_002.Name = "cmdSelTodos_002"
        Me.cmdSelTodos_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_002.TabIndex = 15
        Me.cmdSelTodos_002.Text = "Marca Todos"
        Me.cmdSelTodos_002.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_002
        '
        Me.cmdDesTodos_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_002.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_002.Name = "cmdDesTodos_002"
        Me.cmdDesTodos_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_002.TabIndex = 14
        Me.cmdDesTodos_002.Text = "Desmarca Todos"
        Me.cmdDesTodos_002.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.lstLotacao)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdSelTodos_003)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdDesTodos_003)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Lotações"
        '
        'lstLotacao
        '
        Me.lstLotacao.CheckOnClick = True
        Me.lstLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotacao.ItemDataValues = "lstLotacao\r0"
        Me.lstLotacao.Location = New System.Drawing.Point(16, 12)
        Me.lstLotacao.Name = "lstLotacao"
        Me.lstLotacao.Size = New System.Drawing.Size(413, 214)
        Me.lstLotacao.TabIndex = 19
        '
        'cmdSelTodos_003
        '
        Me.cmdSelTodos_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_003.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_003.Name = "cmdSelTodos_003"
        Me.cmdSelTodos_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_003.TabIndex = 18
        Me.cmdSelTodos_003.Text = "Marca Todos"
        Me.cmdSelTodos_003.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_003
        '
        Me.cmdDesTodos_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_003.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_003.Name = "cmdDesTodos_003"
        Me.cmdDesTodos_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_003.TabIndex = 17
        Me.cmdDesTodos_003.Text = "Desmarca Todos"
        Me.cmdDesTodos_003.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.lstTipoPessoa)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdSelTodos_004)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdDesTodos_004)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Tipos de Pessoa"
        '
        'lstTipoPessoa
        '
        Me.lstTipoPessoa.CheckOnClick = True
        Me.lstTipoPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTipoPessoa.ItemDataValues = "lstTipoPessoa\r0"
        Me.lstTipoPessoa.Location = New System.Drawing.Point(16, 12)
        Me.lstTipoPessoa.Name = "lstTipoPessoa"
        Me.lstTipoPessoa.Size = New System.Drawing.Size(413, 214)
        Me.lstTipoPessoa.TabIndex = 22
        '
        'cmdSelTodos_004
        '
        Me.cmdSelTodos_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_004.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_004.Name = "cmdSelTodos_004"
        Me.cmdSelTodos_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_004.TabIndex = 21
        Me.cmdSelTodos_004.Text = "Marca Todos"
        Me.cmdSelTodos_004.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_004
        '
        Me.cmdDesTodos_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_004.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_004.Name = "cmdDesTodos_004"
        Me.cmdDesTodos_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_004.TabIndex = 20
        Me.cmdDesTodos_004.Text = "Desmarca Todos"
        Me.cmdDesTodos_004.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdDesTodos_005)
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdSelTodos_005)
        Me.SSTab1_TabPage6.Controls.Add(Me.lstNivelHierarquico)
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "Níveis Hierárquicos"
        '
        'cmdDesTodos_005
        '
        Me.cmdDesTodos_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_005.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_005.Name = "cmdDesTodos_005"
        Me.cmdDesTodos_005.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_005.TabIndex = 28
        Me.cmdDesTodos_005.Text = "Desmarca Todos"
        Me.cmdDesTodos_005.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_005
        '
        Me.cmdSelTodos_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_005.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_005.Name = "cmdSelTodos_005"
        Me.cmdSelTodos_005.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_005.TabIndex = 27
        Me.cmdSelTodos_005.Text = "Marca Todos"
        Me.cmdSelTodos_005.UseVisualStyleBackColor = False
        '
        'lstNivelHierarquico
        '
        Me.lstNivelHierarquico.CheckOnClick = True
        Me.lstNivelHierarquico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNivelHierarquico.ItemDataValues = "lstNivelHierarquico\r0"
        Me.lstNivelHierarquico.Location = New System.Drawing.Point(16, 12)
        Me.lstNivelHierarquico.Name = "lstNivelHierarquico"
        Me.lstNivelHierarquico.Size = New System.Drawing.Size(413, 214)
        Me.lstNivelHierarquico.TabIndex = 26
        '
        'SSTab1_TabPage7
        '
        Me.SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdDesTodos_006)
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdSelTodos_006)
        Me.SSTab1_TabPage7.Controls.Add(Me.lstCargo)
        Me.SSTab1_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage7.Name = "SSTab1_TabPage7"
        Me.SSTab1_TabPage7.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage7.TabIndex = 7
        Me.SSTab1_TabPage7.Text = "Cargos"
        '
        'cmdDesTodos_006
        '
        Me.cmdDesTodos_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_006.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_006.Name = "cmdDesTodos_006"
        Me.cmdDesTodos_006.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_006.TabIndex = 7
        Me.cmdDesTodos_006.Text = "Desmarca Todos"
        Me.cmdDesTodos_006.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_006
        '
        Me.cmdSelTodos_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_006.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_006.Name = "cmdSelTodos_006"
        Me.cmdSelTodos_006.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_006.TabIndex = 6
        Me.cmdSelTodos_006.Text = "Marca Todos"
        Me.cmdSelTodos_006.UseVisualStyleBackColor = False
        '
        'lstCargo
        '
        Me.lstCargo.CheckOnClick = True
        Me.lstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCargo.ItemDataValues = "lstCargo\r0"
        Me.lstCargo.Location = New System.Drawing.Point(16, 12)
        Me.lstCargo.Name = "lstCargo"
        Me.lstCargo.Size = New System.Drawing.Size(413, 214)
        Me.lstCargo.TabIndex = 5
        '
        'SSTab1_TabPage8
        '
        Me.SSTab1_TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage8.Controls.Add(Me.lstCompetencia)
        Me.SSTab1_TabPage8.Controls.Add(Me.cmdDesTodos_007)
        Me.SSTab1_TabPage8.Controls.Add(Me.cmdSelTodos_007)
        Me.SSTab1_TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage8.Name = "SSTab1_TabPage8"
        Me.SSTab1_TabPage8.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage8.TabIndex = 8
        Me.SSTab1_TabPage8.Text = "Competências"
        '
        'lstCompetencia
        '
        Me.lstCompetencia.CheckOnClick = True
        Me.lstCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompetencia.ItemDataValues = "lstCompetencia\r0"
        Me.lstCompetencia.Location = New System.Drawing.Point(16, 12)
        Me.lstCompetencia.Name = "lstCompetencia"
        Me.lstCompetencia.Size = New System.Drawing.Size(413, 214)
        Me.lstCompetencia.TabIndex = 10
        '
        'cmdDesTodos_007
        '
        Me.cmdDesTodos_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_007.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_007.Name = "cmdDesTodos_007"
        Me.cmdDesTodos_007.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_007.TabIndex = 9
        Me.cmdDesTodos_007.Text = "Desmarca Todos"
        Me.cmdDesTodos_007.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_007
        '
        Me.cmdSelTodos_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_007.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_007.Name = "cmdSelTodos_007"
        Me.cmdSelTodos_007.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_007.TabIndex = 8
        Me.cmdSelTodos_007.Text = "Marca Todos"
        Me.cmdSelTodos_007.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage9
        '
        Me.SSTab1_TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage9.Controls.Add(Me.lstItemAvaliacao)
        Me.SSTab1_TabPage9.Controls.Add(Me.cmdDesTodos_008)
        Me.SSTab1_TabPage9.Controls.Add(Me.cmdSelTodos_008)
        Me.SSTab1_TabPage9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage9.Name = "SSTab1_TabPage9"
        Me.SSTab1_TabPage9.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage9.TabIndex = 9
        Me.SSTab1_TabPage9.Text = "Itens de Avaliação"
        '
        'lstItemAvaliacao
        '
        Me.lstItemAvaliacao.CheckOnClick = True
        Me.lstItemAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstItemAvaliacao.ItemDataValues = "lstItemAvaliacao\r0"
        Me.lstItemAvaliacao.Location = New System.Drawing.Point(16, 12)
        Me.lstItemAvaliacao.Name = "lstItemAvaliacao"
        Me.lstItemAvaliacao.Size = New System.Drawing.Size(413, 214)
        Me.lstItemAvaliacao.TabIndex = 31
        '
        'cmdDesTodos_008
        '
        Me.cmdDesTodos_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_008.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_008.Name = "cmdDesTodos_008"
        Me.cmdDesTodos_008.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_008.TabIndex = 30
        Me.cmdDesTodos_008.Text = "Desmarca Todos"
        Me.cmdDesTodos_008.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_008
        '
        Me.cmdSelTodos_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_008.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_008.Name = "cmdSelTodos_008"
        Me.cmdSelTodos_008.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_008.TabIndex = 29
        Me.cmdSelTodos_008.Text = "Marca Todos"
        Me.cmdSelTodos_008.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage10
        '
        Me.SSTab1_TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage10.Controls.Add(Me.lstTendencia)
        Me.SSTab1_TabPage10.Controls.Add(Me.cmdSelTodos_009)
        Me.SSTab1_TabPage10.Controls.Add(Me.cmdDesTodos_009)
        Me.SSTab1_TabPage10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage10.Name = "SSTab1_TabPage10"
        Me.SSTab1_TabPage10.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage10.TabIndex = 10
        Me.SSTab1_TabPage10.Text = "Tendências"
        '
        'lstTendencia
        '
        Me.lstTendencia.CheckOnClick = True
        Me.lstTendencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTendencia.ItemDataValues = "lstTendencia\r0"
        Me.lstTendencia.Location = New System.Drawing.Point(16, 12)
        Me.lstTendencia.Name = "lstTendencia"
        Me.lstTendencia.Size = New System.Drawing.Size(413, 214)
        Me.lstTendencia.TabIndex = 42
        '
        'cmdSelTodos_009
        '
        Me.cmdSelTodos_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_009.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_009.Name = "cmdSelTodos_009"
        Me.cmdSelTodos_009.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_009.TabIndex = 41
        Me.cmdSelTodos_009.Text = "Marca Todos"
        Me.cmdSelTodos_009.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_009
        '
        Me.cmdDesTodos_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_009.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_009.Name = "cmdDesTodos_009"
        Me.cmdDesTodos_009.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_009.TabIndex = 40
        Me.cmdDesTodos_009.Text = "Desmarca Todos"
        Me.cmdDesTodos_009.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage11
        '
        Me.SSTab1_TabPage11.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage11.Controls.Add(Me.lstMedia)
        Me.SSTab1_TabPage11.Controls.Add(Me.cmdDesTodos_010)
        Me.SSTab1_TabPage11.Controls.Add(Me.cmdSelTodos_010)
        Me.SSTab1_TabPage11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage11.Name = "SSTab1_TabPage11"
        Me.SSTab1_TabPage11.Size = New System.Drawing.Size(912, 241)
        Me.SSTab1_TabPage11.TabIndex = 11
        Me.SSTab1_TabPage11.Text = "Resultados por média / nota"
        '
        'lstMedia
        '
        Me.lstMedia.CheckOnClick = True
        Me.lstMedia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMedia.ItemDataValues = "lstMedia\r0"
        Me.lstMedia.Location = New System.Drawing.Point(16, 12)
        Me.lstMedia.Name = "lstMedia"
        Me.lstMedia.Size = New System.Drawing.Size(413, 214)
        Me.lstMedia.TabIndex = 39
        '
        'cmdDesTodos_010
        '
        Me.cmdDesTodos_010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_010.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesTodos_010.Name = "cmdDesTodos_010"
        Me.cmdDesTodos_010.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_010.TabIndex = 38
        Me.cmdDesTodos_010.Text = "Desmarca Todos"
        Me.cmdDesTodos_010.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_010
        '
        Me.cmdSelTodos_010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_010.Location = New System.Drawing.Point(440, 12)
        Me.cmdSelTodos_010.Name = "cmdSelTodos_010"
        Me.cmdSelTodos_010.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_010.TabIndex = 37
        Me.cmdSelTodos_010.Text = "Marca Todos"
        Me.cmdSelTodos_010.UseVisualStyleBackColor = False
        '
        'f77RelatorioGeral
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(927, 448)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.fraCabecalho)
        Me.Controls.Add(Me.SSTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77RelatorioGeral"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatórios"
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCabecalho.ResumeLayout(False)
        Me.fraCabecalho.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.fraTipoAvaliacao.ResumeLayout(False)
        Me.fraDtAdm.ResumeLayout(False)
        Me.fraDtAdm.PerformLayout()
        Me.fraOptRel.ResumeLayout(False)
        Me.fraQuebra.ResumeLayout(False)
        Me.fraOptVerif.ResumeLayout(False)
        Me.fraOptRelGraf.ResumeLayout(False)
        Me.fraGerador.ResumeLayout(False)
        Me.fraGerador.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.SSTab1_TabPage6.ResumeLayout(False)
        Me.SSTab1_TabPage7.ResumeLayout(False)
        Me.SSTab1_TabPage8.ResumeLayout(False)
        Me.SSTab1_TabPage9.ResumeLayout(False)
        Me.SSTab1_TabPage10.ResumeLayout(False)
        Me.SSTab1_TabPage11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
