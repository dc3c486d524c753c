' Maintains the records of one group on a single form: a two-column grid on the first tab lists
' code and description, and a second tab edits description and recommendation. Exibe must run
' after CodGrupo is set, since it copies the group into txtCodGrupo, which every load, save and
' delete reads. Toolbar clicks go through CRTBAR1_Clicado, which checks privileges, persists
' through oCadTendenciaAval and logs through oAudit. The fLoading, fInclusao and iCodigo fields
' carry state between the grid, the text boxes and the toolbar. Form_Load supplies the database
' settings that all later data calls use.
Option Strict Off
Option Explicit On

Imports VBLibrary

Partial Friend Class F77CadTendenciaAval
	Inherits VB6Form
	
	''' <summary>
	''' Data-access object whose Carrega fills its TendenciaAval collection; sCarregaGrade and
	''' sCarregaObjeto both read from it.
	''' </summary>
	Private oCadTendenciaAval As New o77CadTendenciaAval
	''' <summary>
	''' Filled from the text boxes before save or delete, and also reused as the loop variable in
	''' sCarregaGrade and as the loaded item in sCarregaObjeto.
	''' </summary>
	Private oTendenciaAval As New o77TendenciaAval
	
	Private sUsrPrivInd As String = "" 'Usuário +privilegios ("USUARIO@123456")
	''' <summary>
	''' True while code writes the text boxes, so their Change handlers leave the toolbar alone.
	''' </summary>
	Private fLoading As Boolean
	''' <summary>
	''' Chooses Inclui or Edita in SALVA and the word written to the audit log.
	''' </summary>
	Private fInclusao As Boolean
	''' <summary>
	''' sCarregaGrade reselects a row only when this is True and iCodigo &gt; 0; Exibe sets it
	''' False.
	''' </summary>
	Private fModoExibe As Boolean
	''' <summary>
	''' Selected code: -1 after clicking an empty grid row, 0 after include or cancel.
	''' </summary>
	Private iCodigo As Short
    ''' <summary>
    ''' Must be assigned before Exibe; it becomes the group shown and used by every query.
    ''' </summary>
    Public CodGrupo As Short
	
	'-----------------------------------------------------------
	'Objetivo: Direciona as opções do botões para os
	'procedimentos que podem ser chamados
	'Entrada: Button recebido
	'Saida: Nenhum
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
		
		' Any failure, including CShort on an empty or non-numeric text box, goes to the handler,
		' which shows the message and resets the pointer.
		On Error GoTo CRTBAR1_Clicado_Error
		
		Dim sBtn As String
		Dim iResp As Short
		
		sBtn = Button.Key
		
		Select Case sBtn
			
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "EDITA"
				' Denied privilege leaves the screen unchanged.
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crALTERAR, 0) Then Exit Sub
				fInclusao = False
				
				SSTab1.Tab = 1
				SSTab1.TabCaption(1) = "Edição"
				SSTab1.TabEnabled(1) = True
				CRTBAR1.CR_SetBarra("222212000")
				
			Case "INCLUI"
				
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crALTERAR, 0) Then Exit Sub
				
				Call sLimpaTela()
				fInclusao = True
                ' Proximo gets the code for the new record from the group in txtCodGrupo, e.g. "3"
                ' becomes 3.
                iCodigo = oCadTendenciaAval.Proximo(CShort(txtCodGrupo.Text))
				txtCodigo.Text = CStr(iCodigo)
				
				
				CRTBAR1.CR_SetBarra("222212000")
				SSTab1.Enabled = True
				SSTab1.Tab = 1
				SSTab1.TabEnabled(1) = True
				SSTab1.TabCaption(1) = "Inclusão"
				' The proposed code survives only in txtCodigo, which SALVA reads.
				iCodigo = 0
				
			Case "EXCLUI"
				
				If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crDELETAR, 0) Then Exit Sub
				
				' On No, the crTBNao button is clicked from code and nothing is deleted.
				iResp = oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1)
				If iResp = MsgBoxResult.No Then
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBNao)
					Exit Sub
				End If
				
				' The key comes from the text boxes, not from iCodigo.
				oTendenciaAval.Codigo = CShort(txtCodigo.Text)
				oTendenciaAval.CodGrupo = CShort(txtCodGrupo.Text)
				Call oCadTendenciaAval.Exclui(oTendenciaAval)
				
				oAudit.CR_Registra("Cad. TendenciaAval/Exclui/Código: " & txtCodigo.Text)
				
				' After deleting, crTBNao is clicked from code to leave the edit state.
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBNao)
				
				
			Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crALTERAR, 0) Then
                    Exit Sub
                End If

                ' The hourglass is reset at CRTBAR1_Clicado_Exit, reached both after the Select
                ' and after an error.
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oTendenciaAval
                    .Codigo = CShort(txtCodigo.Text)
                    ' Appending vbNullString keeps the text unchanged, so CShort still fails on an
                    ' empty group.
                    .CodGrupo = CShort(txtCodGrupo.Text & vbNullString)
                    .Descricao = txtDescricao.Text
                    .Recomendacao = txtRecomendacao.Text
                End With

                If fInclusao = True Then
                    oCadTendenciaAval.Inclui(oTendenciaAval)
                Else
                    oCadTendenciaAval.Edita(oTendenciaAval)
                End If

				' Logs the code from the object, matching what was sent to Inclui or Edita.
				oAudit.CR_Registra("Cad. TendenciaAval/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & CStr(oTendenciaAval.Codigo))
				
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBNao)
				
			Case "CANCELA"
				
				' Clears fields, hides the edit tab and reloads the grid so saved or deleted rows
				' show.
				Call sLimpaTela()
				iCodigo = 0
				CRTBAR1.CR_SetBarra("122222000")
				
				SSTab1.Tab = 0
				SSTab1.TabCaption(1) = "..."
				SSTab1.TabEnabled(1) = False
				fInclusao = False
				
				Call sCarregaGrade()
				
		End Select
		
CRTBAR1_Clicado_Exit: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
CRTBAR1_Clicado_Error: 
		Dim EL As Short
		' The message is shown and execution resumes at the exit label so the pointer is restored.
		EL = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado", 0)
		Resume CRTBAR1_Clicado_Exit
		
	End Sub
	
	'-----------------------------------------------------------
	'Objetivo: Carrega inicialização Da Tela
	'Entrada: Nenhum
	'Saida: Nenhum
	Private Sub Form_Load() Handles MyBase.Load
		
		' Runs before Exibe, giving both data objects the connection that Carrega, Proximo and
		' CR_Registra rely on.
		setaHelpContextID(Me)
		
		Me.Icon = FMDI.Icon
		CR_s77SetLeftPos(Me, 0)
		
		' The edit tab stays disabled until include or edit opens it.
		SSTab1.Tab = 0
		SSTab1.TabCaption(1) = "..."
		SSTab1.TabEnabled(1) = False
		
		With oCadTendenciaAval
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
		End With
		
		With oAudit
			.CR_iClasseBD = HSIS.BDClasse
			.CR_iConexao = HSIS.BDConexao
		End With
	End Sub
	
	'-----------------------------------------------------------
	'Objetivo: Limpa Variáveis "extras" utilizadas na tela
	'Entrada: Bandeira de cancelamento de Fechamento
	'Saida: Nenhum
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		' Errors while closing are ignored so unloading always finishes.
		On Error Resume Next
		
		Call CR_s77SetLeftPos(Me, 1)
		
		oCadTendenciaAval = Nothing
		oTendenciaAval = Nothing
		
	End Sub
	
	'----------------------------------------------
    Private Sub grGrid_Click() Handles grGrid.Click
		
		With grGrid
			' Column 0 holds the code; header and padding rows read as empty.
			.Col = 0
			If .Text = "" Then
				iCodigo = -1
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBNao)
			Else
                ' A cell like "000012" converts to 12.
                iCodigo = CShort(.Text)
				txtCodigo.Text = CStr(iCodigo)
				Call sCarregaObjeto()
                CRTBAR1.CR_SetBarra("211211000")
                ' Extends the selection across the whole row.
                .ColSel = .Cols - 1
			End If
		End With
		
	End Sub
	
	'----------------------------------------------
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
		
		With grGrid
			.Col = 0
			If .Text = "" Then
				iCodigo = -1
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBNao)
			Else
                iCodigo = CShort(.Text)
				txtCodigo.Text = CStr(iCodigo)
				Call sCarregaObjeto()
				' Double click also opens the edit tab by clicking Edita from code.
				Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEdita)
                .ColSel = .Cols - 1
			End If
		End With
		
	End Sub
	
	'-----------------------------------------------------------
	'Objetivo: Muda carrega tela de edicao de acordo com modo
	'de acesso: inclusao ou edicao
	'Entrada: Tab de saída
	'Saida: Nenhum
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		' Leaving the edit tab through the tab strip behaves like cancelling.
		If PreviousTab = 1 Then
			Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBNao)
		End If
	End Sub
	
	'---------------------------------------------
    Private Sub txtDescricao_Change() Handles txtDescricao.Change
		' Only user typing, not loads or clears, changes the toolbar.
		If Not fLoading Then
			CRTBAR1.CR_SetBarra("220112000")
		End If
	End Sub
	
	Public Sub Exibe()
        ' Local object used only to fetch the group description.
        Dim o77CAD As New o77CadGrupoTendenciaAval

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = False
        CRTBAR1.CR_SetBarra("122222000")

        With o77CAD
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        fModoExibe = False
        ' Concatenation turns the number into text, e.g. 5 becomes "5".
        txtCodGrupo.Text = CodGrupo & vbNullString
        lblGrupoDenominacao.Caption = o77CAD.BuscaDescricao(CodGrupo) & vbNullString

        With grGrid
            .Cols = 2
            .Row = 0
            .Col = 0
            .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(0) = 950
            .Text = "Código"

            .Col = 1
            .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' Column 1 fills the rest, e.g. grid width 6000 gives 4710.
            .ColWidth(1) = CInt(grGrid.Width - 1290)
            .Text = "Descrição"
        End With

        Call sCarregaGrade()

        ' Shown modeless.
        Me.Show(0, Nothing)
    End Sub

	Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
		
		CRTBAR1.CR_MostraTitulo(Mostra)
		
	End Sub
	
	'-----------------------------------------------------------
	'Objetivo: Carrega Grid com lista de tipos
	'Entrada: Nenhum
	'Saida: Bandeira de ocorrencia de erro
	Private Sub sCarregaGrade()
		Dim i As Short
		Dim iPos As Short
		
		On Error GoTo sCarregaGrade_Error
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fLoading = True
		
		'apaga lista e readiciona as primeiras linhas usadas
		'pelos fixos
		With Me.grGrid
			' Dropping to 1 row clears old data; then empty rows are added to fill the visible
			' height, e.g. height 2300 gives 10 rows.
			.Rows = 1
			.Rows = CInt(.Height / 230)
		End With
		
		i = 0
		' Redraw is turned back on at the exit label, even after an error.
		grGrid.Redraw = False
		
		'Carrega coleção do banco
        With oCadTendenciaAval
            ' Carrega is called with code 0 for the list, whereas sCarregaObjeto passes the
            ' selected code.
            .Carrega(0, CShort(VB6SpecialMethods.ByVal6(txtCodGrupo.Text)))
            If Not (.TendenciaAval Is Nothing) Then
                For Each oTendenciaAval In .TendenciaAval
                    i = i + 1
                    With grGrid
                        ' Adds rows when items outnumber the padding rows.
                        If (i > .Rows - 1) Then
                            .Rows = i + 1
                        End If
                        .Row = i
                        .Col = 0
                        ' Pads the code to six digits, e.g. 12 becomes "000012".
                        .Text = VB6Methods.Format6(oTendenciaAval.Codigo, "00000#", 0, 0)
                        ' Remembers the row of the current code for reselection below.
                        If iCodigo = oTendenciaAval.Codigo Then iPos = i
                        .Col = 1
                        .Text = oTendenciaAval.Descricao
                    End With
                    ' Lets the form process events while the grid fills.
                    VB6Methods.DoEvents6()
                Next oTendenciaAval
            End If
        End With

        ' The tabs are enabled only when at least one item was listed.
        If i > 0 Then
            SSTab1.Enabled = True

            If fModoExibe And iCodigo > 0 Then
                Call sCarregaObjeto()
                grGrid.Row = iPos
                grGrid.Col = 0
                grGrid.ColSel = grGrid.Cols - 1
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBEdita)
                fModoExibe = False
            End If

        End If

sCarregaGrade_Exit:
        fLoading = False
        grGrid.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

sCarregaGrade_Error:
        Dim EL As Short
        EL = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sCarregaGrade", 0)
        Resume sCarregaGrade_Exit
        Resume
	End Sub
	
	'-----------------------------------------------------------
	'Objetivo: Carrega detalhes de um tipo
	'Entrada: ID do objeto
	'Saida:
	Private Sub sCarregaObjeto()
		
		On Error GoTo sCarregaObjeto_Error
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		fLoading = True
		
		With oCadTendenciaAval
            ' The "0" prefix turns an empty box into 0 instead of an error, e.g. "" becomes "0"
            ' and "12" becomes "012", both valid numbers.
            .Carrega(CShort("0" & txtCodigo.Text), CShort("0" & txtCodGrupo.Text))

            If Not (.TendenciaAval Is Nothing) Then
                ' Takes the first loaded item through the collection's default indexer.
                oTendenciaAval = oCadTendenciaAval(1)
                With oTendenciaAval
                    iCodigo = .Codigo

                    txtDescricao.Text = .Descricao
                    txtRecomendacao.Text = .Recomendacao
                End With
            End If

        End With

sCarregaObjeto_Exit:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

sCarregaObjeto_Error:

        Dim EL As Short
        EL = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sCarregaObjeto", 0)
        Resume sCarregaObjeto_Exit

	End Sub
	
    ''' <summary>
    ''' Clears the edit fields with fLoading set, so the Change handlers do not switch the toolbar.
    ''' </summary>
    Private Sub sLimpaTela()

        On Error GoTo sLimpaTela_Error

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        txtCodigo.Text = ""
        txtDescricao.Text = ""
        txtRecomendacao.Text = ""

sLimpaTela_Exit:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

sLimpaTela_Error:
        Dim EL As Short
        EL = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "sLimpaTela", 0)
        Resume sLimpaTela_Exit

    End Sub

    ''' <summary>
    ''' Same rule as txtDescricao_Change: only user edits change the toolbar.
    ''' </summary>
    Private Sub txtRecomendacao_Change() Handles txtRecomendacao.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("220112000")
        End If
    End Sub
End Class
