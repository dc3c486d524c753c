<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77TabulacaoNovo
    Inherits VBLibrary.VB6Form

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
    'Pode ser modificado no Windows Form Designer.  
    'Não o modifique no editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77TabulacaoNovo))
        Me.fraEdicao = New VBLibrary.VB6Frame()
        Me.cmbNota = New VBLibrary.VB6ComboBox()
        Me.txtCodItem = New VBLibrary.VB6TextBox()
        Me.txtCodCompetencia = New VBLibrary.VB6TextBox()
        Me.txtAcaoDesempenho = New VBLibrary.VB6TextBox()
        Me.txtComentarios = New VBLibrary.VB6TextBox()
        Me.txtEvidencias = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblCodCompetencia = New VBLibrary.VB6Label()
        Me.lblAcaoDesempenho = New VBLibrary.VB6Label()
        Me.lblComentarios = New VBLibrary.VB6Label()
        Me.lblNota = New VBLibrary.VB6Label()
        Me.lblEvidencias = New VBLibrary.VB6Label()
        Me.fraCorpo = New VBLibrary.VB6Frame()
        Me.fraNotas = New VBLibrary.VB6FrameNoBorder()
        Me.lblMediaGeralColaborador = New VBLibrary.VB6Label()
        Me.lblMediaColaborador = New VBLibrary.VB6Label()
        Me.lblTendencia = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblMediaFinal = New VBLibrary.VB6Label()
        Me.txtCodAvaliador = New VBLibrary.VB6TextBox()
        Me.cmdCodAvaliador = New VBLibrary.VB6CommandButton()
        Me.chkTipoAvalicaoFinalizado = New VBLibrary.VB6CheckBox()
        Me.msfGrid = New VBLibrary.VB6MSFlexGrid()
        Me.mskDataAvaliacao = New VBLibrary.VB6MaskEdBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.lblDataAvaliacao = New VBLibrary.VB6Label()
        Me.lblCodAvaliador = New VBLibrary.VB6Label()
        Me.lblNomeAvaliador = New VBLibrary.VB6Label()
        Me.fraCabecalho = New VBLibrary.VB6Frame()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.cmbPeriodo = New VBLibrary.VB6ComboBox()
        Me.cmbTipoAvaliacao = New VBLibrary.VB6ComboBox()
        Me.txtEdicao = New VBLibrary.VB6TextBox()
        Me.cmdCodNivel = New VBLibrary.VB6CommandButton()
        Me.txtCodNivel = New VBLibrary.VB6TextBox()
        Me.lblMediaTecnica = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.lblEdicao = New VBLibrary.VB6Label()
        Me.lblDenNivel = New VBLibrary.VB6Label()
        Me.lblCodNivel = New VBLibrary.VB6Label()
        Me.picTitulo = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblSubtitulo = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.fraEdicao.SuspendLayout()
        Me.fraCorpo.SuspendLayout()
        Me.fraNotas.SuspendLayout()
        CType(Me.msfGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCabecalho.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTitulo.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraEdicao
        '
        Me.fraEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.fraEdicao.Controls.Add(Me.cmbNota)
        Me.fraEdicao.Controls.Add(Me.txtCodItem)
        Me.fraEdicao.Controls.Add(Me.txtCodCompetencia)
        Me.fraEdicao.Controls.Add(Me.txtAcaoDesempenho)
        Me.fraEdicao.Controls.Add(Me.txtComentarios)
        Me.fraEdicao.Controls.Add(Me.txtEvidencias)
        Me.fraEdicao.Controls.Add(Me.Label1)
        Me.fraEdicao.Controls.Add(Me.lblCodCompetencia)
        Me.fraEdicao.Controls.Add(Me.lblAcaoDesempenho)
        Me.fraEdicao.Controls.Add(Me.lblComentarios)
        Me.fraEdicao.Controls.Add(Me.lblNota)
        Me.fraEdicao.Controls.Add(Me.lblEvidencias)
        Me.fraEdicao.Enabled = False
        Me.fraEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEdicao.Location = New System.Drawing.Point(22, 342)
        Me.fraEdicao.Name = "fraEdicao"
        Me.fraEdicao.Size = New System.Drawing.Size(691, 134)
        Me.fraEdicao.TabIndex = 18
        Me.fraEdicao.TabStop = False
        Me.fraEdicao.Text = "Edição"
        '
        'cmbNota
        '
        Me.cmbNota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNota.Location = New System.Drawing.Point(424, 19)
        Me.cmbNota.Name = "cmbNota"
        Me.cmbNota.Size = New System.Drawing.Size(65, 21)
        Me.cmbNota.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cmbNota.TabIndex = 38
        '
        'txtCodItem
        '
        Me.txtCodItem.Enabled = False
        Me.txtCodItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodItem.Location = New System.Drawing.Point(304, 20)
        Me.txtCodItem.MaxLength = 5
        Me.txtCodItem.Name = "txtCodItem"
        Me.txtCodItem.Size = New System.Drawing.Size(65, 20)
        Me.txtCodItem.TabIndex = 29
        Me.txtCodItem.TabStop = False
        '
        'txtCodCompetencia
        '
        Me.txtCodCompetencia.Enabled = False
        Me.txtCodCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodCompetencia.Location = New System.Drawing.Point(128, 20)
        Me.txtCodCompetencia.MaxLength = 5
        Me.txtCodCompetencia.Name = "txtCodCompetencia"
        Me.txtCodCompetencia.Size = New System.Drawing.Size(65, 20)
        Me.txtCodCompetencia.TabIndex = 26
        Me.txtCodCompetencia.TabStop = False
        '
        'txtAcaoDesempenho
        '
        Me.txtAcaoDesempenho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcaoDesempenho.Location = New System.Drawing.Point(128, 104)
        Me.txtAcaoDesempenho.MaxLength = 250
        Me.txtAcaoDesempenho.Name = "txtAcaoDesempenho"
        Me.txtAcaoDesempenho.Size = New System.Drawing.Size(553, 20)
        Me.txtAcaoDesempenho.TabIndex = 23
        '
        'txtComentarios
        '
        Me.txtComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarios.Location = New System.Drawing.Point(128, 75)
        Me.txtComentarios.MaxLength = 250
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(553, 20)
        Me.txtComentarios.TabIndex = 22
        '
        'txtEvidencias
        '
        Me.txtEvidencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEvidencias.Location = New System.Drawing.Point(128, 47)
        Me.txtEvidencias.MaxLength = 250
        Me.txtEvidencias.Name = "txtEvidencias"
        Me.txtEvidencias.Size = New System.Drawing.Size(553, 20)
        Me.txtEvidencias.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(209, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Item de Avaliação"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCodCompetencia
        '
        Me.lblCodCompetencia.AutoSize = True
        Me.lblCodCompetencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodCompetencia.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodCompetencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodCompetencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodCompetencia.Location = New System.Drawing.Point(56, 23)
        Me.lblCodCompetencia.Name = "lblCodCompetencia"
        Me.lblCodCompetencia.Size = New System.Drawing.Size(69, 13)
        Me.lblCodCompetencia.TabIndex = 27
        Me.lblCodCompetencia.Text = "Competência"
        Me.lblCodCompetencia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAcaoDesempenho
        '
        Me.lblAcaoDesempenho.AutoSize = True
        Me.lblAcaoDesempenho.BackColor = System.Drawing.SystemColors.Control
        Me.lblAcaoDesempenho.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblAcaoDesempenho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcaoDesempenho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAcaoDesempenho.Location = New System.Drawing.Point(27, 107)
        Me.lblAcaoDesempenho.Name = "lblAcaoDesempenho"
        Me.lblAcaoDesempenho.Size = New System.Drawing.Size(98, 13)
        Me.lblAcaoDesempenho.TabIndex = 25
        Me.lblAcaoDesempenho.Text = "Ação de Desenvol."
        Me.lblAcaoDesempenho.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblComentarios
        '
        Me.lblComentarios.AutoSize = True
        Me.lblComentarios.BackColor = System.Drawing.SystemColors.Control
        Me.lblComentarios.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComentarios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComentarios.Location = New System.Drawing.Point(60, 78)
        Me.lblComentarios.Name = "lblComentarios"
        Me.lblComentarios.Size = New System.Drawing.Size(65, 13)
        Me.lblComentarios.TabIndex = 24
        Me.lblComentarios.Text = "Comentarios"
        Me.lblComentarios.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNota
        '
        Me.lblNota.AutoSize = True
        Me.lblNota.BackColor = System.Drawing.SystemColors.Control
        Me.lblNota.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNota.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNota.Location = New System.Drawing.Point(391, 23)
        Me.lblNota.Name = "lblNota"
        Me.lblNota.Size = New System.Drawing.Size(30, 13)
        Me.lblNota.TabIndex = 21
        Me.lblNota.Text = "Nota"
        Me.lblNota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEvidencias
        '
        Me.lblEvidencias.AutoSize = True
        Me.lblEvidencias.BackColor = System.Drawing.SystemColors.Control
        Me.lblEvidencias.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblEvidencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvidencias.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEvidencias.Location = New System.Drawing.Point(63, 50)
        Me.lblEvidencias.Name = "lblEvidencias"
        Me.lblEvidencias.Size = New System.Drawing.Size(59, 13)
        Me.lblEvidencias.TabIndex = 20
        Me.lblEvidencias.Text = "Evidencias"
        Me.lblEvidencias.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraCorpo
        '
        Me.fraCorpo.BackColor = System.Drawing.SystemColors.Control
        Me.fraCorpo.Controls.Add(Me.fraNotas)
        Me.fraCorpo.Controls.Add(Me.txtCodAvaliador)
        Me.fraCorpo.Controls.Add(Me.cmdCodAvaliador)
        Me.fraCorpo.Controls.Add(Me.chkTipoAvalicaoFinalizado)
        Me.fraCorpo.Controls.Add(Me.msfGrid)
        Me.fraCorpo.Controls.Add(Me.mskDataAvaliacao)
        Me.fraCorpo.Controls.Add(Me.Label5)
        Me.fraCorpo.Controls.Add(Me.lblDataAvaliacao)
        Me.fraCorpo.Controls.Add(Me.lblCodAvaliador)
        Me.fraCorpo.Controls.Add(Me.lblNomeAvaliador)
        Me.fraCorpo.Enabled = False
        Me.fraCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCorpo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCorpo.Location = New System.Drawing.Point(10, 269)
        Me.fraCorpo.Name = "fraCorpo"
        Me.fraCorpo.Size = New System.Drawing.Size(721, 329)
        Me.fraCorpo.TabIndex = 16
        Me.fraCorpo.TabStop = False
        Me.fraCorpo.Text = "Corpo da Ficha"
        '
        'fraNotas
        '
        Me.fraNotas.BackColor = System.Drawing.SystemColors.Control
        Me.fraNotas.Controls.Add(Me.lblMediaGeralColaborador)
        Me.fraNotas.Controls.Add(Me.lblMediaColaborador)
        Me.fraNotas.Controls.Add(Me.lblTendencia)
        Me.fraNotas.Controls.Add(Me.Label4)
        Me.fraNotas.Controls.Add(Me.lblMediaFinal)
        Me.fraNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNotas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNotas.Location = New System.Drawing.Point(8, 301)
        Me.fraNotas.Name = "fraNotas"
        Me.fraNotas.Size = New System.Drawing.Size(612, 23)
        Me.fraNotas.TabIndex = 41
        '
        'lblMediaGeralColaborador
        '
        Me.lblMediaGeralColaborador.BackColor = System.Drawing.SystemColors.Control
        Me.lblMediaGeralColaborador.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMediaGeralColaborador.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblMediaGeralColaborador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaGeralColaborador.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblMediaGeralColaborador.Location = New System.Drawing.Point(192, 0)
        Me.lblMediaGeralColaborador.Name = "lblMediaGeralColaborador"
        Me.lblMediaGeralColaborador.Size = New System.Drawing.Size(40, 21)
        Me.lblMediaGeralColaborador.TabIndex = 46
        Me.lblMediaGeralColaborador.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMediaColaborador
        '
        Me.lblMediaColaborador.AutoSize = True
        Me.lblMediaColaborador.BackColor = System.Drawing.SystemColors.Control
        Me.lblMediaColaborador.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMediaColaborador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaColaborador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMediaColaborador.Location = New System.Drawing.Point(1, 4)
        Me.lblMediaColaborador.Name = "lblMediaColaborador"
        Me.lblMediaColaborador.Size = New System.Drawing.Size(183, 13)
        Me.lblMediaColaborador.TabIndex = 45
        Me.lblMediaColaborador.Text = "Média Geral da Ficha do Colaborador"
        '
        'lblTendencia
        '
        Me.lblTendencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblTendencia.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTendencia.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblTendencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTendencia.ForeColor = System.Drawing.Color.Green
        Me.lblTendencia.Location = New System.Drawing.Point(238, 0)
        Me.lblTendencia.Name = "lblTendencia"
        Me.lblTendencia.Size = New System.Drawing.Size(258, 21)
        Me.lblTendencia.TabIndex = 44
        Me.lblTendencia.Text = "tendencia"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(495, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Média Final"
        Me.Label4.Visible = False
        '
        'lblMediaFinal
        '
        Me.lblMediaFinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblMediaFinal.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMediaFinal.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblMediaFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaFinal.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblMediaFinal.Location = New System.Drawing.Point(561, 0)
        Me.lblMediaFinal.Name = "lblMediaFinal"
        Me.lblMediaFinal.Size = New System.Drawing.Size(40, 21)
        Me.lblMediaFinal.TabIndex = 42
        Me.lblMediaFinal.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMediaFinal.Visible = False
        '
        'txtCodAvaliador
        '
        Me.txtCodAvaliador.Enabled = False
        Me.txtCodAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodAvaliador.Location = New System.Drawing.Point(102, 20)
        Me.txtCodAvaliador.MaxLength = 5
        Me.txtCodAvaliador.Name = "txtCodAvaliador"
        Me.txtCodAvaliador.Size = New System.Drawing.Size(41, 20)
        Me.txtCodAvaliador.TabIndex = 32
        Me.txtCodAvaliador.TabStop = False
        '
        'cmdCodAvaliador
        '
        Me.cmdCodAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCodAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCodAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCodAvaliador.Location = New System.Drawing.Point(146, 19)
        Me.cmdCodAvaliador.Name = "cmdCodAvaliador"
        Me.cmdCodAvaliador.Size = New System.Drawing.Size(24, 22)
        Me.cmdCodAvaliador.TabIndex = 31
        Me.cmdCodAvaliador.Text = "..."
        Me.cmdCodAvaliador.UseVisualStyleBackColor = False
        '
        'chkTipoAvalicaoFinalizado
        '
        Me.chkTipoAvalicaoFinalizado.BackColor = System.Drawing.SystemColors.Control
        Me.chkTipoAvalicaoFinalizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTipoAvalicaoFinalizado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTipoAvalicaoFinalizado.Location = New System.Drawing.Point(637, 22)
        Me.chkTipoAvalicaoFinalizado.Name = "chkTipoAvalicaoFinalizado"
        Me.chkTipoAvalicaoFinalizado.Size = New System.Drawing.Size(78, 16)
        Me.chkTipoAvalicaoFinalizado.TabIndex = 30
        Me.chkTipoAvalicaoFinalizado.Text = "Finalizado"
        Me.chkTipoAvalicaoFinalizado.UseVisualStyleBackColor = False
        Me.chkTipoAvalicaoFinalizado.Visible = False
        '
        'msfGrid
        '
        Me.msfGrid.AllowBigSelection = False
        Me.msfGrid.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.msfGrid.BackColorBkg = System.Drawing.Color.Empty
        Me.msfGrid.BackColorFixed = System.Drawing.Color.Empty
        Me.msfGrid.BackColorSel = System.Drawing.Color.Empty
        Me.msfGrid.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.msfGrid.Cols = 5
        Me.msfGrid.FixedCols = 0
        Me.msfGrid.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.msfGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msfGrid.ForeColorFixed = System.Drawing.Color.Empty
        Me.msfGrid.ForeColorSel = System.Drawing.Color.Empty
        Me.msfGrid.FormatString = Nothing
        Me.msfGrid.GridColor = System.Drawing.Color.Empty
        Me.msfGrid.GridColorFixed = System.Drawing.Color.Empty
        Me.msfGrid.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfGrid.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.msfGrid.GridLineWidth = CType(0, Short)
        Me.msfGrid.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.msfGrid.Location = New System.Drawing.Point(8, 52)
        Me.msfGrid.MergeCells = VBLibrary.MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns
        Me.msfGrid.Name = "msfGrid"
        Me.msfGrid.Redraw = False
        Me.msfGrid.Size = New System.Drawing.Size(705, 245)
        Me.msfGrid.TabIndex = 17
        '
        'mskDataAvaliacao
        '
        Me.mskDataAvaliacao.AllowPromptAsInput = False
        Me.mskDataAvaliacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataAvaliacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataAvaliacao.HidePromptOnLeave = True
        Me.mskDataAvaliacao.Location = New System.Drawing.Point(555, 20)
        Me.mskDataAvaliacao.Mask = "##/##/####"
        Me.mskDataAvaliacao.Name = "mskDataAvaliacao"
        Me.mskDataAvaliacao.ResetOnPrompt = False
        Me.mskDataAvaliacao.ResetOnSpace = False
        Me.mskDataAvaliacao.Size = New System.Drawing.Size(75, 20)
        Me.mskDataAvaliacao.TabIndex = 33
        Me.mskDataAvaliacao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label5.Location = New System.Drawing.Point(621, 306)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "F4 - Encerra Ficha"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDataAvaliacao
        '
        Me.lblDataAvaliacao.AutoSize = True
        Me.lblDataAvaliacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataAvaliacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDataAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataAvaliacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDataAvaliacao.Location = New System.Drawing.Point(472, 23)
        Me.lblDataAvaliacao.Name = "lblDataAvaliacao"
        Me.lblDataAvaliacao.Size = New System.Drawing.Size(80, 13)
        Me.lblDataAvaliacao.TabIndex = 36
        Me.lblDataAvaliacao.Text = "Data Avaliação"
        '
        'lblCodAvaliador
        '
        Me.lblCodAvaliador.AutoSize = True
        Me.lblCodAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodAvaliador.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodAvaliador.Location = New System.Drawing.Point(9, 23)
        Me.lblCodAvaliador.Name = "lblCodAvaliador"
        Me.lblCodAvaliador.Size = New System.Drawing.Size(87, 13)
        Me.lblCodAvaliador.TabIndex = 35
        Me.lblCodAvaliador.Text = "Código Avaliador"
        '
        'lblNomeAvaliador
        '
        Me.lblNomeAvaliador.AutoSize = True
        Me.lblNomeAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeAvaliador.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNomeAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeAvaliador.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNomeAvaliador.Location = New System.Drawing.Point(173, 24)
        Me.lblNomeAvaliador.Name = "lblNomeAvaliador"
        Me.lblNomeAvaliador.Size = New System.Drawing.Size(51, 13)
        Me.lblNomeAvaliador.TabIndex = 34
        Me.lblNomeAvaliador.Text = "Avaliador"
        '
        'fraCabecalho
        '
        Me.fraCabecalho.BackColor = System.Drawing.SystemColors.Control
        Me.fraCabecalho.Controls.Add(Me.CRMATR1)
        Me.fraCabecalho.Controls.Add(Me.cmbPeriodo)
        Me.fraCabecalho.Controls.Add(Me.cmbTipoAvaliacao)
        Me.fraCabecalho.Controls.Add(Me.txtEdicao)
        Me.fraCabecalho.Controls.Add(Me.cmdCodNivel)
        Me.fraCabecalho.Controls.Add(Me.txtCodNivel)
        Me.fraCabecalho.Controls.Add(Me.lblMediaTecnica)
        Me.fraCabecalho.Controls.Add(Me.Label3)
        Me.fraCabecalho.Controls.Add(Me.Label2)
        Me.fraCabecalho.Controls.Add(Me.Label10)
        Me.fraCabecalho.Controls.Add(Me.lblEdicao)
        Me.fraCabecalho.Controls.Add(Me.lblDenNivel)
        Me.fraCabecalho.Controls.Add(Me.lblCodNivel)
        Me.fraCabecalho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCabecalho.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCabecalho.Location = New System.Drawing.Point(10, 96)
        Me.fraCabecalho.Name = "fraCabecalho"
        Me.fraCabecalho.Size = New System.Drawing.Size(721, 161)
        Me.fraCabecalho.TabIndex = 4
        Me.fraCabecalho.TabStop = False
        Me.fraCabecalho.Text = "Cabeçalho da Ficha"
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(16, 75)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(694, 76)
        Me.CRMATR1.TabIndex = 15
        '
        'cmbPeriodo
        '
        Me.cmbPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodo.Location = New System.Drawing.Point(252, 48)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(87, 21)
        Me.cmbPeriodo.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cmbPeriodo.TabIndex = 12
        '
        'cmbTipoAvaliacao
        '
        Me.cmbTipoAvaliacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoAvaliacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoAvaliacao.Location = New System.Drawing.Point(468, 48)
        Me.cmbTipoAvaliacao.Name = "cmbTipoAvaliacao"
        Me.cmbTipoAvaliacao.Size = New System.Drawing.Size(137, 21)
        Me.cmbTipoAvaliacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cmbTipoAvaliacao.TabIndex = 11
        '
        'txtEdicao
        '
        Me.txtEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdicao.Location = New System.Drawing.Point(104, 48)
        Me.txtEdicao.MaxLength = 10
        Me.txtEdicao.Name = "txtEdicao"
        Me.txtEdicao.Size = New System.Drawing.Size(80, 20)
        Me.txtEdicao.TabIndex = 10
        Me.txtEdicao.TabStop = False
        '
        'cmdCodNivel
        '
        Me.cmdCodNivel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCodNivel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCodNivel.Location = New System.Drawing.Point(147, 19)
        Me.cmdCodNivel.Name = "cmdCodNivel"
        Me.cmdCodNivel.Size = New System.Drawing.Size(24, 22)
        Me.cmdCodNivel.TabIndex = 8
        Me.cmdCodNivel.Text = "..."
        Me.cmdCodNivel.UseVisualStyleBackColor = False
        '
        'txtCodNivel
        '
        Me.txtCodNivel.Enabled = False
        Me.txtCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodNivel.Location = New System.Drawing.Point(104, 20)
        Me.txtCodNivel.MaxLength = 5
        Me.txtCodNivel.Name = "txtCodNivel"
        Me.txtCodNivel.Size = New System.Drawing.Size(40, 20)
        Me.txtCodNivel.TabIndex = 6
        '
        'lblMediaTecnica
        '
        Me.lblMediaTecnica.BackColor = System.Drawing.SystemColors.Control
        Me.lblMediaTecnica.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMediaTecnica.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblMediaTecnica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaTecnica.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblMediaTecnica.Location = New System.Drawing.Point(666, 20)
        Me.lblMediaTecnica.Name = "lblMediaTecnica"
        Me.lblMediaTecnica.Size = New System.Drawing.Size(40, 21)
        Me.lblMediaTecnica.TabIndex = 40
        Me.lblMediaTecnica.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(585, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Média Técnica"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(204, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Período"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(372, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Tipo de Avaliação"
        '
        'lblEdicao
        '
        Me.lblEdicao.AutoSize = True
        Me.lblEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.lblEdicao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEdicao.Location = New System.Drawing.Point(61, 51)
        Me.lblEdicao.Name = "lblEdicao"
        Me.lblEdicao.Size = New System.Drawing.Size(40, 13)
        Me.lblEdicao.TabIndex = 9
        Me.lblEdicao.Text = "Edição"
        Me.lblEdicao.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDenNivel
        '
        Me.lblDenNivel.AutoSize = True
        Me.lblDenNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblDenNivel.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDenNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenNivel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblDenNivel.Location = New System.Drawing.Point(176, 24)
        Me.lblDenNivel.Name = "lblDenNivel"
        Me.lblDenNivel.Size = New System.Drawing.Size(31, 13)
        Me.lblDenNivel.TabIndex = 7
        Me.lblDenNivel.Text = "Nivel"
        '
        'lblCodNivel
        '
        Me.lblCodNivel.AutoSize = True
        Me.lblCodNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodNivel.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodNivel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodNivel.Location = New System.Drawing.Point(17, 23)
        Me.lblCodNivel.Name = "lblCodNivel"
        Me.lblCodNivel.Size = New System.Drawing.Size(84, 13)
        Me.lblCodNivel.TabIndex = 5
        Me.lblCodNivel.Text = "Código do Nível"
        Me.lblCodNivel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picTitulo
        '
        Me.picTitulo.BackColor = System.Drawing.SystemColors.HighlightText
        Me.picTitulo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.picTitulo.Controls.Add(Me.lblTitulo)
        Me.picTitulo.Controls.Add(Me.lblSubtitulo)
        Me.picTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTitulo.Location = New System.Drawing.Point(0, 0)
        Me.picTitulo.Name = "picTitulo"
        Me.picTitulo.Size = New System.Drawing.Size(741, 49)
        Me.picTitulo.TabIndex = 1
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(179, 13)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "Ficha de Tabulação Individual"
        '
        'lblSubtitulo
        '
        Me.lblSubtitulo.AutoSize = True
        Me.lblSubtitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubtitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblSubtitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubtitulo.Location = New System.Drawing.Point(28, 28)
        Me.lblSubtitulo.Name = "lblSubtitulo"
        Me.lblSubtitulo.Size = New System.Drawing.Size(284, 13)
        Me.lblSubtitulo.TabIndex = 2
        Me.lblSubtitulo.Text = "Permite informar as notas da avaliação de um Colaborador."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(741, 39)
        Me.CRTBAR1.TabIndex = 0
        '
        'f77TabulacaoNovo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(741, 608)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.picTitulo)
        Me.Controls.Add(Me.fraEdicao)
        Me.Controls.Add(Me.fraCorpo)
        Me.Controls.Add(Me.fraCabecalho)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77TabulacaoNovo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação"
        Me.fraEdicao.ResumeLayout(False)
        Me.fraEdicao.PerformLayout()
        Me.fraCorpo.ResumeLayout(False)
        Me.fraCorpo.PerformLayout()
        Me.fraNotas.ResumeLayout(False)
        Me.fraNotas.PerformLayout()
        CType(Me.msfGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCabecalho.ResumeLayout(False)
        Me.fraCabecalho.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTitulo.ResumeLayout(False)
        Me.picTitulo.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraEdicao As VBLibrary.VB6Frame
    Public WithEvents cmbNota As VBLibrary.VB6ComboBox
    Public WithEvents txtCodItem As VBLibrary.VB6TextBox
    Public WithEvents txtCodCompetencia As VBLibrary.VB6TextBox
    Public WithEvents txtAcaoDesempenho As VBLibrary.VB6TextBox
    Public WithEvents txtComentarios As VBLibrary.VB6TextBox
    Public WithEvents txtEvidencias As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblCodCompetencia As VBLibrary.VB6Label
    Public WithEvents lblAcaoDesempenho As VBLibrary.VB6Label
    Public WithEvents lblComentarios As VBLibrary.VB6Label
    Public WithEvents lblNota As VBLibrary.VB6Label
    Public WithEvents lblEvidencias As VBLibrary.VB6Label
    Public WithEvents fraCorpo As VBLibrary.VB6Frame
    Public WithEvents fraNotas As VBLibrary.VB6FrameNoBorder
    Public WithEvents lblMediaGeralColaborador As VBLibrary.VB6Label
    Public WithEvents lblMediaColaborador As VBLibrary.VB6Label
    Public WithEvents lblTendencia As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblMediaFinal As VBLibrary.VB6Label
    Public WithEvents txtCodAvaliador As VBLibrary.VB6TextBox
    Public WithEvents cmdCodAvaliador As VBLibrary.VB6CommandButton
    Public WithEvents chkTipoAvalicaoFinalizado As VBLibrary.VB6CheckBox
    Public WithEvents msfGrid As VBLibrary.VB6MSFlexGrid
    Public WithEvents mskDataAvaliacao As VBLibrary.VB6MaskEdBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents lblDataAvaliacao As VBLibrary.VB6Label
    Public WithEvents lblCodAvaliador As VBLibrary.VB6Label
    Public WithEvents lblNomeAvaliador As VBLibrary.VB6Label
    Public WithEvents fraCabecalho As VBLibrary.VB6Frame
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents cmbPeriodo As VBLibrary.VB6ComboBox
    Public WithEvents cmbTipoAvaliacao As VBLibrary.VB6ComboBox
    Public WithEvents txtEdicao As VBLibrary.VB6TextBox
    Public WithEvents cmdCodNivel As VBLibrary.VB6CommandButton
    Public WithEvents txtCodNivel As VBLibrary.VB6TextBox
    Public WithEvents lblMediaTecnica As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblEdicao As VBLibrary.VB6Label
    Public WithEvents lblDenNivel As VBLibrary.VB6Label
    Public WithEvents lblCodNivel As VBLibrary.VB6Label
    Public WithEvents picTitulo As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblSubtitulo As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
