<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77LiberacaoAvaliacaoPortal
#Region "Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77LiberacaoAvaliacaoPortal))
        Me.grGrid = New VBLibrary.VB6MSFlexGrid
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.fraPeriodoAvaliacao = New VBLibrary.VB6Frame
        Me.chkTempoIndeterminado = New VBLibrary.VB6CheckBox
        Me.mskDataInicio = New VBLibrary.VB6MaskEdBox
        Me.mskDataFim = New VBLibrary.VB6MaskEdBox
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.optStatus_001 = New VBLibrary.VB6OptionButton
        Me.optStatus_000 = New VBLibrary.VB6OptionButton
        Me.txEdicao = New VBLibrary.VB6TextBox
        Me.txCodNivel = New VBLibrary.VB6TextBox
        Me.cmdCodNivel = New VBLibrary.VB6CommandButton
        Me.cbPeriodo = New VBLibrary.VB6ComboBox
        Me.mskDataAntecedencia = New VBLibrary.VB6MaskEdBox
        Me.lblDataAntecedencia = New VBLibrary.VB6Label
        Me.Label0 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.lblNivel = New VBLibrary.VB6Label
        Me.picTitulo = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblSubtitulo = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.fraPeriodoAvaliacao.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grGrid
        '
        Me.grGrid.AllowBigSelection = False
        Me.grGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrid.BackColorSel = System.Drawing.Color.Empty
        Me.grGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grGrid.Cols = 3
        Me.grGrid.FixedCols = 0
        Me.grGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrid.ForeColorSel = System.Drawing.Color.Empty
        Me.grGrid.FormatString = Nothing
        Me.grGrid.GridColor = System.Drawing.Color.Empty
        Me.grGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grGrid.GridLineWidth = 0
        Me.grGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grGrid.Location = New System.Drawing.Point(7, 96)
        Me.grGrid.Name = "grGrid"
        Me.grGrid.Redraw = False
        Me.grGrid.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grGrid.Size = New System.Drawing.Size(442, 101)
        Me.grGrid.TabIndex = 16
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.fraPeriodoAvaliacao)
        Me.frEdicao.Controls.Add(Me.Frame1)
        Me.frEdicao.Controls.Add(Me.txEdicao)
        Me.frEdicao.Controls.Add(Me.txCodNivel)
        Me.frEdicao.Controls.Add(Me.cmdCodNivel)
        Me.frEdicao.Controls.Add(Me.cbPeriodo)
        Me.frEdicao.Controls.Add(Me.mskDataAntecedencia)
        Me.frEdicao.Controls.Add(Me.lblDataAntecedencia)
        Me.frEdicao.Controls.Add(Me.Label0)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.lblNivel)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(7, 204)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(442, 201)
        Me.frEdicao.TabIndex = 9
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "Dados da Avaliação"
        '
        'fraPeriodoAvaliacao
        '
        Me.fraPeriodoAvaliacao.BackColor = System.Drawing.SystemColors.Control
        Me.fraPeriodoAvaliacao.Controls.Add(Me.chkTempoIndeterminado)
        Me.fraPeriodoAvaliacao.Controls.Add(Me.mskDataInicio)
        Me.fraPeriodoAvaliacao.Controls.Add(Me.mskDataFim)
        Me.fraPeriodoAvaliacao.Controls.Add(Me.Label5)
        Me.fraPeriodoAvaliacao.Controls.Add(Me.Label4)
        Me.fraPeriodoAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPeriodoAvaliacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPeriodoAvaliacao.Location = New System.Drawing.Point(10, 96)
        Me.fraPeriodoAvaliacao.Name = "fraPeriodoAvaliacao"
        Me.fraPeriodoAvaliacao.Size = New System.Drawing.Size(231, 69)
        Me.fraPeriodoAvaliacao.TabIndex = 17
        Me.fraPeriodoAvaliacao.TabStop = False
        Me.fraPeriodoAvaliacao.Text = "Período de Liberação da Avaliação"
        '
        'chkTempoIndeterminado
        '
        Me.chkTempoIndeterminado.BackColor = System.Drawing.SystemColors.Control
        Me.chkTempoIndeterminado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTempoIndeterminado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTempoIndeterminado.Location = New System.Drawing.Point(40, 45)
        Me.chkTempoIndeterminado.Name = "chkTempoIndeterminado"
        Me.chkTempoIndeterminado.Size = New System.Drawing.Size(179, 17)
        Me.chkTempoIndeterminado.TabIndex = 24
        Me.chkTempoIndeterminado.Text = "Tempo Indeterminado"
        Me.chkTempoIndeterminado.UseVisualStyleBackColor = False
        Me.chkTempoIndeterminado.Visible = False
        '
        'mskDataInicio
        '
        Me.mskDataInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataInicio.HidePromptOnLeave = True
        Me.mskDataInicio.Location = New System.Drawing.Point(40, 20)
        Me.mskDataInicio.Mask = "##/##/####"
        Me.mskDataInicio.Name = "mskDataInicio"
        Me.mskDataInicio.ResetOnPrompt = False
        Me.mskDataInicio.ResetOnSpace = False
        Me.mskDataInicio.Size = New System.Drawing.Size(77, 20)
        Me.mskDataInicio.TabIndex = 19
        Me.mskDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDataFim
        '
        Me.mskDataFim.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataFim.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataFim.HidePromptOnLeave = True
        Me.mskDataFim.Location = New System.Drawing.Point(147, 20)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.ResetOnPrompt = False
        Me.mskDataFim.ResetOnSpace = False
        Me.mskDataFim.Size = New System.Drawing.Size(77, 20)
        Me.mskDataFim.TabIndex = 21
        Me.mskDataFim.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(121, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Fim"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Início"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optStatus_001)
        Me.Frame1.Controls.Add(Me.optStatus_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(248, 96)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(178, 69)
        Me.Frame1.TabIndex = 15
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Status do Processo para Aval."
        '
        'optStatus_001
        '
        Me.optStatus_001.BackColor = System.Drawing.SystemColors.Control
        Me.optStatus_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStatus_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStatus_001.Location = New System.Drawing.Point(86, 24)
        Me.optStatus_001.Name = "optStatus_001"
        Me.optStatus_001.Size = New System.Drawing.Size(88, 17)
        Me.optStatus_001.TabIndex = 4
        Me.optStatus_001.TabStop = True
        Me.optStatus_001.Text = "Encerrado"
        Me.optStatus_001.UseVisualStyleBackColor = False
        '
        'optStatus_000
        '
        Me.optStatus_000.BackColor = System.Drawing.SystemColors.Control
        Me.optStatus_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStatus_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStatus_000.Location = New System.Drawing.Point(6, 24)
        Me.optStatus_000.Name = "optStatus_000"
        Me.optStatus_000.Size = New System.Drawing.Size(73, 16)
        Me.optStatus_000.TabIndex = 3
        Me.optStatus_000.TabStop = True
        Me.optStatus_000.Text = "Aberto"
        Me.ToolTip1.SetToolTip(Me.optStatus_000, "Aberto")
        Me.optStatus_000.UseVisualStyleBackColor = False
        '
        'txEdicao
        '
        Me.txEdicao.Enabled = False
        Me.txEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEdicao.Location = New System.Drawing.Point(68, 45)
        Me.txEdicao.MaxLength = 10
        Me.txEdicao.Name = "txEdicao"
        Me.txEdicao.Size = New System.Drawing.Size(73, 20)
        Me.txEdicao.TabIndex = 1
        Me.txEdicao.TabStop = False
        '
        'txCodNivel
        '
        Me.txCodNivel.Enabled = False
        Me.txCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodNivel.Location = New System.Drawing.Point(68, 20)
        Me.txCodNivel.MaxLength = 5
        Me.txCodNivel.Name = "txCodNivel"
        Me.txCodNivel.Size = New System.Drawing.Size(41, 20)
        Me.txCodNivel.TabIndex = 10
        Me.txCodNivel.TabStop = False
        '
        'cmdCodNivel
        '
        Me.cmdCodNivel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCodNivel.Enabled = False
        Me.cmdCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCodNivel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCodNivel.Location = New System.Drawing.Point(112, 19)
        Me.cmdCodNivel.Name = "cmdCodNivel"
        Me.cmdCodNivel.Size = New System.Drawing.Size(24, 22)
        Me.cmdCodNivel.TabIndex = 0
        Me.cmdCodNivel.Text = "..."
        Me.cmdCodNivel.UseVisualStyleBackColor = False
        '
        'cbPeriodo
        '
        Me.cbPeriodo.Enabled = False
        Me.cbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPeriodo.Location = New System.Drawing.Point(68, 69)
        Me.cbPeriodo.Name = "cbPeriodo"
        Me.cbPeriodo.Size = New System.Drawing.Size(133, 21)
        Me.cbPeriodo.TabIndex = 2
        Me.cbPeriodo.Text = "Combo1"
        '
        'mskDataAntecedencia
        '
        Me.mskDataAntecedencia.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataAntecedencia.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataAntecedencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataAntecedencia.HidePromptOnLeave = True
        Me.mskDataAntecedencia.Location = New System.Drawing.Point(309, 173)
        Me.mskDataAntecedencia.Mask = "##/##/####"
        Me.mskDataAntecedencia.Name = "mskDataAntecedencia"
        Me.mskDataAntecedencia.ResetOnPrompt = False
        Me.mskDataAntecedencia.ResetOnSpace = False
        Me.mskDataAntecedencia.Size = New System.Drawing.Size(77, 20)
        Me.mskDataAntecedencia.TabIndex = 23
        Me.mskDataAntecedencia.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblDataAntecedencia
        '
        Me.lblDataAntecedencia.AutoSize = True
        Me.lblDataAntecedencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataAntecedencia.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblDataAntecedencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataAntecedencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDataAntecedencia.Location = New System.Drawing.Point(12, 176)
        Me.lblDataAntecedencia.Name = "lblDataAntecedencia"
        Me.lblDataAntecedencia.Size = New System.Drawing.Size(294, 13)
        Me.lblDataAntecedencia.TabIndex = 22
        Me.lblDataAntecedencia.Text = "Data de Início para Aviso do Término do Prazo de Avaliação"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.SystemColors.Control
        Me.Label0.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(25, 48)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(40, 13)
        Me.Label0.TabIndex = 14
        Me.Label0.Text = "Edição"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Cód. Nível"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Período"
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNivel.Location = New System.Drawing.Point(140, 24)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(245, 13)
        Me.lblNivel.TabIndex = 11
        Me.lblNivel.Text = "Nivel"
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(457, 49)
        Me.picTitulo.TabIndex = 5
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(129, 13)
        Me.lblTitulo.TabIndex = 6
        Me.lblTitulo.Text = "Liberação para Portal"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = True
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 26)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(364, 13)
        Me.lblSubtitulo.TabIndex = 7
        Me.lblSubtitulo.Text = "Dados da Avaliação disponível para processamento via Portal do Humanus"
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
        Me.CRTBAR1.Size = New System.Drawing.Size(457, 39)
        Me.CRTBAR1.TabIndex = 8
        '
        'f77LiberacaoAvaliacaoPortal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(457, 415)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.grGrid)
        Me.Controls.Add(Me.frEdicao)
        Me.HelpContextID = 180204000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77LiberacaoAvaliacaoPortal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        CType(Me.grGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.fraPeriodoAvaliacao.ResumeLayout(False)
        Me.fraPeriodoAvaliacao.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public optStatus As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents grGrid As VBLibrary.VB6MSFlexGrid
	Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents fraPeriodoAvaliacao As VBLibrary.VB6Frame
    Public WithEvents chkTempoIndeterminado As VBLibrary.VB6CheckBox
    Public WithEvents mskDataInicio As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDataFim As VBLibrary.VB6MaskEdBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optStatus_001 As VBLibrary.VB6OptionButton
    Public WithEvents optStatus_000 As VBLibrary.VB6OptionButton
    Public WithEvents txEdicao As VBLibrary.VB6TextBox
	Public WithEvents txCodNivel As VBLibrary.VB6TextBox
	Public WithEvents cmdCodNivel As VBLibrary.VB6CommandButton
    Public WithEvents cbPeriodo As VBLibrary.VB6ComboBox
    Public WithEvents mskDataAntecedencia As VBLibrary.VB6MaskEdBox
    Public WithEvents lblDataAntecedencia As VBLibrary.VB6Label
    Public WithEvents Label0 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents lblNivel As VBLibrary.VB6Label
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
#End Region 
End Class
