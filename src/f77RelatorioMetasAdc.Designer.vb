<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77RelatorioMetasAdc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77RelatorioMetasAdc))
        Me.cbSelEdicao = New VBLibrary.VB6ComboBox()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.stBar1 = New VBLibrary.VB6StatusBar()
        Me.stBar1_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.lstSituacao = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdDesTodos_002 = New VBLibrary.VB6CommandButton()
        Me.cmdSelTodos_002 = New VBLibrary.VB6CommandButton()
        Me.lstFilial = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdDesTodos_003 = New VBLibrary.VB6CommandButton()
        Me.cmdSelTodos_003 = New VBLibrary.VB6CommandButton()
        Me.lstLotacao = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmdDesTodos_004 = New VBLibrary.VB6CommandButton()
        Me.cmdSelTodos_004 = New VBLibrary.VB6CommandButton()
        Me.lstTipoPessoa = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.lstGrupoCargos = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelTodos_005 = New VBLibrary.VB6CommandButton()
        Me.cmdDesTodos_005 = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.lstCargo = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelTodos_006 = New VBLibrary.VB6CommandButton()
        Me.cmdDesTodos_006 = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.lstGestoresSelecionados = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelTodos_001 = New VBLibrary.VB6CommandButton()
        Me.cmdDesTodos_001 = New VBLibrary.VB6CommandButton()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label10 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.stBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar1_Control.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.SSTab1_TabPage5.SuspendLayout()
        Me.SSTab1_TabPage6.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbSelEdicao
        '
        Me.cbSelEdicao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSelEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSelEdicao.Location = New System.Drawing.Point(48, 120)
        Me.cbSelEdicao.Name = "cbSelEdicao"
        Me.cbSelEdicao.Size = New System.Drawing.Size(123, 21)
        Me.cbSelEdicao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbSelEdicao.TabIndex = 12
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(568, 49)
        Me.Picture1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Controle de Metas"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(265, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Emite o relatório dos gestores e metas de suas equipes"
        '
        'stBar1
        '
        Me.stBar1.Location = New System.Drawing.Point(0, 88)
        Me.stBar1.Name = "stBar1"
        Me.stBar1.Size = New System.Drawing.Size(2, 2)
        Me.stBar1.StatusStrip = Me.stBar1_Control
        '
        'stBar1_Control
        '
        Me.stBar1_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar1_Control.Dock = System.Windows.Forms.DockStyle.Top
        Me.stBar1_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar1_Panel1, Me.stBar1_Panel2})
        Me.stBar1_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar1_Control.Name = "stBar1_Control"
        Me.stBar1_Control.ShowItemToolTips = True
        Me.stBar1_Control.Size = New System.Drawing.Size(568, 22)
        Me.stBar1_Control.TabIndex = 3
        '
        'stBar1_Panel1
        '
        Me.stBar1_Panel1.AutoSize = False
        Me.stBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel1.DoubleClickEnabled = True
        Me.stBar1_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel1.Name = "stBar1_Panel1"
        Me.stBar1_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel1.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "nome" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Nome:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4099" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel1.Text = "Nome:"
        Me.stBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBar1_Panel2
        '
        Me.stBar1_Panel2.AutoSize = False
        Me.stBar1_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel2.DoubleClickEnabled = True
        Me.stBar1_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar1_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel2.Name = "stBar1_Panel2"
        Me.stBar1_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel2.Tag = "Key" & Global.Microsoft.VisualBasic.ChrW(13) & "abrangencia" & Global.Microsoft.VisualBasic.ChrW(10) & "Text" & Global.Microsoft.VisualBasic.ChrW(13) & "Abrangência:" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4399" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel2.Text = "Abrangência:"
        Me.stBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage6)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 152)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(552, 365)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 4
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 7
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.lstSituacao)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(544, 337)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Situações"
        '
        'lstSituacao
        '
        Me.lstSituacao.CheckOnClick = True
        Me.lstSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSituacao.Location = New System.Drawing.Point(16, 16)
        Me.lstSituacao.Name = "lstSituacao"
        Me.lstSituacao.Size = New System.Drawing.Size(501, 304)
        Me.lstSituacao.TabIndex = 10
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesTodos_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdSelTodos_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstFilial)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(544, 337)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Filiais"
        '
        'cmdDesTodos_002
        '
        Me.cmdDesTodos_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_002.Location = New System.Drawing.Point(434, 313)
        Me.cmdDesTodos_002.Name = "cmdDesTodos_002"
        Me.cmdDesTodos_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_002.TabIndex = 16
        Me.cmdDesTodos_002.Text = "Desmarca Todos"
        Me.cmdDesTodos_002.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_002
        '
        Me.cmdSelTodos_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_002.Location = New System.Drawing.Point(328, 313)
        Me.cmdSelTodos_002.Name = "cmdSelTodos_002"
        Me.cmdSelTodos_002.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_002.TabIndex = 15
        Me.cmdSelTodos_002.Text = "Marca Todos"
        Me.cmdSelTodos_002.UseVisualStyleBackColor = False
        '
        'lstFilial
        '
        Me.lstFilial.CheckOnClick = True
        Me.lstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFilial.Location = New System.Drawing.Point(16, 16)
        Me.lstFilial.Name = "lstFilial"
        Me.lstFilial.Size = New System.Drawing.Size(517, 289)
        Me.lstFilial.TabIndex = 14
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesTodos_003)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdSelTodos_003)
        Me.SSTab1_TabPage2.Controls.Add(Me.lstLotacao)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(544, 337)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Lotações"
        '
        'cmdDesTodos_003
        '
        Me.cmdDesTodos_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_003.Location = New System.Drawing.Point(434, 313)
        Me.cmdDesTodos_003.Name = "cmdDesTodos_003"
        Me.cmdDesTodos_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_003.TabIndex = 19
        Me.cmdDesTodos_003.Text = "Desmarca Todos"
        Me.cmdDesTodos_003.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_003
        '
        Me.cmdSelTodos_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_003.Location = New System.Drawing.Point(328, 313)
        Me.cmdSelTodos_003.Name = "cmdSelTodos_003"
        Me.cmdSelTodos_003.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_003.TabIndex = 18
        Me.cmdSelTodos_003.Text = "Marca Todos"
        Me.cmdSelTodos_003.UseVisualStyleBackColor = False
        '
        'lstLotacao
        '
        Me.lstLotacao.CheckOnClick = True
        Me.lstLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotacao.Location = New System.Drawing.Point(16, 16)
        Me.lstLotacao.Name = "lstLotacao"
        Me.lstLotacao.Size = New System.Drawing.Size(517, 289)
        Me.lstLotacao.TabIndex = 17
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdDesTodos_004)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdSelTodos_004)
        Me.SSTab1_TabPage3.Controls.Add(Me.lstTipoPessoa)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(544, 337)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Tipos de Pessoa"
        '
        'cmdDesTodos_004
        '
        Me.cmdDesTodos_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_004.Location = New System.Drawing.Point(434, 313)
        Me.cmdDesTodos_004.Name = "cmdDesTodos_004"
        Me.cmdDesTodos_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_004.TabIndex = 22
        Me.cmdDesTodos_004.Text = "Desmarca Todos"
        Me.cmdDesTodos_004.UseVisualStyleBackColor = False
        '
        'cmdSelTodos_004
        '
        Me.cmdSelTodos_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_004.Location = New System.Drawing.Point(328, 313)
        Me.cmdSelTodos_004.Name = "cmdSelTodos_004"
        Me.cmdSelTodos_004.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_004.TabIndex = 21
        Me.cmdSelTodos_004.Text = "Marca Todos"
        Me.cmdSelTodos_004.UseVisualStyleBackColor = False
        '
        'lstTipoPessoa
        '
        Me.lstTipoPessoa.CheckOnClick = True
        Me.lstTipoPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTipoPessoa.Location = New System.Drawing.Point(16, 16)
        Me.lstTipoPessoa.Name = "lstTipoPessoa"
        Me.lstTipoPessoa.Size = New System.Drawing.Size(517, 289)
        Me.lstTipoPessoa.TabIndex = 20
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.lstGrupoCargos)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdSelTodos_005)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdDesTodos_005)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(544, 337)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Grupos de Atividades"
        '
        'lstGrupoCargos
        '
        Me.lstGrupoCargos.CheckOnClick = True
        Me.lstGrupoCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGrupoCargos.Location = New System.Drawing.Point(16, 16)
        Me.lstGrupoCargos.Name = "lstGrupoCargos"
        Me.lstGrupoCargos.Size = New System.Drawing.Size(517, 289)
        Me.lstGrupoCargos.TabIndex = 25
        '
        'cmdSelTodos_005
        '
        Me.cmdSelTodos_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_005.Location = New System.Drawing.Point(328, 313)
        Me.cmdSelTodos_005.Name = "cmdSelTodos_005"
        Me.cmdSelTodos_005.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_005.TabIndex = 24
        Me.cmdSelTodos_005.Text = "Marca Todos"
        Me.cmdSelTodos_005.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_005
        '
        Me.cmdDesTodos_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_005.Location = New System.Drawing.Point(434, 313)
        Me.cmdDesTodos_005.Name = "cmdDesTodos_005"
        Me.cmdDesTodos_005.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_005.TabIndex = 23
        Me.cmdDesTodos_005.Text = "Desmarca Todos"
        Me.cmdDesTodos_005.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.lstCargo)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdSelTodos_006)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdDesTodos_006)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(544, 337)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Cargos"
        '
        'lstCargo
        '
        Me.lstCargo.CheckOnClick = True
        Me.lstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCargo.Location = New System.Drawing.Point(16, 16)
        Me.lstCargo.Name = "lstCargo"
        Me.lstCargo.Size = New System.Drawing.Size(517, 289)
        Me.lstCargo.TabIndex = 28
        '
        'cmdSelTodos_006
        '
        Me.cmdSelTodos_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_006.Location = New System.Drawing.Point(328, 313)
        Me.cmdSelTodos_006.Name = "cmdSelTodos_006"
        Me.cmdSelTodos_006.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_006.TabIndex = 27
        Me.cmdSelTodos_006.Text = "Marca Todos"
        Me.cmdSelTodos_006.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_006
        '
        Me.cmdDesTodos_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_006.Location = New System.Drawing.Point(434, 313)
        Me.cmdDesTodos_006.Name = "cmdDesTodos_006"
        Me.cmdDesTodos_006.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_006.TabIndex = 26
        Me.cmdDesTodos_006.Text = "Desmarca Todos"
        Me.cmdDesTodos_006.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Controls.Add(Me.lstGestoresSelecionados)
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdSelTodos_001)
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdDesTodos_001)
        Me.SSTab1_TabPage6.Controls.Add(Me.Label6)
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(544, 337)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "Gestores Selecionados"
        '
        'lstGestoresSelecionados
        '
        Me.lstGestoresSelecionados.CheckOnClick = True
        Me.lstGestoresSelecionados.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGestoresSelecionados.ItemDataValues = "lstGestoresSelecionados\r0"
        Me.lstGestoresSelecionados.Location = New System.Drawing.Point(16, 36)
        Me.lstGestoresSelecionados.Name = "lstGestoresSelecionados"
        Me.lstGestoresSelecionados.Size = New System.Drawing.Size(517, 259)
        Me.lstGestoresSelecionados.TabIndex = 31
        '
        'cmdSelTodos_001
        '
        Me.cmdSelTodos_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos_001.Location = New System.Drawing.Point(328, 313)
        Me.cmdSelTodos_001.Name = "cmdSelTodos_001"
        Me.cmdSelTodos_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdSelTodos_001.TabIndex = 30
        Me.cmdSelTodos_001.Text = "Marca Todos"
        Me.cmdSelTodos_001.UseVisualStyleBackColor = False
        '
        'cmdDesTodos_001
        '
        Me.cmdDesTodos_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesTodos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesTodos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesTodos_001.Location = New System.Drawing.Point(434, 313)
        Me.cmdDesTodos_001.Name = "cmdDesTodos_001"
        Me.cmdDesTodos_001.Size = New System.Drawing.Size(100, 21)
        Me.cmdDesTodos_001.TabIndex = 29
        Me.cmdDesTodos_001.Text = "Desmarca Todos"
        Me.cmdDesTodos_001.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(16, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Empresa - Matrícula - Nome"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(568, 39)
        Me.CRTBAR1.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 123)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Edição"
        '
        'f77RelatorioMetasAdc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(568, 527)
        Me.Controls.Add(Me.stBar1)
        Me.Controls.Add(Me.cbSelEdicao)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.stBar1_Control)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77RelatorioMetasAdc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatórios"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.stBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar1_Control.ResumeLayout(False)
        Me.stBar1_Control.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.SSTab1_TabPage6.ResumeLayout(False)
        Me.SSTab1_TabPage6.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public cmdSelTodos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdDesTodos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents cbSelEdicao As VBLibrary.VB6ComboBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents stBar1 As VBLibrary.VB6StatusBar
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents lstSituacao As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesTodos_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos_002 As VBLibrary.VB6CommandButton
    Public WithEvents lstFilial As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesTodos_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos_003 As VBLibrary.VB6CommandButton
    Public WithEvents lstLotacao As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesTodos_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos_004 As VBLibrary.VB6CommandButton
    Public WithEvents lstTipoPessoa As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents lstGrupoCargos As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelTodos_005 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesTodos_005 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents lstCargo As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelTodos_006 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesTodos_006 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents lstGestoresSelecionados As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdSelTodos_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesTodos_001 As VBLibrary.VB6CommandButton
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents stBar1_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
End Class
