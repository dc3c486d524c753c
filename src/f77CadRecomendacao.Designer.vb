<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadRecomendacao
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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optPeriodo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optPeriodo_002, optPeriodo_001, optPeriodo_000})
        Me.ObjectIsInitializing = False
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public optPeriodo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadRecomendacao))
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.txDescricao = New VBLibrary.VB6TextBox
        Me.frProcesso = New VBLibrary.VB6Frame
        Me.optPeriodo_002 = New VBLibrary.VB6OptionButton
        Me.optPeriodo_001 = New VBLibrary.VB6OptionButton
        Me.optPeriodo_000 = New VBLibrary.VB6OptionButton
        Me.lblRecomendacao = New VBLibrary.VB6Label
        Me.txCodTendencia = New VBLibrary.VB6TextBox
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblSubtitulo = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label4 = New VBLibrary.VB6Label
        Me.lblTendencia = New VBLibrary.VB6Label
        Me.frEdicao.SuspendLayout()
        Me.frProcesso.SuspendLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txDescricao)
        Me.frEdicao.Controls.Add(Me.frProcesso)
        Me.frEdicao.Controls.Add(Me.lblRecomendacao)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(8, 128)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(413, 213)
        Me.frEdicao.TabIndex = 7
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<...>"
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(8, 88)
        Me.txDescricao.MaxLength = 1500
        Me.txDescricao.Multiline = True
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescricao.Size = New System.Drawing.Size(394, 111)
        Me.txDescricao.TabIndex = 13
        Me.txDescricao.TabStop = False
        '
        'frProcesso
        '
        Me.frProcesso.BackColor = System.Drawing.SystemColors.Control
        Me.frProcesso.Controls.Add(Me.optPeriodo_002)
        Me.frProcesso.Controls.Add(Me.optPeriodo_001)
        Me.frProcesso.Controls.Add(Me.optPeriodo_000)
        Me.frProcesso.Enabled = False
        Me.frProcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frProcesso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frProcesso.Location = New System.Drawing.Point(8, 20)
        Me.frProcesso.Name = "frProcesso"
        Me.frProcesso.Size = New System.Drawing.Size(394, 45)
        Me.frProcesso.TabIndex = 8
        Me.frProcesso.TabStop = False
        Me.frProcesso.Text = "Processo"
        '
        'optPeriodo_002
        '
        Me.optPeriodo_002.BackColor = System.Drawing.SystemColors.Control
        Me.optPeriodo_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPeriodo_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPeriodo_002.Location = New System.Drawing.Point(259, 16)
        Me.optPeriodo_002.Name = "optPeriodo_002"
        Me.optPeriodo_002.Size = New System.Drawing.Size(67, 17)
        Me.optPeriodo_002.TabIndex = 11
        Me.optPeriodo_002.TabStop = True
        Me.optPeriodo_002.Text = "Anual"
        Me.optPeriodo_002.UseVisualStyleBackColor = False
        '
        'optPeriodo_001
        '
        Me.optPeriodo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optPeriodo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPeriodo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPeriodo_001.Location = New System.Drawing.Point(173, 16)
        Me.optPeriodo_001.Name = "optPeriodo_001"
        Me.optPeriodo_001.Size = New System.Drawing.Size(79, 17)
        Me.optPeriodo_001.TabIndex = 10
        Me.optPeriodo_001.TabStop = True
        Me.optPeriodo_001.Text = "Semestral"
        Me.optPeriodo_001.UseVisualStyleBackColor = False
        '
        'optPeriodo_000
        '
        Me.optPeriodo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optPeriodo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPeriodo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPeriodo_000.Location = New System.Drawing.Point(12, 16)
        Me.optPeriodo_000.Name = "optPeriodo_000"
        Me.optPeriodo_000.Size = New System.Drawing.Size(154, 17)
        Me.optPeriodo_000.TabIndex = 9
        Me.optPeriodo_000.TabStop = True
        Me.optPeriodo_000.Text = "Experiência ( < 90 dias)"
        Me.optPeriodo_000.UseVisualStyleBackColor = False
        '
        'lblRecomendacao
        '
        Me.lblRecomendacao.AutoSize = True
        Me.lblRecomendacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecomendacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblRecomendacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecomendacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecomendacao.Location = New System.Drawing.Point(5, 72)
        Me.lblRecomendacao.Name = "lblRecomendacao"
        Me.lblRecomendacao.Size = New System.Drawing.Size(83, 13)
        Me.lblRecomendacao.TabIndex = 12
        Me.lblRecomendacao.Text = "Recomendação"
        '
        'txCodTendencia
        '
        Me.txCodTendencia.Enabled = False
        Me.txCodTendencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodTendencia.Location = New System.Drawing.Point(72, 96)
        Me.txCodTendencia.MaxLength = 5
        Me.txCodTendencia.Name = "txCodTendencia"
        Me.txCodTendencia.Size = New System.Drawing.Size(65, 20)
        Me.txCodTendencia.TabIndex = 4
        Me.txCodTendencia.TabStop = False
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
        Me.picTitulo.Size = New System.Drawing.Size(432, 49)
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
        Me.lblTitulo.Size = New System.Drawing.Size(101, 13)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Recomendações"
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
        Me.lblSubtitulo.Size = New System.Drawing.Size(254, 13)
        Me.lblSubtitulo.TabIndex = 1
        Me.lblSubtitulo.Text = "Cadastro de Recomendações conforme a tendência"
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
        Me.CRTBAR1.Size = New System.Drawing.Size(432, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(11, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Tendência"
        '
        'lblTendencia
        '
        Me.lblTendencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblTendencia.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblTendencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTendencia.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblTendencia.Location = New System.Drawing.Point(146, 98)
        Me.lblTendencia.Name = "lblTendencia"
        Me.lblTendencia.Size = New System.Drawing.Size(273, 17)
        Me.lblTendencia.TabIndex = 5
        Me.lblTendencia.Text = "Competencia"
        '
        'f77CadRecomendacao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(432, 349)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.txCodTendencia)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTendencia)
        Me.HelpContextID = 180103010
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CadRecomendacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastros"
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frProcesso.ResumeLayout(False)
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txDescricao As VBLibrary.VB6TextBox
    Public WithEvents frProcesso As VBLibrary.VB6Frame
    Public WithEvents optPeriodo_002 As VBLibrary.VB6OptionButton
    Public WithEvents optPeriodo_001 As VBLibrary.VB6OptionButton
    Public WithEvents optPeriodo_000 As VBLibrary.VB6OptionButton
    Public WithEvents lblRecomendacao As VBLibrary.VB6Label
    Public WithEvents txCodTendencia As VBLibrary.VB6TextBox
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblTendencia As VBLibrary.VB6Label
End Class
