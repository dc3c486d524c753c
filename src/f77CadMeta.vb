' Maintains Meta records keyed by company, branch and lotação. The user picks a branch and then a
' lotação through the shared PL1 picklist, which loads that lotação's Metas into grGrid, and
' clicking a row fills the edit tab from oCadMeta. Toolbar clicks in CRTBAR1_Clicado drive
' include, edit, delete, save and cancel, and each of these fills the single shared oMeta object
' before passing it to oCadMeta. fLoading is raised while code fills the text boxes so their
' Change handlers do not flag edits, and fInclusao decides whether saving inserts or updates.
' Exibe sets the toolbar and selection mode and loads the grid before the form is shown.
Option Strict Off
Option Explicit On
Friend Class f77CadMeta
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Performs the load, next-code, insert, update and delete calls for this form, and holds the
    ''' loaded list in Metas.
    ''' </summary>
    Private oCadMeta As New o77CadMeta
    ''' <summary>
    ''' Shared record object: it is the loop variable in sCarregaGrade, the item taken in
    ''' sCarregaObjeto, and the parameter filled before every Inclui, Edita and Exclui, so its
    ''' contents are whatever the last of these left.
    ''' </summary>
    Private oMeta As New o77Meta

    ''' <summary>
    ''' Code passed to Exibe; sCarregaGrade selects its row while fModoExibe is set.
    ''' </summary>
    Dim iCodigo As Short

    ''' <summary>
    ''' True while code fills the text boxes, so their Change handlers leave button 6 untouched.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' Set by INCLUI and cleared by EDITA and CANCELA; SALVA uses it to choose Inclui over Edita.
    ''' </summary>
    Dim fInclusao As Boolean
    ''' <summary>
    ''' Set by Exibe and cleared once sCarregaGrade has opened the requested record, so later grid
    ''' reloads do not repeat that selection.
    ''' </summary>
    Dim fModoExibe As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPL1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPL1_000, cmdPL1_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    '=================================================
    Private Sub cmdPL1_Click(ByRef Index As Short)
        On Error GoTo L15

        ' 11 is the hourglass pointer; PL1_Change and PL1_TrapError restore the default once the
        ' picklist reports back.
        Me.MousePointer = 11

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao

            .Tipo = 0
            ' Index comes back as Indice in PL1_Change, which uses it to decide which field
            ' receives the choice.
            .Indice = Index

            Select Case Index
                Case 0
                    .Titulo = "Filial"

                    .TituloCol1 = "Código"
                    .TituloCol2 = "Denominação"

                    .Campo1 = "filNroFilial"
                    .Campo2 = "filNomeFilial"

                    ' Single quotes are doubled so the company code stays inside the SQL string
                    ' literal.
                    .Sql = "FILIAL WHERE FILIAL.filCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"

                    .SqlOrdCod = " ORDER BY filNroFilial"
                    .SqlOrdAlfa = " ORDER BY filNomeFilial"

                Case 1
                    ' A lotação is only offered once a branch is chosen; Val of an empty or
                    ' non-numeric text is 0, so that case also stops here.
                    If Val(txtNroFilial.Text) = 0 Then
                        oErr.CR_Msg(134, 16, "Crítica")
                        Me.MousePointer = vbDefault
                        Exit Sub
                    End If

                    .Titulo = "Lotação"

                    .TituloCol1 = "Código"
                    .TituloCol2 = "Denominação"

                    .Campo1 = "lotCodlotacao"
                    .Campo2 = "lotDenominacao"

                    ' This list is filtered by P_EmpLotac rather than by HSIS.CodEmpresa.
                    .Sql = "LOTACAO WHERE LOTACAO.lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"

                    .SqlOrdCod = " ORDER BY lotCodlotacao"
                    .SqlOrdAlfa = " ORDER BY lotDenominacao"

            End Select
        End With

        PL1.Ativa()

        Exit Sub
        '-------------------------------------------
L15:    D_DES.J_sExibeMsg(Err(), "cmdPL1_Click")

    End Sub

    '=================================================
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L15

        Dim sSql As String = ""

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
                '-----------------------------------

            Case "SELECT"

                '-----------------------------------

            Case "EDITA"
                ' Editing keeps the code and fields already loaded by a grid click; only the tab
                ' and the toolbar change.
                fInclusao = False

                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True

                CRTBAR1.CR_SetBarra("211210000")

                '-----------------------------------

            Case "INCLUI"
                ' A new Meta belongs to a branch and a lotação, so both must be chosen first.
                If Val(txtNroFilial.Text) = 0 Then
                    oErr.CR_Msg(577, 16, "Crítica")
                    Exit Sub
                End If

                If Trim(txtCodLotacao.Text) = "" Then
                    oErr.CR_Msg(698, 16, "Crítica")
                    Exit Sub
                End If

                ' Clearing runs before the new code is written, so the value from ProximoCodMeta
                ' is not wiped.
                sLimpaTela()

                fInclusao = True

                With oMeta
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = txtNroFilial.Text
                    .P_EmpLotac = P_EmpLotac
                    .CodLotacao = txtCodLotacao.Text
                End With

                ' The next code is computed from the company, branch and lotação keys just placed
                ' in oMeta.
                txtCodigo.Text = CStr(oCadMeta.ProximoCodMeta(oMeta))

                CRTBAR1.CR_SetBarra("222210000")

                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"

                txtDenominacao.SetFocus()

                '-----------------------------------

            Case "EXCLUI"

                ' Query naming the current Meta in the related table; CR_fNaoPodeExcluir receives
                ' it with the table's display name, and when it returns True the delete is skipped
                ' through Exit Select.
                sSql = "SELECT CodMeta " &
                       "FROM AVD_FICHA_GESTAO_TAB_META" &
                       " WHERE " &
                       "CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'" &
                       " AND NroFilial = " & Val(txtNroFilial.Text) &
                       " AND P_EmpLotac = '" & Replace(P_EmpLotac, "'", "''") & "'" &
                       " AND CodLotacao = '" & Replace(txtCodLotacao.Text, "'", "''") & "'" &
                       " AND CodMeta = " & Val(txtCodigo.Text)

                If oModObj.CR_fNaoPodeExcluir(sSql, "Ficha de Modelo de Gestão Tabulada") Then Exit Select
                'Se o objeto estiver presente em alguma tabela relacionada, não poderá ser excluído

                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    ' Answering No resets the toolbar through button 7 and leaves without
                    ' deleting.
                    CRTBAR1.CR_ClicaBotao(7)
                    Exit Sub
                Else
                    With oMeta
                        .CodEmpresa = HSIS.CodEmpresa
                        .NroFilial = txtNroFilial.Text
                        .P_EmpLotac = P_EmpLotac
                        .CodLotacao = txtCodLotacao.Text
                        .CodMeta = txtCodigo.Text
                    End With

                    oCadMeta.Exclui(oMeta)
                End If

                CRTBAR1.CR_ClicaBotao(7)

                '-----------------------------------

            Case "SALVA"
                ' Both text fields are required before anything is written.
                If Trim(txtDenominacao.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta a denominação da Meta!", vbCritical, "Crítica")
                    Exit Sub
                End If

                If Trim(txtDescricao.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta a descrição da Meta!", vbCritical, "Crítica")
                    Exit Sub
                End If

                Me.MousePointer = 11

                With oMeta
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = txtNroFilial.Text
                    .P_EmpLotac = P_EmpLotac
                    .CodLotacao = txtCodLotacao.Text

                    .CodMeta = txtCodigo.Text
                    .Denominacao = txtDenominacao.Text
                    ' The description is stored as five 250-character pieces: a 600-character text
                    ' gives Descricao01 characters 1–250, Descricao02 251–500, Descricao03
                    ' 501–600, and empty Descricao04 and 05, since Mid returns an empty string
                    ' past the end; characters beyond 1250 are not stored.
                    .Descricao01 = Mid(txtDescricao.Text, 1, 250)
                    .Descricao02 = Mid(txtDescricao.Text, 251, 250)
                    .Descricao03 = Mid(txtDescricao.Text, 501, 250)
                    .Descricao04 = Mid(txtDescricao.Text, 751, 250)
                    .Descricao05 = Mid(txtDescricao.Text, 1001, 250)
                End With

                If fInclusao Then
                    oCadMeta.Inclui(oMeta)
                Else
                    oCadMeta.Edita(oMeta)
                End If

                CRTBAR1.CR_ClicaBotao(7)

                '-----------------------------------

            Case "CANCELA"
                ' Cancel returns to tab 0 with the edit tab locked, unloads f77CadItemCompetencia
                ' and reloads the grid so it shows any save or delete.
                sLimpaTela()
                CRTBAR1.CR_SetBarra("122220000")

                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False

                fInclusao = False

                VBLibrary.VB6Methods.Unload6(My.Forms.f77CadItemCompetencia)

                sCarregaGrade()

        End Select
' Falling out of the Select and the error handler both end here, restoring the pointer.
L14:    Me.MousePointer = vbDefault
        Exit Sub
        '-------------------------------------------
L15:    D_DES.J_sExibeMsg(Err(), "CRTBAR1_Clicado: " & button.Key)
        Resume L14
    End Sub
    '=========================================
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        ' Called with 0 here and with 1 in Form_Unload.
        CR_s77SetLeftPos(Me, 0)

        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        ' oCadMeta needs the database class and connection before any Carrega or write.
        With oCadMeta
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        lblNroFilial.Caption = ""
        lblCodLotacao.Caption = ""
    End Sub

    '=========================================
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so the object references below are released even if the position call
        ' fails.
        On Error Resume Next
        CR_s77SetLeftPos(Me, 1)

        oCadMeta = Nothing
        oMeta = Nothing
    End Sub

    '=========================================
    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            ' Row 0 holds the headers.
            If .Row = 0 Then Exit Sub

            .Col = 0

            ' An empty code cell marks a blank row; the toolbar is reset instead of loading a
            ' record.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(7)
            Else
                ' sCarregaObjeto then loads the record by this code.
                txtCodigo.Text = CShort(.Text)

                sCarregaObjeto()

                CRTBAR1.CR_SetBarra("211210000")
                ' Extends the selection to the last column so the whole row is highlighted.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    '=========================================
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            If .Row = 0 Then Exit Sub

            .Col = 0

            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(7)
            Else
                txtCodigo.Text = CShort(.Text)

                sCarregaObjeto()

                ' Differs from a single click only by clicking button 4 instead of setting the bar
                ' directly.
                CRTBAR1.CR_ClicaBotao(4)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub
    '=========================================
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status True means a value was chosen; False clears the matching field and empties the
        ' grid.
        If Status Then
            Select Case Indice
                Case 0
                    txtNroFilial.Text = PL1.Retorno1
                    lblNroFilial.Caption = PL1.Retorno2

                Case 1
                    txtCodLotacao.Text = PL1.Retorno1
                    lblCodLotacao.Caption = PL1.Retorno2

                    ' Only a lotação choice reloads the grid; a branch choice leaves it until the
                    ' lotação is picked.
                    sCarregaGrade()
            End Select
        Else
            Select Case Indice
                Case 0
                    txtNroFilial.Text = ""
                    lblNroFilial.Caption = ""

                Case 1
                    txtCodLotacao.Text = ""
                    lblCodLotacao.Caption = ""
            End Select

            CR_sLimpaGrid(grGrid)
        End If

        Me.MousePointer = vbDefault
    End Sub

    '=========================================
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = vbDefault
    End Sub

    '=========================================
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Leaving the edit tab (index 1) resets the toolbar through button 7.
        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(7)
        End If
    End Sub
    '=========================================
    Private Sub txtDenominacao_Change() Handles txtDenominacao.Change
        ' Button 6 is enabled only for typing by the user, not while sCarregaGrade, sCarregaObjeto
        ' or sLimpaTela hold fLoading.
        If Not fLoading Then CRTBAR1.CR_SetBotao(6, 1)
    End Sub
    '=========================================
    Private Sub txtDescricao_Change() Handles txtDescricao.Change
        If Not fLoading Then CRTBAR1.CR_SetBotao(6, 1)
    End Sub

    '=============================================================
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)

        ' ModoSelecao enables the select button and, with pCodigo above 0, makes the first grid
        ' load open that Meta directly; the grid is filled before the form is shown.
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True 'Para atualizar o novo visual das ToolBars
        CRTBAR1.CR_PermiteSelecao = ModoSelecao 'Permite habilitar o botão Seleciona.
        CRTBAR1.CR_SetBarra("122220000")

        fModoExibe = ModoSelecao
        iCodigo = pCodigo

        sCarregaGrade()

        MyBase.Show()

    End Sub

    '=============================================================
    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub
    '=========================================
    Private Sub sCarregaGrade()
        On Error GoTo L1

        Dim i As Short
        Dim j As Short

        Me.MousePointer = 11

        fLoading = True

        With grGrid

            ' Two columns: code and denominação.
            .Cols = 2

            '------------------------------------
            'Cabeçalhos:
            .Row = 0

            'Coluna Cod
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 800
            .Text = "Cód."

            'Coluna Denominação
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 4930
            .Text = "Denominação"

            CR_sLimpaGrid(grGrid)

            '------------------------------------
            i = 0 'Contador de registros da seleção

            With oCadMeta
                ' Passes 0 as the last argument, where sCarregaObjeto passes the current code.
                .Carrega(HSIS.CodEmpresa,
                         Val(txtNroFilial.Text),
                         P_EmpLotac,
                         txtCodLotacao.Text,
                         0)

                If Not .Metas Is Nothing Then
                    ' Each item is assigned to the form's oMeta field, so after the loop oMeta
                    ' refers to the last Meta listed.
                    For Each oMeta In .Metas
                        i += 1

                        With grGrid
                            ' Rows are added as records arrive; the count must grow before .Row
                            ' points at the new row.
                            If i > .Rows - 1 Then .Rows = i + 1 'Tem de ser antes do .Row

                            .Row = i

                            'Coluna Cod
                            .Col = 0
                            .Text = oMeta.CodMeta
                            ' j remembers the grid row of the requested code for the selection
                            ' below.
                            If iCodigo = oMeta.CodMeta Then
                                j = i
                            End If

                            'Coluna Denominação
                            .Col = 1
                            .Text = oMeta.Denominacao
                        End With
                        ' Lets the window repaint while a long list loads.
                        VBLibrary.VB6Methods.DoEvents6()
                    Next
                End If
            End With

            If i > 0 Then
                SSTab1.Enabled = True
                ' Example: Exibe(True, 5) with code 5 in row 3 loads that record, highlights row 3
                ' and clicks button 4; fModoExibe is then cleared so this happens only once per
                ' Exibe call.
                If fModoExibe And iCodigo > 0 Then
                    txtCodigo.Text = CStr(iCodigo)
                    sCarregaObjeto()

                    grGrid.Row = j

                    grGrid.Col = 0
                    grGrid.ColSel = grGrid.Cols - 1

                    CRTBAR1.CR_ClicaBotao(4)

                    fModoExibe = False
                End If
            End If
        End With

' Both the normal and the error path reset fLoading and the pointer here.
L0:     fLoading = False
        Me.MousePointer = vbDefault

        Exit Sub
        '-------------------------------------------
L1:     D_DES.J_sExibeMsg(Err(), "sCarregaGrade")
        Resume L0
    End Sub

    '=========================================
    Private Sub sCarregaObjeto()
        On Error GoTo L1

        Me.MousePointer = 11
        fLoading = True

        With oCadMeta
            ' Loads by the current code, then takes item 1 of the result as the record shown.
            .Carrega(HSIS.CodEmpresa,
                     Val(txtNroFilial.Text),
                     P_EmpLotac,
                     txtCodLotacao.Text,
                     txtCodigo.Text)

            If Not .Metas Is Nothing Then
                ' Replaces the shared oMeta reference with the loaded item.
                oMeta = oCadMeta(1)
                With oMeta
                    txtDenominacao.Text = .Denominacao
                    ' Rejoins the five 250-character pieces written by SALVA.
                    txtDescricao.Text = .Descricao01 &
                                        .Descricao02 &
                                        .Descricao03 &
                                        .Descricao04 &
                                        .Descricao05
                End With
            End If
        End With

L0:     fLoading = False
        Me.MousePointer = vbDefault

        Exit Sub
        '-------------------------------------------
L1:     D_DES.J_sExibeMsg(Err(), "sCarregaObjeto")
        Resume L0
    End Sub

    '=========================================
    Private Sub sLimpaTela()
        On Error GoTo L1
        Me.MousePointer = 11

        ' fLoading keeps the clearing from enabling button 6.
        fLoading = True
        txtCodigo.Text = ""
        txtDenominacao.Text = ""
        txtDescricao.Text = ""

L0:     fLoading = False
        Me.MousePointer = vbDefault

        Exit Sub
        '-------------------------------------------
L1:     D_DES.J_sExibeMsg(Err(), "sLimpaTela")
        Resume L0
    End Sub

End Class
