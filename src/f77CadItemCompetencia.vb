''' <summary>
''' Maintains the items of one competency: it lists them in a grid, loads one into a description
''' box, and inserts, edits or deletes it through the toolbar. A caller sets CodCompetencia and
''' NomeCompetencia, then calls Exibe, which shows the form and clicks Cancel so that sCarregaGrade
''' fills the grid. Toolbar clicks go to CRTBAR1_Clicado, which checks privileges, copies the text
''' boxes into the shared oIComp object and hands it to oCadIComp. Saves and deletes end by clicking
''' Cancel, which reloads the grid. fLoading is raised while code fills controls, so the Change and
''' tab Click handlers ignore those events.
''' </summary>
Friend Class f77CadItemCompetencia
	Inherits VBLibrary.VB6Form
	
    ''' <summary>
    ''' Raised by the Select button with whatever item oIComp holds at that moment, just before the
    ''' form unloads.
    ''' </summary>
    Public Event Selecao(ByVal oIComp As o77ItemCompetencia)
	
    Dim oCadIComp As New o77CadItemCompetencia 'objeto de coleção
    ''' <summary>
    ''' Shared by save, delete and Selecao. sCarregaGrade also uses it as its For Each loop
    ''' variable, so a grid reload overwrites it.
    ''' </summary>
    Dim oIComp As New o77ItemCompetencia 'objeto da rotina
	
    ''' <summary>
    ''' Filled in Form_Load and passed to every CR_f76ChecaUsrPriv check.
    ''' </summary>
    Dim sUsrPrivInd As String = "" 'indicador de mantutenção do usuário logado no form
	''' <summary>
	''' True while code changes controls, so txDescricao_Change and SSTab1_Click skip their toolbar
	''' reactions.
	''' </summary>
	Dim fLoading As Boolean
	''' <summary>
	''' Decides whether Save calls Inclui or Edita and which word goes into the audit text.
	''' </summary>
	Dim fInclusao As Boolean
    ''' <summary>
    ''' Set by Exibe. On the first grid load with iCodigo above 0, that item is opened for editing,
    ''' and then this flag is cleared so later reloads do not repeat it.
    ''' </summary>
    Dim fModoExibe As Boolean
    Dim iCodigo As Short
    ''' <summary>
    ''' Both are only stored by their write-only properties and copied to the screen in Exibe, so
    ''' they must be set before Exibe is called.
    ''' </summary>
    Dim mCodCompetencia As Short
    Dim mNomeCompetencia As String = ""

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo ErrorHandler
        Dim sSQL As String = ""

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SELECT"
                RaiseEvent Selecao(oIComp)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"
                ' Edit only opens tab 1, because a grid click has already loaded the item into the
                ' text boxes.
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then Exit Sub
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True

                CRTBAR1.CR_SetBarra("2112110")

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then Exit Sub
                sLimpaTela()
                fInclusao = True
                ' The new code comes from Proximo. CShort on an empty or non-numeric competency
                ' box raises an error, which ErrorHandler reports.
                txCodItem.Text = CStr(oCadIComp.Proximo(CShort(txCodCompetencia.Text)))

                CRTBAR1.CR_SetBarra("2222120")

                SSTab1.Enabled = True
                SSTab1.Tab = 1

                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"

                txDescricao.SetFocus()

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                'verifica relacionamentos - somente exclui se não houver relac.
                sSQL = "SELECT CodItem FROM AVD_FICHA_COMP_ITEM"
                ' Deletion is refused while any evaluation form row uses this pair. For example,
                ' competency 3 and item 12 give "... WHERE CodCompetencia = 3 AND CodItem = 12".
                ' Val turns text that is not a number into 0.
                sSQL = sSQL & " WHERE "
                sSQL = sSQL & "CodCompetencia = " & Val(txCodCompetencia.Text)
                sSQL = sSQL & " AND "
                sSQL = sSQL & "CodItem = " & Val(txCodItem.Text)
                If oModObj.CR_fNaoPodeExcluir(sSQL, "Ficha de Avaliação Modelo") Then Exit Sub

                ' Answering No clicks Cancel, which returns to the list without deleting.
                If oErr.CR_ExibeErros(12, "", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmação", 1) = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                    Exit Sub
                Else
                    With oIComp
                        .CodCompetencia = CShort(txCodCompetencia.Text)
                        .CodItem = CShort(txCodItem.Text)

                    End With
                    oCadIComp.Exclui(oIComp)
                    oAudit.CR_Registra("Itens Avaliação/Exclui/Código: " & _
                        txCodCompetencia.Text & ":" & txCodItem.Text)

                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                End If

            Case "SALVA"

                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivAltera, 0) Then Exit Sub

                ' A description that is blank after Trim is rejected before anything is written.
                If Trim(txDescricao.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Falta descrição do Item de Avaliação!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If

                ' The hourglass is reset at CleanUp when the Select falls through. The Exit Sub
                ' branches above do not set it.
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                With oIComp
                    .CodCompetencia = CShort(txCodCompetencia.Text)
                    .CodItem = CShort(txCodItem.Text)
                    ' The description is stored as six slices of 250 characters. A 600-character
                    ' text fills slice 01 with characters 1 to 250, slice 02 with 251 to 500 and
                    ' slice 03 with 501 to 600. Mid past the end gives empty slices 04 to 06, and
                    ' anything beyond 1500 characters is dropped.
                    .Descricao01 = Mid(txDescricao.Text, 1, 250)
                    .Descricao02 = Mid(txDescricao.Text, 251, 250)
                    .Descricao03 = Mid(txDescricao.Text, 501, 250)
                    .Descricao04 = Mid(txDescricao.Text, 751, 250)
                    .Descricao05 = Mid(txDescricao.Text, 1001, 250)
                    .Descricao06 = Mid(txDescricao.Text, 1251, 250)

                End With

                If fInclusao Then
                    oCadIComp.Inclui(oIComp)
                Else
                    oCadIComp.Edita(oIComp)
                End If
                oAudit.CR_Registra("Itens Avaliação/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & _
                    txCodCompetencia.Text & ":" & txCodItem.Text)

                ' Clicking Cancel reloads the grid, so the saved row appears.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)

            Case "CANCELA"
                CRTBAR1.CR_SetBarra("1222220")
                ' For these two custom IDs the toolbar takes a different pattern once Proximo
                ' returns more than 4.
                Select Case HSIS.CustomID
                    Case "CST0027", "CST0109"
                        If oCadIComp.Proximo(CShort(txCodCompetencia.Text)) > 4 Then
                            CRTBAR1.CR_SetBarra("2222220")
                        End If
                End Select
                ' fLoading guards the tab change so SSTab1_Click does not click Cancel again from
                ' inside Cancel.
                fLoading = True
                SSTab1.Tab = 0
                fLoading = False

                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                fInclusao = False
                sCarregaGrade()

        End Select

' Reached by falling out of the Select or through Resume after an error, so the pointer is always
' reset on those paths.
CleanUp:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        D_DES.J_sExibeMsg(Err, "Operação")
        Resume CleanUp
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Icon = FMDI.Icon

        CR_s77SetLeftPos(Me, 0)
        SSTab1.Tab = 0

        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        sUsrPrivInd = D_DES.D_Priv.Compet

        ' The item collection and the audit log use the same database class and connection.
        With oCadIComp
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With

        ' These custom IDs only relabel the form; the data handling stays the same.
        Select Case HSIS.CustomID
            Case "CST0027", "CST0109"
                lblTitulo.Caption = "Níveis de Maturidade"
                lblSubtitulo.Caption = "Cadastro de Níveis de Maturidade de uma competência"
        End Select

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so that closing the form cannot be blocked.
        On Error Resume Next
        CR_s77SetLeftPos(Me, 1)

        'UPGRADE_NOTE: Object oCadIComp may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oCadIComp = Nothing
        oIComp = Nothing
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            ' Blank filler rows have no code in column 0, so clicking one only resets the toolbar.
            If .Text = "" Then
                CRTBAR1.CR_SetBarra("1222220")
            Else
                ' CShort then CStr removes the grid's zero padding, so "0012" becomes "12".
                txCodItem.Text = CStr(CShort(.Text))
                sCarregaObjeto()
                CRTBAR1.CR_SetBarra("2112110")
                ' Extends the selection across every column so the whole row is highlighted.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Does the same as a single click but goes straight into editing by clicking Edit.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_SetBarra("1222220")
            Else
                txCodItem.Text = CStr(CShort(.Text))
                sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEdita)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If Not fLoading Then
            ' When the user leaves the edit tab by hand, the edit is cancelled and the grid
            ' reloads.
            If PreviousTab = 1 Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
            End If
        End If
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        ' Only typing by the user switches the toolbar into its editing pattern, because
        ' code-filled text happens under fLoading.
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221120")
    End Sub

    Public WriteOnly Property CodCompetencia() As Short
        Set(ByVal Value As Short)
            mCodCompetencia = Value
        End Set
    End Property

    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("1222220")

        fModoExibe = ModoSelecao
        iCodigo = pCodigo
        txCodCompetencia.Text = CStr(mCodCompetencia)
        lblCompetencia.Caption = mNomeCompetencia
        Show(0, Nothing)
        ' This Cancel click performs the first grid load.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Public WriteOnly Property NomeCompetencia() As String
        Set(ByVal Value As String)
            mNomeCompetencia = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the grid from oCadIComp.Carrega with item 0, one row per entry in Itens.
    ''' </summary>
    Private Sub sCarregaGrade()

        Dim iCont As Short
        Dim iCodigoLinha As Short

        On Error GoTo ErrorHandler

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        With grGrid
            .Cols = 2 'configura colunas
            'coluna 0 = código
            .Row = 0
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
            .ColWidth(0) = 950
            .Text = "Cód."
            'coluna 1 = nome 
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = CType(grGrid, VBLibrary.VB6Control).Width - 1265
            .Text = "Denominação"
            'configura numero de linhas
            .Rows = 1 'inicializa linhas
            ' The row count follows the control height, so a height of 2300 gives 10 rows: the
            ' header plus 9 blank rows.
            .Rows = CType(grGrid, VBLibrary.VB6Control).Height / 230 'ajusta numero de linhas
        End With
        iCont = 0

        With oCadIComp
            .Carrega(CShort(Val(txCodCompetencia.Text)), 0)

            For Each oIComp In .Itens

                iCont = iCont + 1
                With grGrid
                    ' Adds a row when the items outnumber the rows sized from the height.
                    If iCont > .Rows - 1 Then 'checa se numero de linhas excede o existente
                        'adiciona linha na grade
                        .Rows = iCont + 1
                    End If

                    .Row = iCont

                    .Col = 0
                    ' The code is padded with "000#", so 7 is shown as "0007".
                    .Text = VBLibrary.VB6Methods.Format6(oIComp.CodItem, "000#", 0, 0)
                    ' Remembers which row holds the item passed to Exibe so it can be selected
                    ' after the loop.
                    If iCodigo = oIComp.CodItem Then
                        iCodigoLinha = iCont
                    End If
                    .Col = 1
                    ' Only the first slice is shown, cut to 60 characters plus "..." when it is
                    ' longer.
                    If VBLibrary.VB6Methods.Len6(oIComp.Descricao01) > 60 Then
                        .Text = Strings.Left(oIComp.Descricao01, 60) & "..."
                    Else
                        .Text = oIComp.Descricao01
                    End If

                End With

                VBLibrary.VB6Methods.DoEvents6()
            Next
        End With


        If iCont > 0 Then
            SSTab1.Enabled = True
            ' This is the one-time opening of the item requested through Exibe. It also needs at
            ' least one item listed.
            If fModoExibe And iCodigo > 0 Then
                txCodItem.Text = CStr(iCodigo)
                sCarregaObjeto()
                grGrid.Row = iCodigoLinha
                grGrid.Col = 0
                grGrid.ColSel = grGrid.Cols - 1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEdita)
                fModoExibe = False

            End If
        End If

CleanUp:
        ' fLoading is cleared here even after an error, so later Change and Click events are
        ' handled again.
        fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume CleanUp
    End Sub

    ''' <summary>
    ''' Reloads the collection for the competency and item in the text boxes and takes Item(1). It
    ''' joins the six slices back into the description box.
    ''' </summary>
    Private Sub sCarregaObjeto()

        On Error GoTo ErrorHandler

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        With oCadIComp
            .Carrega(CShort(txCodCompetencia.Text), CShort(txCodItem.Text))
            ' When Itens is Nothing, the description box keeps its previous text.
            If Not .Itens Is Nothing Then
                oIComp = .Item(1)
                With oIComp
                    txDescricao.Text = .Descricao01 & .Descricao02 & .Descricao03 & .Descricao04 & .Descricao05 & .Descricao06

                End With
            End If
        End With
CleanUp:
        fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume CleanUp
    End Sub

    ''' <summary>
    ''' Clears the code and description under fLoading so the Change handler leaves the toolbar as
    ''' Include set it.
    ''' </summary>
    Private Sub sLimpaTela()

        On Error GoTo ErrorHandler

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoading = True
        txCodItem.Text = ""
        txDescricao.Text = ""

CleanUp:
        fLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume CleanUp
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

End Class
