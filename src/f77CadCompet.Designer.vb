Imports VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadCompet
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadCompet))
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grGrid = New VBLibrary.VB6MSFlexGrid()
        Me.cmdItens = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.txEdicao = New VBLibrary.VB6TextBox()
        Me.chkExibePortal = New VBLibrary.VB6CheckBox()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.cmdPL = New VBLibrary.VB6CommandButton()
        Me.txCodGrupoEscalas = New VBLibrary.VB6TextBox()
        Me.txCodCompetencia = New VBLibrary.VB6TextBox()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.txDenominacao = New VBLibrary.VB6TextBox()
        Me.lblEdicao = New VBLibrary.VB6Label()
        Me.lblNotasMeta = New VBLibrary.VB6Label()
        Me.lblVincColabEsp = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblGrupoEscalas = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label0 = New VBLibrary.VB6Label()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.Control
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(445, 49)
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
        Me.lblTitulo.Size = New System.Drawing.Size(126, 13)
        Me.lblTitulo.TabIndex = 8
        Me.lblTitulo.Text = "Competências/Metas"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(343, 13)
        Me.lblSubtitulo.TabIndex = 7
        Me.lblSubtitulo.Text = "Permite cadastrar as Competências, Metas e Potencial de Crescimento."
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
        Me.CRTBAR1.TabIndex = 7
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
        Me.SSTab1.Size = New System.Drawing.Size(433, 412)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(1, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 10
        Me.SSTab1.TabMaxWidth = CType(0, Single)
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdItens)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(425, 384)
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
        Me.grGrid.Location = New System.Drawing.Point(8, 8)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(410, 326)
        Me.grGrid.TabIndex = 11
        '
        'cmdItens
        '
        Me.cmdItens.BackColor = System.Drawing.SystemColors.Control
        Me.cmdItens.Enabled = False
        Me.cmdItens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdItens.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdItens.Location = New System.Drawing.Point(296, 340)
        Me.cmdItens.Name = "cmdItens"
        Me.cmdItens.Size = New System.Drawing.Size(123, 21)
        Me.cmdItens.TabIndex = 15
        Me.cmdItens.Text = "Itens de Avaliação"
        Me.cmdItens.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.txEdicao)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkExibePortal)
        Me.SSTab1_TabPage1.Controls.Add(Me.CRMATR1)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPL)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodGrupoEscalas)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodCompetencia)
        Me.SSTab1_TabPage1.Controls.Add(Me.txDescricao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txDenominacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblEdicao)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblNotasMeta)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblVincColabEsp)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblGrupoEscalas)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label0)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(425, 384)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'txEdicao
        '
        Me.txEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEdicao.Location = New System.Drawing.Point(111, 25)
        Me.txEdicao.MaxLength = 10
        Me.txEdicao.Name = "txEdicao"
        Me.txEdicao.Size = New System.Drawing.Size(73, 20)
        Me.txEdicao.TabIndex = 21
        Me.txEdicao.TabStop = False
        '
        'chkExibePortal
        '
        Me.chkExibePortal.BackColor = System.Drawing.SystemColors.Control
        Me.chkExibePortal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExibePortal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExibePortal.Location = New System.Drawing.Point(280, 19)
        Me.chkExibePortal.Name = "chkExibePortal"
        Me.chkExibePortal.Size = New System.Drawing.Size(126, 33)
        Me.chkExibePortal.TabIndex = 5
        Me.chkExibePortal.Text = "Exibe no Portal para seleção de metas"
        Me.chkExibePortal.UseVisualStyleBackColor = False
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(1, 245)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(414, 98)
        Me.CRMATR1.TabIndex = 22
        '
        'cmdPL
        '
        Me.cmdPL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL.Location = New System.Drawing.Point(88, 207)
        Me.cmdPL.Name = "cmdPL"
        Me.cmdPL.Size = New System.Drawing.Size(24, 22)
        Me.cmdPL.TabIndex = 3
        Me.cmdPL.Text = "..."
        Me.cmdPL.UseVisualStyleBackColor = False
        '
        'txCodGrupoEscalas
        '
        Me.txCodGrupoEscalas.Enabled = False
        Me.txCodGrupoEscalas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodGrupoEscalas.Location = New System.Drawing.Point(10, 208)
        Me.txCodGrupoEscalas.MaxLength = 8
        Me.txCodGrupoEscalas.Name = "txCodGrupoEscalas"
        Me.txCodGrupoEscalas.Size = New System.Drawing.Size(73, 20)
        Me.txCodGrupoEscalas.TabIndex = 16
        Me.txCodGrupoEscalas.TabStop = False
        '
        'txCodCompetencia
        '
        Me.txCodCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCompetencia.Location = New System.Drawing.Point(8, 25)
        Me.txCodCompetencia.MaxLength = 8
        Me.txCodCompetencia.Name = "txCodCompetencia"
        Me.txCodCompetencia.Size = New System.Drawing.Size(89, 20)
        Me.txCodCompetencia.TabIndex = 0
        Me.txCodCompetencia.TabStop = False
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(8, 100)
        Me.txDescricao.MaxLength = 1500
        Me.txDescricao.Multiline = True
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescricao.Size = New System.Drawing.Size(402, 83)
        Me.txDescricao.TabIndex = 2
        '
        'txDenominacao
        '
        Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenominacao.Location = New System.Drawing.Point(8, 62)
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.Size = New System.Drawing.Size(402, 20)
        Me.txDenominacao.TabIndex = 1
        '
        'lblEdicao
        '
        Me.lblEdicao.AutoSize = True
        Me.lblEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.lblEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEdicao.Location = New System.Drawing.Point(109, 8)
        Me.lblEdicao.Name = "lblEdicao"
        Me.lblEdicao.Size = New System.Drawing.Size(40, 13)
        Me.lblEdicao.TabIndex = 22
        Me.lblEdicao.Text = "Edição"
        '
        'lblNotasMeta
        '
        Me.lblNotasMeta.BackColor = System.Drawing.SystemColors.Control
        Me.lblNotasMeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotasMeta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNotasMeta.Location = New System.Drawing.Point(8, 342)
        Me.lblNotasMeta.Name = "lblNotasMeta"
        Me.lblNotasMeta.Size = New System.Drawing.Size(413, 41)
        Me.lblNotasMeta.TabIndex = 20
        Me.lblNotasMeta.Text = "* Para utilizar a vinculação do colaborador é necessário ativar a Exibição no Por" & _
    "tal.   Uma meta já cadastrada não pode ser alterada entre os tipos individuais e or" & _
    "ganizacionais."
        '
        'lblVincColabEsp
        '
        Me.lblVincColabEsp.AutoSize = True
        Me.lblVincColabEsp.BackColor = System.Drawing.SystemColors.Control
        Me.lblVincColabEsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVincColabEsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVincColabEsp.Location = New System.Drawing.Point(8, 234)
        Me.lblVincColabEsp.Name = "lblVincColabEsp"
        Me.lblVincColabEsp.Size = New System.Drawing.Size(159, 13)
        Me.lblVincColabEsp.TabIndex = 19
        Me.lblVincColabEsp.Text = "Vincula Colaborador Específico:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Grupo de Escala"
        '
        'lblGrupoEscalas
        '
        Me.lblGrupoEscalas.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupoEscalas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupoEscalas.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupoEscalas.Location = New System.Drawing.Point(115, 210)
        Me.lblGrupoEscalas.Name = "lblGrupoEscalas"
        Me.lblGrupoEscalas.Size = New System.Drawing.Size(289, 17)
        Me.lblGrupoEscalas.TabIndex = 17
        Me.lblGrupoEscalas.Text = "lblGrupoEscalas"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Descrição"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Denominação"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(6, 8)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(40, 13)
        Me.Label0.TabIndex = 12
        Me.Label0.Text = "Código"
        '
        'f77CadCompet
        '
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(445, 510)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.picTitulo)
        Me.HelpContextID = 180101000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadCompet"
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
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents cmdItens As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txEdicao As VBLibrary.VB6TextBox
    Public WithEvents chkExibePortal As VBLibrary.VB6CheckBox
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents cmdPL As VBLibrary.VB6CommandButton
    Public WithEvents txCodGrupoEscalas As VBLibrary.VB6TextBox
    Public WithEvents txCodCompetencia As VBLibrary.VB6TextBox
    Public WithEvents txDescricao As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents lblEdicao As VBLibrary.VB6Label
    Public WithEvents lblNotasMeta As VBLibrary.VB6Label
    Public WithEvents lblVincColabEsp As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblGrupoEscalas As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label
End Class
