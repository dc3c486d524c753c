<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CadSubParametros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CadSubParametros))
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.grAval = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkNotificaAvaliador = New VBLibrary.VB6CheckBox()
        Me.chkUsaGrupoConceitos = New VBLibrary.VB6CheckBox()
        Me.cbEixo = New VBLibrary.VB6ComboBox()
        Me.cbTipoFicha = New VBLibrary.VB6ComboBox()
        Me.cmdPL = New VBLibrary.VB6CommandButton()
        Me.txGrupoTendencias = New VBLibrary.VB6TextBox()
        Me.chkFinalizada = New VBLibrary.VB6CheckBox()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txTempoMinAdmissao = New VBLibrary.VB6TextBox()
        Me.fraMetas = New VBLibrary.VB6Frame()
        Me.txQtdMaxMetas = New VBLibrary.VB6TextBox()
        Me.txQtdMinMetas = New VBLibrary.VB6TextBox()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.fraQuadrantes = New VBLibrary.VB6Frame()
        Me.cbQ1 = New VBLibrary.VB6ComboBox()
        Me.cbQ2 = New VBLibrary.VB6ComboBox()
        Me.cbQ3 = New VBLibrary.VB6ComboBox()
        Me.cbQ4 = New VBLibrary.VB6ComboBox()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.txTextoFim = New VBLibrary.VB6TextBox()
        Me.txTextoInicio = New VBLibrary.VB6TextBox()
        Me.chkPermiteAvalExterna = New VBLibrary.VB6CheckBox()
        Me.chkPermiteAlterarResposta = New VBLibrary.VB6CheckBox()
        Me.chkUsaConsensual = New VBLibrary.VB6CheckBox()
        Me.chkPermiteIndividual = New VBLibrary.VB6CheckBox()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.txPesoTotal = New VBLibrary.VB6TextBox()
        Me.cbTratativaPeso = New VBLibrary.VB6ComboBox()
        Me.cbTipoAvaliacao = New VBLibrary.VB6ComboBox()
        Me.txNome = New VBLibrary.VB6TextBox()
        Me.txeDtIniRevisao = New VBLibrary.VB6MaskEdBox()
        Me.txeDtIniInclusao = New VBLibrary.VB6MaskEdBox()
        Me.txeDtFimInclusao = New VBLibrary.VB6MaskEdBox()
        Me.txeDtFimRevisao = New VBLibrary.VB6MaskEdBox()
        Me.txeDtFimAvaliacao = New VBLibrary.VB6MaskEdBox()
        Me.txeDtIniAvaliacao = New VBLibrary.VB6MaskEdBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.lblGrupoTendencias = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.stBar1 = New VBLibrary.VB6StatusBar()
        Me.stBar1_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar1_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit
        Me.SSTab1.SuspendLayout
        Me.SSTab1_TabPage0.SuspendLayout
        CType(Me.grAval, System.ComponentModel.ISupportInitialize).BeginInit
        Me.SSTab1_TabPage1.SuspendLayout
        Me.Frame1.SuspendLayout
        Me.fraMetas.SuspendLayout
        Me.fraQuadrantes.SuspendLayout
        CType(Me.stBar1, System.ComponentModel.ISupportInitialize).BeginInit
        Me.stBar1_Control.SuspendLayout
        Me.SuspendLayout
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(917, 49)
        Me.picTitulo.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = true
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(244, 13)
        Me.lblTitulo.TabIndex = 24
        Me.lblTitulo.Text = "Gestão de Desempenho - Tipos de Fichas"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = true
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 26)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(570, 13)
        Me.lblSubtitulo.TabIndex = 25
        Me.lblSubtitulo.Text = "Permite cadastrar todas informações necessárias para criação das diversas fichas"& _ 
    " de avaliação da Edição selecionada."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(917, 39)
        Me.CRTBAR1.TabIndex = 23
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 118)
        Me.SSTab1.Multiline = true
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = true
        Me.SSTab1.Size = New System.Drawing.Size(902, 454)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(1,Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 26
        Me.SSTab1.TabMaxWidth = 0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage0.Controls.Add(Me.grAval)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(894, 426)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Tipos de Fichas da Edição"
        '
        'grAval
        '
        Me.grAval.AllowBigSelection = false
        Me.grAval.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grAval.BackColorBkg = System.Drawing.Color.Empty
        Me.grAval.BackColorFixed = System.Drawing.Color.Empty
        Me.grAval.BackColorSel = System.Drawing.Color.Empty
        Me.grAval.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grAval.FixedCols = 0
        Me.grAval.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.grAval.ForeColorFixed = System.Drawing.Color.Empty
        Me.grAval.ForeColorSel = System.Drawing.Color.Empty
        Me.grAval.FormatString = Nothing
        Me.grAval.GridColor = System.Drawing.Color.Empty
        Me.grAval.GridColorFixed = System.Drawing.Color.Empty
        Me.grAval.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grAval.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grAval.GridLineWidth = CType(0,Short)
        Me.grAval.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grAval.Location = New System.Drawing.Point(11, 28)
        Me.grAval.Name = "grAval"
        Me.grAval.Redraw = false
        Me.grAval.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grAval.Size = New System.Drawing.Size(882, 385)
        Me.grAval.TabIndex = 30
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.chkNotificaAvaliador)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkUsaGrupoConceitos)
        Me.SSTab1_TabPage1.Controls.Add(Me.cbEixo)
        Me.SSTab1_TabPage1.Controls.Add(Me.cbTipoFicha)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPL)
        Me.SSTab1_TabPage1.Controls.Add(Me.txGrupoTendencias)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkFinalizada)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Controls.Add(Me.txPesoTotal)
        Me.SSTab1_TabPage1.Controls.Add(Me.cbTratativaPeso)
        Me.SSTab1_TabPage1.Controls.Add(Me.cbTipoAvaliacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txNome)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDtIniRevisao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDtIniInclusao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDtFimInclusao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDtFimRevisao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDtFimAvaliacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.txeDtIniAvaliacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label25)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label26)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblGrupoTendencias)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label16)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label15)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label14)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label12)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label8)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label7)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label4)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(894, 426)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Edição"
        '
        'chkNotificaAvaliador
        '
        Me.chkNotificaAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.chkNotificaAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.chkNotificaAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNotificaAvaliador.Location = New System.Drawing.Point(170, 55)
        Me.chkNotificaAvaliador.Name = "chkNotificaAvaliador"
        Me.chkNotificaAvaliador.Size = New System.Drawing.Size(273, 17)
        Me.chkNotificaAvaliador.TabIndex = 64
        Me.chkNotificaAvaliador.Text = "Notificação de Questionário pendente de avaliação"
        Me.ToolTip1.SetToolTip(Me.chkNotificaAvaliador, "Utiliza nota final a partir de consenso entre gestor e avaliado")
        Me.chkNotificaAvaliador.UseVisualStyleBackColor = false
        Me.chkNotificaAvaliador.Visible = false
        '
        'chkUsaGrupoConceitos
        '
        Me.chkUsaGrupoConceitos.BackColor = System.Drawing.SystemColors.Control
        Me.chkUsaGrupoConceitos.Checked = true
        Me.chkUsaGrupoConceitos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUsaGrupoConceitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.chkUsaGrupoConceitos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUsaGrupoConceitos.Location = New System.Drawing.Point(12, 55)
        Me.chkUsaGrupoConceitos.Name = "chkUsaGrupoConceitos"
        Me.chkUsaGrupoConceitos.Size = New System.Drawing.Size(145, 17)
        Me.chkUsaGrupoConceitos.TabIndex = 61
        Me.chkUsaGrupoConceitos.Text = "Usa Grupo de Conceitos"
        Me.ToolTip1.SetToolTip(Me.chkUsaGrupoConceitos, "Utiliza nota final a partir de consenso entre gestor e avaliado")
        Me.chkUsaGrupoConceitos.UseVisualStyleBackColor = false
        Me.chkUsaGrupoConceitos.Visible = false
        '
        'cbEixo
        '
        Me.cbEixo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEixo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cbEixo.Location = New System.Drawing.Point(627, 27)
        Me.cbEixo.Name = "cbEixo"
        Me.cbEixo.Size = New System.Drawing.Size(49, 21)
        Me.cbEixo.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbEixo.TabIndex = 58
        '
        'cbTipoFicha
        '
        Me.cbTipoFicha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cbTipoFicha.Location = New System.Drawing.Point(12, 27)
        Me.cbTipoFicha.Name = "cbTipoFicha"
        Me.cbTipoFicha.Size = New System.Drawing.Size(147, 21)
        Me.cbTipoFicha.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTipoFicha.TabIndex = 57
        '
        'cmdPL
        '
        Me.cmdPL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cmdPL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPL.Location = New System.Drawing.Point(65, 395)
        Me.cmdPL.Name = "cmdPL"
        Me.cmdPL.Size = New System.Drawing.Size(24, 21)
        Me.cmdPL.TabIndex = 52
        Me.cmdPL.Text = "..."
        Me.cmdPL.UseVisualStyleBackColor = false
        '
        'txGrupoTendencias
        '
        Me.txGrupoTendencias.Enabled = false
        Me.txGrupoTendencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txGrupoTendencias.Location = New System.Drawing.Point(13, 395)
        Me.txGrupoTendencias.Name = "txGrupoTendencias"
        Me.txGrupoTendencias.Size = New System.Drawing.Size(49, 20)
        Me.txGrupoTendencias.TabIndex = 51
        '
        'chkFinalizada
        '
        Me.chkFinalizada.BackColor = System.Drawing.SystemColors.Control
        Me.chkFinalizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.chkFinalizada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFinalizada.Location = New System.Drawing.Point(816, 55)
        Me.chkFinalizada.Name = "chkFinalizada"
        Me.chkFinalizada.Size = New System.Drawing.Size(73, 16)
        Me.chkFinalizada.TabIndex = 50
        Me.chkFinalizada.Text = "Finalizada"
        Me.ToolTip1.SetToolTip(Me.chkFinalizada, "Finaliza as fichas provenientes deste parâmetro, impedindo seu acesso de criação "& _ 
        "ou edição")
        Me.chkFinalizada.UseVisualStyleBackColor = false
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txTempoMinAdmissao)
        Me.Frame1.Controls.Add(Me.fraMetas)
        Me.Frame1.Controls.Add(Me.fraQuadrantes)
        Me.Frame1.Controls.Add(Me.txTextoFim)
        Me.Frame1.Controls.Add(Me.txTextoInicio)
        Me.Frame1.Controls.Add(Me.chkPermiteAvalExterna)
        Me.Frame1.Controls.Add(Me.chkPermiteAlterarResposta)
        Me.Frame1.Controls.Add(Me.chkUsaConsensual)
        Me.Frame1.Controls.Add(Me.chkPermiteIndividual)
        Me.Frame1.Controls.Add(Me.Label24)
        Me.Frame1.Controls.Add(Me.Label23)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 76)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(877, 289)
        Me.Frame1.TabIndex = 27
        Me.Frame1.TabStop = false
        Me.Frame1.Text = "Opcionais"
        '
        'txTempoMinAdmissao
        '
        Me.txTempoMinAdmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txTempoMinAdmissao.Location = New System.Drawing.Point(781, 262)
        Me.txTempoMinAdmissao.MaxLength = 3
        Me.txTempoMinAdmissao.Name = "txTempoMinAdmissao"
        Me.txTempoMinAdmissao.Size = New System.Drawing.Size(35, 20)
        Me.txTempoMinAdmissao.TabIndex = 54
        Me.txTempoMinAdmissao.Text = "0"
        Me.ToolTip1.SetToolTip(Me.txTempoMinAdmissao, "Informe a quantidade mínima de meses que um colaborador deve possuir a partir da "& _ 
        "admissão para ser incluso na geração da ficha. (Zero inclui todos)")
        '
        'fraMetas
        '
        Me.fraMetas.BackColor = System.Drawing.SystemColors.Control
        Me.fraMetas.Controls.Add(Me.txQtdMaxMetas)
        Me.fraMetas.Controls.Add(Me.txQtdMinMetas)
        Me.fraMetas.Controls.Add(Me.Label22)
        Me.fraMetas.Controls.Add(Me.Label21)
        Me.fraMetas.Enabled = false
        Me.fraMetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.fraMetas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMetas.Location = New System.Drawing.Point(696, 194)
        Me.fraMetas.Name = "fraMetas"
        Me.fraMetas.Size = New System.Drawing.Size(153, 62)
        Me.fraMetas.TabIndex = 46
        Me.fraMetas.TabStop = false
        Me.fraMetas.Text = "Quantidade de Metas"
        '
        'txQtdMaxMetas
        '
        Me.txQtdMaxMetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txQtdMaxMetas.Location = New System.Drawing.Point(72, 32)
        Me.txQtdMaxMetas.MaxLength = 3
        Me.txQtdMaxMetas.Name = "txQtdMaxMetas"
        Me.txQtdMaxMetas.Size = New System.Drawing.Size(49, 20)
        Me.txQtdMaxMetas.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txQtdMaxMetas, "Quantidade máxima de metas permitida")
        '
        'txQtdMinMetas
        '
        Me.txQtdMinMetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txQtdMinMetas.Location = New System.Drawing.Point(16, 32)
        Me.txQtdMinMetas.MaxLength = 3
        Me.txQtdMinMetas.Name = "txQtdMinMetas"
        Me.txQtdMinMetas.Size = New System.Drawing.Size(49, 20)
        Me.txQtdMinMetas.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txQtdMinMetas, "Quantidade mínima de metas permitida")
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(69, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 48
        Me.Label22.Text = "Máximo:"
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(13, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "Mínimo:"
        '
        'fraQuadrantes
        '
        Me.fraQuadrantes.BackColor = System.Drawing.SystemColors.Control
        Me.fraQuadrantes.Controls.Add(Me.cbQ1)
        Me.fraQuadrantes.Controls.Add(Me.cbQ2)
        Me.fraQuadrantes.Controls.Add(Me.cbQ3)
        Me.fraQuadrantes.Controls.Add(Me.cbQ4)
        Me.fraQuadrantes.Controls.Add(Me.Label17)
        Me.fraQuadrantes.Controls.Add(Me.Label18)
        Me.fraQuadrantes.Controls.Add(Me.Label19)
        Me.fraQuadrantes.Controls.Add(Me.Label20)
        Me.fraQuadrantes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.fraQuadrantes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQuadrantes.Location = New System.Drawing.Point(696, 12)
        Me.fraQuadrantes.Name = "fraQuadrantes"
        Me.fraQuadrantes.Size = New System.Drawing.Size(153, 181)
        Me.fraQuadrantes.TabIndex = 41
        Me.fraQuadrantes.TabStop = false
        Me.fraQuadrantes.Text = "Quadrantes"
        '
        'cbQ1
        '
        Me.cbQ1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQ1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cbQ1.Location = New System.Drawing.Point(8, 32)
        Me.cbQ1.Name = "cbQ1"
        Me.cbQ1.Size = New System.Drawing.Size(129, 21)
        Me.cbQ1.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbQ1.TabIndex = 11
        '
        'cbQ2
        '
        Me.cbQ2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQ2.Enabled = false
        Me.cbQ2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cbQ2.Location = New System.Drawing.Point(8, 72)
        Me.cbQ2.Name = "cbQ2"
        Me.cbQ2.Size = New System.Drawing.Size(129, 21)
        Me.cbQ2.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbQ2.TabIndex = 12
        '
        'cbQ3
        '
        Me.cbQ3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQ3.Enabled = false
        Me.cbQ3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cbQ3.Location = New System.Drawing.Point(8, 112)
        Me.cbQ3.Name = "cbQ3"
        Me.cbQ3.Size = New System.Drawing.Size(129, 21)
        Me.cbQ3.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbQ3.TabIndex = 13
        '
        'cbQ4
        '
        Me.cbQ4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQ4.Enabled = false
        Me.cbQ4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cbQ4.Location = New System.Drawing.Point(8, 152)
        Me.cbQ4.Name = "cbQ4"
        Me.cbQ4.Size = New System.Drawing.Size(129, 21)
        Me.cbQ4.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbQ4.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(5, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 13)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "Primeiro:"
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(5, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 13)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Segundo:"
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(5, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Terceiro:"
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(5, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 13)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Quarto:"
        '
        'txTextoFim
        '
        Me.txTextoFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txTextoFim.Location = New System.Drawing.Point(8, 184)
        Me.txTextoFim.MaxLength = 500
        Me.txTextoFim.Multiline = true
        Me.txTextoFim.Name = "txTextoFim"
        Me.txTextoFim.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txTextoFim.Size = New System.Drawing.Size(673, 97)
        Me.txTextoFim.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txTextoFim, "Frase final visualizada ao término da avaliação")
        '
        'txTextoInicio
        '
        Me.txTextoInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txTextoInicio.Location = New System.Drawing.Point(8, 61)
        Me.txTextoInicio.MaxLength = 500
        Me.txTextoInicio.Multiline = true
        Me.txTextoInicio.Name = "txTextoInicio"
        Me.txTextoInicio.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txTextoInicio.Size = New System.Drawing.Size(673, 97)
        Me.txTextoInicio.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txTextoInicio, "Frase inicial visualizada no início da avaliação")
        '
        'chkPermiteAvalExterna
        '
        Me.chkPermiteAvalExterna.BackColor = System.Drawing.SystemColors.Control
        Me.chkPermiteAvalExterna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.chkPermiteAvalExterna.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPermiteAvalExterna.Location = New System.Drawing.Point(326, 22)
        Me.chkPermiteAvalExterna.Name = "chkPermiteAvalExterna"
        Me.chkPermiteAvalExterna.Size = New System.Drawing.Size(140, 17)
        Me.chkPermiteAvalExterna.TabIndex = 7
        Me.chkPermiteAvalExterna.Text = "Permite Aval. Externa"
        Me.ToolTip1.SetToolTip(Me.chkPermiteAvalExterna, "Permite adicionar novos quadrantes de avaliação como clientes, fornecedores  e pa"& _ 
        "rceiros")
        Me.chkPermiteAvalExterna.UseVisualStyleBackColor = false
        '
        'chkPermiteAlterarResposta
        '
        Me.chkPermiteAlterarResposta.BackColor = System.Drawing.SystemColors.Control
        Me.chkPermiteAlterarResposta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.chkPermiteAlterarResposta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPermiteAlterarResposta.Location = New System.Drawing.Point(182, 22)
        Me.chkPermiteAlterarResposta.Name = "chkPermiteAlterarResposta"
        Me.chkPermiteAlterarResposta.Size = New System.Drawing.Size(140, 17)
        Me.chkPermiteAlterarResposta.TabIndex = 6
        Me.chkPermiteAlterarResposta.Text = "Permite Alt. Resposta"
        Me.ToolTip1.SetToolTip(Me.chkPermiteAlterarResposta, "Permite que o avaliador possa alterar suas respostas se ainda estiver no periodo"& _ 
        " de avaliação")
        Me.chkPermiteAlterarResposta.UseVisualStyleBackColor = false
        '
        'chkUsaConsensual
        '
        Me.chkUsaConsensual.BackColor = System.Drawing.SystemColors.Control
        Me.chkUsaConsensual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.chkUsaConsensual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUsaConsensual.Location = New System.Drawing.Point(469, 22)
        Me.chkUsaConsensual.Name = "chkUsaConsensual"
        Me.chkUsaConsensual.Size = New System.Drawing.Size(144, 17)
        Me.chkUsaConsensual.TabIndex = 8
        Me.chkUsaConsensual.Text = "Usa Aval. Consensual"
        Me.ToolTip1.SetToolTip(Me.chkUsaConsensual, "Utiliza nota final a partir de consenso entre gestor e avaliado")
        Me.chkUsaConsensual.UseVisualStyleBackColor = false
        '
        'chkPermiteIndividual
        '
        Me.chkPermiteIndividual.BackColor = System.Drawing.SystemColors.Control
        Me.chkPermiteIndividual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.chkPermiteIndividual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPermiteIndividual.Location = New System.Drawing.Point(8, 22)
        Me.chkPermiteIndividual.Name = "chkPermiteIndividual"
        Me.chkPermiteIndividual.Size = New System.Drawing.Size(171, 17)
        Me.chkPermiteIndividual.TabIndex = 5
        Me.chkPermiteIndividual.Text = "Permite Colabs. Específicos"
        Me.ToolTip1.SetToolTip(Me.chkPermiteIndividual, "Permite criar fichas específicas para colaboradores independente da abrangência")
        Me.chkPermiteIndividual.UseVisualStyleBackColor = false
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(820, 264)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 13)
        Me.Label24.TabIndex = 56
        Me.Label24.Text = "(meses)"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(697, 257)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 29)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "Colaboradores com mais de:"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 169)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Texto de fim da avaliação"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(5, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(155, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Texto de abertura da avaliação"
        '
        'txPesoTotal
        '
        Me.txPesoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txPesoTotal.Location = New System.Drawing.Point(816, 27)
        Me.txPesoTotal.MaxLength = 6
        Me.txPesoTotal.Name = "txPesoTotal"
        Me.txPesoTotal.Size = New System.Drawing.Size(67, 20)
        Me.txPesoTotal.TabIndex = 4
        '
        'cbTratativaPeso
        '
        Me.cbTratativaPeso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTratativaPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cbTratativaPeso.Location = New System.Drawing.Point(683, 27)
        Me.cbTratativaPeso.Name = "cbTratativaPeso"
        Me.cbTratativaPeso.Size = New System.Drawing.Size(121, 21)
        Me.cbTratativaPeso.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTratativaPeso.TabIndex = 3
        '
        'cbTipoAvaliacao
        '
        Me.cbTipoAvaliacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.cbTipoAvaliacao.Location = New System.Drawing.Point(500, 27)
        Me.cbTipoAvaliacao.Name = "cbTipoAvaliacao"
        Me.cbTipoAvaliacao.Size = New System.Drawing.Size(117, 21)
        Me.cbTipoAvaliacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTipoAvaliacao.TabIndex = 2
        '
        'txNome
        '
        Me.txNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txNome.Location = New System.Drawing.Point(170, 27)
        Me.txNome.MaxLength = 70
        Me.txNome.Name = "txNome"
        Me.txNome.Size = New System.Drawing.Size(322, 20)
        Me.txNome.TabIndex = 1
        '
        'txeDtIniRevisao
        '
        Me.txeDtIniRevisao.AllowPromptAsInput = false
        Me.txeDtIniRevisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txeDtIniRevisao.HidePromptOnLeave = true
        Me.txeDtIniRevisao.Location = New System.Drawing.Point(807, 373)
        Me.txeDtIniRevisao.Mask = "##/##/####"
        Me.txeDtIniRevisao.Name = "txeDtIniRevisao"
        Me.txeDtIniRevisao.ResetOnPrompt = false
        Me.txeDtIniRevisao.ResetOnSpace = false
        Me.txeDtIniRevisao.Size = New System.Drawing.Size(81, 20)
        Me.txeDtIniRevisao.TabIndex = 21
        Me.txeDtIniRevisao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.txeDtIniRevisao, "Data inicio para possivel manutenção da ficha")
        '
        'txeDtIniInclusao
        '
        Me.txeDtIniInclusao.AllowPromptAsInput = false
        Me.txeDtIniInclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txeDtIniInclusao.HidePromptOnLeave = true
        Me.txeDtIniInclusao.Location = New System.Drawing.Point(383, 373)
        Me.txeDtIniInclusao.Mask = "##/##/####"
        Me.txeDtIniInclusao.Name = "txeDtIniInclusao"
        Me.txeDtIniInclusao.ResetOnPrompt = false
        Me.txeDtIniInclusao.ResetOnSpace = false
        Me.txeDtIniInclusao.Size = New System.Drawing.Size(81, 20)
        Me.txeDtIniInclusao.TabIndex = 17
        Me.txeDtIniInclusao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.txeDtIniInclusao, "Data inicio da inclusao dos itens da ficha pelo gestor ou operador")
        '
        'txeDtFimInclusao
        '
        Me.txeDtFimInclusao.AllowPromptAsInput = false
        Me.txeDtFimInclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txeDtFimInclusao.HidePromptOnLeave = true
        Me.txeDtFimInclusao.Location = New System.Drawing.Point(383, 397)
        Me.txeDtFimInclusao.Mask = "##/##/####"
        Me.txeDtFimInclusao.Name = "txeDtFimInclusao"
        Me.txeDtFimInclusao.ResetOnPrompt = false
        Me.txeDtFimInclusao.ResetOnSpace = false
        Me.txeDtFimInclusao.Size = New System.Drawing.Size(81, 20)
        Me.txeDtFimInclusao.TabIndex = 18
        Me.txeDtFimInclusao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.txeDtFimInclusao, "Data fim da inclusao dos itens da ficha pelo gestor ou operador")
        '
        'txeDtFimRevisao
        '
        Me.txeDtFimRevisao.AllowPromptAsInput = false
        Me.txeDtFimRevisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txeDtFimRevisao.HidePromptOnLeave = true
        Me.txeDtFimRevisao.Location = New System.Drawing.Point(807, 397)
        Me.txeDtFimRevisao.Mask = "##/##/####"
        Me.txeDtFimRevisao.Name = "txeDtFimRevisao"
        Me.txeDtFimRevisao.ResetOnPrompt = false
        Me.txeDtFimRevisao.ResetOnSpace = false
        Me.txeDtFimRevisao.Size = New System.Drawing.Size(81, 20)
        Me.txeDtFimRevisao.TabIndex = 22
        Me.txeDtFimRevisao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.txeDtFimRevisao, "Data fim para possivel manutenção da ficha")
        '
        'txeDtFimAvaliacao
        '
        Me.txeDtFimAvaliacao.AllowPromptAsInput = false
        Me.txeDtFimAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txeDtFimAvaliacao.HidePromptOnLeave = true
        Me.txeDtFimAvaliacao.Location = New System.Drawing.Point(599, 397)
        Me.txeDtFimAvaliacao.Mask = "##/##/####"
        Me.txeDtFimAvaliacao.Name = "txeDtFimAvaliacao"
        Me.txeDtFimAvaliacao.ResetOnPrompt = false
        Me.txeDtFimAvaliacao.ResetOnSpace = false
        Me.txeDtFimAvaliacao.Size = New System.Drawing.Size(81, 20)
        Me.txeDtFimAvaliacao.TabIndex = 20
        Me.txeDtFimAvaliacao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.txeDtFimAvaliacao, "Data fim da avaliação da ficha")
        '
        'txeDtIniAvaliacao
        '
        Me.txeDtIniAvaliacao.AllowPromptAsInput = false
        Me.txeDtIniAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.txeDtIniAvaliacao.HidePromptOnLeave = true
        Me.txeDtIniAvaliacao.Location = New System.Drawing.Point(599, 373)
        Me.txeDtIniAvaliacao.Mask = "##/##/####"
        Me.txeDtIniAvaliacao.Name = "txeDtIniAvaliacao"
        Me.txeDtIniAvaliacao.ResetOnPrompt = false
        Me.txeDtIniAvaliacao.ResetOnSpace = false
        Me.txeDtIniAvaliacao.Size = New System.Drawing.Size(81, 20)
        Me.txeDtIniAvaliacao.TabIndex = 19
        Me.txeDtIniAvaliacao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.txeDtIniAvaliacao, "Data fim da avaliação da ficha")
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(167, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Nome"
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(9, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 13)
        Me.Label25.TabIndex = 62
        Me.Label25.Text = "Tipo de Ficha"
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(624, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(27, 13)
        Me.Label26.TabIndex = 59
        Me.Label26.Text = "Eixo"
        '
        'lblGrupoTendencias
        '
        Me.lblGrupoTendencias.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupoTendencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.lblGrupoTendencias.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupoTendencias.Location = New System.Drawing.Point(92, 399)
        Me.lblGrupoTendencias.Name = "lblGrupoTendencias"
        Me.lblGrupoTendencias.Size = New System.Drawing.Size(187, 13)
        Me.lblGrupoTendencias.TabIndex = 53
        Me.lblGrupoTendencias.Text = "lblGrupoTendencias"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 379)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "Grupo de Tendências:"
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(495, 400)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 13)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Data Fim Avaliação"
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(484, 376)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 13)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "Data Início Avaliação"
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(711, 400)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Data Fim Revisão"
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(700, 376)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "Data Início Revisão"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(287, 400)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Data Fim Inclusão"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(276, 375)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Data Início Inclusão"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(813, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Peso Total"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(680, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Tratativa do Peso"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(497, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Tipo de Avaliação"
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
        Me.stBar1_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.stBar1_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar1_Panel1, Me.stBar1_Panel2, Me.stBar1_Panel3, Me.stBar1_Panel4})
        Me.stBar1_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar1_Control.Name = "stBar1_Control"
        Me.stBar1_Control.ShowItemToolTips = true
        Me.stBar1_Control.Size = New System.Drawing.Size(917, 22)
        Me.stBar1_Control.TabIndex = 60
        '
        'stBar1_Panel1
        '
        Me.stBar1_Panel1.AutoSize = false
        Me.stBar1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel1.DoubleClickEnabled = true
        Me.stBar1_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.stBar1_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel1.Name = "stBar1_Panel1"
        Me.stBar1_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel1.Tag = "Key"&Global.Microsoft.VisualBasic.ChrW(13)&"edicao"&Global.Microsoft.VisualBasic.ChrW(10)&"Text"&Global.Microsoft.VisualBasic.ChrW(13)&"Edição:"&Global.Microsoft.VisualBasic.ChrW(10)&"MinWidth"&Global.Microsoft.VisualBasic.ChrW(13)&"2000"&Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel1.Text = "Edição:"
        Me.stBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBar1_Panel2
        '
        Me.stBar1_Panel2.AutoSize = false
        Me.stBar1_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel2.DoubleClickEnabled = true
        Me.stBar1_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.stBar1_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel2.Name = "stBar1_Panel2"
        Me.stBar1_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel2.Tag = "Key"&Global.Microsoft.VisualBasic.ChrW(13)&"nome"&Global.Microsoft.VisualBasic.ChrW(10)&"Text"&Global.Microsoft.VisualBasic.ChrW(13)&"Nome:"&Global.Microsoft.VisualBasic.ChrW(10)&"MinWidth"&Global.Microsoft.VisualBasic.ChrW(13)&"5070"&Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel2.Text = "Nome:"
        Me.stBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBar1_Panel3
        '
        Me.stBar1_Panel3.AutoSize = false
        Me.stBar1_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel3.DoubleClickEnabled = true
        Me.stBar1_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.stBar1_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel3.Name = "stBar1_Panel3"
        Me.stBar1_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel3.Tag = "Text"&Global.Microsoft.VisualBasic.ChrW(13)&"Abrangência: "&Global.Microsoft.VisualBasic.ChrW(10)&"MinWidth"&Global.Microsoft.VisualBasic.ChrW(13)&"4610"&Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel3.Text = "Abrangência: "
        Me.stBar1_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBar1_Panel4
        '
        Me.stBar1_Panel4.AutoSize = false
        Me.stBar1_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar1_Panel4.DoubleClickEnabled = true
        Me.stBar1_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point,CType(0, Byte))
        Me.stBar1_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar1_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar1_Panel4.Name = "stBar1_Panel4"
        Me.stBar1_Panel4.Size = New System.Drawing.Size(98, 17)
        Me.stBar1_Panel4.Tag = "Text"&Global.Microsoft.VisualBasic.ChrW(13)&"Peso Total: "&Global.Microsoft.VisualBasic.ChrW(10)&"MinWidth"&Global.Microsoft.VisualBasic.ChrW(13)&"3040"&Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar1_Panel4.Text = "Peso Total: "
        Me.stBar1_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'f77CadSubParametros
        '
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(917, 583)
        Me.Controls.Add(Me.stBar1_Control)
        Me.Controls.Add(Me.stBar1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.picTitulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 1)
        Me.MaxButton = false
        Me.MDIChild = true
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f77CadSubParametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação de Desempenho"
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit
        Me.picTitulo.ResumeLayout(false)
        Me.picTitulo.PerformLayout
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit
        Me.SSTab1.ResumeLayout(false)
        Me.SSTab1_TabPage0.ResumeLayout(false)
        Me.SSTab1_TabPage0.PerformLayout
        CType(Me.grAval, System.ComponentModel.ISupportInitialize).EndInit
        Me.SSTab1_TabPage1.ResumeLayout(false)
        Me.SSTab1_TabPage1.PerformLayout
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        Me.fraMetas.ResumeLayout(false)
        Me.fraMetas.PerformLayout
        Me.fraQuadrantes.ResumeLayout(false)
        Me.fraQuadrantes.PerformLayout
        CType(Me.stBar1, System.ComponentModel.ISupportInitialize).EndInit
        Me.stBar1_Control.ResumeLayout(false)
        Me.stBar1_Control.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents grAval As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents chkNotificaAvaliador As VBLibrary.VB6CheckBox
    Public WithEvents chkUsaGrupoConceitos As VBLibrary.VB6CheckBox
    Public WithEvents cbEixo As VBLibrary.VB6ComboBox
    Public WithEvents cbTipoFicha As VBLibrary.VB6ComboBox
    Public WithEvents cmdPL As VBLibrary.VB6CommandButton
    Public WithEvents txGrupoTendencias As VBLibrary.VB6TextBox
    Public WithEvents chkFinalizada As VBLibrary.VB6CheckBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txTempoMinAdmissao As VBLibrary.VB6TextBox
    Public WithEvents fraMetas As VBLibrary.VB6Frame
    Public WithEvents txQtdMaxMetas As VBLibrary.VB6TextBox
    Public WithEvents txQtdMinMetas As VBLibrary.VB6TextBox
    Public WithEvents Label22 As VBLibrary.VB6Label
    Public WithEvents Label21 As VBLibrary.VB6Label
    Public WithEvents fraQuadrantes As VBLibrary.VB6Frame
    Public WithEvents cbQ1 As VBLibrary.VB6ComboBox
    Public WithEvents cbQ2 As VBLibrary.VB6ComboBox
    Public WithEvents cbQ3 As VBLibrary.VB6ComboBox
    Public WithEvents cbQ4 As VBLibrary.VB6ComboBox
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents txTextoFim As VBLibrary.VB6TextBox
    Public WithEvents txTextoInicio As VBLibrary.VB6TextBox
    Public WithEvents chkPermiteAvalExterna As VBLibrary.VB6CheckBox
    Public WithEvents chkPermiteAlterarResposta As VBLibrary.VB6CheckBox
    Public WithEvents chkUsaConsensual As VBLibrary.VB6CheckBox
    Public WithEvents chkPermiteIndividual As VBLibrary.VB6CheckBox
    Public WithEvents Label24 As VBLibrary.VB6Label
    Public WithEvents Label23 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents txPesoTotal As VBLibrary.VB6TextBox
    Public WithEvents cbTratativaPeso As VBLibrary.VB6ComboBox
    Public WithEvents cbTipoAvaliacao As VBLibrary.VB6ComboBox
    Public WithEvents txNome As VBLibrary.VB6TextBox
    Public WithEvents txeDtIniRevisao As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDtIniInclusao As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDtFimInclusao As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDtFimRevisao As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDtFimAvaliacao As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDtIniAvaliacao As VBLibrary.VB6MaskEdBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label25 As VBLibrary.VB6Label
    Public WithEvents Label26 As VBLibrary.VB6Label
    Public WithEvents lblGrupoTendencias As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents stBar1 As VBLibrary.VB6StatusBar
    Public WithEvents stBar1_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
End Class
