' Handles the toolbar commands of an evaluation-sheet detail screen: add, edit, save, delete,
' cancel, print and close. INCLUI and EDITA prepare the second tab, either from the screen's
' selection filters or from the sheet already held in oFD, and load the sheet type's parameters
' into oSP. SALVA checks the type's date windows, finalization and weights. It then builds one
' o77ParamDet per selected job, or a single one, each with a '#'-separated identification key, and
' hands it to fSalva. fSalva writes the header row, the question rows from TWQuestionario and the
' evaluators. The commands share fModo (1 for adding, 0 for editing), oFD, oSP, mCodPessoas,
' mNodesExcluir and bApenasFinalizou, so SALVA depends on INCLUI or EDITA having run first.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6VariantMethods
Partial Class f77CadFichaDetalhe

    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Dispatches on the pressed button's Key; unknown keys fall through and do nothing. Ambiente
    ''' collects the sheet's identification key while SALVA builds oFD.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim Ambiente As String = ""
        Select Case Button.Key
            Case "INCLUI"

                ' Add mode. SALVA builds a fresh oFD and checks for duplicates only when fModo is
                ' 1; fSalva deletes removed questions and old rows only when it is 0.
                fModo = 1

                ' Drops question removals left over from an earlier edit so that this new sheet
                ' never applies them.
                mNodesExcluir.Clear()

                fraFiltro.Enabled = True

                ' The selection combos treat index 0 as "nothing chosen", so adding needs a real
                ' edition and a real evaluation type.
                If cbSelEdicao.ListIndex = 0 Then
                    MsgBox6("Selecione uma Edição para incluir!", MsgBoxStyle.Critical, "Aviso")
                    cbSelEdicao.SetFocus()
                    Exit Sub
                End If

                If cbSelTipoAvaliacao.ListIndex = 0 Then
                    MsgBox6("Selecione um Tipo de Avaliação para incluir!", MsgBoxStyle.Critical, "Aviso")
                    cbSelTipoAvaliacao.SetFocus()
                    Exit Sub
                End If

                sLimpaCampos()

                Dim i As Short

                ' An empty data-entry type combo means the chosen edition has no sheet types to
                ' copy from.
                If cbTipoAvaliacao.ListCount = 0 Then
                    MsgBox6("Nenhum Tipo de Ficha cadastrado para esta Edição!", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If

                ' Shows the total weight of whatever oSP is currently loaded; it is shown again
                ' after BuscaFicha below, using the chosen type.
                lblPesoTotal.Caption = Format6(oSP.PesoTotal, "#,##0.00")

                Dim codigo As String = ""
                ' Combo entries have the form "code - description". The code is the trimmed text
                ' before the first '-'; for example, with "12 - Desempenho" InStr gives 4, Left
                ' takes "12 " and Trim leaves "12".
                If cbSelTipoAvaliacao.ListIndex > 0 Then
                    codigo = Trim(VB.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), VB.InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1))
                Else
                    codigo = ""
                End If

                ' Selects the data-entry type whose code matches the chosen one; if several
                ' entries match, the last one wins.
                For i = 0 To cbTipoAvaliacao.ListCount - 1
                    If Trim(VB.Left(cbTipoAvaliacao.List(i), VB.InStr(cbTipoAvaliacao.List(i), "-") - 1)) = codigo.Trim Then
                        cbTipoAvaliacao.ListIndex = i
                    End If
                Next i

                ' The information frame stays visible only when the entry at index 1 is the one
                ' selected.
                fraInformacao.Visible = True
                If cbTipoAvaliacao.ListIndex <> 1 Then fraInformacao.Visible = False

                ' Pre-fills the data-entry filters from the screen's selection filters. For scopes
                ' 2, 3, 5 and 7, cbSelFilial has one more leading entry than cbFilial, hence the -1.
                ' If nothing was chosen (-1), the first branch is used. cbSelFiltro2 shares its
                ' index with the target combo, and is copied only when a real entry (above 0) is
                ' selected.
                Select Case oFP.Abrangencia

                    Case 2
                        cbFilial.ListIndex = cbSelFilial.ListIndex - 1
                        If cbFilial.ListIndex = -1 Then cbFilial.ListIndex = 0

                    Case 3
                        cbFilial.ListIndex = cbSelFilial.ListIndex - 1
                        If cbFilial.ListIndex = -1 Then cbFilial.ListIndex = 0
                        If cbSelFiltro2.ListIndex > 0 Then cbLotacao.ListIndex = cbSelFiltro2.ListIndex

                    Case 4
                        If cbSelFiltro2.ListIndex > 0 Then cbGrupoAtividades.ListIndex = cbSelFiltro2.ListIndex

                    Case 5
                        cbFilial.ListIndex = cbSelFilial.ListIndex - 1
                        If cbFilial.ListIndex = -1 Then cbFilial.ListIndex = 0
                        If cbSelFiltro2.ListIndex > 0 Then cbGrupoAtividades.ListIndex = cbSelFiltro2.ListIndex

                    Case 6
                        If cbSelFiltro2.ListIndex > 0 Then cbCargo.ListIndex = cbSelFiltro2.ListIndex

                    Case 7
                        cbFilial.ListIndex = cbSelFilial.ListIndex - 1
                        If cbFilial.ListIndex = -1 Then cbFilial.ListIndex = 0
                        If cbSelFiltro2.ListIndex > 0 Then cbCargo.ListIndex = cbSelFiltro2.ListIndex
                End Select

                ' The same toolbar pattern that EDITA uses for an edition that is not finalized.
                CRTBAR1.CR_SetBarra("2221101")

                ' Enables the detail tab and switches to it, where the new sheet is filled in.
                SSTab1.TabEnabled(1) = True
                SSTab1.Tab = 1

                ' CShort raises if the text before '-' is not numeric. The result holds the type's
                ' weights, goal limits, date windows and permissions, which later steps use.
                oSP = oCadSP.BuscaFicha(HSIS.CodEmpresa, mEdicao, CShort(codigo))

                lblPesoTotal.Caption = Format6(oSP.PesoTotal, "#,##0.00")

                ' A weight type of 1 hides manual weighting. Any other value shows it, and fSalva
                ' then reads each question's weight from its tree text.
                mTipoPeso = oSP.TipoPeso

                If mTipoPeso = 1 Then
                    fraPesoManual.Visible = False
                Else
                    fraPesoManual.Visible = True
                End If

                'Verifica permissão para inclusão de ficha individual

                If oSP.PermiteIndividual = 1 Then
                    If fModo = 1 Then
                        fraAplicacao.Enabled = True
                    End If
                Else
                    fraAplicacao.Enabled = False
                End If

                ' mNodes is replaced with an empty collection before InicializaTW is called for
                ' the new sheet.
                mNodes = New Collection

                InicializaTW()

                txCompetencia.Text = ""
                lblCompetencia.Caption = ""


            ' Edit mode. fLoad stays True while the sheet and its type are loaded, and is set back
            ' to False before the filters are locked and the toolbar is set.
            Case "EDITA"
                mNodesExcluir.Clear()

                fModo = 0
                fLoad = True
                SSTab1.TabEnabled(1) = True
                SSTab1.Tab = 1

                fraAplicacao.Enabled = False

                ' fSalva checks this flag first. While it is True, saving writes only the
                ' Finalizada flag through SetFinalizada and skips evaluators and question rows.
                bApenasFinalizou = True

                SetaStatusBar(True)

                ' An assessed person code above 0 marks an individual sheet. That person is listed
                ' as "external registration - name" and added to mCodPessoas, which fSalva uses to
                ' write one sheet per person.
                If oFD.CodPessoaAvaliado > 0 Then
                    lstColabSelecionados.AddItem(CR77Lib.oModObj.CR_fGetMatrExterna(oFD.CodPessoaAvaliado) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(oFD.CodPessoaAvaliado))
                    mCodPessoas.Add(oFD.CodPessoaAvaliado)
                End If

                ' The next lines read the selected cbTipoAvaliacao entry, so this load must leave
                ' a type selected.
                sCarregaFichaDet(oFD)

                Dim codigo As String = Trim(VB.Left(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), VB.InStr(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), "-") - 1))

                oSP = oCadSP.BuscaFicha(HSIS.CodEmpresa, mEdicao, CShort(codigo))

                fraInformacao.Visible = True
                ' Here the information frame depends on the sheet type's TipoFicha being 2.
                If oSP.TipoFicha <> 2 Then fraInformacao.Visible = False

                lblQtdMinMetas.Caption = CStr(oSP.QtdMinMetas)
                lblQtdmaxmetas.Caption = CStr(oSP.QtdMaxMetas)
                lblPesoTotal.Caption = Format6(oSP.PesoTotal, "#,##0.00")

                mTipoPeso = oSP.TipoPeso

                If mTipoPeso = 1 Then
                    fraPesoManual.Visible = False
                Else
                    fraPesoManual.Visible = True
                End If

                fLoad = False

                fraFiltro.Enabled = False


                ' A finalized edition gets a different toolbar pattern from an open one.
                If oFP.Finalizada = 1 Then
                    CRTBAR1.CR_SetBarra("2222101")
                Else
                    CRTBAR1.CR_SetBarra("2221101")
                End If

            Case "SALVA"
                ' ListIndex -1 means no entry is selected, and the code extraction below needs
                ' one.
                If cbTipoAvaliacao.ListIndex = -1 Then
                    MsgBox6("Nenhum tipo de avaliação selecionado!", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If

                Dim codigo As String = Trim(VB.Left(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), VB.InStr(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), "-") - 1))

                oSP = oCadSP.BuscaFicha(HSIS.CodEmpresa, mEdicao, CShort(codigo))

                ' DateDiff from a start date to today is 0 or more once that date is reached; from
                ' an end date to today it is above 0 once that date has passed. Saving is
                ' therefore blocked only when both the inclusion window and the revision window
                ' have fully passed. For example, if inclusion ended 10 days ago and revision 2
                ' days ago, saving is blocked; if revision ends in 3 days, the last term is -3 and
                ' saving goes ahead.
                If DateDiff6("d", Format6(oSP.DataIniInclusao, Nothing), CDate6(Today)) >= 0 AndAlso DateDiff6("d", Format6(oSP.DataFimInclusao, Nothing), CDate6(Today)) > 0 AndAlso DateDiff6("d", Format6(oSP.DataIniRevisao, Nothing), CDate6(Today)) >= 0 AndAlso DateDiff6("d", Format6(oSP.DataFimRevisao, Nothing), CDate6(Today)) > 0 Then
                    MsgBox6("Alteração da Ficha desativada por estar fora do intervalo determinado. Verifique os parâmetros do Tipo de Ficha.", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If

                If oFP.Finalizada = 1 Then
                    MsgBox6("Não é possível editar uma edição finalizada!", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If

                ' With manual weighting (type 2), fValidaNotaMaxima must accept the weights before
                ' anything is written.
                If oSP.TipoPeso = 2 Then

                    If fValidaNotaMaxima() = False Then
                        Exit Sub
                    End If

                End If

                ' The type code is turned into a number here; only evaluation type 2 goes through
                ' the goal-count check against the type's limits.
                If IsDBNullToDouble(codigo) = 2 Then
                    If fValidaQuantidadeMetas() = False Then
                        Exit Sub
                    End If
                End If

                ' Global evaluator state is reset before fSalva calls fListaAvaliadores.
                G_Type_Avaliadores.Q1 = 0
                G_Avaliadores = New Collection

                Dim i As Integer

                ' A separate sheet is written per job only when more than one job is listed; with
                ' one or none, the single-sheet branch below runs.
                If lstCargosSelecionados.ListCount > 1 Then

                    ' Each job goes through the duplicate check and fSalva in turn. The first
                    ' failure leaves the Sub, and jobs already written stay saved.
                    For i = 0 To lstCargosSelecionados.ListCount - 1

                        ' A new sheet record is built for each job when adding. Otherwise the
                        ' current oFD is passed on as it is.
                        If fModo = 1 Then

                            oFD = New o77ParamDet

                            With oFD
                                .CodEmpresa = HSIS.CodEmpresa
                                .Edicao = mEdicao

                                .NroFilial = 0
                                .CodLotacao = ""
                                .CodGrupoCargos = ""
                                .CodCargo = ""
                                .CodPessoaAvaliado = 0
                                ' With exactly one selected person, that person becomes the
                                ' assessed person here. With several, the value stays 0 and fSalva
                                ' sets each person in turn.
                                If mCodPessoas.Count = 1 Then
                                    .CodPessoaAvaliado = mCodPessoas(1)
                                End If
                                .CodPessoaRespons = 0

                                ' Each scope needs its own filters; a missing one shows a message
                                ' and stops the whole save.
                                Select Case mAbrangencia
                                    Case EAbrangencia.eFilial
                                        ' Branch entries are used whole as the branch number, with
                                        ' no '-' split.
                                        .NroFilial = cbFilial.List(cbFilial.ListIndex)
                                    Case EAbrangencia.eLotacao
                                        If cbLotacao.ListIndex = 0 Then
                                            MsgBox6("Selecione uma lotação!", MsgBoxStyle.Critical, "Aviso")
                                            Exit Sub
                                        Else
                                            If cbFilial.ListIndex = -1 Then
                                                MsgBox6("Selecione uma filial!", MsgBoxStyle.Critical, "Aviso")
                                                Exit Sub
                                            Else
                                                .NroFilial = cbFilial.List(cbFilial.ListIndex)
                                            End If
                                            .CodLotacao = Trim(VB.Left(cbLotacao.List(cbLotacao.ListIndex), VB.InStr(cbLotacao.List(cbLotacao.ListIndex), "-") - 1))
                                        End If
                                    Case EAbrangencia.eGrupoAtividades
                                        If cbGrupoAtividades.ListIndex = 0 Then
                                            MsgBox6("Selecione um grupo de atividades!", MsgBoxStyle.Critical, "Aviso")
                                            Exit Sub
                                        Else
                                            .CodGrupoCargos = Trim(VB.Left(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), VB.InStr(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), "-") - 1))
                                        End If
                                    Case EAbrangencia.eFilial_E_Grupo
                                        If cbFilial.ListIndex = -1 Then
                                            MsgBox6("Selecione uma filial!", MsgBoxStyle.Critical, "Aviso")
                                            Exit Sub
                                        Else
                                            .NroFilial = cbFilial.List(cbFilial.ListIndex)
                                        End If
                                        If cbGrupoAtividades.ListIndex = 0 Then
                                            MsgBox6("Selecione um grupo de atividades!", MsgBoxStyle.Critical, "Aviso")
                                            Exit Sub
                                        Else
                                            .CodGrupoCargos = Trim(VB.Left(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), VB.InStr(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), "-") - 1))
                                        End If
                                    Case EAbrangencia.eCargo
                                        ' Inside this loop the list has more than one entry, so
                                        ' the job code always comes from entry i.
                                        If lstCargosSelecionados.ListCount > 0 Then
                                            .CodCargo = Trim(VB.Left(lstCargosSelecionados.List(i), VB.InStr(lstCargosSelecionados.List(i), "-") - 1))
                                        Else
                                            If cbCargo.ListIndex = 0 Then
                                                MsgBox6("Selecione um cargo!", MsgBoxStyle.Critical, "Aviso")
                                                Exit Sub
                                            End If
                                        End If
                                    Case EAbrangencia.eFilial_E_Cargo
                                        If cbFilial.ListIndex = -1 Then
                                            MsgBox6("Selecione uma filial!", MsgBoxStyle.Critical, "Aviso")
                                            Exit Sub
                                        Else
                                            .NroFilial = cbFilial.List(cbFilial.ListIndex)
                                        End If
                                        If lstCargosSelecionados.ListCount > 0 Then
                                            .CodCargo = Trim(VB.Left(lstCargosSelecionados.List(i), VB.InStr(lstCargosSelecionados.List(i), "-") - 1))
                                        Else
                                            If cbCargo.ListIndex = 0 Then
                                                MsgBox6("Selecione um cargo!", MsgBoxStyle.Critical, "Aviso")
                                                Exit Sub
                                            End If
                                        End If

                                    ' A per-employee scope clears the assessed person again,
                                    ' including the single-person value set above.
                                    Case EAbrangencia.eColaborador
                                        .CodPessoaAvaliado = 0
                                End Select

                                .CodCompetencia = ""
                                .CodItemCompet = ""

                                .NroItem = 0
                                .PesoItem = 0

                                ' The type code is also kept in mTipoAvaliacao.
                                .TipoAvaliacao = CShort(codigo.Trim)

                                mTipoAvaliacao = .TipoAvaliacao

                                ' The key starts with the edition: in add mode, the selected
                                ' edition's text when one is chosen; otherwise mEdicao.
                                If fModo = 1 Then
                                    If cbSelEdicao.ListIndex > 0 Then
                                        Ambiente = cbSelEdicao.List(cbSelEdicao.ListIndex)
                                    Else
                                        Ambiente = .Edicao
                                    End If
                                Else
                                    Ambiente = .Edicao
                                End If

                                ' Builds Edition#Company#Branch#Lotação#Group#Job#Type#Person,
                                ' leaving a field empty when its value is 0 or "". For example,
                                ' with edition "E1", company 1, branch 3, job "105", type 2 and
                                ' person 0, the key is "E1#1#3###105#2#0". The person always comes
                                ' last, and fSalva relies on that.
                                Ambiente = Ambiente & "#"
                                Ambiente = Ambiente & HSIS.CodEmpresa
                                Ambiente = Ambiente & "#"
                                If .NroFilial > 0 Then
                                    Ambiente = Ambiente & CStr(.NroFilial)
                                End If
                                Ambiente = Ambiente & "#"
                                If .CodLotacao <> "" Then
                                    Ambiente = Ambiente & .CodLotacao
                                End If
                                Ambiente = Ambiente & "#"
                                If .CodGrupoCargos <> "" Then
                                    Ambiente = Ambiente & .CodGrupoCargos
                                End If
                                Ambiente = Ambiente & "#"
                                If .CodCargo <> "" Then
                                    Ambiente = Ambiente & .CodCargo
                                End If
                                Ambiente = Ambiente & "#"
                                Ambiente = Ambiente & CStr(.TipoAvaliacao)
                                Ambiente = Ambiente & "#"
                                Ambiente = Ambiente & CStr(.CodPessoaAvaliado)

                                .ChvIdentificacao = Ambiente

                            End With

                        End If

                        ' Duplicates are checked only when adding. The message depends on whether
                        ' employees were chosen or the sheet covers a whole scope.
                        If fModo = 1 Then
                            If oCadFD.ExisteFichaIndiv(oFD, mCodPessoas) = True Then
                                If mCodPessoas.Count > 0 Then
                                    MsgBox6("Ficha já existe para este(s) colaborador(es)!", MsgBoxStyle.Critical, "Aviso")
                                Else
                                    MsgBox6("Ficha já existe para esta abrangência!", MsgBoxStyle.Critical, "Aviso")
                                End If
                                Exit Sub
                            End If
                        End If

                        ' fSalva writes this job's sheet; a False result stops the loop, so the
                        ' remaining jobs are not written.
                        If fSalva(VBLibrary.VB6SpecialMethods.ByVal6(oFD.CodCargo)) = False Then Exit Sub

                    Next
                Else

                    ' Single-sheet path; in edit mode the loaded oFD is saved as it is.
                    If fModo = 1 Then
                        oFD = New o77ParamDet

                        With oFD
                            .CodEmpresa = HSIS.CodEmpresa
                            .Edicao = mEdicao

                            .NroFilial = 0
                            .CodLotacao = ""
                            .CodGrupoCargos = ""
                            .CodCargo = ""
                            .CodPessoaAvaliado = 0
                            If mCodPessoas.Count = 1 Then
                                .CodPessoaAvaliado = mCodPessoas(1)
                            End If
                            .CodPessoaRespons = 0
                            Select Case mAbrangencia
                                Case EAbrangencia.eFilial
                                    ' Branch entries are taken as the number itself, as in the
                                    ' per-job path.
                                    .NroFilial = cbFilial.List(cbFilial.ListIndex)
                                Case EAbrangencia.eLotacao
                                    If cbLotacao.ListIndex = 0 Then
                                        MsgBox6("Selecione uma lotação!", MsgBoxStyle.Critical, "Aviso")
                                        Exit Sub
                                    Else
                                        .NroFilial = cbFilial.List(cbFilial.ListIndex)
                                        .CodLotacao = Trim(VB.Left(cbLotacao.List(cbLotacao.ListIndex), VB.InStr(cbLotacao.List(cbLotacao.ListIndex), "-") - 1))
                                    End If
                                Case EAbrangencia.eGrupoAtividades
                                    If cbGrupoAtividades.ListIndex = 0 Then
                                        MsgBox6("Selecione um grupo de atividades!", MsgBoxStyle.Critical, "Aviso")
                                        Exit Sub
                                    Else
                                        .CodGrupoCargos = Trim(VB.Left(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), VB.InStr(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), "-") - 1))
                                    End If
                                Case EAbrangencia.eFilial_E_Grupo
                                    .NroFilial = cbFilial.List(cbFilial.ListIndex)
                                    If cbGrupoAtividades.ListIndex = 0 Then
                                        MsgBox6("Selecione um grupo de atividades!", MsgBoxStyle.Critical, "Aviso")
                                        Exit Sub
                                    Else
                                        .CodGrupoCargos = Trim(VB.Left(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), VB.InStr(cbGrupoAtividades.List(cbGrupoAtividades.ListIndex), "-") - 1))
                                    End If
                                Case EAbrangencia.eCargo
                                    If lstCargosSelecionados.ListCount > 0 Then
                                        ' i is never assigned outside the loop, so it is 0 here
                                        ' and reads the list's only entry.
                                        .CodCargo = Trim(VB.Left(lstCargosSelecionados.List(i), VB.InStr(lstCargosSelecionados.List(i), "-") - 1))
                                    Else
                                        If cbCargo.ListIndex = 0 Then
                                            MsgBox6("Selecione um cargo!", MsgBoxStyle.Critical, "Aviso")
                                            Exit Sub
                                        Else
                                            ' With no job in the list, the job comes from the
                                            ' cbCargo combo instead.
                                            .CodCargo = Trim(VB.Left(cbCargo.List(cbCargo.ListIndex), VB.InStr(cbCargo.List(cbCargo.ListIndex), "-") - 1))
                                        End If
                                    End If
                                Case EAbrangencia.eFilial_E_Cargo
                                    .NroFilial = cbFilial.List(cbFilial.ListIndex)
                                    If cbCargo.ListIndex = 0 Then
                                        MsgBox6("Selecione um cargo!", MsgBoxStyle.Critical, "Aviso")
                                        Exit Sub
                                    Else
                                        .CodCargo = Trim(VB.Left(cbCargo.List(cbCargo.ListIndex), VB.InStr(cbCargo.List(cbCargo.ListIndex), "-") - 1))
                                    End If
                                Case EAbrangencia.eColaborador
                                    .CodPessoaAvaliado = 0
                            End Select

                            .CodCompetencia = ""
                            .CodItemCompet = ""

                            .NroItem = 0
                            .PesoItem = 0

                            ' The type code on the sheet and in mTipoAvaliacao comes from the
                            ' data-entry combo selection.
                            .TipoAvaliacao = CShort(codigo)

                            mTipoAvaliacao = .TipoAvaliacao

                            If fModo = 1 Then
                                If cbSelEdicao.ListIndex > 0 Then
                                    Ambiente = cbSelEdicao.List(cbSelEdicao.ListIndex)
                                Else
                                    Ambiente = .Edicao
                                End If
                            Else
                                Ambiente = .Edicao
                            End If

                            'gambiarra utilizada para ficha de inclusão individual, por enquanto.
                            'cada elemento (empresa, filial, matricula, ect..) é separado por 1 (#), para que seja possível utilizar o
                            'split assim que usuário estiver visualizar os grids dados do sistema.

                            Ambiente = Ambiente & "#"
                            Ambiente = Ambiente & HSIS.CodEmpresa
                            Ambiente = Ambiente & "#"
                            If .NroFilial > 0 Then
                                Ambiente = Ambiente & CStr(.NroFilial)
                            End If
                            Ambiente = Ambiente & "#"
                            If .CodLotacao <> "" Then
                                Ambiente = Ambiente & .CodLotacao
                            End If
                            Ambiente = Ambiente & "#"
                            If .CodGrupoCargos <> "" Then
                                Ambiente = Ambiente & .CodGrupoCargos
                            End If
                            Ambiente = Ambiente & "#"
                            If .CodCargo <> "" Then
                                Ambiente = Ambiente & .CodCargo
                            End If
                            Ambiente = Ambiente & "#"
                            Ambiente = Ambiente & CStr(.TipoAvaliacao)
                            Ambiente = Ambiente & "#"
                            Ambiente = Ambiente & CStr(.CodPessoaAvaliado)

                            .ChvIdentificacao = Ambiente

                        End With
                    End If


                    ' Same duplicate check as the per-job path, made once for the single sheet.
                    If fModo = 1 Then
                        If oCadFD.ExisteFichaIndiv(oFD, mCodPessoas) = True Then
                            If mCodPessoas.Count > 0 Then
                                MsgBox6("Ficha já existe para este(s) colaborador(es)!", MsgBoxStyle.Critical, "Aviso")
                            Else
                                MsgBox6("Ficha já existe para esta abrangência!", MsgBoxStyle.Critical, "Aviso")
                            End If
                            Exit Sub
                        End If
                    End If

                    ' A failed save leaves the Sub before the cancel click, so the detail tab
                    ' stays open with what was entered.
                    If fSalva(VBLibrary.VB6SpecialMethods.ByVal6(oFD.CodCargo)) = False Then Exit Sub

                End If

                ' Ends a successful save by clicking the toolbar's cancel button.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.btBot_cancela)

            Case "EXCLUI"
                ' Sheets of a finalized edition cannot be deleted.
                If oFP.Finalizada = 1 Then
                    MsgBox6("Não é possível excluir uma edição finalizada!", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If

                ' Deletes the sheet in oFD; the grid is then reloaded, and duplication is disabled
                ' because no sheet is selected.
                oCadFD.Exclui(oFD, 0)

                sCarregaGrid()

                cmdDuplicaFicha.Enabled = False

                CRTBAR1.CR_SetBarra("2222201")

            ' Returns to the grid tab, locks the detail tab, clears the form and reloads the
            ' sheets.
            Case "CANCELA"
                SSTab1.Tab = 0
                SSTab1.TabEnabled(1) = False

                sLimpaCampos()

                cmdDuplicaFicha.Enabled = False

                sCarregaGrid()

                grAval.Row = 0
                ' Without an edition selected, the toolbar gets the same pattern used after a
                ' delete.
                If cbSelEdicao.ListIndex = 0 Then
                    CRTBAR1.CR_SetBarra("2222201")
                Else
                    CRTBAR1.CR_SetBarra("1222201")
                End If

                ' fLoad is True only around this status bar update.
                fLoad = True
                SetaStatusBar(False)
                fLoad = False


            Case "IMPRIME"
                sImprime()

            Case "SAI"
                Unload6(Me)
        End Select

    End Sub

    ''' <summary>
    ''' Writes the sheet held in oFD for the job pCodCargo: a header row without competency, one row
    ''' per question of the tree in tree order, and the evaluator types chosen in
    ''' f77CadFichaDetalheAval. With employees chosen, one sheet is written per employee, whose code
    ''' ends the key where the evaluators' key has "-1". Editing first removes the questions taken
    ''' out of the tree, then rewrites the sheet's rows. When only Finalizada changed since EDITA,
    ''' only that flag is written. Returns False when the evaluator choice is cancelled, a removed
    ''' question cannot go, or an error occurs.
    ''' </summary>
    Private Function fSalva(ByRef pCodCargo As String) As Boolean
        Dim oNode As VBLibrary.VB6Node
        Dim oItem As o77ParamDet
        Dim sChave As String
        Dim iPessoa As Short
        Dim iItem As Integer

        On Error GoTo Erro_fSalva

        If bApenasFinalizou Then
            oFD.Finalizada = chkFinalizada.Value
            ' SetFinalizada's result becomes the save result; nothing else is written.
            fSalva = oCadFD.SetFinalizada(oFD)
            Exit Function
        End If

        ' If evaluator selection is cancelled, fSalva returns its default False and writes
        ' nothing.
        If Not fListaAvaliadores() Then Exit Function

        sChave = oFD.ChvIdentificacao
        ' With employees chosen, the last key field becomes "-1". For example, "E1#1#3###105#2#0"
        ' becomes "E1#1#3###105#2#-1", and each pass below swaps the "-1" for that person's code.
        If mCodPessoas.Count > 0 Then sChave = VB.Left(sChave, InStrRev(sChave, "#")) & "-1"

        If fModo = 0 Then
            ' Only nodes whose key contains '*' are questions. Each one is deleted using the
            ' parent's Tag without '&' as the competency and its own Tag as the item. The list is
            ' cleared afterwards so a later save does not try again.
            For Each oNode In mNodesExcluir
                If InStr(oNode.Key, "*") > 0 Then
                    oItem = New o77ParamDet
                    oItem.CodEmpresa = oFD.CodEmpresa
                    oItem.Edicao = oFD.Edicao
                    oItem.ChvIdentificacao = oFD.ChvIdentificacao
                    oItem.CodCompetencia = Replace(oNode.Parent.Tag, "&", "")
                    oItem.CodItemCompet = oNode.Tag
                    If Not oCadFD.ExcluiItem(oItem) Then Exit Function
                End If
            Next
            mNodesExcluir.Clear()
        End If

        ' Math.Max makes one pass when no employee is chosen, keeping oFD's own key; three
        ' employees give three passes and three sheets.
        For iPessoa = 1 To Math.Max(1, mCodPessoas.Count)
            With oFD
                If mCodPessoas.Count > 0 Then
                    .CodPessoaAvaliado = mCodPessoas(iPessoa)
                    ' Replace works on sChave, not on the key from the previous pass, so each
                    ' person gets a key built from the "-1" form.
                    .ChvIdentificacao = Replace(sChave, "-1", CStr(mCodPessoas(iPessoa)))
                End If
                .CodCargo = pCodCargo
                .Finalizada = chkFinalizada.Value
                .CodCompetencia = ""
                .CodItemCompet = ""
                .NroItem = 0
                .PesoItem = 0
                ' When editing, the sheet's existing rows are deleted before the header and
                ' questions are inserted again.
                If fModo = 0 Then oCadFD.Exclui(oFD, 1)
                oCadFD.Inclui(oFD)
            End With
            ' Numbering restarts for each person, so every sheet's questions run from 1 in tree
            ' order.
            iItem = 0
            For Each oNode In TWQuestionario.Nodes
                If InStr(oNode.Key, "*") > 0 Then
                    iItem = iItem + 1
                    oItem = New o77ParamDet
                    With oItem
                        .CodEmpresa = oFD.CodEmpresa
                        .Edicao = oFD.Edicao
                        .ChvIdentificacao = oFD.ChvIdentificacao
                        .TipoAvaliacao = oFD.TipoAvaliacao
                        .NroFilial = oFD.NroFilial
                        .CodLotacao = oFD.CodLotacao
                        .CodGrupoCargos = oFD.CodGrupoCargos
                        .CodCargo = oFD.CodCargo
                        .CodPessoaAvaliado = oFD.CodPessoaAvaliado
                        .CodPessoaRespons = oFD.CodPessoaRespons
                        .Finalizada = oFD.Finalizada
                        .CodCompetencia = Replace(oNode.Parent.Tag, "&", "")
                        .CodItemCompet = oNode.Tag
                        .NroItem = iItem
                        ' A manual weight is the text of "(Peso: n)" in the node; automatic ones stay 0.
                        If oSP.TipoPeso <> 1 Then .PesoItem = CDbl(Trim(Mid(oNode.Text, InStr(oNode.Text, "Peso: ") + 6, Len6(oNode.Text) - (InStr(oNode.Text, "Peso: ") + 6))))
                    End With
                    ' The weight read above starts right after "Peso: " and takes Len minus that
                    ' start position characters, which is one short of the end, so the closing
                    ' parenthesis is dropped. For example, "... (Peso: 2,5)" yields "2,5", which
                    ' CDbl parses using the current culture.
                    oCadFD.Inclui(oItem)
                End If
            Next
        Next

        ' Restores the key with "-1" when employees were chosen, so the evaluators are written
        ' once under that key instead of once per person.
        oFD.ChvIdentificacao = sChave
        Call sGravaAvaliadores(oFD)
        fSalva = True
        Exit Function

' Shows the error; the function returns False, and rows written before the error stay written.
Erro_fSalva:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "fSalva", 0)
    End Function

End Class
