<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77CadFichaCorpo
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
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Public WithEvents txEdicao As VBLibrary.VB6TextBox
    Public WithEvents txCodNivel As VBLibrary.VB6TextBox
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents frItens As VBLibrary.VB6Frame
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents cmdIncluiItem As VBLibrary.VB6CommandButton
    Public WithEvents cmdRemoveItem As VBLibrary.VB6CommandButton
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents lblDescItem As VBLibrary.VB6Label
    Public WithEvents cmdPLCompet As VBLibrary.VB6CommandButton
    Public WithEvents txCodCompetencia As VBLibrary.VB6TextBox
    Public WithEvents lblDescCompet As VBLibrary.VB6Label
    Public WithEvents lblCompetencia As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblPeriodo As VBLibrary.VB6Label
    Public WithEvents lblNivel As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadFichaCorpo))
        Me.txEdicao = New VBLibrary.VB6TextBox
        Me.txCodNivel = New VBLibrary.VB6TextBox
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblSubtitulo = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.frItens = New VBLibrary.VB6Frame
        Me.List1 = New VBLibrary.VB6ListBox
        Me.cmdIncluiItem = New VBLibrary.VB6CommandButton
        Me.cmdRemoveItem = New VBLibrary.VB6CommandButton
        Me.Label5 = New VBLibrary.VB6Label
        Me.lblDescItem = New VBLibrary.VB6Label
        Me.cmdPLCompet = New VBLibrary.VB6CommandButton
        Me.txCodCompetencia = New VBLibrary.VB6TextBox
        Me.lblDescCompet = New VBLibrary.VB6Label
        Me.lblCompetencia = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.lblPeriodo = New VBLibrary.VB6Label
        Me.lblNivel = New VBLibrary.VB6Label
        Me.Label0 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.frItens.SuspendLayout()
        Me.SuspendLayout()
        '
        'txEdicao
        '
        Me.txEdicao.Enabled = False
        Me.txEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEdicao.Location = New System.Drawing.Point(232, 96)
        Me.txEdicao.MaxLength = 10
        Me.txEdicao.Name = "txEdicao"
        Me.txEdicao.Size = New System.Drawing.Size(74, 20)
        Me.txEdicao.TabIndex = 11
        Me.txEdicao.TabStop = False
        '
        'txCodNivel
        '
        Me.txCodNivel.Enabled = False
        Me.txCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodNivel.Location = New System.Drawing.Point(43, 96)
        Me.txCodNivel.MaxLength = 5
        Me.txCodNivel.Name = "txCodNivel"
        Me.txCodNivel.Size = New System.Drawing.Size(33, 20)
        Me.txCodNivel.TabIndex = 10
        Me.txCodNivel.TabStop = False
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
        Me.picTitulo.Size = New System.Drawing.Size(445, 49)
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
        Me.lblTitulo.Size = New System.Drawing.Size(216, 13)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Corpo da Ficha Modelo de Avaliação"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = True
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(405, 13)
        Me.lblSubtitulo.TabIndex = 1
        Me.lblSubtitulo.Text = "Competências e Itens de Avaliação da Ficha Modelo de Avaliação de Desempenho."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(445, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 124)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(435, 282)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(427, 254)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Competências"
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
        Me.grGrid.GridLineWidth = 0
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(4, 8)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(417, 241)
        Me.grGrid.TabIndex = 5
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.frItens)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPLCompet)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodCompetencia)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblDescCompet)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblCompetencia)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(427, 254)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'frItens
        '
        Me.frItens.BackColor = System.Drawing.SystemColors.Control
        Me.frItens.Controls.Add(Me.List1)
        Me.frItens.Controls.Add(Me.cmdIncluiItem)
        Me.frItens.Controls.Add(Me.cmdRemoveItem)
        Me.frItens.Controls.Add(Me.Label5)
        Me.frItens.Controls.Add(Me.lblDescItem)
        Me.frItens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frItens.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frItens.Location = New System.Drawing.Point(8, 100)
        Me.frItens.Name = "frItens"
        Me.frItens.Size = New System.Drawing.Size(409, 149)
        Me.frItens.TabIndex = 16
        Me.frItens.TabStop = False
        Me.frItens.Text = "Itens de Avaliação"
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 18)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(77, 121)
        Me.List1.TabIndex = 19
        '
        'cmdIncluiItem
        '
        Me.cmdIncluiItem.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiItem.Location = New System.Drawing.Point(92, 17)
        Me.cmdIncluiItem.Name = "cmdIncluiItem"
        Me.cmdIncluiItem.Size = New System.Drawing.Size(74, 24)
        Me.cmdIncluiItem.TabIndex = 18
        Me.cmdIncluiItem.Text = "&Inclui"
        Me.cmdIncluiItem.UseVisualStyleBackColor = False
        '
        'cmdRemoveItem
        '
        Me.cmdRemoveItem.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveItem.Enabled = False
        Me.cmdRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveItem.Location = New System.Drawing.Point(168, 17)
        Me.cmdRemoveItem.Name = "cmdRemoveItem"
        Me.cmdRemoveItem.Size = New System.Drawing.Size(74, 24)
        Me.cmdRemoveItem.TabIndex = 17
        Me.cmdRemoveItem.Text = "&Remove"
        Me.cmdRemoveItem.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(88, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Descrição do Item"
        '
        'lblDescItem
        '
        Me.lblDescItem.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescItem.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.lblDescItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescItem.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblDescItem.Location = New System.Drawing.Point(92, 60)
        Me.lblDescItem.Name = "lblDescItem"
        Me.lblDescItem.Size = New System.Drawing.Size(309, 79)
        Me.lblDescItem.TabIndex = 20
        Me.lblDescItem.Text = "Label4"
        '
        'cmdPLCompet
        '
        Me.cmdPLCompet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLCompet.Enabled = False
        Me.cmdPLCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLCompet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLCompet.Location = New System.Drawing.Point(116, 11)
        Me.cmdPLCompet.Name = "cmdPLCompet"
        Me.cmdPLCompet.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLCompet.TabIndex = 9
        Me.cmdPLCompet.Text = "..."
        Me.cmdPLCompet.UseVisualStyleBackColor = False
        '
        'txCodCompetencia
        '
        Me.txCodCompetencia.Enabled = False
        Me.txCodCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCompetencia.Location = New System.Drawing.Point(80, 12)
        Me.txCodCompetencia.Name = "txCodCompetencia"
        Me.txCodCompetencia.Size = New System.Drawing.Size(33, 20)
        Me.txCodCompetencia.TabIndex = 7
        '
        'lblDescCompet
        '
        Me.lblDescCompet.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescCompet.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.lblDescCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescCompet.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblDescCompet.Location = New System.Drawing.Point(8, 40)
        Me.lblDescCompet.Name = "lblDescCompet"
        Me.lblDescCompet.Size = New System.Drawing.Size(409, 57)
        Me.lblDescCompet.TabIndex = 15
        Me.lblDescCompet.Text = "Label6"
        '
        'lblCompetencia
        '
        Me.lblCompetencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetencia.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblCompetencia.Location = New System.Drawing.Point(142, 16)
        Me.lblCompetencia.Name = "lblCompetencia"
        Me.lblCompetencia.Size = New System.Drawing.Size(269, 13)
        Me.lblCompetencia.TabIndex = 8
        Me.lblCompetencia.Text = "Compet"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Competência"
        '
        'lblPeriodo
        '
        Me.lblPeriodo.BackColor = System.Drawing.SystemColors.Control
        Me.lblPeriodo.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.lblPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodo.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblPeriodo.Location = New System.Drawing.Point(316, 98)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(117, 17)
        Me.lblPeriodo.TabIndex = 22
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNivel.Location = New System.Drawing.Point(83, 100)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(103, 13)
        Me.lblNivel.TabIndex = 14
        Me.lblNivel.Text = "Nivel"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(189, 99)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(40, 13)
        Me.Label0.TabIndex = 13
        Me.Label0.Text = "Edição"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Nível"
        '
        'f77CadFichaCorpo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(445, 411)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.txEdicao)
        Me.Controls.Add(Me.txCodNivel)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.lblPeriodo)
        Me.Controls.Add(Me.lblNivel)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 180201010
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadFichaCorpo"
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
        Me.frItens.ResumeLayout(False)
        Me.frItens.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
