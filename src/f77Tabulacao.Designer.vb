<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Tabulacao
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Public WithEvents txtCodAvaliador As VBLibrary.VB6TextBox
	Public WithEvents Command1 As VBLibrary.VB6CommandButton
	Public WithEvents txNota As VBLibrary.VB6TextBox
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents CRMATR1 As CRSelMat80.CRMATR
	Public WithEvents txEdicao As VBLibrary.VB6TextBox
	Public WithEvents txCodNivel As VBLibrary.VB6TextBox
	Public WithEvents cmdCodNivel As VBLibrary.VB6CommandButton
	Public WithEvents cbPeriodo As VBLibrary.VB6ComboBox
	Public WithEvents Label0 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents lblNivel As VBLibrary.VB6Label
	Public WithEvents picTitulo As VBLibrary.VB6PictureBox
	Public WithEvents lblSubtitulo As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents frCorpo As VBLibrary.VB6Frame
	Public WithEvents List1 As VBLibrary.VB6ListBox
	Public WithEvents grItens As VBLibrary.VB6MSFlexGrid
	Public WithEvents lblTendencia As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents lblCompetencia As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents lblTotNota As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents lblTotAval As VBLibrary.VB6Label
	Public WithEvents mskDataAvaliacao As VBLibrary.VB6MaskEdBox
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents lblAvaliador As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Tabulacao))
        Me.txtCodAvaliador = New VBLibrary.VB6TextBox()
        Me.Command1 = New VBLibrary.VB6CommandButton()
        Me.txNota = New VBLibrary.VB6TextBox()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.txEdicao = New VBLibrary.VB6TextBox()
        Me.txCodNivel = New VBLibrary.VB6TextBox()
        Me.cmdCodNivel = New VBLibrary.VB6CommandButton()
        Me.cbPeriodo = New VBLibrary.VB6ComboBox()
        Me.Label0 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lblNivel = New VBLibrary.VB6Label()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frCorpo = New VBLibrary.VB6Frame()
        Me.List1 = New VBLibrary.VB6ListBox()
        Me.grItens = New VBLibrary.VB6MSFlexGrid()
        Me.lblTendencia = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblCompetencia = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.lblTotNota = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblTotAval = New VBLibrary.VB6Label()
        Me.mskDataAvaliacao = New VBLibrary.VB6MaskEdBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblAvaliador = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Frame1.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frCorpo.SuspendLayout()
        CType(Me.grItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCodAvaliador
        '
        Me.txtCodAvaliador.Enabled = False
        Me.txtCodAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodAvaliador.Location = New System.Drawing.Point(100, 253)
        Me.txtCodAvaliador.MaxLength = 5
        Me.txtCodAvaliador.Name = "txtCodAvaliador"
        Me.txtCodAvaliador.Size = New System.Drawing.Size(41, 20)
        Me.txtCodAvaliador.TabIndex = 27
        Me.txtCodAvaliador.TabStop = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(144, 252)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(24, 22)
        Me.Command1.TabIndex = 26
        Me.Command1.Text = "..."
        Me.Command1.UseVisualStyleBackColor = False
        '
        'txNota
        '
        Me.txNota.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNota.Location = New System.Drawing.Point(549, 333)
        Me.txNota.MaxLength = 3
        Me.txNota.Multiline = True
        Me.txNota.Name = "txNota"
        Me.txNota.Size = New System.Drawing.Size(40, 19)
        Me.txNota.TabIndex = 12
        Me.txNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txNota.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CRMATR1)
        Me.Frame1.Controls.Add(Me.txEdicao)
        Me.Frame1.Controls.Add(Me.txCodNivel)
        Me.Frame1.Controls.Add(Me.cmdCodNivel)
        Me.Frame1.Controls.Add(Me.cbPeriodo)
        Me.Frame1.Controls.Add(Me.Label0)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.lblNivel)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(613, 149)
        Me.Frame1.TabIndex = 6
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Cabeçalho"
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(12, 68)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(592, 76)
        Me.CRMATR1.TabIndex = 32
        '
        'txEdicao
        '
        Me.txEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEdicao.Location = New System.Drawing.Point(68, 45)
        Me.txEdicao.MaxLength = 10
        Me.txEdicao.Name = "txEdicao"
        Me.txEdicao.Size = New System.Drawing.Size(94, 20)
        Me.txEdicao.TabIndex = 1
        Me.txEdicao.TabStop = False
        '
        'txCodNivel
        '
        Me.txCodNivel.Enabled = False
        Me.txCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodNivel.Location = New System.Drawing.Point(68, 17)
        Me.txCodNivel.MaxLength = 5
        Me.txCodNivel.Name = "txCodNivel"
        Me.txCodNivel.Size = New System.Drawing.Size(41, 20)
        Me.txCodNivel.TabIndex = 7
        Me.txCodNivel.TabStop = False
        '
        'cmdCodNivel
        '
        Me.cmdCodNivel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCodNivel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCodNivel.Location = New System.Drawing.Point(112, 16)
        Me.cmdCodNivel.Name = "cmdCodNivel"
        Me.cmdCodNivel.Size = New System.Drawing.Size(24, 22)
        Me.cmdCodNivel.TabIndex = 0
        Me.cmdCodNivel.Text = "..."
        Me.cmdCodNivel.UseVisualStyleBackColor = False
        '
        'cbPeriodo
        '
        Me.cbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPeriodo.Location = New System.Drawing.Point(217, 44)
        Me.cbPeriodo.Name = "cbPeriodo"
        Me.cbPeriodo.Size = New System.Drawing.Size(133, 21)
        Me.cbPeriodo.TabIndex = 2
        Me.cbPeriodo.Text = "Combo1"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(25, 48)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(40, 13)
        Me.Label0.TabIndex = 11
        Me.Label0.Text = "Edição"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Cód. Nível"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(169, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Período"
        '
        'lblNivel
        '
        Me.lblNivel.AutoSize = True
        Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivel.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNivel.Location = New System.Drawing.Point(140, 20)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(31, 13)
        Me.lblNivel.TabIndex = 8
        Me.lblNivel.Text = "Nivel"
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(630, 49)
        Me.picTitulo.TabIndex = 3
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(179, 13)
        Me.lblTitulo.TabIndex = 4
        Me.lblTitulo.Text = "Ficha de Tabulação Individual"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = True
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(284, 13)
        Me.lblSubtitulo.TabIndex = 5
        Me.lblSubtitulo.Text = "Permite informar as notas da avaliação de um Colaborador."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(630, 39)
        Me.CRTBAR1.TabIndex = 13
        '
        'frCorpo
        '
        Me.frCorpo.BackColor = System.Drawing.SystemColors.Control
        Me.frCorpo.Controls.Add(Me.List1)
        Me.frCorpo.Controls.Add(Me.grItens)
        Me.frCorpo.Controls.Add(Me.lblTendencia)
        Me.frCorpo.Controls.Add(Me.Label3)
        Me.frCorpo.Controls.Add(Me.Label4)
        Me.frCorpo.Controls.Add(Me.lblCompetencia)
        Me.frCorpo.Controls.Add(Me.Label6)
        Me.frCorpo.Controls.Add(Me.lblTotNota)
        Me.frCorpo.Controls.Add(Me.Label7)
        Me.frCorpo.Controls.Add(Me.lblTotAval)
        Me.frCorpo.Enabled = False
        Me.frCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCorpo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCorpo.Location = New System.Drawing.Point(8, 280)
        Me.frCorpo.Name = "frCorpo"
        Me.frCorpo.Size = New System.Drawing.Size(613, 197)
        Me.frCorpo.TabIndex = 15
        Me.frCorpo.TabStop = False
        Me.frCorpo.Text = "Corpo"
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(4, 32)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(193, 160)
        Me.List1.TabIndex = 17
        '
        'grItens
        '
        Me.grItens.AllowBigSelection = False
        Me.grItens.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grItens.BackColorBkg = System.Drawing.Color.Empty
        Me.grItens.BackColorFixed = System.Drawing.Color.Empty
        Me.grItens.BackColorSel = System.Drawing.Color.Empty
        Me.grItens.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grItens.FixedCols = 0
        Me.grItens.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grItens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grItens.ForeColorFixed = System.Drawing.Color.Empty
        Me.grItens.ForeColorSel = System.Drawing.Color.Empty
        Me.grItens.FormatString = Nothing
        Me.grItens.GridColor = System.Drawing.Color.Empty
        Me.grItens.GridColorFixed = System.Drawing.Color.Empty
        Me.grItens.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grItens.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grItens.GridLineWidth = CType(0, Short)
        Me.grItens.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grItens.Location = New System.Drawing.Point(216, 52)
        Me.grItens.Name = "grItens"
        Me.grItens.Redraw = False
        Me.grItens.Rows = 9
        Me.grItens.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grItens.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grItens.Size = New System.Drawing.Size(385, 121)
        Me.grItens.TabIndex = 16
        '
        'lblTendencia
        '
        Me.lblTendencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblTendencia.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.lblTendencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTendencia.ForeColor = System.Drawing.Color.Green
        Me.lblTendencia.Location = New System.Drawing.Point(402, 12)
        Me.lblTendencia.Name = "lblTendencia"
        Me.lblTendencia.Size = New System.Drawing.Size(196, 17)
        Me.lblTendencia.TabIndex = 25
        Me.lblTendencia.Text = "tendencia"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(1, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Competências"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(226, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Itens de Avaliação"
        '
        'lblCompetencia
        '
        Me.lblCompetencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompetencia.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.lblCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetencia.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblCompetencia.Location = New System.Drawing.Point(324, 32)
        Me.lblCompetencia.Name = "lblCompetencia"
        Me.lblCompetencia.Size = New System.Drawing.Size(274, 17)
        Me.lblCompetencia.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(451, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Nota da Competência"
        '
        'lblTotNota
        '
        Me.lblTotNota.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotNota.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.lblTotNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotNota.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblTotNota.Location = New System.Drawing.Point(565, 176)
        Me.lblTotNota.Name = "lblTotNota"
        Me.lblTotNota.Size = New System.Drawing.Size(37, 17)
        Me.lblTotNota.TabIndex = 20
        Me.lblTotNota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(226, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Nota da Avaliação"
        '
        'lblTotAval
        '
        Me.lblTotAval.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotAval.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.lblTotAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAval.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblTotAval.Location = New System.Drawing.Point(324, 12)
        Me.lblTotAval.Name = "lblTotAval"
        Me.lblTotAval.Size = New System.Drawing.Size(73, 17)
        Me.lblTotAval.TabIndex = 18
        Me.lblTotAval.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'mskDataAvaliacao
        '
        Me.mskDataAvaliacao.AllowPromptAsInput = False
        Me.mskDataAvaliacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.vbExcludeLiterals
        Me.mskDataAvaliacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataAvaliacao.HidePromptOnLeave = True
        Me.mskDataAvaliacao.Location = New System.Drawing.Point(546, 251)
        Me.mskDataAvaliacao.Mask = "##/##/####"
        Me.mskDataAvaliacao.Name = "mskDataAvaliacao"
        Me.mskDataAvaliacao.ResetOnPrompt = False
        Me.mskDataAvaliacao.ResetOnSpace = False
        Me.mskDataAvaliacao.Size = New System.Drawing.Size(75, 20)
        Me.mskDataAvaliacao.TabIndex = 31
        Me.mskDataAvaliacao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(462, 254)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Data Avaliação"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 256)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Código Avaliador"
        '
        'lblAvaliador
        '
        Me.lblAvaliador.AutoSize = True
        Me.lblAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.lblAvaliador.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.lblAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvaliador.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAvaliador.Location = New System.Drawing.Point(172, 257)
        Me.lblAvaliador.Name = "lblAvaliador"
        Me.lblAvaliador.Size = New System.Drawing.Size(51, 13)
        Me.lblAvaliador.TabIndex = 28
        Me.lblAvaliador.Text = "Avaliador"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vb6TransparentConstant
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label5.Location = New System.Drawing.Point(8, 484)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(616, 58)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "F2 - Navega nas Competências      UP/DOWN - Navega nas notas     F3 - Proxim" & _
            "a Ficha     F4 - Encerra Ficha    ENTER - Grava"
        '
        'f77Tabulacao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(630, 548)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.txtCodAvaliador)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.txNota)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frCorpo)
        Me.Controls.Add(Me.mskDataAvaliacao)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblAvaliador)
        Me.Controls.Add(Me.Label5)
        Me.HelpContextID = 180203000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77Tabulacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frCorpo.ResumeLayout(False)
        Me.frCorpo.PerformLayout()
        CType(Me.grItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
