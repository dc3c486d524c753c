<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadFichaGestaoCorpoCompetencia
    Inherits VBLibrary.VB6Form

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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadFichaGestaoCorpoCompetencia))
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblTituloSub = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grGrid = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdAdicionaOuRemove_001 = New VBLibrary.VB6CommandButton()
        Me.cmdAdicionaOuRemove_000 = New VBLibrary.VB6CommandButton()
        Me.lstCampos_001 = New VBLibrary.VB6ListBox()
        Me.lstCampos_000 = New VBLibrary.VB6ListBox()
        Me.txtEdicao = New VBLibrary.VB6TextBox()
        Me.lblCompetencias_001 = New VBLibrary.VB6Label()
        Me.lblCompetencias_000 = New VBLibrary.VB6Label()
        Me.lblEdicao = New VBLibrary.VB6Label()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblTituloSub)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(827, 49)
        Me.picTitulo.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(291, 13)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Corpo da Ficha Modelo de Gestão (Competências)"
        '
        'lblTituloSub
        '
        Me.lblTituloSub.AutoSize = True
        Me.lblTituloSub.BackColor = System.Drawing.SystemColors.Control
        Me.lblTituloSub.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblTituloSub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTituloSub.Location = New System.Drawing.Point(28, 28)
        Me.lblTituloSub.Name = "lblTituloSub"
        Me.lblTituloSub.Size = New System.Drawing.Size(211, 13)
        Me.lblTituloSub.TabIndex = 1
        Me.lblTituloSub.Text = "Competências da Ficha Modelo de Gestão."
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
        Me.CRTBAR1.TabIndex = 3
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Enabled = False
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(7, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(814, 313)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(806, 285)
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
        Me.grGrid.Location = New System.Drawing.Point(4, 8)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(805, 281)
        Me.grGrid.TabIndex = 5
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdAdicionaOuRemove_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdAdicionaOuRemove_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstCampos_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstCampos_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtEdicao)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblCompetencias_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblCompetencias_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblEdicao)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(806, 285)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'cmdAdicionaOuRemove_001
        '
        Me.cmdAdicionaOuRemove_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdicionaOuRemove_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdicionaOuRemove_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdicionaOuRemove_001.Location = New System.Drawing.Point(395, 164)
        Me.cmdAdicionaOuRemove_001.Name = "cmdAdicionaOuRemove_001"
        Me.cmdAdicionaOuRemove_001.Size = New System.Drawing.Size(23, 21)
        Me.cmdAdicionaOuRemove_001.TabIndex = 11
        Me.cmdAdicionaOuRemove_001.Text = "<<"
        Me.cmdAdicionaOuRemove_001.UseVisualStyleBackColor = False
        '
        'cmdAdicionaOuRemove_000
        '
        Me.cmdAdicionaOuRemove_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdicionaOuRemove_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdicionaOuRemove_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdicionaOuRemove_000.Location = New System.Drawing.Point(395, 140)
        Me.cmdAdicionaOuRemove_000.Name = "cmdAdicionaOuRemove_000"
        Me.cmdAdicionaOuRemove_000.Size = New System.Drawing.Size(23, 21)
        Me.cmdAdicionaOuRemove_000.TabIndex = 10
        Me.cmdAdicionaOuRemove_000.Text = ">>"
        Me.cmdAdicionaOuRemove_000.UseVisualStyleBackColor = False
        '
        'lstCampos_001
        '
        Me.lstCampos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCampos_001.Location = New System.Drawing.Point(440, 68)
        Me.lstCampos_001.Name = "lstCampos_001"
        Me.lstCampos_001.Size = New System.Drawing.Size(353, 212)
        Me.lstCampos_001.Sorted = True
        Me.lstCampos_001.TabIndex = 9
        '
        'lstCampos_000
        '
        Me.lstCampos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCampos_000.Location = New System.Drawing.Point(20, 68)
        Me.lstCampos_000.Name = "lstCampos_000"
        Me.lstCampos_000.Size = New System.Drawing.Size(353, 212)
        Me.lstCampos_000.Sorted = True
        Me.lstCampos_000.TabIndex = 8
        '
        'txtEdicao
        '
        Me.txtEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdicao.Location = New System.Drawing.Point(56, 20)
        Me.txtEdicao.MaxLength = 10
        Me.txtEdicao.Name = "txtEdicao"
        Me.txtEdicao.Size = New System.Drawing.Size(93, 20)
        Me.txtEdicao.TabIndex = 6
        '
        'lblCompetencias_001
        '
        Me.lblCompetencias_001.AutoSize = True
        Me.lblCompetencias_001.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompetencias_001.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblCompetencias_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetencias_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompetencias_001.Location = New System.Drawing.Point(437, 52)
        Me.lblCompetencias_001.Name = "lblCompetencias_001"
        Me.lblCompetencias_001.Size = New System.Drawing.Size(129, 13)
        Me.lblCompetencias_001.TabIndex = 13
        Me.lblCompetencias_001.Text = "Competências Vinculadas"
        '
        'lblCompetencias_000
        '
        Me.lblCompetencias_000.AutoSize = True
        Me.lblCompetencias_000.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompetencias_000.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblCompetencias_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompetencias_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompetencias_000.Location = New System.Drawing.Point(17, 52)
        Me.lblCompetencias_000.Name = "lblCompetencias_000"
        Me.lblCompetencias_000.Size = New System.Drawing.Size(149, 13)
        Me.lblCompetencias_000.TabIndex = 12
        Me.lblCompetencias_000.Text = "Competências não vinculadas"
        '
        'lblEdicao
        '
        Me.lblEdicao.AutoSize = True
        Me.lblEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.lblEdicao.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEdicao.Location = New System.Drawing.Point(13, 23)
        Me.lblEdicao.Name = "lblEdicao"
        Me.lblEdicao.Size = New System.Drawing.Size(40, 13)
        Me.lblEdicao.TabIndex = 7
        Me.lblEdicao.Text = "Edição"
        '
        'f77CadFichaGestaoCorpoCompetencia
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(827, 424)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 180201010
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadFichaGestaoCorpoCompetencia"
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
        Me.ResumeLayout(False)

    End Sub
    Public cmdAdicionaOuRemove As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public lstCampos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6ListBox)
    Public lblCompetencias As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblTituloSub As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdAdicionaOuRemove_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdAdicionaOuRemove_000 As VBLibrary.VB6CommandButton
    Public WithEvents lstCampos_001 As VBLibrary.VB6ListBox
    Public WithEvents lstCampos_000 As VBLibrary.VB6ListBox
    Public WithEvents txtEdicao As VBLibrary.VB6TextBox
    Public WithEvents lblCompetencias_001 As VBLibrary.VB6Label
    Public WithEvents lblCompetencias_000 As VBLibrary.VB6Label
    Public WithEvents lblEdicao As VBLibrary.VB6Label
End Class
