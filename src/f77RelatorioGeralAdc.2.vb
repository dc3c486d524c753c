' Builds the summary tables behind the form-based evaluation report for the current workstation,
' then reports whether any person's summary was written. It first deletes this station's rows from
' the six ADC_RESUMO_* tables. It then turns either the explicit person list or the form's
' list-box and admission-date selections into one shared FROM/WHERE fragment, which is used to
' count the evaluated people and then to walk them. For each person it descends form type →
' competency → item → evaluator and writes one row per level through gravaDetalheItemAval,
' gravaDetalheItem, gravaDetalhe and gravaSubHeader, then one header row through gravaHeader.
' Scores flow upward from evaluator to item, competency, form and axis totals, and the graph mode
' maps the axis totals onto a square grid of trend codes. Every query with ? markers goes through
' fAbreConsulta.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary

Partial Friend Class f77RelatorioGeralAdc
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Returns True only when at least one header row was written. pEdicao is bound to every
    ''' "Edicao = ?" marker. A pTipoFicha of 1, 2 or 3 restricts the form type, and any other value
    ''' applies no type filter. pRelatGrafico = 1 turns on the axis-weight check, the skipping of
    ''' people with pending grades, and the quadrant trend in the header. The ByRef axis lists are
    ''' rebuilt for each person, so on return they hold the lists of the last person processed.
    ''' </summary>
    Private Function fGeraResumoRelats(ByVal pEdicao As String, ByVal pTipoFicha As Short, ByVal pTipoQuebra As Short, ByVal pRelatGrafico As Short, ByRef pTiposFichasEixoX As String, ByRef pTiposFichasEixoY As String) As Boolean
        ' Any runtime error jumps to the handler at L3, which either resumes at the next statement
        ' or leaves through the common exit that closes the recordsets.
        On Error GoTo L3

        ' RsSelGeral walks the evaluated people, and RsSelAux walks each person's forms.
        ' RsSelCompet, RsSelItem, RsSelAvaliadores and RsSelComplem walk the nested levels below a
        ' form. RsSelTipoFichas is reused for several short lookups: axis weights, pending form
        ' types, item counts, trend counts and trend rows.
        Dim RsSelGeral As ADODB.Recordset
        Dim RsSelAux As ADODB.Recordset
        Dim RsSelCompet As ADODB.Recordset
        Dim RsSelItem As ADODB.Recordset
        Dim RsSelAvaliadores As ADODB.Recordset
        Dim RsSelComplem As ADODB.Recordset
        Dim RsSelTipoFichas As ADODB.Recordset

        ' These five structures are filled field by field and handed to the grava* writers. They
        ' are reused on every iteration, so a field that is not reassigned keeps its value from
        ' the previous row; that is why several of their text fields are blanked explicitly before
        ' each use.
        Dim uItemAval As tDetalheItemAval
        Dim uDetalheItem As tDetalheItem
        Dim uDetalheCompet As tDetalhe
        Dim uDetalheFicha As tSubHeader
        Dim uHeader As tHeader

        ' TotRegGeral holds the count of distinct evaluated people that match the filters. It sets
        ' the size of each progress step and stops the method early when it is zero.
        Dim TotRegGeral As Integer
        Dim SQL As String = ""

        ' Each filter string is built as a comma-separated list from one list box. Gerais holds
        ' numeric branch numbers, Aux holds lotação codes, Aux1 holds person types, Aux2 holds
        ' cargo codes and Aux3 holds cargo-group codes. A list stays empty when the box has no
        ' selection or has every entry selected.
        Dim FiltroFilCtaCustoGerais As String = ""
        Dim FiltroFilCtaCustoAux As String = ""
        Dim FiltroFilCtaCustoAux1 As String = ""
        Dim FiltroFilCtaCustoAux2 As String = ""
        Dim FiltroFilCtaCustoAux3 As String = ""

        Dim ContReg As Integer
        Dim FiltroCodCta As String
        Dim i As Short
        Dim Ret As Short
        Dim oProgresso As CRProg80.CRProgresso

        ' TotPesoItem is the weight of the current item. It is either the form's PesoTotal divided
        ' evenly among its items, or the item's own PesoItem. TotPesoCompet sums those item
        ' weights over the current competency.
        Dim TotPesoCompet As Double
        Dim TotPesoItem As Double

        Dim TotQtdItens As Short
        Dim QtdItensCompet As Short
        Dim TotPesoTotalFicha As Double
        Dim TotNotaFinalCompet As Double
        Dim TotNotaFinalItem As Double
        Dim TotPercentNotaFinalItem As Double
        Dim TotPercentNotaFinalCompet As Double
        ' TipoFichasEmUso holds the comma-separated form types for which the current person still
        ' has at least one pending grade of -1.
        Dim TipoFichasEmUso As String = ""
        Dim TotQtdFichas As Short
        Dim TotQtdAvaliador As Short
        Dim ContTend As Short
        Dim NomeAval As String = ""
        Dim NomeMeta As String = ""
        ' NotaEdicao is the sum of the competency scores of the current form, and
        ' NotaPercentEdicao is the matching sum of percentage scores. Both feed the form's
        ' sub-header row and its trend band.
        Dim NotaEdicao As Double
        Dim NotaPercentEdicao As Double
        Dim MediaFichas As Double
        ' Despite its name, QtdIdentificacao holds the comma-separated person codes from
        ' mCodPessoas. When it is not empty it replaces every list-box and date filter.
        Dim QtdIdentificacao As String = ""
        Dim ExisteRegistro As Boolean

        ' CodTendenciaFinalEixos is the trend code picked from the quadrant grid. QuadranteX is
        ' the column index on the X axis, and Ret is reused later as the row index on the Y axis.
        Dim CodTendenciaFinalEixos As Double
        Dim TotalEdicaoEixoX As Double
        Dim TotalEdicaoEixoY As Double
        Dim QuadranteX As Double
        ' UsaConsensual decides here whether the MetricaQ1..Q4 columns are selected and used as
        ' quadrant thresholds. It is separate from the per-form ATF.UsaConsensual column read
        ' later.
        Dim UsaConsensual As Boolean

        Dim TotAvalTipoFicha As Short

        Dim PesoTipoFichaEixoX As Double
        Dim PesoTipoFichaEixoY As Double
        Dim GerouRelatorio As Boolean

        ' RaizTend is the side of the trend grid, the square root of the number of trends.
        ' FatorEscala is the width of one grid cell when no stored metrics are used.
        Dim PesoEdicao As Double
        Dim FatorEscala As Double
        Dim RaizTend As Double
        Dim MetricaQ1 As Double
        Dim MetricaQ2 As Double
        Dim MetricaQ3 As Double
        Dim MetricaQ4 As Double

        'Iniciando a barra de progressos
        oProgresso = CR77Lib.oProgresso
        ' Sets up the shared progress window and then drops the local reference. Later progress
        ' updates go through CR77LibView.CR_fSetProgresso.
        oProgresso.CR_iPermiteInterromper = False
        oProgresso.CR_iTituloJanela = "Montagem do Relatório de Fichas"
        oProgresso.CR_iTituloProcesso = "Inicializando... "
        Ret = oProgresso.CR_SetProgresso("", 0)
        oProgresso = Nothing

        'Antes de processar vamos limpar todas as tabelas auxiliares
        SQL = "DELETE FROM ADC_RESUMO_DETALHE_ITEM_AVAL WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
        ' Clears this station's rows from all six summary tables, item-evaluator level first and
        ' header last. Every summary row is keyed by NroEstacao, so the previous run's rows would
        ' otherwise mix with this run's, while other stations' rows stay untouched.
        CR77LibLogin.HSIS.BDConexao.Execute(SQL)
        SQL = "DELETE FROM ADC_RESUMO_DETALHE_ITEM WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
        CR77LibLogin.HSIS.BDConexao.Execute(SQL)
        SQL = "DELETE FROM ADC_RESUMO_DETALHE WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
        CR77LibLogin.HSIS.BDConexao.Execute(SQL)
        SQL = "DELETE FROM ADC_RESUMO_SUBHEADER_COMPLEM WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
        CR77LibLogin.HSIS.BDConexao.Execute(SQL)
        SQL = "DELETE FROM ADC_RESUMO_SUBHEADER WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
        CR77LibLogin.HSIS.BDConexao.Execute(SQL)
        SQL = "DELETE FROM ADC_RESUMO_HEADER WHERE NroEstacao = " & CR77LibLogin.HSIS.NroEstacao
        CR77LibLogin.HSIS.BDConexao.Execute(SQL)

        'Fazendo os ajustes dos filtros para utilizar nas strings SQL
        For Ret = 1 To mCodPessoas.Count
            ' Builds a list such as "12,34," from the collection, which is read with 1-based
            ' indexes. Ret is borrowed as the loop counter.
            QtdIdentificacao = QtdIdentificacao & mCodPessoas.Item(Ret) & ","
        Next Ret

        ' Drops the trailing comma, so "12,34," becomes "12,34". An empty list stays empty and
        ' skips this step.
        If Trim(QtdIdentificacao) <> "" Then QtdIdentificacao = Strings.Left(QtdIdentificacao, VB6Methods.Len6(QtdIdentificacao) - 1)

        ' The list-box and date filters are read only when no explicit person codes were given.
        If Trim(QtdIdentificacao) = "" Then
            ' A list box restricts the query only when some, but not all, of its entries are
            ' selected. Having none or all selected means no restriction for that box.
            If lstFilial.SelCount > 0 Then
                If lstFilial.ListCount <> lstFilial.SelCount Then
                    For i = 0 To lstFilial.ListCount - 1
                        ' Each entry is read as "code - description". The text before the first
                        ' hyphen is trimmed and passed through Val, so "12 - Sul" contributes 12
                        ' unquoted.
                        If lstFilial.Selected(i) Then FiltroFilCtaCustoGerais = FiltroFilCtaCustoGerais & Val(Trim(Mid(lstFilial.List(i), 1, InStr(1, lstFilial.List(i), "-") - 1))) & ","
                    Next i
                    ' Removes the trailing comma left by the loop.
                    FiltroFilCtaCustoGerais = Strings.Left(FiltroFilCtaCustoGerais, VB6Methods.Len6(FiltroFilCtaCustoGerais) - 1)
                End If
            End If

            If lstLotacao.SelCount > 0 Then
                If lstLotacao.ListCount <> lstLotacao.SelCount Then
                    For i = 0 To lstLotacao.ListCount - 1
                        ' Lotação codes are text, so each is wrapped in quotes, giving for example
                        ' "'A01','B02',". The quotes are stripped and re-added when the WHERE
                        ' clause is built.
                        If lstLotacao.Selected(i) Then FiltroFilCtaCustoAux = FiltroFilCtaCustoAux & "'" & Trim(Mid(lstLotacao.List(i), 1, InStr(1, lstLotacao.List(i), "-") - 1)) & "',"
                    Next i
                    FiltroFilCtaCustoAux = Strings.Left(FiltroFilCtaCustoAux, VB6Methods.Len6(FiltroFilCtaCustoAux) - 1)
                End If
            End If

            If lstTipoPessoa.SelCount > 0 Then
                If lstTipoPessoa.ListCount <> lstTipoPessoa.SelCount Then
                    For i = 0 To lstTipoPessoa.ListCount - 1
                        ' Person types are collected the same way as the quoted lotação codes and
                        ' later matched through a PESSOA_PESS subquery.
                        If lstTipoPessoa.Selected(i) Then FiltroFilCtaCustoAux1 = FiltroFilCtaCustoAux1 & "'" & Trim(Mid(lstTipoPessoa.List(i), 1, InStr(1, lstTipoPessoa.List(i), "-") - 1)) & "',"
                    Next i
                    FiltroFilCtaCustoAux1 = Strings.Left(FiltroFilCtaCustoAux1, VB6Methods.Len6(FiltroFilCtaCustoAux1) - 1)
                End If
            End If

            If lstCargo.SelCount > 0 Then
                If lstCargo.ListCount <> lstCargo.SelCount Then
                    For i = 0 To lstCargo.ListCount - 1
                        ' When cargo groups are also selected, the cargo code is read from
                        ' position 11 up to the first hyphen at or after position 11, so the
                        ' entry's first ten characters are skipped. Otherwise the text before the
                        ' first hyphen is used.
                        If lstCargo.Selected(i) Then
                            If lstGrupoCargos.SelCount > 0 Then
                                FiltroFilCtaCustoAux2 = FiltroFilCtaCustoAux2 & "'" & Trim(Mid(lstCargo.List(i), 11, InStr(11, lstCargo.List(i), "-") - 11)) & "',"
                            Else
                                FiltroFilCtaCustoAux2 = FiltroFilCtaCustoAux2 & "'" & Trim(Mid(lstCargo.List(i), 1, InStr(1, lstCargo.List(i), "-") - 1)) & "',"
                            End If
                        End If
                    Next i
                    FiltroFilCtaCustoAux2 = Strings.Left(FiltroFilCtaCustoAux2, VB6Methods.Len6(FiltroFilCtaCustoAux2) - 1)
                End If
            End If

            If lstGrupoCargos.SelCount > 0 Then
                ' Cargo-group codes follow the same some-but-not-all rule and are later matched
                ' against CGA.CodGrupo.
                If lstGrupoCargos.ListCount <> lstGrupoCargos.SelCount Then
                    For i = 0 To lstGrupoCargos.ListCount - 1
                        If lstGrupoCargos.Selected(i) Then FiltroFilCtaCustoAux3 = FiltroFilCtaCustoAux3 & "'" & Trim(Mid(lstGrupoCargos.List(i), 1, InStr(1, lstGrupoCargos.List(i), "-") - 1)) & "',"
                    Next i
                    FiltroFilCtaCustoAux3 = Strings.Left(FiltroFilCtaCustoAux3, VB6Methods.Len6(FiltroFilCtaCustoAux3) - 1)
                End If
            End If

            ' The admission-date range is checked only when both masked boxes have content. Each
            ' value must be a valid date with at least eight characters, and the start date must
            ' not come after the end date. Any failure shows message 22, focuses the offending box
            ' and leaves without writing the header.
            If Trim(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmI)) <> "" And Trim(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmF)) <> "" Then
                If Not VB6Methods.IsDate6(mskDtAdmI.FormattedText) Or VB6Methods.Len6(Trim(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmI))) < 8 Then
                    Ret = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                    mskDtAdmI.SetFocus()
                    GoTo fGeraCabecRelats_Saida
                ElseIf Not VB6Methods.IsDate6(mskDtAdmF.FormattedText) Or VB6Methods.Len6(Trim(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmF))) < 8 Then
                    Ret = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                    mskDtAdmF.SetFocus()
                    GoTo fGeraCabecRelats_Saida
                Else
                    ' DateDiff counts days from the start date to the end date. Going from 10/05
                    ' to 01/05 gives -9, so that range is rejected.
                    If VB6VariantMethods.DateDiff6("d", mskDtAdmI.FormattedText, mskDtAdmF.FormattedText, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
                        Ret = CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDtAdmF.SetFocus()
                        GoTo fGeraCabecRelats_Saida
                    End If

                    Strings.Left(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmI), 2)
                    Strings.Mid(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmI), 3, 2)
                    Strings.Right(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmI), 4)
                    Strings.Left(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmF), 2)
                    Strings.Mid(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmF), 3, 2)
                    Strings.Right(CR77Lib.oModObj.GetTextBoxValue(mskDtAdmF), 4)
                End If
            End If
        End If

        FiltroCodCta = ""

        ' FiltroCodCta holds the FROM and WHERE text shared by the count query and the detail
        ' query, so both see the same population. Each of the 18 joins closes one nesting
        ' parenthesis with its "))", so the run of 18 "(" here must change whenever a join is
        ' added or removed.
        FiltroCodCta = FiltroCodCta & " FROM (((((((((((((((((( ADC_PARAM AP "
        FiltroCodCta = FiltroCodCta & " INNER JOIN ADC_TIPO_FICHAS ATF ON ("
        FiltroCodCta = FiltroCodCta & " AP.CodEmpresa = ATF.CodEmpresa "
        FiltroCodCta = FiltroCodCta & " AND AP.Edicao = ATF.Edicao)) "
        FiltroCodCta = FiltroCodCta & " INNER JOIN ADC_PARAM_DET APD ON ( "
        FiltroCodCta = FiltroCodCta & " ATF.CodEmpresa = APD.CodEmpresa "
        FiltroCodCta = FiltroCodCta & " AND ATF.Edicao = APD.Edicao "
        FiltroCodCta = FiltroCodCta & " AND ATF.TipoFicha = APD.TipoAvaliacao)) "
        FiltroCodCta = FiltroCodCta & " INNER JOIN ADC_FICHA_TAB AFT ON ( "
        FiltroCodCta = FiltroCodCta & " APD.Edicao = AFT.Edicao "
        FiltroCodCta = FiltroCodCta & " AND APD.ChvIdentificacao = AFT.ChvIdentificacao "
        FiltroCodCta = FiltroCodCta & " AND APD.CodCompetencia = AFT.CodCompetencia "
        FiltroCodCta = FiltroCodCta & " AND APD.CodItemCompet = AFT.CodItemCompet)) "
        FiltroCodCta = FiltroCodCta & " INNER JOIN ADC_COMPETENCIA_ITEM ACI ON ( "
        FiltroCodCta = FiltroCodCta & " AFT.CodCompetencia = ACI.CodCompetencia "
        FiltroCodCta = FiltroCodCta & " AND AFT.CodItemCompet = ACI.CodItem)) "
        FiltroCodCta = FiltroCodCta & " INNER JOIN ADC_COMPETENCIA AC ON ( "
        FiltroCodCta = FiltroCodCta & " ACI.CodCompetencia = AC.CodCompetencia)) "
        FiltroCodCta = FiltroCodCta & " INNER JOIN ADC_GRUPO_TENDENCIA_AVALIACAO AGTA ON ( "
        FiltroCodCta = FiltroCodCta & " AP.CodGrupoTendencias = AGTA.Codigo)) "
        FiltroCodCta = FiltroCodCta & " INNER JOIN ADC_GRUPO_TENDENCIA_AVALIACAO AGTATF ON ( "
        FiltroCodCta = FiltroCodCta & " ATF.CodGrupoTendencias = AGTATF.Codigo)) "
        ' The concept, employment, branch, company, lotação and cargo tables are LEFT JOINs.
        ' However, the WHERE conditions on E, CAR and LOT below only match rows where those joins
        ' found a record.
        FiltroCodCta = FiltroCodCta & " LEFT JOIN ADC_CONCEITO_AVALIACAO ACA ON ( "
        FiltroCodCta = FiltroCodCta & " AFT.CodGPConceitoSel = ACA.CodGrupo "
        FiltroCodCta = FiltroCodCta & " AND AFT.CodConceitoSel = ACA.CodConceito)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN ADC_CONCEITO_AVALIACAO ACA2 ON ( "
        FiltroCodCta = FiltroCodCta & " AFT.CodGPConceitoSelConsensual = ACA2.CodGrupo "
        FiltroCodCta = FiltroCodCta & " AND AFT.CodConceitoSelConsensual = ACA2.CodConceito)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN MATRICULA_EXTERNA ME ON ( "
        FiltroCodCta = FiltroCodCta & " AFT.CodAvaliado = ME.mteCodPessoa)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN FILIAL F ON ( "
        FiltroCodCta = FiltroCodCta & " ME.mteCodEmpresa = F.filCodEmpresa "
        FiltroCodCta = FiltroCodCta & " AND ME.mteNroFilial = F.filNroFilial)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN EMPRESA E ON ( "
        FiltroCodCta = FiltroCodCta & " F.filCodEmpresa = E.empCodEmpresa)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN PESSOA_FUNC PFU ON ( "
        FiltroCodCta = FiltroCodCta & " ME.mteCodPessoa = PFU.pfuCodPessoa)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN PESSOA_FIS_FUNC PFF ON ( "
        FiltroCodCta = FiltroCodCta & " PFU.pfuCodPessoa = PFF.pffCodPessoa)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN LOTACAO LOT ON ( "
        FiltroCodCta = FiltroCodCta & " PFU.pfuCodLotacao = LOT.lotCodLotacao)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN CES_CARGO CAR ON ( "
        FiltroCodCta = FiltroCodCta & " PFF.pffCodCargo = CAR.Codcargo)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN CES_CLASSE_CARGO CCC ON ( "
        FiltroCodCta = FiltroCodCta & " CAR.CodEmpresa = CCC.CodEmpresa "
        FiltroCodCta = FiltroCodCta & " AND CAR.CodCargo = CCC.Codcargo)) "
        FiltroCodCta = FiltroCodCta & " LEFT JOIN CES_GRUPO_ATIVIDADE CGA ON ( "
        FiltroCodCta = FiltroCodCta & " CCC.CodEmpresa = CGA.CodEmpresa "
        FiltroCodCta = FiltroCodCta & " AND CCC.CodGrupo = CGA.CodGrupo)) "

        FiltroCodCta = FiltroCodCta & " WHERE "
        ' Restricts the rows to the logged company, the edition bound to the ? marker, and the
        ' companies configured for cargo and lotação.
        FiltroCodCta = FiltroCodCta & " E.empCodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
        FiltroCodCta = FiltroCodCta & " AND AP.Edicao = ? "
        FiltroCodCta = FiltroCodCta & " AND CAR.CodEmpresa = '" & CR77Lib.P_EmpCargo & "'"
        FiltroCodCta = FiltroCodCta & " AND LOT.lotCodEmpresa = '" & CR77Lib.P_EmpLotac & "'"

        'Tipo Informado no parâmetro
        Select Case pTipoFicha
            ' Only pTipoFicha values 1, 2 and 3 add a type condition; any other value includes
            ' every form type.
            Case 1
                FiltroCodCta = FiltroCodCta & " AND ATF.TipoFicha = 1 "
            Case 2
                FiltroCodCta = FiltroCodCta & " AND ATF.TipoFicha = 2 "
            Case 3
                FiltroCodCta = FiltroCodCta & " AND ATF.TipoFicha = 3 "
        End Select

        'Se existe algum filtro especifico...
        If Trim(QtdIdentificacao) <> "" Then
            ' Explicit person codes override every other filter and are matched against the
            ' evaluated person.
            FiltroCodCta = FiltroCodCta & " And AFT.CodAvaliado IN (" & QtdIdentificacao & ")"
        Else
            ' The branch numbers are numeric and go into the IN list unquoted.
            If Trim(FiltroFilCtaCustoGerais) <> "" Then
                FiltroCodCta = FiltroCodCta & " And F.filNroFilial in (" & FiltroFilCtaCustoGerais & ")"
            End If

            If Trim(FiltroFilCtaCustoAux) <> "" Then
                ' The quotes collected earlier are stripped and then re-added around each code.
                ' For example, "'A01','B02'" becomes "A01,B02" and then ('A01','B02').
                FiltroFilCtaCustoAux = Replace(FiltroFilCtaCustoAux, "'", "")
                FiltroCodCta = FiltroCodCta & " And LOT.lotCodlotacao in  ('" & Replace(FiltroFilCtaCustoAux, ",", "','") & "')"
            End If

            If Trim(FiltroFilCtaCustoAux3) <> "" Then
                FiltroFilCtaCustoAux3 = Replace(FiltroFilCtaCustoAux3, "'", "")
                FiltroCodCta = FiltroCodCta & " And CGA.CodGrupo in  ('" & Replace(FiltroFilCtaCustoAux3, ",", "','") & "')"
            End If

            If Trim(FiltroFilCtaCustoAux2) <> "" Then
                FiltroFilCtaCustoAux2 = Replace(FiltroFilCtaCustoAux2, "'", "")
                FiltroCodCta = FiltroCodCta & " And CAR.CodCargo in  ('" & Replace(FiltroFilCtaCustoAux2, ",", "','") & "')"
            End If

            If FiltroFilCtaCustoAux1 <> "" Then
                FiltroFilCtaCustoAux1 = Replace(FiltroFilCtaCustoAux1, "'", "")
                ' Person types are matched through a subquery on PESSOA_PESS instead of a join, so
                ' a person is included when their type is in the list.
                FiltroCodCta = FiltroCodCta & " And ME.mteCodPessoa IN (SELECT pesCodPessoa FROM PESSOA_PESS WHERE pesTipoPessoa in  ('" & Replace(FiltroFilCtaCustoAux1, ",", "','") & "'))"
            End If

            If VB6Methods.IsDate6(mskDtAdmI.FormattedText) And VB6Methods.IsDate6(mskDtAdmF.FormattedText) Then
                ' Both ends of the range are inclusive. Each date is first formatted as dd/mm/yyyy
                ' and then converted by CR_fFormatData into the literal form the connection's
                ' database class expects.
                FiltroCodCta = FiltroCodCta & " And (PFU.pfuDtInicioContrato >= " & CR77Lib.oLib.CR_fFormatData(VB6Methods.Format6(mskDtAdmI.FormattedText, "dd/mm/yyyy", 0, 0), CR77LibLogin.HSIS.BDClasse)
                FiltroCodCta = FiltroCodCta & " and PFU.pfuDtInicioContrato <= " & CR77Lib.oLib.CR_fFormatData(VB6Methods.Format6(mskDtAdmF.FormattedText, "dd/mm/yyyy", 0, 0), CR77LibLogin.HSIS.BDClasse)
                FiltroCodCta = FiltroCodCta & ") "
            End If
        End If

        ' Counts the distinct evaluated people under the same filters. This count sizes the
        ' progress steps and decides whether there is anything to do.
        SQL = "SELECT Count(DISTINCT AFT.CodAvaliado) as TotReg "
        SQL = SQL & FiltroCodCta
        RsSelGeral = fAbreConsulta(SQL, pEdicao)

        TotRegGeral = RsSelGeral.Fields("TotReg").Value

        ' With no matching person the method returns False straight away and writes no summary
        ' rows.
        If TotRegGeral = 0 Then Exit Function

        ' This is the progress percentage for each person. With 8 people the step is 12.5, so the
        ' third person reports CShort(37.5) = 38.
        TotPesoTotalFicha = (100 / TotRegGeral)

        ContReg = 0
        Ret = CR77LibView.CR_fSetProgresso("Inicializando...", 2, "Relatório de Fichas", "", 0)

        ' Returns one row for each distinct combination of these grouping columns, ordered to
        ' match the company;branch;lotação;group;cargo key. The loop treats each row as one person
        ' to summarize.
        SQL = "SELECT DISTINCT E.empCodEmpresa, E.empRazaoSocial, F.filNroFilial, F.filNomeFilial, LOT.lotCodlotacao, LOT.lotDenominacao, "
        SQL = SQL & " CAR.CodCargo, CAR.Denominacao DenominacaoCargo, CGA.CodGrupo, CGA.Denominacao DenominacaoGrupoCargo, ME.mteCodPessoa, ME.mteNroMatrExterno, "
        SQL = SQL & " ME.mteNomeExtenso, PFU.pfuDtInicioContrato, AP.Edicao, AP.NomeAvaliacao, AP.Abrangencia, AP.CodGrupoTendencias, AP.PesoTotal, AP.Finalizada "
        ' The metric columns are selected only when the trend-group table has a TipoGrafico column
        ' and the CustomID matches. Otherwise MetricaQ1..Q4 are not in the recordset, and the
        ' header uses the simple grid metric.
        UsaConsensual = CR77Lib.f77ExisteColunaTabela("ADC_GRUPO_TENDENCIA_AVALIACAO", "TipoGrafico")
        If CR77LibLogin.HSIS.CustomID <> "CST0057" Then UsaConsensual = False

        If UsaConsensual Then
            SQL = SQL & " , AGTA.MetricaQ1, AGTA.MetricaQ2, AGTA.MetricaQ3, AGTA.MetricaQ4 "
        End If
        SQL = SQL & FiltroCodCta
        SQL = SQL & " ORDER BY AP.Edicao ASC, E.empCodEmpresa ASC, F.filNroFilial ASC, LOT.lotCodlotacao ASC, CGA.CodGrupo ASC, "
        SQL = SQL & " CAR.CodCargo ASC, ME.mteCodPessoa ASC "
        RsSelGeral = fAbreConsulta(SQL, pEdicao)

        ' Main loop: each row produces at most one header row and its nested sub-header,
        ' competency and item rows.
        Do While Not RsSelGeral.EOF

            ' ContReg numbers the person being processed for the progress message and percentage.
            ContReg = ContReg + 1

            'Monitor de Progresso
            Ret = CR77LibView.CR_fSetProgresso("Relatório de Fichas", 1, "Coletando informações: " & ContReg & " de " & TotRegGeral, "Verificando registros", CShort(ContReg * TotPesoTotalFicha))

            ' Resets the per-person counters and axis totals, and clears the ByRef axis lists
            ' before they are rebuilt.
            TipoFichasEmUso = ""
            TotQtdFichas = 0
            TotAvalTipoFicha = 0
            PesoTipoFichaEixoY = 0
            PesoTipoFichaEixoX = 0
            TotalEdicaoEixoX = 0
            TotalEdicaoEixoY = 0
            pTiposFichasEixoX = ""
            pTiposFichasEixoY = ""

            ' GerouRelatorio stays True unless graph mode finds unequal axis weights or pending
            ' grades for this person.
            GerouRelatorio = True

            If pRelatGrafico = 1 Then
                ' In graph mode, lists this person's form types with their axis and weight.
                ' NroEixo 1 is the X axis and 2 is the Y axis. An APD row with CodPessoaAvaliado =
                ' 0 applies to every evaluated person.
                SQL = "SELECT DISTINCT ATF.TipoFicha, ATF.NroEixo, ATF.PesoTotal FROM ((ADC_PARAM_DET APD "
                SQL = SQL & " INNER JOIN ADC_TIPO_FICHAS ATF ON ("
                SQL = SQL & " APD.CodEmpresa = ATF.CodEmpresa"
                SQL = SQL & " AND APD.Edicao = ATF.Edicao"
                SQL = SQL & " AND APD.TipoAvaliacao = ATF.TipoFicha))"
                SQL = SQL & " INNER JOIN ADC_FICHA_TAB AFT ON ("
                SQL = SQL & " APD.Edicao = AFT.Edicao"
                SQL = SQL & " AND APD.ChvIdentificacao = AFT.ChvIdentificacao"
                SQL = SQL & " AND APD.CodCompetencia = AFT.CodCompetencia"
                SQL = SQL & " AND APD.CodItemCompet = AFT.CodItemCompet"
                SQL = SQL & " AND (APD.CodPessoaAvaliado = 0 OR APD.CodPessoaAvaliado = AFT.CodAvaliado)))"
                SQL = SQL & " WHERE ATF.CodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
                SQL = SQL & " AND AFT.CodAvaliado = " & RsSelGeral.Fields("mteCodPessoa").Value
                SQL = SQL & " AND AFT.Edicao = ? "
                SQL = SQL & " ORDER BY ATF.NroEixo ASC, ATF.PesoTotal ASC"
                RsSelTipoFichas = fAbreConsulta(SQL, pEdicao)

                Do While Not RsSelTipoFichas.EOF
                    Select Case RsSelTipoFichas.Fields("NroEixo").Value
                        Case 1
                            PesoTipoFichaEixoX = PesoTipoFichaEixoX + RsSelTipoFichas.Fields("PesoTotal").Value
                            ' The ByRef axis lists are appended to, comma-terminated, and start
                            ' empty for each person.
                            pTiposFichasEixoX = pTiposFichasEixoX & RsSelTipoFichas.Fields("TipoFicha").Value & ","
                        Case 2
                            PesoTipoFichaEixoY = PesoTipoFichaEixoY + RsSelTipoFichas.Fields("PesoTotal").Value
                            pTiposFichasEixoY = pTiposFichasEixoY & RsSelTipoFichas.Fields("TipoFicha").Value & ","
                    End Select
                    RsSelTipoFichas.MoveNext()
                Loop

                ' The quadrant needs both axes to carry the same total weight. For example, X =
                ' 100 and Y = 60 skips the person, while two zero totals count as equal.
                If PesoTipoFichaEixoX <> PesoTipoFichaEixoY Then
                    'Não há combinações possíveis para a média de Quadrantes 
                    GerouRelatorio = False
                End If
            End If

            If GerouRelatorio Then
                ' Finds the form types where this person still has a pending grade of -1, or, on
                ' consensual forms, a pending consensual grade from evaluator type 41.
                SQL = "SELECT DISTINCT ATF.TipoFicha FROM ((ADC_PARAM_DET APD "
                SQL = SQL & " INNER JOIN ADC_TIPO_FICHAS ATF ON ("
                SQL = SQL & " APD.CodEmpresa = ATF.CodEmpresa"
                SQL = SQL & " AND APD.Edicao = ATF.Edicao"
                SQL = SQL & " AND APD.TipoAvaliacao = ATF.TipoFicha))"
                SQL = SQL & " INNER JOIN ADC_FICHA_TAB AFT ON ("
                SQL = SQL & " APD.Edicao = AFT.Edicao"
                SQL = SQL & " AND APD.ChvIdentificacao = AFT.ChvIdentificacao"
                SQL = SQL & " AND APD.CodCompetencia = AFT.CodCompetencia"
                SQL = SQL & " AND APD.CodItemCompet = AFT.CodItemCompet"
                SQL = SQL & " AND (APD.CodPessoaAvaliado = 0 OR APD.CodPessoaAvaliado = AFT.CodAvaliado)))"
                SQL = SQL & " WHERE ATF.CodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
                SQL = SQL & " AND AFT.CodAvaliado = " & RsSelGeral.Fields("mteCodPessoa").Value
                SQL = SQL & " AND AFT.Edicao = ? "
                SQL = SQL & " AND (AFT.Nota = -1 OR (ATF.UsaConsensual = 1 and AFT.NotaConsensual = -1 and AFT.TipoAvaliador = 41))"
                SQL = SQL & " ORDER BY ATF.TipoFicha ASC"
                RsSelTipoFichas = fAbreConsulta(SQL, pEdicao)

                Do While Not RsSelTipoFichas.EOF
                    TipoFichasEmUso = TipoFichasEmUso & RsSelTipoFichas.Fields("TipoFicha").Value & ","
                    RsSelTipoFichas.MoveNext()
                Loop

                If Trim(TipoFichasEmUso) <> "" Then
                    ' Removes the trailing comma. In graph mode (any nonzero pRelatGrafico) a
                    ' person with any pending type gets no report. Otherwise the list filters the
                    ' forms below.
                    TipoFichasEmUso = Strings.Left(TipoFichasEmUso, VB6Methods.Len6(TipoFichasEmUso) - 1)
                    If pRelatGrafico Then
                        GerouRelatorio = False
                    End If
                End If

                If GerouRelatorio Then

                    '######################################
                    '###########  SUB_HEADER   ############
                    '######################################

                    SQL = "SELECT DISTINCT ATF.TipoFicha, AFT.ChvIdentificacao, ATF.NroEixo, ATF.NomeAvaliacao, ATF.PesoTotal, ATF.DataIniTabulacao, "
                    ' Returns one row for each form type and identification key this person was
                    ' evaluated on, with the form's weight, axis, weighting mode and trend group.
                    SQL = SQL & " ATF.DataFimTabulacao, ATF.UsaConsensual, ATF.TipoPeso, ATF.QtdMinMetas, ATF.QtdMaxMetas, ATF.UsaGrupoConceitos, APD.Finalizada, ATF.CodGrupoTendencias "
                    SQL = SQL & " FROM ((( "
                    SQL = SQL & " ADC_TIPO_FICHAS ATF "
                    SQL = SQL & " INNER JOIN ADC_PARAM_DET APD ON ( "
                    SQL = SQL & " ATF.CodEmpresa = APD.CodEmpresa "
                    SQL = SQL & " AND ATF.Edicao = APD.Edicao "
                    SQL = SQL & " AND ATF.TipoFicha = APD.TipoAvaliacao)) "
                    SQL = SQL & " INNER JOIN ADC_FICHA_TAB AFT ON ( "
                    SQL = SQL & " APD.Edicao = AFT.Edicao "
                    SQL = SQL & " AND APD.ChvIdentificacao = AFT.ChvIdentificacao "
                    SQL = SQL & " AND APD.CodCompetencia = AFT.CodCompetencia "
                    SQL = SQL & " AND APD.CodItemCompet = AFT.CodItemCompet)) "
                    SQL = SQL & " INNER JOIN ADC_GRUPO_TENDENCIA_AVALIACAO AGTATF ON ( "
                    SQL = SQL & " ATF.CodGrupoTendencias = AGTATF.Codigo)) "
                    SQL = SQL & " WHERE "
                    SQL = SQL & " ATF.CodEmpresa = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
                    SQL = SQL & " AND ATF.Edicao = ? "
                    SQL = SQL & " AND AFT.CodAvaliado = " & RsSelGeral.Fields("mteCodPessoa").Value

                    'Obviamente, o Filtro de Tipo de Ficha deve vigorar
                    Select Case pTipoFicha
                        Case 1
                            SQL = SQL & " AND ATF.TipoFicha = 1 "
                        Case 2
                            SQL = SQL & " AND ATF.TipoFicha = 2 "
                        Case 3
                            SQL = SQL & " AND ATF.TipoFicha = 3 "
                    End Select

                    If Trim(TipoFichasEmUso) <> "" Then
                        ' With the checkbox ticked, only forms with pending grades are kept;
                        ' otherwise they are excluded. For example, pending types "2,3" give
                        ' TipoFicha in (2,3) or not in (2,3).
                        SQL = SQL & " AND ATF.TipoFicha " & If(chkSomenteNaoAval.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked, "", " not ") & " in (" & TipoFichasEmUso & ") "
                    End If

                    If chkSomenteNaoAval.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then
                        If Trim(TipoFichasEmUso) = "" Then
                            ' Ticked with nothing pending, the impossible type -1 matches no form,
                            ' so the person gets no sub-header and no header.
                            SQL = SQL & " AND ATF.TipoFicha = -1 "
                        End If
                    End If

                    SQL = SQL & " ORDER BY ATF.TipoFicha ASC, AFT.ChvIdentificacao ASC"
                    RsSelAux = fAbreConsulta(SQL, pEdicao)

                    ' One pass per form; it writes the form's competency and item rows and then
                    ' its sub-header row.
                    Do While Not RsSelAux.EOF

                        ' TotQtdFichas counts the forms written for this person. The header is
                        ' written only when it is above zero, and it is stored as the header's
                        ' QtdTipoFichas.
                        TotQtdFichas = TotQtdFichas + 1

                        ' Resets the per-form item count, scores and pending-evaluator list.
                        TotQtdItens = 0
                        NotaEdicao = 0
                        NotaPercentEdicao = 0
                        NomeMeta = ""

                        'Caso a Ficha tenha peso relativo...
                        If RsSelAux.Fields("TipoPeso").Value = 1 Then

                            'Pesquisando Quantidade de itens da Ficha
                            SQL = "SELECT DISTINCT CodCompetencia, CodItemCompet "
                            SQL = SQL & " FROM ADC_FICHA_TAB "
                            SQL = SQL & " WHERE "
                            SQL = SQL & " Edicao = ? "
                            SQL = SQL & " AND ChvIdentificacao = ? "
                            ' Counts the distinct competency/item pairs on this form for this
                            ' person. The two ? values are the edition and the form's
                            ' identification key, in that order.
                            SQL = SQL & " AND CodAvaliado = " & RsSelGeral.Fields("mteCodPessoa").Value

                            RsSelTipoFichas = fAbreConsulta(SQL, pEdicao, RsSelAux.Fields("ChvIdentificacao").Value)

                            Do While Not RsSelTipoFichas.EOF
                                TotQtdItens = TotQtdItens + 1
                                RsSelTipoFichas.MoveNext()
                            Loop

                            ' With TipoPeso 1 the form weight is split evenly among its items. For
                            ' example, PesoTotal 100 over 4 items gives 25 per item.
                            TotPesoItem = (RsSelAux.Fields("PesoTotal").Value / TotQtdItens)
                        End If

                        'Pesquisando as competencias
                        SQL = "SELECT DISTINCT AFT.CodCompetencia, AC.Denominacao, AC.Descricao01, AC.Descricao02, AC.Descricao03, AC.Descricao04, AC.Descricao05, AC.Descricao06 "
                        ' Lists the competencies on this form for this person, with their
                        ' descriptions, ordered by competency code.
                        SQL = SQL & " FROM (ADC_FICHA_TAB  AFT "
                        SQL = SQL & " INNER JOIN ADC_COMPETENCIA AC ON ( "
                        SQL = SQL & " AFT.CodCompetencia = AC.CodCompetencia)) "
                        SQL = SQL & " WHERE "
                        SQL = SQL & " AFT.Edicao = ? "
                        SQL = SQL & " AND AFT.ChvIdentificacao = ? "
                        SQL = SQL & " AND AFT.CodAvaliado = " & RsSelGeral.Fields("mteCodPessoa").Value
                        SQL = SQL & " ORDER BY AFT.CodCompetencia ASC "

                        RsSelCompet = fAbreConsulta(SQL, pEdicao, RsSelAux.Fields("ChvIdentificacao").Value)

                        Do While Not RsSelCompet.EOF

                            ' Resets the competency totals before its items are read.
                            TotPesoCompet = 0
                            QtdItensCompet = 0
                            TotNotaFinalCompet = 0
                            TotPercentNotaFinalCompet = 0

                            'Pesquisando os itens da competência
                            SQL = "SELECT DISTINCT ACI.CodItem, ACI.Denominacao, ACI.Descricao01, ACI.Descricao02, ACI.Descricao03, "
                            ' Lists the competency's items together with their configured PesoItem
                            ' from ADC_PARAM_DET.
                            SQL = SQL & " ACI.Descricao04, ACI.Descricao05, ACI.Descricao06, ACI.CodGrupoConceitos, APD.PesoItem "
                            SQL = SQL & " FROM ((ADC_FICHA_TAB  AFT "
                            SQL = SQL & " INNER JOIN ADC_COMPETENCIA_ITEM ACI ON ( "
                            SQL = SQL & " AFT.CodCompetencia = ACI.CodCompetencia "
                            SQL = SQL & " AND AFT.CodItemCompet = ACI.CodItem)) "
                            SQL = SQL & " INNER JOIN ADC_PARAM_DET APD ON ("
                            SQL = SQL & " AFT.Edicao = APD.Edicao"
                            SQL = SQL & " AND AFT.ChvIdentificacao = APD.ChvIdentificacao"
                            SQL = SQL & " AND AFT.CodCompetencia = APD.CodCompetencia"
                            SQL = SQL & " AND AFT.CodItemCompet = APD.CodItemCompet))"
                            SQL = SQL & " WHERE "
                            SQL = SQL & " AFT.Edicao = ? "
                            SQL = SQL & " AND AFT.ChvIdentificacao = ? "
                            SQL = SQL & " AND AFT.CodAvaliado = " & RsSelGeral.Fields("mteCodPessoa").Value
                            SQL = SQL & " AND ACI.CodCompetencia = ? "
                            SQL = SQL & " ORDER BY ACI.CodItem ASC "
                            ' The three ? values bind in order: edition, identification key and
                            ' competency code.
                            RsSelItem = fAbreConsulta(SQL, pEdicao, RsSelAux.Fields("ChvIdentificacao").Value, RsSelCompet.Fields("CodCompetencia").Value)

                            Do While Not RsSelItem.EOF

                                ' With TipoPeso 2 each item uses its own configured weight. With
                                ' TipoPeso 1 the even share computed above is used.
                                If RsSelAux.Fields("TipoPeso").Value = 2 Then TotPesoItem = RsSelItem.Fields("PesoItem").Value

                                ' QtdItensCompet counts this competency's items.
                                QtdItensCompet = QtdItensCompet + 1

                                'Pesquisando as Avaliações das Fichas
                                SQL = " SELECT DISTINCT AFT.TipoAvaliador, AFT.CodAvaliador, AFT.CodConceitoSel, AFT.Nota, AFT.CodConceitoSelConsensual, "
                                ' Lists every evaluator of this item. MEAV finds the evaluator's
                                ' registration through ADC_AVALIADOR.CodPessoa, while MEAV1 treats
                                ' the evaluator code itself as a person code. Both are used for
                                ' the pending-evaluator labels.
                                SQL = SQL & " AFT.NotaConsensual, AFT.CodGPConceitoSel, AFT.CodGPConceitoSelConsensual, AFT.PercentAting, AFT.PercentAtingConsensual,"
                                SQL = SQL & " ACA.Descricao DescricaoConceitoSel, ACA2.Descricao DescricaoConceitoSelConsensual, "
                                SQL = SQL & " AA.NomeAvaliador, MEAV.mteNroMatrExterno, MEAV.mteNomeExtenso, "
                                SQL = SQL & " MEAV1.mteNroMatrExterno mteNroMatrExterno1, MEAV1.mteNomeExtenso mteNomeExtenso1"
                                SQL = SQL & " FROM ((((("
                                SQL = SQL & " ADC_FICHA_TAB AFT"
                                SQL = SQL & " LEFT JOIN ADC_CONCEITO_AVALIACAO ACA ON ("
                                SQL = SQL & " AFT.CodGPConceitoSel = ACA.CodGrupo"
                                SQL = SQL & " AND AFT.CodConceitoSel = ACA.CodConceito))"
                                SQL = SQL & " LEFT JOIN ADC_CONCEITO_AVALIACAO ACA2 ON ("
                                SQL = SQL & " AFT.CodGPConceitoSelConsensual = ACA2.CodGrupo"
                                SQL = SQL & " AND AFT.CodConceitoSelConsensual = ACA2.CodConceito))"
                                SQL = SQL & " LEFT JOIN ADC_AVALIADOR AA ON ("
                                SQL = SQL & " AFT.CodAvaliador = AA.CodAvaliador))"
                                SQL = SQL & " LEFT JOIN MATRICULA_EXTERNA MEAV ON ("
                                SQL = SQL & " AA.CodPessoa = MEAV.mteCodPessoa))"
                                SQL = SQL & " LEFT JOIN MATRICULA_EXTERNA MEAV1 ON ("
                                SQL = SQL & " AFT.CodAvaliador = MEAV1.mteCodPessoa))"
                                SQL = SQL & " WHERE "
                                SQL = SQL & " AFT.Edicao = ? "
                                SQL = SQL & " AND AFT.ChvIdentificacao = ? "
                                SQL = SQL & " AND AFT.CodAvaliado = " & RsSelGeral.Fields("mteCodPessoa").Value
                                SQL = SQL & " AND AFT.CodCompetencia = ? "
                                SQL = SQL & " AND AFT.CodItemCompet = ? "
                                SQL = SQL & " ORDER BY AFT.TipoAvaliador ASC, AFT.CodAvaliador ASC "

                                ' The four ? values are the edition, key, competency and item, in
                                ' the order of the markers.
                                RsSelAvaliadores = fAbreConsulta(SQL, pEdicao, RsSelAux.Fields("ChvIdentificacao").Value, RsSelCompet.Fields("CodCompetencia").Value, RsSelItem.Fields("CodItem").Value)

                                ' Resets the per-item evaluator count and score sums.
                                TotQtdAvaliador = 0
                                TotNotaFinalItem = 0
                                TotPercentNotaFinalItem = 0

                                Do While Not RsSelAvaliadores.EOF

                                    ' Clears the text fields for each evaluator, because uItemAval
                                    ' is reused. An evaluator with no complement rows must not
                                    ' inherit the previous evaluator's texts.
                                    NomeAval = ""
                                    uItemAval.Evidencia01 = ""
                                    uItemAval.Evidencia02 = ""
                                    uItemAval.Evidencia03 = ""
                                    uItemAval.Evidencia04 = ""

                                    uItemAval.Comentario01 = ""
                                    uItemAval.Comentario02 = ""
                                    uItemAval.Comentario03 = ""
                                    uItemAval.Comentario04 = ""

                                    uItemAval.PlanoAcao01 = ""
                                    uItemAval.PlanoAcao02 = ""
                                    uItemAval.PlanoAcao03 = ""
                                    uItemAval.PlanoAcao04 = ""

                                    SQL = "SELECT AFTC.TipoComplemento, AFTC.NroSequencial, AFTC.Conteudo01, AFTC.Conteudo02, AFTC.Conteudo03, AFTC.Conteudo04 FROM ADC_FICHA_TAB_COMPLEM AFTC"
                                    SQL = SQL & " WHERE "
                                    SQL = SQL & " AFTC.Edicao = ? "
                                    SQL = SQL & " AND AFTC.ChvIdentificacao = ? "
                                    SQL = SQL & " AND AFTC.CodAvaliado = " & RsSelGeral.Fields("mteCodPessoa").Value
                                    SQL = SQL & " AND AFTC.CodCompetencia = ? "
                                    SQL = SQL & " AND AFTC.CodItemCompet = ? "
                                    ' The complements are narrowed to this evaluator by code and
                                    ' type, which are written into the SQL text. The other four
                                    ' values are bound to the markers.
                                    SQL = SQL & " AND AFTC.CodAvaliador = " & RsSelAvaliadores.Fields("CodAvaliador").Value
                                    SQL = SQL & " AND AFTC.TipoAvaliador = " & RsSelAvaliadores.Fields("TipoAvaliador").Value
                                    SQL = SQL & " ORDER BY AFTC.TipoComplemento, AFTC.NroSequencial ASC "
                                    RsSelComplem = fAbreConsulta(SQL, pEdicao, RsSelAux.Fields("ChvIdentificacao").Value, RsSelCompet.Fields("CodCompetencia").Value, RsSelItem.Fields("CodItem").Value)

                                    Do While Not RsSelComplem.EOF
                                        ' Complement type 1 fills the evidence fields, 2 the
                                        ' comments and 3 the action plan. Rows come in
                                        ' NroSequencial order, so when a type has several rows the
                                        ' last one's contents remain.
                                        Select Case RsSelComplem.Fields("TipoComplemento").Value
                                            Case 1
                                                ' Prefixing "" turns a DBNull content column into an
                                                ' empty string instead of an error.
                                                uItemAval.Evidencia01 = "" & RsSelComplem.Fields("Conteudo01").Value
                                                uItemAval.Evidencia02 = "" & RsSelComplem.Fields("Conteudo02").Value
                                                uItemAval.Evidencia03 = "" & RsSelComplem.Fields("Conteudo03").Value
                                                uItemAval.Evidencia04 = "" & RsSelComplem.Fields("Conteudo04").Value
                                            Case 2
                                                uItemAval.Comentario01 = "" & RsSelComplem.Fields("Conteudo01").Value
                                                uItemAval.Comentario02 = "" & RsSelComplem.Fields("Conteudo02").Value
                                                uItemAval.Comentario03 = "" & RsSelComplem.Fields("Conteudo03").Value
                                                uItemAval.Comentario04 = "" & RsSelComplem.Fields("Conteudo04").Value
                                            Case 3
                                                uItemAval.PlanoAcao01 = "" & RsSelComplem.Fields("Conteudo01").Value
                                                uItemAval.PlanoAcao02 = "" & RsSelComplem.Fields("Conteudo02").Value
                                                uItemAval.PlanoAcao03 = "" & RsSelComplem.Fields("Conteudo03").Value
                                                uItemAval.PlanoAcao04 = "" & RsSelComplem.Fields("Conteudo04").Value
                                        End Select

                                        RsSelComplem.MoveNext()
                                    Loop

                                    '######################################
                                    '###########  DETALHE ITEM AVAL   #####
                                    '######################################

                                    uItemAval.NroEstacao = CR77LibLogin.HSIS.NroEstacao
                                    uItemAval.Edicao = "" & RsSelGeral.Fields("Edicao").Value
                                    ' ChvAgrup is company;branch;lotação;group;cargo, for example
                                    ' "01;3;A01;G1;045". The same expression is used at all five
                                    ' levels, so the summary rows share one grouping key.
                                    uItemAval.ChvAgrup = "" & RsSelGeral.Fields("EmpCodEmpresa").Value & ";" & RsSelGeral.Fields("FilNroFilial").Value & ";" & RsSelGeral.Fields("lotCodlotacao").Value & ";" & RsSelGeral.Fields("CodGrupo").Value & ";" & RsSelGeral.Fields("CodCargo").Value
                                    ' Prefixing 0 makes a DBNull person, form type or evaluator
                                    ' type come out as 0 instead of raising an error.
                                    uItemAval.CodPessoa = 0 & RsSelGeral.Fields("mteCodPessoa").Value
                                    uItemAval.TipoFicha = 0 & RsSelAux.Fields("TipoFicha").Value
                                    uItemAval.CodCompetencia = "" & RsSelCompet.Fields("CodCompetencia").Value
                                    uItemAval.CodItemCompet = "" & RsSelItem.Fields("CodItem").Value
                                    uItemAval.CodAvaliador = RsSelAvaliadores.Fields("CodAvaliador").Value
                                    uItemAval.TipoAvaliador = 0 & RsSelAvaliadores.Fields("TipoAvaliador").Value
                                    uItemAval.Resposta = ""
                                    uItemAval.RespostaCons = ""
                                    ' The answer text appears only on forms that use concept
                                    ' groups. It is written as "code - description" for a code of
                                    ' 0 or more; a negative code leaves it blank.
                                    If RsSelAux.Fields("UsaGrupoConceitos").Value = 1 Then
                                        If RsSelAvaliadores.Fields("CodConceitoSel").Value >= 0 Then
                                            uItemAval.Resposta = "" & RsSelAvaliadores.Fields("CodConceitoSel").Value & " - " & RsSelAvaliadores.Fields("DescricaoConceitoSel").Value
                                        End If
                                        If RsSelAvaliadores.Fields("CodConceitoSelConsensual").Value >= 0 Then
                                            uItemAval.RespostaCons = "" & RsSelAvaliadores.Fields("CodConceitoSelConsensual").Value & " - " & RsSelAvaliadores.Fields("DescricaoConceitoSelConsensual").Value
                                        End If
                                    Else
                                        uItemAval.Resposta = ""
                                        uItemAval.RespostaCons = ""
                                    End If

                                    'Montagem Tags com  Nome dos Avaliadores 
                                    If RsSelAvaliadores.Fields("Nota").Value = -1 Then
                                        ' A label is built only when the grade is still -1. The
                                        ' self-evaluation marker comes first, then the evaluator's
                                        ' registration, then the name in ADC_AVALIADOR, and
                                        ' finally the registration found by using the evaluator
                                        ' code as a person code.
                                        If RsSelAvaliadores.Fields("CodAvaliador").Value = 0 And RsSelAvaliadores.Fields("TipoAvaliador").Value = 0 Then
                                            NomeAval = "Autoavaliação;"
                                        ElseIf Not IsDBNull(RsSelAvaliadores.Fields("mteNroMatrExterno").Value) Then
                                            NomeAval = "Matr.: " & RsSelAvaliadores.Fields("mteNroMatrExterno").Value & " - " & RsSelAvaliadores.Fields("mteNomeExtenso").Value & ";"
                                        ElseIf Trim("" & RsSelAvaliadores.Fields("NomeAvaliador").Value) <> "" Then
                                            NomeAval = "Cód.: " & RsSelAvaliadores.Fields("CodAvaliador").Value & " - " & RsSelAvaliadores.Fields("NomeAvaliador").Value & ";"
                                        ElseIf Not IsDBNull(RsSelAvaliadores.Fields("mteNroMatrExterno1").Value) Then
                                            NomeAval = "Matr.: " & RsSelAvaliadores.Fields("mteNroMatrExterno1").Value & " - " & RsSelAvaliadores.Fields("mteNomeExtenso1").Value & ";"
                                        End If
                                    End If

                                    'Case 41 = 'Consensual
                                    If RsSelAux.Fields("UsaConsensual").Value = 1 And RsSelAvaliadores.Fields("TipoAvaliador").Value = 41 And RsSelAvaliadores.Fields("NotaConsensual").Value = -1 Then
                                        If RsSelAvaliadores.Fields("CodAvaliador").Value = 0 And RsSelAvaliadores.Fields("TipoAvaliador").Value = 0 Then
                                            NomeAval = "Autoavaliação;"
                                        ElseIf Not IsDBNull(RsSelAvaliadores.Fields("mteNroMatrExterno").Value) Then
                                            NomeAval = "Matr.: " & RsSelAvaliadores.Fields("mteNroMatrExterno").Value & " - " & RsSelAvaliadores.Fields("mteNomeExtenso").Value & ";"
                                        ElseIf Trim("" & RsSelAvaliadores.Fields("NomeAvaliador").Value) <> "" Then
                                            NomeAval = "Cód.: " & RsSelAvaliadores.Fields("CodAvaliador").Value & " - " & RsSelAvaliadores.Fields("NomeAvaliador").Value & ";"
                                        ElseIf Not IsDBNull(RsSelAvaliadores.Fields("mteNroMatrExterno1").Value) Then
                                            NomeAval = "Matr.: " & RsSelAvaliadores.Fields("mteNroMatrExterno1").Value & " - " & RsSelAvaliadores.Fields("mteNomeExtenso1").Value & ";"
                                        End If
                                    End If

                                    If Trim(NomeAval) <> "" Then
                                        ' NomeMeta gathers each pending evaluator once across all
                                        ' items of the form, as "- label;" lines. The InStr check
                                        ' stops a repeat when the same evaluator is pending on
                                        ' several items.
                                        If InStr(NomeMeta, NomeAval) <= 0 Then NomeMeta = NomeMeta & "- " & NomeAval & vbCrLf
                                    End If

                                    ' An evaluator's score is the item weight times the grade over
                                    ' 100. For example, weight 25 and grade 80 give 20, while a
                                    ' pending -1 gives -0.25, which is clamped to 0.
                                    uItemAval.NotaAvaliador = (TotPesoItem * RsSelAvaliadores.Fields("Nota").Value) / 100
                                    If uItemAval.NotaAvaliador < 0 Then uItemAval.NotaAvaliador = 0

                                    uItemAval.NotaAvaliadorCons = (TotPesoItem * RsSelAvaliadores.Fields("NotaConsensual").Value) / 100
                                    If uItemAval.NotaAvaliadorCons < 0 Then uItemAval.NotaAvaliadorCons = 0

                                    uItemAval.NotaPercentAvaliador = (TotPesoItem * RsSelAvaliadores.Fields("PercentAting").Value) / 100
                                    If uItemAval.NotaPercentAvaliador < 0 Then uItemAval.NotaPercentAvaliador = 0

                                    uItemAval.NotaPercentAvaliadorCons = (TotPesoItem * RsSelAvaliadores.Fields("PercentAtingConsensual").Value) / 100
                                    If uItemAval.NotaPercentAvaliadorCons < 0 Then uItemAval.NotaPercentAvaliadorCons = 0

                                    ' Every evaluator row is counted, pending ones included, so
                                    ' pending grades enlarge the divisor of the average below.
                                    TotQtdAvaliador = TotQtdAvaliador + 1

                                    'Se for consensual não precisa tirar média
                                    If RsSelAux.Fields("UsaConsensual").Value = 1 Then
                                        ' On consensual forms the item score is set, not added,
                                        ' from each row whose consensual grade is not pending, so
                                        ' the last such row decides it. On other forms every
                                        ' non-pending grade is added to the sum.
                                        If RsSelAvaliadores.Fields("NotaConsensual").Value > -1 Then
                                            TotNotaFinalItem = (TotPesoItem * RsSelAvaliadores.Fields("NotaConsensual").Value) / 100
                                            TotPercentNotaFinalItem = (TotPesoItem * RsSelAvaliadores.Fields("PercentAtingConsensual").Value) / 100
                                        End If
                                    ElseIf RsSelAvaliadores.Fields("Nota").Value > -1 Then
                                        TotNotaFinalItem = TotNotaFinalItem + ((TotPesoItem * RsSelAvaliadores.Fields("Nota").Value) / 100)
                                        TotPercentNotaFinalItem = TotPercentNotaFinalItem + ((TotPesoItem * RsSelAvaliadores.Fields("PercentAting").Value) / 100)
                                    End If

                                    'end nota item
                                    If Not gravaDetalheItemAval(uItemAval) Then
                                        ' A failed write abandons the rest of the run, and the
                                        ' method returns False.
                                        GoTo fGeraCabecRelats_Saida
                                    End If

                                    RsSelAvaliadores.MoveNext()

                                Loop

                                'Usado no calculo de Média de Nota dos Avaliadores
                                If RsSelAux.Fields("UsaConsensual").Value = 0 Then
                                    ' Non-consensual forms average over every evaluator row. For
                                    ' example, 20 and 16 give 18, while 20 plus one pending row
                                    ' gives 20 / 2 = 10.
                                    TotNotaFinalItem = (TotNotaFinalItem / TotQtdAvaliador)
                                    TotPercentNotaFinalItem = (TotPercentNotaFinalItem / TotQtdAvaliador)
                                End If

                                ' The item's final and percentage scores are added into the
                                ' competency totals.
                                TotNotaFinalCompet = TotNotaFinalCompet + TotNotaFinalItem
                                TotPercentNotaFinalCompet = TotPercentNotaFinalCompet + TotPercentNotaFinalItem

                                '######################################
                                '###########  DETALHE ITEM     ########
                                '######################################

                                uDetalheItem.NroEstacao = CR77LibLogin.HSIS.NroEstacao
                                uDetalheItem.Edicao = "" & RsSelGeral.Fields("Edicao").Value
                                uDetalheItem.ChvAgrup = "" & RsSelGeral.Fields("EmpCodEmpresa").Value & ";" & RsSelGeral.Fields("FilNroFilial").Value & ";" & RsSelGeral.Fields("lotCodlotacao").Value & ";" & RsSelGeral.Fields("CodGrupo").Value & ";" & RsSelGeral.Fields("CodCargo").Value
                                uDetalheItem.CodPessoa = 0 & RsSelGeral.Fields("mteCodPessoa").Value
                                uDetalheItem.TipoFicha = 0 & RsSelAux.Fields("TipoFicha").Value
                                uDetalheItem.CodCompetencia = "" & RsSelCompet.Fields("CodCompetencia").Value
                                uDetalheItem.CodItemCompet = "" & RsSelItem.Fields("CodItem").Value
                                uDetalheItem.DenominacaoItemCompet = "" & RsSelItem.Fields("Denominacao").Value
                                uDetalheItem.Descricao01 = "" & RsSelItem.Fields("Descricao01").Value
                                uDetalheItem.Descricao02 = "" & RsSelItem.Fields("Descricao02").Value
                                uDetalheItem.Descricao03 = "" & RsSelItem.Fields("Descricao03").Value
                                uDetalheItem.Descricao04 = "" & RsSelItem.Fields("Descricao04").Value
                                uDetalheItem.Descricao05 = "" & RsSelItem.Fields("Descricao05").Value
                                uDetalheItem.Descricao06 = "" & RsSelItem.Fields("Descricao06").Value
                                ' The weight used for this item is stored on its row and added to
                                ' the competency's total weight.
                                uDetalheItem.PesoItem = TotPesoItem
                                TotPesoCompet = TotPesoCompet + TotPesoItem
                                uDetalheItem.NotaFinalItem = TotNotaFinalItem
                                uDetalheItem.NotaPercentFinalItem = TotPercentNotaFinalItem

                                ' Writes the item-level summary row after all of its evaluator
                                ' rows.
                                If Not gravaDetalheItem(uDetalheItem) Then
                                    GoTo fGeraCabecRelats_Saida
                                End If

                                RsSelItem.MoveNext()

                            Loop

                            '######################################
                            '###########  DETALHE COMPET   ########
                            '######################################

                            uDetalheCompet.NroEstacao = CR77LibLogin.HSIS.NroEstacao
                            uDetalheCompet.Edicao = "" & RsSelGeral.Fields("Edicao").Value
                            uDetalheCompet.ChvAgrup = "" & RsSelGeral.Fields("EmpCodEmpresa").Value & ";" & RsSelGeral.Fields("FilNroFilial").Value & ";" & RsSelGeral.Fields("lotCodlotacao").Value & ";" & RsSelGeral.Fields("CodGrupo").Value & ";" & RsSelGeral.Fields("CodCargo").Value
                            uDetalheCompet.CodPessoa = 0 & RsSelGeral.Fields("mteCodPessoa").Value
                            uDetalheCompet.TipoFicha = 0 & RsSelAux.Fields("TipoFicha").Value
                            uDetalheCompet.CodCompetencia = "" & RsSelCompet.Fields("CodCompetencia").Value
                            uDetalheCompet.DenominacaoCompetencia = "" & RsSelCompet.Fields("Denominacao").Value
                            uDetalheCompet.Descricao01 = "" & RsSelCompet.Fields("Descricao01").Value
                            uDetalheCompet.Descricao02 = "" & RsSelCompet.Fields("Descricao02").Value
                            uDetalheCompet.Descricao03 = "" & RsSelCompet.Fields("Descricao03").Value
                            uDetalheCompet.Descricao04 = "" & RsSelCompet.Fields("Descricao04").Value
                            uDetalheCompet.Descricao05 = "" & RsSelCompet.Fields("Descricao05").Value
                            uDetalheCompet.Descricao06 = "" & RsSelCompet.Fields("Descricao06").Value
                            ' The competency weight is the sum of its items' weights. For example,
                            ' three items of 25 give 75.
                            uDetalheCompet.PesoCompetencia = TotPesoCompet

                            If RsSelAux.Fields("UsaConsensual").Value = 0 Then
                                TotNotaFinalCompet = TotNotaFinalCompet
                                TotPercentNotaFinalCompet = TotPercentNotaFinalCompet
                            End If
                            uDetalheCompet.NotaFinalCompet = TotNotaFinalCompet
                            uDetalheCompet.NotaPercentFinalCompet = TotPercentNotaFinalCompet

                            ' The competency scores are added into the form's totals, which give
                            ' the form score and its trend band.
                            NotaEdicao = NotaEdicao + TotNotaFinalCompet
                            NotaPercentEdicao = NotaPercentEdicao + TotPercentNotaFinalCompet

                            ' Writes the competency-level summary row after all of its items.
                            If Not gravaDetalhe(uDetalheCompet) Then
                                GoTo fGeraCabecRelats_Saida
                            End If

                            RsSelCompet.MoveNext()

                        Loop
                        '######################################
                        '###########  SUB_HEADER   ############
                        '######################################

                        uDetalheFicha.RecomendacaoFinal01 = ""
                        ' Blanked because uDetalheFicha is reused for every form, and they are
                        ' reassigned below only when a trend band matches.
                        uDetalheFicha.RecomendacaoFinal02 = ""
                        uDetalheFicha.RecomendacaoFinal03 = ""
                        uDetalheFicha.RecomendacaoFinal04 = ""
                        uDetalheFicha.RecomendacaoFinal05 = ""
                        uDetalheFicha.RecomendacaoFinal06 = ""
                        uDetalheFicha.Observacao = ""

                        uDetalheFicha.NroEstacao = CR77LibLogin.HSIS.NroEstacao
                        uDetalheFicha.Edicao = "" & RsSelGeral.Fields("Edicao").Value
                        uDetalheFicha.ChvAgrup = "" & RsSelGeral.Fields("EmpCodEmpresa").Value & ";" & RsSelGeral.Fields("FilNroFilial").Value & ";" & RsSelGeral.Fields("lotCodlotacao").Value & ";" & RsSelGeral.Fields("CodGrupo").Value & ";" & RsSelGeral.Fields("CodCargo").Value
                        uDetalheFicha.CodPessoa = 0 & RsSelGeral.Fields("mteCodPessoa").Value
                        uDetalheFicha.TipoFicha = 0 & RsSelAux.Fields("TipoFicha").Value
                        uDetalheFicha.NroEixo = 0 & RsSelAux.Fields("NroEixo").Value
                        ' The form weight comes straight from the tipo-ficha row, and NotaFinal is
                        ' the sum of the form's competency scores.
                        uDetalheFicha.PesoFicha = RsSelAux.Fields("PesoTotal").Value
                        uDetalheFicha.NotaFinal = NotaEdicao
                        ' Form scores are added into the person's axis totals for the quadrant.
                        ' NroEixo 1 goes to X, and any other value, 0 included, goes to Y.
                        If RsSelAux.Fields("NroEixo").Value = 1 Then
                            TotalEdicaoEixoX = TotalEdicaoEixoX + NotaEdicao
                        Else
                            TotalEdicaoEixoY = TotalEdicaoEixoY + NotaEdicao
                        End If

                        ' The observation lists the pending evaluators under a heading and is cut
                        ' to 250 characters.
                        If Trim(NomeMeta) <> "" Then uDetalheFicha.Observacao = Strings.Left("Avaliadores pendentes: " & vbCrLf & NomeMeta, 250)

                        'Montando o Detalhe da Ficha
                        uDetalheFicha.TendenciaFinal = ""
                        uDetalheFicha.RecomendacaoFinal01 = ""
                        uDetalheFicha.RecomendacaoFinal02 = ""
                        uDetalheFicha.RecomendacaoFinal03 = ""
                        uDetalheFicha.RecomendacaoFinal04 = ""
                        uDetalheFicha.RecomendacaoFinal05 = ""
                        uDetalheFicha.RecomendacaoFinal06 = ""
                        ' MediaFichas is the width of one trend band: the form weight divided by
                        ' the number of trends in its group. For example, weight 100 with 4 trends
                        ' gives bands of 25.
                        SQL = "SELECT Count(*) as TotReg FROM ADC_TENDENCIA_AVALIACAO WHERE CodGrupo = " & RsSelAux.Fields("CodGrupoTendencias").Value
                        RsSelTipoFichas = CR77LibLogin.HSIS.BDConexao.Execute(SQL, , 0)
                        MediaFichas = 0
                        If Not RsSelTipoFichas.EOF Then
                            MediaFichas = (RsSelAux.Fields("PesoTotal").Value / RsSelTipoFichas.Fields("TotReg").Value)
                        End If
                        SQL = "SELECT ATA.Codigo, ATA.Descricao, ATA.Recomendacao01, ATA.Recomendacao02, "
                        SQL = SQL & " ATA.Recomendacao03 , ATA.Recomendacao04, ATA.Recomendacao05, ATA.Recomendacao06 "
                        SQL = SQL & " FROM (ADC_GRUPO_TENDENCIA_AVALIACAO AGTA "
                        SQL = SQL & " INNER JOIN ADC_TENDENCIA_AVALIACAO ATA ON ( "
                        SQL = SQL & " AGTA.Codigo = ATA.CodGrupo)) "
                        SQL = SQL & " WHERE AGTA.Codigo = " & RsSelAux.Fields("CodGrupoTendencias").Value
                        SQL = SQL & " ORDER BY ATA.Codigo ASC "

                        RsSelTipoFichas = CR77LibLogin.HSIS.BDConexao.Execute(SQL, , 0)
                        ContTend = 0

                        Do While Not RsSelTipoFichas.EOF

                            ContTend = ContTend + 1

                            ' Trends are tried in code order, and the first k with score ≤ k ×
                            ' band width is taken. With band 25, a score of 60 stops at the third
                            ' trend. A score above every band leaves the trend blank.
                            If NotaEdicao <= (ContTend * MediaFichas) Then
                                uDetalheFicha.TendenciaFinal = RsSelTipoFichas.Fields("Codigo").Value & " - " & RsSelTipoFichas.Fields("Descricao").Value
                                uDetalheFicha.RecomendacaoFinal01 = "" & RsSelTipoFichas.Fields("Recomendacao01").Value
                                uDetalheFicha.RecomendacaoFinal02 = "" & RsSelTipoFichas.Fields("Recomendacao02").Value
                                uDetalheFicha.RecomendacaoFinal03 = "" & RsSelTipoFichas.Fields("Recomendacao03").Value
                                uDetalheFicha.RecomendacaoFinal04 = "" & RsSelTipoFichas.Fields("Recomendacao04").Value
                                uDetalheFicha.RecomendacaoFinal05 = "" & RsSelTipoFichas.Fields("Recomendacao05").Value
                                uDetalheFicha.RecomendacaoFinal06 = "" & RsSelTipoFichas.Fields("Recomendacao06").Value
                                Exit Do
                            End If

                            RsSelTipoFichas.MoveNext()
                        Loop

                        ' Status 0 and the form's tabulation dates complete the sub-header row.
                        uDetalheFicha.StatusFicha = 0
                        uDetalheFicha.DataInicioTabulacao = RsSelAux.Fields("DataIniTabulacao").Value
                        uDetalheFicha.DataFimTabulacao = RsSelAux.Fields("DataFimTabulacao").Value

                        ' Writes the form's sub-header row after all of its competencies.
                        If Not gravaSubHeader(uDetalheFicha) Then
                            GoTo fGeraCabecRelats_Saida
                        End If

                        RsSelAux.MoveNext()

                    Loop

                    ' A person gets a header row only when at least one form was written for them.
                    If TotQtdFichas > 0 Then
                        '######################################
                        '###########  HEADER   ###############
                        '######################################

                        uHeader.NroEstacao = CR77LibLogin.HSIS.NroEstacao
                        uHeader.Edicao = "" & RsSelGeral.Fields("Edicao").Value
                        uHeader.ChvAgrup = "" & RsSelGeral.Fields("EmpCodEmpresa").Value & ";" & RsSelGeral.Fields("FilNroFilial").Value & ";" & RsSelGeral.Fields("lotCodlotacao").Value & ";" & RsSelGeral.Fields("CodGrupo").Value & ";" & RsSelGeral.Fields("CodCargo").Value
                        uHeader.CodPessoa = 0 & RsSelGeral.Fields("mteCodPessoa").Value
                        ' Scope, form count, edition name and the finalized flag come from the
                        ' person's grouping row. PesoEdicao is stored as 0.
                        uHeader.Abrangencia = RsSelGeral.Fields("Abrangencia").Value
                        uHeader.QtdTipoFichas = TotQtdFichas
                        uHeader.NomeEdicao = "" & RsSelGeral.Fields("NomeAvaliacao").Value
                        uHeader.PesoEdicao = 0

                        uHeader.TendenciaFinal = ""
                        uHeader.RecomendacaoFinal01 = ""
                        uHeader.RecomendacaoFinal02 = ""
                        uHeader.RecomendacaoFinal03 = ""
                        uHeader.RecomendacaoFinal04 = ""
                        uHeader.RecomendacaoFinal05 = ""
                        uHeader.RecomendacaoFinal06 = ""

                        'Montando o Detalhe do HEADER
                        If TotQtdFichas > 1 And pRelatGrafico = 1 Then
                            SQL = "SELECT Count(*) as TotReg FROM ADC_TENDENCIA_AVALIACAO WHERE CodGrupo = " & RsSelGeral.Fields("CodGrupoTendencias").Value
                            RsSelTipoFichas = CR77LibLogin.HSIS.BDConexao.Execute(SQL, , 0)
                            MediaFichas = 0
                            If Not RsSelTipoFichas.EOF Then
                                MediaFichas = (RsSelGeral.Fields("PesoTotal").Value / RsSelTipoFichas.Fields("TotReg").Value)
                                ' TotAvalTipoFicha is the number of trends in the edition's group.
                                ' Its square root is the grid side, so 9 trends give a 3×3 grid
                                ' and 16 give a 4×4 grid.
                                TotAvalTipoFicha = RsSelTipoFichas.Fields("TotReg").Value
                            End If

                            RaizTend = System.Math.Sqrt(TotAvalTipoFicha)
                            PesoEdicao = RsSelGeral.Fields("PesoTotal").Value

                            'Pega a metrica da Matriz de Quadrantes cadastrada no Grupo de Tendencias
                            If UsaConsensual AndAlso CR77Lib.IsDBNullToDouble(RsSelGeral.Fields("MetricaQ1").Value) > 0 Then
                                MetricaQ1 = CR77Lib.IsDBNullToDouble(RsSelGeral.Fields("MetricaQ1").Value)
                                MetricaQ2 = CR77Lib.IsDBNullToDouble(RsSelGeral.Fields("MetricaQ2").Value)
                                MetricaQ3 = CR77Lib.IsDBNullToDouble(RsSelGeral.Fields("MetricaQ3").Value)
                                MetricaQ4 = CR77Lib.IsDBNullToDouble(RsSelGeral.Fields("MetricaQ4").Value)
                                Ret = 0
                                QuadranteX = 0
                                For i = 1 To RaizTend
                                    Select Case i
                                        Case 1
                                            If TotalEdicaoEixoX > MetricaQ1 And i <> RaizTend Then QuadranteX = i
                                            If TotalEdicaoEixoY > MetricaQ1 And i <> RaizTend Then Ret = i
                                        Case 2
                                            If TotalEdicaoEixoX > MetricaQ2 And i <> RaizTend Then QuadranteX = i
                                            If TotalEdicaoEixoY > MetricaQ2 And i <> RaizTend Then Ret = i
                                        Case 3
                                            If TotalEdicaoEixoX > MetricaQ3 And i <> RaizTend Then QuadranteX = i
                                            If TotalEdicaoEixoY > MetricaQ3 And i <> RaizTend Then Ret = i
                                        Case 4
                                            If TotalEdicaoEixoX > MetricaQ4 And i <> RaizTend Then QuadranteX = i
                                            If TotalEdicaoEixoY > MetricaQ4 And i <> RaizTend Then Ret = i
                                    End Select
                                Next i
                                QuadranteX = QuadranteX + 1
                                Ret = Ret + 1
                            Else
                                'Calcula a Metrica Simples normal
                                Ret = 0
                                QuadranteX = 0
                                ' Without stored metrics the axis range is cut into equal cells.
                                ' Weight 100 on a 3×3 grid gives cells of 33.33. X = 50 passes
                                ' only i = 1, so it becomes 2, and Y = 80 passes i = 2, so it
                                ' becomes 3.
                                FatorEscala = PesoEdicao / RaizTend
                                For i = 1 To RaizTend
                                    If TotalEdicaoEixoX > (i * FatorEscala) And i <> RaizTend Then QuadranteX = i
                                Next i
                                QuadranteX = QuadranteX + 1

                                For i = 1 To RaizTend
                                    If TotalEdicaoEixoY > (i * FatorEscala) And i <> RaizTend Then Ret = i
                                Next i
                                Ret = Ret + 1
                            End If

                            ' This is a substring test on the person's X-axis list, so any
                            ' form-type code containing the digit 2 (e.g. "12,") takes this
                            ' branch. The cell code is Ret + (QuadranteX - 1) * n; the other
                            ' branch swaps the roles of the two axes.
                            If pTiposFichasEixoX.IndexOf("2") > -1 Then

                                ' For example, with a grid side of 3, QuadranteX 2 and Ret 3 give
                                ' 3 + 3 = 6. Only indexes 1 to 4 are handled.
                                Select Case QuadranteX
                                    Case 1
                                        CodTendenciaFinalEixos = Ret
                                    Case 2
                                        CodTendenciaFinalEixos = (Ret + RaizTend)
                                    Case 3
                                        CodTendenciaFinalEixos = (Ret + (2 * RaizTend))
                                    Case 4
                                        CodTendenciaFinalEixos = (Ret + (3 * RaizTend))
                                End Select

                            Else

                                ' Here Ret picks the row and QuadranteX the offset. For example,
                                ' with a grid side of 3, Ret 3 and QuadranteX 2 give 2 + 2 × 3 =
                                ' 8.
                                Select Case Ret
                                    Case 1
                                        CodTendenciaFinalEixos = QuadranteX
                                    Case 2
                                        CodTendenciaFinalEixos = (QuadranteX + RaizTend)
                                    Case 3
                                        CodTendenciaFinalEixos = (QuadranteX + (2 * RaizTend))
                                    Case 4
                                        CodTendenciaFinalEixos = (QuadranteX + (3 * RaizTend))
                                End Select

                            End If

                            SQL = "SELECT ATA.Codigo, ATA.Descricao, ATA.Recomendacao01, ATA.Recomendacao02, "
                            SQL = SQL & " ATA.Recomendacao03 , ATA.Recomendacao04, ATA.Recomendacao05, ATA.Recomendacao06 "
                            SQL = SQL & " FROM (ADC_GRUPO_TENDENCIA_AVALIACAO AGTA "
                            SQL = SQL & " INNER JOIN ADC_TENDENCIA_AVALIACAO ATA ON ( "
                            SQL = SQL & " AGTA.Codigo = ATA.CodGrupo)) "
                            SQL = SQL & " WHERE AGTA.Codigo = " & RsSelGeral.Fields("CodGrupoTendencias").Value
                            ' Looks up the computed code in the edition's trend group. When no
                            ' trend has that code, the header trend and recommendations stay
                            ' blank.
                            SQL = SQL & " AND ATA.Codigo = " & CodTendenciaFinalEixos
                            SQL = SQL & " ORDER BY ATA.Codigo ASC "

                            RsSelTipoFichas = CR77LibLogin.HSIS.BDConexao.Execute(SQL, , 0)

                            If Not RsSelTipoFichas.EOF Then

                                uHeader.TendenciaFinal = RsSelTipoFichas.Fields("Codigo").Value & " - " & RsSelTipoFichas.Fields("Descricao").Value
                                uHeader.RecomendacaoFinal01 = "" & RsSelTipoFichas.Fields("Recomendacao01").Value
                                uHeader.RecomendacaoFinal02 = "" & RsSelTipoFichas.Fields("Recomendacao02").Value
                                uHeader.RecomendacaoFinal03 = "" & RsSelTipoFichas.Fields("Recomendacao03").Value
                                uHeader.RecomendacaoFinal04 = "" & RsSelTipoFichas.Fields("Recomendacao04").Value
                                uHeader.RecomendacaoFinal05 = "" & RsSelTipoFichas.Fields("Recomendacao05").Value
                                uHeader.RecomendacaoFinal06 = "" & RsSelTipoFichas.Fields("Recomendacao06").Value

                            End If

                        End If

                        uHeader.StatusAvaliacao = 0
                        uHeader.Observacao = ""
                        ' The header takes the edition's finalized flag from the grouping row.
                        uHeader.Finalizada = RsSelGeral.Fields("Finalizada").Value

                        ' Writes the header row last, after all of the person's forms. Reaching
                        ' this point marks that the run produced a report.
                        If Not gravaHeader(uHeader) Then
                            GoTo fGeraCabecRelats_Saida
                        End If

                        '#######################################
                        'end header
                        ExisteRegistro = True
                    End If 'IF totalqtd
                End If

            End If

            ' Moves to the next person. People skipped by graph mode or pending filters still
            ' advance the progress counter.
            RsSelGeral.MoveNext()

        Loop

        ' The result is True only when at least one header was written; otherwise it stays at its
        ' default of False.
        If Not ExisteRegistro Then
        Else
            fGeraResumoRelats = True
        End If

' Common exit, reached after normal completion, validation failures, write failures and the error
' handler. It resets the progress window and closes every recordset that was opened.
fGeraCabecRelats_Saida:
        CR77Lib.CR_sResetProgresso()
        If RsSelGeral IsNot Nothing Then RsSelGeral.Close()
        If RsSelAux IsNot Nothing Then RsSelAux.Close()
        If RsSelCompet IsNot Nothing Then RsSelCompet.Close()
        If RsSelItem IsNot Nothing Then RsSelItem.Close()
        If RsSelAvaliadores IsNot Nothing Then RsSelAvaliadores.Close()
        If RsSelComplem IsNot Nothing Then RsSelComplem.Close()
        If RsSelTipoFichas IsNot Nothing Then RsSelTipoFichas.Close()

        RsSelGeral = Nothing
        RsSelAux = Nothing
        RsSelCompet = Nothing
        RsSelItem = Nothing
        RsSelAvaliadores = Nothing
        RsSelComplem = Nothing
        RsSelTipoFichas = Nothing
        Exit Function

L3:
        ' The shared error handler decides what to do. A return of 5 resumes at the statement
        ' after the one that failed, and any other value goes to the common exit.
        Ret = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "fGeraResumoRelats")
        If Ret = 5 Then
            Resume Next
        End If
        Resume fGeraCabecRelats_Saida
        Resume
        Exit Function
    End Function

    ''' <summary>
    ''' Runs pSQL on the shared connection as a text command. Each extra value is bound, in order,
    ''' to the next ? marker as a varchar input parameter, so callers must pass the values in the
    ''' order the markers appear. Returns the recordset that Execute produces.
    ''' </summary>
    Private Function fAbreConsulta(ByVal pSQL As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
        Dim Cmd As New ADODB.Command
        Dim Valor As String
        Cmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
        Cmd.CommandText = pSQL
        Cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each Item As Object In pValores
            ' Concatenating with "" turns each value, DBNull included, into text. For example, a
            ' numeric code 7 is sent as "7".
            Valor = "" & Item
            ' The parameter size is the text length but at least 1, so an empty value still gets a
            ' positive size.
            Cmd.Parameters.Append(Cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, System.Math.Max(1, Valor.Length), Valor))
        Next
        Return Cmd.Execute()
    End Function


End Class
