#Region "Option"

Option Strict Off
Option Explicit On

#End Region

#Region "Imports"

Imports VB = Microsoft.VisualBasic

#End Region

#Region "Form"

Friend Class f77GeraFichas
    Inherits VBLibrary.VB6Form

#Region "Atributos - Objetos"


    Private WithEvents fCadFichaDetalheColabs As f77CadFichaDetalheColabs

#End Region

#Region "Atributos - Normais"

    '############################################################
    'Atributos Normais
    '############################################################

    'variáveis locais
    Private sEdicao As String = ""  'String usada para compara o código da edição selecionada       
    Private fModo As Short             '
    Private fLoad As Boolean
    Private oFD As New o77ParamDet
    Private oFP As New o77Param
    Private oCadFD As New o77CadParamDet
    Private oCadFP As New o77CadParam
    Private oCadFDAval As New o77CadParamDetTpAval
    Private oCadFichaTab As New o77CadFichaTab
    ''' <summary>
    ''' The edition code in use, set by SetaStatusBar.
    ''' </summary>
    Private mEdicao As String = ""
    ''' <summary>
    ''' Kept in step with lstColabSelecionados: item N+1 here is list row N.
    ''' </summary>
    Private mCodPessoas As New Collection      '' Collection com codpessoa dos selecionados
    Private mAvaliadores As New Collection     '' Collection com codpessoa dos aprovadores
    Private mAbortado As Boolean
    Private mAbrangencia As Short
    Private mTipoAvaliacao As Short
    Private mTipoAvaliador As Short
    Private mFDAval As New o77ParamDetTpAval
    ''' <summary>
    ''' Set once the ColabsSemFicha header has been written. sGeraFichas also reads it to learn that
    ''' some selected people had no ficha.
    ''' </summary>
    Private bMontaResumo As Boolean
    Private oResumo As New CRResMgr80.CRGerenciadorResumos

#End Region

#Region "Eventos - Objetos"

    '############################################################
    'Eventos - CadFichaDetalhe
    '############################################################
    Private Sub fCadFichaDetalheColabs_Selecao(ByVal pCodPessoas As Collection) Handles fCadFichaDetalheColabs.Selecao

        ' Adds the people returned by the dialog to mCodPessoas without duplicates, then rebuilds
        ' the list and the grid.
        Dim iVez As Short
        Dim iVez2 As Short
        Dim bExiste As Boolean
        For iVez = 1 To pCodPessoas.Count
            bExiste = False
            For iVez2 = 1 To mCodPessoas.Count
                If mCodPessoas.Item(iVez2) = pCodPessoas.Item(iVez) Then
                    bExiste = True
                    Exit For
                End If
            Next

            If Not bExiste Then
                mCodPessoas.Add(pCodPessoas.Item(iVez))

            End If
        Next

        ' The list is cleared and refilled from the collection rather than appended to, which
        ' keeps both in the same order.
        lstColabSelecionados.Clear()

        If mCodPessoas.Count > 0 Then
            For iVez = 1 To mCodPessoas.Count
                ' The list row is the matrícula cut or padded to 10 characters, then " - " and the
                ' name. For example, "4512" becomes "4512      - " followed by the name. The list
                ' is rebuilt in mCodPessoas order, so list row N always matches collection item
                ' N+1. cmdRemoveSel relies on this.
                lstColabSelecionados.AddItem(Microsoft.VisualBasic.Left(CR77Lib.oModObj.CR_fGetMatrExterna(mCodPessoas.Item(iVez)) & Microsoft.VisualBasic.Space(10), 10) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(mCodPessoas.Item(iVez)))
            Next
        End If

        sCarregaGrid()

    End Sub


#End Region

#Region "Eventos - Normais"

    '############################################################
    'Eventos Normais
    '############################################################

    Private Sub cmdGeraFichas_Click() Handles cmdGeraFichas.Click

        sGeraFichas()

        VBLibrary.VB6Methods.MsgBox6("Geração das fichas concluída!", MsgBoxStyle.Information, "Aviso")
    End Sub

    Private Sub cmdRemoveSel_Click() Handles cmdRemoveSel.Click

        If lstColabSelecionados.ListIndex >= 0 Then
            'Remove da coleção
            mCodPessoas.Remove(lstColabSelecionados.ListIndex + 1)
            lstColabSelecionados.RemoveItem(lstColabSelecionados.ListIndex)
        End If

        sCarregaGrid()

    End Sub


    Private Sub cmdRemoveTodos_Click() Handles cmdRemoveTodos.Click
        lstColabSelecionados.Clear()
        mCodPessoas = New Collection
        sCarregaGrid()
    End Sub


    ''' <summary>
    ''' fLoad suppresses the reload while these combos are being filled by code.
    ''' </summary>
    Private Sub cbSelFilial_Click() Handles cbSelFilial.Click
        If Not fLoad Then
            sCarregaGrid()
        End If
    End Sub

    Private Sub cbSelFiltro2_Click() Handles cbSelFiltro2.Click
        If Not fLoad Then
            sCarregaGrid()
        End If
    End Sub

    Private Sub cbSelTipoAvaliacao_Click() Handles cbSelTipoAvaliacao.Click
        If Not fLoad Then
            sCarregaGrid()
        End If
    End Sub

    ''' <summary>
    ''' Unticking stops at the first row with an empty column 1, because filled rows run in order
    ''' from row 1.
    ''' </summary>
    Private Sub cmdDesmarcaTodas_Click() Handles cmdDesmarcaTodas.Click
        Dim iVez As Short

        With grAval
            For iVez = 1 To grAval.Rows - 1
                .Col = 1
                .Row = iVez
                If .Text = "" Then
                    Exit For
                End If
                .Col = 0
                ' LoadPicture6 with no file gives an empty picture, which reads as unticked.
                .CellPicture = VBLibrary.VB6Methods.LoadPicture6()

            Next
        End With

    End Sub

    Private Sub cmdMarcaTodas_Click() Handles cmdMarcaTodas.Click
        Dim iVez As Short

        With grAval
            For iVez = 1 To grAval.Rows - 1
                .Col = 1
                .Row = iVez
                If .Text = "" Then
                    Exit For
                End If
                .Col = 0
                .CellPicture = picOk.Picture
            Next
        End With

    End Sub


    Private Sub cmdSelecionaColabs_Click() Handles cmdSelecionaColabs.Click

        fCadFichaDetalheColabs = New f77CadFichaDetalheColabs
        fCadFichaDetalheColabs.CR_FP = oFP
        fCadFichaDetalheColabs.CR_NroFilial = 0
        fCadFichaDetalheColabs.CR_CodLotacao = ""
        fCadFichaDetalheColabs.CR_CodGrupoCargos = ""
        fCadFichaDetalheColabs.CR_CodCargo = ""

        ' Item 0 of each combo means no filter, and the dialog receives 0 or "". Option Strict Off
        ' converts the filial's list text to the numeric property.
        If cbSelFilial.ListIndex > 0 Then
            fCadFichaDetalheColabs.CR_NroFilial = cbSelFilial.List(cbSelFilial.ListIndex)
        End If

        If cbSelEdicao.ListIndex > 0 Then
            If cbSelFiltro2.ListIndex > 0 Then
                ' The filter 2 code goes into the dialog property that matches what SetaStatusBar
                ' loaded for the abrangência: 3 lotação, 4 and 5 grupo de atividades, 6 and 7
                ' cargo.
                Select Case oFP.Abrangencia
                    Case 3
                        fCadFichaDetalheColabs.CR_CodLotacao = Trim(Microsoft.VisualBasic.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))
                    Case 4, 5
                        fCadFichaDetalheColabs.CR_CodGrupoCargos = Trim(Microsoft.VisualBasic.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))

                    Case 6, 7
                        fCadFichaDetalheColabs.CR_CodCargo = Trim(Microsoft.VisualBasic.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))

                End Select
            End If
        End If

        fCadFichaDetalheColabs.Exibe(True)

    End Sub


    ''' <summary>
    ''' fLoad stays True until the combos are filled, so filter Click handlers do not each reload
    ''' the grid.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load


        CR77Lib.setaHelpContextID(Me)

        fLoad = True

        '___ Ajusta Barra de Botões do Form
        CRTBAR1.CR_SetBarra("000000000")
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 15
        Me.Left = 15

        oCadFD.BDConexao = CR77LibLogin.HSIS.BDConexao
        oCadFD.BDClasse = CR77LibLogin.HSIS.BDClasse

        ''
        oCadFP.BDConexao = CR77LibLogin.HSIS.BDConexao
        oCadFP.BDClasse = CR77LibLogin.HSIS.BDClasse

        oCadFDAval.BDConexao = CR77LibLogin.HSIS.BDConexao
        oCadFDAval.BDClasse = CR77LibLogin.HSIS.BDClasse

        oCadFichaTab.BDConexao = CR77LibLogin.HSIS.BDConexao
        oCadFichaTab.BDClasse = CR77LibLogin.HSIS.BDClasse

        With CRLibMatric.MATRIC
            .Candidato = 0
            .Cadastro = Nothing
            .Pessoa = Nothing
            .Situacao = Nothing
            .PermiteSelecao = True
        End With

        Call CRLibMatric.CR_fStartMATRIC(CRMATR1)

        mAbrangencia = 0

        cbSelTipoAvaliacao.Clear()
        ' Item 0 "TODAS" means any type. The other items follow "n - name", and the filters read
        ' the number as the text before the "-".
        cbSelTipoAvaliacao.AddItem("TODAS")
        cbSelTipoAvaliacao.AddItem("1 - Competências")
        cbSelTipoAvaliacao.AddItem("2 - Metas")
        cbSelTipoAvaliacao.AddItem("3 - Potencial")
        cbSelTipoAvaliacao.ListIndex = 0

        CR77Lib.oModObj.CR_sCarregaFiliais(cbSelFilial, 1)

        ' Editions are loaded last because selecting one builds the status bar and the grid from
        ' the other combos.
        sCarregaCBEdicoes(cbSelEdicao)

        fLoad = False

    End Sub

    ''' <summary>
    ''' A row counts as ticked when its column 0 CellPicture is the very object picOk.Picture
    ''' (tested with Is). Every tick must therefore be set from picOk.Picture itself.
    ''' </summary>
    Private Function fVerificaSelecao() As Boolean
        Dim iVez As Short

        fVerificaSelecao = False

        With grAval
            For iVez = 1 To .Rows - 1
                .Row = iVez
                .Col = 0
                If .CellPicture Is picOk.Picture Then
                    fVerificaSelecao = True
                    Exit For
                End If
            Next
        End With


    End Function

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        '_________________________________________________________________
        'Executa rotina de acordo com a opcao disparada pelo usuario
        Select Case Button.Key
            Case "IMPRIME"
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
        End Select

    End Sub

    ''' <summary>
    ''' fLoad is raised while SetaStatusBar refills cbSelFiltro2, so its Click handler does not
    ''' reload the grid halfway through. SetaStatusBar must run first because it sets mEdicao, oFP
    ''' and which filters are visible, and sCarregaGrid reads all three.
    ''' </summary>
    Private Sub cbSelEdicao_Click() Handles cbSelEdicao.Click

        fLoad = True

        SetaStatusBar(False)

        sCarregaGrid()

        fLoad = False


    End Sub

#End Region

#Region "Métodos - Objetos"

    '############################################################
    'Métodos
    '############################################################

#End Region

#Region "Métodos - Normais"

    '############################################################
    'Métodos
    '############################################################

    'Subrotinas
    Private Sub SetaStatusBar(pEdita As Boolean)

        Dim myFlex As VBLibrary.VB6MSFlexGrid

        ' With no edition, mEdicao stays empty and the panels keep only their labels.
        mEdicao = ""

        stBar1.Panels.Item(1).Text = "Edição: "
        stBar1.Panels.Item(2).Text = "Nome: "
        stBar1.Panels.Item(3).Text = "Abrangência: "
        stBar1.Panels.Item(4).Text = "Status: "

        cbSelFiltro2.Clear()

        mAbrangencia = 0

        If cbSelEdicao.ListIndex > -1 Then
            mEdicao = cbSelEdicao.List(cbSelEdicao.ListIndex)
        End If
        If pEdita Then
            myFlex = grAval
            myFlex.Col = 0
            mEdicao = Trim(myFlex.Text)
        End If

        If mEdicao <> "" Then

            oFP = oCadFP.BuscaFicha(CR77LibLogin.HSIS.CodEmpresa, mEdicao)

            stBar1.Panels.Item(1).Text &= mEdicao
            stBar1.Panels.Item(2).Text &= oFP.Nome
            stBar1.Panels.Item(3).Text &= fBuscaNomeAbrangencia(oFP.Abrangencia)
            ' A Finalizada value of 1 shows Fechada; any other value shows Aberta.
            stBar1.Panels.Item(4).Text = "Status: " & (If(oFP.Finalizada = 1, "Fechada", "Aberta"))

            mAbrangencia = oFP.Abrangencia

            ' Every filter starts hidden and is shown per abrangência: 2 filial only, 3 filial and
            ' lotação, 4 grupo, 5 filial and grupo, 6 cargo, 7 filial and cargo. Any other value
            ' shows none.
            cbSelFilial.Visible = False
            lblSelFilial.Visible = False
            lblSelFiltro2.Visible = False
            cbSelFiltro2.Visible = False
            Select Case oFP.Abrangencia
                Case 2
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True

                Case 3                    'Empr/Fil e Lotação
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    sCarregaLotacoes(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Lotação"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True

                Case 4                    'Empr/GrAtiv
                    sCarregaGrupoAtividades(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Grupo de Atividades"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True

                Case 5
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    sCarregaGrupoAtividades(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Grupo de Atividades"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True

                Case 6
                    sCarregaCargos(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Cargo"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True

                Case 7
                    cbSelFilial.Visible = True
                    lblSelFilial.Visible = True
                    sCarregaCargos(cbSelFiltro2)
                    lblSelFiltro2.Caption = "Cargo"
                    lblSelFiltro2.Visible = True
                    cbSelFiltro2.Visible = True
            End Select

        End If

    End Sub

    Private Sub sCarregaCargos(ByRef pObj As VBLibrary.VB6ComboBox)

        On Error GoTo TrataErro

        Dim lSQL As String
        Dim rRec As ADODB.Recordset
        Dim iResp As Short

        lSQL = "SELECT CodCargo, Denominacao"
        pObj.Clear()

        lSQL = lSQL & " FROM CES_CARGO"
        lSQL = lSQL & " WHERE "
        ' Single quotes are doubled so the code stays inside the SQL literal.
        lSQL = lSQL & "CES_CARGO.CodEmpresa = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "'"
        lSQL = lSQL & " AND "
        lSQL = lSQL & "CES_CARGO.Habilitado = 0"
        lSQL = lSQL & " ORDER BY "
        lSQL = lSQL & "CodCargo ASC"
        rRec = CR77LibLogin.HSIS.BDConexao.Execute(lSQL, , 0)

        'Carrega objeto FilComboBox
        pObj.AddItem("TODOS")
        Do While Not rRec.EOF
            ' Each item is the code padded or cut to 8 characters, then " - " and the description.
            pObj.AddItem(Microsoft.VisualBasic.Left(rRec.Fields("CodCargo").Value & Microsoft.VisualBasic.Space(8), 8) & " - " & rRec.Fields("Denominacao").Value)
            rRec.MoveNext()
        Loop

        If pObj.ListCount > 0 Then
            pObj.ListIndex = 0
        End If

TrataFim:
        ' rRec is still Nothing here when Execute failed.
        If rRec IsNot Nothing Then
            rRec.Close()
        End If
        rRec = Nothing

        Exit Sub

TrataErro:
        iResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaCargos")
        ' A reply of 5 resumes at the statement after the failing one; any other reply goes to
        ' cleanup.
        If iResp = 5 Then
            Resume Next
        End If
        Resume TrataFim
        Resume

    End Sub

    Private Sub sCarregaLotacoes(ByRef pObj As VBLibrary.VB6ComboBox)

        On Error GoTo TrataErro

        Dim lSQL As String
        Dim rRec As ADODB.Recordset
        Dim iResp As Short


        '_____ Carrega as lotações
        lSQL = "SELECT lotCodLotacao, lotDenominacao"
        lSQL = lSQL & " FROM "
        lSQL = lSQL & "LOTACAO"
        lSQL = lSQL & " WHERE "
        lSQL = lSQL & "lotCodEmpresa = '" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'"
        lSQL = lSQL & " AND "
        lSQL = lSQL & "lotHabilitado = 0"
        lSQL = lSQL & " ORDER BY "
        lSQL = lSQL & "lotCodLotacao ASC"
        rRec = CR77LibLogin.HSIS.BDConexao.Execute(lSQL, , 0)

        pObj.Clear()

        pObj.AddItem("TODAS")

        Do While Not rRec.EOF

            ' The lotação code is trimmed and fitted to 17 characters, and the description to 70.
            pObj.AddItem(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Trim(CStr(rRec.Fields("lotCodlotacao").Value)) & Microsoft.VisualBasic.Space(17), 17) & " - " & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Trim(CStr(rRec.Fields("lotDenominacao").Value)) & Microsoft.VisualBasic.Space(70), 70))
            rRec.MoveNext()
        Loop


        If pObj.ListCount > 0 Then
            pObj.ListIndex = 0
        End If

TrataFim:
        If rRec IsNot Nothing Then
            rRec.Close()
        End If
        rRec = Nothing

        Exit Sub

TrataErro:
        iResp = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaLotacoes")
        If iResp = 5 Then
            Resume Next
        End If
        Resume TrataFim

    End Sub

    Private Sub sCarregaCBEdicoes(pCombo As VBLibrary.VB6ComboBox)

        Dim oPar As New o77Param
        Dim oCad As New o77CadParam

        oCad.BDClasse = CR77LibLogin.HSIS.BDClasse
        oCad.BDConexao = CR77LibLogin.HSIS.BDConexao

        pCombo.Clear

        Call oCad.Carrega("", CR77LibLogin.HSIS.CodEmpresa, True)

        For Each oPar In oCad.FichasParam
            pCombo.AddItem(oPar.Edicao & "")
        Next

        ' Choosing item 0 runs the edition's Click handler and loads the grid. With no editions,
        ' all four frames are disabled, so nothing on the screen can be used.
        If pCombo.ListCount > 0 Then
            pCombo.ListIndex = 0
        Else
            VBLibrary.VB6Methods.MsgBox6("Nenhuma edição ativa existente!" & Microsoft.VisualBasic.Chr(13) & _
            Microsoft.VisualBasic.Chr(10) & "Verifique o cadastro de parâmetros das fichas", MsgBoxStyle.Critical, "Aviso")
            fraFiltroSelecao.Enabled = False
            fraColaborador.Enabled = False
            fraColaboradores.Enabled = False
            fraFicha.Enabled = False


        End If

    End Sub

    Private Sub sCarregaGrupoAtividades(ByRef pObj As VBLibrary.VB6ComboBox)

        On Error Resume Next

        Dim lSQL As String
        Dim rRec As ADODB.Recordset

        lSQL = "SELECT GA.CodGrupo, GA.Denominacao"
        pObj.Clear()

        lSQL = lSQL & " FROM CES_GRUPO_ATIVIDADE GA, EMPRESA_DESCRITOR ED"
        ' The cargo company is reached through EMPRESA_DESCRITOR from the logged company.
        lSQL = lSQL & " WHERE GA.CodEmpresa = ED.dcrCodEmpCargo"
        lSQL = lSQL & " AND ED.dcrCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        rRec = CR77LibLogin.HSIS.BDConexao.Execute(lSQL, , 0)

        'Carrega objeto FilComboBox
        pObj.AddItem("TODOS")
        Do While Not rRec Is Nothing AndAlso Not rRec.EOF
            pObj.AddItem(Microsoft.VisualBasic.Left(rRec.Fields("CodGrupo").Value & Microsoft.VisualBasic.Space(8), 8) & " - " & rRec.Fields("Denominacao").Value)
            rRec.MoveNext()
        Loop

        If pObj.ListCount > 0 Then
            pObj.ListIndex = 0
        End If
        If Not rRec Is Nothing Then rRec.Close()
        rRec = Nothing

    End Sub

    'Funções
    Private Function fGetCodGrupoAtividades(ByVal pCodcargo As String) As String

        On Error Resume Next

        Dim lSQL As String
        Dim rRec As ADODB.Recordset

        lSQL = "SELECT CA.CodGrupo"
        fGetCodGrupoAtividades = ""

        lSQL = lSQL & " FROM CES_CLASSE_CARGO CA, EMPRESA_DESCRITOR ED"
        lSQL = lSQL & " WHERE CA.CodEmpresa = ED.dcrCodEmpCargo"
        lSQL = lSQL & " AND ED.dcrCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
        lSQL = lSQL & " AND CA.CodCargo='" & Replace(pCodcargo, "'", "''") & "'"
        rRec = CR77LibLogin.HSIS.BDConexao.Execute(lSQL, , 0)

        If Not rRec.EOF Then
            fGetCodGrupoAtividades = "" & rRec.Fields("CodGrupo").Value
        End If
        rRec = Nothing

    End Function

    ''' <summary>
    ''' Grid layout: 0 tick, 1 edição, 2 tipo, 3 filial, 4 lotação, 5 grupo de atividades, 6 cargo,
    ''' 7 colaborador, 8 and 9 hidden. Row 0 is the header. A blank column 1 marks the end of the
    ''' filled rows; the mark and generate loops stop there.
    ''' </summary>
    Private Sub sMontaGrids()

        Dim myFlex As VBLibrary.VB6MSFlexGrid


        '_______________________________________________________________________________________________________
        ' Lista com avaliações

        grAval.Clear()
        grAval.Rows = 1
        grAval.Cols = 10


        grAval.Rows = 30

        myFlex = grAval

        With myFlex


            .Row = 0
            .Col = 0
            .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(0, 850)
            .Text = "Seleciona"

            .Col = 1
            .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(1, 850)
            .Text = "Edição"

            .Col = 2
            .set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(2, 1500)
            .Text = "Tipo Avaliação"

            .Col = 3
            .set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(3, 800)
            ' Under the ListIndex > 0 check, a zero width hides a column the edition's abrangência
            ' does not use. Filial stays visible for 2, 3, 5 and 7, lotação for 3, grupo for 4 and
            ' 5, and cargo for 6 and 7.
            If cbSelEdicao.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    Case 2, 3, 5, 7
                    Case Else
                        .set_ColWidth(3, 0)

                End Select

            End If
            .Text = "Filial"


            .Col = 4
            .set_ColAlignment(4, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(4, 3500)
            If cbSelEdicao.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    Case 3
                    Case Else
                        .set_ColWidth(4, 0)
                End Select
            End If

            .Text = "Lotação"


            .Col = 5
            .set_ColAlignment(5, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(5, 2500)
            If cbSelEdicao.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    Case 4, 5
                    Case Else
                        .set_ColWidth(5, 0)
                End Select
            End If

            .Text = "Grupo de Atividades"

            .Col = 6
            .set_ColAlignment(6, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(6, 3500)
            If cbSelEdicao.ListIndex > 0 Then
                Select Case oFP.Abrangencia
                    Case 6, 7
                    Case Else
                        .set_ColWidth(6, 0)
                End Select
            End If

            .Text = "Cargo"

            .Col = 7
            .set_ColAlignment(7, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            ' Colaborador takes the width left after the other columns plus a margin of 360, with
            ' a floor of 3500. For example, with a Width of 14000 and columns 5 and 6 hidden:
            ' 14000 - (850+850+1500+800+3500+360) = 6140.
            .set_ColWidth(7, .Width - (.get_ColWidth(0) + .get_ColWidth(1) + .get_ColWidth(2) + .get_ColWidth(3) + .get_ColWidth(4) + .get_ColWidth(5) + .get_ColWidth(6) + 360))
            If .get_ColWidth(7) < 3500 Then
                .set_ColWidth(7, 3500)
            End If
            .Text = "Colaborador"

            .Col = 8
            .set_ColWidth(8, 0)
            .Text = ""

            .Col = 9
            .set_ColWidth(9, 0)
            .Text = ""

        End With

    End Sub

    '______Ok
    Private Sub sCarregaGrid()

        Dim iVez2 As Short
        Dim iPos As Short
        Dim iFilial As Short
        Dim iLot As String = ""
        Dim iCargo As String = ""
        Dim iGrupoAtiv As String = ""
        Dim bExiste As Boolean
        Dim oFCEscolhidas As New Collection
        Dim oFCLotacoes As New Collection
        Dim oFCCargos As New Collection
        Dim oFCGruposAtiv As New Collection

        'Destroi o resumo caso existente
        '*********************************
        oResumo = Nothing
        oResumo = New CRResMgr80.CRGerenciadorResumos
        bMontaResumo = False

        'Carrega as avaliações existentes
        '*********************************
        If cbSelEdicao.ListIndex < 0 Then
            ' With no edition selected, headers are fetched with an empty edition code.
            oCadFD.BuscaHeaders("", CR77LibLogin.HSIS.CodEmpresa, 1, True)
        Else
            oCadFD.BuscaHeaders(mEdicao, CR77LibLogin.HSIS.CodEmpresa, 1, True)
        End If

        Call sMontaGrids()

        ' Drawing is suspended while rows are filled and restored at the end.
        grAval.Redraw = False
        iPos = 1 'inicia os negocios 

        'Para cada Matricula
        If mCodPessoas.Count > 0 Then

            For iVez2 = 1 To mCodPessoas.Count

                bExiste = False 'Inicia o ControleParainexistenciadafichanopassopassado

                iFilial = CR77Lib.oModObj.CR_fGetFilialPessoa(CInt(mCodPessoas(iVez2)))
                iLot = CR77Lib.oModObj.CR_fGetCodLotPessoa(CInt(mCodPessoas(iVez2)))    'pega a última lot registrada
                iCargo = CR77Lib.oModObj.CR_f76GetCodCargo(CInt(mCodPessoas(iVez2)))   ' Carrega o último cargo
                iGrupoAtiv = fGetCodGrupoAtividades(iCargo)             'Carrega o grupo de atividades do último cargo

                ' These four collections grow once per pass of iVez2, so item iVez2 of each one
                ' belongs to mCodPessoas(iVez2).
                oFCEscolhidas.Add(iFilial)
                oFCLotacoes.Add(iLot)
                oFCCargos.Add(iCargo)
                oFCGruposAtiv.Add(iGrupoAtiv)

                'Verifica se existe para o filtro desejado
                '****
                For Each oFD In oCadFD.Fichas
                    'Filtro de tipo avaliação
                    If cbSelTipoAvaliacao.ListIndex <= 0 OrElse oFD.TipoAvaliacao = Trim(Microsoft.VisualBasic.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), (InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1))) Then
                        If oFD.CodPessoaAvaliado = mCodPessoas.Item(iVez2) Then
                            bExiste = True ' Caso localize 1 ficha , atualiza 
                            Call sGridIncluiFicha(oFD, iPos)
                        End If
                    End If

                Next oFD
                ' If the person has no ficha of their own, fichas are matched by the edition's
                ' abrangência against the person's filial, lotação, grupo de atividades or cargo.
                ' The first match ends the search, whether or not a row is added.
                If Not bExiste Then
                    For Each oFD In oCadFD.Fichas
                        Select Case oFD.Abrangencia
                            Case 2
                                If oFD.NroFilial = oFCEscolhidas.Item(iVez2) Then
                                    bExiste = True
                                End If
                            Case 3
                                If oFD.NroFilial = oFCEscolhidas.Item(iVez2) Then
                                    If oFD.CodLotacao = oFCLotacoes.Item(iVez2) Then
                                        bExiste = True
                                    End If
                                End If
                            Case 4
                                If oFD.CodGrupoCargos = oFCGruposAtiv.Item(iVez2) Then
                                    bExiste = True
                                End If
                            Case 5
                                If oFD.NroFilial = oFCEscolhidas.Item(iVez2) Then
                                    If oFD.CodGrupoCargos = oFCGruposAtiv.Item(iVez2) Then
                                        bExiste = True
                                    End If
                                End If
                            Case 6
                                If oFD.CodCargo = oFCCargos.Item(iVez2) Then
                                    bExiste = True
                                End If
                            Case 7
                                If oFD.NroFilial = oFCEscolhidas.Item(iVez2) Then
                                    If oFD.CodCargo = oFCCargos.Item(iVez2) Then
                                        bExiste = True
                                    End If
                                End If
                        End Select
                        If bExiste Then
                            'Filtro de tipo avaliação
                            If cbSelTipoAvaliacao.ListIndex <= 0 OrElse oFD.TipoAvaliacao = Trim(Microsoft.VisualBasic.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), (InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1))) Then
                                If oFD.CodPessoaAvaliado = mCodPessoas.Item(iVez2) Then
                                    'Atualiza 
                                    'O and garante caso a ficha ja seja inserida, mas o próximo iVez2 não esteja na tela 
                                    If fGridJaExisteFicha(oFD) = False Then
                                        Call sGridIncluiFicha(oFD, iPos)
                                        Exit For
                                    Else
                                        Exit For
                                    End If
                                Else
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                End If
                'Caso não tenha existido ficha para o filtro proposto o nome do colaborador será listado em um resumo
                If mCodPessoas.Count > 0 Then
                    ' Each selected person left with bExiste = False is written to the
                    ' ColabsSemFicha summary. The header is written only once, on the first such
                    ' person.
                    If bExiste = False Then
                        If Not bMontaResumo Then
                            With oResumo
                                .CR_DirTemp = CR77LibLogin.HSIS.DiretorioTemp
                                .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crResNArqCodigoData
                                .CR_NomeArquivo = "ColabsSemFicha"
                                .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
                                .CR_Titulo = "Relação de Colaboradores sem fichas existentes"
                                .CR_GravaTexto(CR77LibLogin.HSIS.CodEmpresa & " - " & CR77LibLogin.HSIS.NomeEmpresa)
                                .CR_GravaTexto("Existem colaboradores sem ficha cadastrada:")
                                .CR_GravaTexto("Data da verificação: " & VB.Today)
                                .CR_GravaTexto("Arquivo: ColabsSemFicha")
                                .CR_GravaTexto("*---------------------------------")
                                bMontaResumo = True
                            End With
                        End If
                        oResumo.CR_GravaTexto(Microsoft.VisualBasic.Left(CR77Lib.oModObj.CR_fGetMatrExterna(mCodPessoas.Item(iVez2)) & Microsoft.VisualBasic.Space(10), 10) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(mCodPessoas.Item(iVez2)))
                    End If
                End If
            Next iVez2

        Else                               'Segue a lógica sem a existencia do iVez2
            ' With no people selected, iVez2 is only the grid row cursor. It starts at row 1
            ' because row 0 is the header, and sGridIncluiFicha advances it.
            iVez2 = 1

            Dim test3 As VBLibrary.VB6MSFlexGrid = grAval

            'Verifica se existe para o filtro desejado
            '****

            For Each oFD In oCadFD.Fichas
                'Filtro de tipo avaliação
                If cbSelTipoAvaliacao.ListIndex <= 0 OrElse oFD.TipoAvaliacao = Trim(Microsoft.VisualBasic.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), (InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1))) Then
                    If mCodPessoas.Count = 0 Then 'segue a lógica antiga no caso de nao ter colaboradores selecionados 

                        ' The filial filter applies only when the combo is visible and set to
                        ' something other than item 0. The fichas's NroFilial is compared with the
                        ' list text through the implicit conversion allowed by Option Strict Off.
                        If cbSelFilial.ListCount > 0 AndAlso (cbSelFilial.ListIndex > 0 And cbSelFilial.Visible = True) AndAlso oFD.NroFilial <> cbSelFilial.List(cbSelFilial.ListIndex) Then
                            Continue For
                        End If

                        'Trabalha a parte do filtro "segundo/terceiro combobox" alem dos filtros de filial
                        If cbSelFiltro2.ListCount > 0 Then
                            Select Case oFP.Abrangencia
                                Case 3                    'Empr/Fil/Lot
                                    If cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible = True Then
                                        ' Filter items have the form "code - description". The
                                        ' code is read back as the trimmed text before the first
                                        ' "-", so a code must not contain "-".
                                        If oFD.CodLotacao <> Trim(Microsoft.VisualBasic.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), (InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))) Then
                                            Continue For
                                        End If
                                    End If


                                Case 4, 5
                                    If cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible = True Then
                                        If oFD.CodGrupoCargos <> Trim(Microsoft.VisualBasic.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), (InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))) Then
                                            Continue For
                                        End If
                                    End If
                                Case 6, 7
                                    If cbSelFiltro2.ListIndex > 0 And cbSelFiltro2.Visible = True Then
                                        If oFD.CodCargo <> Trim(Microsoft.VisualBasic.Left(cbSelFiltro2.List(cbSelFiltro2.ListIndex), (InStr(cbSelFiltro2.List(cbSelFiltro2.ListIndex), "-") - 1))) Then
                                            Continue For
                                        End If
                                    End If

                            End Select
                        End If
                    End If

                    Call sGridIncluiFicha(oFD, iVez2)

                End If
            Next oFD


        End If


        ' The Gerar button is enabled only when at least one row came out ticked from this load.
        If fVerificaSelecao() Then
            cmdGeraFichas.Enabled = True
        Else
            cmdGeraFichas.Enabled = False
        End If

        grAval.Redraw = True

    End Sub

    ''' <summary>
    ''' Compares ChvIdentificacao with hidden column 9 of the filled rows.
    ''' </summary>
    Private Function fGridJaExisteFicha(ByVal pFD As o77ParamDet) As Boolean

        Dim iVez As Short = 1

        fGridJaExisteFicha = False
        With grAval
            For iVez = 1 To .Rows - 1
                .Col = 1
                If .Text <> "" Then
                    .Row = iVez
                    .Col = 9
                    If .Text = pFD.ChvIdentificacao Then
                        fGridJaExisteFicha = True
                        Exit For
                    End If
                End If
            Next
        End With

    End Function

    ''' <summary>
    ''' iPos is ByRef and advances by one on each call, so the caller's cursor always points at the
    ''' next free row. Every row added starts out ticked.
    ''' </summary>
    Private Sub sGridIncluiFicha(ByVal pFD As o77ParamDet, ByRef iPos As Short)

        Dim myFlex As VBLibrary.VB6MSFlexGrid
        Dim iEmp As Integer
        Dim sNome As String


        myFlex = grAval

        With myFlex
            'Atende se index >Rows.
            If iPos > .Rows - 1 Then
                ' sMontaGrids creates 29 empty data rows. Past those, one row is added per ficha.
                .Rows = .Rows + 1
            End If

            .Row = iPos
            .Col = 0
            .CellPicture = picOk.Picture
            .Col = 1
            .Text = pFD.Edicao
            .Col = 2
            ' Only types 1 to 3 have a label; any other type leaves column 2 blank.
            Select Case pFD.TipoAvaliacao
                Case 1
                    .Text = CStr(pFD.TipoAvaliacao) & " - Competências"
                Case 2
                    .Text = CStr(pFD.TipoAvaliacao) & " - Metas"
                Case 3
                    .Text = CStr(pFD.TipoAvaliacao) & " - Potencial"
            End Select
            .Col = 3
            .Text = CStr(pFD.NroFilial)
            .Col = 4
            .Text = pFD.CodLotacao & " - " & pFD.AvalNomeLotacao
            .Col = 5
            ' " - " is the placeholder when the ficha has no grupo de atividades.
            .Text = " - "
            If pFD.CodGrupoCargos <> "" Then
                .Text = pFD.CodGrupoCargos & " - " & CR77Lib.oModObj.CR_fGetNomeGrupoAtividade(pFD.CodGrupoCargos)
            End If
            .Col = 6
            .Text = pFD.CodCargo & " - " & pFD.AvalNomeCargo

            iEmp = 0
            sNome = ""
            If pFD.CodPessoaAvaliado > 0 Then
                Call CR77Lib.oModObj.CR_fGetDadosPessoa(pFD.CodPessoaAvaliado, iEmp, sNome)
            End If
            .Col = 7
            ' When CodPessoaAvaliado is 0, CR_fGetDadosPessoa is skipped and the column shows just
            ' "0".
            .Text = iEmp & If(sNome <> "", " - " & sNome, "")
            .Col = 8
            ' Hidden columns 8 and 9 carry the avaliado code and the ficha key. sGeraFichas reads
            ' the key back from column 9.
            .Text = pFD.CodPessoaAvaliado
            .Col = 9
            .Text = pFD.ChvIdentificacao

            iPos += 1

        End With

    End Sub

    'Funções
    Private Function fBuscaNomeSubTipoAvaliacao(ByVal pSubTipoAval As Short) As String

        Select Case pSubTipoAval
            Case 1 : fBuscaNomeSubTipoAvaliacao = "1 - 90 graus"
            Case 2 : fBuscaNomeSubTipoAvaliacao = "2 - 180 graus"
            Case 3 : fBuscaNomeSubTipoAvaliacao = "3 - 270 graus"
            Case 4 : fBuscaNomeSubTipoAvaliacao = "4 - 360 graus"
        End Select

    End Function

    Private Function fBuscaNomeAbrangencia(ByVal pAbrang As Short) As String
        Select Case pAbrang
            Case 1 : fBuscaNomeAbrangencia = "1 - Empresa"
            Case 2 : fBuscaNomeAbrangencia = "2 - Empresa/Filial"
            Case 3 : fBuscaNomeAbrangencia = "3 - Empresa/Filial/Lotação"
            Case 4 : fBuscaNomeAbrangencia = "4 - Empresa/Grupo Atividade"
            Case 5 : fBuscaNomeAbrangencia = "5 - Empresa/Filial/Grupo Atividade"
            Case 6 : fBuscaNomeAbrangencia = "6 - Empresa/Cargo"
            Case 7 : fBuscaNomeAbrangencia = "7 - Empresa/Filial/Cargo"
            ' Values not listed here return Nothing, and the status panel shows only its label.
            Case 8 : fBuscaNomeAbrangencia = "8 - Empresa/Colaborador"
        End Select

    End Function

    ''' <summary>
    ''' The tick toggles only on rows that have an edição in column 1; the row is the one just
    ''' clicked.
    ''' </summary>
    Private Sub grAval_Click() Handles grAval.Click

        Dim myFlex As VBLibrary.VB6MSFlexGrid


        myFlex = grAval

        With myFlex
            .Col = 1
            If .Text <> "" Then
                .Col = 0
                If grAval.CellPicture Is picOk.Picture Then 'caso já esteja marcada desmarca
                    grAval.CellPicture = VBLibrary.VB6Methods.LoadPicture6()
                Else                   'Caso não esteja marcada , marca e insere na coleção
                    grAval.CellPicture = picOk.Picture
                End If

            End If
        End With
    End Sub

    ''' <summary>
    ''' If the reload found selected people without a ficha, the user may stop here and view that
    ''' summary; in that case nothing is generated.
    ''' </summary>
    Private Sub sGeraFichas()

        On Error GoTo TrataErro

        Dim myFlex As VBLibrary.VB6MSFlexGrid
        Dim sChv As String = ""


        '_____ Verifica se tem resumo a ser exibido
        If bMontaResumo And mCodPessoas.Count > 0 Then
            If VBLibrary.VB6Methods.MsgBox6("Alguns colaboradores selecionados não serão gerados " & _
                        "por não possuírem modelos de fichas cadastrados." & _
                        Chr(13) & Chr(10) & _
                        "Deseja abortar a geração e ver a lista agora? " & _
                        "Essa lista pode ser visualizada mais tarde" & _
                        " no diretório de trabalho do sistema.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                oResumo.CR_ExibeResumo(True)

                Exit Sub
            End If

        End If

        Dim oFD As New o77ParamDet
        Dim oFichaTab As New o77FichaTab
        Dim sPessoaAval As String = ""
        Dim iPos As Short
        Dim cCodPessoasSemSupervisor As Collection = New Collection
        Dim cCodPessoasAfastados As Collection = New Collection

        myFlex = grAval
        With myFlex
            ' For each ticked row, the fichas are loaded using the text of column 1 (the edição)
            ' and the key in column 9. Each one is then passed to AtualizaFichasTab, which adds
            ' the people it skips to the two collections.
            For iPos = 1 To .Rows - 1
                .Col = 1
                .Row = iPos
                If .Text <> "" Then
                    sPessoaAval = .Text
                    .Col = 9
                    sChv = .Text
                    ' Busca o grid
                    .Col = 0
                    If .CellPicture Is picOk.Picture Then

                        'lê toda fichas incluidas no filtro informado
                        Call oCadFD.CarregaFichas(sPessoaAval, CR77LibLogin.HSIS.CodEmpresa, sChv, False) 'Carrega Ficha Detalhe
                        For Each oFD In oCadFD.Fichas
                            ' A ticked chkLimpaFichas becomes True here, which wipes the earlier
                            ' answers of the fichas being generated.
                            oCadFichaTab.AtualizaFichasTab(oFD, CBool(chkLimpaFichas.Value), cCodPessoasSemSupervisor, cCodPessoasAfastados)


                        Next oFD
                    End If
                Else
                    Exit For
                End If
            Next
        End With

        '_____ Verifica se tem resumo a ser exibido
        If cCodPessoasSemSupervisor.Count > 0 Or cCodPessoasAfastados.Count > 0 Then
            If VBLibrary.VB6Methods.MsgBox6("Alguns colaboradores selecionados não foram gerados " & _
                    "por estarem afastados ou não possuírem supervisores cadastrados." & _
                    Chr(13) & Chr(10) & _
                    "Deseja ver a lista agora? " & _
                    "Essa lista pode ser visualizada mais tarde" & _
                    " no diretório de trabalho do sistema.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then

                'Cria um novo resumo para que seja exibido
                oResumo = Nothing
                oResumo = New CRResMgr80.CRGerenciadorResumos
                With oResumo
                    .CR_DirTemp = CR77LibLogin.HSIS.DiretorioTemp
                    .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crResNArqCodigoData
                    .CR_NomeArquivo = "AvalColabsNaoGerados"
                    .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
                    .CR_Titulo = "Relação de Colaboradores não inclusos na geração"
                    .CR_GravaTexto(CR77LibLogin.HSIS.CodEmpresa & " - " & CR77LibLogin.HSIS.NomeEmpresa)
                    .CR_GravaTexto("Existem colaboradores não inclusos na geração:")
                    .CR_GravaTexto("Data da verificação: " & VB.Today)
                    .CR_GravaTexto("Arquivo: AvalColabsNaoGerados")
                    .CR_GravaTexto("*---------------------------------")
                End With

                If cCodPessoasSemSupervisor.Count > 0 Then
                    oResumo.CR_GravaTexto("Colaboradores sem supervisores: ")
                    For iPos = 1 To cCodPessoasSemSupervisor.Count
                        oResumo.CR_GravaTexto(Microsoft.VisualBasic.Left(CR77Lib.oModObj.CR_fGetMatrExterna(cCodPessoasSemSupervisor(iPos)) & Microsoft.VisualBasic.Space(10), 10) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(cCodPessoasSemSupervisor(iPos)))
                    Next
                    oResumo.CR_GravaTexto("")
                End If

                If cCodPessoasAfastados.Count > 0 Then
                    oResumo.CR_GravaTexto("Colaboradores afastados: ")
                    For iPos = 1 To cCodPessoasAfastados.Count
                        oResumo.CR_GravaTexto(Microsoft.VisualBasic.Left(CR77Lib.oModObj.CR_fGetMatrExterna(cCodPessoasAfastados(iPos)) & Microsoft.VisualBasic.Space(10), 10) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(cCodPessoasAfastados(iPos)))
                    Next
                End If
                oResumo.CR_ExibeResumo(True)
            End If
        End If

TrataFim:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        ' oResumo is dropped on every exit path, including the error path. The ColabsSemFicha
        ' summary therefore does not outlive a generation; the next sCarregaGrid creates a new
        ' one.
        oResumo = Nothing
        Exit Sub

TrataErro:
        ' After the error is shown, control returns to the cleanup block.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume TrataFim
        Resume


    End Sub

#End Region

#Region "Eventos - Tratamento de Erros"

    '############################################################
    'Tratamento de erros
    '############################################################

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro

        Dim iResp As Short

        ' The control is reset after the error so a new matrícula can be entered.
        iResp = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)

        '_____ Seta Reset na matrícula
        CRMATR1.CR_Reset()

    End Sub

    'Procedimento no método RESPOSTA do controle CRMatric
    Public Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        Dim iPos As Short
        Dim bExiste As Boolean


        If Status Then
            'irei verificar se a matricula selecionada ja não se encontra na coleção de matriculas selecionadas

            For iPos = 1 To mCodPessoas.Count
                If mCodPessoas.Item(iPos) = CRMATR1.CR_oCodPessoa Then
                    bExiste = True
                    Exit For
                End If
            Next
            If Not bExiste Then
                mCodPessoas.Add(CRMATR1.CR_oCodPessoa)
                ' The item is appended to both the collection and the list in the same step, so
                ' their positions stay paired.
                lstColabSelecionados.AddItem(Microsoft.VisualBasic.Left(CR77Lib.oModObj.CR_fGetMatrExterna(CRMATR1.CR_oCodPessoa) & Microsoft.VisualBasic.Space(10), 10) & " - " & CR77Lib.oModObj.CR_fGetNomePessoa(CRMATR1.CR_oCodPessoa))
            End If
            sCarregaGrid()

            '_____ Seta Reset na matrícula
            CRMATR1.CR_Reset()

        Else
            ' A negative reply restarts the matrícula control with the settings from Form_Load.
            Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
        End If

    End Sub

#End Region

#Region "Inicialização"

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        MyBase.New()

        'Chamada necessária para o Windows Form Designer.
        InitializeComponents()

        'Adicione qualquer inicialização após a chamada InitializeComponent().

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

#End Region

End Class

#End Region
