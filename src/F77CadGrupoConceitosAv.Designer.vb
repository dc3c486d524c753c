<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F77CadGrupoConceitosAv
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab

    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdConceitos As VBLibrary.VB6CommandButton
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label2 As VBLibrary.VB6Label

    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents chkDesativado As VBLibrary.VB6CheckBox
    Public WithEvents txtDescricao As VBLibrary.VB6TextBox
    Public WithEvents txtCodGrupo As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F77CadGrupoConceitosAv))
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.cmdConceitos = New VBLibrary.VB6CommandButton()
        Me.grGrid = New VBLibrary.VB6MSFlexGrid()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkDesativado = New VBLibrary.VB6CheckBox()
        Me.txtDescricao = New VBLibrary.VB6TextBox()
        Me.txtCodGrupo = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label0 = New VBLibrary.VB6Label()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(484, 39)
        Me.CRTBAR1.TabIndex = 10
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(484, 49)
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
        Me.lblTitulo.Size = New System.Drawing.Size(275, 13)
        Me.lblTitulo.TabIndex = 4
        Me.lblTitulo.Text = "Cadastro de Grupos de Conceitos de Avaliação"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(265, 13)
        Me.lblSubtitulo.TabIndex = 3
        Me.lblSubtitulo.Text = "Cadastro de Grupos Conceitos de Avaliação das notas"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(472, 220)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 5
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdConceitos)
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrid)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(464, 192)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Cadastro"
        '
        'cmdConceitos
        '
        Me.cmdConceitos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConceitos.Enabled = False
        Me.cmdConceitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConceitos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConceitos.Location = New System.Drawing.Point(352, 165)
        Me.cmdConceitos.Name = "cmdConceitos"
        Me.cmdConceitos.Size = New System.Drawing.Size(106, 22)
        Me.cmdConceitos.TabIndex = 11
        Me.cmdConceitos.Text = "&Conceitos"
        Me.cmdConceitos.UseVisualStyleBackColor = False
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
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
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(453, 157)
        Me.grGrid.TabIndex = 6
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
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "CodPessoa"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.chkDesativado)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtDescricao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txtCodGrupo)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label0)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(464, 192)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'chkDesativado
        '
        Me.chkDesativado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesativado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesativado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesativado.Location = New System.Drawing.Point(8, 92)
        Me.chkDesativado.Name = "chkDesativado"
        Me.chkDesativado.Size = New System.Drawing.Size(105, 17)
        Me.chkDesativado.TabIndex = 12
        Me.chkDesativado.Text = "&Desativado"
        Me.chkDesativado.UseVisualStyleBackColor = False
        '
        'txtDescricao
        '
        Me.txtDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricao.Location = New System.Drawing.Point(8, 66)
        Me.txtDescricao.MaxLength = 50
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(438, 20)
        Me.txtDescricao.TabIndex = 1
        Me.txtDescricao.TabStop = False
        '
        'txtCodGrupo
        '
        Me.txtCodGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodGrupo.Location = New System.Drawing.Point(8, 28)
        Me.txtCodGrupo.MaxLength = 8
        Me.txtCodGrupo.Name = "txtCodGrupo"
        Me.txtCodGrupo.Size = New System.Drawing.Size(121, 20)
        Me.txtCodGrupo.TabIndex = 0
        Me.txtCodGrupo.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Descrição"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(6, 12)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(61, 13)
        Me.Label0.TabIndex = 8
        Me.Label0.Text = "Cód. Grupo"
        '
        'F77CadGrupoConceitosAv
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(484, 321)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 180104000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "F77CadGrupoConceitosAv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastros"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
