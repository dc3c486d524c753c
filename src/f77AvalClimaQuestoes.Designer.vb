<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalClimaQuestoes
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
        Me.grQuestoes = New VBLibrary.VB6MSFlexGrid()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txCodQuestao = New VBLibrary.VB6TextBox()
        Me.cbGrupo = New VBLibrary.VB6ComboBox()
        Me.cbTipoQuestao = New VBLibrary.VB6ComboBox()
        Me.txTexto = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Picture1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(640, 39)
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
        Me.Picture1.Size = New System.Drawing.Size(640, 49)
        Me.Picture1.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Cadastro de Questões"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Location = New System.Drawing.Point(32, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Questões da pesquisa de clima, por grupo e tipo."
        '
        'grQuestoes
        '
        Me.grQuestoes.AllowBigSelection = False
        Me.grQuestoes.FixedCols = 0
        Me.grQuestoes.Location = New System.Drawing.Point(4, 92)
        Me.grQuestoes.Name = "grQuestoes"
        Me.grQuestoes.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grQuestoes.Size = New System.Drawing.Size(632, 237)
        Me.grQuestoes.TabIndex = 3
        '
        'frEdicao
        '
        Me.frEdicao.Controls.Add(Me.txCodQuestao)
        Me.frEdicao.Controls.Add(Me.cbGrupo)
        Me.frEdicao.Controls.Add(Me.cbTipoQuestao)
        Me.frEdicao.Controls.Add(Me.txTexto)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Location = New System.Drawing.Point(4, 336)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(632, 153)
        Me.frEdicao.TabIndex = 2
        Me.frEdicao.Text = "<>"
        '
        'txCodQuestao
        '
        Me.txCodQuestao.Enabled = False
        Me.txCodQuestao.Location = New System.Drawing.Point(80, 20)
        Me.txCodQuestao.Name = "txCodQuestao"
        Me.txCodQuestao.Size = New System.Drawing.Size(60, 20)
        Me.txCodQuestao.TabIndex = 10
        '
        'cbGrupo
        '
        Me.cbGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGrupo.Location = New System.Drawing.Point(80, 44)
        Me.cbGrupo.Name = "cbGrupo"
        Me.cbGrupo.Size = New System.Drawing.Size(260, 21)
        Me.cbGrupo.TabIndex = 0
        '
        'cbTipoQuestao
        '
        Me.cbTipoQuestao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoQuestao.Location = New System.Drawing.Point(388, 44)
        Me.cbTipoQuestao.Name = "cbTipoQuestao"
        Me.cbTipoQuestao.Size = New System.Drawing.Size(236, 21)
        Me.cbTipoQuestao.TabIndex = 1
        '
        'txTexto
        '
        Me.txTexto.Location = New System.Drawing.Point(80, 70)
        Me.txTexto.MaxLength = 500
        Me.txTexto.Multiline = True
        Me.txTexto.Name = "txTexto"
        Me.txTexto.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txTexto.Size = New System.Drawing.Size(544, 74)
        Me.txTexto.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Grupo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(354, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Tipo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Texto"
        '
        'f77AvalClimaQuestoes
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(640, 496)
        Me.Controls.Add(Me.grQuestoes)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77AvalClimaQuestoes"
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
    Public WithEvents grQuestoes As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txCodQuestao As VBLibrary.VB6TextBox
    Public WithEvents cbGrupo As VBLibrary.VB6ComboBox
    Public WithEvents cbTipoQuestao As VBLibrary.VB6ComboBox
    Public WithEvents txTexto As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
End Class
