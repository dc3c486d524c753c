<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalFichasEdita
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77AvalFichasEdita))
        Me.fraQtdAvaliadores = New VBLibrary.VB6Frame
        Me.cmdPL = New VBLibrary.VB6CommandButton
        Me.txCodAvaliador = New VBLibrary.VB6TextBox
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.cmdRemove = New VBLibrary.VB6CommandButton
        Me.grAval = New VBLibrary.VB6MSFlexGrid
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.lblNomeAvaliador = New VBLibrary.VB6Label
        Me.lblInforme = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label29 = New VBLibrary.VB6Label
        Me.Label28 = New VBLibrary.VB6Label
        Me.stBar1 = New VBLibrary.VB6StatusBar
        Me.stBar1_Control = New System.Windows.Forms.StatusStrip
        Me.stBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar2 = New VBLibrary.VB6StatusBar
        Me.stBar2_Control = New System.Windows.Forms.StatusStrip
        Me.stBar2_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.fraQtdAvaliadores.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.grAval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.stBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar1_Control.SuspendLayout()
        CType(Me.stBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar2_Control.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraQtdAvaliadores
        '
        Me.fraQtdAvaliadores.BackColor = System.Drawing.SystemColors.Control
        Me.fraQtdAvaliadores.Controls.Add(Me.cmdPL)
        Me.fraQtdAvaliadores.Controls.Add(Me.txCodAvaliador)
        Me.fraQtdAvaliadores.Controls.Add(Me.Frame1)
        Me.fraQtdAvaliadores.Controls.Add(Me.CRMATR1)
        Me.fraQtdAvaliadores.Controls.Add(Me.lblNomeAvaliador)
        Me.fraQtdAvaliadores.Controls.Add(Me.lblInforme)
        Me.fraQtdAvaliadores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQtdAvaliadores.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQtdAvaliadores.Location = New System.Drawing.Point(8, 136)
        Me.fraQtdAvaliadores.Name = "fraQtdAvaliadores"
        Me.fraQtdAvaliadores.Size = New System.Drawing.Size(420, 405)
        Me.fraQtdAvaliadores.TabIndex = 5
        Me.fraQtdAvaliadores.TabStop = False
        Me.fraQtdAvaliadores.Text = "Preencha quais avaliadores participarão desta ficha:"
        '
        'cmdPL
        '
        Me.cmdPL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL.Location = New System.Drawing.Point(69, 271)
        Me.cmdPL.Name = "cmdPL"
        Me.cmdPL.Size = New System.Drawing.Size(24, 22)
        Me.cmdPL.TabIndex = 13
        Me.cmdPL.Text = "..."
        Me.cmdPL.UseVisualStyleBackColor = False
        '
        'txCodAvaliador
        '
        Me.txCodAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodAvaliador.Location = New System.Drawing.Point(8, 272)
        Me.txCodAvaliador.Name = "txCodAvaliador"
        Me.txCodAvaliador.Size = New System.Drawing.Size(57, 20)
        Me.txCodAvaliador.TabIndex = 12
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdRemove)
        Me.Frame1.Controls.Add(Me.grAval)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 19)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(404, 229)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Tipos de Avaliadores"
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Enabled = False
        Me.cmdRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(8, 198)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(133, 21)
        Me.cmdRemove.TabIndex = 8
        Me.cmdRemove.Text = "&Remove Selecionado"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'grAval
        '
        Me.grAval.AllowBigSelection = False
        Me.grAval.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grAval.BackColorBkg = System.Drawing.Color.Empty
        Me.grAval.BackColorFixed = System.Drawing.Color.Empty
        Me.grAval.BackColorSel = System.Drawing.Color.Empty
        Me.grAval.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grAval.FixedCols = 0
        Me.grAval.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grAval.ForeColorFixed = System.Drawing.Color.Empty
        Me.grAval.ForeColorSel = System.Drawing.Color.Empty
        Me.grAval.FormatString = Nothing
        Me.grAval.GridColor = System.Drawing.Color.Empty
        Me.grAval.GridColorFixed = System.Drawing.Color.Empty
        Me.grAval.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grAval.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grAval.GridLineWidth = CType(0, Short)
        Me.grAval.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grAval.Location = New System.Drawing.Point(8, 21)
        Me.grAval.Name = "grAval"
        Me.grAval.Redraw = False
        Me.grAval.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grAval.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grAval.Size = New System.Drawing.Size(387, 173)
        Me.grAval.TabIndex = 9
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(3, 294)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(414, 98)
        Me.CRMATR1.TabIndex = 6
        '
        'lblNomeAvaliador
        '
        Me.lblNomeAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeAvaliador.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeAvaliador.Location = New System.Drawing.Point(97, 275)
        Me.lblNomeAvaliador.Name = "lblNomeAvaliador"
        Me.lblNomeAvaliador.Size = New System.Drawing.Size(319, 16)
        Me.lblNomeAvaliador.TabIndex = 14
        Me.lblNomeAvaliador.Text = "lblNomeAvaliador"
        '
        'lblInforme
        '
        Me.lblInforme.AutoSize = True
        Me.lblInforme.BackColor = System.Drawing.SystemColors.Control
        Me.lblInforme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInforme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInforme.Location = New System.Drawing.Point(5, 255)
        Me.lblInforme.Name = "lblInforme"
        Me.lblInforme.Size = New System.Drawing.Size(106, 13)
        Me.lblInforme.TabIndex = 10
        Me.lblInforme.Text = "Informe um Avaliador"
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label29)
        Me.Picture1.Controls.Add(Me.Label28)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(436, 49)
        Me.Picture1.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(229, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Seleção de Avaliadores - Ficha Gerada"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(24, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(336, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Permite selecionar avaliadores específicos para ficha gerada corrente"
        '
        'stBar1
        '
        Me.stBar1.Location = New System.Drawing.Point(0, 110)
        Me.stBar1.Name = "stBar1"
        Me.stBar1.Size = New System.Drawing.Size(2, 2)
        Me.stBar1.StatusStrip = Me.stBar1_Control
        '
        'stBar1_Control
        '
        Me.stBar1_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar1_Control.Dock = System.Windows.Forms.DockStyle.Top
        Me.stBar1_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar1_Panel1, Me.stBar1_Panel2})
        Me.stBar1_Control.Location = New System.Drawing.Point(0, 110)
        Me.stBar1_Control.Name = "stBar1_Control"
        Me.stBar1_Control.ShowItemToolTips = True
        Me.stBar1_Control.Size = New System.Drawing.Size(436, 22)
        Me.stBar1_Control.TabIndex = 3
        '
        'stBar1_Panel1
        '
        Me.stBar1_Panel1.AutoSize = False
        Me.stBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel1.DoubleClickEnabled = True
        Me.stBar1_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel1.Name = "stBar1_Panel1"
        Me.stBar1_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "edicao" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Edição:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "2000" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel1.Text = "Edição:"
        Me.stBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBar1_Panel2
        '
        Me.stBar1_Panel2.AutoSize = False
        Me.stBar1_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel2.DoubleClickEnabled = True
        Me.stBar1_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel2.Name = "stBar1_Panel2"
        Me.stBar1_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "nome" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Nome:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4471" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel2.Text = "Nome:"
        Me.stBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBar2
        '
        Me.stBar2.Location = New System.Drawing.Point(0, 88)
        Me.stBar2.Name = "stBar2"
        Me.stBar2.Size = New System.Drawing.Size(2, 2)
        Me.stBar2.StatusStrip = Me.stBar2_Control
        '
        'stBar2_Control
        '
        Me.stBar2_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar2_Control.Dock = System.Windows.Forms.DockStyle.Top
        Me.stBar2_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar2_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar2_Panel1})
        Me.stBar2_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar2_Control.Name = "stBar2_Control"
        Me.stBar2_Control.ShowItemToolTips = True
        Me.stBar2_Control.Size = New System.Drawing.Size(436, 22)
        Me.stBar2_Control.TabIndex = 4
        '
        'stBar2_Panel1
        '
        Me.stBar2_Panel1.AutoSize = False
        Me.stBar2_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar2_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar2_Panel1.DoubleClickEnabled = True
        Me.stBar2_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar2_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar2_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar2_Panel1.Name = "stBar2_Panel1"
        Me.stBar2_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar2_Panel1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "avaliado" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Avaliado:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "6480" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar2_Panel1.Text = "Avaliado:"
        Me.stBar2_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(436, 39)
        Me.CRTBAR1.TabIndex = 11
        '
        'f77AvalFichasEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(436, 546)
        Me.Controls.Add(Me.stBar2)
        Me.Controls.Add(Me.stBar1)
        Me.Controls.Add(Me.fraQtdAvaliadores)
        Me.Controls.Add(Me.stBar1_Control)
        Me.Controls.Add(Me.stBar2_Control)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 1)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77AvalFichasEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avaliação de Desempenho - Seleção de Avaliadores"
        Me.fraQtdAvaliadores.ResumeLayout(False)
        Me.fraQtdAvaliadores.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.grAval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.stBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar1_Control.ResumeLayout(False)
        Me.stBar1_Control.PerformLayout()
        CType(Me.stBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar2_Control.ResumeLayout(False)
        Me.stBar2_Control.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraQtdAvaliadores As VBLibrary.VB6Frame
    Public WithEvents cmdPL As VBLibrary.VB6CommandButton
    Public WithEvents txCodAvaliador As VBLibrary.VB6TextBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cmdRemove As VBLibrary.VB6CommandButton
    Public WithEvents grAval As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents lblNomeAvaliador As VBLibrary.VB6Label
    Public WithEvents lblInforme As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label28 As VBLibrary.VB6Label
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents stBar1 As VBLibrary.VB6StatusBar
    Public WithEvents stBar2 As VBLibrary.VB6StatusBar
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents stBar1_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar2_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar2_Panel1 As System.Windows.Forms.ToolStripStatusLabel
#End Region
End Class
