<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77RelGestao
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
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77RelGestao))
        Me.txtCodLotacao = New VBLibrary.VB6TextBox()
        Me.cmdPL1_001 = New VBLibrary.VB6CommandButton()
        Me.txtNroFilial = New VBLibrary.VB6TextBox()
        Me.cmdPL1_000 = New VBLibrary.VB6CommandButton()
        Me.txtEdicao = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.lblCodLotacao = New VBLibrary.VB6Label()
        Me.lblNroFilial = New VBLibrary.VB6Label()
        Me.Label03 = New VBLibrary.VB6Label()
        Me.Label02 = New VBLibrary.VB6Label()
        Me.Label01 = New VBLibrary.VB6Label()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCodLotacao
        '
        Me.txtCodLotacao.Enabled = False
        Me.txtCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodLotacao.Location = New System.Drawing.Point(64, 155)
        Me.txtCodLotacao.MaxLength = 17
        Me.txtCodLotacao.Name = "txtCodLotacao"
        Me.txtCodLotacao.Size = New System.Drawing.Size(133, 20)
        Me.txtCodLotacao.TabIndex = 8
        '
        'cmdPL1_001
        '
        Me.cmdPL1_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL1_001.Location = New System.Drawing.Point(200, 154)
        Me.cmdPL1_001.Name = "cmdPL1_001"
        Me.cmdPL1_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPL1_001.TabIndex = 7
        Me.cmdPL1_001.Text = "..."
        Me.cmdPL1_001.UseVisualStyleBackColor = False
        '
        'txtNroFilial
        '
        Me.txtNroFilial.Enabled = False
        Me.txtNroFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroFilial.Location = New System.Drawing.Point(64, 126)
        Me.txtNroFilial.Name = "txtNroFilial"
        Me.txtNroFilial.Size = New System.Drawing.Size(80, 20)
        Me.txtNroFilial.TabIndex = 6
        '
        'cmdPL1_000
        '
        Me.cmdPL1_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPL1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL1_000.Location = New System.Drawing.Point(147, 125)
        Me.cmdPL1_000.Name = "cmdPL1_000"
        Me.cmdPL1_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPL1_000.TabIndex = 5
        Me.cmdPL1_000.Text = "..."
        Me.cmdPL1_000.UseVisualStyleBackColor = False
        '
        'txtEdicao
        '
        Me.txtEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdicao.Location = New System.Drawing.Point(64, 97)
        Me.txtEdicao.MaxLength = 10
        Me.txtEdicao.Name = "txtEdicao"
        Me.txtEdicao.Size = New System.Drawing.Size(80, 20)
        Me.txtEdicao.TabIndex = 4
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
        Me.CRTBAR1.Size = New System.Drawing.Size(514, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6BSFixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(514, 49)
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
        Me.lblTitulo.Size = New System.Drawing.Size(195, 13)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Ficha de Gestão de Desempenho"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = True
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(255, 13)
        Me.lblSubtitulo.TabIndex = 1
        Me.lblSubtitulo.Text = "Emite relatórios da Ficha de Gestão de Desempenho"
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(152, 88)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 9
        '
        'lblCodLotacao
        '
        Me.lblCodLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodLotacao.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblCodLotacao.Location = New System.Drawing.Point(226, 158)
        Me.lblCodLotacao.Name = "lblCodLotacao"
        Me.lblCodLotacao.Size = New System.Drawing.Size(282, 13)
        Me.lblCodLotacao.TabIndex = 13
        Me.lblCodLotacao.Text = "Lotacao"
        '
        'lblNroFilial
        '
        Me.lblNroFilial.BackColor = System.Drawing.SystemColors.Control
        Me.lblNroFilial.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblNroFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroFilial.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNroFilial.Location = New System.Drawing.Point(175, 129)
        Me.lblNroFilial.Name = "lblNroFilial"
        Me.lblNroFilial.Size = New System.Drawing.Size(332, 13)
        Me.lblNroFilial.TabIndex = 12
        Me.lblNroFilial.Text = "Filial"
        '
        'Label03
        '
        Me.Label03.AutoSize = True
        Me.Label03.BackColor = System.Drawing.SystemColors.Control
        Me.Label03.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label03.Location = New System.Drawing.Point(15, 158)
        Me.Label03.Name = "Label03"
        Me.Label03.Size = New System.Drawing.Size(46, 13)
        Me.Label03.TabIndex = 11
        Me.Label03.Text = "Lotação"
        '
        'Label02
        '
        Me.Label02.AutoSize = True
        Me.Label02.BackColor = System.Drawing.SystemColors.Control
        Me.Label02.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label02.Location = New System.Drawing.Point(34, 129)
        Me.Label02.Name = "Label02"
        Me.Label02.Size = New System.Drawing.Size(27, 13)
        Me.Label02.TabIndex = 10
        Me.Label02.Text = "Filial"
        '
        'Label01
        '
        Me.Label01.AutoSize = True
        Me.Label01.BackColor = System.Drawing.SystemColors.Control
        Me.Label01.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label01.Location = New System.Drawing.Point(21, 100)
        Me.Label01.Name = "Label01"
        Me.Label01.Size = New System.Drawing.Size(40, 13)
        Me.Label01.TabIndex = 9
        Me.Label01.Text = "Edição"
        '
        'f77RelGestao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(514, 187)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.txtCodLotacao)
        Me.Controls.Add(Me.cmdPL1_001)
        Me.Controls.Add(Me.txtNroFilial)
        Me.Controls.Add(Me.cmdPL1_000)
        Me.Controls.Add(Me.txtEdicao)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lblCodLotacao)
        Me.Controls.Add(Me.lblNroFilial)
        Me.Controls.Add(Me.Label03)
        Me.Controls.Add(Me.Label02)
        Me.Controls.Add(Me.Label01)
        Me.HelpContextID = 180104000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77RelGestao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatórios"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public cmdPL1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents txtCodLotacao As VBLibrary.VB6TextBox
    Public WithEvents cmdPL1_001 As VBLibrary.VB6CommandButton
    Public WithEvents txtNroFilial As VBLibrary.VB6TextBox
    Public WithEvents cmdPL1_000 As VBLibrary.VB6CommandButton
    Public WithEvents txtEdicao As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents lblCodLotacao As VBLibrary.VB6Label
    Public WithEvents lblNroFilial As VBLibrary.VB6Label
    Public WithEvents Label03 As VBLibrary.VB6Label
    Public WithEvents Label02 As VBLibrary.VB6Label
    Public WithEvents Label01 As VBLibrary.VB6Label
End Class
