<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F77CadGrupoTendenciaAval
	Inherits VBLibrary.VB6Form

	'Requerido pelo Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public WithEvents cmdTendencias As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
	Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents chkDesativado As VBLibrary.VB6CheckBox
    Public WithEvents txDescricao As VBLibrary.VB6TextBox
	Public WithEvents txCodGrupo As VBLibrary.VB6TextBox
	Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label
    Friend WithEvents pnlMetricasQuadrantes As System.Windows.Forms.Panel
    Public WithEvents txLimQ4 As VBLibrary.VB6TextBox
    Public WithEvents lblLimQ4 As VBLibrary.VB6Label
    Public WithEvents txLimQ3 As VBLibrary.VB6TextBox
    Public WithEvents lblLimQ3 As VBLibrary.VB6Label
    Public WithEvents txLimQ2 As VBLibrary.VB6TextBox
    Public WithEvents lblLimQ2 As VBLibrary.VB6Label
    Public WithEvents txLimQ1 As VBLibrary.VB6TextBox
    Public WithEvents lblLimQ1 As VBLibrary.VB6Label
    Public WithEvents VB6Label5 As VBLibrary.VB6Label
    Public WithEvents cbTipoGrafico As VBLibrary.VB6ComboBox

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region " Código gerado pelo Windows Form Designer "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F77CadGrupoTendenciaAval))
        Me.cmdTendencias = New VBLibrary.VB6CommandButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grGrid = New VBLibrary.VB6MSFlexGrid()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.pnlMetricasQuadrantes = New System.Windows.Forms.Panel()
        Me.cbTipoGrafico = New VBLibrary.VB6ComboBox()
        Me.VB6Label5 = New VBLibrary.VB6Label()
        Me.txLimQ4 = New VBLibrary.VB6TextBox()
        Me.lblLimQ4 = New VBLibrary.VB6Label()
        Me.txLimQ3 = New VBLibrary.VB6TextBox()
        Me.lblLimQ3 = New VBLibrary.VB6Label()
        Me.txLimQ2 = New VBLibrary.VB6TextBox()
        Me.lblLimQ2 = New VBLibrary.VB6Label()
        Me.txLimQ1 = New VBLibrary.VB6TextBox()
        Me.lblLimQ1 = New VBLibrary.VB6Label()
        Me.chkDesativado = New VBLibrary.VB6CheckBox()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.txCodGrupo = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label0 = New VBLibrary.VB6Label()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.pnlMetricasQuadrantes.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdTendencias
        '
        Me.cmdTendencias.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTendencias.Enabled = False
        Me.cmdTendencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTendencias.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTendencias.Location = New System.Drawing.Point(331, 318)
        Me.cmdTendencias.Name = "cmdTendencias"
        Me.cmdTendencias.Size = New System.Drawing.Size(105, 21)
        Me.cmdTendencias.TabIndex = 12
        Me.cmdTendencias.Text = "&Tendências"
        Me.cmdTendencias.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(445, 39)
        Me.CRTBAR1.TabIndex = 10
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(445, 49)
        Me.picTitulo.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(219, 13)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Grupos das Tendências de Avaliação"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = True
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(175, 13)
        Me.lblSubtitulo.TabIndex = 1
        Me.lblSubtitulo.Text = "Cadastro de Grupos de Tendências"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(431, 221)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 3
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(423, 193)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Cadastro"
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
        Me.grGrid.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrid.BackColorSel = System.Drawing.Color.Empty
        Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grGrid.FixedCols = 0
        Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLineWidth = CType(0, Short)
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(5, 5)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(413, 181)
        Me.grGrid.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "CodPessoa"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.pnlMetricasQuadrantes)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkDesativado)
        Me.SSTab1_TabPage1.Controls.Add(Me.txDescricao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodGrupo)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label0)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(423, 193)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'pnlMetricasQuadrantes
        '
        Me.pnlMetricasQuadrantes.Controls.Add(Me.cbTipoGrafico)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.txLimQ4)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.txLimQ3)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.txLimQ2)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.txLimQ1)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.VB6Label5)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.lblLimQ4)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.lblLimQ3)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.lblLimQ2)
        Me.pnlMetricasQuadrantes.Controls.Add(Me.lblLimQ1)
        Me.pnlMetricasQuadrantes.Location = New System.Drawing.Point(9, 119)
        Me.pnlMetricasQuadrantes.Name = "pnlMetricasQuadrantes"
        Me.pnlMetricasQuadrantes.Size = New System.Drawing.Size(411, 71)
        Me.pnlMetricasQuadrantes.TabIndex = 12
        Me.pnlMetricasQuadrantes.Visible = False
        '
        'cbTipoGrafico
        '
        Me.cbTipoGrafico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoGrafico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoGrafico.Location = New System.Drawing.Point(10, 33)
        Me.cbTipoGrafico.Name = "cbTipoGrafico"
        Me.cbTipoGrafico.Size = New System.Drawing.Size(93, 21)
        Me.cbTipoGrafico.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTipoGrafico.TabIndex = 19
        '
        'VB6Label5
        '
        Me.VB6Label5.AutoSize = True
        Me.VB6Label5.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.VB6Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VB6Label5.Location = New System.Drawing.Point(7, 17)
        Me.VB6Label5.Name = "VB6Label5"
        Me.VB6Label5.Size = New System.Drawing.Size(65, 13)
        Me.VB6Label5.TabIndex = 18
        Me.VB6Label5.Text = "Tipo Gráfico"
        '
        'txLimQ4
        '
        Me.txLimQ4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLimQ4.Location = New System.Drawing.Point(338, 33)
        Me.txLimQ4.MaxLength = 5
        Me.txLimQ4.Name = "txLimQ4"
        Me.txLimQ4.Size = New System.Drawing.Size(69, 20)
        Me.txLimQ4.TabIndex = 17
        Me.txLimQ4.TabStop = False
        Me.txLimQ4.Visible = False
        '
        'lblLimQ4
        '
        Me.lblLimQ4.AutoSize = True
        Me.lblLimQ4.BackColor = System.Drawing.SystemColors.Control
        Me.lblLimQ4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLimQ4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimQ4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLimQ4.Location = New System.Drawing.Point(335, 17)
        Me.lblLimQ4.Name = "lblLimQ4"
        Me.lblLimQ4.Size = New System.Drawing.Size(51, 13)
        Me.lblLimQ4.TabIndex = 16
        Me.lblLimQ4.Text = "Limite Q4"
        Me.lblLimQ4.Visible = False
        '
        'txLimQ3
        '
        Me.txLimQ3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLimQ3.Location = New System.Drawing.Point(263, 33)
        Me.txLimQ3.MaxLength = 5
        Me.txLimQ3.Name = "txLimQ3"
        Me.txLimQ3.Size = New System.Drawing.Size(69, 20)
        Me.txLimQ3.TabIndex = 15
        Me.txLimQ3.TabStop = False
        Me.txLimQ3.Visible = False
        '
        'lblLimQ3
        '
        Me.lblLimQ3.AutoSize = True
        Me.lblLimQ3.BackColor = System.Drawing.SystemColors.Control
        Me.lblLimQ3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLimQ3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimQ3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLimQ3.Location = New System.Drawing.Point(260, 17)
        Me.lblLimQ3.Name = "lblLimQ3"
        Me.lblLimQ3.Size = New System.Drawing.Size(51, 13)
        Me.lblLimQ3.TabIndex = 14
        Me.lblLimQ3.Text = "Limite Q3"
        Me.lblLimQ3.Visible = False
        '
        'txLimQ2
        '
        Me.txLimQ2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLimQ2.Location = New System.Drawing.Point(188, 33)
        Me.txLimQ2.MaxLength = 5
        Me.txLimQ2.Name = "txLimQ2"
        Me.txLimQ2.Size = New System.Drawing.Size(69, 20)
        Me.txLimQ2.TabIndex = 13
        Me.txLimQ2.TabStop = False
        '
        'lblLimQ2
        '
        Me.lblLimQ2.AutoSize = True
        Me.lblLimQ2.BackColor = System.Drawing.SystemColors.Control
        Me.lblLimQ2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLimQ2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimQ2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLimQ2.Location = New System.Drawing.Point(185, 17)
        Me.lblLimQ2.Name = "lblLimQ2"
        Me.lblLimQ2.Size = New System.Drawing.Size(51, 13)
        Me.lblLimQ2.TabIndex = 12
        Me.lblLimQ2.Text = "Limite Q2"
        '
        'txLimQ1
        '
        Me.txLimQ1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLimQ1.Location = New System.Drawing.Point(113, 33)
        Me.txLimQ1.MaxLength = 5
        Me.txLimQ1.Name = "txLimQ1"
        Me.txLimQ1.Size = New System.Drawing.Size(69, 20)
        Me.txLimQ1.TabIndex = 11
        Me.txLimQ1.TabStop = False
        '
        'lblLimQ1
        '
        Me.lblLimQ1.AutoSize = True
        Me.lblLimQ1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLimQ1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLimQ1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimQ1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLimQ1.Location = New System.Drawing.Point(110, 17)
        Me.lblLimQ1.Name = "lblLimQ1"
        Me.lblLimQ1.Size = New System.Drawing.Size(51, 13)
        Me.lblLimQ1.TabIndex = 10
        Me.lblLimQ1.Text = "Limite Q1"
        '
        'chkDesativado
        '
        Me.chkDesativado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesativado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesativado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesativado.Location = New System.Drawing.Point(8, 95)
        Me.chkDesativado.Name = "chkDesativado"
        Me.chkDesativado.Size = New System.Drawing.Size(107, 17)
        Me.chkDesativado.TabIndex = 11
        Me.chkDesativado.Text = "Desativado"
        Me.chkDesativado.UseVisualStyleBackColor = False
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(8, 68)
        Me.txDescricao.MaxLength = 50
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.Size = New System.Drawing.Size(398, 20)
        Me.txDescricao.TabIndex = 9
        Me.txDescricao.TabStop = False
        '
        'txCodGrupo
        '
        Me.txCodGrupo.Enabled = False
        Me.txCodGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodGrupo.Location = New System.Drawing.Point(8, 23)
        Me.txCodGrupo.MaxLength = 5
        Me.txCodGrupo.Name = "txCodGrupo"
        Me.txCodGrupo.Size = New System.Drawing.Size(65, 20)
        Me.txCodGrupo.TabIndex = 7
        Me.txCodGrupo.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Descrição"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(6, 7)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(40, 13)
        Me.Label0.TabIndex = 6
        Me.Label0.Text = "Código"
        '
        'F77CadGrupoTendenciaAval
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(445, 348)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.cmdTendencias)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 180104000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "F77CadGrupoTendenciaAval"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.pnlMetricasQuadrantes.ResumeLayout(False)
        Me.pnlMetricasQuadrantes.PerformLayout()
        Me.ResumeLayout(False)

	End Sub

#End Region

End Class
