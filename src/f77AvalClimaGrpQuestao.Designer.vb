<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalClimaGrpQuestao
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.grGrupos = New VBLibrary.VB6MSFlexGrid()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txCodGrupo = New VBLibrary.VB6TextBox()
        Me.txDenominacao = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Picture1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(520, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(520, 49)
        Me.Picture1.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Grupos de Questões"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Location = New System.Drawing.Point(32, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Cadastro dos grupos de questões da pesquisa de clima."
        '
        'grGrupos
        '
        Me.grGrupos.AllowBigSelection = False
        Me.grGrupos.FixedCols = 0
        Me.grGrupos.Location = New System.Drawing.Point(4, 92)
        Me.grGrupos.Name = "grGrupos"
        Me.grGrupos.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrupos.Size = New System.Drawing.Size(512, 237)
        Me.grGrupos.TabIndex = 3
        '
        'frEdicao
        '
        Me.frEdicao.Controls.Add(Me.txCodGrupo)
        Me.frEdicao.Controls.Add(Me.txDenominacao)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Location = New System.Drawing.Point(4, 336)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(512, 73)
        Me.frEdicao.TabIndex = 2
        Me.frEdicao.Text = "<>"
        '
        'txCodGrupo
        '
        Me.txCodGrupo.Location = New System.Drawing.Point(104, 20)
        Me.txCodGrupo.MaxLength = 8
        Me.txCodGrupo.Name = "txCodGrupo"
        Me.txCodGrupo.Size = New System.Drawing.Size(85, 20)
        Me.txCodGrupo.TabIndex = 0
        '
        'txDenominacao
        '
        Me.txDenominacao.Location = New System.Drawing.Point(104, 44)
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.Size = New System.Drawing.Size(397, 20)
        Me.txDenominacao.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Denominação"
        '
        'f77AvalClimaGrpQuestao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(520, 416)
        Me.Controls.Add(Me.grGrupos)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77AvalClimaGrpQuestao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pesquisa de Clima"
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents grGrupos As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txCodGrupo As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
End Class
