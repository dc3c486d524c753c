' Maintains, for each edition text, the set of competency codes stored for the logged-in company.
' A grid lists the editions already stored, and two list boxes hold the available and the chosen
' competencies. Exibe clicks Cancel, which rebuilds the grid through sCarregaGrade. Clicking a
' grid row runs sLimpaTela and then sCarregaObjeto, which moves that edition's codes into the
' chosen list. The add/remove buttons shift selected items between the lists, and Save replaces
' the edition's stored rows with one per chosen item. The shared flags fLoading and fInclusao
' steer the button handler and the save path.
Imports CRToolBar80
Imports VBLibrary.VB6Methods

Partial Friend Class f77CadFichaGestaoCorpoCompetencia
	Inherits VBLibrary.VB6Form


    Private o77CadFichaGestaoCorpoCompet As New o77CadFichaGestaoCorpoCompet
    ''' <summary>
    ''' Row object filled before each insert on save; sCarregaObjeto also uses this field as its
    ''' loop variable, so it can point at the last loaded row.
    ''' </summary>
    Private o77FichaGestaoCorpoCompetencia As New o77FichaGestaoCorpoCompetencia
    ''' <summary>
    ''' Supplies the full competency list in Form_Load, where o77Competencia serves as the loop
    ''' variable.
    ''' </summary>
    Private o77CadCompetencia As New o77CadCompetencia
    Private o77Competencia As New o77Competencia

	''' <summary>
	''' When True, the add/remove handler returns at once. sCarregaGrade and sLimpaTela set it True
	''' while they work and False when they finish.
	''' </summary>
	Private fLoading As Boolean
	''' <summary>
	''' True only between Include and the next Edit or Cancel. It makes Save check that the edition
	''' is new, and it lets removals from the chosen list skip the graded-form query.
	''' </summary>
	Private fInclusao As Boolean
	''' <summary>
	''' Holds the selection mode passed to Exibe.
	''' </summary>
	Private fModoExibe As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdAdicionaOuRemove = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdAdicionaOuRemove_001, cmdAdicionaOuRemove_000})
        lstCampos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6ListBox)(New VBLibrary.VB6ListBox() {lstCampos_001, lstCampos_000})
        lblCompetencias = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblCompetencias_001, lblCompetencias_000})
        MyBase.ObjectIsInitializing = False
    End Sub
	
	''' <summary>
	''' Index 0 moves the selected items from lstCampos(0) to lstCampos(1), and index 1 moves them
	''' back. Unselected items stay where they are, and nothing happens when no item is selected.
	''' </summary>
	Private Sub cmdAdicionaOuRemove_Click(ByRef Index As Short)


        Dim X As Short
        Dim XAux As Short
        Dim WsiNewDestino As Short
        Dim WPermite As Boolean
        Dim SQL As String = ""

        If fLoading = True Or lstCampos(Index).SelCount < 1 Then Exit Sub

        If Index = 0 Then
            WsiNewDestino = 1
        Else
            WsiNewDestino = 0
        End If


        ' After each RemoveItem, both X and XAux drop by one, so the item that slid into slot X is
        ' examined next. Example: with A, B, C and A and B selected, A moves at X=0; B then sits
        ' at 0 and moves; XAux falls 2→1→0, C stays, and the loop ends at X=1.
        XAux = lstCampos(Index).ListCount - 1
        Do While X <= XAux

            If lstCampos(Index).Selected(X) = True Then

                WPermite = True
                ' When editing a stored edition, an item leaves the chosen list only if
                ' CR_fNaoPodeExcluir returns False. The query looks for AVD_FICHA_GESTAO_TAB_COMP
                ' rows of this edition, company, branch 0, P_EmpLotac and a Codlotacao of 17 "X"
                ' characters whose NotaSemestral is not -1. Text values have their single quotes
                ' doubled.
                If fInclusao = False And Index = 1 Then
                    SQL = "SELECT NotaSemestral"
                    SQL = SQL & " FROM " & "AVD_FICHA_GESTAO_TAB_COMP"
                    SQL = SQL & " WHERE "
                    SQL = SQL & "Edicao = '" & Replace(txtEdicao.Text, "'", "''") & "'"
                    SQL = SQL & " AND "
                    SQL = SQL & "CodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
                    SQL = SQL & " AND "
                    SQL = SQL & "NroFilial = 0"
                    SQL = SQL & " AND "
                    SQL = SQL & "P_EmpLotac = '" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'"
                    SQL = SQL & " AND "
                    SQL = SQL & "Codlotacao = '" & String6(17, "X") & "'"
                    SQL = SQL & " AND "
                    SQL = SQL & "CodCompetencia = " & CStr(lstCampos(Index).ItemData(X))

                    SQL = SQL & " AND "
                    SQL = SQL & "(" & "NotaSemestral" & " <> " & "-1"

                    SQL = SQL & " OR "
                    SQL = SQL & "NotaSemestral" & " <> " & "-1" & ")"

                    If CR77Lib.oModObj.CR_fNaoPodeExcluir(SQL, "Fichas Tabuladas - Competencia: " & CStr(lstCampos(Index).ItemData(X))) Then
                        WPermite = False
                    End If
                End If

                If WPermite Then
                    ' The code in ItemData is copied along with the text, so each code stays with
                    ' its item.
                    lstCampos(WsiNewDestino).AddItem(lstCampos(Index).List(X))
                    lstCampos(WsiNewDestino).ItemData(lstCampos(WsiNewDestino).NewIndex) = lstCampos(Index).ItemData(X)
                    lstCampos(Index).RemoveItem(X)
                    X = X - 1
                    XAux = XAux - 1
                    CRTBAR1.CR_SetBarra("220110000")
                End If
            End If
            X = X + 1
        Loop

    End Sub

    ''' <summary>
    ''' Errors are shown through J_sExibeMsg and resume at Fim_Cmd, and Exit Select also lands
    ''' there, so the hourglass set by Save is reset on every path.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        Dim X As Short
        On Error GoTo Erro_Cmd

        Select Case button.Key
            Case "SAI"

                Call Unload6(Me)

                Exit Sub

            Case "EDITA"

                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True

                CRTBAR1.CR_SetBarra("220210000")

            Case "INCLUI"

                ' The lists are emptied before inclusion starts, and the edition box defaults to
                ' the current year.
                Call sLimpaTela()
                fInclusao = True

                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                CRTBAR1.CR_SetBarra("200110000")

                txtEdicao.Enabled = True
                txtEdicao.Text = CStr(Year(Now))

            Case "EXCLUI"

            Case "SALVA"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                If Trim(txtEdicao.Text) = "" Then
                    Call MsgBox6("Informe a Edição!", MsgBoxStyle.Critical, "Crítica")
                    txtEdicao.SetFocus()
                    Exit Select
                End If

                ' During inclusion, if loading the typed edition finds any rows, the edition
                ' already exists, so the save is refused and Cancel returns to the grid.
                If fInclusao = True Then
                    With o77CadFichaGestaoCorpoCompet
                        Call .Carrega(txtEdicao.Text, CR77LibLogin.HSIS.CodEmpresa, 0)

                        If Not .FichasGestaoCorpoCompetencias Is Nothing Then
                            Call MsgBox6("Edição já cadastrada!", MsgBoxStyle.Critical, "Crítica")
                            CRTBAR1.CR_ClicaBotao((crEnumTBBotoes.CR_TB_Cancela))
                            Exit Select
                        End If
                    End With
                End If

                ' Exclui runs once with the edition key, then Inclui runs once per item in
                ' lstCampos(1), changing only CodCompetencia. With an empty chosen list, nothing
                ' is inserted after the delete.
                With o77FichaGestaoCorpoCompetencia
                    .Edicao = txtEdicao.Text
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = 0
                    .P_EmpLotac = CR77Lib.P_EmpLotac
                    .CodLotacao = String6(17, "X")

                    Call o77CadFichaGestaoCorpoCompet.Exclui(o77FichaGestaoCorpoCompetencia)

                    For X = 0 To lstCampos(1).ListCount - 1
                        .CodCompetencia = lstCampos(1).ItemData(X)
                        Call o77CadFichaGestaoCorpoCompet.Inclui(o77FichaGestaoCorpoCompetencia)
                    Next
                End With

                ' Cancel returns to the grid tab and reloads the editions, so a newly saved
                ' edition appears.
                CRTBAR1.CR_ClicaBotao((crEnumTBBotoes.CR_TB_Cancela))

            ' Closes the detail tab, ends inclusion, locks the edition box and rebuilds the grid.
            ' The lists keep their items until sLimpaTela runs on the next row click or Include.
            Case "CANCELA"

                CRTBAR1.CR_SetBarra("120220000")

                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False

                fInclusao = False

                txtEdicao.Enabled = False

                Call sCarregaGrade()

        End Select

Fim_Cmd:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_Cmd:
        Call D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume Fim_Cmd
    End Sub

    ''' <summary>
    ''' Both loaders need BDClasse and BDConexao before any Carrega call. lstCampos(0) receives each
    ''' competency as "code - name", with the code in ItemData.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon


        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        With o77CadFichaGestaoCorpoCompet
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With


        fLoading = False

        With o77CadCompetencia
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao

            Call .Carrega(0)

            If Not .Competencias Is Nothing Then
                For Each o77Competencia In .Competencias
                    lstCampos(0).AddItem(o77Competencia.CodCompetencia & " - " & o77Competencia.Denominacao)
                    lstCampos(0).ItemData(lstCampos(0).NewIndex) = o77Competencia.CodCompetencia
                Next
            End If

        End With



        ' Leaves fLoading True, so the add/remove buttons do nothing until sCarregaGrade or
        ' sLimpaTela clears it.
        fLoading = True

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' UnloadMode 1 is vbFormCode, an unload started from code such as the exit button; Cancel
        ' runs first.
        If UnloadMode = 1 Then
            CRTBAR1.CR_ClicaBotao((crEnumTBBotoes.CR_TB_Cancela))
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so that every release below still runs.
        On Error Resume Next

        Call CR77Lib.CR_s77SetLeftPos(Me, 1)

        o77CadFichaGestaoCorpoCompet = Nothing
        o77FichaGestaoCorpoCompetencia = Nothing
        o77CadCompetencia = Nothing
        o77Competencia = Nothing
    End Sub

    ''' <summary>
    ''' Row 0 is the header. A blank row only resets the toolbar. Otherwise the edition in column 0
    ''' is loaded into the lists, and setting ColSel to the last column highlights the whole row.
    ''' </summary>
    Private Sub grgrid_Click() Handles grGrid.Click
        With grGrid

            If .Row = 0 Then Exit Sub
            .Col = 0

            If .Text = "" Then
                CRTBAR1.CR_SetBarra("120220000")
            Else
                ' The lists of an edition looked at before go back first.
                Call sLimpaTela()
                txtEdicao.Text = .Text
                sCarregaObjeto()
                CRTBAR1.CR_SetBarra("210210000")
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub grgrid_DblClick() Handles grGrid.DblClick
        With grGrid

            If .Row = 0 Then Exit Sub
            .Col = 0

            If .Text = "" Then
                CRTBAR1.CR_SetBarra("120220000")
            Else
                ' Loads the edition the same way as a single click, then clicks Edit to open the
                ' detail tab.
                Call sLimpaTela()
                txtEdicao.Text = .Text
                sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_TB_Edita)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        ' Leaving the detail tab runs Cancel, which resets the flags, the toolbar and the grid.
        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_TB_Cancela)
        End If
    End Sub

    ''' <summary>
    ''' Public entry point. ModoSelecao sets the toolbar's selection permission and fModoExibe, and
    ''' clicking Cancel builds the grid before the form is shown.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao

        CRTBAR1.CR_SetBarra("100220000")
        fModoExibe = ModoSelecao

        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_TB_Cancela)

        Me.Show()
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Private Sub sCarregaGrade()
        On Error GoTo erro_CarregaGrade

        Dim objCorpoCompeten As o77FichaGestaoCorpoCompetencia
        Dim sCorpoCompetenANT As String = ""

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        Dim W_Cont As Short

        With grGrid

            ' The grid is cut back to one column. The second ColWidth overrides the first.
            .Cols = 1
            .Row = 0
            .Col = 0

            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1500
            .ColWidth(0) = .Width - 350

            .Text = "Edição"

            Call CRObsoletas.CR_sLimpaGrid(grGrid)

        End With
        W_Cont = 0

        With o77CadFichaGestaoCorpoCompet

            Call .Carrega("", CR77LibLogin.HSIS.CodEmpresa, 0)

            If Not .FichasGestaoCorpoCompetencias Is Nothing Then
                For Each objCorpoCompeten In .FichasGestaoCorpoCompetencias
                    ' A row is added only when the edition differs from the previous record, so
                    ' duplicates collapse only when adjacent. Example: 2022, 2022, 2023 gives rows
                    ' 1 "2022" and 2 "2023", while 2022, 2023, 2022 gives three rows.
                    If sCorpoCompetenANT <> objCorpoCompeten.Edicao Then
                        W_Cont = W_Cont + 1
                        With grGrid
                            If W_Cont > .Rows - 1 Then .Rows = W_Cont + 1
                            .Row = W_Cont
                            .Col = 0
                            .Text = objCorpoCompeten.Edicao
                        End With
                        DoEvents6()
                        sCorpoCompetenANT = objCorpoCompeten.Edicao
                    End If
                Next
            End If
        End With

        ' The tabs are enabled only when at least one edition was listed; Include enables them as
        ' well.
        If W_Cont > 0 Then SSTab1.Enabled = True

fim_CarregaGrade:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

erro_CarregaGrade:
        Call D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume fim_CarregaGrade
    End Sub

    ''' <summary>
    ''' Expects lstCampos(1) to be empty, which callers ensure by running sLimpaTela first. Each
    ''' stored code is looked up in lstCampos(0) and its item is moved across; codes not found there
    ''' are skipped.
    ''' </summary>
    Private Sub sCarregaObjeto()
        On Error GoTo erro_CarregaObjeto

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim i As Short

        With o77CadFichaGestaoCorpoCompet

            Call .Carrega(txtEdicao.Text, CR77LibLogin.HSIS.CodEmpresa, 0)

            If Not .FichasGestaoCorpoCompetencias Is Nothing Then

                For Each o77FichaGestaoCorpoCompetencia In .FichasGestaoCorpoCompetencias
                    For i = 0 To lstCampos(0).ListCount - 1
                        If lstCampos(0).ItemData(i) = o77FichaGestaoCorpoCompetencia.CodCompetencia Then
                            lstCampos(1).AddItem(lstCampos(0).List(i))
                            lstCampos(1).ItemData(lstCampos(1).NewIndex) = lstCampos(0).ItemData(i)
                            lstCampos(0).RemoveItem(i)
                            Exit For
                        End If
                    Next
                Next
            End If
        End With

fim_CarregaObjeto:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

erro_CarregaObjeto:
        Call D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume fim_CarregaObjeto
    End Sub

    ''' <summary>
    ''' Every chosen item is appended back to lstCampos(0), after the items already there rather
    ''' than in its load position. Then lstCampos(1) and the edition box are emptied.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error GoTo erro_LimpaTela

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        txtEdicao.Text = ""

        Dim I As Short

        For I = 0 To lstCampos(1).ListCount - 1
            lstCampos(0).AddItem(lstCampos(1).List(I))
            lstCampos(0).ItemData(lstCampos(0).NewIndex) = lstCampos(1).ItemData(I)
        Next

        lstCampos(1).Clear()

fim_LimpaTela:

        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

erro_LimpaTela:
        Call D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume fim_LimpaTela
    End Sub


End Class
