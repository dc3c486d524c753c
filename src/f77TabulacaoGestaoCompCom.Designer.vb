<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77TabulacaoGestaoCompCom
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77TabulacaoGestaoCompCom))
        Me.fraComentarios_001 = New VBLibrary.VB6Frame()
        Me.txtComentario_002 = New VBLibrary.VB6TextBox()
        Me.txtComentario_003 = New VBLibrary.VB6TextBox()
        Me.lblComentario_003 = New VBLibrary.VB6Label()
        Me.lblComentario_002 = New VBLibrary.VB6Label()
        Me.fraComentarios_000 = New VBLibrary.VB6Frame()
        Me.txtComentario_001 = New VBLibrary.VB6TextBox()
        Me.txtComentario_000 = New VBLibrary.VB6TextBox()
        Me.lblComentario_001 = New VBLibrary.VB6Label()
        Me.lblComentario_000 = New VBLibrary.VB6Label()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblTituloSub = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.fraComentarios_001.SuspendLayout()
        Me.fraComentarios_000.SuspendLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraComentarios_001
        '
        Me.fraComentarios_001.BackColor = System.Drawing.SystemColors.Control
        Me.fraComentarios_001.Controls.Add(Me.txtComentario_002)
        Me.fraComentarios_001.Controls.Add(Me.txtComentario_003)
        Me.fraComentarios_001.Controls.Add(Me.lblComentario_003)
        Me.fraComentarios_001.Controls.Add(Me.lblComentario_002)
        Me.fraComentarios_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraComentarios_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraComentarios_001.Location = New System.Drawing.Point(6, 248)
        Me.fraComentarios_001.Name = "fraComentarios_001"
        Me.fraComentarios_001.Size = New System.Drawing.Size(808, 137)
        Me.fraComentarios_001.TabIndex = 9
        Me.fraComentarios_001.TabStop = False
        Me.fraComentarios_001.Text = "Avaliador"
        '
        'txtComentario_002
        '
        Me.txtComentario_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario_002.Location = New System.Drawing.Point(12, 40)
        Me.txtComentario_002.MaxLength = 250
        Me.txtComentario_002.Name = "txtComentario_002"
        Me.txtComentario_002.Size = New System.Drawing.Size(785, 20)
        Me.txtComentario_002.TabIndex = 11
        '
        'txtComentario_003
        '
        Me.txtComentario_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario_003.Location = New System.Drawing.Point(12, 99)
        Me.txtComentario_003.MaxLength = 250
        Me.txtComentario_003.Name = "txtComentario_003"
        Me.txtComentario_003.Size = New System.Drawing.Size(785, 20)
        Me.txtComentario_003.TabIndex = 10
        '
        'lblComentario_003
        '
        Me.lblComentario_003.AutoSize = True
        Me.lblComentario_003.BackColor = System.Drawing.SystemColors.Control
        Me.lblComentario_003.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComentario_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentario_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComentario_003.Location = New System.Drawing.Point(9, 20)
        Me.lblComentario_003.Name = "lblComentario_003"
        Me.lblComentario_003.Size = New System.Drawing.Size(51, 13)
        Me.lblComentario_003.TabIndex = 13
        Me.lblComentario_003.Text = "Semestre"
        '
        'lblComentario_002
        '
        Me.lblComentario_002.AutoSize = True
        Me.lblComentario_002.BackColor = System.Drawing.SystemColors.Control
        Me.lblComentario_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComentario_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentario_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComentario_002.Location = New System.Drawing.Point(9, 80)
        Me.lblComentario_002.Name = "lblComentario_002"
        Me.lblComentario_002.Size = New System.Drawing.Size(26, 13)
        Me.lblComentario_002.TabIndex = 12
        Me.lblComentario_002.Text = "Ano"
        '
        'fraComentarios_000
        '
        Me.fraComentarios_000.BackColor = System.Drawing.SystemColors.Control
        Me.fraComentarios_000.Controls.Add(Me.txtComentario_001)
        Me.fraComentarios_000.Controls.Add(Me.txtComentario_000)
        Me.fraComentarios_000.Controls.Add(Me.lblComentario_001)
        Me.fraComentarios_000.Controls.Add(Me.lblComentario_000)
        Me.fraComentarios_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraComentarios_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraComentarios_000.Location = New System.Drawing.Point(6, 96)
        Me.fraComentarios_000.Name = "fraComentarios_000"
        Me.fraComentarios_000.Size = New System.Drawing.Size(808, 137)
        Me.fraComentarios_000.TabIndex = 4
        Me.fraComentarios_000.TabStop = False
        Me.fraComentarios_000.Text = "Avaliado"
        '
        'txtComentario_001
        '
        Me.txtComentario_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario_001.Location = New System.Drawing.Point(12, 99)
        Me.txtComentario_001.MaxLength = 250
        Me.txtComentario_001.Name = "txtComentario_001"
        Me.txtComentario_001.Size = New System.Drawing.Size(785, 20)
        Me.txtComentario_001.TabIndex = 7
        '
        'txtComentario_000
        '
        Me.txtComentario_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario_000.Location = New System.Drawing.Point(12, 40)
        Me.txtComentario_000.MaxLength = 250
        Me.txtComentario_000.Name = "txtComentario_000"
        Me.txtComentario_000.Size = New System.Drawing.Size(785, 20)
        Me.txtComentario_000.TabIndex = 6
        '
        'lblComentario_001
        '
        Me.lblComentario_001.AutoSize = True
        Me.lblComentario_001.BackColor = System.Drawing.SystemColors.Control
        Me.lblComentario_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComentario_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentario_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComentario_001.Location = New System.Drawing.Point(9, 80)
        Me.lblComentario_001.Name = "lblComentario_001"
        Me.lblComentario_001.Size = New System.Drawing.Size(26, 13)
        Me.lblComentario_001.TabIndex = 8
        Me.lblComentario_001.Text = "Ano"
        '
        'lblComentario_000
        '
        Me.lblComentario_000.AutoSize = True
        Me.lblComentario_000.BackColor = System.Drawing.SystemColors.Control
        Me.lblComentario_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComentario_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentario_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComentario_000.Location = New System.Drawing.Point(9, 20)
        Me.lblComentario_000.Name = "lblComentario_000"
        Me.lblComentario_000.Size = New System.Drawing.Size(51, 13)
        Me.lblComentario_000.TabIndex = 5
        Me.lblComentario_000.Text = "Semestre"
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
        Me.picTitulo.Size = New System.Drawing.Size(821, 49)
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
        Me.lblTitulo.Size = New System.Drawing.Size(364, 13)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Comentários da Ficha de Tabulação de Gestão (Competências)"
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
        Me.lblTituloSub.Size = New System.Drawing.Size(292, 13)
        Me.lblTituloSub.TabIndex = 2
        Me.lblTituloSub.Text = "Comentários das Competências da Ficha Modelo de Gestão."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(821, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'f77TabulacaoGestaoCompCom
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(821, 398)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.fraComentarios_001)
        Me.Controls.Add(Me.fraComentarios_000)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77TabulacaoGestaoCompCom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        Me.fraComentarios_001.ResumeLayout(False)
        Me.fraComentarios_001.PerformLayout()
        Me.fraComentarios_000.ResumeLayout(False)
        Me.fraComentarios_000.PerformLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraComentarios_001 As VBLibrary.VB6Frame
    Public WithEvents txtComentario_002 As VBLibrary.VB6TextBox
    Public WithEvents txtComentario_003 As VBLibrary.VB6TextBox
    Public WithEvents lblComentario_003 As VBLibrary.VB6Label
    Public WithEvents lblComentario_002 As VBLibrary.VB6Label
    Public WithEvents fraComentarios_000 As VBLibrary.VB6Frame
    Public WithEvents txtComentario_001 As VBLibrary.VB6TextBox
    Public WithEvents txtComentario_000 As VBLibrary.VB6TextBox
    Public WithEvents lblComentario_001 As VBLibrary.VB6Label
    Public WithEvents lblComentario_000 As VBLibrary.VB6Label
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTituloSub As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
