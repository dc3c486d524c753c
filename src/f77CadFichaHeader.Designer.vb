Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadFichaHeader
    Inherits VB6Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadFichaHeader))
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblSubtitulo = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTAB1 = New VBLibrary.VB6SSTab
        Me.SSTAB1_TabPage0 = New System.Windows.Forms.TabPage
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.SSTAB1_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdCorpo = New VBLibrary.VB6CommandButton
        Me.cbPeriodo = New VBLibrary.VB6ComboBox
        Me.txObservacao = New VBLibrary.VB6TextBox
        Me.cmdCodNivel = New VBLibrary.VB6CommandButton
        Me.txCodNivel = New VBLibrary.VB6TextBox
        Me.txEdicao = New VBLibrary.VB6TextBox
        Me.lblNivel = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label0 = New VBLibrary.VB6Label
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTAB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTAB1.SuspendLayout()
        Me.SSTAB1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTAB1_TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSFixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(435, 49)
        Me.picTitulo.TabIndex = 4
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
        Me.lblTitulo.Size = New System.Drawing.Size(167, 13)
        Me.lblTitulo.TabIndex = 6
        Me.lblTitulo.Text = "Fichas Modelo de Avaliação"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(279, 13)
        Me.lblSubtitulo.TabIndex = 5
        Me.lblSubtitulo.Text = "Coleção de Fichas Modelo de Avaliação de Desempenho"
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
        Me.CRTBAR1.Size = New System.Drawing.Size(435, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'SSTAB1
        '
        Me.SSTAB1.Controls.Add(Me.SSTAB1_TabPage0)
        Me.SSTAB1.Controls.Add(Me.SSTAB1_TabPage1)
        Me.SSTAB1.Enabled = False
        Me.SSTAB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTAB1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTAB1.Location = New System.Drawing.Point(8, 96)
        Me.SSTAB1.Multiline = True
        Me.SSTAB1.Name = "SSTAB1"
        Me.SSTAB1.SelectedIndex = 0
        Me.SSTAB1.ShowToolTips = True
        Me.SSTAB1.Size = New System.Drawing.Size(422, 230)
        Me.SSTAB1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTAB1.Tab = 0
        Me.SSTAB1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTAB1.TabIndex = 8
        Me.SSTAB1.TabMaxWidth = 0!
        '
        'SSTAB1_TabPage0
        '
        Me.SSTAB1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTAB1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTAB1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTAB1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTAB1_TabPage0.Name = "SSTAB1_TabPage0"
        Me.SSTAB1_TabPage0.Size = New System.Drawing.Size(414, 202)
        Me.SSTAB1_TabPage0.TabIndex = 0
        Me.SSTAB1_TabPage0.Text = "Cadastro"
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
        Me.grGrid.Cols = 3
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
        Me.grGrid.Location = New System.Drawing.Point(4, 4)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(405, 193)
        Me.grGrid.TabIndex = 9
        '
        'SSTAB1_TabPage1
        '
        Me.SSTAB1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTAB1_TabPage1.Controls.Add(Me.cmdCorpo)
        Me.SSTAB1_TabPage1.Controls.Add(Me.cbPeriodo)
        Me.SSTAB1_TabPage1.Controls.Add(Me.txObservacao)
        Me.SSTAB1_TabPage1.Controls.Add(Me.cmdCodNivel)
        Me.SSTAB1_TabPage1.Controls.Add(Me.txCodNivel)
        Me.SSTAB1_TabPage1.Controls.Add(Me.txEdicao)
        Me.SSTAB1_TabPage1.Controls.Add(Me.lblNivel)
        Me.SSTAB1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTAB1_TabPage1.Controls.Add(Me.Label2)
        Me.SSTAB1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTAB1_TabPage1.Controls.Add(Me.Label0)
        Me.SSTAB1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTAB1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTAB1_TabPage1.Name = "SSTAB1_TabPage1"
        Me.SSTAB1_TabPage1.Size = New System.Drawing.Size(414, 202)
        Me.SSTAB1_TabPage1.TabIndex = 1
        Me.SSTAB1_TabPage1.Text = "Edição"
        '
        'cmdCorpo
        '
        Me.cmdCorpo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCorpo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorpo.Location = New System.Drawing.Point(288, 172)
        Me.cmdCorpo.Name = "cmdCorpo"
        Me.cmdCorpo.Size = New System.Drawing.Size(113, 21)
        Me.cmdCorpo.TabIndex = 16
        Me.cmdCorpo.Text = "Corpo da Ficha"
        Me.cmdCorpo.UseVisualStyleBackColor = False
        '
        'cbPeriodo
        '
        Me.cbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPeriodo.Location = New System.Drawing.Point(68, 60)
        Me.cbPeriodo.Name = "cbPeriodo"
        Me.cbPeriodo.Size = New System.Drawing.Size(133, 21)
        Me.cbPeriodo.TabIndex = 2
        Me.cbPeriodo.Text = "Combo1"
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(13, 106)
        Me.txObservacao.MaxLength = 250
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(389, 59)
        Me.txObservacao.TabIndex = 3
        Me.txObservacao.TabStop = False
        '
        'cmdCodNivel
        '
        Me.cmdCodNivel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCodNivel.Enabled = False
        Me.cmdCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCodNivel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCodNivel.Location = New System.Drawing.Point(112, 12)
        Me.cmdCodNivel.Name = "cmdCodNivel"
        Me.cmdCodNivel.Size = New System.Drawing.Size(24, 21)
        Me.cmdCodNivel.TabIndex = 0
        Me.cmdCodNivel.Text = "..."
        Me.cmdCodNivel.UseVisualStyleBackColor = False
        '
        'txCodNivel
        '
        Me.txCodNivel.Enabled = False
        Me.txCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodNivel.Location = New System.Drawing.Point(68, 12)
        Me.txCodNivel.MaxLength = 5
        Me.txCodNivel.Name = "txCodNivel"
        Me.txCodNivel.Size = New System.Drawing.Size(41, 20)
        Me.txCodNivel.TabIndex = 10
        Me.txCodNivel.TabStop = False
        '
        'txEdicao
        '
        Me.txEdicao.Enabled = False
        Me.txEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEdicao.Location = New System.Drawing.Point(68, 36)
        Me.txEdicao.MaxLength = 10
        Me.txEdicao.Name = "txEdicao"
        Me.txEdicao.Size = New System.Drawing.Size(94, 20)
        Me.txEdicao.TabIndex = 1
        Me.txEdicao.TabStop = False
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNivel.Location = New System.Drawing.Point(140, 16)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(265, 13)
        Me.lblNivel.TabIndex = 15
        Me.lblNivel.Text = "Nivel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Observação"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Período"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Cód. Nível"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(25, 39)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(40, 13)
        Me.Label0.TabIndex = 11
        Me.Label0.Text = "Edição"
        '
        'f77CadFichaHeader
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(435, 332)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.SSTAB1)
        Me.HelpContextID = 180201000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadFichaHeader"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTAB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTAB1.ResumeLayout(False)
        Me.SSTAB1_TabPage0.ResumeLayout(False)
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTAB1_TabPage1.ResumeLayout(False)
        Me.SSTAB1_TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTAB1 As VBLibrary.VB6SSTab
    Public WithEvents SSTAB1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTAB1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdCorpo As VBLibrary.VB6CommandButton
    Public WithEvents cbPeriodo As VBLibrary.VB6ComboBox
    Public WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents cmdCodNivel As VBLibrary.VB6CommandButton
    Public WithEvents txCodNivel As VBLibrary.VB6TextBox
    Public WithEvents txEdicao As VBLibrary.VB6TextBox
    Public WithEvents lblNivel As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label
End Class
