<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalClimaCtrlPesquisa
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
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_001})
        opPesqHabilitada = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opPesqHabilitada_001, opPesqHabilitada_000})
        opSitPesquisa = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opSitPesquisa_001, opSitPesquisa_000})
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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77AvalClimaCtrlPesquisa))
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.grPesqCtrl = New VBLibrary.VB6MSFlexGrid()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.opPesqHabilitada_001 = New VBLibrary.VB6OptionButton()
        Me.opPesqHabilitada_000 = New VBLibrary.VB6OptionButton()
        Me.frSitPesquisa = New VBLibrary.VB6Frame()
        Me.opSitPesquisa_001 = New VBLibrary.VB6OptionButton()
        Me.opSitPesquisa_000 = New VBLibrary.VB6OptionButton()
        Me.txCodFicha = New VBLibrary.VB6TextBox()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.txCodPesquisa = New VBLibrary.VB6TextBox()
        Me.PL1 = New CRPLst80.PL()
        Me.txeDataRegistro = New VBLibrary.VB6MaskEdBox()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblFicha = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grPesqCtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frSitPesquisa.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(743, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(743, 49)
        Me.Picture1.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(185, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Controle de Pesquisas de Clima"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(32, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(207, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Rotina de ativação das pesquisa de clima."
        '
        'grPesqCtrl
        '
        Me.grPesqCtrl.AllowBigSelection = False
        Me.grPesqCtrl.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grPesqCtrl.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grPesqCtrl.BackColorBkg = System.Drawing.Color.Empty
        Me.grPesqCtrl.BackColorFixed = System.Drawing.Color.Empty
        Me.grPesqCtrl.BackColorSel = System.Drawing.Color.Empty
        Me.grPesqCtrl.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grPesqCtrl.FixedCols = 0
        Me.grPesqCtrl.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grPesqCtrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grPesqCtrl.ForeColorFixed = System.Drawing.Color.Empty
        Me.grPesqCtrl.ForeColorSel = System.Drawing.Color.Empty
        Me.grPesqCtrl.FormatString = Nothing
        Me.grPesqCtrl.GridColor = System.Drawing.Color.Empty
        Me.grPesqCtrl.GridColorFixed = System.Drawing.Color.Empty
        Me.grPesqCtrl.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grPesqCtrl.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grPesqCtrl.GridLineWidth = CType(0, Short)
        Me.grPesqCtrl.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grPesqCtrl.Location = New System.Drawing.Point(4, 92)
        Me.grPesqCtrl.Name = "grPesqCtrl"
        Me.grPesqCtrl.Redraw = False
        Me.grPesqCtrl.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grPesqCtrl.Size = New System.Drawing.Size(733, 237)
        Me.grPesqCtrl.TabIndex = 3
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.cmdPlst_001)
        Me.frEdicao.Controls.Add(Me.Frame2)
        Me.frEdicao.Controls.Add(Me.frSitPesquisa)
        Me.frEdicao.Controls.Add(Me.txCodFicha)
        Me.frEdicao.Controls.Add(Me.txDescricao)
        Me.frEdicao.Controls.Add(Me.txCodPesquisa)
        Me.frEdicao.Controls.Add(Me.PL1)
        Me.frEdicao.Controls.Add(Me.txeDataRegistro)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.lblFicha)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(4, 336)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(733, 153)
        Me.frEdicao.TabIndex = 2
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(192, 79)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 21
        Me.cmdPlst_001.TabStop = False
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opPesqHabilitada_001)
        Me.Frame2.Controls.Add(Me.opPesqHabilitada_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(412, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(121, 37)
        Me.Frame2.TabIndex = 14
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Pesquisa Ativa"
        '
        'opPesqHabilitada_001
        '
        Me.opPesqHabilitada_001.BackColor = System.Drawing.SystemColors.Control
        Me.opPesqHabilitada_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPesqHabilitada_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opPesqHabilitada_001.Location = New System.Drawing.Point(68, 16)
        Me.opPesqHabilitada_001.Name = "opPesqHabilitada_001"
        Me.opPesqHabilitada_001.Size = New System.Drawing.Size(47, 17)
        Me.opPesqHabilitada_001.TabIndex = 18
        Me.opPesqHabilitada_001.TabStop = True
        Me.opPesqHabilitada_001.Text = "Não"
        Me.opPesqHabilitada_001.UseVisualStyleBackColor = False
        '
        'opPesqHabilitada_000
        '
        Me.opPesqHabilitada_000.BackColor = System.Drawing.SystemColors.Control
        Me.opPesqHabilitada_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPesqHabilitada_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opPesqHabilitada_000.Location = New System.Drawing.Point(12, 16)
        Me.opPesqHabilitada_000.Name = "opPesqHabilitada_000"
        Me.opPesqHabilitada_000.Size = New System.Drawing.Size(51, 17)
        Me.opPesqHabilitada_000.TabIndex = 17
        Me.opPesqHabilitada_000.TabStop = True
        Me.opPesqHabilitada_000.Text = "Sim"
        Me.opPesqHabilitada_000.UseVisualStyleBackColor = False
        '
        'frSitPesquisa
        '
        Me.frSitPesquisa.BackColor = System.Drawing.SystemColors.Control
        Me.frSitPesquisa.Controls.Add(Me.opSitPesquisa_001)
        Me.frSitPesquisa.Controls.Add(Me.opSitPesquisa_000)
        Me.frSitPesquisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSitPesquisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frSitPesquisa.Location = New System.Drawing.Point(540, 12)
        Me.frSitPesquisa.Name = "frSitPesquisa"
        Me.frSitPesquisa.Size = New System.Drawing.Size(177, 37)
        Me.frSitPesquisa.TabIndex = 13
        Me.frSitPesquisa.TabStop = False
        Me.frSitPesquisa.Text = "Situação da Pesquisa"
        '
        'opSitPesquisa_001
        '
        Me.opSitPesquisa_001.BackColor = System.Drawing.SystemColors.Control
        Me.opSitPesquisa_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opSitPesquisa_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSitPesquisa_001.Location = New System.Drawing.Point(84, 16)
        Me.opSitPesquisa_001.Name = "opSitPesquisa_001"
        Me.opSitPesquisa_001.Size = New System.Drawing.Size(81, 17)
        Me.opSitPesquisa_001.TabIndex = 16
        Me.opSitPesquisa_001.TabStop = True
        Me.opSitPesquisa_001.Text = "Encerrada"
        Me.opSitPesquisa_001.UseVisualStyleBackColor = False
        '
        'opSitPesquisa_000
        '
        Me.opSitPesquisa_000.BackColor = System.Drawing.SystemColors.Control
        Me.opSitPesquisa_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opSitPesquisa_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opSitPesquisa_000.Location = New System.Drawing.Point(12, 16)
        Me.opSitPesquisa_000.Name = "opSitPesquisa_000"
        Me.opSitPesquisa_000.Size = New System.Drawing.Size(65, 17)
        Me.opSitPesquisa_000.TabIndex = 15
        Me.opSitPesquisa_000.TabStop = True
        Me.opSitPesquisa_000.Text = "Aberta"
        Me.opSitPesquisa_000.UseVisualStyleBackColor = False
        '
        'txCodFicha
        '
        Me.txCodFicha.Enabled = False
        Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodFicha.Location = New System.Drawing.Point(104, 80)
        Me.txCodFicha.MaxLength = 8
        Me.txCodFicha.Name = "txCodFicha"
        Me.txCodFicha.Size = New System.Drawing.Size(85, 20)
        Me.txCodFicha.TabIndex = 10
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(104, 56)
        Me.txDescricao.MaxLength = 70
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.Size = New System.Drawing.Size(613, 20)
        Me.txDescricao.TabIndex = 1
        '
        'txCodPesquisa
        '
        Me.txCodPesquisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPesquisa.Location = New System.Drawing.Point(104, 32)
        Me.txCodPesquisa.MaxLength = 10
        Me.txCodPesquisa.Name = "txCodPesquisa"
        Me.txCodPesquisa.Size = New System.Drawing.Size(85, 20)
        Me.txCodPesquisa.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(256, 20)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 22
        '
        'txeDataRegistro
        '
        Me.txeDataRegistro.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataRegistro.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataRegistro.HidePromptOnLeave = True
        Me.txeDataRegistro.Location = New System.Drawing.Point(104, 108)
        Me.txeDataRegistro.Mask = "##/##/####"
        Me.txeDataRegistro.Name = "txeDataRegistro"
        Me.txeDataRegistro.ResetOnPrompt = False
        Me.txeDataRegistro.ResetOnSpace = False
        Me.txeDataRegistro.Size = New System.Drawing.Size(81, 20)
        Me.txeDataRegistro.TabIndex = 19
        Me.txeDataRegistro.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(12, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(553, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Somente uma pesquisa de clima pode estar ativa, não é possível existirem duas pes" & _
    "quisas ativas ao mesmo tempo."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(29, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Data Registro"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Ficha de Pesquisa"
        '
        'lblFicha
        '
        Me.lblFicha.BackColor = System.Drawing.SystemColors.Control
        Me.lblFicha.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFicha.ForeColor = System.Drawing.Color.Blue
        Me.lblFicha.Location = New System.Drawing.Point(219, 84)
        Me.lblFicha.Name = "lblFicha"
        Me.lblFicha.Size = New System.Drawing.Size(449, 13)
        Me.lblFicha.TabIndex = 11
        Me.lblFicha.Text = "Ficha"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(46, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Descrição"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Código Pesquisa"
        '
        'f77AvalClimaCtrlPesquisa
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(743, 496)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.grPesqCtrl)
        Me.Controls.Add(Me.frEdicao)
        Me.HelpContextID = 70110000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(8, 69)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77AvalClimaCtrlPesquisa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7103000"
        Me.Text = "Pesquisa de Clima"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grPesqCtrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.frSitPesquisa.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents grPesqCtrl As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public cmdPlst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opPesqHabilitada_001 As VBLibrary.VB6OptionButton
    Public WithEvents opPesqHabilitada_000 As VBLibrary.VB6OptionButton
    Public opPesqHabilitada As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents frSitPesquisa As VBLibrary.VB6Frame
    Public WithEvents opSitPesquisa_001 As VBLibrary.VB6OptionButton
    Public WithEvents opSitPesquisa_000 As VBLibrary.VB6OptionButton
    Public opSitPesquisa As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents txCodFicha As VBLibrary.VB6TextBox
    Public WithEvents txDescricao As VBLibrary.VB6TextBox
    Public WithEvents txCodPesquisa As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents txeDataRegistro As VBLibrary.VB6MaskEdBox
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblFicha As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
End Class
