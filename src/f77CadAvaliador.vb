' Maintains the evaluator register. A grid on the first tab lists the records loaded by
' o77CadAvaliador, and the second tab edits one record, either to include it or to change it.
' Exibe must run first: it sets up the toolbar and grid headers, fills the grid and shows the
' form. Grid clicks load the chosen record through sCarregaObjeto, and toolbar clicks save,
' delete, print or select it. Each finishing action clicks Cancela, which clears the fields and
' reloads the grid. fLoading is raised while code fills the fields, so change handlers leave the
' toolbar state alone, and oAval carries the current record between these steps.
Imports CRRelMgr80
Imports VBLibrary.VB6Methods
Partial Class f77CadAvaliador

#Region " ================================ P Ú B L I C O =============================="
    ''' <summary>
    ''' Raised by the SELECT button with the record currently held in oAval, just before the form
    ''' unloads.
    ''' </summary>
    Public Event Selecao(ByVal oAval As o77Avaliador)

    Public optOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_001, optOrdem_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    ''' <summary>
    ''' On a failed answer lCodPessoa becomes -1, and SALVA later writes that value as CodPessoa.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        If Status Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
            txNomeAvaliador.Text = CRMATR1.CR_oNomePessoa
        Else
            lCodPessoa = -1
        End If
        ' Skipped while fLoading is set, so loading a record from code does not change the toolbar
        ' state.
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221121")
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim sSaveSql As String = ""

        ' A runtime error jumps to L_FatalError, which reports it and resumes at L_FuncExit to
        ' restore the cursor.
        On Error GoTo L_FatalError

        Select Case button.Key
            Case "SAI" : Unload6(Me) : Exit Sub
            Case "SELECT" : RaiseEvent Selecao(oAval) : Unload6(Me) : Exit Sub
            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Edit, 0) Then Exit Sub
                fInclusao = False
                SSTab1.Tab() = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                CRTBAR1.CR_SetBarra("2112111")
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Edit, 0) Then Exit Sub
                Call sLimpaTela()
                fInclusao = True
                ' The next code is only displayed here. iCodigo goes back to 0 below, and SALVA
                ' takes the code from txCodAvaliador.
                iCodigo = oCadAval.Proximo
                txCodAvaliador.Text = CStr(iCodigo)
                CRTBAR1.CR_SetBarra("2222121")
                SSTab1.Enabled = True
                SSTab1.Tab() = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                iCodigo = 0
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Exclui, 0) Then Exit Sub
                ' Val turns an empty or non-numeric code into 0, so the query always compares
                ' against a number.
                sSaveSql = "SELECT CodAvaliador " _
                         & "FROM AVD_FICHA_PESSOA_HEADER " _
                         & "WHERE CodAvaliador=" & CStr(Val(txCodAvaliador.Text))
                ' Deletion stops here when CR_fNaoPodeExcluir returns True for this query on
                ' AVD_FICHA_PESSOA_HEADER.
                If oModObj.CR_fNaoPodeExcluir(sSaveSql, "Fichas Tabuladas") Then Exit Sub

                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Cancela)
                    Exit Sub
                End If
                ' Code 0 is checked only after the confirmation, so the user confirms first and
                ' then gets this refusal.
                If Val(txCodAvaliador.Text) = 0 Then
                    MsgBox6("Não é permitido excluir o Avaliador Padrão!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If

                ' Only the code is copied into oAval before Exclui. Its other fields keep what was
                ' last loaded.
                Me.oAval.CodAvaliador = txCodAvaliador.Text
                Me.oCadAval.Exclui(Me.oAval)

                ' Auditoria
                oAudit.CR_Registra("Cad. Avaliadores/Exclui/Código: " & txCodAvaliador.Text)
                ' Cancela returns to the list tab and reloads the grid, so the deleted row
                ' disappears.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Cancela)
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Edit, 0) Then Exit Sub
                Me.MousePointer = vbHourglass
                With Me.oAval
                    .CodAvaliador = txCodAvaliador.Text
                    .NomeAvaliador = txNomeAvaliador.Text
                    .CodPessoa = lCodPessoa
                    ' fInclusao was set by INCLUI (True) or EDITA (False) and decides between
                    ' Inclui and Edita.
                    If Me.fInclusao Then
                        Me.oCadAval.Inclui(Me.oAval)
                    Else
                        Me.oCadAval.Edita(Me.oAval)
                    End If
                End With

                ' Auditoria
                oAudit.CR_Registra("Cad. Avaliadores/" & If(Me.fInclusao, "Inclui/", "Edita/") & "Código: " & txCodAvaliador.Text)
                ' The audit line above reads fInclusao before Cancela resets it to False.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Cancela)
            ' Shared end point after deleting, saving or leaving the edit tab: it clears the
            ' fields, resets the toolbar, returns to tab 0 and reloads the grid.
            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBarra("1222221")
                SSTab1.Tab() = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                fInclusao = False
                iCodigo = 0
                Call sCarregaGrade()
            Case "IMPRIME"
                Dim oRpt As CRGerenciadorRelatorios
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.priv_Print, 0) Then Exit Sub
                oRpt = New CRGerenciadorRelatorios
                Call CR_s77SetRPreviewDim(oRpt, "Cadastro de Avaliadores")
                With oRpt
                    .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                    .ClearSubRelatorios()

                    .ReportFileName() = CR_f76MontaNomeExterno("adcAvaliadores_o.rpt", True, 0)
                    .LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                    ' Single quotes are doubled so a name with an apostrophe stays inside the
                    ' quoted formula string, e.g. A'B becomes A''B.
                    .SetFormula("NomEmpr = '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                    .SetFormula("CodEmp = '" & HSIS.CodEmpresa & "'", 1)
                    ' With a code on screen the report is filtered to that evaluator. With an
                    ' empty field the selection formula is cleared.
                    If txCodAvaliador.Text <> "" Then
                        .SelectionFormula() = "{AVD_AVALIADOR.CodAvaliador} = " & CStr(Val(txCodAvaliador.Text))
                    Else
                        .SelectionFormula() = ""
                    End If
                    If Not .Action(1) Then oErr.CR_ExibeErros(oRpt.CodErro, oRpt.MsgErro, 16, "Impressão", 0)
                    DoEvents6()
                End With
        End Select

L_FuncExit:
        ' Restores the cursor set to hourglass by SALVA. Cases that exit earlier do not pass
        ' through here.
        Me.MousePointer = vbNormal
        Exit Sub

L_FatalError:
        J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume L_FuncExit
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Call CR_s77SetLeftPos(Me, 0)
        SSTab1.Tab() = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        ' Privilege key checked by every CR_f76ChecaUsrPriv call in CRTBAR1_Clicado.
        sUsrPrivInd = D_Priv.AVALIADOR

        ' The data object and the audit logger take the same database class and connection from
        ' HSIS.
        With Me.oCadAval
            .BDClasse = HSIS.BDClasse : .BDConexao = HSIS.BDConexao
        End With
        With oAudit
            .CR_iClasseBD = HSIS.BDClasse : .CR_iConexao = HSIS.BDConexao
        End With

        ' MATRIC is configured before CR_fStartMATRIC starts CRMATR1.
        With CRLibMatric.MATRIC
            .Cadastro = 0 : .Pessoa = 1 : .Situacao = 0 : .PermiteSelecao = True
        End With
        CRLibMatric.CR_fStartMATRIC(CRMATR1)
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        Call CR_s77SetLeftPos(Me, 1)
        Me.oCadAval = Nothing : Me.oAval = Nothing
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            ' Blank rows exist because sCarregaGrade pre-sizes the grid. Clicking one sets iCodigo
            ' to -1 and cancels.
            If .Text = "" Then
                iCodigo = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Cancela)
            Else
                iCodigo = CShort(.Text)
                txCodAvaliador.Text = CStr(iCodigo)
                sCarregaObjeto()
                CRTBAR1.CR_SetBarra("2112111")
                ' Extends the selection over every column so the whole row appears selected.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Behaves like a single click, but clicks Edita to open the record on the edit tab.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If .Text = "" Then
                iCodigo = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Cancela)
            Else
                iCodigo = CShort(.Text)
                txCodAvaliador.Text = CStr(iCodigo)
                sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Edita)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub optOrdem_Click(ByRef Index As Short)
        Call sCarregaGrade()
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Leaving the edit tab discards pending changes through Cancela.
        If PreviousTab = 1 Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Cancela)
    End Sub

    Private Sub txNomeAvaliador_Change() Handles txNomeAvaliador.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221121")
    End Sub

#End Region

#Region " ================================ P R I V A D O  ============================="
    ''' <summary>
    ''' Its Avaliadores collection holds the result of the last Carrega call, whether for the whole
    ''' list or a single code.
    ''' </summary>
    Private oCadAval As New o77CadAvaliador
    ''' <summary>
    ''' sCarregaGrade reassigns this to each listed record, so after a reload it holds the last row
    ''' until sCarregaObjeto replaces it.
    ''' </summary>
    Private oAval As New o77Avaliador
    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' fLoading suppresses toolbar updates during fills from code. fInclusao chooses Inclui over
    ''' Edita on save. fModoExibe makes the first grid load open the requested record.
    ''' </summary>
    Private fLoading, fInclusao As Boolean, fModoExibe As Boolean
    ''' <summary>
    ''' Code of the record on screen: -1 after a blank-row click, 0 when none is chosen.
    ''' </summary>
    Private iCodigo As Short
    Private lCodPessoa As Integer

    ''' <summary>
    ''' ModoSelecao enables the selection button. Together with a pCodigo above 0, it also makes the
    ''' first load open that record for editing.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("1222221")

        fModoExibe = ModoSelecao
        iCodigo = pCodigo

        With grGrid
            .Cols = 2 : .Row = 0
            .Col = 0
            .ColAlignment(0) = 7
            .ColWidth(0) = 950 : .Text = "Nro"
            .Col = 1
            .ColAlignment(1) = 2
            ' The name column gets whatever grid width is left after the fixed 950-wide code
            ' column and a margin.
            .ColWidth(1) = .Width - 1265 : .Text = "Nome do Avaliador"
        End With

        sCarregaGrade()
        Me.Show(0, Nothing)
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Private Sub sCarregaGrade()
        Dim iContador As Short, iPosicao As Short
        Dim oAvaliador As o77Avaliador

        On Error GoTo L_FatalError
        Me.MousePointer = vbHourglass : fLoading = True

        With grGrid
            .Rows = 1
            ' Row 0 is the header, so Rows = 1 clears the data. The grid is then padded with empty
            ' rows to fit its height, e.g. a height of 2300 gives 10 rows.
            .Rows = .Height / 230

            iContador = 0
            With Me.oCadAval
                ' The option at index 1 selects order 1, otherwise order 0. Carrega(0) then loads
                ' the whole list in that order.
                .OrdemSet = If(optOrdem(1).Value, 1, 0)
                .Carrega(0)
                For Each oAvaliador In .Avaliadores
                    Me.oAval = oAvaliador
                    iContador = iContador + 1
                    With grGrid
                        ' Grows the grid only when there are more records than pre-sized rows.
                        If iContador > .Rows - 1 Then .Rows = iContador + 1
                        .Row = iContador
                        .Col = 0
                        ' Codes are zero-padded, e.g. 7 shows as 0007. The click handlers convert
                        ' them back with CShort.
                        .Text = Format6(oAval.CodAvaliador, "000#", 0, 0)
                        ' Remembers which row holds the requested code, for the preselection
                        ' below.
                        If iCodigo = oAval.CodAvaliador Then iPosicao = iContador
                        .Col = 1
                        .Text = oAval.NomeAvaliador
                    End With
                    DoEvents6()
                Next
            End With

            If iContador > 0 Then
                SSTab1.Enabled = True
                ' fModoExibe is cleared afterwards, so later reloads after Cancela do not reopen
                ' the record.
                If fModoExibe And iCodigo > 0 Then
                    txCodAvaliador.Text = CStr(iCodigo)
                    sCarregaObjeto()
                    grGrid.Row = iPosicao
                    grGrid.Col = 0
                    grGrid.ColSel = grGrid.Cols - 1
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Edita)
                    fModoExibe = False
                End If
            End If
        End With
L_FuncExit:
        fLoading = False : Me.MousePointer = vbNormal
        Exit Sub

L_FatalError:
        J_sExibeMsg(Err, "sCarregaGrade")
        Resume L_FuncExit
    End Sub

    Private Sub sCarregaObjeto()
        On Error GoTo L_FatalError
        Me.MousePointer = vbHourglass : fLoading = True

        With Me.oCadAval
            ' Prefixing "0" gives a numeric string even for an empty field, e.g. "0" for empty or
            ' "012" for 12.
            .Carrega(0 & txCodAvaliador.Text)
            If .Avaliadores IsNot Nothing Then
                ' The first item of the filtered load is taken as the record for this code.
                oAval = Me.oCadAval(1)
                With oAval
                    iCodigo = .CodAvaliador
                    txNomeAvaliador.Text = .NomeAvaliador
                    lCodPessoa = .CodPessoa
                    ' CRMATR1 is positioned only when the record has a linked person.
                    If lCodPessoa > 0 Then CRMATR1.CR_SetPessoa(lCodPessoa)
                End With
            End If
        End With
L_FuncExit:
        fLoading = False : Me.MousePointer = vbNormal
        Exit Sub

L_FatalError:
        J_sExibeMsg(Err, "sCarregaObjeto")
        Resume L_FuncExit
    End Sub

    Private Sub sLimpaTela()
        On Error GoTo L_FatalError
        ' fLoading keeps the Change handler of txNomeAvaliador from touching the toolbar while
        ' fields are cleared.
        Me.MousePointer = vbHourglass : fLoading = True

        txCodAvaliador.Text = ""
        txNomeAvaliador.Text = ""
        CRMATR1.CR_Reset()
L_FuncExit:
        fLoading = False : Me.MousePointer = vbNormal
        Exit Sub

L_FatalError:
        J_sExibeMsg(Err, "sLimpaTela")
        Resume L_FuncExit
    End Sub
#End Region
End Class
