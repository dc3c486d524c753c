<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadFichaGestaoParametro
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    Public fraDatas As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)
    Public Label2 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public Label1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        Call InitializeComponent()
        Me.fraDatas = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)(New VBLibrary.VB6Frame() {Me.fraDatas_001, Me.fraDatas_000})
        Me.Label2 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Me.Label2_000, Me.Label2_001})
        Me.Label1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Me.Label1_001, Me.Label1_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
    '''<param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadFichaGestaoParametro))
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblSubtitulo = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.txtLimiteMetas = New VBLibrary.VB6TextBox
        Me.fraDatas_001 = New VBLibrary.VB6Frame
        Me.mskDataIniRevisao = New VBLibrary.VB6MaskEdBox
        Me.mskDataFimRevisao = New VBLibrary.VB6MaskEdBox
        Me.Label2_000 = New VBLibrary.VB6Label
        Me.Label2_001 = New VBLibrary.VB6Label
        Me.fraDatas_000 = New VBLibrary.VB6Frame
        Me.mskDataIniInclusao = New VBLibrary.VB6MaskEdBox
        Me.mskDataFimInclusao = New VBLibrary.VB6MaskEdBox
        Me.Label1_001 = New VBLibrary.VB6Label
        Me.Label1_000 = New VBLibrary.VB6Label
        Me.txtEdicao = New VBLibrary.VB6TextBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label0 = New VBLibrary.VB6Label
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.fraDatas_001.SuspendLayout()
        Me.fraDatas_000.SuspendLayout()
        Me.SuspendLayout()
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
        Me.picTitulo.Size = New System.Drawing.Size(559, 49)
        Me.picTitulo.TabIndex = 6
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
        Me.lblTitulo.Size = New System.Drawing.Size(70, 13)
        Me.lblTitulo.TabIndex = 8
        Me.lblTitulo.Text = "Parâmetros"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(120, 13)
        Me.lblSubtitulo.TabIndex = 7
        Me.lblSubtitulo.Text = "Cadastro de Parâmetros"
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
        Me.CRTBAR1.Size = New System.Drawing.Size(559, 39)
        Me.CRTBAR1.TabIndex = 9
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
        Me.SSTab1.Size = New System.Drawing.Size(549, 241)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 10
        Me.SSTab1.TabMaxWidth = 0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(541, 213)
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
        Me.grGrid.GridLineWidth = 0
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(4, 4)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(533, 213)
        Me.grGrid.TabIndex = 11
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.txtLimiteMetas)
        Me.SSTab1_TabPage1.Controls.Add(Me.fraDatas_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.fraDatas_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtEdicao)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label0)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(541, 213)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'txtLimiteMetas
        '
        Me.txtLimiteMetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimiteMetas.Location = New System.Drawing.Point(81, 48)
        Me.txtLimiteMetas.Name = "txtLimiteMetas"
        Me.txtLimiteMetas.Size = New System.Drawing.Size(74, 20)
        Me.txtLimiteMetas.TabIndex = 1
        '
        'fraDatas_001
        '
        Me.fraDatas_001.BackColor = System.Drawing.SystemColors.Control
        Me.fraDatas_001.Controls.Add(Me.mskDataIniRevisao)
        Me.fraDatas_001.Controls.Add(Me.mskDataFimRevisao)
        Me.fraDatas_001.Controls.Add(Me.Label2_000)
        Me.fraDatas_001.Controls.Add(Me.Label2_001)
        Me.fraDatas_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDatas_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDatas_001.Location = New System.Drawing.Point(352, 8)
        Me.fraDatas_001.Name = "fraDatas_001"
        Me.fraDatas_001.Size = New System.Drawing.Size(180, 72)
        Me.fraDatas_001.TabIndex = 16
        Me.fraDatas_001.TabStop = False
        Me.fraDatas_001.Text = "Intervalo de Datas de Revisão"
        '
        'mskDataIniRevisao
        '
        Me.mskDataIniRevisao.AllowPromptAsInput = False
        Me.mskDataIniRevisao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataIniRevisao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataIniRevisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataIniRevisao.HidePromptOnLeave = True
        Me.mskDataIniRevisao.Location = New System.Drawing.Point(12, 37)
        Me.mskDataIniRevisao.Mask = "##/##/####"
        Me.mskDataIniRevisao.Name = "mskDataIniRevisao"
        Me.mskDataIniRevisao.ResetOnPrompt = False
        Me.mskDataIniRevisao.ResetOnSpace = False
        Me.mskDataIniRevisao.Size = New System.Drawing.Size(73, 20)
        Me.mskDataIniRevisao.TabIndex = 4
        Me.mskDataIniRevisao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskDataFimRevisao
        '
        Me.mskDataFimRevisao.AllowPromptAsInput = False
        Me.mskDataFimRevisao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataFimRevisao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataFimRevisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataFimRevisao.HidePromptOnLeave = True
        Me.mskDataFimRevisao.Location = New System.Drawing.Point(96, 37)
        Me.mskDataFimRevisao.Mask = "##/##/####"
        Me.mskDataFimRevisao.Name = "mskDataFimRevisao"
        Me.mskDataFimRevisao.ResetOnPrompt = False
        Me.mskDataFimRevisao.ResetOnSpace = False
        Me.mskDataFimRevisao.Size = New System.Drawing.Size(73, 20)
        Me.mskDataFimRevisao.TabIndex = 5
        Me.mskDataFimRevisao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2_000
        '
        Me.Label2_000.AutoSize = True
        Me.Label2_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label2_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_000.Location = New System.Drawing.Point(13, 20)
        Me.Label2_000.Name = "Label2_000"
        Me.Label2_000.Size = New System.Drawing.Size(34, 13)
        Me.Label2_000.TabIndex = 18
        Me.Label2_000.Text = "Início"
        '
        'Label2_001
        '
        Me.Label2_001.AutoSize = True
        Me.Label2_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label2_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2_001.Location = New System.Drawing.Point(94, 21)
        Me.Label2_001.Name = "Label2_001"
        Me.Label2_001.Size = New System.Drawing.Size(29, 13)
        Me.Label2_001.TabIndex = 17
        Me.Label2_001.Text = "Final"
        '
        'fraDatas_000
        '
        Me.fraDatas_000.BackColor = System.Drawing.SystemColors.Control
        Me.fraDatas_000.Controls.Add(Me.mskDataIniInclusao)
        Me.fraDatas_000.Controls.Add(Me.mskDataFimInclusao)
        Me.fraDatas_000.Controls.Add(Me.Label1_001)
        Me.fraDatas_000.Controls.Add(Me.Label1_000)
        Me.fraDatas_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDatas_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDatas_000.Location = New System.Drawing.Point(164, 8)
        Me.fraDatas_000.Name = "fraDatas_000"
        Me.fraDatas_000.Size = New System.Drawing.Size(180, 72)
        Me.fraDatas_000.TabIndex = 13
        Me.fraDatas_000.TabStop = False
        Me.fraDatas_000.Text = "Intervalo de Datas de Inclusão"
        '
        'mskDataIniInclusao
        '
        Me.mskDataIniInclusao.AllowPromptAsInput = False
        Me.mskDataIniInclusao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataIniInclusao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataIniInclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataIniInclusao.HidePromptOnLeave = True
        Me.mskDataIniInclusao.Location = New System.Drawing.Point(12, 37)
        Me.mskDataIniInclusao.Mask = "##/##/####"
        Me.mskDataIniInclusao.Name = "mskDataIniInclusao"
        Me.mskDataIniInclusao.ResetOnPrompt = False
        Me.mskDataIniInclusao.ResetOnSpace = False
        Me.mskDataIniInclusao.Size = New System.Drawing.Size(73, 20)
        Me.mskDataIniInclusao.TabIndex = 2
        Me.mskDataIniInclusao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskDataFimInclusao
        '
        Me.mskDataFimInclusao.AllowPromptAsInput = False
        Me.mskDataFimInclusao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataFimInclusao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataFimInclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataFimInclusao.HidePromptOnLeave = True
        Me.mskDataFimInclusao.Location = New System.Drawing.Point(96, 37)
        Me.mskDataFimInclusao.Mask = "##/##/####"
        Me.mskDataFimInclusao.Name = "mskDataFimInclusao"
        Me.mskDataFimInclusao.ResetOnPrompt = False
        Me.mskDataFimInclusao.ResetOnSpace = False
        Me.mskDataFimInclusao.Size = New System.Drawing.Size(73, 20)
        Me.mskDataFimInclusao.TabIndex = 3
        Me.mskDataFimInclusao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label1_001
        '
        Me.Label1_001.AutoSize = True
        Me.Label1_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_001.Location = New System.Drawing.Point(93, 21)
        Me.Label1_001.Name = "Label1_001"
        Me.Label1_001.Size = New System.Drawing.Size(29, 13)
        Me.Label1_001.TabIndex = 15
        Me.Label1_001.Text = "Final"
        '
        'Label1_000
        '
        Me.Label1_000.AutoSize = True
        Me.Label1_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_000.Location = New System.Drawing.Point(10, 21)
        Me.Label1_000.Name = "Label1_000"
        Me.Label1_000.Size = New System.Drawing.Size(34, 13)
        Me.Label1_000.TabIndex = 14
        Me.Label1_000.Text = "Início"
        '
        'txtEdicao
        '
        Me.txtEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdicao.Location = New System.Drawing.Point(8, 48)
        Me.txtEdicao.MaxLength = 10
        Me.txtEdicao.Name = "txtEdicao"
        Me.txtEdicao.Size = New System.Drawing.Size(65, 20)
        Me.txtEdicao.TabIndex = 0
        Me.txtEdicao.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(78, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Limite de Metas"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(6, 32)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(40, 13)
        Me.Label0.TabIndex = 12
        Me.Label0.Text = "Edição"
        '
        'f77CadFichaGestaoParametro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(559, 343)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 180101000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadFichaGestaoParametro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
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
        Me.fraDatas_001.ResumeLayout(False)
        Me.fraDatas_001.PerformLayout()
        Me.fraDatas_000.ResumeLayout(False)
        Me.fraDatas_000.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txtLimiteMetas As VBLibrary.VB6TextBox
    Public WithEvents fraDatas_001 As VBLibrary.VB6Frame
    Public WithEvents mskDataIniRevisao As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDataFimRevisao As VBLibrary.VB6MaskEdBox
    Public WithEvents Label2_000 As VBLibrary.VB6Label
    Public WithEvents Label2_001 As VBLibrary.VB6Label
    Public WithEvents fraDatas_000 As VBLibrary.VB6Frame
    Public WithEvents mskDataIniInclusao As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDataFimInclusao As VBLibrary.VB6MaskEdBox
    Public WithEvents Label1_001 As VBLibrary.VB6Label
    Public WithEvents Label1_000 As VBLibrary.VB6Label
    Public WithEvents txtEdicao As VBLibrary.VB6TextBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label
End Class
