<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class f77TabulacaoGestaoPDIDet
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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

    Public txtComent As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public lblComent As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public txtTexto As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public lbl As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77TabulacaoGestaoPDIDet))
        Me.fraComentario = New VBLibrary.VB6Frame()
        Me.txtComent_005 = New VBLibrary.VB6TextBox()
        Me.txtComent_004 = New VBLibrary.VB6TextBox()
        Me.txtComent_003 = New VBLibrary.VB6TextBox()
        Me.txtComent_002 = New VBLibrary.VB6TextBox()
        Me.txtComent_001 = New VBLibrary.VB6TextBox()
        Me.txtComent_000 = New VBLibrary.VB6TextBox()
        Me.lblComent_005 = New VBLibrary.VB6Label()
        Me.lblComent_004 = New VBLibrary.VB6Label()
        Me.lblComent_003 = New VBLibrary.VB6Label()
        Me.lblComent_002 = New VBLibrary.VB6Label()
        Me.lblComent_001 = New VBLibrary.VB6Label()
        Me.lblComent_000 = New VBLibrary.VB6Label()
        Me.txtNroMatrExterno = New VBLibrary.VB6TextBox()
        Me.txtEdicao = New VBLibrary.VB6TextBox()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblTituloSub = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grGrid = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtTexto_003 = New VBLibrary.VB6TextBox()
        Me.txtTexto_002 = New VBLibrary.VB6TextBox()
        Me.txtTexto_001 = New VBLibrary.VB6TextBox()
        Me.txtTexto_000 = New VBLibrary.VB6TextBox()
        Me.txtCodPDI = New VBLibrary.VB6TextBox()
        Me.lbl_003 = New VBLibrary.VB6Label()
        Me.lbl_002 = New VBLibrary.VB6Label()
        Me.lbl_001 = New VBLibrary.VB6Label()
        Me.lbl_000 = New VBLibrary.VB6Label()
        Me.lblCodPDI = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR2 = New CRToolBar80.CRTBAR()
        Me.lblNome = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.fraComentario.SuspendLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraComentario
        '
        Me.fraComentario.BackColor = System.Drawing.SystemColors.Control
        Me.fraComentario.Controls.Add(Me.txtComent_005)
        Me.fraComentario.Controls.Add(Me.txtComent_004)
        Me.fraComentario.Controls.Add(Me.txtComent_003)
        Me.fraComentario.Controls.Add(Me.txtComent_002)
        Me.fraComentario.Controls.Add(Me.txtComent_001)
        Me.fraComentario.Controls.Add(Me.txtComent_000)
        Me.fraComentario.Controls.Add(Me.lblComent_005)
        Me.fraComentario.Controls.Add(Me.lblComent_004)
        Me.fraComentario.Controls.Add(Me.lblComent_003)
        Me.fraComentario.Controls.Add(Me.lblComent_002)
        Me.fraComentario.Controls.Add(Me.lblComent_001)
        Me.fraComentario.Controls.Add(Me.lblComent_000)
        Me.fraComentario.Enabled = False
        Me.fraComentario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraComentario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraComentario.Location = New System.Drawing.Point(7, 440)
        Me.fraComentario.Name = "fraComentario"
        Me.fraComentario.Size = New System.Drawing.Size(814, 169)
        Me.fraComentario.TabIndex = 17
        Me.fraComentario.TabStop = False
        Me.fraComentario.Text = "Comentários"
        '
        'txtComent_005
        '
        Me.txtComent_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent_005.Location = New System.Drawing.Point(411, 136)
        Me.txtComent_005.MaxLength = 250
        Me.txtComent_005.Name = "txtComent_005"
        Me.txtComent_005.Size = New System.Drawing.Size(393, 20)
        Me.txtComent_005.TabIndex = 33
        '
        'txtComent_004
        '
        Me.txtComent_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent_004.Location = New System.Drawing.Point(8, 136)
        Me.txtComent_004.MaxLength = 250
        Me.txtComent_004.Name = "txtComent_004"
        Me.txtComent_004.Size = New System.Drawing.Size(393, 20)
        Me.txtComent_004.TabIndex = 32
        '
        'txtComent_003
        '
        Me.txtComent_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent_003.Location = New System.Drawing.Point(411, 88)
        Me.txtComent_003.MaxLength = 250
        Me.txtComent_003.Name = "txtComent_003"
        Me.txtComent_003.Size = New System.Drawing.Size(393, 20)
        Me.txtComent_003.TabIndex = 29
        '
        'txtComent_002
        '
        Me.txtComent_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent_002.Location = New System.Drawing.Point(8, 88)
        Me.txtComent_002.MaxLength = 250
        Me.txtComent_002.Name = "txtComent_002"
        Me.txtComent_002.Size = New System.Drawing.Size(393, 20)
        Me.txtComent_002.TabIndex = 27
        '
        'txtComent_001
        '
        Me.txtComent_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent_001.Location = New System.Drawing.Point(411, 40)
        Me.txtComent_001.MaxLength = 250
        Me.txtComent_001.Name = "txtComent_001"
        Me.txtComent_001.Size = New System.Drawing.Size(393, 20)
        Me.txtComent_001.TabIndex = 24
        '
        'txtComent_000
        '
        Me.txtComent_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComent_000.Location = New System.Drawing.Point(8, 40)
        Me.txtComent_000.MaxLength = 250
        Me.txtComent_000.Name = "txtComent_000"
        Me.txtComent_000.Size = New System.Drawing.Size(393, 20)
        Me.txtComent_000.TabIndex = 23
        '
        'lblComent_005
        '
        Me.lblComent_005.AutoSize = True
        Me.lblComent_005.BackColor = System.Drawing.SystemColors.Control
        Me.lblComent_005.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComent_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComent_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComent_005.Location = New System.Drawing.Point(408, 118)
        Me.lblComent_005.Name = "lblComent_005"
        Me.lblComent_005.Size = New System.Drawing.Size(125, 13)
        Me.lblComent_005.TabIndex = 31
        Me.lblComent_005.Text = "Comentário Comite Anual"
        '
        'lblComent_004
        '
        Me.lblComent_004.AutoSize = True
        Me.lblComent_004.BackColor = System.Drawing.SystemColors.Control
        Me.lblComent_004.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComent_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComent_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComent_004.Location = New System.Drawing.Point(5, 118)
        Me.lblComent_004.Name = "lblComent_004"
        Me.lblComent_004.Size = New System.Drawing.Size(144, 13)
        Me.lblComent_004.TabIndex = 30
        Me.lblComent_004.Text = "Comentário Comite Semestral"
        '
        'lblComent_003
        '
        Me.lblComent_003.AutoSize = True
        Me.lblComent_003.BackColor = System.Drawing.SystemColors.Control
        Me.lblComent_003.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComent_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComent_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComent_003.Location = New System.Drawing.Point(408, 70)
        Me.lblComent_003.Name = "lblComent_003"
        Me.lblComent_003.Size = New System.Drawing.Size(137, 13)
        Me.lblComent_003.TabIndex = 28
        Me.lblComent_003.Text = "Comentário Avaliador Anual"
        '
        'lblComent_002
        '
        Me.lblComent_002.AutoSize = True
        Me.lblComent_002.BackColor = System.Drawing.SystemColors.Control
        Me.lblComent_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComent_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComent_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComent_002.Location = New System.Drawing.Point(5, 70)
        Me.lblComent_002.Name = "lblComent_002"
        Me.lblComent_002.Size = New System.Drawing.Size(156, 13)
        Me.lblComent_002.TabIndex = 26
        Me.lblComent_002.Text = "Comentário Avaliador Semestral"
        '
        'lblComent_001
        '
        Me.lblComent_001.AutoSize = True
        Me.lblComent_001.BackColor = System.Drawing.SystemColors.Control
        Me.lblComent_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComent_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComent_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComent_001.Location = New System.Drawing.Point(408, 22)
        Me.lblComent_001.Name = "lblComent_001"
        Me.lblComent_001.Size = New System.Drawing.Size(134, 13)
        Me.lblComent_001.TabIndex = 25
        Me.lblComent_001.Text = "Comentário Avaliado Anual"
        '
        'lblComent_000
        '
        Me.lblComent_000.AutoSize = True
        Me.lblComent_000.BackColor = System.Drawing.SystemColors.Control
        Me.lblComent_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComent_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComent_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComent_000.Location = New System.Drawing.Point(5, 22)
        Me.lblComent_000.Name = "lblComent_000"
        Me.lblComent_000.Size = New System.Drawing.Size(153, 13)
        Me.lblComent_000.TabIndex = 22
        Me.lblComent_000.Text = "Comentário Avaliado Semestral"
        '
        'txtNroMatrExterno
        '
        Me.txtNroMatrExterno.Enabled = False
        Me.txtNroMatrExterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroMatrExterno.Location = New System.Drawing.Point(80, 123)
        Me.txtNroMatrExterno.MaxLength = 10
        Me.txtNroMatrExterno.Name = "txtNroMatrExterno"
        Me.txtNroMatrExterno.Size = New System.Drawing.Size(80, 20)
        Me.txtNroMatrExterno.TabIndex = 14
        '
        'txtEdicao
        '
        Me.txtEdicao.Enabled = False
        Me.txtEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdicao.Location = New System.Drawing.Point(80, 92)
        Me.txtEdicao.MaxLength = 10
        Me.txtEdicao.Name = "txtEdicao"
        Me.txtEdicao.Size = New System.Drawing.Size(80, 20)
        Me.txtEdicao.TabIndex = 10
        Me.txtEdicao.TabStop = False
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
        Me.picTitulo.Size = New System.Drawing.Size(831, 49)
        Me.picTitulo.TabIndex = 2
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
        Me.lblTitulo.Size = New System.Drawing.Size(215, 13)
        Me.lblTitulo.TabIndex = 4
        Me.lblTitulo.Text = "Ficha de Tabulação de Gestão (PDI)"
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
        Me.lblTituloSub.Size = New System.Drawing.Size(196, 13)
        Me.lblTituloSub.TabIndex = 3
        Me.lblTituloSub.Text = "Prioridades da Ficha Modelo de Gestão."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(831, 39)
        Me.CRTBAR1.TabIndex = 5
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(7, 152)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(821, 242)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 6
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(813, 214)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Prioridades"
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
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(805, 201)
        Me.grGrid.TabIndex = 7
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.txtTexto_003)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtTexto_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtTexto_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtTexto_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCodPDI)
        Me.SSTab1_TabPage1.Controls.Add(Me.lbl_003)
        Me.SSTab1_TabPage1.Controls.Add(Me.lbl_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.lbl_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.lbl_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblCodPDI)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(813, 214)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'txtTexto_003
        '
        Me.txtTexto_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto_003.Location = New System.Drawing.Point(12, 188)
        Me.txtTexto_003.MaxLength = 250
        Me.txtTexto_003.Name = "txtTexto_003"
        Me.txtTexto_003.Size = New System.Drawing.Size(787, 20)
        Me.txtTexto_003.TabIndex = 21
        '
        'txtTexto_002
        '
        Me.txtTexto_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto_002.Location = New System.Drawing.Point(12, 148)
        Me.txtTexto_002.MaxLength = 250
        Me.txtTexto_002.Name = "txtTexto_002"
        Me.txtTexto_002.Size = New System.Drawing.Size(787, 20)
        Me.txtTexto_002.TabIndex = 19
        '
        'txtTexto_001
        '
        Me.txtTexto_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto_001.Location = New System.Drawing.Point(12, 108)
        Me.txtTexto_001.MaxLength = 250
        Me.txtTexto_001.Name = "txtTexto_001"
        Me.txtTexto_001.Size = New System.Drawing.Size(787, 20)
        Me.txtTexto_001.TabIndex = 1
        '
        'txtTexto_000
        '
        Me.txtTexto_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto_000.Location = New System.Drawing.Point(12, 68)
        Me.txtTexto_000.MaxLength = 250
        Me.txtTexto_000.Name = "txtTexto_000"
        Me.txtTexto_000.Size = New System.Drawing.Size(787, 20)
        Me.txtTexto_000.TabIndex = 0
        '
        'txtCodPDI
        '
        Me.txtCodPDI.Enabled = False
        Me.txtCodPDI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodPDI.Location = New System.Drawing.Point(41, 20)
        Me.txtCodPDI.Name = "txtCodPDI"
        Me.txtCodPDI.Size = New System.Drawing.Size(33, 20)
        Me.txtCodPDI.TabIndex = 9
        '
        'lbl_003
        '
        Me.lbl_003.AutoSize = True
        Me.lbl_003.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_003.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbl_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_003.Location = New System.Drawing.Point(9, 171)
        Me.lbl_003.Name = "lbl_003"
        Me.lbl_003.Size = New System.Drawing.Size(34, 13)
        Me.lbl_003.TabIndex = 20
        Me.lbl_003.Text = "Prazo"
        '
        'lbl_002
        '
        Me.lbl_002.AutoSize = True
        Me.lbl_002.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbl_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_002.Location = New System.Drawing.Point(9, 131)
        Me.lbl_002.Name = "lbl_002"
        Me.lbl_002.Size = New System.Drawing.Size(69, 13)
        Me.lbl_002.TabIndex = 18
        Me.lbl_002.Text = "Responsável"
        '
        'lbl_001
        '
        Me.lbl_001.AutoSize = True
        Me.lbl_001.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbl_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_001.Location = New System.Drawing.Point(10, 91)
        Me.lbl_001.Name = "lbl_001"
        Me.lbl_001.Size = New System.Drawing.Size(32, 13)
        Me.lbl_001.TabIndex = 16
        Me.lbl_001.Text = "Ação"
        '
        'lbl_000
        '
        Me.lbl_000.AutoSize = True
        Me.lbl_000.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lbl_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_000.Location = New System.Drawing.Point(9, 51)
        Me.lbl_000.Name = "lbl_000"
        Me.lbl_000.Size = New System.Drawing.Size(54, 13)
        Me.lbl_000.TabIndex = 13
        Me.lbl_000.Text = "Prioridade"
        '
        'lblCodPDI
        '
        Me.lblCodPDI.AutoSize = True
        Me.lblCodPDI.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodPDI.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodPDI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodPDI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodPDI.Location = New System.Drawing.Point(12, 23)
        Me.lblCodPDI.Name = "lblCodPDI"
        Me.lblCodPDI.Size = New System.Drawing.Size(26, 13)
        Me.lblCodPDI.TabIndex = 8
        Me.lblCodPDI.Text = "Cod"
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(5000, 88)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 18
        '
        'CRTBAR2
        '
        Me.CRTBAR2.AutoRedraw = True
        Me.CRTBAR2.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR2.Location = New System.Drawing.Point(0, 398)
        Me.CRTBAR2.Name = "CRTBAR2"
        Me.CRTBAR2.Size = New System.Drawing.Size(507, 39)
        Me.CRTBAR2.TabIndex = 34
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.BackColor = System.Drawing.SystemColors.Control
        Me.lblNome.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNome.Location = New System.Drawing.Point(163, 127)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(35, 13)
        Me.lblNome.TabIndex = 15
        Me.lblNome.Text = "Nome"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(37, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Edição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Colaborador"
        '
        'f77TabulacaoGestaoPDIDet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(831, 615)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.fraComentario)
        Me.Controls.Add(Me.txtNroMatrExterno)
        Me.Controls.Add(Me.txtEdicao)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRTBAR2)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.HelpContextID = 180201010
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77TabulacaoGestaoPDIDet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        Me.fraComentario.ResumeLayout(False)
        Me.fraComentario.PerformLayout()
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
        CType(Me.CRTBAR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraComentario As VBLibrary.VB6Frame
    Public WithEvents txtComent_005 As VBLibrary.VB6TextBox
    Public WithEvents txtComent_004 As VBLibrary.VB6TextBox
    Public WithEvents txtComent_003 As VBLibrary.VB6TextBox
    Public WithEvents txtComent_002 As VBLibrary.VB6TextBox
    Public WithEvents txtComent_001 As VBLibrary.VB6TextBox
    Public WithEvents txtComent_000 As VBLibrary.VB6TextBox
    Public WithEvents lblComent_005 As VBLibrary.VB6Label
    Public WithEvents lblComent_004 As VBLibrary.VB6Label
    Public WithEvents lblComent_003 As VBLibrary.VB6Label
    Public WithEvents lblComent_002 As VBLibrary.VB6Label
    Public WithEvents lblComent_001 As VBLibrary.VB6Label
    Public WithEvents lblComent_000 As VBLibrary.VB6Label
    Public WithEvents txtNroMatrExterno As VBLibrary.VB6TextBox
    Public WithEvents txtEdicao As VBLibrary.VB6TextBox
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblTituloSub As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txtTexto_003 As VBLibrary.VB6TextBox
    Public WithEvents txtTexto_002 As VBLibrary.VB6TextBox
    Public WithEvents txtTexto_001 As VBLibrary.VB6TextBox
    Public WithEvents txtTexto_000 As VBLibrary.VB6TextBox
    Public WithEvents txtCodPDI As VBLibrary.VB6TextBox
    Public WithEvents lbl_003 As VBLibrary.VB6Label
    Public WithEvents lbl_002 As VBLibrary.VB6Label
    Public WithEvents lbl_001 As VBLibrary.VB6Label
    Public WithEvents lbl_000 As VBLibrary.VB6Label
    Public WithEvents lblCodPDI As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR2 As CRToolBar80.CRTBAR
    Public WithEvents lblNome As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
End Class
