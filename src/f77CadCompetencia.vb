' Maintains competency records through a list grid and an edit tab, driven by toolbar buttons that
' are dispatched on their key in CRTBAR1_Clicado. Exibe must run first: it sets the selection mode
' and the record to preselect, builds the grid header and loads the list. Clicking a grid row
' loads that record into the edit fields through sCarregaObjeto. Save, delete and cancel then
' clear the screen and reload the grid. The shared flag fLoading is raised whenever code fills the
' fields, so the change handlers only mark the toolbar as edited for real user input.
Imports VBLibrary
Imports ADODB
Imports CRCfgMgr80.CRRegConfig
Imports CRSegMgr80
Imports CRToolBar80

Partial Friend Class f77CadCompetencia
    Inherits VB6Form

    ''' <summary>
    ''' Raised by the Select button with the current record; the form unloads right after.
    ''' </summary>
    Public Event Selecao(ByVal oComp As o77Competencia)
    Private oCadComp As New o77CadCompetencia
    ''' <summary>
    ''' Also used as the loop variable in sCarregaGrade, so after a grid load it holds the last
    ''' listed record until sCarregaObjeto replaces it.
    ''' </summary>
    Private oComp As New o77Competencia

    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' fInclusao tells SALVA whether to insert or update; fModoExibe and iCodigo carry the
    ''' preselection requested by Exibe.
    ''' </summary>
    Private fLoading, fInclusao, fModoExibe As Boolean
    Private iCodigo As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        optTipo = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optTipo_001, optTipo_000})
        ObjectIsInitializing = False
    End Sub

    Private Sub cmdItens_Click() Handles cmdItens.Click
        Try
            ' CShort throws on an empty or non-numeric code, and the Catch shows that as a message
            ' instead of opening the items form.
            f77CadItemCompetencia.CodCompetencia = CShort(txCodCompetencia.Text)
            f77CadItemCompetencia.NomeCompetencia = txDenominacao.Text
            f77CadItemCompetencia.Exibe(False, 0)
            f77CadItemCompetencia.Show(0, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Errors jump to the handler, which reports them and resumes at the exit label so the mouse
    ''' pointer is reset; SAI and SELECT return early because the form is already unloaded.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_CRTBAR1_Clicado

        Dim oReport As CRRelMgr80.CRGerenciadorRelatorios
        Dim sSQL As String = ""

        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "SELECT"
                RaiseEvent Selecao(oComp)
                Unload6(Me)
                Exit Sub
            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.set_TabCaption(1, "Edição")
                SSTab1.set_TabEnabled(1, True)
                CRTBAR1.CR_SetBarra("2112111")
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                sLimpaTela()
                fInclusao = True
                txCodCompetencia.Text = CStr(oCadComp.Proximo())
                CRTBAR1.CR_SetBarra("2222121")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.set_TabEnabled(1, True)
                SSTab1.set_TabCaption(1, "Inclusão")
                txDenominacao.SetFocus()
                cmdItens.Enabled = False
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' The record cannot be deleted while a model evaluation form references it; Val
                ' turns the text into a number before it is put into the SQL, so "0012" becomes
                ' "=12".
                sSQL = "SELECT CodCompetencia FROM AVD_FICHA_COMPETENCIA WHERE CodCompetencia=" & CStr(Val(txCodCompetencia.Text))
                If oModObj.CR_fNaoPodeExcluir(sSQL, "Ficha de Avaliação Modelo") Then Exit Sub
                ' For these two customer IDs, references from management forms also block the
                ' delete.
                Select Case HSIS.CustomID
                    Case "CST0027", "CST0109"
                        sSQL = "SELECT CodCompetencia FROM AVD_FICHA_GESTAO_CORPO_COMP WHERE CodCompetencia=" & CStr(Val(txCodCompetencia.Text))
                        If oModObj.CR_fNaoPodeExcluir(sSQL, "Ficha de Gestão Modelo") Then Exit Sub
                End Select
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    ' Answering No cancels, which clears the screen and reloads the grid.
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crxbCancela)
                    Exit Sub
                End If
                oComp.CodCompetencia = txCodCompetencia.Text
                oCadComp.Exclui(oComp)
                oAudit.CR_Registra("Cad.Competencias/Exclui/Código: " & txCodCompetencia.Text)
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crxbCancela)
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' Both the name and the description are required before anything is written.
                If Trim(txDenominacao.Text) = "" Then
                    MsgBox6("Falta nome da Competência!", vbCritical, "Crítica")
                    Exit Sub
                End If
                If Trim(txDescricao.Text) = "" Then
                    MsgBox6("Falta descrição da Competência!", vbCritical, "Crítica")
                    Exit Sub
                End If
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oComp
                    .CodCompetencia = txCodCompetencia.Text
                    .Denominacao = txDenominacao.Text
                    ' The description is stored in six 250-character slices, so text past 1500
                    ' characters is dropped; a 600-character text fills Descricao01 with 1–250,
                    ' Descricao02 with 251–500, Descricao03 with 501–600, and Mid returns empty
                    ' strings for the rest.
                    .Descricao01 = Mid(txDescricao.Text, 1, 250)
                    .Descricao02 = Mid(txDescricao.Text, 251, 250)
                    .Descricao03 = Mid(txDescricao.Text, 501, 250)
                    .Descricao04 = Mid(txDescricao.Text, 751, 250)
                    .Descricao05 = Mid(txDescricao.Text, 1001, 250)
                    .Descricao06 = Mid(txDescricao.Text, 1251, 250)
                    ' The first button in the array gives type 0 and any other gives 1, matching
                    ' the array index sCarregaObjeto selects on load.
                    .CodTipo = CShort(If(optTipo(0).Value, 0, 1))
                End With

                ' The audit entry is written after the insert or update runs.
                If fInclusao Then
                    ' After an insert the form stays on the new record, fInclusao is reset so a
                    ' later save updates it, and the items form opens for it at once.
                    cmdItens.Enabled = True
                    oCadComp.Inclui(oComp)
                    oAudit.CR_Registra("Cad.Competencias/Inclui/Código: " & txCodCompetencia.Text)
                    CRTBAR1.CR_SetBarra("1222221")
                    fInclusao = False
                    cmdItens_Click()
                Else
                    oCadComp.Edita(oComp)
                    oAudit.CR_Registra("Cad.Competencias/Edita/Código: " & txCodCompetencia.Text)
                    ' After an update, Cancel clears the fields and reloads the grid so the new
                    ' name is listed.
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crxbCancela)
                End If
            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBarra("1222221")
                SSTab1.Tab = 0
                SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                fInclusao = False
                cmdItens.Enabled = True
                ' Cancel also closes the items form, since it was opened for the record being
                ' discarded.
                Unload6(f77CadItemCompetencia)
                sCarregaGrade()
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, crEnumPrivilegios.crPrivImprime, 0) Then Exit Sub
                oReport = New CRRelMgr80.CRGerenciadorRelatorios
                CR_s77SetRPreviewDim(oReport, "Cadastro de Competências")
                oReport.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                ' Apostrophes are doubled so a company name containing one does not end the quoted
                ' formula string early.
                oReport.SetFormula("NomEmpr = '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                oReport.SetFormula("CodEmp = '" & HSIS.CodEmpresa & "'", 1)
                oReport.ReportFileName = CR_f76MontaNomeExterno("adcCompetencia_o.rpt", True, 0)
                ' With a code on screen the report is limited to that record; an empty code clears
                ' the selection formula.
                If txCodCompetencia.Text <> "" Then
                    oReport.SelectionFormula = "{AVD_COMPETENCIA.CodCompetencia} = " & Val(txCodCompetencia.Text)
                Else
                    oReport.SelectionFormula = ""
                End If
                If Not oReport.Action(1) Then oErr.CR_ExibeErros(oReport.CodErro, oReport.MsgErro, 16, "Impressão", 0)
                DoEvents6()
        End Select

' Both the normal path and the error handler end here, undoing the hourglass set by SALVA.
Saindo_CRTBAR1_Clicado:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_CRTBAR1_Clicado:
        D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume Saindo_CRTBAR1_Clicado
    End Sub

    ''' <summary>
    ''' The edit tab stays disabled until Edit or Include enables it, and the register and audit
    ''' objects are bound to the session's database class and connection.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        CR_s77SetLeftPos(Me, 0)

        SSTab1.Tab = 0
        SSTab1.set_TabCaption(1, "...")
        SSTab1.set_TabEnabled(1, False)
        sUsrPrivInd = D_DES.D_Priv.Compet

        With oCadComp
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With
        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With

        'retirar o rótulo Itens de Avaliação 
        Select Case HSIS.CustomID
            Case "CST0027", "CST0109"
                cmdItens.Caption = "Níveis de Maturidade"
        End Select

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so the items form is still unloaded and the objects released even if
        ' saving the form position fails.
        On Error Resume Next
        CR_s77SetLeftPos(Me, 1)
        Unload6(f77CadItemCompetencia)
        oCadComp = Nothing
        oComp = Nothing
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            ' Blank padding rows have an empty first column and act as Cancel.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crxbCancela)
            Else
                ' CShort and CStr strip the grid's zero padding, so "0012" is placed in the field
                ' as "12".
                txCodCompetencia.Text = CStr(CShort(.Text))
                sCarregaObjeto()
                CRTBAR1.CR_SetBarra("2112111")
                ' Extends the selection across every column so the whole row is highlighted.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crxbCancela)
            Else
                txCodCompetencia.Text = CStr(CShort(.Text))
                sCarregaObjeto()
                ' Same loading as a single click, then simulates the Select button.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crxbSeleciona)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub optTipo_Click(ByRef Index As Short)
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("2221121")
    End Sub

    ''' <summary>
    ''' Leaving the edit tab cancels the edit, which discards unsaved changes.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If PreviousTab = 1 Then CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crxbCancela)
    End Sub

    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        ' Ignored while code fills the fields; otherwise marks the toolbar as edited.
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("2221121")
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("2221121")
    End Sub

    ''' <summary>
    ''' ModoSelecao turns on selection; when it is True and pCodigo is above zero, the grid load
    ''' selects that record automatically.
    ''' </summary>
    Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("1222221")
        fModoExibe = ModoSelecao
        iCodigo = pCodigo
        With grGrid
            .Cols = 2
            .Row = 0
            .Col = 0
            .set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignRightCenter)
            .set_ColWidth(0, 950)
            .Text = "Cód."
            .Col = 1
            .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            ' Column 1 takes the grid width minus 1265; with a width of 5000 it is 3735.
            .set_ColWidth(1, CInt(.Width - 1265))
            .Text = "Denominação"
        End With
        sCarregaGrade()
        Me.Show(0, Nothing)
    End Sub

    Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Private Sub sCarregaGrade()
        Dim iSelItemRow As Short
        On Error GoTo Erro_sCarregaGrade

        Dim iNumItens As Short

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        fLoading = True
        With grGrid
            .Rows = 1
            ' Rows are reset and then padded to about Height/230 so blank rows fill the visible
            ' area; a grid 2300 high gets 10 rows, a header and 9 blanks, and more are added when
            ' there are more records.
            .Rows = .Height / 230
            iNumItens = 0
            grGrid.Redraw = False
            With oCadComp
                .Carrega(0)
                For Each oComp In .Competencias
                    iNumItens = iNumItens + 1
                    With grGrid
                        ' Grows the grid one row at a time when the records outnumber the padding
                        ' rows.
                        If iNumItens > .Rows - 1 Then
                            .Rows = iNumItens + 1
                        End If
                        .Row = iNumItens
                        .Col = 0
                        .Text = Format6(oComp.CodCompetencia, "000#", 0, 0)
                        ' Remembers which row holds the code requested by Exibe so it can be
                        ' selected after the loop.
                        If iCodigo = oComp.CodCompetencia Then iSelItemRow = iNumItens
                        .Col = 1
                        .Text = oComp.Denominacao
                    End With
                    DoEvents6()
                Next
            End With
            If iNumItens > 0 Then
                SSTab1.Enabled = True
                ' Preselection happens once: fModoExibe is cleared so later reloads, such as after
                ' Cancel, do not select again.
                If fModoExibe And iCodigo > 0 Then
                    txCodCompetencia.Text = CStr(iCodigo)
                    sCarregaObjeto()
                    grGrid.Row = iSelItemRow
                    grGrid.Col = 0
                    grGrid.ColSel = grGrid.Cols - 1
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crxbSeleciona)
                    fModoExibe = False
                End If
            End If
        End With

Saindo_sCarregaGrade:
        ' Reached on success and after errors, so fLoading and grid redraw are always restored.
        fLoading = False
        grGrid.Redraw = True
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_sCarregaGrade:
        D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume Saindo_sCarregaGrade
    End Sub

    ''' <summary>
    ''' Loads one record by the code in txCodCompetencia and takes Item(1); if no collection comes
    ''' back, the fields keep their previous values.
    ''' </summary>
    Private Sub sCarregaObjeto()
        On Error GoTo Erro_sCarregaObjeto

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        fLoading = True
        With oCadComp
            .Carrega(txCodCompetencia.Text)
            If Not .Competencias Is Nothing Then
                oComp = .Item(1)
                With oComp
                    txDenominacao.Text = .Denominacao
                    ' Rejoins the six stored slices that SALVA split the description into.
                    txDescricao.Text = .Descricao01 & .Descricao02 & .Descricao03 & .Descricao04 & .Descricao05 & .Descricao06
                    ' Selects the option button whose array index equals the stored type.
                    optTipo.Item(.CodTipo).Value = True
                End With
            End If
        End With

Saindo_sCarregaObjeto:
        fLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_sCarregaObjeto:
        D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume Saindo_sCarregaObjeto
    End Sub

    ''' <summary>
    ''' Clears the fields and resets the type to index 0 under fLoading, so the change handlers do
    ''' not mark the toolbar as edited.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error GoTo Erro_sLimpaTela

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        fLoading = True
        txCodCompetencia.Text = ""
        txDenominacao.Text = ""
        txDescricao.Text = ""
        optTipo.Item(0).Value = True

Saindo_sLimpaTela:
        fLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_sLimpaTela:
        D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume Saindo_sLimpaTela
    End Sub

End Class
