<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77CadFichaGestaoCorpoMeta
    Inherits VBLibrary.VB6Form

    Private components As System.ComponentModel.IContainer

    Public cmdPL1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents txtEdicao As VBLibrary.VB6TextBox
    Public WithEvents cmdPL1_000 As VBLibrary.VB6CommandButton
    Public WithEvents txtNroFilial As VBLibrary.VB6TextBox
    Public WithEvents cmdPL1_001 As VBLibrary.VB6CommandButton
    Public WithEvents txtCodLotacao As VBLibrary.VB6TextBox
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblTituloSub As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txtComentario As VBLibrary.VB6TextBox
    Public WithEvents txtIndicador As VBLibrary.VB6TextBox
    Public WithEvents txtPeso As VBLibrary.VB6TextBox
    Public WithEvents cmdPL1_002 As VBLibrary.VB6CommandButton
    Public WithEvents txtCodMeta As VBLibrary.VB6TextBox
    Public WithEvents mskDataIni As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDataFim As VBLibrary.VB6MaskEdBox
    Public WithEvents lblComentario As VBLibrary.VB6Label
    Public WithEvents lblIndicador As VBLibrary.VB6Label
    Public WithEvents lblPeso As VBLibrary.VB6Label
    Public WithEvents lblDataFim As VBLibrary.VB6Label
    Public WithEvents lblDataIni As VBLibrary.VB6Label
    Public WithEvents lblDenMeta As VBLibrary.VB6Label
    Public WithEvents lblMeta As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Label01 As VBLibrary.VB6Label
    Public WithEvents Label02 As VBLibrary.VB6Label
    Public WithEvents Label03 As VBLibrary.VB6Label
    Public WithEvents lblNroFilial As VBLibrary.VB6Label
    Public WithEvents lblCodLotacao As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadFichaGestaoCorpoMeta))
        Me.txtEdicao = New VBLibrary.VB6TextBox
        Me.cmdPL1_000 = New VBLibrary.VB6CommandButton
        Me.txtNroFilial = New VBLibrary.VB6TextBox
        Me.cmdPL1_001 = New VBLibrary.VB6CommandButton
        Me.txtCodLotacao = New VBLibrary.VB6TextBox
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblTituloSub = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.txtComentario = New VBLibrary.VB6TextBox
        Me.txtIndicador = New VBLibrary.VB6TextBox
        Me.txtPeso = New VBLibrary.VB6TextBox
        Me.cmdPL1_002 = New VBLibrary.VB6CommandButton
        Me.txtCodMeta = New VBLibrary.VB6TextBox
        Me.mskDataIni = New VBLibrary.VB6MaskEdBox
        Me.mskDataFim = New VBLibrary.VB6MaskEdBox
        Me.lblComentario = New VBLibrary.VB6Label
        Me.lblIndicador = New VBLibrary.VB6Label
        Me.lblPeso = New VBLibrary.VB6Label
        Me.lblDataFim = New VBLibrary.VB6Label
        Me.lblDataIni = New VBLibrary.VB6Label
        Me.lblDenMeta = New VBLibrary.VB6Label
        Me.lblMeta = New VBLibrary.VB6Label
        Me.PL1 = New CRPLst80.PL
        Me.Label01 = New VBLibrary.VB6Label
        Me.Label02 = New VBLibrary.VB6Label
        Me.Label03 = New VBLibrary.VB6Label
        Me.lblNroFilial = New VBLibrary.VB6Label
        Me.lblCodLotacao = New VBLibrary.VB6Label
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtEdicao
        '
        Me.txtEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdicao.Location = New System.Drawing.Point(64, 97)
        Me.txtEdicao.MaxLength = 10
        Me.txtEdicao.Name = "txtEdicao"
        Me.txtEdicao.Size = New System.Drawing.Size(80, 20)
        Me.txtEdicao.TabIndex = 0
        '
        'cmdPL1_000
        '
        Me.cmdPL1_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL1_000.Location = New System.Drawing.Point(147, 126)
        Me.cmdPL1_000.Name = "cmdPL1_000"
        Me.cmdPL1_000.Size = New System.Drawing.Size(24, 21)
        Me.cmdPL1_000.TabIndex = 1
        Me.cmdPL1_000.Text = "..."
        Me.cmdPL1_000.UseVisualStyleBackColor = False
        '
        'txtNroFilial
        '
        Me.txtNroFilial.Enabled = False
        Me.txtNroFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroFilial.Location = New System.Drawing.Point(64, 126)
        Me.txtNroFilial.Name = "txtNroFilial"
        Me.txtNroFilial.Size = New System.Drawing.Size(80, 20)
        Me.txtNroFilial.TabIndex = 24
        '
        'cmdPL1_001
        '
        Me.cmdPL1_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL1_001.Location = New System.Drawing.Point(200, 154)
        Me.cmdPL1_001.Name = "cmdPL1_001"
        Me.cmdPL1_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPL1_001.TabIndex = 2
        Me.cmdPL1_001.Text = "..."
        Me.cmdPL1_001.UseVisualStyleBackColor = False
        '
        'txtCodLotacao
        '
        Me.txtCodLotacao.Enabled = False
        Me.txtCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodLotacao.Location = New System.Drawing.Point(64, 155)
        Me.txtCodLotacao.MaxLength = 17
        Me.txtCodLotacao.Name = "txtCodLotacao"
        Me.txtCodLotacao.Size = New System.Drawing.Size(133, 20)
        Me.txtCodLotacao.TabIndex = 23
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblTituloSub)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(827, 49)
        Me.picTitulo.TabIndex = 9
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
        Me.lblTitulo.Size = New System.Drawing.Size(246, 13)
        Me.lblTitulo.TabIndex = 11
        Me.lblTitulo.Text = "Corpo da Ficha Modelo de Gestão (Metas)"
        '
        'lblTituloSub
        '
        Me.lblTituloSub.AutoSize = True
        Me.lblTituloSub.BackColor = System.Drawing.SystemColors.Control
        Me.lblTituloSub.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTituloSub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTituloSub.Location = New System.Drawing.Point(28, 28)
        Me.lblTituloSub.Name = "lblTituloSub"
        Me.lblTituloSub.Size = New System.Drawing.Size(173, 13)
        Me.lblTituloSub.TabIndex = 10
        Me.lblTituloSub.Text = "Metas da Ficha Modelo de Gestão."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(827, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(7, 192)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(814, 233)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 13
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(806, 205)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Metas"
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
        Me.grGrid.Location = New System.Drawing.Point(4, 8)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(805, 201)
        Me.grGrid.TabIndex = 14
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.txtComentario)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtIndicador)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtPeso)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPL1_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCodMeta)
        Me.SSTab1_TabPage1.Controls.Add(Me.mskDataIni)
        Me.SSTab1_TabPage1.Controls.Add(Me.mskDataFim)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblComentario)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblIndicador)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblPeso)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDataFim)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDataIni)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDenMeta)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblMeta)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(806, 205)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'txtComentario
        '
        Me.txtComentario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario.Location = New System.Drawing.Point(12, 76)
        Me.txtComentario.Multiline = True
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.Size = New System.Drawing.Size(787, 73)
        Me.txtComentario.TabIndex = 7
        '
        'txtIndicador
        '
        Me.txtIndicador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndicador.Location = New System.Drawing.Point(12, 172)
        Me.txtIndicador.MaxLength = 250
        Me.txtIndicador.Name = "txtIndicador"
        Me.txtIndicador.Size = New System.Drawing.Size(787, 20)
        Me.txtIndicador.TabIndex = 8
        '
        'txtPeso
        '
        Me.txtPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeso.Location = New System.Drawing.Point(752, 20)
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Size = New System.Drawing.Size(47, 20)
        Me.txtPeso.TabIndex = 6
        '
        'cmdPL1_002
        '
        Me.cmdPL1_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL1_002.Enabled = False
        Me.cmdPL1_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL1_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL1_002.Location = New System.Drawing.Point(76, 19)
        Me.cmdPL1_002.Name = "cmdPL1_002"
        Me.cmdPL1_002.Size = New System.Drawing.Size(26, 22)
        Me.cmdPL1_002.TabIndex = 3
        Me.cmdPL1_002.Text = "..."
        Me.cmdPL1_002.UseVisualStyleBackColor = False
        '
        'txtCodMeta
        '
        Me.txtCodMeta.Enabled = False
        Me.txtCodMeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodMeta.Location = New System.Drawing.Point(40, 20)
        Me.txtCodMeta.Name = "txtCodMeta"
        Me.txtCodMeta.Size = New System.Drawing.Size(33, 20)
        Me.txtCodMeta.TabIndex = 16
        '
        'mskDataIni
        '
        Me.mskDataIni.AllowPromptAsInput = False
        Me.mskDataIni.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataIni.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataIni.HidePromptOnLeave = True
        Me.mskDataIni.Location = New System.Drawing.Point(499, 20)
        Me.mskDataIni.Mask = "##/##/####"
        Me.mskDataIni.Name = "mskDataIni"
        Me.mskDataIni.ResetOnPrompt = False
        Me.mskDataIni.ResetOnSpace = False
        Me.mskDataIni.Size = New System.Drawing.Size(75, 20)
        Me.mskDataIni.TabIndex = 4
        Me.mskDataIni.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskDataFim
        '
        Me.mskDataFim.AllowPromptAsInput = False
        Me.mskDataFim.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataFim.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataFim.HidePromptOnLeave = True
        Me.mskDataFim.Location = New System.Drawing.Point(639, 20)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.ResetOnPrompt = False
        Me.mskDataFim.ResetOnSpace = False
        Me.mskDataFim.Size = New System.Drawing.Size(76, 20)
        Me.mskDataFim.TabIndex = 5
        Me.mskDataFim.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'lblComentario
        '
        Me.lblComentario.AutoSize = True
        Me.lblComentario.BackColor = System.Drawing.SystemColors.Control
        Me.lblComentario.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComentario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComentario.Location = New System.Drawing.Point(9, 60)
        Me.lblComentario.Name = "lblComentario"
        Me.lblComentario.Size = New System.Drawing.Size(60, 13)
        Me.lblComentario.TabIndex = 22
        Me.lblComentario.Text = "Comentário"
        '
        'lblIndicador
        '
        Me.lblIndicador.AutoSize = True
        Me.lblIndicador.BackColor = System.Drawing.SystemColors.Control
        Me.lblIndicador.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblIndicador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndicador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIndicador.Location = New System.Drawing.Point(10, 156)
        Me.lblIndicador.Name = "lblIndicador"
        Me.lblIndicador.Size = New System.Drawing.Size(51, 13)
        Me.lblIndicador.TabIndex = 21
        Me.lblIndicador.Text = "Indicador"
        '
        'lblPeso
        '
        Me.lblPeso.AutoSize = True
        Me.lblPeso.BackColor = System.Drawing.SystemColors.Control
        Me.lblPeso.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPeso.Location = New System.Drawing.Point(718, 23)
        Me.lblPeso.Name = "lblPeso"
        Me.lblPeso.Size = New System.Drawing.Size(31, 13)
        Me.lblPeso.TabIndex = 20
        Me.lblPeso.Text = "Peso"
        '
        'lblDataFim
        '
        Me.lblDataFim.AutoSize = True
        Me.lblDataFim.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataFim.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDataFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataFim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDataFim.Location = New System.Drawing.Point(581, 23)
        Me.lblDataFim.Name = "lblDataFim"
        Me.lblDataFim.Size = New System.Drawing.Size(55, 13)
        Me.lblDataFim.TabIndex = 19
        Me.lblDataFim.Text = "Data Final"
        '
        'lblDataIni
        '
        Me.lblDataIni.AutoSize = True
        Me.lblDataIni.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataIni.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDataIni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataIni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDataIni.Location = New System.Drawing.Point(436, 23)
        Me.lblDataIni.Name = "lblDataIni"
        Me.lblDataIni.Size = New System.Drawing.Size(60, 13)
        Me.lblDataIni.TabIndex = 18
        Me.lblDataIni.Text = "Data Inicial"
        '
        'lblDenMeta
        '
        Me.lblDenMeta.BackColor = System.Drawing.SystemColors.Control
        Me.lblDenMeta.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDenMeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenMeta.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblDenMeta.Location = New System.Drawing.Point(105, 24)
        Me.lblDenMeta.Name = "lblDenMeta"
        Me.lblDenMeta.Size = New System.Drawing.Size(328, 13)
        Me.lblDenMeta.TabIndex = 17
        Me.lblDenMeta.Text = "Meta"
        '
        'lblMeta
        '
        Me.lblMeta.AutoSize = True
        Me.lblMeta.BackColor = System.Drawing.SystemColors.Control
        Me.lblMeta.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeta.Location = New System.Drawing.Point(6, 23)
        Me.lblMeta.Name = "lblMeta"
        Me.lblMeta.Size = New System.Drawing.Size(31, 13)
        Me.lblMeta.TabIndex = 15
        Me.lblMeta.Text = "Meta"
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(152, 88)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 25
        '
        'Label01
        '
        Me.Label01.AutoSize = True
        Me.Label01.BackColor = System.Drawing.SystemColors.Control
        Me.Label01.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label01.Location = New System.Drawing.Point(21, 100)
        Me.Label01.Name = "Label01"
        Me.Label01.Size = New System.Drawing.Size(40, 13)
        Me.Label01.TabIndex = 29
        Me.Label01.Text = "Edição"
        '
        'Label02
        '
        Me.Label02.AutoSize = True
        Me.Label02.BackColor = System.Drawing.SystemColors.Control
        Me.Label02.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label02.Location = New System.Drawing.Point(34, 129)
        Me.Label02.Name = "Label02"
        Me.Label02.Size = New System.Drawing.Size(27, 13)
        Me.Label02.TabIndex = 28
        Me.Label02.Text = "Filial"
        '
        'Label03
        '
        Me.Label03.AutoSize = True
        Me.Label03.BackColor = System.Drawing.SystemColors.Control
        Me.Label03.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label03.Location = New System.Drawing.Point(15, 158)
        Me.Label03.Name = "Label03"
        Me.Label03.Size = New System.Drawing.Size(46, 13)
        Me.Label03.TabIndex = 27
        Me.Label03.Text = "Lotação"
        '
        'lblNroFilial
        '
        Me.lblNroFilial.BackColor = System.Drawing.SystemColors.Control
        Me.lblNroFilial.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNroFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroFilial.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNroFilial.Location = New System.Drawing.Point(177, 129)
        Me.lblNroFilial.Name = "lblNroFilial"
        Me.lblNroFilial.Size = New System.Drawing.Size(378, 17)
        Me.lblNroFilial.TabIndex = 26
        Me.lblNroFilial.Text = "Filial"
        '
        'lblCodLotacao
        '
        Me.lblCodLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodLotacao.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblCodLotacao.Location = New System.Drawing.Point(228, 158)
        Me.lblCodLotacao.Name = "lblCodLotacao"
        Me.lblCodLotacao.Size = New System.Drawing.Size(333, 17)
        Me.lblCodLotacao.TabIndex = 25
        Me.lblCodLotacao.Text = "Lotacao"
        '
        'f77CadFichaGestaoCorpoMeta
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(827, 433)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.txtEdicao)
        Me.Controls.Add(Me.cmdPL1_000)
        Me.Controls.Add(Me.txtNroFilial)
        Me.Controls.Add(Me.cmdPL1_001)
        Me.Controls.Add(Me.txtCodLotacao)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label01)
        Me.Controls.Add(Me.Label02)
        Me.Controls.Add(Me.Label03)
        Me.Controls.Add(Me.lblNroFilial)
        Me.Controls.Add(Me.lblCodLotacao)
        Me.HelpContextID = 180201010
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadFichaGestaoCorpoMeta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
