<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ImportaNotaTecnica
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

    'Required by the Visual Basic 6 Form Designer
    Private components As System.ComponentModel.IContainer
    Public cmdComando As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Design do VB 6
    'Pode ser modificado usando Design do VB 6
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ImportaNotaTecnica))
        Me.msfLayout = New VBLibrary.VB6MSFlexGrid
        Me.cmdComando_001 = New VBLibrary.VB6CommandButton
        Me.txtCaminho = New VBLibrary.VB6TextBox
        Me.cmdBusca = New VBLibrary.VB6CommandButton
        Me.cmdComando_000 = New VBLibrary.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.CmdDialog_old = New VBLibrary.VB6CommonDialog
        Me.lblTexto = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        CType(Me.msfLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'msfLayout
        '
        Me.msfLayout.AllowBigSelection = False
        Me.msfLayout.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.msfLayout.BackColorBkg = System.Drawing.Color.Empty
        Me.msfLayout.BackColorFixed = System.Drawing.Color.Empty
        Me.msfLayout.BackColorSel = System.Drawing.Color.Empty
        Me.msfLayout.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.msfLayout.Cols = 6
        Me.msfLayout.FixedCols = 0
        Me.msfLayout.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.msfLayout.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msfLayout.ForeColorFixed = System.Drawing.Color.Empty
        Me.msfLayout.ForeColorSel = System.Drawing.Color.Empty
        Me.msfLayout.FormatString = Nothing
        Me.msfLayout.GridColor = System.Drawing.Color.Empty
        Me.msfLayout.GridColorFixed = System.Drawing.Color.Empty
        Me.msfLayout.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfLayout.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfLayout.GridLineWidth = 0
        Me.msfLayout.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.msfLayout.Location = New System.Drawing.Point(10, 208)
        Me.msfLayout.MergeCells = VBLibrary.MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns
        Me.msfLayout.Name = "msfLayout"
        Me.msfLayout.Redraw = False
        Me.msfLayout.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.msfLayout.Size = New System.Drawing.Size(1041, 200)
        Me.msfLayout.TabIndex = 11
        Me.msfLayout.WordWrap = True
        '
        'cmdComando_001
        '
        Me.cmdComando_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdComando_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComando_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdComando_001.Location = New System.Drawing.Point(975, 160)
        Me.cmdComando_001.Name = "cmdComando_001"
        Me.cmdComando_001.Size = New System.Drawing.Size(77, 21)
        Me.cmdComando_001.TabIndex = 7
        Me.cmdComando_001.Text = "Importa"
        Me.cmdComando_001.UseVisualStyleBackColor = False
        '
        'txtCaminho
        '
        Me.txtCaminho.Enabled = False
        Me.txtCaminho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaminho.Location = New System.Drawing.Point(10, 128)
        Me.txtCaminho.Name = "txtCaminho"
        Me.txtCaminho.Size = New System.Drawing.Size(1012, 20)
        Me.txtCaminho.TabIndex = 6
        '
        'cmdBusca
        '
        Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBusca.Location = New System.Drawing.Point(1027, 127)
        Me.cmdBusca.Name = "cmdBusca"
        Me.cmdBusca.Size = New System.Drawing.Size(24, 22)
        Me.cmdBusca.Style = VBLibrary.VBRUN.ButtonConstants.vbButtonGraphical
        Me.cmdBusca.TabIndex = 5
        Me.cmdBusca.Text = "..."
        Me.cmdBusca.UseVisualStyleBackColor = False
        '
        'cmdComando_000
        '
        Me.cmdComando_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdComando_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComando_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdComando_000.Location = New System.Drawing.Point(893, 160)
        Me.cmdComando_000.Name = "cmdComando_000"
        Me.cmdComando_000.Size = New System.Drawing.Size(77, 21)
        Me.cmdComando_000.TabIndex = 4
        Me.cmdComando_000.Text = "Valida"
        Me.cmdComando_000.UseVisualStyleBackColor = False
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
        Me.CRTBAR1.Size = New System.Drawing.Size(1062, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(1062, 49)
        Me.Picture1.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(16, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(518, 13)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Importação dos lançamentos das Notas Técnicas do arquivo AVLDSP_IMPNOTATECNICA"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(36, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(175, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Importa os lancamentos do arquivo."
        '
        'CmdDialog_old
        '
        Me.CmdDialog_old.ColorDialog = Nothing
        Me.CmdDialog_old.FontDialog = Nothing
        Me.CmdDialog_old.FontSize = 8.0!
        Me.CmdDialog_old.Name = "CmdDialog"
        Me.CmdDialog_old.Name6 = "CmdDialog"
        Me.CmdDialog_old.OpenFileDialog = Nothing
        Me.CmdDialog_old.ParentForm = Me
        Me.CmdDialog_old.PrintDialog = Nothing
        Me.CmdDialog_old.SaveFileDialog = Nothing
        '
        'lblTexto
        '
        Me.lblTexto.AutoSize = True
        Me.lblTexto.BackColor = System.Drawing.SystemColors.Control
        Me.lblTexto.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTexto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTexto.Location = New System.Drawing.Point(552, 164)
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Size = New System.Drawing.Size(112, 13)
        Me.lblTexto.TabIndex = 12
        Me.lblTexto.Text = "Não excluir este Label"
        Me.lblTexto.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(7, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Layout:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Selecione o Diretório de Origem"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(10, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(509, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "O arquivo ""AVLDSP_IMPNOTATECNICA.TXT"" somente trata os campos  separado por ponto e " & _
            "vírgula (;)"
        '
        'f77ImportaNotaTecnica
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(1062, 417)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.msfLayout)
        Me.Controls.Add(Me.cmdComando_001)
        Me.Controls.Add(Me.txtCaminho)
        Me.Controls.Add(Me.cmdBusca)
        Me.Controls.Add(Me.cmdComando_000)
        Me.Controls.Add(Me.lblTexto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77ImportaNotaTecnica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Importação de Notas Técnicas - AVLDSP_IMPNOTATECNICA"
        CType(Me.msfLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents msfLayout As VBLibrary.VB6MSFlexGrid
    Public WithEvents cmdComando_001 As VBLibrary.VB6CommandButton
    Public WithEvents txtCaminho As VBLibrary.VB6TextBox
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents cmdComando_000 As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents CmdDialog_old As VBLibrary.VB6CommonDialog
    Public WithEvents lblTexto As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
End Class
