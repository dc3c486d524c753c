<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalClimaFichaHeader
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
        Me.grFichas = New VBLibrary.VB6MSFlexGrid()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txCodFicha = New VBLibrary.VB6TextBox()
        Me.txDenominacao = New VBLibrary.VB6TextBox()
        Me.chkHabilitada = New VBLibrary.VB6CheckBox()
        Me.lstQuestoes = New VBLibrary.VB6ListBox()
        Me.cmdInclui = New VBLibrary.VB6CommandButton()
        Me.cmdRemove = New VBLibrary.VB6CommandButton()
        Me.lstFicha = New VBLibrary.VB6ListBox()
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
        Me.Label5.Text = "Montagem da Ficha de Pesquisa"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Location = New System.Drawing.Point(32, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Fichas da pesquisa de clima e as questões de cada uma, na ordem."
        '
        'grFichas
        '
        Me.grFichas.AllowBigSelection = False
        Me.grFichas.FixedCols = 0
        Me.grFichas.Location = New System.Drawing.Point(4, 92)
        Me.grFichas.Name = "grFichas"
        Me.grFichas.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grFichas.Size = New System.Drawing.Size(632, 157)
        Me.grFichas.TabIndex = 3
        '
        'frEdicao
        '
        Me.frEdicao.Controls.Add(Me.txCodFicha)
        Me.frEdicao.Controls.Add(Me.txDenominacao)
        Me.frEdicao.Controls.Add(Me.chkHabilitada)
        Me.frEdicao.Controls.Add(Me.lstQuestoes)
        Me.frEdicao.Controls.Add(Me.cmdInclui)
        Me.frEdicao.Controls.Add(Me.cmdRemove)
        Me.frEdicao.Controls.Add(Me.lstFicha)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Location = New System.Drawing.Point(4, 256)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(632, 233)
        Me.frEdicao.TabIndex = 2
        Me.frEdicao.Text = "<>"
        '
        'txCodFicha
        '
        Me.txCodFicha.Location = New System.Drawing.Point(96, 20)
        Me.txCodFicha.MaxLength = 8
        Me.txCodFicha.Name = "txCodFicha"
        Me.txCodFicha.Size = New System.Drawing.Size(85, 20)
        Me.txCodFicha.TabIndex = 0
        '
        'txDenominacao
        '
        Me.txDenominacao.Location = New System.Drawing.Point(96, 44)
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.Size = New System.Drawing.Size(528, 20)
        Me.txDenominacao.TabIndex = 1
        '
        'chkHabilitada
        '
        Me.chkHabilitada.Location = New System.Drawing.Point(200, 21)
        Me.chkHabilitada.Name = "chkHabilitada"
        Me.chkHabilitada.Size = New System.Drawing.Size(100, 17)
        Me.chkHabilitada.TabIndex = 2
        Me.chkHabilitada.Text = "Ficha ativa"
        '
        'lstQuestoes
        '
        Me.lstQuestoes.Location = New System.Drawing.Point(8, 88)
        Me.lstQuestoes.Name = "lstQuestoes"
        Me.lstQuestoes.Size = New System.Drawing.Size(284, 134)
        Me.lstQuestoes.TabIndex = 3
        '
        'cmdInclui
        '
        Me.cmdInclui.Location = New System.Drawing.Point(298, 118)
        Me.cmdInclui.Name = "cmdInclui"
        Me.cmdInclui.Size = New System.Drawing.Size(36, 23)
        Me.cmdInclui.TabIndex = 4
        Me.cmdInclui.Text = ">>"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(298, 150)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(36, 23)
        Me.cmdRemove.TabIndex = 5
        Me.cmdRemove.Text = "<<"
        '
        'lstFicha
        '
        Me.lstFicha.Location = New System.Drawing.Point(340, 88)
        Me.lstFicha.Name = "lstFicha"
        Me.lstFicha.Size = New System.Drawing.Size(284, 134)
        Me.lstFicha.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código"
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
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Questões cadastradas"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(340, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Questões da ficha"
        '
        'f77AvalClimaFichaHeader
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(640, 496)
        Me.Controls.Add(Me.grFichas)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77AvalClimaFichaHeader"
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
    Public WithEvents grFichas As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txCodFicha As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents chkHabilitada As VBLibrary.VB6CheckBox
    Public WithEvents lstQuestoes As VBLibrary.VB6ListBox
    Public WithEvents cmdInclui As VBLibrary.VB6CommandButton
    Public WithEvents cmdRemove As VBLibrary.VB6CommandButton
    Public WithEvents lstFicha As VBLibrary.VB6ListBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
End Class
