Imports CRToolBar80

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77RelOpcaoSellevan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77RelOpcaoSellevan))
        Me.fraTipoAvaliacao = New VBLibrary.VB6Frame()
        Me.optTipoAvaliacao_001 = New VBLibrary.VB6OptionButton()
        Me.optTipoAvaliacao_000 = New VBLibrary.VB6OptionButton()
        Me.optTipoAvaliacao_002 = New VBLibrary.VB6OptionButton()
        Me.CRTBAR1 = New CRTBAR()
        Me.fraTipoAvaliacao.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraTipoAvaliacao
        '
        Me.fraTipoAvaliacao.BackColor = System.Drawing.SystemColors.Control
        Me.fraTipoAvaliacao.Controls.Add(Me.optTipoAvaliacao_001)
        Me.fraTipoAvaliacao.Controls.Add(Me.optTipoAvaliacao_000)
        Me.fraTipoAvaliacao.Controls.Add(Me.optTipoAvaliacao_002)
        Me.fraTipoAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTipoAvaliacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTipoAvaliacao.Location = New System.Drawing.Point(8, 48)
        Me.fraTipoAvaliacao.Name = "fraTipoAvaliacao"
        Me.fraTipoAvaliacao.Size = New System.Drawing.Size(279, 43)
        Me.fraTipoAvaliacao.TabIndex = 1
        Me.fraTipoAvaliacao.TabStop = False
        Me.fraTipoAvaliacao.Text = "Tipo de Avaliação"
        '
        'optTipoAvaliacao_001
        '
        Me.optTipoAvaliacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipoAvaliacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipoAvaliacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoAvaliacao_001.Location = New System.Drawing.Point(116, 20)
        Me.optTipoAvaliacao_001.Name = "optTipoAvaliacao_001"
        Me.optTipoAvaliacao_001.Size = New System.Drawing.Size(63, 17)
        Me.optTipoAvaliacao_001.TabIndex = 4
        Me.optTipoAvaliacao_001.TabStop = True
        Me.optTipoAvaliacao_001.Text = "Gestor"
        Me.optTipoAvaliacao_001.UseVisualStyleBackColor = False
        '
        'optTipoAvaliacao_000
        '
        Me.optTipoAvaliacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipoAvaliacao_000.Checked = True
        Me.optTipoAvaliacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipoAvaliacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoAvaliacao_000.Location = New System.Drawing.Point(183, 20)
        Me.optTipoAvaliacao_000.Name = "optTipoAvaliacao_000"
        Me.optTipoAvaliacao_000.Size = New System.Drawing.Size(92, 17)
        Me.optTipoAvaliacao_000.TabIndex = 3
        Me.optTipoAvaliacao_000.TabStop = True
        Me.optTipoAvaliacao_000.Text = "Consensual"
        Me.optTipoAvaliacao_000.UseVisualStyleBackColor = False
        '
        'optTipoAvaliacao_002
        '
        Me.optTipoAvaliacao_002.BackColor = System.Drawing.SystemColors.Control
        Me.optTipoAvaliacao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipoAvaliacao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoAvaliacao_002.Location = New System.Drawing.Point(9, 20)
        Me.optTipoAvaliacao_002.Name = "optTipoAvaliacao_002"
        Me.optTipoAvaliacao_002.Size = New System.Drawing.Size(102, 17)
        Me.optTipoAvaliacao_002.TabIndex = 2
        Me.optTipoAvaliacao_002.TabStop = True
        Me.optTipoAvaliacao_002.Text = "Auto Avaliação"
        Me.optTipoAvaliacao_002.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 0)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(295, 39)
        Me.CRTBAR1.TabIndex = 0
        '
        'f77RelOpcaoSellevan
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(295, 100)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.fraTipoAvaliacao)
        Me.HelpContextID = 170300000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77RelOpcaoSellevan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Relatórios"
        Me.fraTipoAvaliacao.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public optTipoAvaliacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents fraTipoAvaliacao As VBLibrary.VB6Frame
    Public WithEvents optTipoAvaliacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents optTipoAvaliacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents optTipoAvaliacao_002 As VBLibrary.VB6OptionButton
    Public WithEvents CRTBAR1 As CRTBAR
End Class
