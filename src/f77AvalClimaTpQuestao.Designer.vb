<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalClimaTpQuestao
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
        opResposta = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opResposta_000, opResposta_001})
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
        Me.grTipos = New VBLibrary.VB6MSFlexGrid()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txTipoQuestao = New VBLibrary.VB6TextBox()
        Me.txDenominacao = New VBLibrary.VB6TextBox()
        Me.frResposta = New VBLibrary.VB6Frame()
        Me.opResposta_000 = New VBLibrary.VB6OptionButton()
        Me.opResposta_001 = New VBLibrary.VB6OptionButton()
        Me.txNroColunas = New VBLibrary.VB6TextBox()
        Me.txTitulo = New VBLibrary.VB6TextBox()
        Me.cmdIncluiTitulo = New VBLibrary.VB6CommandButton()
        Me.cmdRemoveTitulo = New VBLibrary.VB6CommandButton()
        Me.lstTitulos = New VBLibrary.VB6ListBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Picture1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frResposta.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(560, 39)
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
        Me.Picture1.Size = New System.Drawing.Size(560, 49)
        Me.Picture1.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Tipos de Questões"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Location = New System.Drawing.Point(32, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Formas de resposta das questões da pesquisa de clima."
        '
        'grTipos
        '
        Me.grTipos.AllowBigSelection = False
        Me.grTipos.FixedCols = 0
        Me.grTipos.Location = New System.Drawing.Point(4, 92)
        Me.grTipos.Name = "grTipos"
        Me.grTipos.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grTipos.Size = New System.Drawing.Size(552, 197)
        Me.grTipos.TabIndex = 3
        '
        'frEdicao
        '
        Me.frEdicao.Controls.Add(Me.txTipoQuestao)
        Me.frEdicao.Controls.Add(Me.txDenominacao)
        Me.frEdicao.Controls.Add(Me.frResposta)
        Me.frEdicao.Controls.Add(Me.txNroColunas)
        Me.frEdicao.Controls.Add(Me.txTitulo)
        Me.frEdicao.Controls.Add(Me.cmdIncluiTitulo)
        Me.frEdicao.Controls.Add(Me.cmdRemoveTitulo)
        Me.frEdicao.Controls.Add(Me.lstTitulos)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Location = New System.Drawing.Point(4, 296)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(552, 193)
        Me.frEdicao.TabIndex = 2
        Me.frEdicao.Text = "<>"
        '
        'txTipoQuestao
        '
        Me.txTipoQuestao.Location = New System.Drawing.Point(96, 20)
        Me.txTipoQuestao.MaxLength = 4
        Me.txTipoQuestao.Name = "txTipoQuestao"
        Me.txTipoQuestao.Size = New System.Drawing.Size(50, 20)
        Me.txTipoQuestao.TabIndex = 0
        '
        'txDenominacao
        '
        Me.txDenominacao.Location = New System.Drawing.Point(96, 44)
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.Size = New System.Drawing.Size(448, 20)
        Me.txDenominacao.TabIndex = 1
        '
        'frResposta
        '
        Me.frResposta.Controls.Add(Me.opResposta_000)
        Me.frResposta.Controls.Add(Me.opResposta_001)
        Me.frResposta.Location = New System.Drawing.Point(160, 6)
        Me.frResposta.Name = "frResposta"
        Me.frResposta.Size = New System.Drawing.Size(200, 36)
        Me.frResposta.TabIndex = 2
        Me.frResposta.Text = "Resposta"
        '
        'opResposta_000
        '
        Me.opResposta_000.Location = New System.Drawing.Point(8, 14)
        Me.opResposta_000.Name = "opResposta_000"
        Me.opResposta_000.Size = New System.Drawing.Size(88, 17)
        Me.opResposta_000.TabIndex = 0
        Me.opResposta_000.Text = "Em colunas"
        '
        'opResposta_001
        '
        Me.opResposta_001.Location = New System.Drawing.Point(100, 14)
        Me.opResposta_001.Name = "opResposta_001"
        Me.opResposta_001.Size = New System.Drawing.Size(92, 17)
        Me.opResposta_001.TabIndex = 1
        Me.opResposta_001.Text = "Texto livre"
        '
        'txNroColunas
        '
        Me.txNroColunas.Enabled = False
        Me.txNroColunas.Location = New System.Drawing.Point(440, 20)
        Me.txNroColunas.Name = "txNroColunas"
        Me.txNroColunas.Size = New System.Drawing.Size(40, 20)
        Me.txNroColunas.TabIndex = 11
        '
        'txTitulo
        '
        Me.txTitulo.Location = New System.Drawing.Point(96, 70)
        Me.txTitulo.MaxLength = 50
        Me.txTitulo.Name = "txTitulo"
        Me.txTitulo.Size = New System.Drawing.Size(300, 20)
        Me.txTitulo.TabIndex = 3
        '
        'cmdIncluiTitulo
        '
        Me.cmdIncluiTitulo.Location = New System.Drawing.Point(404, 68)
        Me.cmdIncluiTitulo.Name = "cmdIncluiTitulo"
        Me.cmdIncluiTitulo.Size = New System.Drawing.Size(68, 23)
        Me.cmdIncluiTitulo.TabIndex = 4
        Me.cmdIncluiTitulo.Text = "&Inclui"
        '
        'cmdRemoveTitulo
        '
        Me.cmdRemoveTitulo.Location = New System.Drawing.Point(476, 68)
        Me.cmdRemoveTitulo.Name = "cmdRemoveTitulo"
        Me.cmdRemoveTitulo.Size = New System.Drawing.Size(68, 23)
        Me.cmdRemoveTitulo.TabIndex = 5
        Me.cmdRemoveTitulo.Text = "&Remove"
        '
        'lstTitulos
        '
        Me.lstTitulos.Location = New System.Drawing.Point(96, 96)
        Me.lstTitulos.Name = "lstTitulos"
        Me.lstTitulos.Size = New System.Drawing.Size(300, 88)
        Me.lstTitulos.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(62, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Tipo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Denominação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(372, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Nº Colunas"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Títulos Colunas"
        '
        'f77AvalClimaTpQuestao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(560, 496)
        Me.Controls.Add(Me.grTipos)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77AvalClimaTpQuestao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pesquisa de Clima"
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frResposta.ResumeLayout(False)
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents grTipos As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txTipoQuestao As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents frResposta As VBLibrary.VB6Frame
    Public WithEvents opResposta_000 As VBLibrary.VB6OptionButton
    Public WithEvents opResposta_001 As VBLibrary.VB6OptionButton
    Public opResposta As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents txNroColunas As VBLibrary.VB6TextBox
    Public WithEvents txTitulo As VBLibrary.VB6TextBox
    Public WithEvents cmdIncluiTitulo As VBLibrary.VB6CommandButton
    Public WithEvents cmdRemoveTitulo As VBLibrary.VB6CommandButton
    Public WithEvents lstTitulos As VBLibrary.VB6ListBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
End Class
