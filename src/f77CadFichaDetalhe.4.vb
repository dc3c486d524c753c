' Fills the grid of evaluation form details and lets the user pick a row from it. It also builds
' and checks the questionnaire tree of competencies and their items. sCarregaGrid loads headers
' through oCadFD and writes one row per form that passes the edition, type, branch, status and
' scope filters. grAval_Click and grAval_DblClick parse a row back into oFD, keep the row in
' mLinhaSelGrid and set mEdicao; the click also loads oSP. fAdicionaItensCompetTW builds node keys
' with fBuscaNroProximoItem, tracks added nodes in mNodes and reads oSP.TipoPeso. The two
' validation functions count or sum the item nodes, whose keys contain "*", and compare the result
' against lblPesoTotal or the oSP limits.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports VBLibrary
Imports VBLibrary.VB6Methods

Partial Friend Class f77CadFichaDetalhe
    Inherits VBLibrary.VB6Form

    Private Sub sCarregaGrid()
        '** Carrega Grid

        Dim Nome As String
        Dim NroMatr As Integer

        Nome = ""

        ' UFP starts as a fresh instance and is replaced only when a real edition is selected.
        ' With index 0 it stays that empty instance, so the check below still passes and its
        ' values are copied into oFP.Abrangencia and mEdicao.
        Dim UFP As New o77Param
        If cbSelEdicao.ListIndex > 0 Then
            ' Edition entries may carry a " (...)" suffix, which is cut off before the lookup; for
            ' example "ED01 (x)" is looked up as "ED01".
            If InStr(cbSelEdicao.Text, " (") > 0 Then
                UFP = oCadFP.BuscaFicha(HSIS.CodEmpresa, VB.Left(cbSelEdicao.Text, InStr(cbSelEdicao.Text, " (") - 1))
            Else
                UFP = oCadFP.BuscaFicha(HSIS.CodEmpresa, cbSelEdicao.Text)
            End If
        End If
        If Not UFP Is Nothing Then
            oFP.Abrangencia = UFP.Abrangencia
            mEdicao = UFP.Edicao
        End If

        '** Carrega Grades

        sMontaGrids()
        grAval.Redraw = False

        If cbSelEdicao.ListIndex = 0 Then
            ' The first combo entry passes an empty edition instead of mEdicao. The "only active"
            ' flag is also sent to the header search.
            Call oCadFD.BuscaHeaders("", HSIS.CodEmpresa, 1, (chkExibeSomenteAtivas.Value = 1))
        Else
            Call oCadFD.BuscaHeaders(mEdicao, HSIS.CodEmpresa, 1, (chkExibeSomenteAtivas.Value = 1))
        End If

        ' Grid rows are filled from 1 upward, and i counts only the forms that pass the filters.
        Dim i As Short
        i = 1
        With grAval
            For Each oFD In oCadFD.Fichas
                ' When the checkbox is ticked, forms with Finalizada = 1 are skipped here as well.
                If chkExibeSomenteAtivas.Value <> 1 OrElse oFD.Finalizada <> 1 Then
                    'Se estiver sendo Duplicada Ficha
                    If Not mDuplicaFicha Then
                        'Se estiver sendo selecionado Tipo Avaliacao adiciona a linha
                        If cbSelTipoAvaliacao.ListIndex > 0 AndAlso oFD.TipoAvaliacao <> CDbl(Trim(VB.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1))) Then
                            Continue For
                        End If
                    Else
                        'Adiciona Linha com Tipo Avaliação Selecionado na Origem
                        If oFD.TipoAvaliacao <> mTipoAvaliacao Then
                            Continue For
                        End If
                    End If
                    'Verifica Abrangencia só se Combo estiver carregado e Algo for Selecionado e a Abrangencia exigir
                    If cbSelFilial.ListCount > 0 AndAlso (cbSelFilial.ListIndex > 0 And cbSelFilial.Visible) AndAlso oFD.NroFilial <> CDbl(cbSelFilial.List(cbSelFilial.ListIndex)) Then
                        Continue For
                    End If
                    If cbSelFiltro2.ListCount > 0 Then
                        ' The second filter's meaning follows the scope: 3 compares the lotação
                        ' code, 4 and 5 the grupo de cargos code, and 6 and 7 the cargo code. Any
                        ' other scope does not filter.
                        Select Case oFP.Abrangencia
                            Case 3
                                If (cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible) AndAlso Not (oFD.CodLotacao = Trim(VB.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))) Then
                                    Continue For
                                End If
                            Case 4, 5
                                If (cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible) AndAlso Not (oFD.CodGrupoCargos = Trim(VB.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))) Then
                                    Continue For
                                End If
                            Case 6, 7
                                If (cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible) AndAlso Not (oFD.CodCargo = Trim(VB.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))) Then
                                    Continue For
                                End If
                            Case Else
                                '.. Nada
                        End Select
                    End If

                    ' The grid grows one row at a time when the next row index reaches past its
                    ' last row.
                    If i > .Rows - 1 Then
                        .Rows = .Rows + 1
                    End If
                    .Row = CInt(i)

                    .Col = 0
                    .Text = oFD.Edicao
                    .Col = 1
                    ' Types 1 to 3 are written as "code - label", and grAval_Click reads the code
                    ' back from the first two characters. No text is written here for any other
                    ' type.
                    If oFD.TipoAvaliacao = 1 Then
                        .Text = CStr(oFD.TipoAvaliacao) & " - Competências"
                    ElseIf oFD.TipoAvaliacao = 2 Then
                        .Text = CStr(oFD.TipoAvaliacao) & " - Metas"
                    ElseIf oFD.TipoAvaliacao = 3 Then
                        .Text = CStr(oFD.TipoAvaliacao) & " - Potencial"
                    End If
                    .Col = 2
                    .Text = CStr(oFD.NroFilial)
                    .Col = 3
                    ' An empty code is shown as " - ". When a row is read back, the text before
                    ' "-" is " ", which trims to an empty code again.
                    .Text = " - "
                    If Not oFD.CodLotacao = "" Then
                        .Text = oFD.CodLotacao & " - " & oFD.AvalNomeLotacao
                    End If
                    .Col = 4
                    .Text = " - "
                    If Not oFD.CodGrupoCargos = "" Then
                        .Text = oFD.CodGrupoCargos & " - " & oModObj.CR_fGetNomeGrupoAtividade(oFD.CodGrupoCargos)
                    End If
                    .Col = 5
                    .Text = " - "
                    If Not oFD.CodCargo = "" Then
                        .Text = oFD.CodCargo & " - " & oFD.AvalNomeCargo
                    End If
                    ' Prefixing "0" makes an empty registration number parse as 0; "123" becomes
                    ' "0123", which is 123.
                    NroMatr = CInt("0" & oFD.AvalNroMatr)
                    Nome = oFD.AvalNomeExtenso
                    If Nome Is Nothing Then Nome = ""
                    .Col = 6
                    ' The column shows "123 - Name", or only "123" when no name is present.
                    .Text = NroMatr & If(Not Nome = "", " - " & Nome, "")
                    .Col = 7
                    .Text = If(oFD.Finalizada = 1, "Sim", "Não")
                    .Col = 8
                    ' Columns 8 and 9 hold the evaluated person's code and the identification key,
                    ' which the click handlers read back into oFD.
                    .Text = CStr(oFD.CodPessoaAvaliado)
                    .Col = 9
                    .Text = oFD.ChvIdentificacao
                    i = i + 1
                End If
            Next oFD
        End With

        grAval.Redraw = True
    End Sub

    ''' <summary>
    ''' Maps sub-types 1 to 4 to their display labels. Any other value leaves oSAval unassigned, so
    ''' the function returns Nothing.
    ''' </summary>
    Private Function fBuscaNomeSubTipoAvaliacao(pSubTipoAval As Short) As String

        Dim oSAval As String

        Select Case pSubTipoAval
            Case 1
                oSAval = "1 - 90 graus"
            Case 2
                oSAval = "2 - 180 graus"
            Case 3
                oSAval = "3 - 270 graus"
            Case 4
                oSAval = "4 - 360 graus"
        End Select

        fBuscaNomeSubTipoAvaliacao = oSAval

    End Function

    ''' <summary>
    ''' Maps scopes 1 to 8 to display labels. An unlisted value returns Nothing.
    ''' </summary>
    Private Function fBuscaNomeAbrangencia(pAbrang As Short) As String

        Dim oAbrang As String

        Select Case pAbrang
            Case 1
                oAbrang = "1 - Empresa"
            Case 2
                oAbrang = "2 - Empresa/Filial"
            Case 3
                oAbrang = "3 - Empresa/Filial/Lotação"
            Case 4
                oAbrang = "4 - Empresa/Grupo Atividade"
            Case 5
                oAbrang = "5 - Empresa/Filial/Grupo Atividade"
            Case 6
                oAbrang = "6 - Empresa/Cargo"
            Case 7
                oAbrang = "7 - Empresa/Filial/Cargo"
            Case 8
                oAbrang = "8 - Empresa/Colaborador"
        End Select

        fBuscaNomeAbrangencia = oAbrang

    End Function

    ''' <summary>
    ''' A blank column 0 marks an empty row. The toolbar state then depends only on whether a real
    ''' edition is selected, and no form is read.
    ''' </summary>
    Private Sub grAval_Click() Handles grAval.Click
        cmdDuplicaFicha.Enabled = False
        grAval.Col = 0
        If grAval.Text = "" Then
            If Not mEdicao = "" And cbSelEdicao.ListIndex > 0 Then
                CRTBAR1.CR_SetBarra("1222201")
            Else
                CRTBAR1.CR_SetBarra("2222201")
            End If
            Exit Sub
        End If

        oFD = New o77ParamDet
        mEdicao = grAval.Text & ""
        oFD.CodEmpresa = HSIS.CodEmpresa
        ' If the grid reports no current row, the last selected row is restored before the row is
        ' parsed.
        If mLinhaSelGrid > 0 And grAval.Row < 1 Then
            grAval.Row = mLinhaSelGrid
        End If
        With grAval
            '** Seleciona FichasDetalhe
            If .Row < 1 Then
                Exit Sub
            End If
            ' The row is remembered so the double-click handler can reselect it.
            mLinhaSelGrid = .Row
            .Col = 0
            oFD.Edicao = .Text
            .Col = 1
            ' The first two characters of "2 - Metas" are "2 ", which trims to "2". This reverses
            ' the formatting used in sCarregaGrid.
            oFD.TipoAvaliacao = Trim(VB.Left(.Text, 2))
            .Col = 2
            oFD.NroFilial = CShort(.Text)
            .Col = 3
            oFD.CodLotacao = Trim(VB.Left(.Text, InStr(.Text, "-") - 1))
            .Col = 4
            oFD.CodGrupoCargos = Trim(VB.Left(.Text, InStr(.Text, "-") - 1))
            .Col = 5
            oFD.CodCargo = Trim(VB.Left(.Text, InStr(.Text, "-") - 1))
            .Col = 8
            oFD.CodPessoaAvaliado = CInt(.Text)
            .Col = 9
            oFD.ChvIdentificacao = .Text
            .Col = 0
            ' Extending ColSel to the last column highlights the whole row.
            .ColSel = .Cols - 1

            ' oSP is loaded here from the row's edition and type. Tree building and goal-count
            ' validation read it later.
            oSP = oCadSP.BuscaFicha(HSIS.CodEmpresa, oFD.Edicao, oFD.TipoAvaliacao)

            ' Duplication is disabled only for goal-type forms that belong to a specific evaluated
            ' person (code other than 0).
            If (Not oFD.TipoAvaliacao = 2) Or (oFD.TipoAvaliacao = 2 And oFD.CodPessoaAvaliado = 0) Then
                cmdDuplicaFicha.Enabled = True
            Else
                cmdDuplicaFicha.Enabled = False
            End If
            ' Replicating organisational goals needs a goal-type form with no evaluated person and
            ' oSP.TipoPeso = 1.
            If oFD.TipoAvaliacao = 2 And oFD.CodPessoaAvaliado = 0 And oSP.TipoPeso = 1 Then
                cmdReplicaMetasOrg.Enabled = True
            Else
                cmdReplicaMetasOrg.Enabled = False
            End If

            CRTBAR1.CR_SetBarra("2112101")
        End With

    End Sub

    Private Sub grAval_DblClick() Handles grAval.DblClick

        oFD = New o77ParamDet
        grAval.Col = 0
        ' The remembered row is always restored before parsing, so a double-click acts on the last
        ' clicked row.
        If mLinhaSelGrid > 0 Then
            grAval.Row = mLinhaSelGrid
        End If
        If Not (grAval.Text = "") Then
            mEdicao = grAval.Text & ""
            oFD.CodEmpresa = HSIS.CodEmpresa

            With grAval
                .Col = 0
                oFD.Edicao = .Text
                .Col = 1
                oFD.TipoAvaliacao = Trim(VB.Left(.Text, 2))
                .Col = 2
                oFD.NroFilial = CShort(.Text)
                .Col = 3
                oFD.CodLotacao = Trim(VB.Left(.Text, InStr(.Text, "-") - 1))
                .Col = 4
                oFD.CodGrupoCargos = Trim(VB.Left(.Text, InStr(.Text, "-") - 1))
                .Col = 5
                oFD.CodCargo = Trim(VB.Left(.Text, InStr(.Text, "-") - 1))
                .Col = 8
                oFD.CodPessoaAvaliado = CInt(.Text)
                .Col = 9
                oFD.ChvIdentificacao = .Text
            End With
            ' After the row is parsed into oFD, the Inclui toolbar action is triggered, then the
            ' cargo change handler runs.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Inclui)
            cbCargo_Change()
        End If

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Status False means the picklist was cleared, so the competency code and label are
        ' blanked.
        If Status = False Then
            Select Case Indice
                Case 0
                    txCompetencia.Text = ""
                    lblCompetencia.Caption = ""
            End Select
        Else
            Select Case Indice
                Case 0
                    txCompetencia.Text = CStr(PL1.Retorno1)
                    lblCompetencia.Caption = CStr(PL1.Retorno2)
                    fCadItemCompet = New f77CadItemCompet
                    Call Load6(fCadItemCompet)
                    ' Opens the item form for the chosen competency. Afterwards, a non-empty
                    ' oICompet.CodItem signals that an item was picked.
                    fCadItemCompet.Exibe(True, "", txCompetencia.Text, lblCompetencia.Caption, 0, "")
                    If Not oICompet.CodItem = "" Then
                        Call fAdicionaItensCompetTW(oICompet)
                        ' The item code is cleared before the recursive call, which reopens the
                        ' form. Items keep being added until the form returns with no item code.
                        oICompet.CodItem = ""
                        PL1_Change(0, True)
                    End If

            End Select
        End If

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Returns the key of the top-level node, the one whose parent key is "Root", whose tag without
    ''' "&amp;" equals the competency code. For example it may return "aa%C01". It returns an empty
    ''' string when there is no match.
    ''' </summary>
    Private Function fExisteCompetencia(pCodGrupo As String) As String

        Dim vOBJ As VB6Node
        Dim Competencia As String

        If TWQuestionario.Nodes.Count > 0 Then
            Competencia = ""
            For Each vOBJ In TWQuestionario.Nodes
                If Not vOBJ.Tag = "" Then
                    If vOBJ.Parent.Key = "Root" Then
                        If Replace(vOBJ.Tag, "&", "") = pCodGrupo Then
                            Competencia = vOBJ.Key
                            Exit For
                        End If
                    End If
                End If
            Next vOBJ
        End If

        fExisteCompetencia = Competencia

    End Function

    ''' <summary>
    ''' Returns True when a node tagged with the item code sits under a parent whose tag without
    ''' "&amp;" equals the competency code. An empty tree gives False.
    ''' </summary>
    Private Function fExisteItensCompet(pCodCompetencia As String, pCodItem As String) As Boolean

        Dim vOBJ As VB6Node

        If TWQuestionario.Nodes.Count > 0 Then
            fExisteItensCompet = False
            For Each vOBJ In TWQuestionario.Nodes
                If Not vOBJ.Tag = "" Then
                    If Replace(vOBJ.Parent.Tag, "&", "") = pCodCompetencia Then
                        If vOBJ.Tag = pCodItem Then
                            fExisteItensCompet = True
                            Exit Function
                        End If
                    End If
                End If
            Next vOBJ
        End If

        fExisteItensCompet = False

    End Function

    ''' <summary>
    ''' Item nodes are recognised by "*" in their key. Their weight is the text after "Peso: " with
    ''' the last character dropped, so "... (Peso: 2.5)" adds 2.5. The function returns True only
    ''' when the sum equals lblPesoTotal exactly.
    ''' </summary>
    Private Function fValidaNotaMaxima() As Boolean

        Dim vOBJ As VB6Node
        Dim vValorUltrapassa As Double
        vValorUltrapassa = 0
        fValidaNotaMaxima = True

        If TWQuestionario.Nodes.Count > 1 Then
            For Each vOBJ In TWQuestionario.Nodes
                If InStr(vOBJ.Key, "*") > 0 Then
                    vValorUltrapassa = vValorUltrapassa + CDbl(Trim(Mid(vOBJ.Text, InStr(vOBJ.Text, "Peso: ") + 6, Len6(vOBJ.Text) - (InStr(vOBJ.Text, "Peso: ") + 6))))
                End If
            Next vOBJ
        End If

        If vValorUltrapassa > CDbl(lblPesoTotal.Caption) Then

            Call MsgBox6("A soma dos pesos das questões ultrapassa o Peso da Avaliação!", MsgBoxStyle.Critical, "Aviso")
            Return False

        ElseIf vValorUltrapassa < CDbl(lblPesoTotal.Caption) Then

            Call MsgBox6("A soma dos pesos das questões é inferior o Peso da Avaliação!", MsgBoxStyle.Critical, "Aviso")
            Return False

        End If

    End Function

    ''' <summary>
    ''' Counts the item nodes, those with "*" in their key, and requires the count to lie between
    ''' oSP.QtdMinMetas and oSP.QtdMaxMetas inclusive. Both limits come from oSP, which grAval_Click
    ''' loads.
    ''' </summary>
    Private Function fValidaQuantidadeMetas() As Boolean

        Dim vOBJ As VB6Node
        Dim vQuantidadeMetas As Short
        vQuantidadeMetas = 0
        fValidaQuantidadeMetas = True

        If TWQuestionario.Nodes.Count > 1 Then
            For Each vOBJ In TWQuestionario.Nodes
                If InStr(vOBJ.Key, "*") > 0 Then
                    vQuantidadeMetas = vQuantidadeMetas + 1
                End If
            Next vOBJ
        End If

        If vQuantidadeMetas < oSP.QtdMinMetas Then

            Call MsgBox6("A quantidade de metas é inferior ao permitido pela Avaliação!", MsgBoxStyle.Critical, "Aviso")
            Return False

        ElseIf vQuantidadeMetas > oSP.QtdMaxMetas Then

            Call MsgBox6("A quantidade de metas ultrapassa o permitido pela Avaliação!", MsgBoxStyle.Critical, "Aviso")
            Return False

        End If

    End Function

    Private Function fAdicionaItensCompetTW(pItemCompet As o77ItemCompet)

        Dim vOBJ As VB6Node
        Dim vNrOcorrencia, vNewIndice, vIndice, vExisteCompetencia As String
        Dim vNrCompetencia As String

        vNrCompetencia = ""
        ' The item suffix is computed before any new competency node is added. For a competency
        ' not yet in the tree, it stays at 1, which gives "aa".
        vNrOcorrencia = fBuscaNroProximoItem(2, VB6SpecialMethods.ByVal6(pItemCompet.CodCompetencia))
        vNewIndice = ""
        vIndice = ""

        vExisteCompetencia = fExisteCompetencia(pItemCompet.CodCompetencia)

        If vExisteCompetencia = "" Then

            vNrCompetencia = fBuscaNroProximoItem(1, "")

            ' A new competency node goes under "Root" with key "<letters>%<code>". Its tag is the
            ' plain code, which the existence and numbering searches compare against.
            vOBJ = TWQuestionario.Nodes.Add("Root", 4, vNrCompetencia & "%" & pItemCompet.CodCompetencia, pItemCompet.CodCompetencia & " - " & pItemCompet.CompetenciaDenominacao, 0, 0)
            vOBJ.Tag = pItemCompet.CodCompetencia
            vOBJ.Image = 2
            vOBJ.Expanded = True
            vIndice = pItemCompet.CodCompetencia
            vExisteCompetencia = vNrCompetencia & "%" & pItemCompet.CodCompetencia
            mNodes.Add(vOBJ)

        End If

        If Not fExisteItensCompet(pItemCompet.CodCompetencia, pItemCompet.CodItem) Then

            If Not pItemCompet.CodItem = "" Then
                vIndice = vExisteCompetencia
                ' The item key is "<competency key>&<letters>*<item code>". The "*" is what the
                ' validation functions use to recognise items.
                vNewIndice = vIndice & "&" & vNrOcorrencia & "*" & pItemCompet.CodItem
                ' When TipoPeso is not 1, the caption gets a "(Peso: 0)" suffix, which
                ' fValidaNotaMaxima later parses.
                If oSP.TipoPeso = 1 Then
                    vOBJ = TWQuestionario.Nodes.Add(vIndice, 4, vNewIndice, pItemCompet.CodItem & " - " & pItemCompet.Denominacao, 0, 0)
                Else
                    vOBJ = TWQuestionario.Nodes.Add(vIndice, 4, vNewIndice, pItemCompet.CodItem & " - " & pItemCompet.Denominacao & " (Peso: 0)", 0, 0)
                End If
                vOBJ.Tag = pItemCompet.CodItem
                vOBJ.Image = 3
                vOBJ.Expanded = True
                ' Every node created here is also appended to mNodes.
                mNodes.Add(vOBJ)

            End If

        Else

            Call MsgBox6("Esta questão já foi adicionada!", MsgBoxStyle.Critical, "Aviso")

        End If

    End Function

    ''' <summary>
    ''' Type 1 counts the top-level tagged nodes and adds one, so two competencies give 3. Type 2
    ''' takes the matching competency's child count plus one. The number is then turned into two
    ''' letters.
    ''' </summary>
    Private Function fBuscaNroProximoItem(ByRef pTipo As Short, ByRef pCodGrupo As String) As String

        Dim oNode As VB6Node
        Dim vInd As Integer
        Dim vLetra As String

        vInd = 1
        vLetra = ""

        ' With only one node in the tree, nothing is counted and the index stays 1.
        If TWQuestionario.Nodes.Count > 1 Then
            For Each oNode In TWQuestionario.Nodes
                If Not oNode.Tag = "" Then
                    If pTipo = 1 Then
                        If oNode.Parent.Key = "Root" Then
                            vInd = vInd + 1
                        End If
                    Else
                        If oNode.Parent.Key = "Root" Then
                            ' With an empty group code, type 2 counts the top-level nodes just
                            ' like type 1.
                            If Not pCodGrupo = "" Then
                                If oNode.Tag = pCodGrupo Then
                                    vInd = oNode.Children + 1
                                    Exit For
                                End If
                            Else
                                vInd = vInd + 1
                            End If
                        End If
                    End If
                End If
            Next oNode
        End If

        ' Up to 25, the result is "a" plus a letter: 1 gives "aa" and 25 gives "ay". Above 25 both
        ' letters come from 97 plus a value: 26 gives "bb" (26\25 = 1, 26 Mod 25 = 1) and 50 gives
        ' "ca".
        If vInd > 25 Then
            Dim vResto As Integer
            vResto = vInd Mod 25
            vLetra = vLetra & VB6VariantMethods.Chr6(vInd \ 25 + 97) & VB6VariantMethods.Chr6(vResto + 97)
        Else
            vLetra = "a" & VB6VariantMethods.Chr6(vInd + 96)
        End If

        fBuscaNroProximoItem = vLetra

    End Function

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Picklist errors go to the shared error handler with code 16 and the "Picklist" label.
        ' The cursor is restored afterwards, as in PL1_Change.
        Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        '** Direciona para Movimentação a aba de Grades

        If SSTab1.Tab = 0 Then
            ' Returning to tab 0, the grid tab, triggers the Movimentacao toolbar action.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Movimentacao)
        End If

    End Sub

End Class
