' Modal form for assigning or clearing the evaluators of one evaluated person's evaluation record,
' held in oFT. The grid lists one row per evaluator slot read from the database. Clicking a row
' stores that slot's type and current evaluator code and reshapes the form. Types 1–3 take a code
' from the evaluator browser, types 0 and 4 take no input, and the other types use the CRMATR1
' person selector. Both input paths reject the evaluated person and duplicates before
' SetaAvaliador saves and the grid reloads. Callers set CR_Param and CR_FichaTab, then call Exibe.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
#End Region

Friend Class f77AvalFichasEdita
	Inherits VBLibrary.VB6Form
#Region "Declarações"
	
	''' <summary>
	''' The browser's Selecao event copies the chosen code and name into txCodAvaliador and
	''' lblNomeAvaliador. A new instance is made in Form_Load and on every cmdPL click.
	''' </summary>
	Private WithEvents fCadAvaliadorAv As f77CadAvaliadorAv
	Private oFP As New o77Param
	Private oFT As New o77FichaTab
	''' <summary>
	''' Built in grAval_Click from the type digit in column 0 followed by the numeric value of
	''' column 1. For example, "1 - Cliente" with "00002" gives "1" &amp; 2 = "12". It is stored in
	''' oFT.TipoAvaliador before each save.
	''' </summary>
	Private mTipoAvaliador As String = ""
	''' <summary>
	''' Hidden column 3 of the clicked row, which is 0 for an empty slot.
	''' </summary>
	Private mCodAvaliador As Integer
	
#End Region

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponents()
		
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

#Region "Propriedades"
	''' <summary>
	''' Replaces the default instance; Edicao and Nome feed the first status bar in Exibe.
	''' </summary>
	Public WriteOnly Property CR_Param() As o77Param
		Set(ByVal value As o77Param)
			oFP = value
		End Set
	End Property
	''' <summary>
	''' ChvIdentificacao and CodAvaliado select the rows in sCarregaGrid. The same object gets
	''' CodAvaliador and TipoAvaliador overwritten before every save.
	''' </summary>
	Public WriteOnly Property CR_FichaTab() As o77FichaTab
		Set(ByVal value As o77FichaTab)
			oFT = value
		End Set
	End Property
#End Region

#Region "Procedimentos"
	''' <summary>
	''' Opens the evaluator browser, then reads txCodAvaliador once Exibe returns. An empty or
	''' non-positive code saves nothing, because Val("") is 0.
	''' </summary>
	Private Sub cmdPL_Click() Handles cmdPL.Click
		Dim oCad77crs As New o77CadFichaTab
		
		fCadAvaliadorAv = New f77CadAvaliadorAv
		
		oCad77crs.BDClasse = HSIS.BDClasse
		oCad77crs.BDConexao = HSIS.BDConexao
		
		'----------------------------------------------------------------------
		' Carrega o browser de seleção de avaliadores
		'----------------------------------------------------------------------
		VBLibrary.VB6Methods.Load6(fCadAvaliadorAv)
		fCadAvaliadorAv.Exibe(True, 0)
		'----------------------------------------------------------------------
		
		With oFT
			If VB.Val(txCodAvaliador.Text) > 0 Then
				If .CodAvaliado <> VB.Val(txCodAvaliador.Text) Then
					.CodAvaliador = txCodAvaliador.Text
					.TipoAvaliador = mTipoAvaliador
					' The duplicate check runs on oFT after it already holds the new code and
					' type. On rejection only the text box and label are cleared; oFT keeps the
					' rejected values.
					If oCad77crs.AvaliadorRepetido(oFT) Then
						VBLibrary.VB6Methods.MsgBox6("O avaliador já está em uso de outro quadrante!", MsgBoxStyle.Critical, "Aviso")
						txCodAvaliador.Text = ""
						lblNomeAvaliador.Caption = ""
					Else
						' Saves, then rebuilds the grid so the new evaluator's name appears in
						' column 2.
						oCad77crs.SetaAvaliador((oFT))
						sCarregaGrid()
					End If
				Else
					' The evaluated person cannot evaluate themselves in this slot.
					VBLibrary.VB6Methods.MsgBox6("O avaliado não pode ser seu avaliador neste quadrante!", MsgBoxStyle.Critical, "Aviso")
				End If
			End If
		End With
	End Sub
	
	Private Sub fCadAvaliadorAv_Selecao(ByVal oAval As o77AvaliadorAv) Handles fCadAvaliadorAv.Selecao
		txCodAvaliador.Text = oAval.CodAvaliador
		lblNomeAvaliador.Caption = oAval.NomeAvaliador
	End Sub
	
	''' <summary>
	''' Both toolbar keys close the form. Any error is shown and then Resume Sai restores the mouse
	''' pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo Trata_Erro
		Select Case Button.Key
			Case "CANCELA"
				VBLibrary.VB6Methods.Unload6(Me)
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
		End Select
Sai:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Trata_Erro: 
		Dim nRet As Short
		nRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sai
	End Sub
	
	
	''' <summary>
	''' Stops and unloads if table ADC_AVALIADOR is missing. Otherwise it fills the status bars,
	''' loads the grid and shows the form modally, so this call returns only when the form closes.
	''' </summary>
	Public Sub Exibe()
		'''''''''''''''''''''''''''''''''''''''''''''
		'Verifica se a tabela existe no banco (743)
		'''''''''''''''''''''''''''''''''''''''''''''
		If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_AVALIADOR", "*") Then
			VBLibrary.VB6Methods.MsgBox6("Tabela não encontrada. Rode o serviço 743 para criação da mesma!", MsgBoxStyle.Critical, "Aviso")
			VBLibrary.VB6Methods.Unload6(Me)
			Exit Sub
		End If
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_PermiteSelecao = False
		
		stBar1.Panels(1).Text = "Edição: " & oFP.Edicao
		stBar1.Panels(2).Text = "Nome: " & oFP.Nome
		
		' Shows the evaluated person's external registration number and name.
		stBar2.Panels(1).Text = "Avaliado: " & CR77Lib.oModObj.CR_fGetMatrExterna(oFT.CodAvaliado) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(oFT.CodAvaliado)
		
		sCarregaGrid()
		
		Me.Show(1, Nothing)
	End Sub
	
	''' <summary>
	''' Sets the MATRIC filters before CR_fStartMATRIC starts CRMATR1, then locks and hides the
	''' selector. The initial layout matches types 1–3, with input disabled until a row is clicked.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		
		With CRLibMatric.MATRIC
			.Candidato = 0
			.Cadastro = CRSelMat80.crEnumTipoCadastro.crAutonomo
			.Pessoa = CRSelMat80.crEnumTipoPessoa.crFisica
			.Situacao = CRSelMat80.crEnumUltimaSituacao.crTodas
			.PermiteSelecao = True
		End With
		
		'----------------------------------------------------------------------
		' Define as matrizes que podem ser vistas
		'----------------------------------------------------------------------
		Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
		
		CRMATR1.CR_iBloqueado = True
		
		lblNomeAvaliador.Caption = ""
		txCodAvaliador.Text = ""
		
		fCadAvaliadorAv = New f77CadAvaliadorAv
		
		CRTBAR1.CR_SetBarra("000000000")
		
		lblInforme.Visible = True
		CRMATR1.Visible = False
		cmdPL.Visible = True
		lblNomeAvaliador.Visible = True
		txCodAvaliador.Visible = True
		txCodAvaliador.Enabled = False
		cmdPL.Enabled = False
		fraQtdAvaliadores.Height = 4605
		Me.Height = 7140
		
	End Sub
	
	''' <summary>
	''' Disables every input first, so clicking the header row or an empty row leaves nothing
	''' editable.
	''' </summary>
	Private Sub grAval_Click() Handles grAval.Click
		
		cmdRemove.Enabled = False
		CRMATR1.CR_iBloqueado = True
		txCodAvaliador.Enabled = False
		cmdPL.Enabled = False
		
		With grAval
			.Col = 0
			If .Row > 0 Then
				If Trim(.Text) = "" Then Exit Sub
				txCodAvaliador.Enabled = True
				cmdPL.Enabled = True
				
				' Takes the text before "-", for example "4 - Gestor" gives "4".
				mTipoAvaliador = Trim(VB.Left(.Text, InStr(.Text, "-") - 1))
				.Col = 1
				mTipoAvaliador = mTipoAvaliador & VB.Val(.Text)
				.Col = 3
				mCodAvaliador = VB.Val(.Text)
				
				' Types 1–3 show the browser button and code box at height 7140. Types 0 and 4
				' hide all input at 6480. Anything else unlocks CRMATR1 at top 4035 with height
				' 8145.
				Select Case VB.Left(mTipoAvaliador, 1)
					Case "1", "2", "3"
						lblInforme.Visible = True
						CRMATR1.Visible = False
						cmdPL.Visible = True
						lblNomeAvaliador.Visible = True
						txCodAvaliador.Visible = True
						fraQtdAvaliadores.Height = 4605
						Me.Height = 7140
					Case 0, 4
						CRMATR1.Visible = False
						cmdPL.Visible = False
						lblNomeAvaliador.Visible = False
						txCodAvaliador.Visible = False
						lblInforme.Visible = False
						fraQtdAvaliadores.Height = 3885
						Me.Height = 6480
					Case Else
						lblInforme.Visible = True
						CRMATR1.Visible = True
						CRMATR1.CR_iBloqueado = False
						CRMATR1.Top = 4035
						cmdPL.Visible = False
						lblNomeAvaliador.Visible = False
						txCodAvaliador.Visible = False
						fraQtdAvaliadores.Height = 5565
						Me.Height = 8145
				End Select
				
				' Types 0 and 4 leave before cmdRemove is enabled, so those slots cannot be
				' cleared.
				If VB.Left(mTipoAvaliador, 1) = "0" Or VB.Left(mTipoAvaliador, 1) = 4 Then
					Exit Sub
				Else
					' Highlights the whole row.
					.Col = 0
					.ColSel = .Cols - 1
				End If
				
			Else
				Exit Sub
			End If
		End With
		cmdRemove.Enabled = True
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
	End Sub
	
	''' <summary>
	''' Maps a type digit to its grid label; values outside 0–6 return no text.
	''' </summary>
	Private Function fBuscaTipoAvaliador(ByVal pTipoAvaliador As Short) As String
		Select Case pTipoAvaliador
			Case 0
				fBuscaTipoAvaliador = "0 - Autoavaliação"
			Case 1
				fBuscaTipoAvaliador = "1 - Cliente"
			Case 2
				fBuscaTipoAvaliador = "2 - Fornecedor"
			Case 3
				fBuscaTipoAvaliador = "3 - Parceiro"
			Case 4
				fBuscaTipoAvaliador = "4 - Gestor"
			Case 5
				fBuscaTipoAvaliador = "5 - Pares"
			Case 6
				fBuscaTipoAvaliador = "6 - Subordinado"
		End Select
	End Function
	
	''' <summary>
	''' Resets the grid to 4 columns and 20 rows with the headers in row 0. Column 3 has width 0 and
	''' carries the evaluator code read by grAval_Click.
	''' </summary>
	Private Sub sMontaGrid()
		
		With grAval
			.Clear()
			.Cols = 4
			.Rows = 20
			
			.Row = 0
			.Col = 0
			.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
			.set_ColWidth(0, 1700)
			.Text = "Tipo Avaliador"
			
			.Col = 1
			.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
			.set_ColWidth(1, 750)
			.Text = "Número"
			
			.Col = 2
			.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
			.set_ColWidth(2, 3000)
			.Text = "Selecionado"
			
			.Col = 3
			.set_ColWidth(3, 0)
			.Text = ""
			
		End With
	End Sub
	
	''' <summary>
	''' Rebuilds the grid from CarregaAvaliadores for the record's key and evaluated person. Only
	''' the first digit of TipoAvaliador decides the row type. The per-type number restarts whenever
	''' the type differs from the previous item, so types 1,1,4 number as 00001, 00002, 00001.
	''' </summary>
	Private Sub sCarregaGrid()
		Dim oCad77crs As New o77CadFichaTab
		Dim Arow As Short
		Dim oFicha As New o77FichaTab
		Dim colFT As New Collection
		Dim nTipoAval As Short
		Dim nTipoAvalAnt As Short
		Dim nTipoAvalSeq As Short
		Dim oAvalAv As New o77CadAvaliadorAv
		
		oAvalAv.BDConexao = HSIS.BDConexao
		oAvalAv.BDClasse = HSIS.BDClasse
		
		oCad77crs.BDConexao = HSIS.BDConexao
		oCad77crs.BDClasse = HSIS.BDClasse
		
		colFT = oCad77crs.CarregaAvaliadores(oFT.ChvIdentificacao, oFT.CodAvaliado)
		
		Call sMontaGrid()
		
		Arow = 1
		nTipoAvalSeq = 1
		nTipoAvalAnt = -1
		
		With grAval
			For Each oFicha In colFT
				nTipoAval = VB.Val(VB.Left(CStr(oFicha.TipoAvaliador), 1))
				
				If nTipoAval <> nTipoAvalAnt Then
					nTipoAvalSeq = 1
					nTipoAvalAnt = nTipoAval
				End If
				
				.Row = Arow
				
				' Adds one row per item on top of the 20 from sMontaGrid, so blank rows always
				' follow the data. grAval_Click ignores them through its empty-text check.
				.Rows = .Rows + 1
				
				.Col = 0
				.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
				.Text = fBuscaTipoAvaliador(CShort(nTipoAval))
				
				.Col = 1
				.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
				' Pads the number to five digits: "00000" & "3" keeps the right 5, giving "00003".
				.Text = VB.Right(VBLibrary.VB6Methods.String6(5, "0") & CStr(nTipoAvalSeq), 5)
				
				.Col = 2
				.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
				.Text = ""
				
				' Type 0 leaves the name blank. Types 1–3 look the name up through the evaluator
				' registry. Other types show the person's external registration and name.
				Select Case nTipoAval
					Case 0
					Case 1, 2, 3
						If oFicha.CodAvaliador > 0 Then
							.Text = oFicha.CodAvaliador & " - " & oAvalAv.GetNomeAval(oFicha.CodAvaliador)
						End If
					Case Else
						If oFicha.CodAvaliador > 0 Then .Text = CR77Lib.oModObj.CR_fGetMatrExterna(oFicha.CodAvaliador) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(oFicha.CodAvaliador)
				End Select
				
				.Col = 3
				' Hidden code; 0 marks an empty slot.
				.Text = If(oFicha.CodAvaliador > 0, oFicha.CodAvaliador, 0)
				
				Arow = Arow + 1
				nTipoAvalSeq = nTipoAvalSeq + 1
			Next oFicha
		End With
	End Sub
	
	
	''' <summary>
	''' Saves a new record built from oFT's key, the selected slot type and the row's stored
	''' evaluator code. It does nothing when the type is not positive.
	''' </summary>
	Private Sub sAddAvaliador()
		Dim oFicha As New o77FichaTab
		Dim CadRH77 As New o77CadFichaTab
		
		'----------------------------------------------------------------------
		' Adiciona o avaliador a lista da Ficha de Avaliação
		'----------------------------------------------------------------------
		If CDbl(mTipoAvaliador) > 0 Then
			
			With oFicha
				.ChvIdentificacao = oFT.ChvIdentificacao
				.Edicao = oFT.Edicao & ""
				.TipoAvaliador = CShort(mTipoAvaliador)
				.CodAvaliador = mCodAvaliador
				.CodAvaliado = oFT.CodAvaliado
			End With
			
			Call CadRH77.SetaAvaliador(oFicha)
		End If
	End Sub
	
	
	''' <summary>
	''' Clears the selected slot after confirmation by saving it with CodAvaliador 0, then reloads
	''' the grid.
	''' </summary>
	Private Sub cmdRemove_Click() Handles cmdRemove.Click
		Dim oFicha As New o77FichaTab
		Dim CadRH77 As New o77CadFichaTab
		
		
		CadRH77.BDClasse = HSIS.BDClasse
		CadRH77.BDConexao = HSIS.BDConexao
		
		'----------------------------------------------------------------------
		' Remove o avaliador da lista
		'----------------------------------------------------------------------
		If CDbl(mTipoAvaliador) > 0 Then
			
			With oFicha
				.ChvIdentificacao = oFT.ChvIdentificacao
				.Edicao = oFT.Edicao & ""
				.TipoAvaliador = CShort(mTipoAvaliador)
				.CodAvaliador = 0
				.CodAvaliado = oFT.CodAvaliado
			End With
			
			If VBLibrary.VB6Methods.MsgBox6("Deseja mesmo remover este avaliador?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
				Call CadRH77.SetaAvaliador(oFicha)
				Call sCarregaGrid()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Maps 1–4 to quadrant labels; any other value returns "".
	''' </summary>
	Private Function fBuscaQuadrante(ByVal pQuadrante As Short) As String
		fBuscaQuadrante = ""
		Select Case pQuadrante
			Case 1
				fBuscaQuadrante = "1 - Auto-avaliação"
			Case 2
				fBuscaQuadrante = "2 - Gestor"
			Case 3
				fBuscaQuadrante = "3 - Pares"
			Case 4
				fBuscaQuadrante = "4 - Subordinados"
		End Select
	End Function
	
	''' <summary>
	''' Shows the selector's error and resets it so a new search can start.
	''' </summary>
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		Dim nRet As Short
		nRet = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
		Call CRMATR1.CR_Reset()
	End Sub
	
	''' <summary>
	''' Status True means a person was picked in CRMATR1. The same self and duplicate checks as
	''' cmdPL apply, using CR_oCodPessoa, and every path resets the selector. Status False restarts
	''' the MATRIC selector.
	''' </summary>
	Public Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
		Dim oCad77crs As New o77CadFichaTab
		
		oCad77crs.BDClasse = HSIS.BDClasse
		oCad77crs.BDConexao = HSIS.BDConexao
		
		If Status Then
			'----------------------------------------------------------------------
			' Existe matriz externa
			'----------------------------------------------------------------------
			With oFT
				If .CodAvaliado <> CRMATR1.CR_oCodPessoa Then
					.CodAvaliador = CRMATR1.CR_oCodPessoa
					.TipoAvaliador = mTipoAvaliador
					If oCad77crs.AvaliadorRepetido(oFT) Then
						VBLibrary.VB6Methods.MsgBox6("O avaliador já está em uso de outro quadrante!", MsgBoxStyle.Critical, "Aviso")
						CRMATR1.CR_Reset()
						Exit Sub
					Else
						oCad77crs.SetaAvaliador((oFT))
						sCarregaGrid()
					End If
				Else
					VBLibrary.VB6Methods.MsgBox6("O avaliado não pode ser seu avaliador neste quadrante!", MsgBoxStyle.Critical, "Aviso")
				End If
			End With
			CRMATR1.CR_Reset()
			
		Else
			'----------------------------------------------------------------------
			' Não existe matriz externa informada
			'----------------------------------------------------------------------
			If Not CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
				Exit Sub
			End If
		End If
	End Sub
	
#End Region

End Class
