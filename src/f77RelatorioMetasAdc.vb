' Builds a printed report filtered by an edition and by a set of supervisors, where the
' supervisors are found from the people they supervise. On load the form fills the edition combo
' and the filter lists from the database and builds the supervisor list. Each click on a filter
' list marks the filter as changed and rebuilds the supervisor list, whose items carry the person
' code in ItemData. Choosing an edition loads its record into oFP through SetaStatusBar, and
' sCarregaCargos later reads the scope from oFP. Printing joins the checked supervisors' codes
' into the report's selection formula, together with the edition and the session company.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class f77RelatorioMetasAdc
	Inherits VBLibrary.VB6Form
	
	Private lCodPessoa As Integer
	''' <summary>
	''' Set at the end of Form_Load and passed to the privilege check when printing.
	''' </summary>
	Dim sUsrPrivInd As String = ""
	
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	Private oFD As New o77ParamDet
	''' <summary>
	''' Record of the selected edition, replaced by SetaStatusBar. sCarregaCargos reads its
	''' Abrangencia from whichever record was last loaded, or from the initial instance when no
	''' edition has been read yet.
	''' </summary>
	Private oFP As New o77Param
	Private oCadFD As New o77CadParamDet
	Private oCadFP As New o77CadParam
	Private oCadFDAval As New o77CadParamDetTpAval
	
	Private oCadFichaTab As New o77CadFichaTab
	Private oFichaTab As New o77FichaTab
	
	''' <summary>
	''' Text of the combo item last read by SetaStatusBar, or empty when nothing was selected.
	''' </summary>
	Dim mEdicao As String = ""
	''' <summary>
	''' Scope code of the loaded edition, reset to 0 when none is loaded; fBuscaNomeAbrangencia
	''' gives the labels for 1 to 8.
	''' </summary>
	Dim mAbrangencia As Short
	
	Private mCodPessoas As New Collection
	'verdadeiro se já alterou o filtro
	Private bAlterouFiltro As Boolean
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdSelTodos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdSelTodos_001, cmdSelTodos_006, cmdSelTodos_005, cmdSelTodos_004, cmdSelTodos_003, cmdSelTodos_002})
		cmdDesTodos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdDesTodos_001, cmdDesTodos_006, cmdDesTodos_005, cmdDesTodos_004, cmdDesTodos_003, cmdDesTodos_002})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Changing the edition reloads its record and rewrites the status bar panels.
	''' </summary>
	Private Sub cbSelEdicao_Click() Handles cbSelEdicao.Click
		SetaStatusBar(False)
	End Sub
	
	''' <summary>
	''' Unchecks every item of one filter list chosen by Index: 0 lstSituacao, 1
	''' lstGestoresSelecionados, 2 lstFilial, 3 lstLotacao, 4 lstTipoPessoa, 5 lstGrupoCargos, 6
	''' lstCargo. It then moves the cursor to the first item if the list is not empty. An Index
	''' outside 0 to 6 does nothing.
	''' </summary>
	Private Sub cmdDesTodos_Click(ByRef Index As Short)
		Dim i As Short
		
		Select Case Index
			Case 0
				For i = 0 To lstSituacao.ListCount - 1
					lstSituacao.Selected(i) = False
				Next 
				If (lstSituacao.ListCount > 0) Then lstSituacao.ListIndex = 0
			Case 1
				For i = 0 To lstGestoresSelecionados.ListCount - 1
					lstGestoresSelecionados.Selected(i) = False
				Next 
				If (lstGestoresSelecionados.ListCount > 0) Then lstGestoresSelecionados.ListIndex = 0
			Case 2
				For i = 0 To lstFilial.ListCount - 1
					lstFilial.Selected(i) = False
				Next 
				If (lstFilial.ListCount > 0) Then lstFilial.ListIndex = 0
			Case 3
				For i = 0 To lstLotacao.ListCount - 1
					lstLotacao.Selected(i) = False
				Next 
				If (lstLotacao.ListCount > 0) Then lstLotacao.ListIndex = 0
			Case 4
				For i = 0 To lstTipoPessoa.ListCount - 1
					lstTipoPessoa.Selected(i) = False
				Next 
				If (lstTipoPessoa.ListCount > 0) Then lstTipoPessoa.ListIndex = 0
			Case 5
				For i = 0 To lstGrupoCargos.ListCount - 1
					lstGrupoCargos.Selected(i) = False
				Next 
				If (lstGrupoCargos.ListCount > 0) Then lstGrupoCargos.ListIndex = 0
			Case 6
				For i = 0 To lstCargo.ListCount - 1
					lstCargo.Selected(i) = False
				Next 
				If (lstCargo.ListCount > 0) Then lstCargo.ListIndex = 0
		End Select
		
	End Sub
	
	''' <summary>
	''' Uses the same index mapping as cmdDesTodos_Click but checks every item. sListaGestores calls
	''' it with 1, so a freshly built supervisor list starts fully checked.
	''' </summary>
	Private Sub cmdSelTodos_Click(ByRef Index As Short)
		Dim i As Short
		
		Select Case Index
			Case 0
				For i = 0 To lstSituacao.ListCount - 1
					lstSituacao.Selected(i) = True
				Next 
				If (lstSituacao.ListCount > 0) Then lstSituacao.ListIndex = 0
			Case 1
				For i = 0 To lstGestoresSelecionados.ListCount - 1
					lstGestoresSelecionados.Selected(i) = True
				Next 
				If lstGestoresSelecionados.ListCount > 0 Then
					lstGestoresSelecionados.ListIndex = 0
				End If
			Case 2
				For i = 0 To lstFilial.ListCount - 1
					lstFilial.Selected(i) = True
				Next 
				If (lstFilial.ListCount > 0) Then lstFilial.ListIndex = 0
			Case 3
				For i = 0 To lstLotacao.ListCount - 1
					lstLotacao.Selected(i) = True
				Next 
				If (lstLotacao.ListCount > 0) Then lstLotacao.ListIndex = 0
			Case 4
				For i = 0 To lstTipoPessoa.ListCount - 1
					lstTipoPessoa.Selected(i) = True
				Next 
				If (lstTipoPessoa.ListCount > 0) Then lstTipoPessoa.ListIndex = 0
			Case 5
				For i = 0 To lstGrupoCargos.ListCount - 1
					lstGrupoCargos.Selected(i) = True
				Next 
				If (lstGrupoCargos.ListCount > 0) Then lstGrupoCargos.ListIndex = 0
			Case 6
				For i = 0 To lstCargo.ListCount - 1
					lstCargo.Selected(i) = True
				Next 
				If (lstCargo.ListCount > 0) Then lstCargo.ListIndex = 0
		End Select
		
		
	End Sub
	
	''' <summary>
	''' SAI closes the form and IMPRIME prints after the privilege check. Any other key falls
	''' through to the common exit, which restores the pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
		Dim i As Short
		
		Dim sFormulaSelecao As String = ""
		Dim sGestores As String = ""
		
		On Error GoTo Trata_Erro
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Select Case Button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "IMPRIME"
				
				'-Só interessa o padrão de segurança de relatório
				If CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExecutar, 0) Then
					
					' With no supervisor checked, the IN list below would be empty, so printing
					' stops with a warning.
					If lstGestoresSelecionados.SelCount <= 0 Then
						VBLibrary.VB6Methods.MsgBox6("Nenhum gestor selecionado para consulta!", MsgBoxStyle.Critical, "Aviso")
						GoTo Status_Endurance
					Else
						
						' Collects the person codes kept in ItemData. For example, checked items
						' with 12 and 40 give "12,40," and then "12,40" once the trailing comma is
						' dropped.
						For i = 0 To lstGestoresSelecionados.ListCount - 1
							If lstGestoresSelecionados.Selected(i) Then
								sGestores = sGestores & CStr(lstGestoresSelecionados.ItemData(i)) & ","
							End If
						Next 
						sGestores = VB.Left(sGestores, VBLibrary.VB6Methods.Len6(sGestores) - 1)
						
						' A new report manager is built on every print, so no formula, file name
						' or login from an earlier print carries over.
						Dim oReport As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios
						CR77LibRelats.CR_s77SetRPreviewDim(oReport, Caption)
						
						oReport.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
						' Single quotes are doubled so the value stays one string literal inside
						' the formula.
						oReport.SetFormula("CustomID = '" & Replace(CR77LibLogin.HSIS.CustomID, "'", "''") & "'", 0)
						
						'adicionado a abrangência empresa porque existem 2 registros com empresas diferentes
						sFormulaSelecao = " {ADC_FICHA_TAB.Edicao} = '" & Replace(Me.cbSelEdicao.Text, "'", "''") & "'"
						sFormulaSelecao = sFormulaSelecao & " AND {MATRICULA_EXTERNA.mteCodEmpresa} = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
						' The codes go unquoted inside square brackets, since ItemData holds
						' numbers; for example, IN [12,40].
						sFormulaSelecao = sFormulaSelecao & " AND {MATRICULA_EXTERNA_1.mteCodPessoa} IN [" & sGestores & "] "
						oReport.SelectionFormula = sFormulaSelecao
						
						oReport.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("adcVerifMetas_o.rpt", True, 0)
						' When Action(1) returns False, the manager's own error code and message
						' are shown; no error is raised.
						If Not oReport.Action(1) Then
							i = CR77Lib.oErr.CR_ExibeErros(oReport.CodErro, oReport.MsgErro, 16, "Impressão", 0)
						End If
					End If
				End If
		End Select
		
' Common exit, reached after normal flow, after the empty-selection warning and from the error
' handler. It restores the pointer and hides any static message.
Status_Endurance: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		CR77Lib.oErr.CR_HideStaticMsg("")
		Exit Sub
		
Trata_Erro: 
		' Shows the error, then resumes at the common exit so the pointer is restored.
		i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado", 0)
		Resume Status_Endurance
		Resume
	End Sub
	
	''' <summary>
	''' Hides tabs 0 and 3, positions the form and wires the four database helpers to the session
	''' connection. It then fills the edition combo, the supervisor list and the filter lists. The
	''' cargo list is filled later, by a click on the group list or by opening tab 5.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
		'SETA O HELP_CONTEXT_ID DO FORMULÁRIO
		CR77Lib.setaHelpContextID(Me)
		
		Me.SSTab1.TabVisible(0) = False
		Me.SSTab1.TabVisible(3) = False
		
		'SETA O PARÂMETRO DA TOOLBAR PARA O MODELO ATUAL (NOVO A PARTIR DE 28/01/2003)
		Me.CRTBAR1.CR_ModeloNovo = True
		Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		
		' definir o posicionamento ao uso do form
		Me.Top = 45
		Me.Left = 45
		Me.Icon = CR77LibView.FMDI.Icon
		
		Me.SSTab1.Tab = 1
		
		'definição dos objetos
		With oCadFD
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oCadFP
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oCadFDAval
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		With oCadFichaTab
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		' Sets the toolbar state string. sCarregaCBEdicoes sets it again and switches to a second
		' string when no edition exists.
		CRTBAR1.CR_SetBarra("0000001")
		
		mAbrangencia = 0
		sCarregaCBEdicoes(cbSelEdicao)
		' Runs before the filter lists below are loaded, so the first supervisor list is built
		' from the lists' state before those loaders run.
		sListaGestores()
		
		sCarregaSituacoes(lstSituacao)
		sCarregaFiliais(lstFilial)
		sCarregaLotacoes(lstLotacao)
		sCarregaGrupoAtividades(lstGrupoCargos)
		
		Me.sUsrPrivInd = D_DES.D_Priv.RELGERAL
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
	End Sub
	
	Private Sub lstCargo_Click() Handles lstCargo.Click
		bAlterouFiltro = True
		sListaGestores()
	End Sub
	
	Private Sub lstFilial_Click() Handles lstFilial.Click
		bAlterouFiltro = True
		sListaGestores()
	End Sub
	
	Private Sub lstGrupoCargos_Click() Handles lstGrupoCargos.Click
		bAlterouFiltro = True
		
		' Cargo items are rebuilt before the supervisors because sListaGestores parses cargo codes
		' at a position that depends on whether any group is checked. Rebuilding also clears any
		' cargo checks made earlier.
		sCarregaCargos(lstCargo)
		sListaGestores()
	End Sub
	
	Private Sub lstLotacao_Click() Handles lstLotacao.Click
		bAlterouFiltro = True
		sListaGestores()
	End Sub
	
	Private Sub lstTipoPessoa_Click() Handles lstTipoPessoa.Click
		bAlterouFiltro = True
		sListaGestores()
	End Sub
	
	''' <summary>
	''' Loads lazily. Tab 5 fills the cargo list only while it is empty, and tab 6 rebuilds the
	''' supervisors only when bAlterouFiltro was set since the last rebuild.
	''' </summary>
	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		Select Case Me.SSTab1.Tab
			Case 5 'carrega os cargos para qualquer critério selecionado
				If lstCargo.ListCount = 0 Then
					sCarregaCargos(lstCargo)
					bAlterouFiltro = False
				End If
			Case 6 'carrega os gestores resultantes da consulta
				If bAlterouFiltro Then
					sListaGestores()
					bAlterouFiltro = False
				End If
		End Select
	End Sub
	
	''' <summary>
	''' Fills pLst with enabled cargos of the cargo company, limited to the groups checked in
	''' lstGrupoCargos. When groups are checked, each item also shows its group code.
	''' </summary>
	Private Sub sCarregaCargos(ByRef pLst As VBLibrary.VB6CheckedListBox)
		On Error GoTo Trata_Erro
		Dim i As Short
		Dim sSQL As String = ""
		Dim sGrupo As String = ""
		
		Dim rs As ADODB.Recordset
		
		pLst.Clear()
		
		For i = 0 To lstGrupoCargos.ListCount - 1
			If lstGrupoCargos.Selected(i) Then
				' The group code is the trimmed text before the first hyphen, quoted and followed
				' by a comma. For example, an item "      12 - X" yields '12',.
				sGrupo = sGrupo & "'" & Replace(VB.Trim(VB.Mid(lstGrupoCargos.List(i), 1, InStr(1, lstGrupoCargos.List(i), "-") - 1)), "'", "''") & "',"
			End If
		Next 
		
		'FILTRO INATIVO QUANDO NÃO SELECIONA GRUPO OU CARGO E A ABRANGÊNCIA FOR MAIOR OU IGUAL A 4
		If VB.Trim(sGrupo) = "" And (oFP.Abrangencia = 4 Or oFP.Abrangencia = 5) Then Exit Sub
		
		' With no group checked and a scope of 4 or 5, the method has already returned, leaving
		' pLst cleared and empty. Otherwise, when groups are checked, the trailing comma is
		' dropped and the joined query is built.
		If VB.Trim(sGrupo) <> "" Then
			sGrupo = VB.Left(sGrupo, VBLibrary.VB6Methods.Len6(sGrupo) - 1)
			'GRUPO E CARGOS SELECIONADOS
			sSQL = "SELECT CES_GRUPO_ATIVIDADE.CodGrupo, CES_CARGO.CodCargo, CES_CARGO.Denominacao"
			sSQL = sSQL & " From CES_GRUPO_ATIVIDADE, CES_CLASSE_CARGO, CES_CARGO"
			
			sSQL = sSQL & " Where CES_GRUPO_ATIVIDADE.CodEmpresa = CES_CLASSE_CARGO.CodEmpresa"
			sSQL = sSQL & " AND CES_GRUPO_ATIVIDADE.CodGrupo = CES_CLASSE_CARGO.CodGrupo"
			sSQL = sSQL & " AND CES_CLASSE_CARGO.CodEmpresa = CES_CARGO.CodEmpresa"
			sSQL = sSQL & " AND CES_CLASSE_CARGO.CodCargo = CES_CARGO.CodCargo"
			
			sSQL = sSQL & " AND CES_GRUPO_ATIVIDADE.CodEmpresa = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
			sSQL = sSQL & " AND CES_CARGO.Habilitado = 0"
			
			If VB.Trim(sGrupo) <> "" Then
				
				' A single group such as '12' uses equality; several groups use IN.
				If InStr(1, sGrupo, ",") > 0 Then
					sSQL = sSQL & " AND CES_GRUPO_ATIVIDADE.CodGrupo IN (" & sGrupo & ")"
				Else
					sSQL = sSQL & " AND CES_GRUPO_ATIVIDADE.CodGrupo = " & sGrupo
				End If
				
			End If
			
			sSQL = sSQL & " ORDER BY CES_GRUPO_ATIVIDADE.CodGrupo ASC, CES_CARGO.CodCargo ASC"
		Else
			' Without groups, every enabled cargo of the cargo company is listed, with no group
			' column.
			sSQL = "SELECT CES_CARGO.CodCargo, CES_CARGO.Denominacao"
			sSQL = sSQL & " From CES_CARGO"
			
			sSQL = sSQL & " Where CES_CARGO.CodEmpresa = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
			sSQL = sSQL & " AND CES_CARGO.Habilitado = 0"
			
			sSQL = sSQL & " ORDER BY CES_CARGO.CodCargo ASC"
			
		End If
		
		rs = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
		
		While Not rs.EOF
			If sGrupo <> "" Then
				' The item format is the right-adjusted group code, " - ", the cargo code padded
				' to 8, " - ", and the name padded to 70. sListaGestores reads the cargo code from
				' position 11 of this text.
				pLst.AddItem(CR77Lib.oLib.CR_fAjustaDireita(CType(rs.Fields("CodGrupo").Value, String), 8, "") & " - " & VB.Left(Trim(CStr(rs.Fields("CodCargo").Value)) & Space(8), 8) & " - " & VB.Left(Trim(CStr(rs.Fields("Denominacao").Value)) & Space(70), 70))
			Else
				pLst.AddItem(VB.Left(Trim(CStr(rs.Fields("CodCargo").Value)) & Space(8), 8) & " - " & VB.Left(Trim(CStr(rs.Fields("Denominacao").Value)) & Space(70), 70))
			End If
			rs.MoveNext()
		End While
		
' Reached both after the loop and from the handler. rs is still Nothing if Execute failed, hence
' the test before Close.
Status_Endurance: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Sub
		
Trata_Erro: 
		' CR_TrataErros decides the recovery. A result of 5 resumes at the statement after the
		' failure; any other result jumps to the cleanup that closes the recordset.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaCargos")
			Case 5 : Resume Next
			Case Else : Resume Status_Endurance
		End Select
	End Sub
	
	''' <summary>
	''' Lists every group of the cargo company as the right-adjusted code, " - ", and the name
	''' padded to 70. sCarregaCargos and sListaGestores split these items at the first hyphen.
	''' </summary>
	Private Sub sCarregaGrupoAtividades(ByRef pLst As VBLibrary.VB6CheckedListBox)
		On Error GoTo Trata_Erro
		Dim sSQL As String = ""
		
		Dim rs As ADODB.Recordset
		
		sSQL = "SELECT CodGrupo, Denominacao"
		
		pLst.Clear()
		
		sSQL = sSQL & " From CES_GRUPO_ATIVIDADE "
		sSQL = sSQL & " Where CES_GRUPO_ATIVIDADE.CodEmpresa = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
		sSQL = sSQL & " ORDER BY CES_GRUPO_ATIVIDADE.CodGrupo ASC"
		
		
		rs = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
		
		While Not rs.EOF
			pLst.AddItem(CR77Lib.oLib.CR_fAjustaDireita(CStr(rs.Fields("CodGrupo").Value), 8, "") & " - " & VB.Left(Trim(CStr(rs.Fields("Denominacao").Value)) & Space(70), 70))
			rs.MoveNext()
		End While
		
Status_Endurance: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Sub
		
Trata_Erro: 
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaGrupoAtividades")
			Case 5 : Resume Next
			Case Else : Resume Status_Endurance
		End Select
	End Sub
	
	Private Sub sCarregaLotacoes(ByRef pLst As VBLibrary.VB6CheckedListBox)
		On Error GoTo Trata_Erro
		Dim sSQL As String = ""
		
		Dim rs As ADODB.Recordset
		
		sSQL = "SELECT lotCodLotacao, lotDenominacao"
		sSQL = sSQL & " FROM "
		sSQL = sSQL & "LOTACAO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & "lotCodEmpresa = '" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'"
		sSQL = sSQL & " AND "
		sSQL = sSQL & "lotHabilitado = 0"
		sSQL = sSQL & " ORDER BY "
		sSQL = sSQL & "lotCodLotacao ASC"
		
		rs = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
		
		pLst.Clear()
		
		While Not rs.EOF
			' The code is padded to 17 before the separator. sListaGestores takes the trimmed text
			' before the first hyphen as the lotação code and sends it quoted.
			pLst.AddItem(VB.Left(Trim(CStr(rs.Fields("lotCodlotacao").Value)) & Space(17), 17) & " - " & VB.Left(Trim(CStr(rs.Fields("lotDenominacao").Value)) & Space(70), 70))
			rs.MoveNext()
		End While
		
Status_Endurance: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Sub
		
Trata_Erro: 
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaLotacoes")
			Case 5 : Resume Next
			Case Else : Resume Status_Endurance
		End Select
	End Sub
	
	''' <summary>
	''' Lists every situação with its code padded to 2 and its name padded to 50. No company filter
	''' is applied.
	''' </summary>
	Private Sub sCarregaSituacoes(ByRef pLst As VBLibrary.VB6CheckedListBox)
		On Error GoTo Trata_Erro
		Dim sSQL As String = ""
		
		Dim rs As ADODB.Recordset
		
		sSQL = "SELECT cadCodDetAssunto, cadDenominacao"
		sSQL = sSQL & " FROM "
		sSQL = sSQL & "SITUACAO"
		sSQL = sSQL & " ORDER BY "
		sSQL = sSQL & "cadCodDetAssunto ASC"
		
		rs = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
		
		pLst.Clear()
		
		While Not rs.EOF
			pLst.AddItem(VB.Left(Trim(CStr(rs.Fields("cadCodDetAssunto").Value)) & Space(2), 2) & " - " & VB.Left(Trim(CStr(rs.Fields("cadDenominacao").Value)) & Space(50), 50))
			rs.MoveNext()
		End While
		
Status_Endurance: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Sub
		
Trata_Erro: 
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaSituacoes")
			Case 5 : Resume Next
			Case Else : Resume Status_Endurance
		End Select
	End Sub
	
	''' <summary>
	''' The local oFichaTab is the loop variable, so the field of the same name is left untouched.
	''' </summary>
	Private Sub sCarregaCBEdicoes(ByVal pCombo As VBLibrary.VB6ComboBox)
		Dim oFichaTab As New o77FichaTab
		Dim oCadEdicoes As New o77CadFichaTab
		
		With oCadEdicoes
			.BDClasse = CR77LibLogin.HSIS.BDClasse
			.BDConexao = CR77LibLogin.HSIS.BDConexao
		End With
		
		pCombo.Clear()
		CRTBAR1.CR_SetBarra("0000001")
		oCadEdicoes.CarregaEdicoes(CR77LibLogin.HSIS.CodEmpresa, 0)
		
		For	Each oFichaTab In oCadEdicoes.Fichas
			pCombo.AddItem(CStr(oFichaTab.Edicao))
		Next oFichaTab
		
		' Selects the first edition when any exist. Otherwise it warns and switches the toolbar to
		' the second state string.
		If pCombo.ListCount > 0 Then
			pCombo.ListIndex = 0
		Else
			VBLibrary.VB6Methods.MsgBox6("Nenhuma edição ativa existente!" & vbNewLine & "Verifique o cadastro de parâmetros das fichas", MsgBoxStyle.Critical, "Aviso")
			CRTBAR1.CR_SetBarra("0000002")
		End If
	End Sub
	
	Private Sub sCarregaFiliais(ByRef pLst As VBLibrary.VB6CheckedListBox)
		On Error GoTo Trata_Erro
		Dim sSQL As String = ""
		
		Dim rs As ADODB.Recordset
		
		sSQL = "SELECT filNroFilial, filNomeFilial"
		sSQL = sSQL & " FROM "
		sSQL = sSQL & "FILIAL"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & "filCodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
		' A null filHabilitado counts as enabled here, while the cargo and lotação lookups require
		' exactly 0.
		sSQL = sSQL & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
		sSQL = sSQL & " ORDER BY "
		sSQL = sSQL & "filNroFilial ASC"
		
		rs = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
		
		pLst.Clear()
		
		While Not rs.EOF
			' The branch number is right-adjusted to 4. sListaGestores reads it back with Val and
			' sends it unquoted.
			pLst.AddItem(CR77Lib.oLib.CR_fAjustaDireita(CStr(rs.Fields("FilNroFilial").Value), 4, "") & " - " & VB.Left(Trim(CStr(rs.Fields("filNomeFilial").Value)) & Space(40), 40))
			rs.MoveNext()
		End While
		
Status_Endurance: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		Exit Sub
		
Trata_Erro: 
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaFiliais")
			Case 5 : Resume Next
			Case Else : Resume Status_Endurance
		End Select
	End Sub
	
	''' <summary>
	''' Resets mEdicao, mAbrangencia and both panels first, so with no edition selected the panels
	''' show only their labels and the scope is 0.
	''' </summary>
	Private Sub SetaStatusBar(ByVal pEdita As Boolean)
		With stBar1.Panels
			Dim oTendenciaAval As New o77CadTendenciaAval
			
			With oTendenciaAval
				.BDClasse = CR77LibLogin.HSIS.BDClasse
				.BDConexao = CR77LibLogin.HSIS.BDConexao
			End With
			
			mEdicao = ""
			
			.Item(1).Text = "Nome: "
			.Item(2).Text = "Abrangência: "
			
			mAbrangencia = 0
			
			If cbSelEdicao.ListIndex > -1 Then
				mEdicao = cbSelEdicao.List(cbSelEdicao.ListIndex)
			End If
			
			If mEdicao <> "" Then
				
				' oFP is replaced here, and sCarregaCargos later reads the scope from it.
				oFP = oCadFP.BuscaFicha(CR77LibLogin.HSIS.CodEmpresa, mEdicao)
				oTendenciaAval.Carrega(0, VBLibrary.VB6SpecialMethods.ByVal6(oFP.CodGrupoTendencias))
				
				.Item(1).Text = .Item(1).Text & oFP.Nome
				.Item(2).Text = .Item(2).Text & fBuscaNomeAbrangencia(oFP.Abrangencia)
				
				mAbrangencia = oFP.Abrangencia
				
			End If
		End With
	End Sub
	
	''' <summary>
	''' Maps scope codes 1 to 8 to labels. Any other value leaves the result Nothing, which
	''' concatenates as an empty string in the status bar.
	''' </summary>
	Private Function fBuscaNomeAbrangencia(ByVal pAbrang As Short) As String
		Select Case pAbrang
			Case 1
				fBuscaNomeAbrangencia = "1 - Empresa"
			Case 2
				fBuscaNomeAbrangencia = "2 - Empresa/Filial"
			Case 3
				fBuscaNomeAbrangencia = "3 - Empresa/Filial/Lotação"
			Case 4
				fBuscaNomeAbrangencia = "4 - Empresa/Grupo Atividade"
			Case 5
				fBuscaNomeAbrangencia = "5 - Empresa/Filial/Grupo Atividade"
			Case 6
				fBuscaNomeAbrangencia = "6 - Empresa/Cargo"
			Case 7
				fBuscaNomeAbrangencia = "7 - Empresa/Filial/Cargo"
			Case 8
				fBuscaNomeAbrangencia = "8 - Empresa/Colaborador"
		End Select
	End Function
	
	Public Function InDebug() As Boolean
		
		On Error Resume Next
		Err.Clear()
		
		' Err was cleared on the line before, so Err.Number is 0 here and the function returns
		' False.
		InDebug = Err.Number <> 0
		
	End Function
	
	''' <summary>
	''' Rebuilds lstGestoresSelecionados with two queries. The first collects the distinct
	''' supervisor codes of people who pass the filters; the second lists every external
	''' registration of those supervisors. It ends by checking every supervisor. It has no error
	''' handler of its own, so a failure in either query propagates to the calling event.
	''' </summary>
	Private Sub sListaGestores()
		'------------------
		'VARIÁVEIS DE SQL
		'------------------
		Dim sSQL As String = ""
		
		'resultado do recordset
		Dim rs As ADODB.Recordset
		
		'variáveis de manipulação
		Dim sCodPessoas As String = ""
		Dim lCodPessoaAnt As Integer
		
		'condições com valores da listbox
		Dim sFilial As String = ""
		Dim sLotacao As String = ""
		Dim sCargo As String = ""
		Dim sGrupo As String = ""
		
		'variável contadora
		Dim i As Short
		
		lstGestoresSelecionados.Clear()
		
		'checagem de quais itens da listbox foram selecionados
		If lstFilial.SelCount > 0 Then
			' A list adds a restriction only when some, but not all, of its items are checked;
			' none or all checked means no filter. For example, with 2 of 3 branches checked,
			' numbers 1 and 3, sFilial becomes "1,3".
			If lstFilial.ListCount <> lstFilial.SelCount Then
				For i = 0 To lstFilial.ListCount - 1
					If lstFilial.Selected(i) Then
						sFilial = sFilial & CStr(VB.Val(VB.Trim(VB.Mid(lstFilial.List(i), 1, InStr(1, lstFilial.List(i), "-") - 1)))) & ","
					End If
				Next 
				sFilial = VB.Left(sFilial, VBLibrary.VB6Methods.Len6(sFilial) - 1)
			End If
		End If
		
		If lstLotacao.SelCount > 0 Then
			If lstLotacao.ListCount <> lstLotacao.SelCount Then
				For i = 0 To lstLotacao.ListCount - 1
					If lstLotacao.Selected(i) Then
						sLotacao = sLotacao & "'" & Replace(VB.Trim(VB.Mid(lstLotacao.List(i), 1, InStr(1, lstLotacao.List(i), "-") - 1)), "'", "''") & "',"
					End If
				Next 
				sLotacao = VB.Left(sLotacao, VBLibrary.VB6Methods.Len6(sLotacao) - 1)
			End If
		End If
		
		If lstCargo.SelCount > 0 Then
			If lstCargo.ListCount <> lstCargo.SelCount Then
				For i = 0 To lstCargo.ListCount - 1
					If lstCargo.Selected(i) Then
						If lstGrupoCargos.SelCount > 0 Then
							' With groups checked, each cargo item starts with the 8-wide group
							' code and " - ". The code is therefore read from position 11 up to
							' the next hyphen. Characters 11 to 20 hold a space, the 8-character
							' cargo code and a space, which Trim reduces to the code.
							sCargo = sCargo & "'" & Replace(VB.Trim(VB.Mid(lstCargo.List(i), 11, InStr(11, lstCargo.List(i), "-") - 11)), "'", "''") & "',"
						Else
							sCargo = sCargo & "'" & Replace(VB.Trim(VB.Mid(lstCargo.List(i), 1, InStr(1, lstCargo.List(i), "-") - 1)), "'", "''") & "',"
						End If
					End If
				Next 
				sCargo = VB.Left(sCargo, VBLibrary.VB6Methods.Len6(sCargo) - 1)
			End If
		End If
		
		If lstGrupoCargos.SelCount > 0 Then
			If lstGrupoCargos.ListCount <> lstGrupoCargos.SelCount Then
				For i = 0 To lstGrupoCargos.ListCount - 1
					If lstGrupoCargos.Selected(i) Then
						sGrupo = sGrupo & "'" & Replace(VB.Trim(VB.Mid(lstGrupoCargos.List(i), 1, InStr(1, lstGrupoCargos.List(i), "-") - 1)), "'", "''") & "',"
					End If
				Next 
				sGrupo = VB.Left(sGrupo, VBLibrary.VB6Methods.Len6(sGrupo) - 1)
			End If
		End If
		
		'------------------------------------------------
		'GERAÇÃO DO COMANDO, INCLUSÃO DE ITENS EM COMUM
		'------------------------------------------------
		sSQL = "SELECT ME1.mteCodEmpresa, ME1.mteCodPessoa, ME1.mteNroMatrExterno, ME1.mteNomeExtenso, CCC.CodGrupo"
		sSQL = sSQL & " FROM (((((" 'join com 5 enlaces entre 6 tabelas
		sSQL = sSQL & " MATRICULA_EXTERNA ME INNER JOIN PESSOA_FUNC PFU ON " 'COLABORADORES NO FOLHA
		sSQL = sSQL & " ME.mteCodPessoa = PFU.pfuCodPessoa) " 'MATR. EXTERNA = PESSOA
		sSQL = sSQL & " INNER JOIN PESSOA_FIS_FUNC PFF ON " 'PESSOA FUNCIONÁRIO
		sSQL = sSQL & " PFU.pfuCodPessoa = PFF.pffCodPessoa) " 'PESSOAFIS LINKADA NO FOLHA
		sSQL = sSQL & " INNER JOIN EMPRESA_DESCRITOR ED ON " 'EMPRESA DENOMINADA
		sSQL = sSQL & " ME.mteCodEmpresa = ED.dcrCodEmpresa) " 'MATR.EXTERNA TRAZ A EMPRESA DO COLABORADOR
		sSQL = sSQL & " INNER JOIN MATRICULA_EXTERNA ME1 ON " 'ME1 EH APENAS UMA TABELA TMPORÁRIA PRA TRAZER FUNC
		sSQL = sSQL & " PFU.pfuCodPessoaSuperv = ME1.mteCodPessoa) " 'OS DADOS EXTERNOS DO SUPERVISOR
		' The left join keeps people whose cargo has no class row. The WHERE clause accepts either
		' a null class or a class from the company's cargo company.
		sSQL = sSQL & " LEFT JOIN CES_CLASSE_CARGO CCC ON " 'PARA FILTROS.
		sSQL = sSQL & " PFF.pffCodCargo = CCC.CodCargo) "
		
		'adição da empresa atual para cargo e matrícula externa
		sSQL = sSQL & " WHERE ME.mteCodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
		'adição de join sem situação
		sSQL = sSQL & " AND (CCC.CodEmpresa Is Null Or CCC.CodEmpresa = ED.dcrCodEmpCargo)"
		
		'adição de filtros capturados acima
		If VB.Trim(sFilial) <> "" Then
			sSQL = sSQL & " AND ME.mteNroFilial IN (" & sFilial & ") "
		End If
		
		If VB.Trim(sLotacao) <> "" Then
			sSQL = sSQL & " AND PFU.pfuCodLotacao IN (" & sLotacao & ") "
		End If
		
		If VB.Trim(sCargo) <> "" Then
			sSQL = sSQL & " AND PFF.pffCodCargo IN (" & sCargo & ") "
		End If
		
		If VB.Trim(sGrupo) <> "" Then
			' A null group passes, so people whose cargo has no class row are not dropped by the
			' group filter.
			sSQL = sSQL & " AND (CCC.CodGrupo is null or CCC.CodGrupo IN (" & sGrupo & ")) "
		End If
		
		' Ordering by supervisor lets the loop below drop repeats by comparing each code with the
		' previous one only.
		sSQL = sSQL & " ORDER BY ME1.mteCodPessoa ASC"
		
		lCodPessoaAnt = 0
		
		rs = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
		
		While Not rs.EOF
			' lCodPessoaAnt starts at 0, so rows 7, 7, 9 give "7,9,". A supervisor with code 0
			' would never be added.
			If lCodPessoaAnt <> rs.Fields("mteCodPessoa").Value Then
				sCodPessoas = sCodPessoas & rs.Fields("mteCodPessoa").Value & ","
				lCodPessoaAnt = rs.Fields("mteCodPessoa").Value
			End If
			rs.MoveNext()
		End While
		rs.Close()
		rs = Nothing
		
		'emite os dados do banco de dados
		If VB.Trim(sCodPessoas) <> "" Then
			
			sCodPessoas = VB.Left(sCodPessoas, VBLibrary.VB6Methods.Len6(sCodPessoas) - 1)
			
			sSQL = "SELECT mteCodEmpresa, mteCodPessoa, mteNroMatrExterno, mteNomeExtenso "
			sSQL = sSQL & " FROM MATRICULA_EXTERNA "
			' A person can have several external registrations. Each becomes its own item, with
			' the same person code in ItemData.
			sSQL = sSQL & " WHERE mteCodPessoa IN (" & sCodPessoas & ")"
			sSQL = sSQL & " ORDER BY mteCodEmpresa ASC, mteNroMatrExterno ASC, mteNomeExtenso ASC"
			
			rs = CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
			
			While Not rs.EOF
				lstGestoresSelecionados.AddItem("(" & rs.Fields("mteCodEmpresa").Value & ") " & rs.Fields("mteNroMatrExterno").Value & " - " & rs.Fields("mteNomeExtenso").Value)
				' ItemData holds mteCodPessoa, which the print handler joins into the selection
				' formula.
				lstGestoresSelecionados.ItemData(lstGestoresSelecionados.NewIndex) = CInt(rs.Fields("mteCodPessoa").Value)
				rs.MoveNext()
			End While
			rs.Close()
			rs = Nothing
		End If
		
		'seleciona todos para usabilidade
		cmdSelTodos_Click(1)
		
	End Sub
End Class
