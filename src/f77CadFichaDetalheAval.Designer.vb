<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadFichaDetalheAval
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadFichaDetalheAval))
        Me.fraQtdAvaliadores = New VBLibrary.VB6Frame
        Me.fraQuadrantes = New VBLibrary.VB6Frame
        Me.cbQ1 = New VBLibrary.VB6ComboBox
        Me.cbQ2 = New VBLibrary.VB6ComboBox
        Me.cbQ3 = New VBLibrary.VB6ComboBox
        Me.cbQ4 = New VBLibrary.VB6ComboBox
        Me.cbQTD1 = New VBLibrary.VB6ComboBox
        Me.cbQTD2 = New VBLibrary.VB6ComboBox
        Me.cbQTD3 = New VBLibrary.VB6ComboBox
        Me.cbQTD4 = New VBLibrary.VB6ComboBox
        Me.Label17 = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.Label19 = New VBLibrary.VB6Label
        Me.Label20 = New VBLibrary.VB6Label
        Me.Label15 = New VBLibrary.VB6Label
        Me.fraExtras = New VBLibrary.VB6Frame
        Me.cmdAdicionaAval = New VBLibrary.VB6CommandButton
        Me.cbQtdAval = New VBLibrary.VB6ComboBox
        Me.cbTipoAvaliador = New VBLibrary.VB6ComboBox
        Me.cmdRemove = New VBLibrary.VB6CommandButton
        Me.grExtra = New VBLibrary.VB6MSFlexGrid
        Me.Label21 = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label29 = New VBLibrary.VB6Label
        Me.Label28 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.fraQtdAvaliadores.SuspendLayout()
        Me.fraQuadrantes.SuspendLayout()
        Me.fraExtras.SuspendLayout()
        CType(Me.grExtra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraQtdAvaliadores
        '
        Me.fraQtdAvaliadores.BackColor = System.Drawing.SystemColors.Control
        Me.fraQtdAvaliadores.Controls.Add(Me.fraQuadrantes)
        Me.fraQtdAvaliadores.Controls.Add(Me.fraExtras)
        Me.fraQtdAvaliadores.Controls.Add(Me.Label11)
        Me.fraQtdAvaliadores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQtdAvaliadores.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQtdAvaliadores.Location = New System.Drawing.Point(8, 88)
        Me.fraQtdAvaliadores.Name = "fraQtdAvaliadores"
        Me.fraQtdAvaliadores.Size = New System.Drawing.Size(705, 225)
        Me.fraQtdAvaliadores.TabIndex = 4
        Me.fraQtdAvaliadores.TabStop = False
        Me.fraQtdAvaliadores.Text = "Informações dos Avaliadores"
        '
        'fraQuadrantes
        '
        Me.fraQuadrantes.BackColor = System.Drawing.SystemColors.Control
        Me.fraQuadrantes.Controls.Add(Me.cbQ1)
        Me.fraQuadrantes.Controls.Add(Me.cbQ2)
        Me.fraQuadrantes.Controls.Add(Me.cbQ3)
        Me.fraQuadrantes.Controls.Add(Me.cbQ4)
        Me.fraQuadrantes.Controls.Add(Me.cbQTD1)
        Me.fraQuadrantes.Controls.Add(Me.cbQTD2)
        Me.fraQuadrantes.Controls.Add(Me.cbQTD3)
        Me.fraQuadrantes.Controls.Add(Me.cbQTD4)
        Me.fraQuadrantes.Controls.Add(Me.Label17)
        Me.fraQuadrantes.Controls.Add(Me.Label18)
        Me.fraQuadrantes.Controls.Add(Me.Label19)
        Me.fraQuadrantes.Controls.Add(Me.Label20)
        Me.fraQuadrantes.Controls.Add(Me.Label15)
        Me.fraQuadrantes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQuadrantes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQuadrantes.Location = New System.Drawing.Point(16, 35)
        Me.fraQuadrantes.Name = "fraQuadrantes"
        Me.fraQuadrantes.Size = New System.Drawing.Size(257, 181)
        Me.fraQuadrantes.TabIndex = 13
        Me.fraQuadrantes.TabStop = False
        Me.fraQuadrantes.Text = "Quadrantes"
        '
        'cbQ1
        '
        Me.cbQ1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQ1.Enabled = False
        Me.cbQ1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQ1.Location = New System.Drawing.Point(8, 32)
        Me.cbQ1.Name = "cbQ1"
        Me.cbQ1.Size = New System.Drawing.Size(129, 21)
        Me.cbQ1.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQ1.TabIndex = 21
        '
        'cbQ2
        '
        Me.cbQ2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQ2.Enabled = False
        Me.cbQ2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQ2.Location = New System.Drawing.Point(8, 72)
        Me.cbQ2.Name = "cbQ2"
        Me.cbQ2.Size = New System.Drawing.Size(129, 21)
        Me.cbQ2.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQ2.TabIndex = 20
        '
        'cbQ3
        '
        Me.cbQ3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQ3.Enabled = False
        Me.cbQ3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQ3.Location = New System.Drawing.Point(8, 112)
        Me.cbQ3.Name = "cbQ3"
        Me.cbQ3.Size = New System.Drawing.Size(129, 21)
        Me.cbQ3.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQ3.TabIndex = 19
        '
        'cbQ4
        '
        Me.cbQ4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQ4.Enabled = False
        Me.cbQ4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQ4.Location = New System.Drawing.Point(8, 152)
        Me.cbQ4.Name = "cbQ4"
        Me.cbQ4.Size = New System.Drawing.Size(129, 21)
        Me.cbQ4.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQ4.TabIndex = 18
        '
        'cbQTD1
        '
        Me.cbQTD1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQTD1.Enabled = False
        Me.cbQTD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQTD1.Location = New System.Drawing.Point(144, 32)
        Me.cbQTD1.Name = "cbQTD1"
        Me.cbQTD1.Size = New System.Drawing.Size(73, 21)
        Me.cbQTD1.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQTD1.TabIndex = 17
        '
        'cbQTD2
        '
        Me.cbQTD2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQTD2.Enabled = False
        Me.cbQTD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQTD2.Location = New System.Drawing.Point(144, 72)
        Me.cbQTD2.Name = "cbQTD2"
        Me.cbQTD2.Size = New System.Drawing.Size(73, 21)
        Me.cbQTD2.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQTD2.TabIndex = 16
        '
        'cbQTD3
        '
        Me.cbQTD3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQTD3.Enabled = False
        Me.cbQTD3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQTD3.Location = New System.Drawing.Point(144, 112)
        Me.cbQTD3.Name = "cbQTD3"
        Me.cbQTD3.Size = New System.Drawing.Size(73, 21)
        Me.cbQTD3.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQTD3.TabIndex = 15
        '
        'cbQTD4
        '
        Me.cbQTD4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQTD4.Enabled = False
        Me.cbQTD4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQTD4.Location = New System.Drawing.Point(144, 152)
        Me.cbQTD4.Name = "cbQTD4"
        Me.cbQTD4.Size = New System.Drawing.Size(73, 21)
        Me.cbQTD4.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQTD4.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(5, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Primeiro:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(5, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 13)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Segundo:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(5, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Terceiro:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(5, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Quarto:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(141, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(103, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Qtd. de Avaliadores:"
        '
        'fraExtras
        '
        Me.fraExtras.BackColor = System.Drawing.SystemColors.Control
        Me.fraExtras.Controls.Add(Me.cmdAdicionaAval)
        Me.fraExtras.Controls.Add(Me.cbQtdAval)
        Me.fraExtras.Controls.Add(Me.cbTipoAvaliador)
        Me.fraExtras.Controls.Add(Me.cmdRemove)
        Me.fraExtras.Controls.Add(Me.grExtra)
        Me.fraExtras.Controls.Add(Me.Label21)
        Me.fraExtras.Controls.Add(Me.Label16)
        Me.fraExtras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraExtras.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraExtras.Location = New System.Drawing.Point(280, 35)
        Me.fraExtras.Name = "fraExtras"
        Me.fraExtras.Size = New System.Drawing.Size(409, 181)
        Me.fraExtras.TabIndex = 5
        Me.fraExtras.TabStop = False
        Me.fraExtras.Text = "Avaliadores Extras"
        '
        'cmdAdicionaAval
        '
        Me.cmdAdicionaAval.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdicionaAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdicionaAval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdicionaAval.Location = New System.Drawing.Point(325, 16)
        Me.cmdAdicionaAval.Name = "cmdAdicionaAval"
        Me.cmdAdicionaAval.Size = New System.Drawing.Size(75, 23)
        Me.cmdAdicionaAval.TabIndex = 9
        Me.cmdAdicionaAval.Text = "&Adiciona"
        Me.cmdAdicionaAval.UseVisualStyleBackColor = False
        '
        'cbQtdAval
        '
        Me.cbQtdAval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQtdAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQtdAval.Location = New System.Drawing.Point(271, 17)
        Me.cbQtdAval.Name = "cbQtdAval"
        Me.cbQtdAval.Size = New System.Drawing.Size(49, 21)
        Me.cbQtdAval.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbQtdAval.TabIndex = 8
        '
        'cbTipoAvaliador
        '
        Me.cbTipoAvaliador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoAvaliador.Location = New System.Drawing.Point(96, 17)
        Me.cbTipoAvaliador.Name = "cbTipoAvaliador"
        Me.cbTipoAvaliador.Size = New System.Drawing.Size(105, 21)
        Me.cbTipoAvaliador.Style = CType(2, VBLibrary.VBRUN.ComboBoxConstants)
        Me.cbTipoAvaliador.TabIndex = 7
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Enabled = False
        Me.cmdRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(8, 150)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(82, 21)
        Me.cmdRemove.TabIndex = 6
        Me.cmdRemove.Text = "&Remove"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'grExtra
        '
        Me.grExtra.AllowBigSelection = False
        Me.grExtra.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grExtra.BackColorBkg = System.Drawing.Color.Empty
        Me.grExtra.BackColorFixed = System.Drawing.Color.Empty
        Me.grExtra.BackColorSel = System.Drawing.Color.Empty
        Me.grExtra.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grExtra.FixedCols = 0
        Me.grExtra.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grExtra.ForeColorFixed = System.Drawing.Color.Empty
        Me.grExtra.ForeColorSel = System.Drawing.Color.Empty
        Me.grExtra.FormatString = Nothing
        Me.grExtra.GridColor = System.Drawing.Color.Empty
        Me.grExtra.GridColorFixed = System.Drawing.Color.Empty
        Me.grExtra.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExtra.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grExtra.GridLineWidth = CType(0, Short)
        Me.grExtra.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grExtra.Location = New System.Drawing.Point(8, 45)
        Me.grExtra.Name = "grExtra"
        Me.grExtra.Redraw = False
        Me.grExtra.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grExtra.Size = New System.Drawing.Size(392, 101)
        Me.grExtra.TabIndex = 10
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(206, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Quantidade"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(3, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Tipo de Avaliador"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(327, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Preencha a quantidade de avaliadores que participarão desta ficha:"
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.Fixed_Single
        Me.Picture1.Controls.Add(Me.Label29)
        Me.Picture1.Controls.Add(Me.Label28)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(721, 49)
        Me.Picture1.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(217, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Tipos de Avaliadores - Ficha Detalhe"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(24, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(426, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Permite selecionar os tipos e quantidades de avaliadores para geração da Ficha co" & _
            "rrente"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(721, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'f77CadFichaDetalheAval
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(721, 321)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.fraQtdAvaliadores)
        Me.HelpContextID = 40101700
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(56, 43)
        Me.MaxButton = False
        Me.Name = "f77CadFichaDetalheAval"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avaliação de Desempenho - Tipo de Avaliadores"
        Me.fraQtdAvaliadores.ResumeLayout(False)
        Me.fraQtdAvaliadores.PerformLayout()
        Me.fraQuadrantes.ResumeLayout(False)
        Me.fraQuadrantes.PerformLayout()
        Me.fraExtras.ResumeLayout(False)
        Me.fraExtras.PerformLayout()
        CType(Me.grExtra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraQtdAvaliadores As VBLibrary.VB6Frame
    Public WithEvents fraQuadrantes As VBLibrary.VB6Frame
    Public WithEvents cbQ1 As VBLibrary.VB6ComboBox
    Public WithEvents cbQ2 As VBLibrary.VB6ComboBox
    Public WithEvents cbQ3 As VBLibrary.VB6ComboBox
    Public WithEvents cbQ4 As VBLibrary.VB6ComboBox
    Public WithEvents cbQTD1 As VBLibrary.VB6ComboBox
    Public WithEvents cbQTD2 As VBLibrary.VB6ComboBox
    Public WithEvents cbQTD3 As VBLibrary.VB6ComboBox
    Public WithEvents cbQTD4 As VBLibrary.VB6ComboBox
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents fraExtras As VBLibrary.VB6Frame
    Public WithEvents cmdAdicionaAval As VBLibrary.VB6CommandButton
    Public WithEvents cbQtdAval As VBLibrary.VB6ComboBox
    Public WithEvents cbTipoAvaliador As VBLibrary.VB6ComboBox
    Public WithEvents cmdRemove As VBLibrary.VB6CommandButton
    Public WithEvents grExtra As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label21 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents Label28 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
