<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77TabulacaoGestao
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77TabulacaoGestao))
        Me.chkSupervisor = New VBLibrary.VB6CheckBox
        Me.fraAvaliador = New VBLibrary.VB6Frame
        Me.cmdCadastroAvaliador = New VBLibrary.VB6CommandButton
        Me.txtCodAvaliador = New VBLibrary.VB6TextBox
        Me.lblNomAvaliador = New VBLibrary.VB6Label
        Me.lblAvaliador = New VBLibrary.VB6Label
        Me.cmdCorpo_002 = New VBLibrary.VB6CommandButton
        Me.cmdCorpo_000 = New VBLibrary.VB6CommandButton
        Me.cmdCorpo_001 = New VBLibrary.VB6CommandButton
        Me.txtEdicao = New VBLibrary.VB6TextBox
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblTituloSub = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.Label01 = New VBLibrary.VB6Label
        Me.fraAvaliador.SuspendLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSupervisor
        '
        Me.chkSupervisor.BackColor = System.Drawing.SystemColors.Control
        Me.chkSupervisor.Enabled = False
        Me.chkSupervisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSupervisor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSupervisor.Location = New System.Drawing.Point(8, 216)
        Me.chkSupervisor.Name = "chkSupervisor"
        Me.chkSupervisor.Size = New System.Drawing.Size(205, 17)
        Me.chkSupervisor.TabIndex = 15
        Me.chkSupervisor.Text = "Avaliador (Supervisor Imediato)"
        Me.ToolTip1.SetToolTip(Me.chkSupervisor, "Supervisor Imediato")
        Me.chkSupervisor.UseVisualStyleBackColor = False
        '
        'fraAvaliador
        '
        Me.fraAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.fraAvaliador.Controls.Add(Me.cmdCadastroAvaliador)
        Me.fraAvaliador.Controls.Add(Me.txtCodAvaliador)
        Me.fraAvaliador.Controls.Add(Me.lblNomAvaliador)
        Me.fraAvaliador.Controls.Add(Me.lblAvaliador)
        Me.fraAvaliador.Enabled = False
        Me.fraAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAvaliador.Location = New System.Drawing.Point(7, 240)
        Me.fraAvaliador.Name = "fraAvaliador"
        Me.fraAvaliador.Size = New System.Drawing.Size(510, 53)
        Me.fraAvaliador.TabIndex = 10
        Me.fraAvaliador.TabStop = False
        Me.fraAvaliador.Text = "Avaliador"
        '
        'cmdCadastroAvaliador
        '
        Me.cmdCadastroAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCadastroAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCadastroAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCadastroAvaliador.Location = New System.Drawing.Point(151, 19)
        Me.cmdCadastroAvaliador.Name = "cmdCadastroAvaliador"
        Me.cmdCadastroAvaliador.Size = New System.Drawing.Size(24, 22)
        Me.cmdCadastroAvaliador.TabIndex = 12
        Me.cmdCadastroAvaliador.Text = "..."
        Me.cmdCadastroAvaliador.UseVisualStyleBackColor = False
        '
        'txtCodAvaliador
        '
        Me.txtCodAvaliador.Enabled = False
        Me.txtCodAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodAvaliador.Location = New System.Drawing.Point(69, 20)
        Me.txtCodAvaliador.MaxLength = 10
        Me.txtCodAvaliador.Name = "txtCodAvaliador"
        Me.txtCodAvaliador.Size = New System.Drawing.Size(80, 20)
        Me.txtCodAvaliador.TabIndex = 11
        '
        'lblNomAvaliador
        '
        Me.lblNomAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomAvaliador.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomAvaliador.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNomAvaliador.Location = New System.Drawing.Point(177, 24)
        Me.lblNomAvaliador.Name = "lblNomAvaliador"
        Me.lblNomAvaliador.Size = New System.Drawing.Size(327, 13)
        Me.lblNomAvaliador.TabIndex = 14
        Me.lblNomAvaliador.Text = "Nome"
        '
        'lblAvaliador
        '
        Me.lblAvaliador.AutoSize = True
        Me.lblAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.lblAvaliador.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvaliador.Location = New System.Drawing.Point(15, 23)
        Me.lblAvaliador.Name = "lblAvaliador"
        Me.lblAvaliador.Size = New System.Drawing.Size(51, 13)
        Me.lblAvaliador.TabIndex = 13
        Me.lblAvaliador.Text = "Avaliador"
        Me.lblAvaliador.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdCorpo_002
        '
        Me.cmdCorpo_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorpo_002.Enabled = False
        Me.cmdCorpo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCorpo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorpo_002.Location = New System.Drawing.Point(352, 304)
        Me.cmdCorpo_002.Name = "cmdCorpo_002"
        Me.cmdCorpo_002.Size = New System.Drawing.Size(167, 24)
        Me.cmdCorpo_002.TabIndex = 8
        Me.cmdCorpo_002.Text = "Ficha (PDI)"
        Me.cmdCorpo_002.UseVisualStyleBackColor = False
        '
        'cmdCorpo_000
        '
        Me.cmdCorpo_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorpo_000.Enabled = False
        Me.cmdCorpo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCorpo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorpo_000.Location = New System.Drawing.Point(5, 304)
        Me.cmdCorpo_000.Name = "cmdCorpo_000"
        Me.cmdCorpo_000.Size = New System.Drawing.Size(167, 24)
        Me.cmdCorpo_000.TabIndex = 7
        Me.cmdCorpo_000.Text = "Ficha de Metas"
        Me.cmdCorpo_000.UseVisualStyleBackColor = False
        '
        'cmdCorpo_001
        '
        Me.cmdCorpo_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorpo_001.Enabled = False
        Me.cmdCorpo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCorpo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorpo_001.Location = New System.Drawing.Point(178, 304)
        Me.cmdCorpo_001.Name = "cmdCorpo_001"
        Me.cmdCorpo_001.Size = New System.Drawing.Size(167, 24)
        Me.cmdCorpo_001.TabIndex = 6
        Me.cmdCorpo_001.Text = "Ficha de Competências"
        Me.cmdCorpo_001.UseVisualStyleBackColor = False
        '
        'txtEdicao
        '
        Me.txtEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdicao.Location = New System.Drawing.Point(49, 93)
        Me.txtEdicao.MaxLength = 10
        Me.txtEdicao.Name = "txtEdicao"
        Me.txtEdicao.Size = New System.Drawing.Size(80, 20)
        Me.txtEdicao.TabIndex = 0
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
        Me.picTitulo.Size = New System.Drawing.Size(527, 49)
        Me.picTitulo.TabIndex = 1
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
        Me.lblTitulo.Size = New System.Drawing.Size(182, 13)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "Ficha de Tabulação de Gestão"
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
        Me.lblTituloSub.Size = New System.Drawing.Size(195, 13)
        Me.lblTituloSub.TabIndex = 2
        Me.lblTituloSub.Text = "Tabulação da Ficha Modelo de Gestão."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(527, 39)
        Me.CRTBAR1.TabIndex = 4
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(2, 128)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(517, 76)
        Me.CRMATR1.TabIndex = 9
        '
        'Label01
        '
        Me.Label01.AutoSize = True
        Me.Label01.BackColor = System.Drawing.SystemColors.Control
        Me.Label01.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label01.Location = New System.Drawing.Point(6, 96)
        Me.Label01.Name = "Label01"
        Me.Label01.Size = New System.Drawing.Size(40, 13)
        Me.Label01.TabIndex = 5
        Me.Label01.Text = "Edição"
        '
        'f77TabulacaoGestao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(527, 332)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.chkSupervisor)
        Me.Controls.Add(Me.fraAvaliador)
        Me.Controls.Add(Me.cmdCorpo_002)
        Me.Controls.Add(Me.cmdCorpo_000)
        Me.Controls.Add(Me.cmdCorpo_001)
        Me.Controls.Add(Me.txtEdicao)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.Label01)
        Me.HelpContextID = 180201010
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77TabulacaoGestao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        Me.fraAvaliador.ResumeLayout(False)
        Me.fraAvaliador.PerformLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents chkSupervisor As Global.VBLibrary.VB6CheckBox
    Public WithEvents fraAvaliador As Global.VBLibrary.VB6Frame
    Public WithEvents cmdCadastroAvaliador As Global.VBLibrary.VB6CommandButton
    Public WithEvents txtCodAvaliador As Global.VBLibrary.VB6TextBox
    Public WithEvents lblNomAvaliador As Global.VBLibrary.VB6Label
    Public WithEvents lblAvaliador As Global.VBLibrary.VB6Label
    Public WithEvents cmdCorpo_002 As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdCorpo_000 As Global.VBLibrary.VB6CommandButton
    Public WithEvents cmdCorpo_001 As Global.VBLibrary.VB6CommandButton
    Public WithEvents txtEdicao As Global.VBLibrary.VB6TextBox
    Public WithEvents picTitulo As Global.VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As Global.VBLibrary.VB6Label
    Public WithEvents lblTituloSub As Global.VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents Label01 As Global.VBLibrary.VB6Label
End Class
