''' <summary>
''' Tabulates the answers of the climate survey that Form_Load finds active (the first control
''' record with Habilitado = 0), for the person types ticked in the list, and shows them in a tree
''' and/or prints them. cmdTabula_Click deletes this station's earlier print rows. It then counts
''' fichas and reads answer totals through oFchInd for the whole company, or for each branch or
''' branch/lotação pair in a comma-terminated list. Each answer column goes through
''' GravaImgImpressao into oTabImp, and sImprime filters the report by station number to read those
''' rows back. Textual answer nodes carry a "#question%key" tag that TVQuestoes_NodeClick parses to
''' fetch and show the full text.
''' </summary>
Friend Class f77AvalClimaFichaTabulacao
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Report manager used by sImprime; Form_Load replaces this instance with a new one before
    ''' configuring its preview.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Shared cursor over fichas and answers: it counts fichas, reads tabulation rows, lists
    ''' textual answers and fetches one answer on node click, so each use overwrites the previous
    ''' one's position.
    ''' </summary>
    Private oFchInd As New o77AvalClimaFichaIndiv
    Private oQstTit As New o77AvalClimaTituloColuna
    Private oQst As New o77AvalClimaQuestoes
    ''' <summary>
    ''' Print image table: rows are deleted per station before each tabulation and added by
    ''' GravaImgImpressao.
    ''' </summary>
    Private oTabImp As New o77AvalClimaTabulaImp
    Private oAvClmCtrl As New o77AvalClimaControle

    ''' <summary>
    ''' Holds the selected person-type codes from index 1 up; sized in sCarregaTpPess to the number
    ''' of list items, so every selection fits.
    ''' </summary>
    Private vtTpPess() As Object ' vetor de tipos de pessoa
    ''' <summary>
    ''' Lotação code returned by the picklist; used only for the specific-lotação scope and break.
    ''' </summary>
    Private sLotac As String = ""

    ''' <summary>
    ''' 1 when the result covers a single structure and is drawn in the tree; 0 when it only feeds
    ''' the report, which is then printed automatically.
    ''' </summary>
    Private ExibeTab As Short

    ''' <summary>
    ''' These four stay empty unless Form_Load finds an enabled survey; cmdTabula_Click refuses to
    ''' run while sCodAvalClima is empty.
    ''' </summary>
    Private sCodFicha As String = ""
    Private sDenFicha As String = ""
    Private sCodAvalClima As String = ""
    Private sDenAvalClima As String = ""

    ''' <summary>
    ''' Fills the list with "code-description" items; cmdTabula_Click later recovers the code as the
    ''' text before the first "-".
    ''' </summary>
    Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6ListBox)
        'MONTA LISTA COM OS CODIGOS E DENOMINACOES DOS TIPOS DE PESSOA
        Dim i As Short
        Dim oTipoPess As New o77TipoPessoa
        oTipoPess.BD = CR77LibLogin.HSIS.BDConexao
		On Error GoTo Trata_Erro

		oTipoPess.SetTotal = True
		oTipoPess.MontaSet()
		i = 0
		Do While oTipoPess.Retorno = 0
			pLstTpPess.AddItem(oTipoPess.CodTipoPessoa & "-" & oTipoPess.Denominacao, -1)
			i = i + 1
			oTipoPess.LeProximo()
		Loop 

		' With i types loaded the array gets bounds 0..i, so i selections stored from index 1
		' never overflow.
		ReDim vtTpPess(i)

resume_proc: 
		Exit Sub
Trata_Erro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Entrevista de Admissão")
		Resume resume_proc
	End Sub

	''' <summary>
	''' Clears every selection, so cmdTabula_Click would stop with its "no type selected" message.
	''' </summary>
	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
		'DESMARCA TODOS OS ITENS DA LISTA
		Dim i As Short
		For i = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(i) = False
		Next 

	End Sub

	''' <summary>
	''' Prints the rows that cmdTabula_Click wrote for this station; running it before a tabulation
	''' prints whatever rows this station last left.
	''' </summary>
	Private Sub sImprime()
		' imprime o relatório
		On Error GoTo Trata_Erro

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		' An empty name targets the main report rather than a subreport.
		Report1.SubreportToChange = ""

		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

		' Limits the report to this station's rows, so tabulations running on other stations in
		' the same table don't mix in.
		Report1.SelectionFormula = "{AVD_AVALCLIMA_TABIMP.etiNroEstacao} = " & CR77LibLogin.HSIS.NroEstacao

		' Single quotes are doubled so the text stays a valid string literal inside the report
		' formula.
		Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)

        Report1.SetFormula("FichaEntrevista= '" & Replace(sCodFicha, "'", "''") & "'", 1)

        Report1.SetFormula("Pesquisa= '" & Replace(lblPesquisa.Caption & "    " & lblFicha.Caption, "'", "''") & "'", 2)

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("acdTabAvalClima", False, 0)

        ' Action returns False on failure, and the manager's own error code and message are shown;
        ' the audit line is still recorded.
        If Not Report1.Action(1) Then CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)

		CR77Lib.oAudit.CR_Registra("Imprime Tabulação de Resultados - Pesquisa de Clima")

resume_proc: 
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

Trata_Erro: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume resume_proc

	End Sub

    ''' <summary>
    ''' Opens the picklist; PL1_Change receives the chosen item under the same Index, and only 0
    ''' (lotação) is configured.
    ''' </summary>
    Private Sub cmdPLst_Click(ByRef Index As Short)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        PL1.Indice = Index

        Select Case Index
	        Case 0 'Lotação
                PL1.Tipo = CRPLst80.crEnumTipoPickList.PLstCodigo
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                'OBS.: a empresa no where é a empresa local (se houver lotações em mais de um banco, a diferença aqui pode causar confusão! A mesma lotação é exibida n vezes (tantas as empresas que forem definidas na seleção
                PL1.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                ' The picklist switches between code order and alphabetical order using these two
                ' clauses.
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
        End Select

        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Selects every person type, so all of them enter the SQL filter built in cmdTabula_Click.
    ''' </summary>
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
		'SELECIONA TODOS ITENS DA LISTA
		Dim i As Short
		For i = 0 To lstTpPes.ListCount - 1
			lstTpPes.Selected(i) = True
		Next 
	End Sub

    ''' <summary>
    ''' Builds the tabulation for each structure to process: counts the fichas, loads answer totals
    ''' into T_Tab, then walks T_Tab writing one print row per column (or per textual answer) and,
    ''' when ExibeTab = 1, one tree node.
    ''' </summary>
    Private Sub cmdTabula_Click() Handles cmdTabula.Click
        ' Return-point stack that lets the AlocaTab block at the end of this method act as an
        ' internal subroutine reached by GoTo.
        Dim hAuxStack As New Stack(Of Integer)
        Dim iI As Short
        Dim iFlag As Boolean
        Dim iqst As Short
        Dim QstAnt As Short
        Dim vColuna() As TD_TabRespostas
        Dim iSoma As Integer
        Dim SqlTpDesl As String = ""
        Dim iTotReg As Short
        Dim iColRes As Short
        Dim iNode As VBLibrary.VB6Node
        Dim iCont2 As Integer
        Dim iUlt As Short
        Dim iPtr As Short
        Dim iCont As Short
        Dim iNroQstAnt As Short

        Dim iNroSelTipos As Short = 0
        Dim iTpPes As String = ""
        Dim iAtq As Short

        Dim iFilProc As Short
        Dim iLotProc As String = ""

        Dim iPtrFilProc As Short
        Dim iPtrLotProc As Short
        Dim sFilExtTab As String = ""
        Dim sLotExtTab As String = ""

        ' On any error, the handler shows it, restores the cursor and leaves; earlier print rows
        ' for the station may already be deleted.
        On Error GoTo Trata_Erro

        'verifica existencia de pesquisa de clima em andamento
        If sCodAvalClima = "" Then
            VBLibrary.VB6Methods.MsgBox6("Não há pesquisa de clima ativa no Controle de Pesquisas de Clima!", MsgBoxStyle.Critical, "Critica")
            Exit Sub
        End If

        'obtem codigos dos tipos de pessoa selecionados
        iNroSelTipos = 0
        For iI = 0 To lstTpPes.ListCount - 1
            If lstTpPes.Selected(iI) Then
                iTpPes = lstTpPes.List(iI)
                iAtq = InStr(iTpPes, "-")
                ' Keeps the code before the first "-", e.g. "03-Servidor" gives "03".
                iTpPes = Strings.Left(iTpPes, iAtq - 1)
                iNroSelTipos = iNroSelTipos + 1
                vtTpPess(iNroSelTipos) = iTpPes
            End If
        Next iI
        ' No type selected: shows message 264 and stops before anything is deleted.
        If iNroSelTipos = 0 Then
            CR77Lib.oErr.CR_Msg(264, 16, "Crítica")
            Exit Sub
        End If

        'constroi sql de tipos de pessoa (para busca das fichas em funcao dos tipos de pessoas escolhidas)
        SqlTpDesl = ""

        ' Builds one parenthesised OR group, e.g. codes 01 and 03 give " AND (einTipoPessoa = '01'
        ' OR einTipoPessoa = '03')", which is appended to the ficha queries.
        For iI = 1 To iNroSelTipos
            If iI = 1 Then
                SqlTpDesl = SqlTpDesl & " AND (einTipoPessoa = '" & Replace(CStr(vtTpPess(iI)), "'", "''") & "'"
            Else
                SqlTpDesl = SqlTpDesl & " OR einTipoPessoa = '" & Replace(CStr(vtTpPess(iI)), "'", "''") & "'"
            End If
        Next iI
        SqlTpDesl = SqlTpDesl & ")"

		iCont2 = 0
		ExibeTab = 0
		txValorL.Text = ""
		iCont = 0
		iNroQstAnt = 0

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		TVQuestoes.Nodes.Clear()
		' The station number keys the print rows, so only this station's old rows are deleted.
		oTabImp.NroEstacao = CR77LibLogin.HSIS.NroEstacao
		oTabImp.Exclui()

		With oFchInd
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodAvalClima = sCodAvalClima
            .CodFicha = sCodFicha
			.SqlTpPess = SqlTpDesl

			' GerEsp sets the ficha scope: 0 company, 1 one branch, 2 one lotação of a branch; the
			' branch comes from the combo's ItemData.
			If optOpc(0).Value Then 'Empresa
				.GerEsp = 0
			ElseIf optOpc(1).Value Then 'Filial Especifica
				.GerEsp = 1
				.NroFilialEsp = CShort(cbFilial.ItemData(cbFilial.ListIndex))
			ElseIf optOpc(2).Value Then 'Lotação Especifica
				.GerEsp = 2
				.NroFilialEsp = CShort(cbFilial.ItemData(cbFilial.ListIndex))
				.CodLotacaoEsp = sLotac
			End If

			' CodQuebra sets the break. A break over several structures gets its comma-terminated
			' lists from BuscaFilialLotacao and leaves ExibeTab at 0; a break equal to the chosen
			' scope has one item and sets ExibeTab to 1.
			If opRes(0).Value Then  'Empresa
				.CodQuebra = 0
				ExibeTab = 1
			ElseIf opRes(1).Value Then 'Filial
				.CodQuebra = 1
				If optOpc(0).Value Then 'Empresa
					.BuscaFilialLotacao()
					sFilExtTab = .ListaFil
				Else
					' The single branch is written with a trailing comma, so the parsing loop
					' finds exactly one item and then exits.
					sFilExtTab = CStr(cbFilial.ItemData(cbFilial.ListIndex)) & ","
					ExibeTab = 1
				End If
			ElseIf opRes(2).Value Then 'Lotação
				.CodQuebra = 2
				If optOpc(0).Value Then 'Empresa
					.BuscaFilialLotacao()
					sFilExtTab = .ListaFil
					sLotExtTab = .ListaFilLot
				ElseIf optOpc(1).Value Then 'Filial
					.BuscaFilialLotacao()
					sFilExtTab = .ListaFil
					sLotExtTab = .ListaFilLot
				Else 'Lotacao
					' Single branch and lotação, each comma-terminated, so the loop runs once.
					sFilExtTab = cbFilial.ItemData(cbFilial.ListIndex) & ","
					sLotExtTab = sLotac & ","
					ExibeTab = 1
				End If
			End If
		End With

		If ExibeTab = 1 Then 'exibe tabulacao
			With TVQuestoes
				.Nodes.Clear()
				.Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
				.Indentation = 2
				.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual
				.ImageList = My.Forms.MDIAvalDesemp.ImageList1
				iNode = .Nodes.Add(Nothing, 2, "Root", "Questões Tabuladas", 0, 0)
				iNode.Image = 24
				iNode.Expanded = True
			End With
		Else
			' Several structures would mix in one tree, so only the report is produced; the final
			' step clicks Print automatically.
			VBLibrary.VB6Methods.MsgBox6("A opção de tabulação escolhida pode envolver mais de uma estrutura (filial ou lotação)," & " se destina somente à geração do relatório, a geração direta em tela só é possível nas" & " gerações específicas (empresa, filial específica ou lotação específica)", MsgBoxStyle.Critical, "Aviso")
		End If

		' One pass per structure; with the company break nothing is parsed, iFilProc stays 0 and
		' the loop condition ends after one pass, while other breaks leave through Exit Do when
		' the list runs out.
		Do
			'obtem a proxima filial / lotacao a processar
			If opRes(1).Value Then
				' Walks the list by pointer: for "1,3," the first pass reads "1" (comma at 2), the
				' second reads "3" (comma at 4), and the third finds no comma after 5 and exits.
				iPtrFilProc = iPtrFilProc + 1
				iI = InStr(iPtrFilProc, sFilExtTab, ",")
				If iI = 0 Then Exit Do
				iFilProc = CShort(Val(Mid(sFilExtTab, iPtrFilProc, iI - iPtrFilProc)))
				iPtrFilProc = iI
			ElseIf opRes(2).Value Then
				iPtrFilProc = iPtrFilProc + 1
				iI = InStr(iPtrFilProc, sFilExtTab, ",")
				If iI = 0 Then Exit Do
				iFilProc = CShort(Val(Mid(sFilExtTab, iPtrFilProc, iI - iPtrFilProc)))
				iPtrFilProc = iI
				' The lotação list is consumed in step with the branch list, so the nth lotação is
				' processed with the nth branch.
				iPtrLotProc = iPtrLotProc + 1
				iI = InStr(iPtrLotProc, sLotExtTab, ",")
				iLotProc = Mid(sLotExtTab, iPtrLotProc, iI - iPtrLotProc)
				iPtrLotProc = iI
			End If

			With oFchInd
				.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
				.CodAvalClima = sCodAvalClima
				.CodFicha = sCodFicha
				.SqlTpPess = SqlTpDesl
				If opRes(0).Value Then
					.NroFilialEsp = 0
					.CodLotacaoEsp = ""
				ElseIf opRes(1).Value Then
					.NroFilialEsp = iFilProc
					.CodLotacaoEsp = ""
				ElseIf opRes(2).Value Then
					.NroFilialEsp = iFilProc
					.CodLotacaoEsp = iLotProc
				End If
				' The ficha count is the denominator of every percentage and the base of the N/R
				' figure below.
				iTotReg = .CalcNroFichas()
			End With

			If iTotReg < 1 Then
				' With no fichas this structure is skipped; the message appears only for on-screen
				' tabulation, so report-only runs stay silent.
				If ExibeTab = 1 Then CR77Lib.oErr.CR_Msg(493, 16, "Tabulação")
			Else
				With oFchInd
					.BuscaDadosTabulacao()
					' iUlt = -1 makes the first allocation use index 0, which the ReDim below
					' creates.
					iUlt = -1
					iPtr = 0
				End With
				ReDim T_Tab(0)

				'carrega a tabela de tabulacao
				Do While oFchInd.Retorno = 0
					' Push return code 1 and jump to AlocaTab, which adds a row and jumps back to
					' RetAlocaTab.
					hAuxStack.Push(1)
					GoTo AlocaTab
RetAlocaTab:
					With oFchInd
						T_Tab(iUlt).CdQst = .CodQuestao
						T_Tab(iUlt).TpQst = .TipoQuestao
						T_Tab(iUlt).Cols = .NroColunas
						T_Tab(iUlt).ColResp = .ColunaResposta
						T_Tab(iUlt).TotResp = .SomaRespostas
						T_Tab(iUlt).TipoResposta = .TipoResposta
						' Consecutive rows of the same question are chained: the previous row's
						' Ender points to the new one, and the last row of each question keeps -1.
						If .CodQuestao = QstAnt Then
							T_Tab(iPtr).Ender = iUlt
						Else
							QstAnt = .CodQuestao
						End If
						iPtr = iUlt
						.LeProximoTab()
					End With
				Loop

				' Second pass over the fully loaded table; it has to come after loading because
				' BuscaRespTextuais below moves oFchInd's cursor.
				QstAnt = -1
				iqst = 0
				iFlag = True
				iSoma = 0
				For iPtr = 0 To VBLibrary.VB6ArrayMethods.UBound6(T_Tab, 1)
					' A new question code means the previous question is complete, so its columns
					' or textual answers are written before this question is set up; iFlag skips
					' this on the first row.
					If QstAnt <> T_Tab(iPtr).CdQst Then
						If Not iFlag Then
							' iPtr - 1 is the last row of the previous question; type 0 means
							' answers counted per column, anything else means textual answers.
							If T_Tab(iPtr - 1).TipoResposta = 0 Then
								For iI = 1 To VBLibrary.VB6ArrayMethods.UBound6(vColuna, 1)
									' The N/R slot is the last index, so iSoma already holds
									' columns 1..Cols; e.g. 10 fichas with 3+4+2 counted gives N/R
									' = 1 (10.00%). If the columns already reach the total, the
									' N/R accumulated from rows with column 0 is kept.
									If iI = iColRes Then
										If iTotReg > iSoma Then
											vColuna(iColRes).FrqResp = iTotReg - iSoma
											vColuna(iColRes).Percent = vColuna(iColRes).FrqResp * 100 / iTotReg
										End If
										iSoma = 0
									Else
										iSoma = iSoma + vColuna(iI).FrqResp
									End If
									' iCont and iNroQstAnt are passed ByRef so the row order
									' within a question keeps counting across calls.
									GravaImgImpressao(iFilProc, iLotProc, iPtr, iqst, vColuna, iI, QstAnt, iTotReg, iNroQstAnt, iCont)
									If ExibeTab = 1 Then
										' The key adds the title and iPtr + iI to stay unique
										' under the question; the text pads the percentage to
										' width 6, e.g. 30 gives "3 -  30.00 - title".
										iNode = TVQuestoes.Nodes.Add("F" & iqst, 4, "F" & iqst & Trim(vColuna(iI).Titulo.Value) & CStr(iPtr + iI), vColuna(iI).FrqResp & " - " & Space(6 - VBLibrary.VB6Methods.Len6(VBLibrary.VB6Methods.Format6(vColuna(iI).Percent, "##0.00", 0, 0))) & VBLibrary.VB6Methods.Format6(vColuna(iI).Percent, "##0.00", 0, 0) & " - " & vColuna(iI).Titulo.Value, 0, 0)
										iNode.Tag = Trim(vColuna(iI).Titulo.Value)
										iNode.Image = 17
										iNode.Expanded = True
									End If
								Next iI
							Else
								oFchInd.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
								oFchInd.CodQuestao = QstAnt
								oFchInd.TotalSet = False
								oFchInd.TipoBusca = 0
								' TipoBusca 0 lists every textual answer of the question; each
								' node shows a running number shared by all questions and is
								' tagged "#question%key" for TVQuestoes_NodeClick.
								oFchInd.BuscaRespTextuais()
								Do While oFchInd.Retorno = 0
									GravaImgImpressao(iFilProc, iLotProc, iPtr, iqst, vColuna, iI, QstAnt, iTotReg, iNroQstAnt, iCont)
									If ExibeTab = 1 Then
										iCont2 = iCont2 + 1
										iNode = TVQuestoes.Nodes.Add("F" & iqst, 4, "F" & iqst & oFchInd.Pesquisa, CStr(iCont2), 0, 0)
										iNode.Tag = "#" & QstAnt & "%" & oFchInd.Pesquisa
										iNode.Image = 17
										iNode.Expanded = True
									End If
									oFchInd.LeProximaResp()
								Loop
							End If
						End If
						' iqst numbers the questions in processing order; it becomes the "F" key
						' of the question node and the NroQuestao of the print rows.
						iqst = iqst + 1
						oQst.CodQuestao = T_Tab(iPtr).CdQst
						oQst.TotalSet = False
						oQst.MontaSet()
						If ExibeTab = 1 Then
							iNode = TVQuestoes.Nodes.Add("Root", 4, "F" & iqst, oQst.texto, 0, 0)
							iNode.Tag = oQst.CodQuestao
							iNode.Image = 11
							iNode.Expanded = True
						End If
						QstAnt = T_Tab(iPtr).CdQst
						iFlag = False
						' Bounds 0..Cols+1: titles go to 1..Cols by their order number and Cols+1
						' is the N/R slot; e.g. 4 columns give slots 1-4 plus 5.
						VBLibrary.VB6ArrayMethods.Redim6(Of TD_TabRespostas)(vColuna, 0, T_Tab(iPtr).Cols + 1)
						iColRes = T_Tab(iPtr).Cols + 1
						vColuna(iColRes).Titulo.Value = "N/R"
						vColuna(iColRes).FrqResp = 0
						vColuna(iColRes).Percent = 0
						oQstTit.TipoQuestao = T_Tab(iPtr).TpQst
						oQstTit.TotalSet = True
						oQstTit.MontaSet()
						iI = 1
						' Column titles come from the question's type, indexed by NroOrdem, so an
						' order number above Cols would fall outside the array.
						Do While oQstTit.Retorno = 0
							vColuna(oQstTit.NroOrdem).NroCol = oQstTit.NroOrdem
							vColuna(oQstTit.NroOrdem).Titulo.Value = oQstTit.TituloColuna
							vColuna(oQstTit.NroOrdem).FrqResp = 0
							vColuna(oQstTit.NroOrdem).Percent = 0
							iI = iI + 1
							oQstTit.LeProximo()
						Loop
					End If
					' A row with a column sets that column's count (assigned, not added); e.g. 4
					' of 16 fichas gives 25%. Rows without a column add to N/R.
					If T_Tab(iPtr).ColResp <> 0 Then
						vColuna(T_Tab(iPtr).ColResp).FrqResp = T_Tab(iPtr).TotResp
						vColuna(T_Tab(iPtr).ColResp).Percent = T_Tab(iPtr).TotResp * 100 / iTotReg
					Else
						vColuna(iColRes).FrqResp = vColuna(iColRes).FrqResp + T_Tab(iPtr).TotResp
						vColuna(iColRes).Percent = vColuna(iColRes).FrqResp * 100 / iTotReg
					End If
				Next iPtr

				'grava a ultima questao
				If T_Tab(iPtr - 1).TipoResposta = 0 Then
					' After the loop iPtr is one past the last row, so the same flush used inside
					' the loop is repeated for the final question.
					For iI = 1 To VBLibrary.VB6ArrayMethods.UBound6(vColuna, 1)
						' Its N/R as for the others: the fichas with no answer.
						If iI = iColRes Then
							If iTotReg > iSoma Then
								vColuna(iColRes).FrqResp = iTotReg - iSoma
								vColuna(iColRes).Percent = vColuna(iColRes).FrqResp * 100 / iTotReg
							End If
							iSoma = 0
						Else
							iSoma = iSoma + vColuna(iI).FrqResp
						End If
						GravaImgImpressao(iFilProc, iLotProc, iPtr, iqst, vColuna, iI, QstAnt, iTotReg, iNroQstAnt, iCont)
						If ExibeTab = 1 Then
							iNode = TVQuestoes.Nodes.Add("F" & iqst, 4, "F" & iqst & Trim(vColuna(iI).Titulo.Value) & CStr(iPtr + iI), vColuna(iI).FrqResp & " - " & Space(6 - VBLibrary.VB6Methods.Len6(VBLibrary.VB6Methods.Format6(vColuna(iI).Percent, "##0.00", 0, 0))) & VBLibrary.VB6Methods.Format6(vColuna(iI).Percent, "##0.00", 0, 0) & " - " & vColuna(iI).Titulo.Value, 0, 0)
							iNode.Tag = Trim(vColuna(iI).Titulo.Value)
							iNode.Image = 17
							iNode.Expanded = True
						End If
					Next iI
				Else
					oFchInd.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					oFchInd.CodQuestao = QstAnt
					oFchInd.TotalSet = False
					oFchInd.TipoBusca = 0
					oFchInd.BuscaRespTextuais()
					Do While oFchInd.Retorno = 0
						GravaImgImpressao(iFilProc, iLotProc, iPtr, iqst, vColuna, iI, QstAnt, iTotReg, iNroQstAnt, iCont)
						If ExibeTab = 1 Then
							iCont2 = iCont2 + 1
							iNode = TVQuestoes.Nodes.Add("F" & iqst, 4, "F" & iqst & oFchInd.Pesquisa, CStr(iCont2), 0, 0)
							iNode.Tag = "#" & QstAnt & "%" & oFchInd.Pesquisa
							iNode.Image = 9
							iNode.Expanded = True
						End If
						oFchInd.LeProximaResp()
					Loop
				End If
			End If
		Loop While Not opRes(0).Value

		' Print is enabled only after a successful run, so it reads rows just written for this
		' station.
		CR77Lib.oAudit.CR_Registra("Tabulação de Resultados - Pesquisa de Clima")
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBImprimir, CRToolBar80.crEnumTBBotaoStatus.TBHabilitado)
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		' Report-only runs trigger Print directly through the toolbar.
		If ExibeTab = 0 Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBImprimir)
		Exit Sub

Trata_Erro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Tabulação")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

' Internal subroutine: grows T_Tab by one row, marks it unchained (Ender = -1), then returns to
' the point whose code was pushed; with no code pushed it raises error 3.
AlocaTab:
		'aloca nova posicao na tabela de tabulacao
		iUlt = iUlt + 1
		' Index 0 already exists from ReDim T_Tab(0); later rows need Preserve to keep what was
		' loaded.
		If iUlt > 0 Then ReDim Preserve T_Tab(iUlt)
		T_Tab(iUlt).Ender = -1
		If hAuxStack.Count = 0 Then Err.Raise(3)
		Select Case hAuxStack.Pop()
			Case 1
				GoTo RetAlocaTab
		End Select
	End Sub

	''' <summary>
	''' Adds one print row for the current question; Ptr must be one past the question's last T_Tab
	''' row, as both callers arrange.
	''' </summary>
	Private Sub GravaImgImpressao(ByRef iFilProc As Short, ByRef iLotProc As String, ByRef Ptr As Short, ByRef NroQst As Short, ByRef vCols() As TD_TabRespostas, ByRef i As Short, ByRef QstAnt As Short, ByRef NroResp As Short, ByRef iNroQstAnt As Short, ByRef iCont As Short)
		'grava linha na imagem de impressao
		With oTabImp
			.NroEstacao = CR77LibLogin.HSIS.NroEstacao
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			' Break type 1/2/3 follows the chosen break; the lotação field gets a fixed filler
			' value when the break isn't by lotação.
			.CodRelatorio = "PESQCLIM"
            If opRes(0).Value Then 'empresa
                .TipoQuebraRelatorio = 1
                .NroFilial = 0
                .CodLotacao = "XXXXXXXXXXXXXXXXX"
            ElseIf opRes(1).Value Then 'filial
                .TipoQuebraRelatorio = 2
                .NroFilial = iFilProc
                .CodLotacao = "XXXXXXXXXXXXXXXXX"
            Else 'lotação
                .TipoQuebraRelatorio = 3
                .NroFilial = iFilProc
                .CodLotacao = iLotProc
            End If
            .TipoQuebraLotacao = 0

            .Pesquisa = "0"
            .Competencia = 0

			' The answer type decides which fields are filled: counts and titles for column
			' answers, the six text parts for textual ones.
			.Tipo = T_Tab(Ptr - 1).TipoResposta 'é o tipo de resposta

			'questao	
			.NroQuestao = NroQst
			If (T_Tab(Ptr - 1).TipoResposta = 0) Then  'é digitacao em coluna
				'coluna
				.NroColunaResp = vCols(i).NroCol
				'cod questao
				.CodQuestao = QstAnt 'cod questao
				'titulo
				.TituloColuna = vCols(i).Titulo.Value
				'quantidade e percentual
				.FreqResposta = vCols(i).FrqResp
				.Percentual = vCols(i).Percent
				'total de respostas
				.TotalRespostas = NroResp
				'não utiliza respostas textuais (processamento de resp textuais inicializa as variaveis com espaços)
				.TextoResposta1 = ""
				.TextoResposta2 = ""
				.TextoResposta3 = ""
				.TextoResposta4 = ""
				.TextoResposta5 = ""
				.TextoResposta6 = ""
				' NroOrdem restarts at 1 whenever the question number changes, so each column row
				' is numbered in its question's order; e.g. 4 columns plus N/R give 1-5.
				If .NroQuestao <> iNroQstAnt Then
					iCont = 0
					iNroQstAnt = .NroQuestao
				End If
				iCont = iCont + 1
				.NroOrdem = iCont
			Else
				'coluna
				.NroColunaResp = 1
				'pesquisa da resposta
				.Pesquisa = oFchInd.Pesquisa
				'cod questao	
				.CodQuestao = QstAnt 'cod questao
				'não movimenta titulo (resposta textual)
				.TituloColuna = ""
				'não movimenta quantidade e percentual
				.FreqResposta = 0
				.Percentual = 0
				'não movimenta total de respostas
				.TotalRespostas = 0
				'movimenta respostas textuais
				.TextoResposta1 = oFchInd.TextoResposta1
				.TextoResposta2 = oFchInd.TextoResposta2
				.TextoResposta3 = oFchInd.TextoResposta3
				.TextoResposta4 = oFchInd.TextoResposta4
				.TextoResposta5 = oFchInd.TextoResposta5
				.TextoResposta6 = oFchInd.TextoResposta6
				' Textual rows read the current oFchInd record, so the caller must call this
				' before LeProximaResp.
				.NroOrdem = 0
			End If

			.Inclui()
		End With
	End Sub

	''' <summary>
	''' Toolbar dispatch by button key: "SAI" closes the form and "IMPRIME" prints.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim sBtn As String
		'trata botoes da barra de ferramentas
		On Error GoTo Trata_Erro

		sBtn = button.Key

		Select Case sBtn

			Case "SAI" 'terminar
				VBLibrary.VB6Methods.Unload6(Me)

			Case "IMPRIME"
				sImprime()

		End Select

resume_proc: 
		Exit Sub

Trata_Erro: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		GoTo resume_proc
	End Sub

	''' <summary>
	''' Configures the report, ties each data object to the session's connection and database type,
	''' then finds the active survey; cmdTabula_Click relies on these settings.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		' Paired with the decrement in Form_Unload.
		CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo + 1

		Me.Icon = CR77LibView.FMDI.Icon
		Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
        CRTBAR1.CR_SetBarra("0000002")

        lblFicha.Caption = ""

        ' Must run before any tabulation, as it also sizes vtTpPess.
        sCarregaTpPess(Me.lstTpPes)

        'atribui bd e tipobanco aos componentes que executam sql 
        With oAvClmCtrl
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oFchInd
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With oQstTit
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With oQst
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With oTabImp
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        'verifica existencia de pesquisa de clima em andamento
        With oAvClmCtrl
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' The first control record with Habilitado = 0 is taken as the survey in progress;
                ' later records are not read.
                If .Habilitado = 0 Then 'existe pesquisa de clima em andamento
                    sCodAvalClima = .CodPesquisa
                    sDenAvalClima = .DenPesquisa
                    sCodFicha = .CodFicha
                    sDenFicha = .DenFicha
                    Exit Do
                End If
                .LeProximo()
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With
        If sCodAvalClima = "" Then
            VBLibrary.VB6Methods.MsgBox6("Não há pesquisa de clima ativa no Controle de Pesquisas de Clima!", MsgBoxStyle.Critical, "Critica")
        Else
            lblPesquisa.Caption = "Pesquisa: " & sCodAvalClima & " - " & sDenAvalClima
            lblFicha.Caption = "Ficha: " & sCodFicha & " - " & sDenFicha
        End If

        ' Fills the branch combo whose ItemData supplies the branch numbers used in
        ' cmdTabula_Click.
        CR77Lib.oModObj.CR_sCarregaFiliais(Me.cbFilial, 2)

        ' Setting this option raises optOpc_Click, which in turn selects the company break.
        Me.optOpc(0).Value = True 'empresa

    End Sub


    ''' <summary>
    ''' Errors are ignored so closing always completes and the active-process counter is always
    ''' decremented.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' fecha os arquivos se ned.
		On Error Resume Next

		Report1 = Nothing
		CR77Lib.I_ProcGeracaoAtivo = CR77Lib.I_ProcGeracaoAtivo - 1
	End Sub

	''' <summary>
	''' Disables tabulation and printing and clears the tree.
	''' </summary>
	Private Sub sLimpaTela()
		cmdTabula.Enabled = False
		CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TBImprimir, CRToolBar80.crEnumTBBotaoStatus.TBDesabilitado)
		TVQuestoes.Nodes.Clear()
	End Sub

	''' <summary>
	''' Keeps the break no wider than the scope: company allows all breaks, one branch allows branch
	''' or lotação, and one lotação allows only lotação.
	''' </summary>
	Private Sub optOpc_Click(ByRef Index As Short)
		' se for Empresa: todas as opções liberadas
		' se for Filial específica: liberar opções de Filial e Lotação específica
		' se Lotação específica: tudo desligado
		If Index = 0 Then
			opRes(2).Enabled = True
			opRes(1).Enabled = True
			opRes(0).Enabled = True
			opRes(0).Value = True
		End If
		If Index = 1 Then
			opRes(2).Enabled = True
			opRes(1).Enabled = True
			opRes(0).Enabled = False
			opRes(1).Value = True
		End If
		If Index = 2 Then
			opRes(2).Enabled = True
			opRes(1).Enabled = False
			opRes(2).Value = True
			opRes(0).Enabled = False
		End If
	End Sub

	''' <summary>
	''' Status False means the picklist was closed without a choice, so only the cursor is restored.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Not Status Then
			Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Exit Sub
		End If

		Select Case Indice
			Case 0 'Lotação
				' Choosing a lotação also switches the scope to specific lotação, which forces the
				' lotação break.
				sLotac = PL1.Retorno1
				txNomeLotacao.Text = PL1.Retorno2
				optOpc(2).Enabled = True
				optOpc(2).Value = True

		End Select

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

	End Sub

	''' <summary>
	''' Picklist errors go to the common handler, and the hourglass set when the list opened is
	''' cleared.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub

	''' <summary>
	''' Shows the full text of a textual answer; other nodes just clear the text box.
	''' </summary>
	Private Sub TVQuestoes_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVQuestoes.NodeClick
		'carrega formulas referentes ao node selecionado
		Dim IndForm As Short
		Dim sNomeForm As String = ""
		'campo de informacoes a mostrar (alteração de conteudo é *****SEMPRE***** realizada com a impressao)

		txValorL.Text = ""

		If Not Node.Parent Is Nothing Then 'se não for root
			If Strings.Left(CStr(Node.Tag), 1) = "#" Then 'respostas textuais
				' Parses the tag "#question%key": e.g. "#12%ABC" has "%" at 4, giving question 12
				' and key "ABC".
				IndForm = CShort(Mid(CStr(Node.Tag), 2, InStr(CStr(Node.Tag), "%") - 2)) 'cod da questão
				sNomeForm = Trim(Mid(CStr(Node.Tag), InStr(CStr(Node.Tag), "%") + 1))

                With oFchInd
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodQuestao = IndForm
                    .Pesquisa = sNomeForm
                    .TotalSet = False
                    ' TipoBusca 9 fetches the single answer matching the key; the six parts are
                    ' joined to form the full text.
                    .TipoBusca = 9
                    .BuscaRespTextuais()
                    If .Retorno = 0 Then
                        txValorL.Text = .TextoResposta1 & .TextoResposta2 & .TextoResposta3 & .TextoResposta4 & .TextoResposta5 & .TextoResposta6
                    End If
                End With

            End If
		End If
	End Sub
End Class
