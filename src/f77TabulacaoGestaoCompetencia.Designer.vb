<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77TabulacaoGestaoCompetencia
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

    Public WithEvents chkSupervisor As VBLibrary.VB6CheckBox
    Public WithEvents fraAvaliador As VBLibrary.VB6Frame
    Public WithEvents cmdCadastroAvaliador As VBLibrary.VB6CommandButton
    Public WithEvents txtCodAvaliador As VBLibrary.VB6TextBox
    Public WithEvents lblNomAvaliador As VBLibrary.VB6Label
    Public WithEvents lblAvaliador As VBLibrary.VB6Label
    Public WithEvents txtNroMatrExterno As VBLibrary.VB6TextBox
    Public WithEvents chkExcluiTabulacao As VBLibrary.VB6CheckBox
    Public WithEvents fraNotas As VBLibrary.VB6Frame
    Public WithEvents cmdComentarios As VBLibrary.VB6CommandButton
    Public WithEvents txtNotaAnual As VBLibrary.VB6TextBox
    Public WithEvents txtNotaSemestral As VBLibrary.VB6TextBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents txtEdicao As VBLibrary.VB6TextBox
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblTituloSub As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblNome As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label

  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77TabulacaoGestaoCompetencia))
        Me.chkSupervisor = New VBLibrary.VB6CheckBox
        Me.fraAvaliador = New VBLibrary.VB6Frame
        Me.cmdCadastroAvaliador = New VBLibrary.VB6CommandButton
        Me.txtCodAvaliador = New VBLibrary.VB6TextBox
        Me.lblNomAvaliador = New VBLibrary.VB6Label
        Me.lblAvaliador = New VBLibrary.VB6Label
        Me.txtNroMatrExterno = New VBLibrary.VB6TextBox
        Me.chkExcluiTabulacao = New VBLibrary.VB6CheckBox
        Me.fraNotas = New VBLibrary.VB6Frame
        Me.cmdComentarios = New VBLibrary.VB6CommandButton
        Me.txtNotaAnual = New VBLibrary.VB6TextBox
        Me.txtNotaSemestral = New VBLibrary.VB6TextBox
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.txtEdicao = New VBLibrary.VB6TextBox
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblTituloSub = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.Label4 = New VBLibrary.VB6Label
        Me.lblNome = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.fraAvaliador.SuspendLayout()
        Me.fraNotas.SuspendLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.chkSupervisor.BackColor = System.Drawing.SystemColors.Control
        Me.chkSupervisor.Enabled = False
        Me.chkSupervisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSupervisor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSupervisor.Location = New System.Drawing.Point(5, 96)
        Me.chkSupervisor.Name = "chkSupervisor"
        Me.chkSupervisor.Size = New System.Drawing.Size(210, 17)
        Me.chkSupervisor.TabIndex = 1
        Me.chkSupervisor.Text = "Avaliador (Supervisor Imediato)"
        Me.ToolTip1.SetToolTip(Me.chkSupervisor, "Supervisor Imediato")
        Me.chkSupervisor.UseVisualStyleBackColor = False
        Me.fraAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.fraAvaliador.Controls.Add(Me.cmdCadastroAvaliador)
        Me.fraAvaliador.Controls.Add(Me.txtCodAvaliador)
        Me.fraAvaliador.Controls.Add(Me.lblNomAvaliador)
        Me.fraAvaliador.Controls.Add(Me.lblAvaliador)
        Me.fraAvaliador.Enabled = False
        Me.fraAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAvaliador.Location = New System.Drawing.Point(5, 121)
        Me.fraAvaliador.Name = "fraAvaliador"
        Me.fraAvaliador.Size = New System.Drawing.Size(417, 53)
        Me.fraAvaliador.TabIndex = 19
        Me.fraAvaliador.TabStop = False
        Me.fraAvaliador.Text = "Avaliador"
        Me.cmdCadastroAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCadastroAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCadastroAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCadastroAvaliador.Location = New System.Drawing.Point(151, 19)
        Me.cmdCadastroAvaliador.Name = "cmdCadastroAvaliador"
        Me.cmdCadastroAvaliador.Size = New System.Drawing.Size(24, 22)
        Me.cmdCadastroAvaliador.TabIndex = 3
        Me.cmdCadastroAvaliador.Text = "..."
        Me.cmdCadastroAvaliador.UseVisualStyleBackColor = False
        Me.txtCodAvaliador.Enabled = False
        Me.txtCodAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodAvaliador.Location = New System.Drawing.Point(69, 20)
        Me.txtCodAvaliador.MaxLength = 10
        Me.txtCodAvaliador.Name = "txtCodAvaliador"
        Me.txtCodAvaliador.Size = New System.Drawing.Size(80, 20)
        Me.txtCodAvaliador.TabIndex = 2
        Me.lblNomAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomAvaliador.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblNomAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomAvaliador.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNomAvaliador.Location = New System.Drawing.Point(177, 24)
        Me.lblNomAvaliador.Name = "lblNomAvaliador"
        Me.lblNomAvaliador.Size = New System.Drawing.Size(234, 13)
        Me.lblNomAvaliador.TabIndex = 21
        Me.lblNomAvaliador.Text = "Nome"
        Me.lblAvaliador.AutoSize = True
        Me.lblAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.lblAvaliador.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvaliador.Location = New System.Drawing.Point(16, 24)
        Me.lblAvaliador.Name = "lblAvaliador"
        Me.lblAvaliador.Size = New System.Drawing.Size(51, 13)
        Me.lblAvaliador.TabIndex = 20
        Me.lblAvaliador.Text = "Avaliador"
        Me.lblAvaliador.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.txtNroMatrExterno.Enabled = False
        Me.txtNroMatrExterno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroMatrExterno.Location = New System.Drawing.Point(71, 218)
        Me.txtNroMatrExterno.MaxLength = 10
        Me.txtNroMatrExterno.Name = "txtNroMatrExterno"
        Me.txtNroMatrExterno.Size = New System.Drawing.Size(80, 20)
        Me.txtNroMatrExterno.TabIndex = 5
        Me.chkExcluiTabulacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkExcluiTabulacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcluiTabulacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExcluiTabulacao.Location = New System.Drawing.Point(6, 256)
        Me.chkExcluiTabulacao.Name = "chkExcluiTabulacao"
        Me.chkExcluiTabulacao.Size = New System.Drawing.Size(414, 17)
        Me.chkExcluiTabulacao.TabIndex = 6
        Me.chkExcluiTabulacao.Text = "Habilita a exclusão da tabulação de toda a Ficha Modelo de Gestão"
        Me.chkExcluiTabulacao.UseVisualStyleBackColor = False
        Me.fraNotas.BackColor = System.Drawing.SystemColors.Control
        Me.fraNotas.Controls.Add(Me.cmdComentarios)
        Me.fraNotas.Controls.Add(Me.txtNotaAnual)
        Me.fraNotas.Controls.Add(Me.txtNotaSemestral)
        Me.fraNotas.Controls.Add(Me.Label6)
        Me.fraNotas.Controls.Add(Me.Label5)
        Me.fraNotas.Enabled = False
        Me.fraNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNotas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNotas.Location = New System.Drawing.Point(5, 520)
        Me.fraNotas.Name = "fraNotas"
        Me.fraNotas.Size = New System.Drawing.Size(417, 81)
        Me.fraNotas.TabIndex = 14
        Me.fraNotas.TabStop = False
        Me.fraNotas.Text = "Edita Notas"
        Me.cmdComentarios.BackColor = System.Drawing.SystemColors.Control
        Me.cmdComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComentarios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdComentarios.Location = New System.Drawing.Point(305, 48)
        Me.cmdComentarios.Name = "cmdComentarios"
        Me.cmdComentarios.Size = New System.Drawing.Size(89, 24)
        Me.cmdComentarios.TabIndex = 22
        Me.cmdComentarios.Text = "Comentários"
        Me.cmdComentarios.UseVisualStyleBackColor = False
        Me.txtNotaAnual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotaAnual.Location = New System.Drawing.Point(272, 20)
        Me.txtNotaAnual.Name = "txtNotaAnual"
        Me.txtNotaAnual.Size = New System.Drawing.Size(121, 20)
        Me.txtNotaAnual.TabIndex = 9
        Me.txtNotaSemestral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotaSemestral.Location = New System.Drawing.Point(67, 20)
        Me.txtNotaSemestral.Name = "txtNotaSemestral"
        Me.txtNotaSemestral.Size = New System.Drawing.Size(133, 20)
        Me.txtNotaSemestral.TabIndex = 8
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(235, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Anual"
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Semestral"
        Me.txtEdicao.Enabled = False
        Me.txtEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdicao.Location = New System.Drawing.Point(71, 188)
        Me.txtEdicao.MaxLength = 10
        Me.txtEdicao.Name = "txtEdicao"
        Me.txtEdicao.Size = New System.Drawing.Size(80, 20)
        Me.txtEdicao.TabIndex = 4
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblTituloSub)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(427, 49)
        Me.picTitulo.TabIndex = 10
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(273, 13)
        Me.lblTitulo.TabIndex = 12
        Me.lblTitulo.Text = "Ficha de Tabulação de Gestão (Competências)"
        Me.lblTituloSub.AutoSize = True
        Me.lblTituloSub.BackColor = System.Drawing.SystemColors.Control
        Me.lblTituloSub.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblTituloSub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloSub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTituloSub.Location = New System.Drawing.Point(28, 28)
        Me.lblTituloSub.Name = "lblTituloSub"
        Me.lblTituloSub.Size = New System.Drawing.Size(262, 13)
        Me.lblTituloSub.TabIndex = 11
        Me.lblTituloSub.Text = "Notas das Competências da Ficha Modelo de Gestão."
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(427, 39)
        Me.CRTBAR1.TabIndex = 0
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
        Me.grGrid.Location = New System.Drawing.Point(5, 288)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(417, 217)
        Me.grGrid.TabIndex = 7
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(4, 221)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Colaborador"
        Me.lblNome.AutoSize = True
        Me.lblNome.BackColor = System.Drawing.SystemColors.Control
        Me.lblNome.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNome.Location = New System.Drawing.Point(154, 222)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(35, 13)
        Me.lblNome.TabIndex = 17
        Me.lblNome.Text = "Nome"
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(28, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Edição"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(427, 608)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.chkSupervisor)
        Me.Controls.Add(Me.fraAvaliador)
        Me.Controls.Add(Me.txtNroMatrExterno)
        Me.Controls.Add(Me.chkExcluiTabulacao)
        Me.Controls.Add(Me.fraNotas)
        Me.Controls.Add(Me.txtEdicao)
        Me.Controls.Add(Me.grGrid)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 180201010
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77TabulacaoGestaoCompetencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        Me.fraAvaliador.ResumeLayout(False)
        Me.fraAvaliador.PerformLayout()
        Me.fraNotas.ResumeLayout(False)
        Me.fraNotas.PerformLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

  End Sub
#End Region 
End Class
