' Handles the toolbar of an evaluation report form: one button closes the form, and the print
' button turns the user's choices into a report selection formula and opens a preview. Each list
' box selection becomes a comma-separated code string, and an admission date range becomes day,
' month and year parts. These are appended to the formula as AND clauses, and the chosen report
' option then sets the title, the extra formulas and the report file. For report 10 under customer
' CST0015 on database class 2, the same formula is first translated to SQL. That SQL rebuilds
' AVD_FICHA_MEDIA_COLABORADOR, the table of averages and tendencies, before the preview runs.
Option Strict Off
Option Explicit On

Imports CRRelMgr80
Imports CRLib80
Imports VBLibrary
Imports VBLibrary.VB6Methods

Partial Friend Class f77RelatorioGeral
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Only the keys "SAI" and "IMPRIME" do anything; any other key drops to SaidaSuave, which only
	''' restores the mouse pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		' Any runtime error jumps to TrataErro, which shows the error and resumes at SaidaSuave,
		' so the hourglass set before printing is always reset.
		On Error GoTo TrataErro
		
		' Each filter accumulator below ends either empty, meaning no clause for that filter, or
		' as a comma-separated list with no trailing comma, ready for an IN [...] or = clause.
		Dim rRel As CRRelMgr80.CRGerenciadorRelatorios
		Dim nItem As Short
        Dim nRelatorio, nTipoAvaliacao As Short
		Dim sSit, sEmp, sFil, sLot, sTpp, sNvh As String
		Dim sCgs, sComp As String
        Dim sItens, sTenden, strFormula, strSql As String
		
        Dim strSelectInto, strSelect, strFrom, strGroupBy As String
        Dim strDiaI, strMesI, strAnoI As String
        Dim strDiaF, strMesF, strAnoF As String
		
		'Inicia Strings
		sSit = ""
		sEmp = ""
		sFil = ""
		sLot = ""
		sTpp = ""
		sNvh = ""
		sCgs = ""
        sComp = ""
        sItens = ""
        sTenden = ""
        strSelect = ""
        strFrom = ""
        strFormula = ""
        strGroupBy = ""
        strSql = ""
        strDiaI = ""
        strMesI = ""
        strAnoI = ""
        strDiaF = ""
        strMesF = ""
        strAnoF = ""
		
		Select Case button.Key
			Case "SAI"
				' Exit Sub leaves straight away and skips SaidaSuave, because the form is being
				' unloaded.
				Unload6(Me)
				Exit Sub
				
			Case "IMPRIME"
				
				' * VALIDA PRIVILEGIOS DE ACESSO
				If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crEnumPrivImprime, 0) = 0 Then
					' A zero result from the print privilege check ends the handler before any
					' filter or report object is built.
					GoTo SaidaSuave
				End If
				
				' * CRITICA INTERVALO INICIAL <= INTERVALO FINAL
				If Val(CmbEdicao(0).Text) <> Val(CmbEdicao(1).Text) Then
					' Both ends are compared with Val, so only the leading number of each edition
					' text counts; equal values skip the check entirely.
					If Val(CmbEdicao(0).Text) > Val(CmbEdicao(1).Text) Then
						MsgBox6("Intervalo inicial não pode ser maior que o final!", MsgBoxStyle.Critical, "Crítica")
						GoTo SaidaSuave
					End If
				End If
				
				' * MONTA SELECTIONFORMULA CONFORME SELECOES
				
				' -- SITUACAO
				If lstSituacao.SelCount > 0 Then
					' A filter is built only when some but not all items are selected; selecting
					' none or every item leaves sSit empty, so the status clause is left out.
					If lstSituacao.ListCount <> lstSituacao.SelCount Then
						For nItem = 0 To CShort(lstSituacao.ListCount - 1)
							If lstSituacao.Selected(nItem) Then
								
								' Each item text is read as "code - description", and the code is
								' the text before the first hyphen. A code that evaluates to 1
								' also adds a quoted two-space value, so "1 - x" gives "'
								' ','1',".
								If Val(Trim(Mid(lstSituacao.List(nItem), 1, InStr(1, lstSituacao.List(nItem), "-", 0) - 1))) = 1 Then
									sSit = sSit & "'" & Chr(Asc(" ")) & Chr(Asc(" ")) & "',"
								End If
								
								' Val strips padding and any leading zeros, so " 01 " becomes '1'.
								' Status codes are quoted because the formula compares them as
								' text.
								sSit = sSit & "'" & Val(Trim(Mid(lstSituacao.List(nItem), 1, InStr(1, lstSituacao.List(nItem), "-", 0) - 1))) & "',"
								
							End If
						Next 
						' Removes the trailing comma left by the loop; this runs only when at
						' least one item was selected, so the string is never empty here.
						sSit = Strings.Left(sSit, Len6(sSit) - 1)
					End If
				End If
				
				
				' -- EMPRESA
				If lstEmpresa.SelCount > 0 Then
					If lstEmpresa.ListCount <> lstEmpresa.SelCount Then
						For nItem = 0 To CShort(lstEmpresa.ListCount - 1)
							If lstEmpresa.Selected(nItem) Then
								' Company codes stay text: they are quoted, and any single quote
								' inside them is doubled so it cannot end the formula literal
								' early.
								sEmp = sEmp & "'" & Replace(Trim(Mid(lstEmpresa.List(nItem), 1, InStr(1, lstEmpresa.List(nItem), "-", 0) - 1)), "'", "''") & "',"
							End If
						Next 
						sEmp = Strings.Left(sEmp, Len6(sEmp) - 1)
					End If
				End If
				
				
				' -- FILIAL
				If lstFilial.SelCount > 0 Then
					If lstFilial.ListCount <> lstFilial.SelCount Then
						For nItem = 0 To CShort(lstFilial.ListCount - 1)
							If lstFilial.Selected(nItem) Then
								' Branch numbers go through Val and are written without quotes, so
								' the clause compares numbers, for example "3,7".
								sFil = sFil & Val(Trim(Mid(lstFilial.List(nItem), 1, InStr(1, lstFilial.List(nItem), "-", 0) - 1))) & ","
							End If
						Next 
						sFil = Strings.Left(sFil, Len6(sFil) - 1)
					End If
				End If
				
				
				' -- LOTACAO
				If lstLotacao.SelCount > 0 Then
					If lstLotacao.ListCount <> lstLotacao.SelCount Then
						For nItem = 0 To CShort(lstLotacao.ListCount - 1)
							If lstLotacao.Selected(nItem) Then
								' Lotação codes are handled like company codes: trimmed text,
								' quoted, with single quotes doubled.
								sLot = sLot & "'" & Replace(Trim(Mid(lstLotacao.List(nItem), 1, InStr(1, lstLotacao.List(nItem), "-", 0) - 1)), "'", "''") & "',"
							End If
						Next 
						sLot = Strings.Left(sLot, Len6(sLot) - 1)
					End If
				End If
				
				' -- TIPO DE PESSOA
				If lstTipoPessoa.SelCount > 0 Then
					If lstTipoPessoa.ListCount <> lstTipoPessoa.SelCount Then
						For nItem = 0 To CShort(lstTipoPessoa.ListCount - 1)
							If lstTipoPessoa.Selected(nItem) Then
								' Person type codes are taken as text as well, so the clause
								' compares quoted strings.
								sTpp = sTpp & "'" & Replace(Trim(Mid(lstTipoPessoa.List(nItem), 1, InStr(1, lstTipoPessoa.List(nItem), "-", 0) - 1)), "'", "''") & "',"
							End If
						Next 
						sTpp = Strings.Left(sTpp, Len6(sTpp) - 1)
					End If
				End If
				
				
				' -- NIVEL HIERARQUICO
				If lstNivelHierarquico.SelCount > 0 Then
					If lstNivelHierarquico.ListCount <> lstNivelHierarquico.SelCount Then
						For nItem = 0 To CShort(lstNivelHierarquico.ListCount - 1)
							If lstNivelHierarquico.Selected(nItem) Then
								' Hierarchy level codes are numeric and unquoted, matched later
								' against AVD_FICHA_PESSOA.CodNivel.
								sNvh = sNvh & Val(Trim(Mid(lstNivelHierarquico.List(nItem), 1, InStr(1, lstNivelHierarquico.List(nItem), "-", 0) - 1))) & ","
							End If
						Next 
						sNvh = Strings.Left(sNvh, Len6(sNvh) - 1)
					End If
				End If
				
				' -- CARGO
				If lstCargo.SelCount > 0 Then
					If lstCargo.ListCount <> lstCargo.SelCount Then
						For nItem = 0 To CShort(lstCargo.ListCount - 1)
							If lstCargo.Selected(nItem) Then
								' Cargo items skip their first six characters; the code runs from
								' position 7 up to the next hyphen at or after 7. For "xxxxxx42 -
								' N" the hyphen is at 10, so Mid takes 3 characters, "42 ",
								' trimmed to "42".
								sCgs = sCgs & "'" & Replace(Trim(Mid(lstCargo.List(nItem), 7, InStr(7, lstCargo.List(nItem), "-", 0) - 7)), "'", "''") & "',"
							End If
						Next 
						sCgs = Strings.Left(sCgs, Len6(sCgs) - 1)
					End If
				End If
				
                ' -- COMPETENCIA
                If lstCompetencia.SelCount > 0 Then
                    If lstCompetencia.ListCount <> lstCompetencia.SelCount Then
                        For nItem = 0 To CShort(lstCompetencia.ListCount - 1)
                            If lstCompetencia.Selected(nItem) Then
                                ' Competência codes are numeric and unquoted, matched later
                                ' against AVD_FICHA_PESSOA.CodCompetencia.
                                sComp = sComp & Val(Trim(Mid(lstCompetencia.List(nItem), 1, InStr(1, lstCompetencia.List(nItem), "-", 0) - 1))) & ","
                            End If
                        Next
                        sComp = Strings.Left(sComp, Len6(sComp) - 1)
                    End If
                End If

                ' -- ITEM DE AVALIACAO
                If lstItemAvaliacao.SelCount > 0 Then
                    If lstItemAvaliacao.ListCount <> lstItemAvaliacao.SelCount Then
                        For nItem = 0 To CShort(lstItemAvaliacao.ListCount - 1)
                            If lstItemAvaliacao.Selected(nItem) Then
                                ' The length comes from a hyphen search that starts at position 1,
                                ' so Mid takes description text too. Val reads only the leading
                                ' digits, though: "xxxxxx15 - N" gives "15 - N" and then 15.
                                sItens = sItens & Val(Trim(Mid(lstItemAvaliacao.List(nItem), 7, InStr(1, lstItemAvaliacao.List(nItem), "-", 0) - 1))) & ","
                            End If
                        Next
                        sItens = Strings.Left(sItens, Len6(sItens) - 1)
                    End If
                End If

                ' -- TENDENCIA
                If lstTendencia.SelCount > 0 Then
                    If lstTendencia.ListCount <> lstTendencia.SelCount Then
                        For nItem = 0 To CShort(lstTendencia.ListCount - 1)
                            If lstTendencia.Selected(nItem) Then
                                ' Tendency codes are numeric and unquoted, matched later against
                                ' AVD_FICHA_PESSOA_HEADER.CodTendencia.
                                sTenden = sTenden & Val(Trim(Mid(lstTendencia.List(nItem), 1, InStr(1, lstTendencia.List(nItem), "-", 0) - 1))) & ","
                            End If
                        Next
                        sTenden = Strings.Left(sTenden, Len6(sTenden) - 1)
                    End If
                End If
				
				' -- Data de Admissao
				If Trim(CRBiblioteca.GetTextBoxValue(mskDtAdmI)) <> "" And Trim(CRBiblioteca.GetTextBoxValue(mskDtAdmF)) <> "" Then
					
					' The admission filter applies only when both masked boxes hold text; with
					' just one filled, no date clause is added. Each date must parse, and its raw
					' value must have at least 8 characters, ddmmyyyy.
					If Not IsDate6(mskDtAdmI.FormattedText) Or Len6(Trim(CRBiblioteca.GetTextBoxValue(mskDtAdmI))) < 8 Then
						Call oErr.CR_Msg(22, 16, "Crítica")
						mskDtAdmI.SetFocus()
						GoTo SaidaSuave
					End If
					
					' The end date gets the same parse and length checks as the start date, and on
					' failure it receives the focus.
					If Not IsDate6(mskDtAdmF.FormattedText) Or Len6(Trim(CRBiblioteca.GetTextBoxValue(mskDtAdmF))) < 8 Then
                        Call oErr.CR_Msg(22, 16, "Crítica")
						mskDtAdmF.SetFocus()
						GoTo SaidaSuave
					End If
					
					' An end date before the start date is rejected; equal dates give a difference
					' of 0 and pass.
					If VB6VariantMethods.DateDiff6("d", mskDtAdmI.FormattedText, mskDtAdmF.FormattedText) < 0 Then
						Call oErr.CR_Msg(22, 16, "Crítica")
						mskDtAdmF.SetFocus()
						GoTo SaidaSuave
					End If
					
                    ' The raw value holds digits only, in ddmmyyyy order: two digits for the day,
                    ' then two for the month from position 3, then the last four for the year.
                    ' These parts go into Date(year, month, day) below.
                    strDiaI = Strings.Left(CRBiblioteca.GetTextBoxValue(mskDtAdmI), 2)
                    strMesI = Mid(CRBiblioteca.GetTextBoxValue(mskDtAdmI), 3, 2)
                    strAnoI = Strings.Right(CRBiblioteca.GetTextBoxValue(mskDtAdmI), 4)
                    strDiaF = Strings.Left(CRBiblioteca.GetTextBoxValue(mskDtAdmF), 2)
                    strMesF = Mid(CRBiblioteca.GetTextBoxValue(mskDtAdmF), 3, 2)
                    strAnoF = Strings.Right(CRBiblioteca.GetTextBoxValue(mskDtAdmF), 4)
					
                End If
				
                ' The hourglass is reset at SaidaSuave, which every later path reaches, whether by
                ' success, by validation exit or through the error handler.
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
                ' * CHAMA O CONSTRUTOR DO RELATORIO
                rRel = New CRRelMgr80.CRGerenciadorRelatorios
                ' The report manager is set up with the form caption and then logs on with the
                ' stored data source, user and password before any formula or file is given.
                CR_s77SetRPreviewDim(rRel, Me.Caption)
                rRel.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
				
				' * SE OPCAO DE RELATORIO SELECIONADO ESCOLHIDO...
                For nItem = 1 To optRel.Count
                    ' The first checked option, counting from 1, sets the report number. If none
                    ' is checked, nRelatorio keeps 0, which matches no Case below, so only the
                    ' CustomID formula is set before Action runs.
                    If optRel(nItem).Value = True Then
                        nRelatorio = nItem
                        Exit For
                    End If
                Next
				
                ' * BUSCA O TIPO DE RELATORIO QUALITATIVO SELECIONADO
                For nItem = 1 To OptQbr.Count
                    If OptQbr(nItem).Value = True Then
                        Exit For
                    End If
                Next

                ' The edition range is always the first clause, so every later clause can simply
                ' start with " AND ". Both sides are uppercased and compared as text.
                strFormula = "UCASE({AVD_FICHA_PESSOA.Edicao}) >= '" & Replace(UCase(Trim(CmbEdicao(0).Text)), "'", "''") & "'"
                strFormula = strFormula & " AND UCASE({AVD_FICHA_PESSOA.Edicao}) <= '" & Replace(UCase(Trim(CmbEdicao(1).Text)), "'", "''") & "'"

                ' List index 3 adds no period clause; any other index is used directly as the
                ' Periodo value, so index 1 adds "{AVD_FICHA_PESSOA.Periodo} = 1".
                If cmbPeriodo.ListIndex <> 3 Then
                    strFormula = strFormula & " AND {AVD_FICHA_PESSOA.Periodo} = " & cmbPeriodo.ListIndex
                End If

                ' Report 2 keeps only headers with no DataAvaliacao. Any other report under
                ' CST0013 or CST0015 keeps only rows with Nota > 0, a clause that reports 8 to 11
                ' remove again below.
                If nRelatorio = 2 Then
                    strFormula = strFormula & " AND ISNULL({AVD_FICHA_PESSOA_HEADER.DataAvaliacao})"
                Else
                    Select Case HSIS.CustomID
                        Case "CST0013", "CST0015"
                            strFormula = strFormula & " AND {AVD_FICHA_PESSOA.Nota} > 0"
                    End Select
                End If

                ' A nonzero lCodPessoa limits every report to that single person.
                If lCodPessoa <> 0 Then
                    strFormula = strFormula & " AND "
                    strFormula = strFormula & "{MATRICULA_EXTERNA.mteCodPessoa} = " & lCodPessoa
                End If

                ' A comma in the list chooses the set form, so "'  ','1'" gives IN ['  ','1'],
                ' while a single "'2'" gives = '2'.
                If Trim(sSit) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sSit, ",") > 0 Then
                        strFormula = strFormula & "{MATRICULA_EXTERNA.mteUltSituacao} IN [" & sSit & "]"
                    Else
                        strFormula = strFormula & "{MATRICULA_EXTERNA.mteUltSituacao} = " & sSit
                    End If
                End If

                If Trim(sEmp) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sEmp, ",") > 0 Then
                        strFormula = strFormula & "{MATRICULA_EXTERNA.mteCodEmpresa} IN [" & sEmp & "]"
                    Else
                        strFormula = strFormula & "{MATRICULA_EXTERNA.mteCodEmpresa} = " & sEmp
                    End If
                End If

                ' Branch numbers are unquoted, so "3,7" becomes {MATRICULA_EXTERNA.mteNroFilial}
                ' IN [3,7].
                If Trim(sFil) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sFil, ",") > 0 Then
                        strFormula = strFormula & "{MATRICULA_EXTERNA.mteNroFilial} IN [" & sFil & "]"
                    Else
                        strFormula = strFormula & "{MATRICULA_EXTERNA.mteNroFilial} = " & sFil
                    End If
                End If

                If Trim(sLot) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sLot, ",") > 0 Then
                        strFormula = strFormula & "{PESSOA_FUNC.pfuCodlotacao} IN [" & sLot & "]"
                    Else
                        strFormula = strFormula & "{PESSOA_FUNC.pfuCodlotacao} = " & sLot
                    End If
                End If

                If Trim(sTpp) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sTpp, ",") > 0 Then
                        strFormula = strFormula & "{PESSOA_PESS.pesTipoPessoa} IN [" & sTpp & "]"
                    Else
                        strFormula = strFormula & "{PESSOA_PESS.pesTipoPessoa} = " & sTpp
                    End If
                End If

                If Trim(sNvh) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sNvh, ",") > 0 Then
                        strFormula = strFormula & "{AVD_FICHA_PESSOA.CodNivel} IN [" & sNvh & "]"
                    Else
                        strFormula = strFormula & "{AVD_FICHA_PESSOA.CodNivel} = " & sNvh
                    End If
                End If

                ' Cargo codes are quoted text, so they are compared as strings against
                ' pffCodCargo.
                If Trim(sCgs) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sCgs, ",") > 0 Then
                        strFormula = strFormula & "{PESSOA_FIS_FUNC.pffCodCargo} IN [" & sCgs & "]"
                    Else
                        strFormula = strFormula & "{PESSOA_FIS_FUNC.pffCodCargo} = " & sCgs
                    End If
                End If

                If Trim(sComp) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sComp, ",") > 0 Then
                        strFormula = strFormula & "{AVD_FICHA_PESSOA.CodCompetencia} IN [" & sComp & "]"
                    Else
                        strFormula = strFormula & "{AVD_FICHA_PESSOA.CodCompetencia} = " & sComp
                    End If
                End If

                ' Item codes use the numbers that Val pulled out above, so the clause matches them
                ' numerically against CodItem.
                If Trim(sItens) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sItens, ",") > 0 Then
                        strFormula = strFormula & "{AVD_FICHA_PESSOA.CodItem} IN [" & sItens & "]"
                    Else
                        strFormula = strFormula & "{AVD_FICHA_PESSOA.CodItem} = " & sItens
                    End If
                End If

                If Trim(sTenden) <> "" Then
                    strFormula = strFormula & " AND "
                    If InStr(1, sTenden, ",") > 0 Then
                        strFormula = strFormula & "{AVD_FICHA_PESSOA_HEADER.CodTendencia} IN [" & sTenden & "]"
                    Else
                        strFormula = strFormula & "{AVD_FICHA_PESSOA_HEADER.CodTendencia} = " & sTenden
                    End If
                End If


                ' strDiaI is filled only after both dates pass validation, so checking it is
                ' enough to add both bounds, and both bounds are inclusive.
                If Trim(strDiaI) <> "" Then
                    strFormula = strFormula & " AND "
                    strFormula = strFormula & "{PESSOA_FUNC.pfuDtInicioContrato}>=Date(" & strAnoI & "," & strMesI & "," & strDiaI & ")"
                    strFormula = strFormula & " AND "
                    strFormula = strFormula & "{PESSOA_FUNC.pfuDtInicioContrato}<=Date(" & strAnoF & "," & strMesF & "," & strDiaF & ")"
                End If

                ' CustomID is passed to every report, whichever option was chosen. Each report
                ' then receives its own title and selection formula.
                rRel.SetFormula("CustomID = '" & HSIS.CustomID & "'", 0)

                Select Case nRelatorio
                    Case 1
                        rRel.SetFormula("Titulo = 'Recomendações por Têndencia'", 1)
                        rRel.SelectionFormula = strFormula
                        rRel.ReportFileName = CR_f76MontaNomeExterno("adcRecomendacoesPTend_o.rpt", True, 0)
                    Case 2
                        rRel.SetFormula("Titulo = 'Colaboradores Não Avaliados'", 1)
                        rRel.SelectionFormula = strFormula
                        rRel.ReportFileName = CR_f76MontaNomeExterno("adcColaboradoresNaoAvaliados_o.rpt", True, 0)
                    Case 3
                        rRel.SetFormula("Titulo = 'Competências por Colaborador'", 1)
                        rRel.SelectionFormula = strFormula
                        rRel.ReportFileName = CR_f76MontaNomeExterno("adcCompetenciasPColab_o.rpt", True, 0)
                    Case 4
                        rRel.SetFormula("Titulo = 'Competências por Área'", 1)
                        rRel.SelectionFormula = strFormula
                        rRel.ReportFileName = CR_f76MontaNomeExterno("adcCompetenciasPArea_o.rpt", True, 0)
                    Case 5
                        rRel.SetFormula("Titulo = 'Competências por Empresa'", 1)
                        rRel.SelectionFormula = strFormula
                        rRel.ReportFileName = CR_f76MontaNomeExterno("adcCompetenciasPEmpresa_o.rpt", True, 0)
                    Case 6
                        rRel.SetFormula("Titulo = 'Recomendações por Avaliador'", 1)
                        rRel.SelectionFormula = strFormula
                        rRel.ReportFileName = CR_f76MontaNomeExterno("adcRecomendacoesPAval_o.rpt", True, 0)
                    Case 7
                        ' Report 7 uses the performance sheet file for CST0013 and CST0015; every
                        ' other customer gets a career development sheet whose file depends on the
                        ' evaluation type.
                        Select Case HSIS.CustomID
                            Case "CST0013", "CST0015"
                                rRel.SetFormula("Titulo = 'Avaliação de Desempenho'", 1)
                                rRel.SelectionFormula = strFormula
                                rRel.ReportFileName = CR_f76MontaNomeExterno("adcFichas_o.rpt", True, 0)
                            Case Else
                                rRel.SetFormula("Titulo = 'Avaliação de Desenvolvimento de Carreira'", 1)

                                rRel.SetFormula("Emissao = 0", 2)

                                rRel.SelectionFormula = strFormula

                                ' These options count from 0, unlike optRel. With none checked,
                                ' nTipoAvaliacao keeps 0 and the consensus sheet is used.
                                For nItem = 0 To CShort(optTipoAvaliacao.Count - 1)
                                    If optTipoAvaliacao(nItem).Value = True Then
                                        nTipoAvaliacao = nItem
                                        Exit For
                                    End If
                                Next

                                ' Type 0 uses the consensus file; any other type also passes its
                                ' number as TipoAvaliacao and uses the per-phase file.
                                If nTipoAvaliacao = 0 Then
                                    rRel.ReportFileName = CR_f76MontaNomeExterno("adcFichaConsenso.rpt", True, 0)
                                Else
                                    rRel.SetFormula("TipoAvaliacao = " & nTipoAvaliacao, 2)
                                    rRel.ReportFileName = CR_f76MontaNomeExterno("adcFichaPorFase.rpt", True, 0)
                                End If
                        End Select
                    Case 8, 9, 10, 11
                        ' The text removed must match exactly what was appended for CST0013 and
                        ' CST0015. Removing it lets zero notes reach both the chart report and the
                        ' SQL built from strFormula.
                        strFormula = Replace(strFormula, " AND {AVD_FICHA_PESSOA.Nota} > 0", "")
                        Select Case nRelatorio
                            Case 8
                                rRel.SetFormula("Titulo = 'Relatório de Competências por Empresa'", 1)

                                rRel.SetFormula("OptTipoQbr = 1", 2)
                            Case 9
                                rRel.SetFormula("Titulo = 'Relatório de Competências por Filial'", 1)

                                rRel.SetFormula("OptTipoQbr = 2", 2)

                            Case 10
                                rRel.SetFormula("Titulo = 'Relatório de Competências por Lotação'", 1)

                                rRel.SetFormula("OptTipoQbr = 3", 2)

                                ' Only CST0015 recomputes the work table for report 10, and only
                                ' when the database class is 2; the other customers go straight to
                                ' the report.
                                Select Case HSIS.CustomID
                                    Case "CST0015"
                                        If HSIS.BDClasse = 2 Then 'SQL
                                            ' Rows for this company and station are deleted first,
                                            ' so running the report again replaces that station's
                                            ' averages instead of adding to them.
                                            strSql = "DELETE FROM AVD_FICHA_MEDIA_COLABORADOR"

                                            strSql = strSql & " WHERE "
                                            strSql = strSql & "CodEmpresaLocal = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
                                            strSql = strSql & " AND NroEstacaoLocal = " & HSIS.NroEstacao

                                            HSIS.BDConexao.Execute(strSql)

                                            ' This column list is shared by both inserts below;
                                            ' each SELECT must supply the same ten values in this
                                            ' order.
                                            strSelectInto = "INSERT INTO AVD_FICHA_MEDIA_COLABORADOR"
                                            strSelectInto = strSelectInto & "("
                                            strSelectInto = strSelectInto & "CodEmpresaLocal"
                                            strSelectInto = strSelectInto & ", NroEstacaoLocal"
                                            strSelectInto = strSelectInto & ", Edicao"
                                            strSelectInto = strSelectInto & ", CodNivel"
                                            strSelectInto = strSelectInto & ", Periodo"
                                            strSelectInto = strSelectInto & ", CodEmpresa"
                                            strSelectInto = strSelectInto & ", NroFilial"
                                            strSelectInto = strSelectInto & ", CodLotacao"
                                            strSelectInto = strSelectInto & ", MediaGeral"
                                            strSelectInto = strSelectInto & ", CodPessoa"
                                            strSelectInto = strSelectInto & ")"


                                            strSelect = ""
                                            strSelect = "SELECT "
                                            ' The first two selected values are constants, the
                                            ' local company and the station number, which tag the
                                            ' rows for the delete above.
                                            strSelect = strSelect & "'" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
                                            strSelect = strSelect & ", " & HSIS.NroEstacao
                                            strSelect = strSelect & ", AVD_FICHA_PESSOA.Edicao, AVD_FICHA_PESSOA.CodNivel, AVD_FICHA_PESSOA.Periodo"
                                            strSelect = strSelect & ", MATRICULA_EXTERNA.mteCodEmpresa, MATRICULA_EXTERNA.mteNroFilial, PESSOA_FUNC.pfuCodLotacao"


                                            If HSIS.BDClasse = 4 Then 'ORACLE
                                                strSelect = strSelect & ", CAST (SUM(Cast(AVD_FICHA_PESSOA.Nota as double)) AS money)/COUNT(AVD_FICHA_PESSOA.CodPessoa)"
                                            Else
                                                ' Each group's average is the note total, cast to
                                                ' money, divided by the row count. Notes 3, 4 and 5
                                                ' give 12 / 3 = 4.
                                                strSelect = strSelect & ", CAST (SUM(AVD_FICHA_PESSOA.Nota) AS money)/COUNT(AVD_FICHA_PESSOA.CodPessoa)"
                                            End If


                                            strFrom = ""
                                            ' Eight opening parentheses match the eight ") " that
                                            ' close each join below, giving the nested join form.
                                            ' The header joins the sheet rows on person, edition,
                                            ' level and period, and the personal, cargo and
                                            ' lotação tables follow.
                                            strFrom = " FROM "
                                            strFrom = strFrom & "("
                                            strFrom = strFrom & "("
                                            strFrom = strFrom & "("
                                            strFrom = strFrom & "("
                                            strFrom = strFrom & "("
                                            strFrom = strFrom & "("
                                            strFrom = strFrom & "("
                                            strFrom = strFrom & "("
                                            strFrom = strFrom & "AVD_FICHA_PESSOA_HEADER INNER JOIN AVD_FICHA_PESSOA ON "
                                            strFrom = strFrom & "AVD_FICHA_PESSOA_HEADER.CodPessoa = AVD_FICHA_PESSOA.CodPessoa"
                                            strFrom = strFrom & " AND AVD_FICHA_PESSOA_HEADER.Edicao = AVD_FICHA_PESSOA.Edicao"
                                            strFrom = strFrom & " AND AVD_FICHA_PESSOA_HEADER.CodNivel = AVD_FICHA_PESSOA.CodNivel"
                                            strFrom = strFrom & " AND AVD_FICHA_PESSOA_HEADER.Periodo = AVD_FICHA_PESSOA.Periodo"
                                            strFrom = strFrom & ") "
                                            strFrom = strFrom & "INNER JOIN MATRICULA_EXTERNA ON "
                                            strFrom = strFrom & "AVD_FICHA_PESSOA_HEADER.CodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
                                            strFrom = strFrom & ") "
                                            strFrom = strFrom & "INNER JOIN EMPRESA_DESCRITOR ON MATRICULA_EXTERNA.mteCodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpresa"
                                            strFrom = strFrom & ") "
                                            strFrom = strFrom & "INNER JOIN PESSOA_FIS_FUNC ON MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FIS_FUNC.pffCodPessoa"
                                            strFrom = strFrom & ") "
                                            strFrom = strFrom & "INNER JOIN PESSOA_FUNC ON MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FUNC.pfuCodPessoa"
                                            strFrom = strFrom & ") "
                                            strFrom = strFrom & "INNER JOIN PESSOA_PESS ON MATRICULA_EXTERNA.mteCodPessoa = PESSOA_PESS.pesCodPessoa"
                                            strFrom = strFrom & ") "
                                            strFrom = strFrom & "INNER JOIN CES_CARGO ON EMPRESA_DESCRITOR.dcrCodEmpCargo = CES_CARGO.CodEmpresa AND PESSOA_FIS_FUNC.pffCodCargo = CES_CARGO.CodCargo"
                                            strFrom = strFrom & ") "
                                            strFrom = strFrom & "INNER JOIN LOTACAO ON EMPRESA_DESCRITOR.dcrCodEmpLotac = LOTACAO.lotCodEmpresa AND PESSOA_FUNC.pfuCodLotacao = LOTACAO.lotCodlotacao"
                                            strFrom = strFrom & ") "


                                            strGroupBy = ""
                                            strGroupBy = " GROUP BY "
                                            ' One row is made per edition, level, period, company,
                                            ' branch and lotação; the second insert adds CodPessoa
                                            ' to this list.
                                            strGroupBy = strGroupBy & "AVD_FICHA_PESSOA.Edicao, AVD_FICHA_PESSOA.CodNivel, AVD_FICHA_PESSOA.Periodo"
                                            strGroupBy = strGroupBy & ", MATRICULA_EXTERNA.mteCodEmpresa, MATRICULA_EXTERNA.mteNroFilial, PESSOA_FUNC.pfuCodLotacao"

                                            strSql = ""
                                            strSql = strSelectInto
                                            strSql = strSql & strSelect
                                            ' The first insert writes group averages with
                                            ' CodPessoa 0, so they sit in the table next to the
                                            ' per-person rows.
                                            strSql = strSql & ", 0"
                                            strSql = strSql & strFrom
                                            strSql = strSql & " WHERE "
                                            ' The report formula is turned into SQL: braces are
                                            ' dropped, brackets become parentheses, UCASE becomes
                                            ' UPPER and Date becomes DATEFROMPARTS. So
                                            ' "{MATRICULA_EXTERNA.mteNroFilial} IN [3,7]" becomes
                                            ' "MATRICULA_EXTERNA.mteNroFilial IN (3,7)".
                                            strSql = strSql & Replace(Replace(Replace(Replace(Replace(Replace(strFormula, "{", ""), "}", ""), "[", "("), "]", ")"), "UCASE(", "UPPER("), "Date(", "DATEFROMPARTS(")
                                            strSql = strSql & strGroupBy

                                            HSIS.BDConexao.Execute(strSql)

                                            strSql = ""
                                            strSql = strSelectInto
                                            strSql = strSql & strSelect
                                            ' The second insert repeats the same join and filter
                                            ' but selects and groups by the person as well, giving
                                            ' one average per collaborator in each group.
                                            strSql = strSql & ", AVD_FICHA_PESSOA.CodPessoa"
                                            strSql = strSql & strFrom
                                            strSql = strSql & " WHERE "
                                            strSql = strSql & Replace(Replace(Replace(Replace(Replace(Replace(strFormula, "{", ""), "}", ""), "[", "("), "]", ")"), "UCASE(", "UPPER("), "Date(", "DATEFROMPARTS(")
                                            strSql = strSql & strGroupBy
                                            strSql = strSql & ", AVD_FICHA_PESSOA.CodPessoa"

                                            HSIS.BDConexao.Execute(strSql)

                                            strSql = ""
                                            ' The UPDATE has no WHERE clause, so every row in the
                                            ' table gets a CodTendencia. A row takes a tendency
                                            ' whose range holds its MediaGeral, with the lower
                                            ' bound excluded and the upper bound included; a row
                                            ' with no matching range gets NULL.
                                            strSql = "UPDATE AVD_FICHA_MEDIA_COLABORADOR SET "
                                            strSql = strSql & "CodTendencia = "
                                            strSql = strSql & "("
                                            strSql = strSql & "SELECT TOP 1 CODTENDENCIA FROM  AVD_TENDENCIA"
                                            strSql = strSql & " WHERE "
                                            strSql = strSql & "("
                                            ' The bounds work like this: a range of 2 to 3 takes
                                            ' an average of 3, since 2 < 3 and 3 >= 3, but not an
                                            ' average of 2.
                                            strSql = strSql & "NotaMinima < AVD_FICHA_MEDIA_COLABORADOR.MediaGeral"
                                            strSql = strSql & " AND "
                                            strSql = strSql & "NotaMaxima >= AVD_FICHA_MEDIA_COLABORADOR.MediaGeral"
                                            strSql = strSql & ")"
                                            strSql = strSql & ")"

                                            HSIS.BDConexao.Execute(strSql)

                                        Else
                                            ' Any other database class stops here with a message,
                                            ' before the report file is set or the preview runs.
                                            MsgBox6("Rotina desenvolvida somente para o Banco de Dados Sql Server.", MsgBoxStyle.Critical, "Crítica")
                                            GoTo SaidaSuave
                                        End If
                                End Select
                            Case 11
                                rRel.SetFormula("Titulo = 'Relatório de Competências por Colaborador'", 1)

                                rRel.SetFormula("OptTipoQbr = 4", 2)
                        End Select

                        ' Reports 8 to 11 all use the same formula, which no longer holds the Nota
                        ' > 0 clause, and they differ only in the title and the OptTipoQbr value
                        ' given above.
                        rRel.SelectionFormula = strFormula

                        ' CST0099 gets its own chart file; every other customer uses the standard
                        ' competency chart.
                        If HSIS.CustomID = "CST0099" Then
                            rRel.ReportFileName = CR_f76MontaNomeExterno("adcCompetGrafico10_o.rpt", True, 0)
                        Else
                            rRel.ReportFileName = CR_f76MontaNomeExterno("adcCompetGrafico_o.rpt", True, 0)
                        End If
                End Select
				
                ' Action(1) starts the preview. A False result shows the manager's own error code
                ' and message instead of raising an error.
                If rRel.Action(1) = False Then ' Preview de Relatório
                    Call oErr.CR_ExibeErros(rRel.CodErro, rRel.MsgErro, 16, "Impressão", 0)
                End If
				
		End Select

' SaidaSuave is the shared exit for normal completion, validation failures and the error handler,
' and it restores the default pointer.
SaidaSuave: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		'----------------------------------------------
		'   ROTINA PADRAO DE TRATAMENTO DE ERROS
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "CRTBAR1_Clicado", 0)
		' Resume clears the error state and moves on to the shared exit, so a failed print still
		' resets the mouse pointer.
		Resume SaidaSuave
		
	End Sub

End Class
