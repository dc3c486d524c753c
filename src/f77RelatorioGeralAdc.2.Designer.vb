Partial Friend Class f77RelatorioGeralAdc
    Inherits VBLibrary.VB6Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77RelatorioGeralAdc))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.fraQbr = New VBLibrary.VB6Frame
        Me.optQbr_005 = New VBLibrary.VB6OptionButton
        Me.optQbr_003 = New VBLibrary.VB6OptionButton
        Me.optQbr_004 = New VBLibrary.VB6OptionButton
        Me.optQbr_002 = New VBLibrary.VB6OptionButton
        Me.optQbr_001 = New VBLibrary.VB6OptionButton
        Me.optQbr_000 = New VBLibrary.VB6OptionButton
        Me.cbSelTipoAvaliacao = New VBLibrary.VB6ComboBox
        Me.cbSelEdicao = New VBLibrary.VB6ComboBox
        Me.fraColaboradores = New VBLibrary.VB6Frame
        Me.lstColabSelecionados = New VBLibrary.VB6ListBox
        Me.cmdSelecionaColabs = New VBLibrary.VB6CommandButton
        Me.cmdRemoveSel = New VBLibrary.VB6CommandButton
        Me.cmdRemoveTodos = New VBLibrary.VB6CommandButton
        Me.fraDtAdm = New VBLibrary.VB6Frame
        Me.mskDtAdmI = New VBLibrary.VB6MaskEdBox
        Me.mskDtAdmF = New VBLibrary.VB6MaskEdBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.fraOptRel = New VBLibrary.VB6Frame
        Me.chkGrafBox = New VBLibrary.VB6CheckBox
        Me.chkSomenteNaoAval = New VBLibrary.VB6CheckBox
        Me.chkSintetica = New VBLibrary.VB6CheckBox
        Me.chkModoGrafico = New VBLibrary.VB6CheckBox
        Me.optRel_001 = New VBLibrary.VB6OptionButton
        Me.optRel_000 = New VBLibrary.VB6OptionButton
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.Label11 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdDesTodos_000 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_000 = New VBLibrary.VB6CommandButton
        Me.lstSituacao = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdDesTodos_002 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_002 = New VBLibrary.VB6CommandButton
        Me.lstFilial = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.cmdDesTodos_003 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_003 = New VBLibrary.VB6CommandButton
        Me.lstLotacao = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage
        Me.cmdDesTodos_004 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_004 = New VBLibrary.VB6CommandButton
        Me.lstTipoPessoa = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage
        Me.lstGrupoCargos = New VBLibrary.VB6CheckedListBox
        Me.cmdSelTodos_005 = New VBLibrary.VB6CommandButton
        Me.cmdDesTodos_005 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage
        Me.cmdDesTodos_006 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_006 = New VBLibrary.VB6CommandButton
        Me.lstCargo = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage7 = New System.Windows.Forms.TabPage
        Me.cmdSelTodos_007 = New VBLibrary.VB6CommandButton
        Me.cmdDesTodos_007 = New VBLibrary.VB6CommandButton
        Me.lstCompetencia = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage8 = New System.Windows.Forms.TabPage
        Me.lstItemAvaliacao = New VBLibrary.VB6CheckedListBox
        Me.cmdDesTodos_008 = New VBLibrary.VB6CommandButton
        Me.cmdSelTodos_008 = New VBLibrary.VB6CommandButton
        Me.stBar1 = New VBLibrary.VB6StatusBar
        Me.stBar1_Control = New System.Windows.Forms.StatusStrip
        Me.stBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.chkEvidComentPlanoAc = New VBLibrary.VB6CheckBox
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.fraQbr.SuspendLayout()
        Me.fraColaboradores.SuspendLayout()
        Me.fraDtAdm.SuspendLayout()
        Me.fraOptRel.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.SSTab1_TabPage5.SuspendLayout()
        Me.SSTab1_TabPage6.SuspendLayout()
        Me.SSTab1_TabPage7.SuspendLayout()
        Me.SSTab1_TabPage8.SuspendLayout()
        CType(Me.stBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar1_Control.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Picture1.Size = New System.Drawing.Size(701, 49)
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
        Me.CRTBAR1.Size = New System.Drawing.Size(701, 39)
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
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 113)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(689, 370)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.fraQbr)
        Me.SSTab1_TabPage0.Controls.Add(Me.cbSelTipoAvaliacao)
        Me.SSTab1_TabPage0.Controls.Add(Me.cbSelEdicao)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraColaboradores)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraDtAdm)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraOptRel)
        Me.SSTab1_TabPage0.Controls.Add(Me.CRMATR1)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label11)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label10)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Opções"
        '
        'fraQbr
        '
        Me.fraQbr.BackColor = System.Drawing.SystemColors.Control
        Me.fraQbr.Controls.Add(Me.optQbr_005)
        Me.fraQbr.Controls.Add(Me.optQbr_003)
        Me.fraQbr.Controls.Add(Me.optQbr_004)
        Me.fraQbr.Controls.Add(Me.optQbr_002)
        Me.fraQbr.Controls.Add(Me.optQbr_001)
        Me.fraQbr.Controls.Add(Me.optQbr_000)
        Me.fraQbr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQbr.Location = New System.Drawing.Point(11, 192)
        Me.fraQbr.Name = "fraQbr"
        Me.fraQbr.Size = New System.Drawing.Size(175, 85)
        Me.fraQbr.TabIndex = 47
        Me.fraQbr.TabStop = False
        Me.fraQbr.Text = "Tipo de Quebra"
        '
        'optQbr_005
        '
        Me.optQbr_005.BackColor = System.Drawing.SystemColors.Control
        Me.optQbr_005.Checked = True
        Me.optQbr_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQbr_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQbr_005.Location = New System.Drawing.Point(88, 61)
        Me.optQbr_005.Name = "optQbr_005"
        Me.optQbr_005.Size = New System.Drawing.Size(82, 17)
        Me.optQbr_005.TabIndex = 57
        Me.optQbr_005.TabStop = True
        Me.optQbr_005.Text = "Individual"
        Me.optQbr_005.UseVisualStyleBackColor = False
        '
        'optQbr_003
        '
        Me.optQbr_003.BackColor = System.Drawing.SystemColors.Control
        Me.optQbr_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQbr_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQbr_003.Location = New System.Drawing.Point(88, 21)
        Me.optQbr_003.Name = "optQbr_003"
        Me.optQbr_003.Size = New System.Drawing.Size(82, 17)
        Me.optQbr_003.TabIndex = 56
        Me.optQbr_003.TabStop = True
        Me.optQbr_003.Text = "Grupo Ativ."
        Me.optQbr_003.UseVisualStyleBackColor = False
        '
        'optQbr_004
        '
        Me.optQbr_004.BackColor = System.Drawing.SystemColors.Control
        Me.optQbr_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQbr_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQbr_004.Location = New System.Drawing.Point(88, 41)
        Me.optQbr_004.Name = "optQbr_004"
        Me.optQbr_004.Size = New System.Drawing.Size(82, 17)
        Me.optQbr_004.TabIndex = 55
        Me.optQbr_004.TabStop = True
        Me.optQbr_004.Text = "Cargo"
        Me.optQbr_004.UseVisualStyleBackColor = False
        '
        'optQbr_002
        '
        Me.optQbr_002.BackColor = System.Drawing.SystemColors.Control
        Me.optQbr_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQbr_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQbr_002.Location = New System.Drawing.Point(11, 61)
        Me.optQbr_002.Name = "optQbr_002"
        Me.optQbr_002.Size = New System.Drawing.Size(82, 17)
        Me.optQbr_002.TabIndex = 50
        Me.optQbr_002.TabStop = True
        Me.optQbr_002.Text = "Lotação"
        Me.optQbr_002.UseVisualStyleBackColor = False
        '
        'optQbr_001
        '
        Me.optQbr_001.BackColor = System.Drawing.SystemColors.Control
        Me.optQbr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQbr_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQbr_001.Location = New System.Drawing.Point(11, 41)
        Me.optQbr_001.Name = "optQbr_001"
        Me.optQbr_001.Size = New System.Drawing.Size(82, 17)
        Me.optQbr_001.TabIndex = 49
        Me.optQbr_001.TabStop = True
        Me.optQbr_001.Text = "Filial"
        Me.optQbr_001.UseVisualStyleBackColor = False
        '
        'optQbr_000
        '
        Me.optQbr_000.BackColor = System.Drawing.SystemColors.Control
        Me.optQbr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQbr_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQbr_000.Location = New System.Drawing.Point(11, 21)
        Me.optQbr_000.Name = "optQbr_000"
        Me.optQbr_000.Size = New System.Drawing.Size(82, 17)
        Me.optQbr_000.TabIndex = 48
        Me.optQbr_000.TabStop = True
        Me.optQbr_000.Text = "Empresa"
        Me.optQbr_000.UseVisualStyleBackColor = False
        '
        'cbSelTipoAvaliacao
        '
        Me.cbSelTipoAvaliacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSelTipoAvaliacao.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSelTipoAvaliacao.ForeColor = System.Drawing.Color.Black
        Me.cbSelTipoAvaliacao.Location = New System.Drawing.Point(64, 38)
        Me.cbSelTipoAvaliacao.Name = "cbSelTipoAvaliacao"
        Me.cbSelTipoAvaliacao.Size = New System.Drawing.Size(123, 22)
        Me.cbSelTipoAvaliacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbSelTipoAvaliacao.TabIndex = 23
        '
        'cbSelEdicao
        '
        Me.cbSelEdicao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSelEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSelEdicao.Location = New System.Drawing.Point(64, 14)
        Me.cbSelEdicao.Name = "cbSelEdicao"
        Me.cbSelEdicao.Size = New System.Drawing.Size(123, 21)
        Me.cbSelEdicao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbSelEdicao.TabIndex = 21
        '
        'fraColaboradores
        '
        Me.fraColaboradores.BackColor = System.Drawing.SystemColors.Control
        Me.fraColaboradores.Controls.Add(Me.lstColabSelecionados)
        Me.fraColaboradores.Controls.Add(Me.cmdSelecionaColabs)
        Me.fraColaboradores.Controls.Add(Me.cmdRemoveSel)
        Me.fraColaboradores.Controls.Add(Me.cmdRemoveTodos)
        Me.fraColaboradores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraColaboradores.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraColaboradores.Location = New System.Drawing.Point(194, 88)
        Me.fraColaboradores.Name = "fraColaboradores"
        Me.fraColaboradores.Size = New System.Drawing.Size(481, 249)
        Me.fraColaboradores.TabIndex = 16
        Me.fraColaboradores.TabStop = False
        Me.fraColaboradores.Text = "Colaboradores Selecionados"
        '
        'lstColabSelecionados
        '
        Me.lstColabSelecionados.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstColabSelecionados.ItemHeight = 14
        Me.lstColabSelecionados.Location = New System.Drawing.Point(10, 20)
        Me.lstColabSelecionados.Name = "lstColabSelecionados"
        Me.lstColabSelecionados.Size = New System.Drawing.Size(459, 186)
        Me.lstColabSelecionados.TabIndex = 20
        '
        'cmdSelecionaColabs
        '
        Me.cmdSelecionaColabs.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelecionaColabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelecionaColabs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelecionaColabs.Location = New System.Drawing.Point(349, 218)
        Me.cmdSelecionaColabs.Name = "cmdSelecionaColabs"
        Me.cmdSelecionaColabs.Size = New System.Drawing.Size(121, 21)
        Me.cmdSelecionaColabs.TabIndex = 19
        Me.cmdSelecionaColabs.Text = "&Busca Colaboradores"
        Me.cmdSelecionaColabs.UseVisualStyleBackColor = False
        '
        'cmdRemoveSel
        '
        Me.cmdRemoveSel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveSel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveSel.Location = New System.Drawing.Point(9, 218)
        Me.cmdRemoveSel.Name = "cmdRemoveSel"
        Me.cmdRemoveSel.Size = New System.Drawing.Size(121, 21)
        Me.cmdRemoveSel.TabIndex = 18
        Me.cmdRemoveSel.Text = "Remo&ve Selecionado"
        Me.cmdRemoveSel.UseVisualStyleBackColor = False
        '
        'cmdRemoveTodos
        '
        Me.cmdRemoveTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveTodos.Location = New System.Drawing.Point(138, 218)
        Me.cmdRemoveTodos.Name = "cmdRemoveTodos"
        Me.cmdRemoveTodos.Size = New System.Drawing.Size(97, 21)
        Me.cmdRemoveTodos.TabIndex = 17
        Me.cmdRemoveTodos.Text = "&Remove Todos"
        Me.cmdRemoveTodos.UseVisualStyleBackColor = False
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
        Me.fraDtAdm.Location = New System.Drawing.Point(11, 280)
        Me.fraDtAdm.Name = "fraDtAdm"
        Me.fraDtAdm.Size = New System.Drawing.Size(175, 57)
        Me.fraDtAdm.TabIndex = 10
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
        Me.mskDtAdmI.Location = New System.Drawing.Point(9, 33)
        Me.mskDtAdmI.Mask = "##/##/####"
        Me.mskDtAdmI.Name = "mskDtAdmI"
        Me.mskDtAdmI.ResetOnPrompt = False
        Me.mskDtAdmI.ResetOnSpace = False
        Me.mskDtAdmI.Size = New System.Drawing.Size(67, 20)
        Me.mskDtAdmI.TabIndex = 11
        Me.mskDtAdmI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtAdmF
        '
        Me.mskDtAdmF.AllowPromptAsInput = False
        Me.mskDtAdmF.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtAdmF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtAdmF.HidePromptOnLeave = True
        Me.mskDtAdmF.Location = New System.Drawing.Point(87, 33)
        Me.mskDtAdmF.Mask = "##/##/####"
        Me.mskDtAdmF.Name = "mskDtAdmF"
        Me.mskDtAdmF.ResetOnPrompt = False
        Me.mskDtAdmF.ResetOnSpace = False
        Me.mskDtAdmF.Size = New System.Drawing.Size(67, 20)
        Me.mskDtAdmF.TabIndex = 12
        Me.mskDtAdmF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Inicial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(84, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Final"
        '
        'fraOptRel
        '
        Me.fraOptRel.BackColor = System.Drawing.SystemColors.Control
        Me.fraOptRel.Controls.Add(Me.chkEvidComentPlanoAc)
        Me.fraOptRel.Controls.Add(Me.chkGrafBox)
        Me.fraOptRel.Controls.Add(Me.chkSomenteNaoAval)
        Me.fraOptRel.Controls.Add(Me.chkSintetica)
        Me.fraOptRel.Controls.Add(Me.chkModoGrafico)
        Me.fraOptRel.Controls.Add(Me.optRel_001)
        Me.fraOptRel.Controls.Add(Me.optRel_000)
        Me.fraOptRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOptRel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptRel.Location = New System.Drawing.Point(11, 64)
        Me.fraOptRel.Name = "fraOptRel"
        Me.fraOptRel.Size = New System.Drawing.Size(175, 124)
        Me.fraOptRel.TabIndex = 8
        Me.fraOptRel.TabStop = False
        Me.fraOptRel.Text = "Opções de Relatórios"
        '
        'chkGrafBox
        '
        Me.chkGrafBox.BackColor = System.Drawing.SystemColors.Control
        Me.chkGrafBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGrafBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGrafBox.Location = New System.Drawing.Point(21, 67)
        Me.chkGrafBox.Name = "chkGrafBox"
        Me.chkGrafBox.Size = New System.Drawing.Size(137, 15)
        Me.chkGrafBox.TabIndex = 58
        Me.chkGrafBox.Text = "Gráfico Four In Box"
        Me.chkGrafBox.UseVisualStyleBackColor = False
        '
        'chkSomenteNaoAval
        '
        Me.chkSomenteNaoAval.BackColor = System.Drawing.SystemColors.Control
        Me.chkSomenteNaoAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSomenteNaoAval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSomenteNaoAval.Location = New System.Drawing.Point(21, 36)
        Me.chkSomenteNaoAval.Name = "chkSomenteNaoAval"
        Me.chkSomenteNaoAval.Size = New System.Drawing.Size(137, 15)
        Me.chkSomenteNaoAval.TabIndex = 54
        Me.chkSomenteNaoAval.Text = "Somente não avaliadas"
        Me.chkSomenteNaoAval.UseVisualStyleBackColor = False
        '
        'chkSintetica
        '
        Me.chkSintetica.BackColor = System.Drawing.SystemColors.Control
        Me.chkSintetica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSintetica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSintetica.Location = New System.Drawing.Point(21, 52)
        Me.chkSintetica.Name = "chkSintetica"
        Me.chkSintetica.Size = New System.Drawing.Size(137, 15)
        Me.chkSintetica.TabIndex = 52
        Me.chkSintetica.Text = "Exibição Sintética"
        Me.chkSintetica.UseVisualStyleBackColor = False
        '
        'chkModoGrafico
        '
        Me.chkModoGrafico.BackColor = System.Drawing.SystemColors.Control
        Me.chkModoGrafico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkModoGrafico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkModoGrafico.Location = New System.Drawing.Point(74, 103)
        Me.chkModoGrafico.Name = "chkModoGrafico"
        Me.chkModoGrafico.Size = New System.Drawing.Size(84, 15)
        Me.chkModoGrafico.TabIndex = 51
        Me.chkModoGrafico.Text = "Gráfico em Barras"
        Me.chkModoGrafico.UseVisualStyleBackColor = False
        '
        'optRel_001
        '
        Me.optRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_001.Location = New System.Drawing.Point(11, 102)
        Me.optRel_001.Name = "optRel_001"
        Me.optRel_001.Size = New System.Drawing.Size(106, 16)
        Me.optRel_001.TabIndex = 46
        Me.optRel_001.TabStop = True
        Me.optRel_001.Text = "Competências"
        Me.optRel_001.UseVisualStyleBackColor = False
        '
        'optRel_000
        '
        Me.optRel_000.BackColor = System.Drawing.SystemColors.Control
        Me.optRel_000.Checked = True
        Me.optRel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRel_000.Location = New System.Drawing.Point(12, 18)
        Me.optRel_000.Name = "optRel_000"
        Me.optRel_000.Size = New System.Drawing.Size(71, 16)
        Me.optRel_000.TabIndex = 9
        Me.optRel_000.TabStop = True
        Me.optRel_000.Text = "Fichas"
        Me.optRel_000.UseVisualStyleBackColor = False
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(189, 7)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(487, 76)
        Me.CRMATR1.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Tipo Aval."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(21, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Edição"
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
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Situações"
        '
        'cmdDesTodos_000
        '
        Me.cmdDesTodos_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_000.Location = New System.Drawing.Point(528, 42)
        Me.cmdDesTodos_000.Name = "cmdDesTodos_000"
        Me.cmdDesTodos_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_000.TabIndex = 7
        Me.cmdDesTodos_000.Text = "Desmarca Todos"
        Me.cmdDesTodos_000.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_000
        '
        Me.cmdSelTodos_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_000.Location = New System.Drawing.Point(528, 16)
        Me.cmdSelTodos_000.Name = "cmdSelTodos_000"
        Me.cmdSelTodos_000.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_000.TabIndex = 6
        Me.cmdSelTodos_000.Text = "Marca Todos"
        Me.cmdSelTodos_000.UseVisualStyleBackColor = False
        '
        'lstSituacao
        '
        Me.lstSituacao.CheckOnClick = True
        Me.lstSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSituacao.Location = New System.Drawing.Point(16, 16)
        Me.lstSituacao.Name = "lstSituacao"
        Me.lstSituacao.Size = New System.Drawing.Size(501, 304)
        Me.lstSituacao.TabIndex = 5
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesTodos_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdSelTodos_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.lstFilial)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Filiais"
        '
        'cmdDesTodos_002
        '
        Me.cmdDesTodos_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_002.Location = New System.Drawing.Point(528, 42)
        Me.cmdDesTodos_002.Name = "cmdDesTodos_002"
        Me.cmdDesTodos_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_002.TabIndex = 27
        Me.cmdDesTodos_002.Text = "Desmarca Todos"
        Me.cmdDesTodos_002.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_002
        '
        Me.cmdSelTodos_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_002.Location = New System.Drawing.Point(528, 16)
        Me.cmdSelTodos_002.Name = "cmdSelTodos_002"
        Me.cmdSelTodos_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_002.TabIndex = 26
        Me.cmdSelTodos_002.Text = "Marca Todos"
        Me.cmdSelTodos_002.UseVisualStyleBackColor = False
        '
        'lstFilial
        '
        Me.lstFilial.CheckOnClick = True
        Me.lstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFilial.Location = New System.Drawing.Point(16, 16)
        Me.lstFilial.Name = "lstFilial"
        Me.lstFilial.Size = New System.Drawing.Size(501, 304)
        Me.lstFilial.TabIndex = 25
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdDesTodos_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdSelTodos_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.lstLotacao)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Lotações"
        '
        'cmdDesTodos_003
        '
        Me.cmdDesTodos_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_003.Location = New System.Drawing.Point(528, 42)
        Me.cmdDesTodos_003.Name = "cmdDesTodos_003"
        Me.cmdDesTodos_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_003.TabIndex = 30
        Me.cmdDesTodos_003.Text = "Desmarca Todos"
        Me.cmdDesTodos_003.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_003
        '
        Me.cmdSelTodos_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_003.Location = New System.Drawing.Point(528, 16)
        Me.cmdSelTodos_003.Name = "cmdSelTodos_003"
        Me.cmdSelTodos_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_003.TabIndex = 29
        Me.cmdSelTodos_003.Text = "Marca Todos"
        Me.cmdSelTodos_003.UseVisualStyleBackColor = False
        '
        'lstLotacao
        '
        Me.lstLotacao.CheckOnClick = True
        Me.lstLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotacao.Location = New System.Drawing.Point(16, 16)
        Me.lstLotacao.Name = "lstLotacao"
        Me.lstLotacao.Size = New System.Drawing.Size(501, 304)
        Me.lstLotacao.TabIndex = 28
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdDesTodos_004)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdSelTodos_004)
        Me.SSTab1_TabPage4.Controls.Add(Me.lstTipoPessoa)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Tipos de Pessoa"
        '
        'cmdDesTodos_004
        '
        Me.cmdDesTodos_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_004.Location = New System.Drawing.Point(528, 42)
        Me.cmdDesTodos_004.Name = "cmdDesTodos_004"
        Me.cmdDesTodos_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_004.TabIndex = 33
        Me.cmdDesTodos_004.Text = "Desmarca Todos"
        Me.cmdDesTodos_004.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_004
        '
        Me.cmdSelTodos_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_004.Location = New System.Drawing.Point(528, 16)
        Me.cmdSelTodos_004.Name = "cmdSelTodos_004"
        Me.cmdSelTodos_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_004.TabIndex = 32
        Me.cmdSelTodos_004.Text = "Marca Todos"
        Me.cmdSelTodos_004.UseVisualStyleBackColor = False
        '
        'lstTipoPessoa
        '
        Me.lstTipoPessoa.CheckOnClick = True
        Me.lstTipoPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTipoPessoa.Location = New System.Drawing.Point(16, 16)
        Me.lstTipoPessoa.Name = "lstTipoPessoa"
        Me.lstTipoPessoa.Size = New System.Drawing.Size(501, 304)
        Me.lstTipoPessoa.TabIndex = 31
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.lstGrupoCargos)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdSelTodos_005)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdDesTodos_005)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Grupos de Atividades"
        '
        'lstGrupoCargos
        '
        Me.lstGrupoCargos.CheckOnClick = True
        Me.lstGrupoCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGrupoCargos.Location = New System.Drawing.Point(16, 16)
        Me.lstGrupoCargos.Name = "lstGrupoCargos"
        Me.lstGrupoCargos.Size = New System.Drawing.Size(501, 304)
        Me.lstGrupoCargos.TabIndex = 45
        '
        'cmdSelTodos_005
        '
        Me.cmdSelTodos_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_005.Location = New System.Drawing.Point(528, 16)
        Me.cmdSelTodos_005.Name = "cmdSelTodos_005"
        Me.cmdSelTodos_005.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_005.TabIndex = 44
        Me.cmdSelTodos_005.Text = "Marca Todos"
        Me.cmdSelTodos_005.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_005
        '
        Me.cmdDesTodos_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_005.Location = New System.Drawing.Point(528, 42)
        Me.cmdDesTodos_005.Name = "cmdDesTodos_005"
        Me.cmdDesTodos_005.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_005.TabIndex = 43
        Me.cmdDesTodos_005.Text = "Desmarca Todos"
        Me.cmdDesTodos_005.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdDesTodos_006)
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdSelTodos_006)
        Me.SSTab1_TabPage6.Controls.Add(Me.lstCargo)
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "Cargos"
        '
        'cmdDesTodos_006
        '
        Me.cmdDesTodos_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_006.Location = New System.Drawing.Point(528, 42)
        Me.cmdDesTodos_006.Name = "cmdDesTodos_006"
        Me.cmdDesTodos_006.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_006.TabIndex = 40
        Me.cmdDesTodos_006.Text = "Desmarca Todos"
        Me.cmdDesTodos_006.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_006
        '
        Me.cmdSelTodos_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_006.Location = New System.Drawing.Point(528, 16)
        Me.cmdSelTodos_006.Name = "cmdSelTodos_006"
        Me.cmdSelTodos_006.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_006.TabIndex = 41
        Me.cmdSelTodos_006.Text = "Marca Todos"
        Me.cmdSelTodos_006.UseVisualStyleBackColor = False
        '
        'lstCargo
        '
        Me.lstCargo.CheckOnClick = True
        Me.lstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCargo.Location = New System.Drawing.Point(16, 16)
        Me.lstCargo.Name = "lstCargo"
        Me.lstCargo.Size = New System.Drawing.Size(501, 304)
        Me.lstCargo.TabIndex = 42
        '
        'SSTab1_TabPage7
        '
        Me.SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdSelTodos_007)
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdDesTodos_007)
        Me.SSTab1_TabPage7.Controls.Add(Me.lstCompetencia)
        Me.SSTab1_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage7.Name = "SSTab1_TabPage7"
        Me.SSTab1_TabPage7.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage7.TabIndex = 7
        Me.SSTab1_TabPage7.Text = "Competências"
        '
        'cmdSelTodos_007
        '
        Me.cmdSelTodos_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_007.Location = New System.Drawing.Point(528, 16)
        Me.cmdSelTodos_007.Name = "cmdSelTodos_007"
        Me.cmdSelTodos_007.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_007.TabIndex = 39
        Me.cmdSelTodos_007.Text = "Marca Todos"
        Me.cmdSelTodos_007.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_007
        '
        Me.cmdDesTodos_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_007.Location = New System.Drawing.Point(528, 42)
        Me.cmdDesTodos_007.Name = "cmdDesTodos_007"
        Me.cmdDesTodos_007.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_007.TabIndex = 38
        Me.cmdDesTodos_007.Text = "Desmarca Todos"
        Me.cmdDesTodos_007.UseVisualStyleBackColor = False
        '
        'lstCompetencia
        '
        Me.lstCompetencia.CheckOnClick = True
        Me.lstCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCompetencia.Location = New System.Drawing.Point(16, 16)
        Me.lstCompetencia.Name = "lstCompetencia"
        Me.lstCompetencia.Size = New System.Drawing.Size(501, 304)
        Me.lstCompetencia.TabIndex = 37
        '
        'SSTab1_TabPage8
        '
        Me.SSTab1_TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage8.Controls.Add(Me.lstItemAvaliacao)
        Me.SSTab1_TabPage8.Controls.Add(Me.cmdDesTodos_008)
        Me.SSTab1_TabPage8.Controls.Add(Me.cmdSelTodos_008)
        Me.SSTab1_TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage8.Name = "SSTab1_TabPage8"
        Me.SSTab1_TabPage8.Size = New System.Drawing.Size(681, 342)
        Me.SSTab1_TabPage8.TabIndex = 8
        Me.SSTab1_TabPage8.Text = "Questões"
        '
        'lstItemAvaliacao
        '
        Me.lstItemAvaliacao.CheckOnClick = True
        Me.lstItemAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstItemAvaliacao.Location = New System.Drawing.Point(16, 16)
        Me.lstItemAvaliacao.Name = "lstItemAvaliacao"
        Me.lstItemAvaliacao.Size = New System.Drawing.Size(501, 304)
        Me.lstItemAvaliacao.TabIndex = 34
        '
        'cmdDesTodos_008
        '
        Me.cmdDesTodos_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_008.Location = New System.Drawing.Point(528, 42)
        Me.cmdDesTodos_008.Name = "cmdDesTodos_008"
        Me.cmdDesTodos_008.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_008.TabIndex = 35
        Me.cmdDesTodos_008.Text = "Desmarca Todos"
        Me.cmdDesTodos_008.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_008
        '
        Me.cmdSelTodos_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_008.Location = New System.Drawing.Point(528, 16)
        Me.cmdSelTodos_008.Name = "cmdSelTodos_008"
        Me.cmdSelTodos_008.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_008.TabIndex = 36
        Me.cmdSelTodos_008.Text = "Marca Todos"
        Me.cmdSelTodos_008.UseVisualStyleBackColor = False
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
        Me.stBar1_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar1_Panel1, Me.stBar1_Panel2, Me.stBar1_Panel3})
        Me.stBar1_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar1_Control.Name = "stBar1_Control"
        Me.stBar1_Control.ShowItemToolTips = True
        Me.stBar1_Control.Size = New System.Drawing.Size(701, 22)
        Me.stBar1_Control.TabIndex = 53
        '
        'stBar1_Panel1
        '
        Me.stBar1_Panel1.AutoSize = False
        Me.stBar1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel1.DoubleClickEnabled = True
        Me.stBar1_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel1.Name = "stBar1_Panel1"
        Me.stBar1_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "redicao" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Edição:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel1.Text = "Edição:"
        Me.stBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBar1_Panel2
        '
        Me.stBar1_Panel2.AutoSize = False
        Me.stBar1_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel2.DoubleClickEnabled = True
        Me.stBar1_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel2.Name = "stBar1_Panel2"
        Me.stBar1_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "nome" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Nome:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4099" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel2.Text = "Nome:"
        Me.stBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBar1_Panel3
        '
        Me.stBar1_Panel3.AutoSize = False
        Me.stBar1_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel3.DoubleClickEnabled = True
        Me.stBar1_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel3.Name = "stBar1_Panel3"
        Me.stBar1_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel3.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "abrangencia" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Abrangência:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4399" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel3.Text = "Abrangência:"
        Me.stBar1_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkEvidComentPlanoAc
        '
        Me.chkEvidComentPlanoAc.BackColor = System.Drawing.SystemColors.Control
        Me.chkEvidComentPlanoAc.Checked = True
        Me.chkEvidComentPlanoAc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEvidComentPlanoAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEvidComentPlanoAc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEvidComentPlanoAc.Location = New System.Drawing.Point(21, 83)
        Me.chkEvidComentPlanoAc.Name = "chkEvidComentPlanoAc"
        Me.chkEvidComentPlanoAc.Size = New System.Drawing.Size(137, 15)
        Me.chkEvidComentPlanoAc.TabIndex = 59
        Me.chkEvidComentPlanoAc.Text = "Evidências, Coment."
        Me.chkEvidComentPlanoAc.UseVisualStyleBackColor = False
        '
        'f77RelatorioGeralAdc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(701, 487)
        Me.Controls.Add(Me.stBar1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.stBar1_Control)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77RelatorioGeralAdc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatórios"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.fraQbr.ResumeLayout(False)
        Me.fraColaboradores.ResumeLayout(False)
        Me.fraDtAdm.ResumeLayout(False)
        Me.fraDtAdm.PerformLayout()
        Me.fraOptRel.ResumeLayout(False)
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.SSTab1_TabPage6.ResumeLayout(False)
        Me.SSTab1_TabPage7.ResumeLayout(False)
        Me.SSTab1_TabPage8.ResumeLayout(False)
        CType(Me.stBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar1_Control.ResumeLayout(False)
        Me.stBar1_Control.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
