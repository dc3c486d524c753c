Option Strict Off
Option Explicit On


Partial Friend Class f77CadEscalaAv
	Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Raised by the select action with the scale currently held in oEscalaAv, just before the form
    ''' unloads; in selection mode this is how a caller receives the chosen record.
    ''' </summary>
    Public Event Selecao(ByVal oEscalaAv As o77EscalaAv)

    '---------------------------------------------------------------------------------------
	' Instancia do objeto de negócio com os métodos para
	' inclusão, edição, exclusão etc
	'---------------------------------------------------------------------------------------
	Private oCadGrupoEscalaAv As New o77CadGrupoEscalasAv
	''' <summary>
	''' Loads, numbers, inserts, edits and deletes scales for the group in mCodGrupo; each Carrega
	''' call refills its EscalasNotas collection.
	''' </summary>
	Private oCadEscalaAv As New o77CadEscalaAv
    '---------------------------------------------------------------------------------------
	' Instancia do objeto EscalaAv selecionado ou
	' que sera gerado via tela de cadastro
	'---------------------------------------------------------------------------------------
	Private oEscalaAv As New o77EscalaAv
	'---------------------------------------------------------------------------------------
	' Privilegio do usuario no modulo
	'---------------------------------------------------------------------------------------
	Private sUsrPrivInd As String = ""
	'---------------------------------------------------------------------------------------
	' Variaveis de trabalho
	'---------------------------------------------------------------------------------------
	Private fLoading As Boolean
	''' <summary>
	''' Set by the include action and cleared by edit and cancel; save uses it to choose between
	''' Inclui and Edita.
	''' </summary>
	Private fInclusao As Boolean
	''' <summary>
	''' Copied from the selection-mode flag in Exibe and cleared after sCarregaGrade auto-selects a
	''' row, so that automatic selection happens at most once per display.
	''' </summary>
	Private fModoExibe As Boolean
	'---------------------------------------------------------------------------------------
	Private mCodGrupo As String = ""
	Private mGrupoDesc As String = ""
	''' <summary>
	''' Code of the row last clicked, used by sCarregaGrade to find that row again after a reload;
	''' -1 marks a click on an empty cell and 0 means nothing is remembered.
	''' </summary>
	Private iCodigo As Short
	'---------------------------------------------------------------------------------------
	Public Property CodGrupo() As String
		Get
			' Exibe writes the same field from its pCodigo argument, so a value set here before
			' Exibe is replaced.
			CodGrupo = mCodGrupo
		End Get
		Set(ByVal Value As String)
			mCodGrupo = Value
		End Set
	End Property
	''' <summary>
	''' Stored only; Exibe fills the status bar from its own pGrupoDesc argument, not from this
	''' field.
	''' </summary>
	Public Property GrupoDesc() As String
		Get
			GrupoDesc = mGrupoDesc
		End Get
		Set(ByVal Value As String)
			mGrupoDesc = Value
		End Set
	End Property


	
	''' <summary>
	''' Dispatches the toolbar buttons by key; a runtime error jumps to Controle_Erro1, shows the
	''' message and resumes at Controle_Erro, so the cursor is reset on both paths.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim wAux As String

		
		On Error GoTo Controle_Erro1
		
		wAux = ""
		
		Select Case Button.Key
			Case "SAI" ' Saída
				Call VBLibrary.VB6Methods.Unload6(Me)
			Case "SELECT" ' Seleção
				' oEscalaAv holds whatever was loaded into it last: the row from sCarregaObjeto,
				' or after a grid reload the last item of the loop there, because sCarregaGrade
				' uses this field as its loop variable.
				RaiseEvent Selecao(oEscalaAv)
				Call VBLibrary.VB6Methods.Unload6(Me)
				
			Case "EDITA" ' Alteração
				
				' Edit, include and save check privilege level 2 and delete checks level 3; a
				' result of 0 leaves without changing the screen.
				If CR_f76ChecaUsrPriv(sUsrPrivInd, 2, 0) = 0 Then
					Exit Sub
				End If
				
				fInclusao = False
				' The grid click has already filled the fields, so editing only opens the second
				' tab; the code box is locked so the record key stays fixed.
				SSTab1.Tab = 1
				SSTab1.set_TabCaption(1, "Edição")
				SSTab1.set_TabEnabled(1, True)
				CRTBAR1.CR_SetBarra("211211000")
				txtCodEscala.Enabled = False
			Case "INCLUI" ' Inclusão
				If CR_f76ChecaUsrPriv(sUsrPrivInd, 2, 0) = 0 Then
					Exit Sub
				End If
				sLimpaTela()
				fInclusao = True
				' Proximo supplies the suggested next code for the current group; the box stays
				' editable, and iCodigo is zeroed afterwards so no earlier row is reselected on
				' the next reload.
				iCodigo = oCadEscalaAv.Proximo(mCodGrupo)
				txtCodEscala.Text = CStr(iCodigo)
				txtCodEscala.Enabled = True
				CRTBAR1.CR_SetBarra("222212000")
				SSTab1.Enabled = True
				SSTab1.Tab = 1
				SSTab1.set_TabEnabled(1, True)
				SSTab1.set_TabCaption(1, "Inclusão")
				iCodigo = 0
				txtDescricao.SetFocus()

			Case "EXCLUI" ' Exclusão
				
				If CR_f76ChecaUsrPriv(sUsrPrivInd, 3, 0) = 0 Then
					Exit Sub
				End If
				
				' Only an explicit No stops the delete; any other answer goes on to the reference
				' check.
				If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
					Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
					Exit Sub
				End If
				
				' Val reads the leading number of the code box, so "12" gives 12 and an empty box
				' gives 0; a nonzero result from CR_fNaoPodeExcluir stops the deletion.
				wAux = "SELECT Nota FROM AVD_FICHA_PESSOA WHERE (Nota = " & Val(txtCodEscala.Text) & ")"
				If CR77Lib.oModObj.CR_fNaoPodeExcluir(wAux, "Ficha de Avaliação Tabulada") <> 0 Then
					Exit Sub
				End If
				
				oEscalaAv.CodEscala = txtCodEscala.Text
				oCadEscalaAv.ExcluiConceito(oEscalaAv)
				Call CR77Lib.oAudit.CR_Registra("Cad. EscalasNotas/Exclui/Código: " & txtCodEscala.Text)
				
				' Pressing cancel through the toolbar clears the form and reloads the grid.
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
				
			Case "SALVA" ' Salva
				
				If CR_f76ChecaUsrPriv(sUsrPrivInd, 2, 0) = 0 Then
					Exit Sub
				End If
				
				' Checks run in screen order and stop at the first failure, so each save attempt
				' shows at most one message.
				If Not VBLibrary.VB6Methods.IsNumeric6(txtCodEscala.Text) Then
                    VBLibrary.VB6Methods.MsgBox6("Código da escala não informado ou inválido!", MsgBoxStyle.Critical, "Aviso")
					Exit Sub
				End If
				If Not VBLibrary.VB6Methods.IsNumeric6(txValorInicial.Text) Then
                    VBLibrary.VB6Methods.MsgBox6("Valor inicial não informado ou inválido!", MsgBoxStyle.Critical, "Aviso")
					Exit Sub
				End If
				If Not VBLibrary.VB6Methods.IsNumeric6(txValorFinal.Text) Then
                    VBLibrary.VB6Methods.MsgBox6("Valor final não informado ou inválido!", MsgBoxStyle.Critical, "Aviso")
					Exit Sub
				End If
				' Both bounds are inclusive: 0 and 100 pass, while -1 and 100.5 are rejected. The
				' numeric checks above run first, so CDbl only sees numeric text.
				If CDbl(txValorInicial.Text) < 0 Or CDbl(txValorInicial.Text) > 100 Then
                    VBLibrary.VB6Methods.MsgBox6("Valor inicial deve estar entre 0 e 100!", MsgBoxStyle.Critical, "Aviso")
					Exit Sub
				End If
				If CDbl(txValorFinal.Text) < 0 Or CDbl(txValorFinal.Text) > 100 Then
                    VBLibrary.VB6Methods.MsgBox6("Valor final deve estar entre 0 e 100!", MsgBoxStyle.Critical, "Aviso")
					Exit Sub
				End If
				If Not VBLibrary.VB6Methods.IsNumeric6(txOrdemGrauEquiv.Text) Then
                    VBLibrary.VB6Methods.MsgBox6("Ordem do grau equivalente não informada!", MsgBoxStyle.Critical, "Aviso")
					Exit Sub
				End If
				
                ' Every early exit above comes before this line, so the hourglass is set only
                ' after validation passes; the Controle_Erro path restores it.
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				
				' Text values go straight into the object's properties; Option Strict Off lets the
				' conversions happen implicitly.
				With oEscalaAv
					.CodEscala = txtCodEscala.Text
					.Descricao = txtDescricao.Text
					.CodGrupoEscala = mCodGrupo
					.ValorIni = txValorInicial.Text
					.ValorFim = txValorFinal.Text
					.OrdemGrauEquiv = txOrdemGrauEquiv.Text
					If fInclusao Then
                        oCadEscalaAv.Inclui(oEscalaAv)
                    Else
                        oCadEscalaAv.Edita(oEscalaAv)
                    End If
					' One audit line per save, tagged Inclui or Edita from the same flag that
					' chose the call above.
					Call CR77Lib.oAudit.CR_Registra("Cad. EscalasNotas/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & txtCodEscala.Text)
				End With
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
				
			Case "CANCELA" ' Cancela
				
				' Returns to the list tab, disables the detail tab and reloads the grid; the user
				' reaches it directly, and the code reaches it after delete, save, a tab change
				' and a click on an empty grid cell.
				sLimpaTela()
				iCodigo = 0
				CRTBAR1.CR_SetBarra("122222000")
				SSTab1.Tab = 0
				SSTab1.set_TabCaption(1, "...")
				SSTab1.set_TabEnabled(1, False)
				fInclusao = False
				sCarregaGrade()
				
		End Select
		
Controle_Erro: 
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

Controle_Erro1: 
		Call D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
		Resume Controle_Erro
		
	End Sub
	
	''' <summary>
	''' Copies the database class and connection from HSIS into both business objects and the audit
	''' object, which the grid load, save and audit calls use.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load

		
		Call setaHelpContextID(Me)
		
		Me.Icon = CType(CR77LibView.FMDI, VBLibrary.VB6Form).Icon
		
		Call CR_s77SetLeftPos(Me, 0)
		
		SSTab1.Tab = 0
		SSTab1.set_TabCaption(1, "...")
		SSTab1.set_TabEnabled(1, False)
		
		' Privilege key read by every CR_f76ChecaUsrPriv call in the toolbar handler.
		sUsrPrivInd = D_Priv.CONCEITOAV
		
		With oCadEscalaAv
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
		End With
		
		With oCadGrupoEscalaAv
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
		End With
		
		With CR77Lib.oAudit
			.CR_iClasseBD = HSIS.BDClasse 'BD Access ou SQLServer
			.CR_iConexao = HSIS.BDConexao
		End With
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		' Errors are ignored so each release step still runs.
		On Error Resume Next
		
		Call CR_s77SetLeftPos(Me, 1)
		
		oCadEscalaAv = Nothing
		oEscalaAv = Nothing
		
		
		' Clearing the default instance makes the next My.Forms access create a new form.
		My.Forms.f77CadEscalaAv = Nothing
		
	End Sub
	
	Private Sub grGrid_Click() Handles grGrid.Click
		
		With grGrid
			.Col = 0
			
			' An empty code cell, such as a spare row left by the sizing in sCarregaGrade, clears
			' the remembered code and cancels back to the list.
			If .Text = "" Then
				iCodigo = -1
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
				Exit Sub
			End If
			
			' Implicit conversion of the cell text to Short under Option Strict Off.
			iCodigo = .Text
			
			txtCodEscala.Text = CStr(iCodigo)
			
			' sCarregaObjeto reads the code back from txtCodEscala, so the text box has to be set
			' first.
			Call sCarregaObjeto()
			
			CRTBAR1.CR_SetBarra("211211000")
			
			' Extends the selection to the last column so the whole row is highlighted.
			.ColSel = .Cols - 1
		End With
	End Sub
	
	Private Sub grGrid_DblClick() Handles grGrid.DblClick
		
		With grGrid
			.Col = 0
			
			If .Text = "" Then
				iCodigo = -1
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
				Exit Sub
			End If
			
			iCodigo = .Text
			
			txtCodEscala.Text = CStr(iCodigo)
			
			Call sCarregaObjeto()
			
			' Loads the row the same way a single click does, then presses the select button in
			' code so a double click picks the row in one step.
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crSeleciona)
			
			.ColSel = .Cols - 1
		End With
	End Sub
	
	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		' Leaving the detail tab discards any edit in progress through the cancel action.
		If PreviousTab = 1 Then
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
		End If
	End Sub
	
	Private Sub txNroPontos_Change()
		If Not fLoading Then CRTBAR1.CR_SetBarra("220112000")
	End Sub
	
	''' <summary>
	''' A user edit switches the toolbar to its editing pattern; fLoading stops programmatic fills
	''' from doing the same.
	''' </summary>
	Private Sub txOrdemGrauEquiv_Change() Handles txOrdemGrauEquiv.Change
		If Not fLoading Then CRTBAR1.CR_SetBarra("220112000")
	End Sub
	
	Private Sub txtDescricao_Change() Handles txtDescricao.Change
		If Not fLoading Then CRTBAR1.CR_SetBarra("220112000")
	End Sub
	
	
	''' <summary>
	''' Stores the group code and selection mode, builds the header row on row 0, fills the grid and
	''' shows the form non-modally.
	''' </summary>
	Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As String, ByVal pGrupoDesc As String)
		
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_ModeloNovo = True
		CRTBAR1.CR_PermiteSelecao = ModoSelecao
		CRTBAR1.CR_SetBarra("122222000")
		fModoExibe = ModoSelecao
		mCodGrupo = pCodigo
		
		stbar1.Panels.Item(1).Text = "Grupo: " & mCodGrupo & " - " & pGrupoDesc
		
		With grGrid
			.Cols = 4
			.Row = 0
			
			.Col = 0 : .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter) : .set_ColWidth(0, 950) : .Text = "Código"
			.Col = 1 : .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom) : .set_ColWidth(1, 2980) : .Text = "Descrição"
			.Col = 2 : .set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom) : .set_ColWidth(2, 1265) : .Text = "Valor Inicial"
			.Col = 3 : .set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom) : .set_ColWidth(3, 1265) : .Text = "Valor Final"
			
		End With
		
		Call sCarregaGrade()

        Call Me.Show(0, Nothing)
		
	End Sub
	
	Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
		Call CRTBAR1.CR_MostraTitulo(Mostra)
	End Sub
	
	Private Sub sCarregaGrade()
		
		Dim iPosCod As Short
		
		On Error GoTo Controle_Erro1
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' Raised so the Change handlers ignore text written during the load.
		fLoading = True
		
		With grGrid
			.Cols = 4
			.Rows = 1
			'Calcula o numer de linhas que suporta o form conforme seu tamanho e tamanho da fonte do grid
			.Rows = .Height / 230
			
			Dim iRow As Short
			
			iRow = 0
			
			grGrid.Redraw = False
			
			With oCadEscalaAv
				' Called with code 0 and the current group; the result is read from EscalasNotas.
				Call .Carrega(0, mCodGrupo)
				
				If Not .EscalasNotas Is Nothing Then 
                    ' The loop variable is the oEscalaAv field itself, so after the loop that
                    ' field holds the last scale listed.
                    For Each oEscalaAv In .EscalasNotas
                        iRow = iRow + 1

                        With grGrid
                            ' Grows the grid once the pre-sized rows are used up: on a 20-row grid
                            ' the 20th record raises Rows to 21 and lands in row 20.
                            If iRow > .Rows - 1 Then .Rows = iRow + 1
                            .Row = iRow
                            .Col = 0 : .Text = oEscalaAv.CodEscala
                            ' Remembers which grid row holds iCodigo; if that code is not listed,
                            ' iPosCod keeps its default of 0.
                            If iCodigo = oEscalaAv.CodEscala Then iPosCod = iRow
                            .Col = 1 : .Text = oEscalaAv.Descricao
                            .Col = 2 : .Text = VBLibrary.VB6Methods.Format6(oLib.CR_fFormataValor(oEscalaAv.ValorIni), "#,##0.00", 0, 0)
                            .Col = 3 : .Text = VBLibrary.VB6Methods.Format6(oLib.CR_fFormataValor(oEscalaAv.ValorFim), "#,##0.00", 0, 0)
                        End With

                        VBLibrary.VB6Methods.DoEvents6()
                    Next
                End If
			End With
			
			If iRow > 0 Then 
				SSTab1.Enabled = True
				
				' Auto-selection needs selection mode and a remembered code; clearing fModoExibe
				' afterwards keeps later reloads from repeating it.
				If fModoExibe And iCodigo > 0 Then 
					Call sCarregaObjeto()
					
					grGrid.Row = iPosCod
					grGrid.Col = 0
					grGrid.ColSel = grGrid.Cols - 1
					
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crSeleciona)
					
					fModoExibe = False
				End If
			End If
		End With
		
Controle_Erro: 
		
		' Reached on both the normal and the error path, so fLoading, redraw and the cursor are
		' restored either way.
		fLoading = False
		
		grGrid.Redraw = True
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Controle_Erro1: 
		
		Call D_DES.J_sExibeMsg(Err, "sCarregaGrade")
		Resume Controle_Erro
		
	End Sub
	
	''' <summary>
	''' Loads the single scale whose code is in txtCodEscala into oEscalaAv and copies it to the
	''' detail fields.
	''' </summary>
	Private Sub sCarregaObjeto()
		
		On Error GoTo Controle_Erro1
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		fLoading = True
		
		With oCadEscalaAv
			' The "0" prefix lets an empty box convert: "" becomes "0", giving 0, and "7" becomes
			' "07", giving 7.
			Call .Carrega(CShort(CStr(0) & txtCodEscala.Text), mCodGrupo)
			
			If Not .EscalasNotas Is Nothing Then 
				oEscalaAv = oCadEscalaAv.Item(1)
				
				With oEscalaAv
	                iCodigo = .CodEscala
	                txtDescricao.Text = .Descricao
	                ' Values get two decimals and thousands separators, the same format as the
	                ' grid columns.
	                txValorInicial.Text = VBLibrary.VB6Methods.Format6(oLib.CR_fFormataValor(.ValorIni), "#,##0.00", 0, 0)
	                txValorFinal.Text = VBLibrary.VB6Methods.Format6(oLib.CR_fFormataValor(.ValorFim), "#,##0.00", 0, 0)
	                txOrdemGrauEquiv.Text = CStr(.OrdemGrauEquiv)
	            End With
			End If
		End With
		
Controle_Erro: 
		
		fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Controle_Erro1: 
		
		Call D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
		Resume Controle_Erro
		
	End Sub
	
	''' <summary>
	''' Empties the detail fields with fLoading raised, so clearing them does not switch the toolbar
	''' to editing mode.
	''' </summary>
	Private Sub sLimpaTela()
		
		On Error GoTo Controle_Erro1
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		fLoading = True
		
		txtCodEscala.Text = ""
		txtDescricao.Text = ""
		txValorInicial.Text = ""
		txValorFinal.Text = ""
		txOrdemGrauEquiv.Text = ""
		
Controle_Erro: 
		
		fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
Controle_Erro1: 
		
		Call D_DES.J_sExibeMsg(Err, "sLimpaTela")
		Resume Controle_Erro
	End Sub
	
	Private Sub txValorFinal_Change() Handles txValorFinal.Change
		If Not fLoading Then CRTBAR1.CR_SetBarra("220112000")
	End Sub
	
	Private Sub txValorInicial_Change() Handles txValorInicial.Change
		If Not fLoading Then CRTBAR1.CR_SetBarra("220112000")
	End Sub

	''' <summary>
	''' Runs designer setup with ObjectIsInitializing set and clears it once InitializeComponent
	''' finishes.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

End Class
