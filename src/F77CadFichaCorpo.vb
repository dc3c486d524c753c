' A form for maintaining the body of an evaluation form: the competencies and their assessment
' items for one edition, level and period. The caller sets Edicao, Nivel, NomeNivel and Periodo,
' then calls Exibe, which fills the grid of competencies through oCadFC. Clicking a row loads that
' competency's items into List1. Toolbar clicks in CRTBAR1_Clicado switch between listing,
' inclusion and editing. Competencies and items are chosen through the f77CadCompetencia and
' f77CadItemCompetencia forms, whose Selecao events write to the database at once. The shared oFC
' object is refilled with the current keys before each oCadFC call.
Option Strict Off
Option Explicit On

Imports VBRUN = VBLibrary.VBRUN
Imports CRToolBar80
Friend Class f77CadFichaCorpo
    Inherits VBLibrary.VB6Form
    '-----------------------------------------------------------------------------------
    Public Event Selecao(ByVal oFC As o77FichaCorpo)
    '-----------------------------------------------------------------------------------
    'VARIAVEIS LOCAIS
    '-----------------------------------------------------------------------------------
    Private oCadFC As New o77CadFichaCorpo
    ''' <summary>
    ''' Shared parameter object for every oCadFC call; each handler rewrites Edicao, CodNivel,
    ''' Periodo and CodCompetencia before use, while CodItem keeps its last value unless the handler
    ''' sets it.
    ''' </summary>
    Private oFC As New o77FichaCorpo

    Private WithEvents fCadComp As f77CadCompetencia
    Private WithEvents fCadItem As f77CadItemCompetencia
    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' True while lists are being filled or cleared, so List1_Click ignores the clicks this raises.
    ''' </summary>
    Private fLoading As Boolean
    Private fInclusao As Boolean

    Private fModoExibe As Boolean
    Private mEdicao As String = ""

    Private mNivel As Short
    Private mNomeNivel As String = ""
    Private mPeriodo As Short
    ''' <summary>
    ''' After a List1 click, holds the ItemData code of the selected item; Exibe seeds it with
    ''' pCodCompetencia.
    ''' </summary>
    Private iCodigo As Short
    ''' <summary>
    ''' Period captions indexed by mPeriodo; Form_Load fills only indices 0 to 2.
    ''' </summary>
    Private vPeriodo(4) As String
    '-----------------------------------------------------------------------------------
    Private Sub cmdIncluiItem_Click() Handles cmdIncluiItem.Click
        ' Caps a competency at 6 items; the count comes from List1, so it reflects the last
        ' sCarregaObjeto load.
        If List1.ListCount >= 6 Then
            VBLibrary.VB6Methods.MsgBox6("Ficha pode ter no máximo 6 itens de avaliação", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        fCadItem = New f77CadItemCompetencia
        VBLibrary.VB6Methods.Load6(fCadItem)
        ' Val turns an empty or non-numeric code into 0 rather than raising an error.
        fCadItem.CodCompetencia = CShort(Val(txCodCompetencia.Text))
        fCadItem.NomeCompetencia = lblCompetencia.Caption

        ' The chosen item comes back through fCadItem_Selecao, which stores it.
        Call fCadItem.Exibe(True, 0)

        Exit Sub
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub cmdRemoveItem_Click() Handles cmdRemoveItem.Click
        On Error GoTo error_Renamed
        Dim sSQL As String

        sSQL = "SELECT CodCompetencia "
        sSQL = sSQL & " FROM "
        sSQL = sSQL & "AVD_FICHA_PESSOA"
        sSQL = sSQL & " WHERE "
        ' Single quotes in the edition text are doubled so the value stays inside its SQL string
        ' literal, e.g. O'X becomes 'O''X'.
        sSQL = sSQL & "Edicao = '" & Replace(txEdicao.Text, "'", "''") & "'"
        sSQL = sSQL & " AND "
        sSQL = sSQL & "CodNivel = " & Val(txCodNivel.Text)
        sSQL = sSQL & " AND "
        sSQL = sSQL & "Periodo = " & mPeriodo
        sSQL = sSQL & " AND "
        sSQL = sSQL & "CodCompetencia = " & Val(txCodCompetencia.Text)
        sSQL = sSQL & " AND "
        ' Filtering down to CodItem blocks removal only when person forms already use this exact
        ' item.
        sSQL = sSQL & "CodItem = " & iCodigo

        ' AndAlso means the confirmation dialog is shown only when the usage check returns 0; the
        ' item is removed only if that answer is not No.
        If oModObj.CR_fNaoPodeExcluir(sSQL, "Fichas Tabuladas") = 0 AndAlso oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) <> MsgBoxResult.No Then

            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

            With oFC
                .Edicao = txEdicao.Text
                ' CShort raises an error on non-numeric text, unlike Val in the query above; the
                ' error handler then shows the message and restores the cursor.
                .CodNivel = CShort(txCodNivel.Text)
                .Periodo = mPeriodo
                .CodCompetencia = CShort(txCodCompetencia.Text)
                .CodItem = iCodigo
            End With

            Call oCadFC.ExcluiCompetenciaItem(oFC)

            ' Reloads the item list so the removed item disappears and the selection resets to the
            ' first entry.
            Call sCarregaObjeto()
        End If

' Every path, including errors, ends here to restore the default cursor.
error_Else:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

error_Renamed:
        D_DES.J_sExibeMsg(Err, "cmdRemoveItem_Click")
        Resume error_Else
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo error_Renamed
        Dim sSQL As String

        sSQL = ""
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SELECT"
                RaiseEvent Selecao(oFC)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                ' Each action first checks the user's privilege for the FICHA key set in
                ' Form_Load; a failed check leaves the screen unchanged.
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEdita, 0) Then Exit Sub
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                CRTBAR1.CR_SetBarra("2112110")
                ' While editing, the competency cannot be changed; only its items can be added or
                ' removed.
                cmdPLCompet.Enabled = False
                frItens.Enabled = True
                cmdIncluiItem.Enabled = True

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEdita, 0) Then Exit Sub
                ' Inclusion starts from an empty screen; a competency must be picked through
                ' cmdPLCompet before items can be added.
                Call sLimpaTela()
                fInclusao = True
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                CRTBAR1.CR_SetBarra("2221120")
                cmdPLCompet.Enabled = True

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivExclui, 0) Then Exit Sub
                'verifica se a ficha avaliação está vinculada
                sSQL = "SELECT CodCompetencia"
                sSQL = sSQL & " FROM "
                sSQL = sSQL & "AVD_FICHA_PESSOA"
                sSQL = sSQL & " WHERE "
                sSQL = sSQL & "Edicao = '" & Replace(txEdicao.Text, "'", "''") & "'"
                sSQL = sSQL & " AND "
                sSQL = sSQL & "CodNivel = " & Val(txCodNivel.Text)
                sSQL = sSQL & " AND "
                sSQL = sSQL & "Periodo = " & mPeriodo
                sSQL = sSQL & " AND "
                ' No CodItem filter here, so any person form using the competency in this edition,
                ' level and period blocks its deletion.
                sSQL = sSQL & "CodCompetencia = " & Val(txCodCompetencia.Text)

                ' Any non-zero result counts as True and stops the deletion.
                If oModObj.CR_fNaoPodeExcluir(sSQL, "Fichas Tabuladas") Then Exit Sub

                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    ' Pressing the toolbar's cancel button resets the tabs and toolbar instead of
                    ' leaving them in the delete state.
                    Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_botao_CANCEL)
                    Exit Sub
                End If
                'se foi confirmada a exclusão
                With oFC
                    .Edicao = txEdicao.Text
                    .CodNivel = CShort(txCodNivel.Text)
                    .Periodo = mPeriodo
                    ' CodItem is not set and keeps whatever value oFC last held.
                    .CodCompetencia = CShort(txCodCompetencia.Text)
                End With
                Call oCadFC.ExcluiCompetencia(oFC)
                ' After deleting, the cancel button is pressed again so the screen returns to the
                ' list.
                Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_botao_CANCEL)

            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEdita, 0) Then Exit Sub

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oFC
                    .Edicao = txEdicao.Text
                    .CodNivel = CShort(txCodNivel.Text)
                    .Periodo = mPeriodo
                    .CodCompetencia = CShort(txCodCompetencia.Text)
                End With
                ' fInclusao is True only after INCLUI and is cleared by EDITA and CANCELA. An edit
                ' has nothing to write here: its items are stored as they are picked.
                If fInclusao Then
                    Call oCadFC.IncluiCompetencia(oFC)
                End If

                ' The audit text records the action and code, e.g. "Corpo Ficha/Inclui/Compet: 12"
                ' after an inclusion of competency 12.
                Call oAudit.CR_Registra("Corpo Ficha/" & If(fInclusao, "Inclui/", "Edita/") & "Compet: " & txCodCompetencia.Text)

            Case "CANCELA"
                ' Cancel returns to tab 0, locks tab 1 and rebuilds the grid; it does not undo
                ' items already written by the selection handlers.
                CRTBAR1.CR_SetBarra("1222220")
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                fInclusao = False
                Call sCarregaGrade()
        End Select

error_Else:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

error_Renamed:
        D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume error_Else
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub fCadItem_Selecao(ByVal oIComp As o77ItemCompetencia) Handles fCadItem.Selecao
        On Error GoTo error_Renamed
        With oFC
            .Edicao = txEdicao.Text
            .CodNivel = CShort(txCodNivel.Text)
            .Periodo = mPeriodo
            .CodCompetencia = CShort(txCodCompetencia.Text)
            ' Only CodItem comes from the picked item; the other keys come from the screen and the
            ' values given to the form.
            .CodItem = oIComp.CodItem
        End With
        Call oCadFC.IncluiCompetenciaItem(oFC)
        Call sCarregaObjeto()

error_Else:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

error_Renamed:
        D_DES.J_sExibeMsg(Err, "fCadItem_Selecao")
        Resume error_Else
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)

        ' Both picker forms are created here; the click handlers create fresh instances again
        ' before showing them.
        fCadComp = New f77CadCompetencia
        fCadItem = New f77CadItemCompetencia

        Me.Icon = FMDI.Icon

        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False
        ' Privilege key checked by every toolbar action that changes data.
        sUsrPrivInd = D_DES.D_Priv.FICHA

        vPeriodo(0) = "Experiência"
        vPeriodo(1) = "Semestral"
        vPeriodo(2) = "Anual"

        '-------------------------
        With oCadFC
            ' Points the data object and the audit logger at the application's database before any
            ' load or write.
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' UnloadMode 1 is an unload called from code; cancel is pressed first so the screen leaves
        ' any edit state.
        If UnloadMode = 1 Then
            Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_botao_CANCEL)
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors while releasing objects are ignored so the unload always finishes.
        On Error Resume Next
        ' Stores the form's position before its objects are released.
        Call CR_s77SetLeftPos(Me, 1)

        fCadComp = Nothing
        oCadFC = Nothing
        oFC = Nothing
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub cmdPLCompet_Click() Handles cmdPLCompet.Click
        fCadComp = New f77CadCompetencia
        VBLibrary.VB6Methods.Load6(fCadComp)
        Call fCadComp.Exibe(True, 0)
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub fCadComp_Selecao(ByVal Competencia As o77Competencia) Handles fCadComp.Selecao
        On Error GoTo error_Renamed
        Dim oCompItems As New o77CadItemCompetencia
        Dim oICompet As o77ItemCompetencia

        txCodCompetencia.Text = Competencia.CodCompetencia
        lblCompetencia.Caption = Competencia.Denominacao
        lblDescCompet.Caption = Competencia.Descricao01

        ' The previous-record button is pressed and the toolbar reset so that include, edit, save
        ' and cancel become available.
        Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_botao_ANT) 'para habilitar inclui e alteração da ficha (inclusao-editação - salvar-cancela)
        CRTBAR1.CR_SetBarra("2221120")
        frItens.Enabled = True

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oFC
            .Edicao = txEdicao.Text
            .CodNivel = CShort(txCodNivel.Text)
            .Periodo = mPeriodo
            .CodCompetencia = CShort(txCodCompetencia.Text)
        End With

        With oCompItems
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
            ' Loading with item code 0 fetches the competency's items, which the loop below stores
            ' one by one with the same keys and a changing CodItem.
            Call .Carrega(CShort(txCodCompetencia.Text), 0)

            For Each oICompet In .Itens
                oFC.CodItem = oICompet.CodItem
                Call oCadFC.IncluiCompetenciaItem(oFC)
            Next oICompet

            ' Reloads from the database, so the list shows what was actually stored.
            Call sCarregaObjeto()
            cmdIncluiItem.Enabled = True
        End With

error_Else:
        ' Runs on both success and error paths, releasing the loop reference.
        oICompet = Nothing
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

error_Renamed:
        D_DES.J_sExibeMsg(Err, "fCadComp_Selecao")
        Resume error_Else
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            ' An empty first cell means a blank filler row, so the toolbar goes back to the
            ' no-selection state.
            If .Text = "" Then
                CRTBAR1.CR_SetBarra("1222220")
            Else
                ' The grid shows codes padded to four digits; CShort turns "0007" back into 7
                ' before it becomes the key for sCarregaObjeto.
                txCodCompetencia.Text = CStr(CShort(.Text))
                Call sCarregaObjeto()
                CRTBAR1.CR_SetBarra("2112110")
                ' Extends the selection across all columns to highlight the whole row.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_SetBarra("1222220")
            Else
                txCodCompetencia.Text = CStr(CShort(.Text))
                Call sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_botao_EDIT)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub List1_Click() Handles List1.Click
        ' Ignored while a list is being filled or cleared, including the call sCarregaObjeto makes
        ' itself.
        If fLoading Then Exit Sub

        ' With no items, removal is disabled and the toolbar is left in the inclusion/edit state.
        If List1.ListCount = 0 Then
            CRTBAR1.CR_SetBarra("2221120")
            cmdRemoveItem.Enabled = False
            Exit Sub
        End If
        ' ItemData holds the numeric item code behind the "#0007" style text.
        iCodigo = CShort(List1.ItemData(List1.ListIndex))

        cmdRemoveItem.Enabled = True

        Call sCarregaItem()
    End Sub


    '-----------------------------------------------------------------------------------
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Leaving the edit tab presses cancel, so switching tabs ends any inclusion or edit in
        ' progress.
        If PreviousTab = 1 Then Call CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.CR_botao_CANCEL)
    End Sub
    '-----------------------------------------------------------------------------------
    Public WriteOnly Property Edicao() As String
        Set(ByVal Value As String)
            ' Must be set before Exibe, which copies it to the screen and uses it as the load key.
            mEdicao = Value
        End Set
    End Property
    '-----------------------------------------------------------------------------------
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodCompetencia As Short)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("1222220")
        fModoExibe = ModoSelecao

        txEdicao.Text = mEdicao
        txCodNivel.Text = CStr(mNivel)
        lblNivel.Caption = mNomeNivel
        ' mPeriodo indexes vPeriodo, so it is expected to be 0, 1 or 2.
        lblPeriodo.Caption = vPeriodo(mPeriodo)
        iCodigo = pCodCompetencia

        lblCompetencia.Caption = ""

        With grGrid
            .Cols = 2

            'coditem
            .Row = 0
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(0) = 950
            .Text = "Cód."

            'descricao em competencia
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' Column 1 takes the grid width left over after 1265; a grid 6000 wide gives a width
            ' of 4735.
            .ColWidth(1) = ((.Width - 1265))
            .Text = "Denominação"

        End With
        ' The grid is filled before the form is shown.
        Call sCarregaGrade()
        Me.Show(0, Nothing)
    End Sub
    '-----------------------------------------------------------------------------------
    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        ' Lets the caller change the toolbar title after Exibe.
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub
    '-----------------------------------------------------------------------------------
    Public WriteOnly Property Nivel() As Short
        Set(ByVal Value As Short)
            ' Level code used in every load and write; it must be set before Exibe.
            mNivel = Value
        End Set
    End Property
    '-----------------------------------------------------------------------------------
    Public WriteOnly Property NomeNivel() As String
        Set(ByVal Value As String)
            mNomeNivel = Value
        End Set
    End Property
    '-----------------------------------------------------------------------------------
    Public WriteOnly Property Periodo() As Short
        Set(ByVal Value As Short)
            ' Used as the period key in loads, writes and the usage checks, and as the index into
            ' vPeriodo.
            mPeriodo = Value
        End Set
    End Property
    '-----------------------------------------------------------------------------------
    Private Sub sCarregaGrade()
        On Error GoTo error_Renamed
        Dim oFC As o77FichaCompetencia
        Dim iLinhaGrid As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With grGrid
            .Rows = 1
            ' Resetting to 1 clears old rows, then blank rows fill the visible height; a grid 2300
            ' high gets 10 rows, the header and 9 fillers.
            .Rows = CInt((.Height / 230))
        End With

        iLinhaGrid = 0

        With oCadFC
            Call .Carrega(mEdicao, mNivel, mPeriodo, 0)

            For Each oFC In .Competencias

                iLinhaGrid = iLinhaGrid + 1
                With grGrid
                    ' The grid grows one row at a time only when there are more competencies than
                    ' pre-sized rows.
                    If iLinhaGrid > (.Rows - 1) Then .Rows = iLinhaGrid + 1
                    .Row = CInt(iLinhaGrid)
                    .Col = 0
                    ' Codes are zero-padded to four digits, e.g. 7 shows as "0007".
                    .Text = VBLibrary.VB6Methods.Format6(oFC.CodCompetencia, "000#", 0, 0)
                    .Col = 1
                    .Text = oFC.Denominacao
                End With
                ' Lets the screen repaint while a long list is being filled.
                VBLibrary.VB6Methods.DoEvents6()

            Next oFC

            ' The tabs are enabled once at least one competency exists; INCLUI enables them
            ' otherwise.
            If iLinhaGrid > 0 Then SSTab1.Enabled = True

        End With

error_Else:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

error_Renamed:
        D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume error_Else
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub sCarregaItem()
        On Error GoTo error_Renamed
        Dim oCompItens As New o77CadItemCompetencia
        Dim oCompItem As o77ItemCompetencia

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With oCompItens
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
            Call .Carrega(CShort(Val(txCodCompetencia.Text)), iCodigo)

            ' The collection is 1-based and takes the first match; an empty result raises an error
            ' that the handler shows.
            oCompItem = .Itens.Item(1)
            lblDescItem.Caption = oCompItem.Descricao01
        End With

error_Else:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
error_Renamed:
        D_DES.J_sExibeMsg(Err, "sCarregaItem")
        Resume error_Else

    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub sCarregaObjeto()
        Dim oFC As o77FichaCompetencia
        Dim oFI As o77FichaItemCompetencia

        On Error GoTo error_Renamed

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        List1.Clear()
        With oCadFC
            ' Passing the competency code narrows the load to that competency, and Item(1) below
            ' takes the first one returned.
            Call .Carrega(mEdicao, mNivel, mPeriodo, CShort(Val(txCodCompetencia.Text)))

            If Not .Competencias Is Nothing Then
                oFC = .Competencias.Item(1)

                lblCompetencia.Caption = oFC.Denominacao
                ' The six description parts are joined with no separator.
                lblDescCompet.Caption = oFC.Descricao01 & oFC.Descricao02 & oFC.Descricao03 & oFC.Descricao04 & oFC.Descricao05 & oFC.Descricao06

                For Each oFI In oFC.ItensAvaliacao
                    ' Items are listed as "#" plus the four-digit code, while ItemData keeps the
                    ' numeric code read by List1_Click.
                    List1.AddItem("#" & VBLibrary.VB6Methods.Format6(oFI.CodItem, "000#", 0, 0), -1)
                    List1.ItemData(List1.NewIndex) = oFI.CodItem
                Next oFI
            End If
        End With

        List1.ListIndex = 0
        ' Called directly so the description and remove button follow the first entry, or are
        ' reset if the list is empty.
        List1_Click()

error_Else:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

error_Renamed:
        D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume error_Else
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub sLimpaTela()
        On Error GoTo error_Renamed

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Set during the clear so List1_Click does nothing while the list empties.
        fLoading = True

        List1.Clear()
        txCodCompetencia.Text = ""
        lblCompetencia.Caption = ""
        lblDescCompet.Caption = ""
        lblDescItem.Caption = ""

        frItens.Enabled = False
        cmdIncluiItem.Enabled = False
        cmdRemoveItem.Enabled = False


error_Else:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

error_Renamed:
        D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume error_Else
    End Sub
End Class
