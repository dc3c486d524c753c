' Shows the evaluation sheets of one edition in the grAval grid and lets a privileged user open
' one for editing. Form_Load fills the type, branch and edition combos, and picking an edition
' runs SetaStatusBar, which loads the edition parameters into oFP and shows the filters its
' Abrangencia uses, then sCarregaGrid. Staff chosen through the selector form or the CRMATR1
' control are kept in mCodPessoas, in the same order as lstColabSelecionados, and sCarregaGrid
' narrows the grid to them when any exist. A grid click copies the row's edition, person code and
' identification key into oFichaTab, which the EDITA toolbar button hands to f77AvalFichasEdita
' together with oFP. fLoad stops combo Click handlers from rebuilding the grid while combos are
' being refilled.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports CRAudit80
Imports VBLibrary

Friend Class f77AvalFichas
    Inherits VB6Form

    ''' <summary>
    ''' Declared WithEvents so its Selecao event can merge the people picked there into mCodPessoas.
    ''' </summary>
    Private WithEvents fCadFichaDetalheColabs As f77CadFichaDetalheColabs
    '
    Private sEdicao As String = ""
    Private fModo As Short
    ''' <summary>
    ''' Used as the For Each variable in sCarregaGrid, so after a reload it holds the last sheet
    ''' visited.
    ''' </summary>
    Private oFD As New o77ParamDet
    ''' <summary>
    ''' Parameters of the current edition, loaded by SetaStatusBar; its Abrangencia decides which
    ''' filters, grid columns and filter parsing apply.
    ''' </summary>
    Private oFP As New o77Param
    Private oCadFD As New o77CadParamDet
    Private oCadFP As New o77CadParam
    Private oCadFDAval As New o77CadParamDetTpAval
    '
    Private oCadFichaTab As New o77CadFichaTab
    ''' <summary>
    ''' Sheet picked in the grid (edition, person code, identification key), passed to the edit form
    ''' by the EDITA button.
    ''' </summary>
    Private oFichaTab As New o77FichaTab
    ''' <summary>
    ''' Edition code. SetaStatusBar sets it from the edition combo, but grid clicks overwrite it
    ''' with the clicked row's edition.
    ''' </summary>
    Private mEdicao As String = ""
    ''' <summary>
    ''' One-based collection of person codes, kept index for index with lstColabSelecionados, so
    ''' list item k is collection item k + 1.
    ''' </summary>
    Private mCodPessoas As New Collection
    Private mAvaliadores As New Collection
    Private mAbortado As Boolean
    Private mAbrangencia As Short
    Private mTipoAvaliacao As Short
    Private mTipoAvaliador As Short
    '
    Private mFDAval As New o77ParamDetTpAval
    Private fAvalFichasEdita As New f77AvalFichasEdita
    '
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' True while the form or the filter combos are being filled, so the combos' Click handlers
    ''' skip their grid reload.
    ''' </summary>
    Private fLoad As Boolean
    '
    Private Sub cmdRemoveSel_Click() Handles cmdRemoveSel.Click
        ' ListIndex is zero-based and Collection is one-based, hence the + 1. The collection is
        ' updated before RemoveItem, while ListIndex still points at the selected entry.
        If lstColabSelecionados.ListIndex >= 0 Then
            mCodPessoas.Remove(lstColabSelecionados.ListIndex + 1)
            lstColabSelecionados.RemoveItem(lstColabSelecionados.ListIndex)
        End If
        ' Runs even when nothing was selected, so the click also refreshes the grid.
        Call sCarregaGrid()
    End Sub

    Private Sub cmdRemoveTodos_Click() Handles cmdRemoveTodos.Click
        ' Both the list and the collection are cleared so they stay paired; an empty collection
        ' makes sCarregaGrid use the combo filters again.
        lstColabSelecionados.Clear()
        mCodPessoas = New Collection
        Call sCarregaGrid()
    End Sub

    ''' <summary>
    ''' Merges the selector's people into mCodPessoas without duplicates. For example, {10, 20}
    ''' merged with {20, 30} gives {10, 20, 30}.
    ''' </summary>
    Private Sub fCadFichaDetalheColabs_Selecao(ByVal pCodPessoas As Collection) Handles fCadFichaDetalheColabs.Selecao
        Dim i As Short
        Dim j As Short
        Dim bExiste As Boolean
        '
        For j = 1 To pCodPessoas.Count
            bExiste = False
            For i = 1 To mCodPessoas.Count
                If mCodPessoas.Item(i) = pCodPessoas.Item(j) Then
                    bExiste = True
                    Exit For
                End If
            Next i
            '
            If Not bExiste Then mCodPessoas.Add(pCodPessoas.Item(j))
        Next j
        '
        lstColabSelecionados.Clear()
        If mCodPessoas.Count > 0 Then
            For j = 1 To mCodPessoas.Count
                ' The external registration number is padded or cut to 10 characters so names line
                ' up; "123" becomes "123       - " followed by the name.
                lstColabSelecionados.AddItem(Strings.Left(oModObj.CR_fGetMatrExterna(mCodPessoas.Item(j)) & Space(10), 10) & " - " & oModObj.CR_fGetNomePessoa(mCodPessoas.Item(j)))
            Next j
        End If
        Call sCarregaGrid()
    End Sub

    Private Sub cbSelFilial_Click() Handles cbSelFilial.Click
        ' These filter combos reload the grid only after loading has finished; see fLoad.
        If Not fLoad Then sCarregaGrid()
    End Sub

    Private Sub cbSelFiltro2_Click() Handles cbSelFiltro2.Click
        If Not fLoad Then sCarregaGrid()
    End Sub

    Private Sub cbSelTipoAvaliacao_Click() Handles cbSelTipoAvaliacao.Click
        If Not fLoad Then sCarregaGrid()
    End Sub

    Private Sub cmdSelecionaColabs_Click() Handles cmdSelecionaColabs.Click
        Dim iNiv As Short
        '
        fCadFichaDetalheColabs = New f77CadFichaDetalheColabs
        fCadFichaDetalheColabs.CR_FP = oFP
        fCadFichaDetalheColabs.CR_NroFilial = 0
        fCadFichaDetalheColabs.CR_CodLotacao = ""
        fCadFichaDetalheColabs.CR_CodGrupoCargos = ""
        fCadFichaDetalheColabs.CR_CodCargo = ""
        If cbSelFilial.ListIndex > 0 Then
            fCadFichaDetalheColabs.CR_NroFilial = CShort(cbSelFilial.List(cbSelFilial.ListIndex))
        End If
        If cbSelEdicao.ListIndex >= 0 Then
            If cbSelFiltro2.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    Case 3
                        ' The code is the trimmed text before the first hyphen of the combo entry,
                        ' matching the "code - name" format the loaders write. For example, "ADM01
                        ' - Administração" gives "ADM01".
                        fCadFichaDetalheColabs.CR_CodLotacao = Trim(Strings.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))
                    Case 4, 5
                        fCadFichaDetalheColabs.CR_CodGrupoCargos = Trim(Strings.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))
                    Case 6, 7
                        fCadFichaDetalheColabs.CR_CodCargo = Trim(Strings.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))
                End Select
            End If
        End If
        '
        fCadFichaDetalheColabs.Exibe(True)
        '
    End Sub

    ''' <summary>
    ''' The order matters: fLoad is raised first, then the data-access objects get the shared
    ''' connection, the CRMATR1 control is started, and the combos are filled. fLoad is cleared only
    ''' at the end.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Dim sSQL As String
        Dim oRs As ADODB.Recordset
        '
        mCodPessoas = New Collection
        ' Privilege key later checked before editing from the toolbar or a double-click.
        lsUsrPrivInd = D_DES.D_Priv.AVALFICHAS
        '
        fLoad = True
        '
        CRTBAR1.CR_SetBarra("020000000")
        '
        Me.Icon = FMDI.Icon
        'Posiciona o Formulário na Área de Trabalho
        Me.Top = 15
        Me.Left = 15
        '
        ' Configura prop BD da matriz
        oCadFP.BDConexao = HSIS.BDConexao
        oCadFP.BDClasse = HSIS.BDClasse
        oCadFDAval.BDConexao = HSIS.BDConexao
        oCadFDAval.BDClasse = HSIS.BDClasse
        oCadFichaTab.BDConexao = HSIS.BDConexao
        oCadFichaTab.BDClasse = HSIS.BDClasse
        ' --------------------
        'Seta as props de configuracao da matriz para ñ exibir nada
        With MATRIC
            .Candidato = 0     ' ñ carrega candidato
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crTipoCADNenhum ' ñ carrega cadastro
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crTipoPessoaNenhum ' ñ carrega pessoa
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crNroNenhum    ' ñ carrega as ultimas situacoes
            .PermiteSelecao = True
        End With
        ' Connects the CRMATR1 selector, whose Resposta event adds people to mCodPessoas.
        Call CR_fStartMATRIC(CRMATR1)
        mAbrangencia = 0
        '
        cbSelTipoAvaliacao.Clear()
        ' sCarregaGrid parses the number before the hyphen of these entries and compares it to
        ' each sheet's TipoAvaliacao; index 0 ("TODAS") means no type filter.
        cbSelTipoAvaliacao.AddItem("TODAS")
        cbSelTipoAvaliacao.AddItem("1 - Competências")
        cbSelTipoAvaliacao.AddItem("2 - Metas")
        cbSelTipoAvaliacao.AddItem("3 - Potencial")
        cbSelTipoAvaliacao.ListIndex = 0
        oModObj.CR_sCarregaFiliais(cbSelFilial, 1)
        '
        sCarregaCBEdicoes(cbSelEdicao)
        fLoad = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Select Case Button.Key
            Case "EDITA"
                ' Editing needs the alter privilege. The edit form gets the sheet from the last
                ' grid click and the current edition parameters.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlter, 0) Then
                    fAvalFichasEdita = New f77AvalFichasEdita
                    fAvalFichasEdita.CR_FichaTab = oFichaTab
                    fAvalFichasEdita.CR_Param = oFP
                    fAvalFichasEdita.Exibe()
                End If

            Case "SAI"
                VB6Methods.Unload6(Me)
        End Select
    End Sub

    Private Sub cbSelEdicao_Click() Handles cbSelEdicao.Click
        ' SetaStatusBar clears and refills cbSelFiltro2. With fLoad raised, that combo's Click
        ' does not reload the grid, so the single explicit sCarregaGrid runs once, after oFP is up
        ' to date.
        fLoad = True
        Call SetaStatusBar(False)
        sCarregaGrid()
        fLoad = False
    End Sub

    ''' <summary>
    ''' Resets the status panels, the second filter and mAbrangencia, then takes the edition from
    ''' the combo, or from column 0 of the current grid row when pEdita is True. If no edition
    ''' results, oFP and the filter visibility keep their previous values.
    ''' </summary>
    Private Sub SetaStatusBar(ByVal pEdita As Boolean)
        '
        mEdicao = ""
        '
        With stBar1.Panels
            .Item(1).Text = "Edição: "
            .Item(2).Text = "Nome: "
            .Item(3).Text = "Abrangência: "
            .Item(4).Text = "Fichas s/ aval: "
        End With
        '
        cbSelFiltro2.Clear()
        mAbrangencia = 0
        '
        If cbSelEdicao.ListIndex > -1 Then
            mEdicao = cbSelEdicao.List(cbSelEdicao.ListIndex)
        End If
        '
        If pEdita Then
            With grAval
                .Col = 0
                mEdicao = Trim(.Text)
            End With
        End If
        '
        If mEdicao <> "" Then
            ' Busca parametros e carrega stBar
            oFP = oCadFP.BuscaFicha(HSIS.CodEmpresa, mEdicao)
            With stBar1.Panels
                .Item(1).Text = .Item(1).Text & mEdicao
                .Item(2).Text = .Item(2).Text & oFP.Nome
                .Item(3).Text = .Item(3).Text & fBuscaNomeAbrangencia(oFP.Abrangencia)
                ' Panel 4 is replaced rather than appended to, and sCarregaGrid overwrites it with
                ' the count of sheets without an evaluator right after cbSelEdicao_Click calls
                ' this method.
                .Item(4).Text = "Status: " & If(oFP.Finalizada = 1, "Fechada", "Aberta")
            End With

            mAbrangencia = oFP.Abrangencia

            cbSelFilial.Visible = False
            lblSelFilial.Visible = False

            lblSelFiltro2.Visible = False
            cbSelFiltro2.Visible = False

            ' The branch combo is shown for Abrangencia 2, 3, 5 and 7. The second filter shows
            ' lotações for 3, activity groups for 4 and 5, and positions for 6 and 7. For 1, 8 and
            ' any other value both stay hidden.
            Select Case oFP.Abrangencia
                Case 2
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                Case 3
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    Call sCarregaLotacoes(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Lotação"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True
                Case 4
                    Call sCarregaGrupoAtividades(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Grupo de Atividades"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True
                Case 5
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    Call sCarregaGrupoAtividades(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Grupo de Atividades"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True
                Case 6
                    Call sCarregaCargos(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Cargo"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True
                Case 7
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    Call sCarregaCargos(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Cargo"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True
            End Select
        End If
    End Sub

    Private Sub sCarregaCargos(ByRef pObj As VB6ComboBox)
        On Error GoTo ErrorHandler
        '
        Dim sSQL As String
        Dim oRs As ADODB.Recordset
        '
        sSQL = "SELECT CodCargo, Denominacao"
        pObj.Clear()
        sSQL = sSQL & " FROM CES_CARGO"
        sSQL = sSQL & " WHERE "
        ' Single quotes are doubled so the company code stays inside the SQL literal.
        sSQL = sSQL & "CES_CARGO.CodEmpresa = '" & Replace(P_EmpCargo, "'", "''") & "'"
        sSQL = sSQL & " AND "
        sSQL = sSQL & "CES_CARGO.Habilitado = 0"
        sSQL = sSQL & " ORDER BY "
        sSQL = sSQL & "CodCargo ASC"
        '
        oRs = HSIS.BDConexao.Execute(sSQL)
        pObj.AddItem("TODOS")
        Do While Not oRs.EOF
            ' The code is padded to 8 characters before " - ", the separator the filter parsing
            ' splits on.
            pObj.AddItem(Strings.Left(oRs.Fields("CodCargo").Value & Space(8), 8) & " - " & oRs.Fields("Denominacao").Value)
            oRs.MoveNext()
        Loop
        If pObj.ListCount > 0 Then
            pObj.ListIndex = 0
        End If
' The normal path falls through to this cleanup, where Resume Next keeps a failed Close from
' raising.
FIM:
        On Error Resume Next
        If Not oRs Is Nothing Then oRs.Close()
        oRs = Nothing
        Exit Sub
        '
ErrorHandler:
        ' The shared handler decides the outcome: 3 resumes at the next statement, 4 retries the
        ' failing one, and 1 or 2 leave the sub.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaCargos")
            Case 1 ' retorne
            Case 2 'aborte
            Case 3 'continue
                Resume Next
            Case 4 'resume
                Resume
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern as sCarregaCargos for lotações of P_EmpLotac. Codes are trimmed and padded to
    ''' 17 characters and names to 70, after a leading "TODAS" entry.
    ''' </summary>
    Private Sub sCarregaLotacoes(ByRef pObj As VB6ComboBox)
        On Error GoTo ErrorHandler
        Dim sSQL As String
        Dim oRs As ADODB.Recordset
        '
        sSQL = "SELECT lotCodLotacao, lotDenominacao"
        sSQL = sSQL & " FROM "
        sSQL = sSQL & "LOTACAO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & "lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
        sSQL = sSQL & " AND "
        sSQL = sSQL & "lotHabilitado = 0"
        sSQL = sSQL & " ORDER BY "
        sSQL = sSQL & "lotCodLotacao ASC"
        '
        oRs = HSIS.BDConexao.Execute(sSQL)
        With pObj
            .Clear()
            .AddItem("TODAS")
            Do While Not oRs.EOF
                .AddItem(Strings.Left(Trim(oRs.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & _
                  Strings.Left(Trim(oRs.Fields("lotDenominacao").Value) & Space(70), 70))
                oRs.MoveNext()
            Loop
            If .ListCount > 0 Then
                .ListIndex = 0
            End If
        End With
FIM:
        On Error Resume Next
        If Not oRs Is Nothing Then oRs.Close()
        oRs = Nothing
        Exit Sub
        '
ErrorHandler:
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaLotacoes")
            Case 1 ' retorne
            Case 2 'aborte
            Case 3 'continue
                Resume Next
            Case 4 'resume
                Resume
        End Select
    End Sub

    ''' <summary>
    ''' These locals shadow the form's fields of the same names, so loading editions never disturbs
    ''' the grid selection held in oFichaTab.
    ''' </summary>
    Private Sub sCarregaCBEdicoes(ByVal pCombo As VB6ComboBox)
        Dim oFichaTab As New o77FichaTab
        Dim oCadFichaTab As New o77CadFichaTab

        ' Configura prop BD da matriz
        oCadFichaTab.BDClasse = HSIS.BDClasse
        oCadFichaTab.BDConexao = HSIS.BDConexao
        ' --------------------
        With oCadFichaTab
            pCombo.Clear()
            .CarregaEdicoes(HSIS.CodEmpresa, 1)

            For Each oFichaTab In .Fichas
                ' Concatenating with "" turns a missing edition value into an empty string before
                ' the item is added.
                pCombo.AddItem(CStr(oFichaTab.Edicao & ""))
            Next oFichaTab
            '
            If pCombo.ListCount > 0 Then
                pCombo.ListIndex = 0
            Else
                VB6Methods.MsgBox6("Nenhuma edição ativa existente!" & vbNewLine & "Verifique o cadastro de parâmetros das fichas", MsgBoxStyle.Critical, "Aviso")
                ' With no editions, the frames are disabled so no filter or staff selection can be
                ' used on an empty form.
                fraFiltroSelecao.Enabled = False
                fraColaborador.Enabled = False
                fraColaboradores.Enabled = False
                fraFicha.Enabled = False
            End If
        End With
    End Sub

    Private Sub sCarregaGrupoAtividades(ByRef pObj As VB6ComboBox)
        ' Errors are ignored, so a failed query leaves oRs as Nothing; the loop condition checks
        ' for that before reading EOF.
        On Error Resume Next
        Dim sSQL As String
        Dim oRs As ADODB.Recordset
        '
        sSQL = "SELECT GA.CodGrupo, GA.Denominacao"
        pObj.Clear()
        ' Activity groups are found through EMPRESA_DESCRITOR, which maps the current company to
        ' the company that owns its positions.
        sSQL = sSQL & " FROM CES_GRUPO_ATIVIDADE GA, EMPRESA_DESCRITOR ED"
        sSQL = sSQL & " WHERE GA.CodEmpresa = ED.dcrCodEmpCargo"
        sSQL = sSQL & " AND ED.dcrCodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        '
        oRs = HSIS.BDConexao.Execute(sSQL)
        pObj.AddItem("TODOS")
        Do While Not oRs Is Nothing AndAlso Not oRs.EOF
            pObj.AddItem(Strings.Left(oRs.Fields("CodGrupo").Value & Space(8), 8) & " - " & oRs.Fields("Denominacao").Value)
            oRs.MoveNext()
        Loop
        If pObj.ListCount > 0 Then
            pObj.ListIndex = 0
        End If
        '
        If Not oRs Is Nothing Then oRs.Close()
        oRs = Nothing
        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the activity group of a position in the current company, or "" when none is found or
    ''' any step fails under Resume Next.
    ''' </summary>
    Private Function fGetCodGrupoAtividades(ByVal pCodcargo As String) As String
        On Error Resume Next
        Dim sSQL As String
        Dim oRs As ADODB.Recordset
        '
        sSQL = "SELECT CA.CodGrupo"
        fGetCodGrupoAtividades = ""
        sSQL = sSQL & " FROM CES_CLASSE_CARGO CA, EMPRESA_DESCRITOR ED"
        sSQL = sSQL & " WHERE CA.CodEmpresa = ED.dcrCodEmpCargo"
        sSQL = sSQL & " AND ED.dcrCodEmpresa='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND CA.CodCargo='" & Replace(pCodcargo, "'", "''") & "'"
        '
        oRs = HSIS.BDConexao.Execute(sSQL)
        If Not oRs.EOF Then
            fGetCodGrupoAtividades = "" & oRs.Fields("CodGrupo").Value
        End If
        If Not oRs Is Nothing Then oRs.Close()
        oRs = Nothing
        Exit Function
    End Function

    Private Sub sMontaGrids()
        ' Rebuilds the header row from scratch. Columns 2 to 5 get width 0, which hides them,
        ' unless oFP.Abrangencia uses that key: branch for 2, 3, 5 and 7, lotação for 3, group for
        ' 4 and 5, position for 6 and 7.
        With grAval
            .Clear()
            .Cols = 10
            .Rows = 30
            .Row = 0
            '
            .Col = 0
            .ColAlignment(0) = 2
            .ColWidth(0) = 850
            .Text = "Edição"
            '
            .Col = 1
            .ColAlignment(1) = 2
            .ColWidth(1) = 1500
            .Text = "Tipo Avaliação"
            '
            .Col = 2
            .ColAlignment(2) = 2
            .ColWidth(2) = 800
            Select Case oFP.Abrangencia
                Case 2, 3, 5, 7
                Case Else
                    .ColWidth(2) = 0
            End Select
            .Text = "Filial"
            '
            .Col = 3
            .ColAlignment(3) = 2
            .ColWidth(3) = 3500
            Select Case oFP.Abrangencia
                Case 3
                Case Else
                    .ColWidth(3) = 0
            End Select
            .Text = "Lotação"
            '
            .Col = 4
            .ColAlignment(4) = 2
            .ColWidth(4) = 2500
            Select Case oFP.Abrangencia
                Case 4, 5
                Case Else
                    .ColWidth(4) = 0
            End Select
            .Text = "Grupo de Atividades"
            '
            .Col = 5
            .ColAlignment(5) = 2
            .ColWidth(5) = 3500
            Select Case oFP.Abrangencia
                Case 6, 7
                Case Else
                    .ColWidth(5) = 0
            End Select
            .Text = "Cargo"
            '
            .Col = 6
            .ColAlignment(6) = 2
            ' The name column takes the remaining width, with 360 left as margin. For example, a
            ' grid 12000 wide with visible widths 850 + 1500 + 800 + 3500 gives 12000 − 7010 =
            ' 4990; anything under 3500 is raised to 3500.
            .ColWidth(6) = (.Width - (.ColWidth(0) + .ColWidth(1) + .ColWidth(2) + .ColWidth(3) + .ColWidth(4) + .ColWidth(5) + 360))
            If .ColWidth(6) < 3500 Then
                .ColWidth(6) = 3500
            End If
            .Text = "Colaborador"
            '
            .Col = 7
            ' Columns 7 and 8 are hidden stores read back by the click handlers and by
            ' fGridJaExisteFicha.
            .ColWidth(7) = 0 ' Cod Pessoa avaliado
            .Text = ""
            .Col = 8
            .ColWidth(8) = 0 ' Cod Identificação
            .Text = ""
        End With
    End Sub

    ''' <summary>
    ''' Reloads every sheet of the edition (or of edition "" when none is selected), refreshes the
    ''' count panel and redraws the grid. With people selected it lists their own sheets or a
    ''' fallback sheet; otherwise it applies the branch and second-filter combos.
    ''' </summary>
    Private Sub sCarregaGrid()
        Dim sCodPessoaAvaliado As Integer
        Dim sTipoAval As Short
        Dim sNroFilial As Short
        Dim sCodLotacao As String = ""
        Dim sCodCargo As String = ""
        Dim sCodGrupoAtivid As String = ""
        Dim bAchou As Boolean
        Dim SubChaveAvaliado As Collection = New Collection
        Dim SubChaveLotacao As Collection = New Collection
        Dim SubChaveCargo As Collection = New Collection
        Dim SubChaveGrupoAtividade As Collection = New Collection
        Dim PessoaAnterior As Integer
        Dim TipoAvalAnterior As Short

        '
        If cbSelEdicao.ListIndex < 0 Then
            oCadFichaTab.BuscaAvaliados("", HSIS.CodEmpresa, 1, True)
        Else
            oCadFichaTab.BuscaAvaliados(mEdicao, HSIS.CodEmpresa, 1, True)
        End If
        '
        stBar1.Panels.Item(4).Text = "Fichas s/ aval: " & CStr(oCadFichaTab.NroFichasSemAval(mEdicao)) & "/" & CStr(oCadFichaTab.Fichas.Count)
        '
        Call sMontaGrids()
        ' Redraw stays off while rows are written and is restored at the end.
        grAval.Redraw = False
        '
        Dim iNroLin As Short
        iNroLin = 1
        '
        Dim i As Short
        Dim j As Short
        If mCodPessoas.Count > 0 Then
            For i = 1 To mCodPessoas.Count
                Dim AchouSub As Boolean = False
                sNroFilial = oModObj.CR_fGetFilialPessoa(mCodPessoas(i))
                sCodLotacao = oModObj.CR_fGetCodLotPessoa(mCodPessoas(i))
                sCodCargo = oModObj.CR_f76GetCodCargo(mCodPessoas(i))
                sCodGrupoAtivid = fGetCodGrupoAtividades(sCodCargo)
                '
                SubChaveAvaliado.Add(sNroFilial)
                SubChaveLotacao.Add(sCodLotacao)
                SubChaveCargo.Add(sCodCargo)
                SubChaveGrupoAtividade.Add(sCodGrupoAtivid)

                ' Reset per person so the repeat check below starts fresh.
                PessoaAnterior = 0
                TipoAvalAnterior = 0

                For Each oFD In oCadFichaTab.Fichas
                    ' Index 0 or none means every type; otherwise the number before the hyphen,
                    ' for example "2" from "2 - Metas", must equal TipoAvaliacao.
                    If cbSelTipoAvaliacao.ListIndex <= 0 OrElse oFD.TipoAvaliacao = Trim(Strings.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1)) Then
                        If (oFD.CodPessoaAvaliado = mCodPessoas(i)) Then
                            ' And binds tighter than Or, so a sheet is skipped only when it
                            ' repeats both the person and the type of the sheet just before it.
                            ' For example, (10, type 1), (10, type 1), (10, type 2) adds the first
                            ' and the third. Only adjacent repeats are caught.
                            If (PessoaAnterior <> oFD.CodPessoaAvaliado) Or (PessoaAnterior = oFD.CodPessoaAvaliado) And (TipoAvalAnterior <> oFD.TipoAvaliacao) Then
                                AchouSub = True
                                Call sGridIncluiFicha(oFD, iNroLin)
                            End If
                        End If
                    End If
                    ' Tracked for every sheet visited, including filtered ones, so the comparison
                    ' is always with the preceding sheet in Fichas.
                    PessoaAnterior = oFD.CodPessoaAvaliado
                    TipoAvalAnterior = oFD.TipoAvaliacao
                Next
                '
                ' Se nao achou a sub chave no preenchimento busca as outras fichas TB da SUB CHAVE ----------------------------
                If Not AchouSub Then
                    For Each oFD In oCadFichaTab.Fichas
                        ' Cleared for each sheet, so a match from an earlier sheet does not carry
                        ' over.
                        AchouSub = False
                        Select Case oFD.Abrangencia '------------ Empresa - Filial - Lotação - Cargo - Grupo - Individual
                            Case 2
                                If oFD.NroFilial = SubChaveAvaliado(i) Then
                                    AchouSub = True
                                End If
                            Case 3
                                If oFD.NroFilial = SubChaveAvaliado(i) AndAlso oFD.CodLotacao = SubChaveLotacao(i) Then
                                    AchouSub = True
                                End If
                            Case 4
                                If oFD.CodGrupoCargos = SubChaveGrupoAtividade(i) Then
                                    AchouSub = True
                                End If
                            Case 5
                                If oFD.NroFilial = SubChaveAvaliado(i) AndAlso oFD.CodGrupoCargos = SubChaveGrupoAtividade(i) Then
                                    AchouSub = True
                                End If
                            Case 6
                                If oFD.CodCargo = SubChaveCargo(i) Then
                                    AchouSub = True
                                End If
                            Case 7
                                If oFD.NroFilial = SubChaveAvaliado(i) AndAlso oFD.CodCargo = SubChaveCargo(i) Then
                                    AchouSub = True
                                End If
                        End Select
                        '

                        If AchouSub Then
                            If cbSelTipoAvaliacao.ListIndex <= 0 OrElse _
                             oFD.TipoAvaliacao = Trim(Strings.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1)) Then
                                If fGridJaExisteFicha(oFD) Then
                                    ' Both branches leave the loop at the first match, so at most
                                    ' one fallback row is added per person, and none when that
                                    ' sheet is already in the grid.
                                    Exit For
                                Else
                                    Call sGridIncluiFicha(oFD, iNroLin)
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
            Next i
        Else
            iNroLin = 1
            For Each oFD In oCadFichaTab.Fichas
                If cbSelTipoAvaliacao.ListIndex <= 0 OrElse _
                 oFD.TipoAvaliacao = Trim(Strings.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1)) Then
                    If mCodPessoas.Count = 0 Then
                        ' The branch filter applies only while its combo is visible and not on its
                        ' first entry.
                        If cbSelFilial.ListCount > 0 AndAlso cbSelFilial.ListIndex > 0 And cbSelFilial.Visible AndAlso oFD.NroFilial <> cbSelFilial.List(cbSelFilial.ListIndex) Then
                            GoTo ProxFicha
                        End If
                        If cbSelFiltro2.ListCount > 0 Then
                            Select Case oFP.Abrangencia
                                Case 3
                                    If cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible Then
                                        If oFD.CodLotacao <> Trim(Strings.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1)) Then
                                            GoTo ProxFicha
                                        End If
                                    End If
                                Case 4, 5
                                    If cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible Then
                                        If oFD.CodGrupoCargos <> Trim(Strings.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1)) Then
                                            GoTo ProxFicha
                                        End If
                                    End If
                                Case 6, 7
                                    If cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible Then
                                        If oFD.CodCargo <> Trim(Strings.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1)) Then
                                            GoTo ProxFicha
                                        End If
                                    End If
                                Case Else
                            End Select
                        End If
                    End If
                    If ((PessoaAnterior <> oFD.CodPessoaAvaliado) Or (PessoaAnterior = oFD.CodPessoaAvaliado) And (TipoAvalAnterior <> oFD.TipoAvaliacao)) Then
                        Call sGridIncluiFicha(oFD, iNroLin)
                    End If
                End If
' Filtered sheets jump here so the previous-person and previous-type trackers are still updated.
ProxFicha:
                PessoaAnterior = oFD.CodPessoaAvaliado
                TipoAvalAnterior = oFD.TipoAvaliacao
            Next oFD
        End If
        grAval.Redraw = True
    End Sub

    ''' <summary>
    ''' Scans the grid rows and reports whether any holds pFD's identification key in hidden column
    ''' 8.
    ''' </summary>
    Private Function fGridJaExisteFicha(ByVal pFD As o77ParamDet) As Boolean
        '
        Dim i As Short
        Dim bAchou As Boolean

        i = 1
        bAchou = False
        With grAval
            For i = 1 To CInt(grAval.Rows - 1)
                .Col = 1
                If .Text <> "" Then
                    'Obs: A coluna 8 guarda a chave de identificação da ficha
                    .Row = i
                    .Col = 8
                    If .Text = pFD.ChvIdentificacao Then
                        bAchou = True
                        Exit For
                    End If
                End If
            Next
        End With
        '
        fGridJaExisteFicha = bAchou
    End Function

    ''' <summary>
    ''' Writes pFD into row iPos and adds one row to the grid on each call, so spare blank rows
    ''' remain below. Because iPos is ByRef, the caller's line counter advances.
    ''' </summary>
    Private Sub sGridIncluiFicha(ByVal pFD As o77ParamDet, ByRef iPos As Short)
        '
        Dim sNomePessoa As String = ""
        Dim sCodPessoaAvaliado As Integer = 0
        Dim oFD As New o77FichaTab
        '
        oFD.ChvIdentificacao = pFD.ChvIdentificacao
        oFD.Edicao = pFD.Edicao
        oFD.CodAvaliado = pFD.CodPessoaAvaliado
        '
        With grAval
            .Rows += 1
            '
            .Row = iPos
            .Col = 0
            .Text = pFD.Edicao
            '
            .Col = 1
            ' Only types 1 to 3 get a label; any other value leaves the cell blank.
            Select Case pFD.TipoAvaliacao
                Case 1
                    .Text = CStr(pFD.TipoAvaliacao) & " - Competência"
                Case 2
                    .Text = CStr(pFD.TipoAvaliacao) & " - Metas"
                Case 3
                    .Text = CStr(pFD.TipoAvaliacao) & " - Potencial"
            End Select
            '
            .Col = 2
            .Text = CStr(pFD.NroFilial)
            '
            .Col = 3
            ' " - " is the placeholder shown when the sheet has no value for that key.
            .Text = " - "
            If pFD.CodLotacao <> "" Then
                .Text = pFD.AvalCodLotacao & " - " & pFD.AvalNomeLotacao
            End If
            '
            .Col = 4
            .Text = " - "
            If pFD.CodGrupoCargos <> "" Then
                .Text = pFD.CodGrupoCargos & " - " & oModObj.CR_fGetNomeGrupoAtividade(pFD.CodGrupoCargos)
            End If
            '
            .Col = 5
            .Text = " - "
            If pFD.CodCargo <> "" Then
                .Text = pFD.AvalCodCargo & " - " & pFD.AvalNomeCargo
            End If
            '
            sCodPessoaAvaliado = CInt("" & 0 & pFD.AvalNroMatr)
            sNomePessoa = pFD.AvalNomeExtenso & ""
            .Col = 6
            .Text = CStr(sCodPessoaAvaliado) & If(sNomePessoa <> "", " - " & sNomePessoa, "")
            '
            .Col = 7
            .Text = CStr(pFD.CodPessoaAvaliado)
            '
            .Col = 8
            .Text = pFD.ChvIdentificacao
            '
            If pFD.SemAvaliador Then
                Dim j As Short
                For j = 0 To CShort(.Cols - 1)
                    .Col = j
                    .ColSel = .Cols - 1
                    .CellBackColor = VB6Support.FromOleColor6(&HC0C0FF)
                Next j
            End If
            '
            iPos = iPos + 1
        End With
    End Sub

    ''' <summary>
    ''' Gives the label for sub-types 1 to 4; any other value returns Nothing.
    ''' </summary>
    Private Function fBuscaNomeSubTipoAvaliacao(ByVal pSubTipoAval As Short) As String
        Select Case pSubTipoAval
            Case 1 '90 -
                fBuscaNomeSubTipoAvaliacao = "1 - 90 graus"
            Case 2 '180
                fBuscaNomeSubTipoAvaliacao = "2 - 180 graus"
            Case 3 '270
                fBuscaNomeSubTipoAvaliacao = "3 - 270 graus"
            Case 4 '360
                fBuscaNomeSubTipoAvaliacao = "4 - 360 graus"
        End Select
    End Function

    ''' <summary>
    ''' Gives the label shown in status panel 3 for Abrangencia 1 to 8; any other value returns
    ''' Nothing.
    ''' </summary>
    Private Function fBuscaNomeAbrangencia(ByVal pAbrang As Short) As String
        Select Case pAbrang
            Case 1 ' Empresa
                fBuscaNomeAbrangencia = "1 - Empresa"
            Case 2 ' Filial
                fBuscaNomeAbrangencia = "2 - Empresa/Filial"
            Case 3 ' Lotação
                fBuscaNomeAbrangencia = "3 - Empresa/Filial/Lotação"
            Case 4 ' Grupo
                fBuscaNomeAbrangencia = "4 - Empresa/Grupo Atividade"
            Case 5 ' Grupo
                fBuscaNomeAbrangencia = "5 - Empresa/Filial/Grupo Atividade"
            Case 6 ' Cargo
                fBuscaNomeAbrangencia = "6 - Empresa/Cargo"
            Case 7 ' Cargo
                fBuscaNomeAbrangencia = "7 - Empresa/Filial/Cargo"
            Case 8 ' Individual
                fBuscaNomeAbrangencia = "8 - Empresa/Colaborador"
        End Select
    End Function

    ''' <summary>
    ''' A click on a filled row copies its edition, person code (column 7) and key (column 8) into a
    ''' new oFichaTab and selects the whole row. A click on a blank row leaves the previous
    ''' selection in oFichaTab but puts the toolbar back in its initial state.
    ''' </summary>
    Private Sub grAval_Click() Handles grAval.Click
        'Passamos para o modo InfoView
        CRTBAR1.CR_SetBarra("020000000")
        'Posiciona na coluna Descricao
        With grAval
            .Col = 0
            If .Text <> "" Then
                oFichaTab = New o77FichaTab
                ' This overwrites the edition chosen in the combo until the next edition
                ' selection.
                mEdicao = grAval.Text & ""
                oFichaTab.Edicao = mEdicao
                .Col = 7
                oFichaTab.CodAvaliado = CInt(.Text)
                .Col = 8
                oFichaTab.ChvIdentificacao = .Text
                .Col = 0
                .ColSel = .Cols - 1
                CRTBAR1.CR_SetBarra("010000000")
            End If
        End With
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        ' Shows the selector's error, then resets the control so it can be used again.
        Call oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
        CRMATR1.CR_Reset()
    End Sub

    ''' <summary>
    ''' On success, the chosen person is added once, in matching order, to both mCodPessoas and the
    ''' list. The grid is then reloaded and the selector reset; a failed response restarts the
    ''' selector instead.
    ''' </summary>
    Public Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        Dim i As Short
        Dim iContinua As Boolean
        '
        If Status Then
            For i = 1 To mCodPessoas.Count
                If mCodPessoas(i) = CRMATR1.CR_oCodPessoa Then
                    iContinua = True
                    Exit For
                End If
            Next i
            If Not iContinua Then
                mCodPessoas.Add(CRMATR1.CR_oCodPessoa)
                lstColabSelecionados.AddItem(Strings.Left(oModObj.CR_fGetMatrExterna(CRMATR1.CR_oCodPessoa) & Space(10), 10) & " - " & oModObj.CR_fGetNomePessoa(CRMATR1.CR_oCodPessoa))
            End If
            Call sCarregaGrid()
            CRMATR1.CR_Reset()
        Else
            ' Conecta a matric
            Call CR_fStartMATRIC(CRMATR1)
        End If
    End Sub

    ''' <summary>
    ''' Does the same as a single click, but only with the alter privilege. It then asks the toolbar
    ''' to press its edit button and reloads the grid afterwards.
    ''' </summary>
    Private Sub grAval_DblClick() Handles grAval.DblClick
        CRTBAR1.CR_SetBarra("020000000")
        'Posiciona na coluna descricao
        With grAval
            .Col = 0
            If .Text <> "" Then
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAlter, 0) Then
                    oFichaTab = New o77FichaTab
                    mEdicao = grAval.Text & ""
                    oFichaTab.Edicao = mEdicao
                    .Col = 7
                    oFichaTab.CodAvaliado = CInt(.Text)
                    .Col = 8
                    oFichaTab.ChvIdentificacao = .Text
                    .Col = 0
                    .ColSel = .Cols - 1
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_TB_Editar)
                    '
                    Call sCarregaGrid()
                End If
            End If
        End With
    End Sub

End Class
