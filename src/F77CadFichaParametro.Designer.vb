Imports VB6 = VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadFichaParametro
    Inherits VB6.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents picTitulo As VB6.VB6PictureBox
    Public WithEvents lblSubtitulo As VB6.VB6Label
    Public WithEvents lblTitulo As VB6.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VB6.VB6SSTab
    'TabPage 'SSTab1_TabPage0'
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grAval As VB6.VB6MSFlexGrid
    Public WithEvents Label1 As VB6.VB6Label
    'TabPage 'SSTab1_TabPage1'
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdPL As VB6.VB6CommandButton
    Public WithEvents txGrupoTendencias As VB6.VB6TextBox
    Public WithEvents cbAbrangencia As VB6.VB6ComboBox
    Public WithEvents txNome As VB6.VB6TextBox
    Public WithEvents txEdicao As VB6.VB6TextBox
    Public WithEvents lblGrupoTendencias As VB6.VB6Label
    Public WithEvents Label5 As VB6.VB6Label
    Public WithEvents Label6 As VB6.VB6Label
    Public WithEvents Label3 As VB6.VB6Label
    Public WithEvents Label2 As VB6.VB6Label
    Public WithEvents Label8 As VB6.VB6Label
    Public WithEvents txPesoTotal As VB6.VB6TextBox
    Public WithEvents chkFinalizada As VB6.VB6CheckBox
    Public WithEvents chkUsaFichaMetas As VB6.VB6CheckBox
    Public WithEvents chkPermiteGerarPDI As VB6.VB6CheckBox
    Public WithEvents cmdTipoFichas As VB6.VB6CommandButton
    Friend WithEvents gbTipoMetas As System.Windows.Forms.GroupBox
    Friend WithEvents rbTipoMetaOrg As System.Windows.Forms.RadioButton
    Friend WithEvents rbTipoMetaIndiv As System.Windows.Forms.RadioButton
    Public WithEvents VB6Label1 As VB6.VB6Label
    Public WithEvents lblAvisoTipoMetas As VB6.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadFichaParametro))
        Me.picTitulo = New VB6.VB6PictureBox()
        Me.lblTitulo = New VB6.VB6Label()
        Me.lblSubtitulo = New VB6.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VB6.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.cmdTipoFichas = New VB6.VB6CommandButton()
        Me.grAval = New VB6.VB6MSFlexGrid()
        Me.Label1 = New VB6.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblAvisoTipoMetas = New VB6.VB6Label()
        Me.VB6Label1 = New VB6.VB6Label()
        Me.chkUsaFichaMetas = New VB6.VB6CheckBox()
        Me.gbTipoMetas = New System.Windows.Forms.GroupBox()
        Me.rbTipoMetaOrg = New System.Windows.Forms.RadioButton()
        Me.rbTipoMetaIndiv = New System.Windows.Forms.RadioButton()
        Me.txPesoTotal = New VB6.VB6TextBox()
        Me.Label8 = New VB6.VB6Label()
        Me.cmdPL = New VB6.VB6CommandButton()
        Me.txGrupoTendencias = New VB6.VB6TextBox()
        Me.chkFinalizada = New VB6.VB6CheckBox()
        Me.chkPermiteGerarPDI = New VB6.VB6CheckBox()
        Me.cbAbrangencia = New VB6.VB6ComboBox()
        Me.txNome = New VB6.VB6TextBox()
        Me.txEdicao = New VB6.VB6TextBox()
        Me.lblGrupoTendencias = New VB6.VB6Label()
        Me.Label5 = New VB6.VB6Label()
        Me.Label6 = New VB6.VB6Label()
        Me.Label3 = New VB6.VB6Label()
        Me.Label2 = New VB6.VB6Label()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grAval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.gbTipoMetas.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VB6.VB6BorderStyleConstants.vbFixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(598, 49)
        Me.picTitulo.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(257, 13)
        Me.lblTitulo.TabIndex = 28
        Me.lblTitulo.Text = "Gestão de Desempenho - Parâmetros Gerais"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = True
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 26)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(456, 13)
        Me.lblSubtitulo.TabIndex = 29
        Me.lblSubtitulo.Text = "Permite cadastrar todas informações necessárias para criação das diversas fichas de avaliação"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VB6.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(598, 39)
        Me.CRTBAR1.TabIndex = 27
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(578, 248)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 30
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdTipoFichas)
        Me.SSTab1_TabPage0.Controls.Add(Me.grAval)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(570, 220)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'cmdTipoFichas
        '
        Me.cmdTipoFichas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTipoFichas.Enabled = False
        Me.cmdTipoFichas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTipoFichas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTipoFichas.Location = New System.Drawing.Point(461, 186)
        Me.cmdTipoFichas.Name = "cmdTipoFichas"
        Me.cmdTipoFichas.Size = New System.Drawing.Size(97, 23)
        Me.cmdTipoFichas.TabIndex = 36
        Me.cmdTipoFichas.Text = "&Tipos de Fichas"
        Me.cmdTipoFichas.UseVisualStyleBackColor = False
        '
        'grAval
        '
        Me.grAval.AllowBigSelection = False
        Me.grAval.Appearance = VB6.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grAval.BackColorBkg = System.Drawing.Color.Empty
        Me.grAval.BackColorFixed = System.Drawing.Color.Empty
        Me.grAval.BackColorSel = System.Drawing.Color.Empty
        Me.grAval.BorderStyle = VB6.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grAval.FixedCols = 0
        Me.grAval.FocusRect = VB6.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grAval.ForeColorFixed = System.Drawing.Color.Empty
        Me.grAval.ForeColorSel = System.Drawing.Color.Empty
        Me.grAval.FormatString = Nothing
        Me.grAval.GridColor = System.Drawing.Color.Empty
        Me.grAval.GridColorFixed = System.Drawing.Color.Empty
        Me.grAval.GridLines = VB6.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grAval.GridLinesFixed = VB6.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grAval.GridLineWidth = 0
        Me.grAval.HighLight = VB6.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grAval.Location = New System.Drawing.Point(11, 28)
        Me.grAval.Name = "grAval"
        Me.grAval.Redraw = False
        Me.grAval.SelectionMode = VB6.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grAval.Size = New System.Drawing.Size(547, 148)
        Me.grAval.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Parâmetros de Fichas:"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.lblAvisoTipoMetas)
        Me.SSTab1_TabPage1.Controls.Add(Me.VB6Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkUsaFichaMetas)
        Me.SSTab1_TabPage1.Controls.Add(Me.gbTipoMetas)
        Me.SSTab1_TabPage1.Controls.Add(Me.txPesoTotal)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label8)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPL)
        Me.SSTab1_TabPage1.Controls.Add(Me.txGrupoTendencias)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkFinalizada)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkPermiteGerarPDI)
        Me.SSTab1_TabPage1.Controls.Add(Me.cbAbrangencia)
        Me.SSTab1_TabPage1.Controls.Add(Me.txNome)
        Me.SSTab1_TabPage1.Controls.Add(Me.txEdicao)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblGrupoTendencias)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label6)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(570, 220)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'lblAvisoTipoMetas
        '
        Me.lblAvisoTipoMetas.BackColor = System.Drawing.SystemColors.Control
        Me.lblAvisoTipoMetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvisoTipoMetas.ForeColor = System.Drawing.Color.Red
        Me.lblAvisoTipoMetas.Location = New System.Drawing.Point(254, 191)
        Me.lblAvisoTipoMetas.Name = "lblAvisoTipoMetas"
        Me.lblAvisoTipoMetas.Size = New System.Drawing.Size(310, 15)
        Me.lblAvisoTipoMetas.TabIndex = 64
        Me.lblAvisoTipoMetas.Text = "* Tipos de metas não podem ser alterados pois estão em uso."
        Me.lblAvisoTipoMetas.Visible = False
        '
        'VB6Label1
        '
        Me.VB6Label1.BackColor = System.Drawing.SystemColors.Control
        Me.VB6Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VB6Label1.ForeColor = System.Drawing.Color.Blue
        Me.VB6Label1.Location = New System.Drawing.Point(254, 175)
        Me.VB6Label1.Name = "VB6Label1"
        Me.VB6Label1.Size = New System.Drawing.Size(310, 16)
        Me.VB6Label1.TabIndex = 64
        Me.VB6Label1.Text = "* Somente metas individuais podem ser ajustadas via Portal."
        Me.VB6Label1.Visible = False
        '
        'chkUsaFichaMetas
        '
        Me.chkUsaFichaMetas.BackColor = System.Drawing.SystemColors.Control
        Me.chkUsaFichaMetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUsaFichaMetas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUsaFichaMetas.Location = New System.Drawing.Point(265, 120)
        Me.chkUsaFichaMetas.Name = "chkUsaFichaMetas"
        Me.chkUsaFichaMetas.Size = New System.Drawing.Size(110, 16)
        Me.chkUsaFichaMetas.TabIndex = 6
        Me.chkUsaFichaMetas.Text = "Usa Ficha Metas"
        Me.ToolTip1.SetToolTip(Me.chkUsaFichaMetas, "Permite criação da Ficha de Metas")
        Me.chkUsaFichaMetas.UseVisualStyleBackColor = False
        '
        'gbTipoMetas
        '
        Me.gbTipoMetas.Controls.Add(Me.rbTipoMetaOrg)
        Me.gbTipoMetas.Controls.Add(Me.rbTipoMetaIndiv)
        Me.gbTipoMetas.Enabled = False
        Me.gbTipoMetas.Location = New System.Drawing.Point(257, 121)
        Me.gbTipoMetas.Name = "gbTipoMetas"
        Me.gbTipoMetas.Size = New System.Drawing.Size(294, 53)
        Me.gbTipoMetas.TabIndex = 63
        Me.gbTipoMetas.TabStop = False
        Me.gbTipoMetas.Visible = False
        '
        'rbTipoMetaOrg
        '
        Me.rbTipoMetaOrg.AutoSize = True
        Me.rbTipoMetaOrg.Location = New System.Drawing.Point(148, 21)
        Me.rbTipoMetaOrg.Name = "rbTipoMetaOrg"
        Me.rbTipoMetaOrg.Size = New System.Drawing.Size(132, 17)
        Me.rbTipoMetaOrg.TabIndex = 1
        Me.rbTipoMetaOrg.Text = "Metas Organizacionais"
        Me.rbTipoMetaOrg.UseVisualStyleBackColor = True
        '
        'rbTipoMetaIndiv
        '
        Me.rbTipoMetaIndiv.AutoSize = True
        Me.rbTipoMetaIndiv.Checked = True
        Me.rbTipoMetaIndiv.Location = New System.Drawing.Point(25, 21)
        Me.rbTipoMetaIndiv.Name = "rbTipoMetaIndiv"
        Me.rbTipoMetaIndiv.Size = New System.Drawing.Size(106, 17)
        Me.rbTipoMetaIndiv.TabIndex = 0
        Me.rbTipoMetaIndiv.TabStop = True
        Me.rbTipoMetaIndiv.Text = "Metas individuais"
        Me.rbTipoMetaIndiv.UseVisualStyleBackColor = True
        '
        'txPesoTotal
        '
        Me.txPesoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPesoTotal.Location = New System.Drawing.Point(444, 88)
        Me.txPesoTotal.MaxLength = 6
        Me.txPesoTotal.Name = "txPesoTotal"
        Me.txPesoTotal.Size = New System.Drawing.Size(107, 20)
        Me.txPesoTotal.TabIndex = 61
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(442, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Peso Total"
        '
        'cmdPL
        '
        Me.cmdPL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL.Location = New System.Drawing.Point(83, 136)
        Me.cmdPL.Name = "cmdPL"
        Me.cmdPL.Size = New System.Drawing.Size(24, 22)
        Me.cmdPL.TabIndex = 59
        Me.cmdPL.Text = "..."
        Me.cmdPL.UseVisualStyleBackColor = False
        '
        'txGrupoTendencias
        '
        Me.txGrupoTendencias.Enabled = False
        Me.txGrupoTendencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrupoTendencias.Location = New System.Drawing.Point(31, 137)
        Me.txGrupoTendencias.Name = "txGrupoTendencias"
        Me.txGrupoTendencias.Size = New System.Drawing.Size(49, 20)
        Me.txGrupoTendencias.TabIndex = 58
        '
        'chkFinalizada
        '
        Me.chkFinalizada.BackColor = System.Drawing.SystemColors.Control
        Me.chkFinalizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFinalizada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFinalizada.Location = New System.Drawing.Point(466, 10)
        Me.chkFinalizada.Name = "chkFinalizada"
        Me.chkFinalizada.Size = New System.Drawing.Size(85, 16)
        Me.chkFinalizada.TabIndex = 57
        Me.chkFinalizada.Text = "Finalizada"
        Me.ToolTip1.SetToolTip(Me.chkFinalizada, "Finaliza as fichas provenientes deste parâmetro, impedindo seu acesso de criação ou edição")
        Me.chkFinalizada.UseVisualStyleBackColor = False
        '
        'chkPermiteGerarPDI
        '
        Me.chkPermiteGerarPDI.BackColor = System.Drawing.SystemColors.Control
        Me.chkPermiteGerarPDI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPermiteGerarPDI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPermiteGerarPDI.Location = New System.Drawing.Point(379, 10)
        Me.chkPermiteGerarPDI.Name = "chkPermiteGerarPDI"
        Me.chkPermiteGerarPDI.Size = New System.Drawing.Size(81, 16)
        Me.chkPermiteGerarPDI.TabIndex = 5
        Me.chkPermiteGerarPDI.Text = "Gera PDI"
        Me.ToolTip1.SetToolTip(Me.chkPermiteGerarPDI, "Habilita botão para geração do PDI do avaliado")
        Me.chkPermiteGerarPDI.UseVisualStyleBackColor = False
        Me.chkPermiteGerarPDI.Visible = False
        '
        'cbAbrangencia
        '
        Me.cbAbrangencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAbrangencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAbrangencia.Location = New System.Drawing.Point(31, 87)
        Me.cbAbrangencia.Name = "cbAbrangencia"
        Me.cbAbrangencia.Size = New System.Drawing.Size(407, 21)
        Me.cbAbrangencia.Style = VB6.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbAbrangencia.TabIndex = 3
        '
        'txNome
        '
        Me.txNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNome.Location = New System.Drawing.Point(161, 41)
        Me.txNome.MaxLength = 70
        Me.txNome.Name = "txNome"
        Me.txNome.Size = New System.Drawing.Size(390, 20)
        Me.txNome.TabIndex = 2
        '
        'txEdicao
        '
        Me.txEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEdicao.Location = New System.Drawing.Point(31, 41)
        Me.txEdicao.MaxLength = 8
        Me.txEdicao.Name = "txEdicao"
        Me.txEdicao.Size = New System.Drawing.Size(97, 20)
        Me.txEdicao.TabIndex = 1
        '
        'lblGrupoTendencias
        '
        Me.lblGrupoTendencias.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupoTendencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupoTendencias.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupoTendencias.Location = New System.Drawing.Point(30, 162)
        Me.lblGrupoTendencias.Name = "lblGrupoTendencias"
        Me.lblGrupoTendencias.Size = New System.Drawing.Size(221, 13)
        Me.lblGrupoTendencias.TabIndex = 60
        Me.lblGrupoTendencias.Text = "lblGrupoTendencias"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(28, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Grupo de Tendências:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(28, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Abrangência"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(157, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Nome"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Edição"
        '
        'f77CadFichaParametro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(598, 356)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.SSTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 1)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadFichaParametro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação de Desempenho"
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
        Me.SSTab1_TabPage1.PerformLayout()
        Me.gbTipoMetas.ResumeLayout(False)
        Me.gbTipoMetas.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
