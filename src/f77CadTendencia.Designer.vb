<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadTendencia
    Inherits VBLibrary.VB6Form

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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadTendencia))
    Me.picTitulo = New VBLibrary.VB6PictureBox
    Me.lblTitulo = New VBLibrary.VB6Label
    Me.lblSubtitulo = New VBLibrary.VB6Label
    Me.CRTBAR1 = New CRToolBar80.CRTBAR
    Me.SSTab1 = New VBLibrary.VB6SSTab
    Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
    Me.grGrid = New VBLibrary.VB6MSFlexGrid
    Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
    Me.Frame1 = New VBLibrary.VB6Frame
    Me.txNotaMax = New VBLibrary.VB6TextBox
    Me.txNotaMin = New VBLibrary.VB6TextBox
    Me.Label6 = New VBLibrary.VB6Label
    Me.Label5 = New VBLibrary.VB6Label
    Me.cmdEdita = New VBLibrary.VB6CommandButton
    Me.txRecomendacao = New VBLibrary.VB6TextBox
    Me.txQuadrante = New VBLibrary.VB6TextBox
    Me.txDescricao = New VBLibrary.VB6TextBox
    Me.txDenominacao = New VBLibrary.VB6TextBox
    Me.txCodTendencia = New VBLibrary.VB6TextBox
    Me.lblPeriodo = New VBLibrary.VB6Label
    Me.Label4 = New VBLibrary.VB6Label
    Me.Label3 = New VBLibrary.VB6Label
    Me.Label2 = New VBLibrary.VB6Label
    Me.Label1 = New VBLibrary.VB6Label
    Me.Label0 = New VBLibrary.VB6Label
    CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.picTitulo.SuspendLayout()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1.SuspendLayout()
    Me.SSTab1_TabPage0.SuspendLayout()
    CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1_TabPage1.SuspendLayout()
    Me.Frame1.SuspendLayout()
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
    Me.picTitulo.Size = New System.Drawing.Size(474, 49)
    Me.picTitulo.TabIndex = 8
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
    Me.lblTitulo.Size = New System.Drawing.Size(73, 13)
    Me.lblTitulo.TabIndex = 10
    Me.lblTitulo.Text = "Tendências"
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
    Me.lblSubtitulo.Size = New System.Drawing.Size(123, 13)
    Me.lblSubtitulo.TabIndex = 9
    Me.lblSubtitulo.Text = "Cadastro de Tendências"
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
    Me.CRTBAR1.Size = New System.Drawing.Size(474, 39)
    Me.CRTBAR1.TabIndex = 11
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
    Me.SSTab1.Size = New System.Drawing.Size(463, 435)
    Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.SSTab1.Tab = 0
    Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
    Me.SSTab1.TabIndex = 12
    Me.SSTab1.TabMaxWidth = 0
    '
    'SSTab1_TabPage0
    '
    Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
    Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
    Me.SSTab1_TabPage0.Size = New System.Drawing.Size(455, 407)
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
    Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
    Me.grGrid.Size = New System.Drawing.Size(445, 393)
    Me.grGrid.TabIndex = 13
    '
    'SSTab1_TabPage1
    '
    Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
    Me.SSTab1_TabPage1.Controls.Add(Me.cmdEdita)
    Me.SSTab1_TabPage1.Controls.Add(Me.txRecomendacao)
    Me.SSTab1_TabPage1.Controls.Add(Me.txQuadrante)
    Me.SSTab1_TabPage1.Controls.Add(Me.txDescricao)
    Me.SSTab1_TabPage1.Controls.Add(Me.txDenominacao)
    Me.SSTab1_TabPage1.Controls.Add(Me.txCodTendencia)
    Me.SSTab1_TabPage1.Controls.Add(Me.lblPeriodo)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label4)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label2)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label0)
    Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
    Me.SSTab1_TabPage1.Size = New System.Drawing.Size(455, 407)
    Me.SSTab1_TabPage1.TabIndex = 1
    Me.SSTab1_TabPage1.Text = "Edição"
    '
    'Frame1
    '
    Me.Frame1.BackColor = System.Drawing.SystemColors.Control
    Me.Frame1.Controls.Add(Me.txNotaMax)
    Me.Frame1.Controls.Add(Me.txNotaMin)
    Me.Frame1.Controls.Add(Me.Label6)
    Me.Frame1.Controls.Add(Me.Label5)
    Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame1.Location = New System.Drawing.Point(276, 4)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.Size = New System.Drawing.Size(165, 42)
    Me.Frame1.TabIndex = 20
    Me.Frame1.TabStop = False
    Me.Frame1.Text = "Notas"
    '
    'txNotaMax
    '
    Me.txNotaMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txNotaMax.Location = New System.Drawing.Point(124, 16)
    Me.txNotaMax.MaxLength = 5
    Me.txNotaMax.Multiline = True
    Me.txNotaMax.Name = "txNotaMax"
    Me.txNotaMax.Size = New System.Drawing.Size(33, 19)
    Me.txNotaMax.TabIndex = 2
    Me.txNotaMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txNotaMin
    '
    Me.txNotaMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txNotaMin.Location = New System.Drawing.Point(48, 16)
    Me.txNotaMin.MaxLength = 5
    Me.txNotaMin.Multiline = True
    Me.txNotaMin.Name = "txNotaMin"
    Me.txNotaMin.Size = New System.Drawing.Size(37, 19)
    Me.txNotaMin.TabIndex = 1
    Me.txNotaMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.SystemColors.Control
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(91, 19)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(30, 13)
    Me.Label6.TabIndex = 22
    Me.Label6.Text = "Máx."
    Me.ToolTip1.SetToolTip(Me.Label6, "Nota <= Máximo")
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.BackColor = System.Drawing.SystemColors.Control
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label5.Location = New System.Drawing.Point(16, 19)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(29, 13)
    Me.Label5.TabIndex = 21
    Me.Label5.Text = "Mín."
    Me.ToolTip1.SetToolTip(Me.Label5, "Nota > Mínimo")
    '
    'cmdEdita
    '
    Me.cmdEdita.BackColor = System.Drawing.SystemColors.Control
    Me.cmdEdita.Enabled = False
    Me.cmdEdita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdEdita.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdEdita.Location = New System.Drawing.Point(364, 374)
    Me.cmdEdita.Name = "cmdEdita"
    Me.cmdEdita.Size = New System.Drawing.Size(77, 21)
    Me.cmdEdita.TabIndex = 6
    Me.cmdEdita.Text = "&Edita"
    Me.cmdEdita.UseVisualStyleBackColor = False
    '
    'txRecomendacao
    '
    Me.txRecomendacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txRecomendacao.Location = New System.Drawing.Point(8, 173)
    Me.txRecomendacao.Multiline = True
    Me.txRecomendacao.Name = "txRecomendacao"
    Me.txRecomendacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
    Me.txRecomendacao.Size = New System.Drawing.Size(432, 196)
    Me.txRecomendacao.TabIndex = 5
    '
    'txQuadrante
    '
    Me.txQuadrante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txQuadrante.Location = New System.Drawing.Point(233, 10)
    Me.txQuadrante.Name = "txQuadrante"
    Me.txQuadrante.Size = New System.Drawing.Size(37, 20)
    Me.txQuadrante.TabIndex = 0
    '
    'txDescricao
    '
    Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txDescricao.Location = New System.Drawing.Point(8, 93)
    Me.txDescricao.MaxLength = 1500
    Me.txDescricao.Multiline = True
    Me.txDescricao.Name = "txDescricao"
    Me.txDescricao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
    Me.txDescricao.Size = New System.Drawing.Size(433, 59)
    Me.txDescricao.TabIndex = 4
    '
    'txDenominacao
    '
    Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txDenominacao.Location = New System.Drawing.Point(8, 52)
    Me.txDenominacao.MaxLength = 70
    Me.txDenominacao.Name = "txDenominacao"
    Me.txDenominacao.Size = New System.Drawing.Size(433, 20)
    Me.txDenominacao.TabIndex = 3
    '
    'txCodTendencia
    '
    Me.txCodTendencia.Enabled = False
    Me.txCodTendencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCodTendencia.Location = New System.Drawing.Point(52, 10)
    Me.txCodTendencia.MaxLength = 5
    Me.txCodTendencia.Name = "txCodTendencia"
    Me.txCodTendencia.Size = New System.Drawing.Size(65, 20)
    Me.txCodTendencia.TabIndex = 7
    Me.txCodTendencia.TabStop = False
    '
    'lblPeriodo
    '
    Me.lblPeriodo.BackColor = System.Drawing.SystemColors.Control
    Me.lblPeriodo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
    Me.lblPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPeriodo.ForeColor = System.Drawing.SystemColors.Highlight
    Me.lblPeriodo.Location = New System.Drawing.Point(237, 375)
    Me.lblPeriodo.Name = "lblPeriodo"
    Me.lblPeriodo.Size = New System.Drawing.Size(122, 18)
    Me.lblPeriodo.TabIndex = 19
    Me.lblPeriodo.Text = "Edicao"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.SystemColors.Control
    Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(5, 157)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(88, 13)
    Me.Label4.TabIndex = 18
    Me.Label4.Text = "Recomendações"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(122, 13)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(108, 13)
    Me.Label3.TabIndex = 17
    Me.Label3.Text = "Quadrante associado"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(5, 36)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(73, 13)
    Me.Label2.TabIndex = 16
    Me.Label2.Text = "Denominação"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(5, 77)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(55, 13)
    Me.Label1.TabIndex = 15
    Me.Label1.Text = "Descrição"
    '
    'Label0
    '
    Me.Label0.AutoSize = True
    Me.Label0.BackColor = System.Drawing.SystemColors.Control
    Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label0.Location = New System.Drawing.Point(9, 13)
    Me.Label0.Name = "Label0"
    Me.Label0.Size = New System.Drawing.Size(40, 13)
    Me.Label0.TabIndex = 14
    Me.Label0.Text = "Código"
    '
    'f77CadTendencia
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedBorder
    Me.ClientSize = New System.Drawing.Size(474, 536)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.picTitulo)
    Me.Controls.Add(Me.SSTab1)
    Me.HelpContextID = 180103000
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(0, 4)
    Me.MaxButton = False
    Me.MDIChild = True
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f77CadTendencia"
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
    Me.Frame1.ResumeLayout(False)
    Me.Frame1.PerformLayout()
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
  Public WithEvents Frame1 As VBLibrary.VB6Frame
  Public WithEvents txNotaMax As VBLibrary.VB6TextBox
  Public WithEvents txNotaMin As VBLibrary.VB6TextBox
  Public WithEvents Label6 As VBLibrary.VB6Label
  Public WithEvents Label5 As VBLibrary.VB6Label
  Public WithEvents cmdEdita As VBLibrary.VB6CommandButton
  Public WithEvents txRecomendacao As VBLibrary.VB6TextBox
  Public WithEvents txQuadrante As VBLibrary.VB6TextBox
  Public WithEvents txDescricao As VBLibrary.VB6TextBox
  Public WithEvents txDenominacao As VBLibrary.VB6TextBox
  Public WithEvents txCodTendencia As VBLibrary.VB6TextBox
  Public WithEvents lblPeriodo As VBLibrary.VB6Label
  Public WithEvents Label4 As VBLibrary.VB6Label
  Public WithEvents Label3 As VBLibrary.VB6Label
  Public WithEvents Label2 As VBLibrary.VB6Label
  Public WithEvents Label1 As VBLibrary.VB6Label
  Public WithEvents Label0 As VBLibrary.VB6Label
End Class
