<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F77CadTendenciaAval
#Region "Windows Form Designer generated code "
 <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
   MyBase.New()
   InitializeComponents()
 End Sub

 <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
   Me.ObjectIsInitializing = True
   InitializeComponent()
   Me.ObjectIsInitializing = False
 End Sub

 <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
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

 Public WithEvents txtCodGrupo As VBLibrary.VB6TextBox
 Public WithEvents picTitulo As VBLibrary.VB6PictureBox
 Public WithEvents lblTitulo As VBLibrary.VB6Label
 Public WithEvents lblSubtitulo As VBLibrary.VB6Label
 Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
 Public WithEvents SSTab1 As VBLibrary.VB6SSTab
 Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
 Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
 Public WithEvents Label2 As VBLibrary.VB6Label
 Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
 Public WithEvents Label1 As VBLibrary.VB6Label
 Public WithEvents Label0 As VBLibrary.VB6Label
 Public WithEvents Label4 As VBLibrary.VB6Label
 Public WithEvents txtDescricao As VBLibrary.VB6TextBox
 Public WithEvents txtCodigo As VBLibrary.VB6TextBox
 Public WithEvents txtRecomendacao As VBLibrary.VB6TextBox
 Public WithEvents Label3 As VBLibrary.VB6Label
 Public WithEvents lblGrupoDenominacao As VBLibrary.VB6Label
 'NOTE: The following procedure is required by the Windows Form Designer
 'It can be modified using the Windows Form Designer.
 'Do not modify it using the code editor.
 <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
  Me.components = New System.ComponentModel.Container
  Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F77CadTendenciaAval))
  Me.txtCodGrupo = New VBLibrary.VB6TextBox
  Me.picTitulo = New VBLibrary.VB6PictureBox
  Me.lblTitulo = New VBLibrary.VB6Label
  Me.lblSubtitulo = New VBLibrary.VB6Label
  Me.CRTBAR1 = New CRToolBar80.CRTBAR
  Me.SSTab1 = New VBLibrary.VB6SSTab
  Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
  Me.grGrid = New VBLibrary.VB6MSFlexGrid
  Me.Label2 = New VBLibrary.VB6Label
  Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
  Me.Label1 = New VBLibrary.VB6Label
  Me.Label0 = New VBLibrary.VB6Label
  Me.Label4 = New VBLibrary.VB6Label
  Me.txtDescricao = New VBLibrary.VB6TextBox
  Me.txtCodigo = New VBLibrary.VB6TextBox
  Me.txtRecomendacao = New VBLibrary.VB6TextBox
  Me.Label3 = New VBLibrary.VB6Label
  Me.lblGrupoDenominacao = New VBLibrary.VB6Label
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
  'txtCodGrupo
  '
  Me.txtCodGrupo.Enabled = False
  Me.txtCodGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txtCodGrupo.Location = New System.Drawing.Point(47, 96)
  Me.txtCodGrupo.MaxLength = 5
  Me.txtCodGrupo.Name = "txtCodGrupo"
  Me.txtCodGrupo.Size = New System.Drawing.Size(65, 20)
  Me.txtCodGrupo.TabIndex = 7
  Me.txtCodGrupo.TabStop = False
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
  Me.picTitulo.Size = New System.Drawing.Size(548, 49)
  Me.picTitulo.TabIndex = 0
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
  Me.lblTitulo.Size = New System.Drawing.Size(151, 13)
  Me.lblTitulo.TabIndex = 5
  Me.lblTitulo.Text = "Tendências de Avaliação"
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
  Me.lblSubtitulo.Size = New System.Drawing.Size(242, 13)
  Me.lblSubtitulo.TabIndex = 4
  Me.lblSubtitulo.Text = "Cadastro das Tendências de Avaliação das notas"
  '
  'CRTBAR1
  '
  Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
  Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
  Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
  Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
  Me.CRTBAR1.Name = "CRTBAR1"
  Me.CRTBAR1.Size = New System.Drawing.Size(548, 39)
  Me.CRTBAR1.TabIndex = 6
  '
  'SSTab1
  '
  Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
  Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
  Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
  Me.SSTab1.Location = New System.Drawing.Point(8, 122)
  Me.SSTab1.Multiline = True
  Me.SSTab1.Name = "SSTab1"
  Me.SSTab1.SelectedIndex = 0
  Me.SSTab1.ShowToolTips = True
  Me.SSTab1.Size = New System.Drawing.Size(536, 246)
  Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
  Me.SSTab1.Tab = 0
  Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
  Me.SSTab1.TabIndex = 8
  Me.SSTab1.TabMaxWidth = 0
  '
  'SSTab1_TabPage0
  '
  Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
  Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
  Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
  Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
  Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
  Me.SSTab1_TabPage0.Size = New System.Drawing.Size(528, 218)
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
  Me.grGrid.GridLineWidth = CShort(0)
  Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
  Me.grGrid.Location = New System.Drawing.Point(7, 7)
  Me.grGrid.Name = "grGrid"
  Me.grGrid.Redraw = False
  Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
  Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
  Me.grGrid.Size = New System.Drawing.Size(517, 205)
  Me.grGrid.TabIndex = 9
  '
  'Label2
  '
  Me.Label2.AutoSize = True
  Me.Label2.BackColor = System.Drawing.SystemColors.Control
  Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
  Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label2.Location = New System.Drawing.Point(8, 88)
  Me.Label2.Name = "Label2"
  Me.Label2.Size = New System.Drawing.Size(61, 13)
  Me.Label2.TabIndex = 12
  Me.Label2.Text = "CodPessoa"
  '
  'SSTab1_TabPage1
  '
  Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
  Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
  Me.SSTab1_TabPage1.Controls.Add(Me.Label0)
  Me.SSTab1_TabPage1.Controls.Add(Me.Label4)
  Me.SSTab1_TabPage1.Controls.Add(Me.txtDescricao)
  Me.SSTab1_TabPage1.Controls.Add(Me.txtCodigo)
  Me.SSTab1_TabPage1.Controls.Add(Me.txtRecomendacao)
  Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
  Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
  Me.SSTab1_TabPage1.Size = New System.Drawing.Size(528, 218)
  Me.SSTab1_TabPage1.TabIndex = 1
  Me.SSTab1_TabPage1.Text = "Edição"
  '
  'Label1
  '
  Me.Label1.AutoSize = True
  Me.Label1.BackColor = System.Drawing.SystemColors.Control
  Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
  Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label1.Location = New System.Drawing.Point(5, 49)
  Me.Label1.Name = "Label1"
  Me.Label1.Size = New System.Drawing.Size(55, 13)
  Me.Label1.TabIndex = 10
  Me.Label1.Text = "Descrição"
  '
  'Label0
  '
  Me.Label0.AutoSize = True
  Me.Label0.BackColor = System.Drawing.SystemColors.Control
  Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
  Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label0.Location = New System.Drawing.Point(5, 6)
  Me.Label0.Name = "Label0"
  Me.Label0.Size = New System.Drawing.Size(40, 13)
  Me.Label0.TabIndex = 11
  Me.Label0.Text = "Código"
  '
  'Label4
  '
  Me.Label4.AutoSize = True
  Me.Label4.BackColor = System.Drawing.SystemColors.Control
  Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
  Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label4.Location = New System.Drawing.Point(5, 91)
  Me.Label4.Name = "Label4"
  Me.Label4.Size = New System.Drawing.Size(83, 13)
  Me.Label4.TabIndex = 15
  Me.Label4.Text = "Recomendação"
  '
  'txtDescricao
  '
  Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txtDescricao.Location = New System.Drawing.Point(8, 66)
  Me.txtDescricao.MaxLength = 50
  Me.txtDescricao.Name = "txtDescricao"
  Me.txtDescricao.Size = New System.Drawing.Size(510, 20)
  Me.txtDescricao.TabIndex = 2
  Me.txtDescricao.TabStop = False
  '
  'txtCodigo
  '
  Me.txtCodigo.Enabled = False
  Me.txtCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txtCodigo.Location = New System.Drawing.Point(8, 23)
  Me.txtCodigo.MaxLength = 5
  Me.txtCodigo.Name = "txtCodigo"
  Me.txtCodigo.Size = New System.Drawing.Size(65, 20)
  Me.txtCodigo.TabIndex = 1
  Me.txtCodigo.TabStop = False
  '
  'txtRecomendacao
  '
  Me.txtRecomendacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txtRecomendacao.Location = New System.Drawing.Point(8, 108)
  Me.txtRecomendacao.MaxLength = 1500
  Me.txtRecomendacao.Multiline = True
  Me.txtRecomendacao.Name = "txtRecomendacao"
  Me.txtRecomendacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
  Me.txtRecomendacao.Size = New System.Drawing.Size(510, 99)
  Me.txtRecomendacao.TabIndex = 3
  Me.txtRecomendacao.TabStop = False
  '
  'Label3
  '
  Me.Label3.AutoSize = True
  Me.Label3.BackColor = System.Drawing.SystemColors.Control
  Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
  Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label3.Location = New System.Drawing.Point(8, 99)
  Me.Label3.Name = "Label3"
  Me.Label3.Size = New System.Drawing.Size(36, 13)
  Me.Label3.TabIndex = 14
  Me.Label3.Text = "Grupo"
  '
  'lblGrupoDenominacao
  '
  Me.lblGrupoDenominacao.BackColor = System.Drawing.SystemColors.Control
  Me.lblGrupoDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.lblGrupoDenominacao.ForeColor = System.Drawing.Color.Blue
  Me.lblGrupoDenominacao.Location = New System.Drawing.Point(116, 98)
  Me.lblGrupoDenominacao.Name = "lblGrupoDenominacao"
  Me.lblGrupoDenominacao.Size = New System.Drawing.Size(424, 13)
  Me.lblGrupoDenominacao.TabIndex = 13
  Me.lblGrupoDenominacao.Text = "Label4"
  '
  'F77CadTendenciaAval
  '
  Me.AutoSize = True
  Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
  Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
  Me.ClientSize = New System.Drawing.Size(548, 372)
  Me.Controls.Add(Me.CRTBAR1)
  Me.Controls.Add(Me.picTitulo)
  Me.Controls.Add(Me.txtCodGrupo)
  Me.Controls.Add(Me.SSTab1)
  Me.Controls.Add(Me.Label3)
  Me.Controls.Add(Me.lblGrupoDenominacao)
  Me.HelpContextID = 180201010
  Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
  Me.Location = New System.Drawing.Point(0, 4)
  Me.MaxButton = False
  Me.MDIChild = True
  Me.MinButton = False
  Me.MinimizeBox = False
  Me.Name = "F77CadTendenciaAval"
  Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
  Me.Text = "Avaliação"
  CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
  Me.picTitulo.ResumeLayout(False)
  Me.picTitulo.PerformLayout()
  CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
  CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
  Me.SSTab1.ResumeLayout(False)
  Me.SSTab1_TabPage0.ResumeLayout(False)
  Me.SSTab1_TabPage0.PerformLayout()
  CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
  Me.SSTab1_TabPage1.ResumeLayout(False)
  Me.SSTab1_TabPage1.PerformLayout()
  Me.ResumeLayout(False)
  Me.PerformLayout()

 End Sub
#End Region
End Class
