' Sets up a report form: it switches which break options and tabs are usable for the chosen report
' type, and fills its checked lists and combos from database queries. SetaStatusBar loads the
' selected edition's sheet into oFP and sets mTipoGraficoBOX. optRel_Click reads both, so
' SetaStatusBar must run first. Every list loader follows one pattern: it builds SQL, runs it on
' HSIS.BDConexao and appends fixed-width "code - name" rows. It then closes the recordset at
' LeiTudo. Errors go to oErr.CR_TrataErros, and a return of 5 resumes at the statement after the
' failing one. Cargo rows depend on which entries are checked in lstGrupoCargos, and collaborator
' picks accumulate in mCodPessoas.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class f77RelatorioGeralAdc
	Inherits VB6Form
	
	''' <summary>
	''' Index 0 opens every break option and tabs 2 to 8, while index 1 restricts break options to
	''' the sheet's scope level and below. Any other index only gets the cmdDesTodos_Click calls.
	''' </summary>
	Private Sub optRel_Click(ByRef Index As Short)
		Dim I As Short
		
		' Runs cmdDesTodos_Click for indexes 2 to 8 before either mode is configured, so both
		' modes start from the same list state.
		For I = 2 To 8
			cmdDesTodos_Click(I)
		Next I
		
		Select Case Index
			
			Case 0 ' Análise grafica
				' mTipoGraficoBOX is above zero only when SetaStatusBar found a 4, 9 or 16
				' tendency count. Otherwise the checkbox keeps whatever enabled state it already
				' had.
				If mTipoGraficoBOX > 0 Then
					chkGrafBox.Enabled = True
				End If
				chkModoGrafico.Value = vbUnchecked
				chkModoGrafico.Enabled = False
				chkSomenteNaoAval.Enabled = True
				For I = 0 To 5
					optQbr.Item(I).Enabled = True
				Next I
				optQbr.Item(0).Value = True
				For I = 2 To 8
					SSTab1.TabEnabled(I) = True
				Next I
				
			Case 1 ' Gráfico comparativo
				chkModoGrafico.Enabled = True
				chkGrafBox.Value = vbUnchecked
				chkGrafBox.Enabled = False
				chkSomenteNaoAval.Value = vbUnchecked
				chkSomenteNaoAval.Enabled = False
				' All six break options are switched off here so that the Select on
				' oFP.Abrangencia below can re-enable exactly the levels from the scope down to 5.
				optQbr.Item(0).Enabled = False
				optQbr.Item(1).Enabled = False
				optQbr.Item(2).Enabled = False
				optQbr.Item(3).Enabled = False
				optQbr.Item(4).Enabled = False
				optQbr.Item(5).Enabled = False
				
				' Tabs 4 and 7 are not touched in this mode, so they keep their previous enabled
				' state.
				SSTab1.TabEnabled(2) = True
				SSTab1.TabEnabled(3) = True
				SSTab1.TabEnabled(5) = True
				SSTab1.TabEnabled(6) = True
				
				cmdDesTodos_Click(8)
				SSTab1.TabEnabled(8) = False
				
				' Each scope enables its own break level through level 5 and selects its own
				' level. For example, scope 3 enables items 2 to 5 and checks item 2. Scopes 4 and
				' 5 share level 3, and scopes 6 and 7 share level 4. Any value outside 1 to 8
				' leaves all six disabled.
				Select Case oFP.Abrangencia
					Case 1 'Empresa
						optQbr.Item(0).Enabled = True
						optQbr.Item(1).Enabled = True
						optQbr.Item(2).Enabled = True
						optQbr.Item(3).Enabled = True
						optQbr.Item(4).Enabled = True
						optQbr.Item(5).Enabled = True
						optQbr.Item(0).Value = True
					Case 2 ' Abrangência Filial
						optQbr.Item(1).Enabled = True
						optQbr.Item(2).Enabled = True
						optQbr.Item(3).Enabled = True
						optQbr.Item(4).Enabled = True
						optQbr.Item(5).Enabled = True
						optQbr.Item(1).Value = True
					Case 3 ' Abrangência Lota
						optQbr.Item(2).Enabled = True
						optQbr.Item(3).Enabled = True
						optQbr.Item(4).Enabled = True
						optQbr.Item(5).Enabled = True
						optQbr.Item(2).Value = True
					Case 4 'Grupo de atividades
						optQbr.Item(3).Enabled = True
						optQbr.Item(4).Enabled = True
						optQbr.Item(5).Enabled = True
						optQbr.Item(3).Value = True
					Case 5 ' Abrangência Filial GA
						optQbr.Item(3).Enabled = True
						optQbr.Item(4).Enabled = True
						optQbr.Item(5).Enabled = True
						optQbr.Item(3).Value = True
					Case 6 'Cargo
						optQbr.Item(4).Enabled = True
						optQbr.Item(5).Enabled = True
						optQbr.Item(4).Value = True
					Case 7 'Abrangência Filial Cargo
						optQbr.Item(4).Enabled = True
						optQbr.Item(5).Enabled = True
						optQbr.Item(4).Value = True
					Case 8 'Abrangência Colaborador
						optQbr.Item(5).Enabled = True
						optQbr.Item(5).Value = True
				End Select
		End Select
	End Sub
	
	
	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		
		Select Case SSTab1.Tab
			Case 6
				' The cargo list is rebuilt only when the group selection has been flagged as
				' changed or the list is still empty, so returning to tab 6 keeps existing checks
				' otherwise.
				If bAlterouGrupoCargos Or lstCargo.ListCount = 0 Then
					sCarregaCargos(lstCargo)
				End If
			Case 8
				If bAlterouGrupoFatores Or lstItemAvaliacao.ListCount = 0 Then
				End If
				
		End Select
	End Sub
	
	''' <summary>
	''' Merges incoming person codes into mCodPessoas, skipping codes already present by a linear
	''' scan. Existing {10, 20} plus incoming {20, 30} gives {10, 20, 30}. Both collections are
	''' 1-based.
	''' </summary>
	Private Sub fCadFichaDetalheColabs_Selecao(ByVal pCodPessoas As Microsoft.VisualBasic.Collection) Handles fCadFichaDetalheColabs.Selecao
		Dim I As Short
		Dim J As Short
		Dim bExiste As Boolean
		
		For I = 1 To pCodPessoas.Count
			bExiste = False
			For J = 1 To mCodPessoas.Count
				If mCodPessoas.Item(J) = pCodPessoas.Item(I) Then
					bExiste = True
					Exit For
				End If
			Next J
			If Not bExiste Then
				mCodPessoas.Add(pCodPessoas.Item(I))
			End If
			
		Next I
		
		' The visible list is rebuilt from the whole accumulated collection. Each external
		' registration is padded or cut to exactly 10 characters so the names line up.
		lstColabSelecionados.Clear()
		If mCodPessoas.Count > 0 Then
			For I = 1 To mCodPessoas.Count
				lstColabSelecionados.AddItem(VB.Left(oModObj.CR_fGetMatrExterna(mCodPessoas.Item(I)) & VB.Space(10), 10) & " - " & oModObj.CR_fGetNomePessoa(mCodPessoas.Item(I)))
			Next I
		End If
	End Sub
	
	
	''' <summary>
	''' Fills pLst with enabled cargos for company P_EmpCargo. When groups are checked in
	''' lstGrupoCargos, it filters by them and prefixes each row with its group code; otherwise it
	''' lists all enabled cargos.
	''' </summary>
	Private Sub sCarregaCargos(ByRef pLst As VB6CheckedListBox)
		Dim Rst As ADODB.Recordset
		Dim vBuscaInternoGrupo As Short
		Dim sGrupos As String
		Dim vSqlCargos As String
		'UPGRADE_NOTE: nTam foi atualizado para nTam_Renamed. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim nTam_Renamed As Short
		
		On Error GoTo LeitErro
		
		sGrupos = ""
		vSqlCargos = ""
		
		pLst.Clear()
		For vBuscaInternoGrupo = 0 To lstGrupoCargos.ListCount - 1
			If lstGrupoCargos.Selected(vBuscaInternoGrupo) Then
				' Takes the text before the first "-" of each checked item, trims it, doubles any
				' quote and wraps it in quotes. Checked items "12 - Adm" and "7 - Ops" give
				' "'12','7',".
				sGrupos = sGrupos & "'" & Replace(Trim(Mid(lstGrupoCargos.List(vBuscaInternoGrupo), 1, InStr(1, lstGrupoCargos.List(vBuscaInternoGrupo), "-") - 1)), "'", "''") & "',"
			End If
		Next vBuscaInternoGrupo
		' With no group checked and scope 4 or 5, the method leaves with the list already cleared,
		' so those scopes show no cargos until a group is chosen.
		If Trim(sGrupos) = "" And (oFP.Abrangencia = 4 Or oFP.Abrangencia = 5) Then
			Exit Sub
		Else
			If Trim(sGrupos) <> "" Then
				' Drops the trailing comma, turning "'12','7'," into "'12','7'".
				sGrupos = VB.Left(sGrupos, VB6Methods.Len6(sGrupos) - 1)
				vSqlCargos = "SELECT CES_GRUPO_ATIVIDADE.CodGrupo, CES_CARGO.CodCargo, CES_CARGO.Denominacao"
				vSqlCargos = vSqlCargos & " From CES_GRUPO_ATIVIDADE, CES_CLASSE_CARGO, CES_CARGO"
				vSqlCargos = vSqlCargos & " Where CES_GRUPO_ATIVIDADE.CodEmpresa = CES_CLASSE_CARGO.CodEmpresa"
				vSqlCargos = vSqlCargos & " AND CES_GRUPO_ATIVIDADE.CodGrupo = CES_CLASSE_CARGO.CodGrupo"
				vSqlCargos = vSqlCargos & " AND CES_CLASSE_CARGO.CodEmpresa = CES_CARGO.CodEmpresa"
				vSqlCargos = vSqlCargos & " AND CES_CLASSE_CARGO.CodCargo = CES_CARGO.CodCargo"
				vSqlCargos = vSqlCargos & " AND CES_GRUPO_ATIVIDADE.CodEmpresa = '" & Replace(P_EmpCargo, "'", "''") & "'"
				vSqlCargos = vSqlCargos & " AND CES_CARGO.Habilitado = 0"
				If Trim(sGrupos) <> "" Then
					' A single group contains no comma and is compared with "=". Several groups
					' use IN with the joined list.
					If InStr(1, sGrupos, ",") > 0 Then
						vSqlCargos = vSqlCargos & " AND CES_GRUPO_ATIVIDADE.CodGrupo IN (" & sGrupos & ")"
					Else
						vSqlCargos = vSqlCargos & " AND CES_GRUPO_ATIVIDADE.CodGrupo = " & sGrupos
					End If
				End If
				vSqlCargos = vSqlCargos & " ORDER BY CES_GRUPO_ATIVIDADE.CodGrupo ASC, CES_CARGO.CodCargo ASC"
			Else
				vSqlCargos = "SELECT CES_CARGO.CodCargo, CES_CARGO.Denominacao"
				vSqlCargos = vSqlCargos & " From CES_CARGO"
				vSqlCargos = vSqlCargos & " Where CES_CARGO.CodEmpresa = '" & Replace(P_EmpCargo, "'", "''") & "'"
				vSqlCargos = vSqlCargos & " AND CES_CARGO.Habilitado = 0"
				vSqlCargos = vSqlCargos & " ORDER BY CES_CARGO.CodCargo ASC"
			End If
			Rst = HSIS.BDConexao.Execute(vSqlCargos)
			
			Do While Not Rst.EOF
				If sGrupos <> "" Then
					' Group codes go through oLib.CR_fAjustaDireita with width 8. Cargo codes and
					' names are padded or cut to 8 and 70 characters.
					pLst.AddItem(oLib.CR_fAjustaDireita(Rst.Fields("CodGrupo").Value, 8, "") & " - " _
					& VB.Left(Trim(Rst.Fields("CodCargo").Value) & VB.Space(8), 8) & " - " _
					& VB.Left(Trim(Rst.Fields("Denominacao").Value) & VB.Space(70), 70), -1)
				Else
					' Left(value & Space(8), 8) always yields exactly 8 characters: "A1" becomes
					' "A1" followed by six spaces, and a longer code is cut.
					pLst.AddItem(VB.Left(Trim(Rst.Fields("CodCargo").Value) & VB.Space(8), 8) & " - " _
					& VB.Left(Trim(Rst.Fields("Denominacao").Value) & VB.Space(70), 70), -1)
				End If
				Rst.MoveNext()
			Loop 
		End If
' Both the normal path and the error path end here. The Nothing check covers a failure before
' Execute assigned a recordset.
LeiTudo: 
		'UPGRADE_NOTE: O objeto Rst não poderá ser destruído até o coletor de lixo ser ativado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		Exit Sub
LeitErro: 
		' Only handler result 5 continues at the next statement. Every other result skips to
		' cleanup, leaving whatever rows were added so far.
		nTam_Renamed = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaCargos")
		Select Case nTam_Renamed
			Case 5
				Resume Next
		End Select
		Resume LeiTudo
	End Sub
	
	''' <summary>
	''' Lists every activity group of company P_EmpCargo with no enabled filter. The list is cleared
	''' before the query runs, so a failed query leaves it empty.
	''' </summary>
	Private Sub sCarregaGrupoAtividades(ByRef pLst As VB6CheckedListBox)
		Dim Rst As ADODB.Recordset
		Dim vSql As String
		Dim iErro As Short
		
		On Error GoTo LeitErro
		
		vSql = "SELECT CodGrupo, Denominacao"
		pLst.Clear()
		
		vSql = vSql & " From CES_GRUPO_ATIVIDADE "
		vSql = vSql & " Where CES_GRUPO_ATIVIDADE.CodEmpresa = '" & Replace(P_EmpCargo, "'", "''") & "'"
		vSql = vSql & " ORDER BY CES_GRUPO_ATIVIDADE.CodGrupo ASC"
		
		Rst = HSIS.BDConexao.Execute(vSql)
		
		Do While Not Rst.EOF
			pLst.AddItem(oLib.CR_fAjustaDireita(Rst.Fields("CodGrupo").Value, 8, "") & " - " _
			 & VB.Left(Trim(Rst.Fields("Denominacao").Value) & VB.Space(70), 70), -1)
			Rst.MoveNext()
		Loop 
LeiTudo: 
		'UPGRADE_NOTE: O objeto Rst não poderá ser destruído até o coletor de lixo ser ativado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		Exit Sub
LeitErro: 
		iErro = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaGrupoAtividades")
		Select Case iErro
			Case 5
				Resume Next
		End Select
		Resume LeiTudo
	End Sub
	
	''' <summary>
	''' Lists enabled lotações of company P_EmpLotac, with codes padded to 17 characters. The list
	''' is cleared only after Execute succeeds.
	''' </summary>
	Private Sub sCarregaLotacoes(ByRef pLst As VB6CheckedListBox)
		Dim Rst As ADODB.Recordset
		Dim vSqlFiliais As String
		Dim iErro As Short
		
		On Error GoTo LeitErro
		
		vSqlFiliais = "SELECT lotCodLotacao, lotDenominacao"
		vSqlFiliais = vSqlFiliais & " FROM "
		vSqlFiliais = vSqlFiliais & "LOTACAO"
		vSqlFiliais = vSqlFiliais & " WHERE "
		vSqlFiliais = vSqlFiliais & "lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
		vSqlFiliais = vSqlFiliais & " AND "
		vSqlFiliais = vSqlFiliais & "lotHabilitado = 0"
		vSqlFiliais = vSqlFiliais & " ORDER BY "
		vSqlFiliais = vSqlFiliais & "lotCodLotacao ASC"
		
		Rst = HSIS.BDConexao.Execute(vSqlFiliais)
		pLst.Clear()
		Do While Not Rst.EOF
			pLst.AddItem(VB.Left(Trim(Rst.Fields("lotCodlotacao").Value) & VB.Space(17), 17) & " - " _
			 & VB.Left(Trim(Rst.Fields("lotDenominacao").Value) & VB.Space(70), 70), -1)
			Rst.MoveNext()
		Loop 
LeiTudo: 
		'UPGRADE_NOTE: O objeto Rst não poderá ser destruído até o coletor de lixo ser ativado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		Exit Sub
LeitErro: 
		iErro = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaLotacoes")
		Select Case iErro
			Case 5
				Resume Next
		End Select
		Resume LeiTudo
	End Sub
	
	''' <summary>
	''' Lists every row of SITUACAO with no filter. Codes are fixed at 2 characters and names at 50.
	''' </summary>
	Private Sub sCarregaSituacoes(ByRef pLst As VB6CheckedListBox)
		Dim Rst As ADODB.Recordset
		Dim vSql As String
		Dim iErro As Short
		
		On Error GoTo LeitErro
		
		vSql = "SELECT cadCodDetAssunto, cadDenominacao"
		vSql = vSql & " FROM "
		vSql = vSql & "SITUACAO"
		vSql = vSql & " ORDER BY "
		vSql = vSql & "cadCodDetAssunto ASC"
		
		Rst = HSIS.BDConexao.Execute(vSql)
		pLst.Clear()
		Do While Not Rst.EOF
			pLst.AddItem(VB.Left(Trim(Rst.Fields("cadCodDetAssunto").Value) & VB.Space(2), 2) & " - " _
			 & VB.Left(Trim(Rst.Fields("cadDenominacao").Value) & VB.Space(50), 50), -1)
			Rst.MoveNext()
		Loop 
LeiTudo: 
		'UPGRADE_NOTE: O objeto Rst não poderá ser destruído até o coletor de lixo ser ativado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		Exit Sub
LeitErro: 
		iErro = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaSituacoes")
		Select Case iErro
			Case 5
				Resume Next
		End Select
		Resume LeiTudo
	End Sub
	
	''' <summary>
	''' Only person types with tppPesFisCadastro = 1 are listed. Codes are fixed at 2 characters and
	''' names at 30.
	''' </summary>
	Private Sub sCarregaTiposPessoa(ByRef pLst As VB6CheckedListBox)
		Dim Rst As ADODB.Recordset
		Dim vSql As String
		Dim iErro As Short
		
		On Error GoTo LeitErro
		
		vSql = "SELECT tppCodTipoPessoa, tppDenominacao"
		vSql = vSql & " FROM "
		vSql = vSql & "TIPO_PESSOA"
		vSql = vSql & " WHERE "
		vSql = vSql & "tppPesFisCadastro = 1"
		vSql = vSql & " ORDER BY "
		vSql = vSql & "tppCodTipoPessoa ASC"
		
		Rst = HSIS.BDConexao.Execute(vSql)
		pLst.Clear()
		Do While Not Rst.EOF
			pLst.AddItem(VB.Left(Trim(Rst.Fields("tppCodTipoPessoa").Value) & VB.Space(2), 2) & " - " _
			 & VB.Left(Trim(Rst.Fields("tppDenominacao").Value) & VB.Space(30), 30), -1)
			Rst.MoveNext()
		Loop 
LeiTudo: 
		'UPGRADE_NOTE: O objeto Rst não poderá ser destruído até o coletor de lixo ser ativado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		Exit Sub
LeitErro: 
		iErro = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaTiposPessoa")
		Select Case iErro
			Case 5
				Resume Next
		End Select
		Resume LeiTudo
	End Sub
	
	''' <summary>
	''' Re-enables the selection frames, then fills pCombo with the editions returned by
	''' CarregaEdicoes for HSIS.CodEmpresa. If none come back, it warns the user, disables the
	''' frames again, sets CRMATR1 as blocked and sends a different pattern to the toolbar.
	''' </summary>
	Private Sub sCarregaCBEdicoes(ByVal pCombo As VB6ComboBox)
		Dim oFichaTab As AvlDsp.o77FichaTab
		Dim oCadFichaTab As AvlDsp.o77CadFichaTab
		
		oFichaTab = New AvlDsp.o77FichaTab
		oCadFichaTab = New AvlDsp.o77CadFichaTab
		oCadFichaTab.BDClasse = HSIS.BDClasse
		oCadFichaTab.BDConexao = HSIS.BDConexao
		
		With oCadFichaTab
			pCombo.Clear()
			fraColaboradores.Enabled = True
			fraOptRel.Enabled = True
			fraDtAdm.Enabled = True
			fraQbr.Enabled = True
			CRMATR1.CR_iBloqueado = False
			CRTBAR1.CR_SetBarra("0000001")
			.CarregaEdicoes(HSIS.CodEmpresa, 0)
			For	Each oFichaTab In .Fichas
				pCombo.AddItem(oFichaTab.Edicao)
			Next oFichaTab
			' A non-empty combo always gets its first edition selected, so a selection exists as
			' soon as loading ends.
			If pCombo.ListCount > 0 Then
				pCombo.ListIndex = 0
			Else
				MsgBox6("Nenhuma edição ativa existente!" & vbNewLine & "Verifique o cadastro de parâmetros das fichas", MsgBoxStyle.Critical, "Aviso")
				fraColaboradores.Enabled = False
				fraOptRel.Enabled = False
				fraDtAdm.Enabled = False
				fraQbr.Enabled = False
				CRMATR1.CR_iBloqueado = True
				CRTBAR1.CR_SetBarra("0000002")
			End If
		End With
	End Sub
	
	''' <summary>
	''' Filters by HSIS.CodEmpresa rather than P_EmpLotac or P_EmpCargo. A null filHabilitado counts
	''' as enabled alongside 0. Branch numbers use width 4 and names 40 characters.
	''' </summary>
	Private Sub sCarregaFiliais(ByRef pLst As VB6CheckedListBox)
		Dim Rst As ADODB.Recordset
		Dim vSqlFiliais As String
		Dim iErro As Short
		
		On Error GoTo LeitErro
		
		vSqlFiliais = "SELECT filNroFilial, filNomeFilial"
		vSqlFiliais = vSqlFiliais & " FROM "
		vSqlFiliais = vSqlFiliais & "FILIAL"
		vSqlFiliais = vSqlFiliais & " WHERE "
		vSqlFiliais = vSqlFiliais & "filCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
		vSqlFiliais = vSqlFiliais & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
		vSqlFiliais = vSqlFiliais & " ORDER BY "
		vSqlFiliais = vSqlFiliais & "filNroFilial ASC"
		
		Rst = HSIS.BDConexao.Execute(vSqlFiliais)
		pLst.Clear()
		Do While Not Rst.EOF
			pLst.AddItem(oLib.CR_fAjustaDireita(Rst.Fields("FilNroFilial").Value, 4, "") & " - " _
			 & VB.Left(Trim(Rst.Fields("filNomeFilial").Value) & VB.Space(40), 40), -1)
			Rst.MoveNext()
		Loop 
LeiTudo: 
		'UPGRADE_NOTE: O objeto Rst não poderá ser destruído até o coletor de lixo ser ativado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not Rst Is Nothing Then
			Rst.Close()
		End If
		Rst = Nothing
		Exit Sub
LeitErro: 
		iErro = oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaFiliais")
		Select Case iErro
			Case 5
				Resume Next
		End Select
		Resume LeiTudo
	End Sub
	
	''' <summary>
	''' Resets the status bar, mEdicao and mAbrangencia, then loads the sheet for the selected
	''' edition into oFP. From that sheet it derives the graph-box mode and rebuilds the
	''' evaluation-type combo. With nothing selected it returns after the reset, and oFP keeps its
	''' previous value.
	''' </summary>
	Private Sub SetaStatusBar(ByVal pEdita As Boolean)
		Dim oTend As AvlDsp.o77CadTendenciaAval
		Dim oCadFAval As AvlDsp.o77CadSubParam
		Dim vTipos() As Short
		Dim I As Short
		
		oTend = New AvlDsp.o77CadTendenciaAval
		oCadFAval = New AvlDsp.o77CadSubParam
		
		oTend.BDClasse = HSIS.BDClasse
		oTend.BDConexao = HSIS.BDConexao
		
		oCadFAval.BDClasse = HSIS.BDClasse
		oCadFAval.BDConexao = HSIS.BDConexao
		
		With Me
			mEdicao = ""
			.stBar1.Panels.Item(1).Text = "Edição: "
			.stBar1.Panels.Item(2).Text = "Nome: "
			.stBar1.Panels.Item(3).Text = "Abrangência: "
			mAbrangencia = 0
			
			If .cbSelEdicao.ListIndex > -1 Then
				mEdicao = .cbSelEdicao.List(.cbSelEdicao.ListIndex)
			End If
			
			If mEdicao <> "" Then
				oFP = oCadFP.BuscaFicha(HSIS.CodEmpresa, mEdicao)
				
				' The checkbox starts disabled and mTipoGraficoBOX starts at 0. Only a tendency
				' count of exactly 4, 9 or 16 enables it and sets mode 1, 2 or 3. Any other
				' positive count disables it again with mode 0.
				chkGrafBox.Enabled = False
				oTend.Carrega(0, VB6SpecialMethods.ByVal6(oFP.CodGrupoTendencias))
				mTipoGraficoBOX = 0
				mCodGrupoTendencias = oFP.CodGrupoTendencias
				If oTend.Contador > 0 Then
					chkGrafBox.Enabled = True
					Select Case oTend.Contador 'FourInBox
						Case 4
							chkGrafBox.Caption = "Gráfico Four In Box"
							mTipoGraficoBOX = 1
						Case 9
							chkGrafBox.Caption = "Gráfico Nine In Box"
							mTipoGraficoBOX = 2
						Case 16
							chkGrafBox.Caption = "Gráfico Sixteen In Box"
							mTipoGraficoBOX = 3
						Case Else
							chkGrafBox.Enabled = False
					End Select
				End If
				
				' Values are appended to the prefixes written a few lines above, so each panel
				' holds exactly one value after every call.
				.stBar1.Panels(1).Text = .stBar1.Panels(1).Text & mEdicao
				.stBar1.Panels(2).Text = .stBar1.Panels(2).Text & oFP.Nome
				.stBar1.Panels(3).Text = .stBar1.Panels(3).Text & fBuscaNomeAbrangencia(oFP.Abrangencia)
				
				' mAbrangencia mirrors oFP.Abrangencia only when an edition is selected; otherwise
				' it stays 0 from the reset.
				mAbrangencia = oFP.Abrangencia
				
				' MONTANDO O OBJETO cbSelTipoAvaliacao
				.cbSelTipoAvaliacao.Clear()
				.cbSelTipoAvaliacao.AddItem("TODAS")
				vTipos = oCadFAval.BuscaTipoFichas(HSIS.CodEmpresa, oFP.Edicao)
				For I = 0 To VB6ArrayMethods.UBound6(vTipos, 1)
					' Only type codes 1, 2 and 3 produce entries. Any other code returned by
					' BuscaTipoFichas is skipped silently.
					Select Case vTipos(I)
						Case 1 'Comptencias / Valores  & Atitudes
							.cbSelTipoAvaliacao.AddItem("1 - Competências")
						Case 2 ' Metas / Indices
							.cbSelTipoAvaliacao.AddItem("2 - Metas")
						Case 3 ' Potencial ?
							.cbSelTipoAvaliacao.AddItem("3 - Potencial")
					End Select
				Next I
				' "TODAS" was just added, so the count is at least 1 and "TODAS" always ends up
				' selected.
				If .cbSelTipoAvaliacao.ListCount > 0 Then
					.cbSelTipoAvaliacao.ListIndex = 0
				End If
			Else
				Exit Sub
			End If
		End With
	End Sub
	
	''' <summary>
	''' Turns scope codes 1 to 8 into display labels. Any other value returns Nothing, which
	''' concatenates as empty text, so the panel then shows only "Abrangência: ".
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
		'UPGRADE_WARNING: Não é possível resolver propriedade padrão do objeto Err. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Dim iZero As Integer
		' Debug.Print is conditional on DEBUG, so the division by the zero-valued iZero is
		' evaluated only in builds that define DEBUG. There it raises an error, which Resume Next
		' swallows, and the function returns True; in other builds no error occurs and it returns
		' False.
		On Error Resume Next
		Debug.Print(1 \ iZero)
		InDebug = Err.Number <> 0
	End Function
End Class
