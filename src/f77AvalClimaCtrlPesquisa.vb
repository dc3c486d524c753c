' Maintains the climate-survey control records of the logged-in company: a grid lists every
' survey, a detail frame edits one, and toolbar buttons add, save, delete or cancel. A single
' o77AvalClimaControle instance, created in Form_Load, carries every read and write; each method
' first sets its key properties and then calls MontaSet, Salva or Exclui. Clicking a grid row
' copies the survey and form codes into the text boxes, and sMostraDados reloads that one record
' through them. The lfLoading flag separates code-driven changes from user edits, so that only
' user edits reset the toolbar.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77AvalClimaCtrlPesquisa
#Region "Declarações"

    ''' <summary>
    ''' True while controls are filled by code; the change and click handlers skip their toolbar
    ''' reset while it is set.
    ''' </summary>
    Private lfLoading As Boolean
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Set to 1 by INCLUI and to 0 by sLimpaTela and sMostraDados; it is passed to Salva and picks
    ''' "Inclui" or "Edita" for the audit text.
    ''' </summary>
    Private liModoEdicao As Short
    ''' <summary>
    ''' True while smostragrid fills rows; DoEvents inside that loop can deliver grid clicks, which
    ''' grPesqCtrl_Click ignores while this is set.
    ''' </summary>
    Private lfCarregandoGrid As Boolean
    ''' <summary>
    ''' Shared by the grid load, the detail load, save and delete, so each caller sets CodEmpresa
    ''' and the key fields again before its own call.
    ''' </summary>
    Private oAvClmCtrl As o77AvalClimaControle


#End Region

#Region "Métodos do Form"
    Private Sub cmdPLst_Click(ByRef Index As Short)

        ' The hourglass stays on until PL1_Change or PL1_TrapError restores the default pointer.
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        PL1.Indice = Index
        Select Case PL1.Indice

            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLTVariavel
                PL1.Titulo = "Fichas de Pesquisa de Clima"
                PL1.Campo1 = "efhCodFicha"
                PL1.Campo2 = "efhDenominacao"
                ' Only form headers whose efhHabilitado is 0 or null are offered, which matches
                ' the 0 = active convention used for surveys in this form.
                PL1.Sql = "AVD_AVALCLIMA_FICHAHDR " & "WHERE  (efhHabilitado = 0 OR efhHabilitado Is Null)"

                PL1.SqlOrdCod = "ORDER BY efhCodFicha ASC"
                PL1.SqlOrdAlfa = "ORDER BY efhDenominacao ASC"

            Case Else
        End Select

        PL1.Ativa()

    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro

        Dim lsSql As String = ""

        ' Every case except SAI falls through to Sair_Func, which resets the mouse pointer; errors
        ' are shown and then resume there as well.
        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' The privilege check runs before anything is cleared, so a refused user keeps
                ' whatever was on screen.
                If Not (CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0)) Then Exit Sub

                Call sLimpaTela()
                liModoEdicao = 1
                frEdicao.Caption = "Inclusão"
                frEdicao.Enabled = True
                txCodPesquisa.Enabled = True
                txCodFicha.Enabled = True
                txCodPesquisa.SetFocus()

                ' The key fields are enabled here only; sMostraDados disables them again, because
                ' in edit mode they identify the existing record.
                CRTBAR1.CR_SetBarra("2022100")

            Case "EXCLUI"

                If Not (CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0)) Then Exit Sub

                ' Any individual tabulation row for this company and survey code blocks the
                ' delete; doubling apostrophes keeps a code such as O'B inside the literal as
                ' 'O''B'.
                lsSql = "SELECT * FROM AVD_AVALCLIMA_INDIV"
                lsSql = lsSql & " WHERE einCodEmpresa='" & Replace(CR77LibLogin.HSIS.CodEmpresa, "'", "''") & "'"
                lsSql = lsSql & " AND einCodAvalClima='" & Replace(Me.txCodPesquisa.Text, "'", "''") & "'"

                ' A nonzero result means dependent rows exist, and nothing is deleted or audited.
                If oModObj.CR_fNaoPodeExcluir(lsSql, "Tabulação Individual") <> 0 Then
                    Exit Sub
                End If

                ' The record is deleted and audited only when the user answers Yes.
                If (oErr.CR_Msg(12, 292, "Exclusão") = vbYes) Then
                    With oAvClmCtrl
                        .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                        .CodPesquisa = txCodPesquisa.Text
                        .CodFicha = txCodFicha.Text
                        .Exclui()
                    End With
                    oAudit.CR_Registra("Controle Pesquisa de Clima/Exclui/Cód.: " & txCodPesquisa.Text)
                End If

                ' Asks the toolbar to press the button given by crTBBOTAOSALVA, whether or not the
                ' deletion was confirmed.
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBOTAOSALVA)


            Case "SALVA"

                ' The checks run in screen order and stop at the first failure, placing focus on
                ' the control at fault.
                If Not (CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclui, 0)) Then Exit Sub

                If Trim(txCodPesquisa.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    txCodPesquisa.SetFocus()
                    Exit Sub
                End If


                If Trim(txDescricao.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    txDescricao.SetFocus()
                    Exit Sub
                End If

                If Trim(txCodFicha.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    txCodFicha.SetFocus()
                    Exit Sub
                End If

                If oLib.CR_fIsDate(txeDataRegistro.FormattedText) = False Then
                    Call oErr.CR_Msg(22, 16, "Crítica")
                    txeDataRegistro.SetFocus()
                    Exit Sub
                End If

                ' Each option pair starts with both options cleared after sLimpaTela, so the user
                ' must pick one of each before saving.
                If Not opPesqHabilitada(0).Value And Not opPesqHabilitada(1).Value Then
                    VB6Methods.MsgBox6("Informe se a pesquisa está ativa!", vbCritical, "Crítica")
                    Exit Sub
                End If

                If Not opSitPesquisa(0).Value And Not opSitPesquisa(1).Value Then
                    VB6Methods.MsgBox6("Informe se a pesquisa está aberta ou encerrada!", vbCritical, "Crítica")
                    Exit Sub
                End If

                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oAvClmCtrl
                    .CodPesquisa = txCodPesquisa.Text
                    .DenPesquisa = txDescricao.Text
                    .CodFicha = txCodFicha.Text
                    ' Stored codes: option 0 of the active pair gives Habilitado 0 (shown as
                    ' "Sim"), option 1 gives 1; option 0 of the situation pair gives Situacao 1
                    ' ("Aberta"), option 1 gives 2.
                    If opPesqHabilitada(0).Value Then
                        .Habilitado = 0
                    Else
                        .Habilitado = 1
                    End If

                    If opSitPesquisa(0).Value Then
                        .Situacao = 1
                    Else
                        .Situacao = 2
                    End If

                    .DataRegistro = txeDataRegistro.FormattedText
                    Dim _RetExis As Short = .BuscaChave()
                    ' liModoEdicao chooses the save: 1 after INCLUI, 0 after a record was loaded
                    ' from the grid.
                    Call .Salva(liModoEdicao)
                    ' Only a zero Retorno writes the audit entry and presses the crTBBOTAOSALVA
                    ' button; on failure the screen keeps what was typed.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Controle de Pesquisa de Clima/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Cód.: " & txCodPesquisa.Text)
                        Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBOTAOSALVA)
                    End If
                End With

            Case "CANCELA"
                ' Cancelling clears the detail frame and reloads the grid from the database,
                ' dropping unsaved edits.
                Call sLimpaTela()
                CRTBAR1.CR_SetBarra("1222200")
                Call smostragrid()
        End Select

Sair_Func:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sair_Func

    End Sub
    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        ' From here on, load errors are ignored so the form still opens.
        On Error Resume Next

        Me.Icon = FMDI.Icon

        Me.Left = 45
        Me.Top = 45

        Me.CRTBAR1.CR_SetBarra("1022200")

        lsUsrPrivInd = D_DES.D_Priv.Controle

        Me.lblFicha.Caption = ""

        oAvClmCtrl = New o77AvalClimaControle()
        oAvClmCtrl.BDConexao = CR77LibLogin.HSIS.BDConexao
        oAvClmCtrl.BDClasse = CR77LibLogin.HSIS.BDClasse

        With grPesqCtrl
            .Cols = 7
            ' The visible height is divided by 230 twips per row; for example a height of 2300
            ' gives 10 rows, a header and nine blank data rows.
            .Rows = .Height / 230
            .Row = 0
            .Col = 0
            .ColWidth(0) = 1200
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Cód.Pesquisa"
            .Col = 1
            .ColWidth(1) = 2500
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Descricao Pesquisa"
            .Col = 2
            .ColWidth(2) = 1200
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Cód.Ficha"
            .Col = 3
            .ColWidth(3) = 2500
            .FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Descricao Ficha"
            .Col = 4
            .ColWidth(4) = 1200
            .FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Data Registro"
            .Col = 5
            .ColWidth(5) = 1000
            .FixedAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Ativa"
            .Col = 6
            .ColWidth(6) = 1000
            .FixedAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .Text = "Situação"
        End With

        ' Held true across the first grid load so that setting controls by code does not reset the
        ' toolbar.
        lfLoading = True

        ' Showing the form and pumping messages before the query lets the empty grid paint while
        ' the rows are read.
        Me.Show(0, Nothing)
        VB6Methods.DoEvents6()

        Call smostragrid()

        lfLoading = False


    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        oAvClmCtrl = Nothing

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub smostragrid()

        On Error GoTo Trata_Erro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        lfCarregandoGrid = True

        ' Cutting to one row discards old data before the grid is refilled to its visible height.
        grPesqCtrl.Rows = 1

        grPesqCtrl.Rows = grPesqCtrl.Height / 230

        With oAvClmCtrl
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            ' TotalSet True asks MontaSet for the company's whole set; sMostraDados uses False to
            ' read one record by key.
            .TotalSet = True
            Call .MontaSet()
            If .Retorno = 0 Then
                Dim i As Short = 1
                ' Retorno stays 0 while a record is current; LeProximo moves to the next one and
                ' ends the loop when it becomes nonzero.
                Do While .Retorno = 0
                    grPesqCtrl.Row = i

                    grPesqCtrl.Col = 0
                    grPesqCtrl.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grPesqCtrl.Text = .CodPesquisa

                    grPesqCtrl.Col = 1
                    grPesqCtrl.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grPesqCtrl.Text = .DenPesquisa

                    grPesqCtrl.Col = 2
                    grPesqCtrl.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grPesqCtrl.Text = .CodFicha

                    grPesqCtrl.Col = 3
                    grPesqCtrl.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grPesqCtrl.Text = .DenFicha

                    grPesqCtrl.Col = 4
                    grPesqCtrl.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    grPesqCtrl.Text = VB6Methods.Format6(.DataRegistro, "dd/mm/yyyy", 0, 0)

                    grPesqCtrl.Col = 5
                    grPesqCtrl.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    If .Habilitado = 0 Then
                        grPesqCtrl.Text = "Sim"
                    Else
                        grPesqCtrl.Text = "Não"
                    End If

                    grPesqCtrl.Col = 6
                    grPesqCtrl.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                    If .Situacao = 1 Then
                        grPesqCtrl.Text = "Aberta"
                    Else
                        grPesqCtrl.Text = "Encerrada"
                    End If

                    i = i + 1

                    ' Rows grow one at a time once the data passes the visible height: with 10
                    ' rows, after filling row 9 i is 10, so Rows becomes 11.
                    If i > grPesqCtrl.Rows - 1 Then
                        grPesqCtrl.Rows = i + 1
                    End If

                    Call .LeProximo()

                    VB6Methods.DoEvents6()
                Loop
            End If
        End With

Sair_Func:
        lfCarregandoGrid = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Sair_Func
    End Sub

    Private Sub sMostraDados()

        On Error GoTo TratarErro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        lfLoading = True


        ' The survey code and form code in the text boxes, usually copied from the grid, form the
        ' key for this lookup.
        With oAvClmCtrl
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodPesquisa = Me.txCodPesquisa.Text
            .CodFicha = Me.txCodFicha.Text
            .TotalSet = False
            Call .MontaSet()
            ' If no record matches, the detail frame is left as it was and the toolbar is not
            ' changed.
            If .Retorno = 0 Then
                txCodPesquisa.Text = .CodPesquisa
                txDescricao.Text = .DenPesquisa
                txCodFicha.Text = .CodFicha
                Me.lblFicha.Caption = .DenFicha
                Me.txeDataRegistro.Text = .DataRegistro
                If .Habilitado = 0 Then
                    opPesqHabilitada(0).Value = True
                Else
                    opPesqHabilitada(1).Value = True
                End If

                If .Situacao = 1 Then
                    opSitPesquisa(0).Value = True
                Else
                    opSitPesquisa(1).Value = True
                End If

                frEdicao.Caption = "Edição"
                ' Mode 0 makes the next save an edit; the key fields are locked so the record key
                ' cannot change.
                liModoEdicao = 0
                frEdicao.Enabled = True
                txCodPesquisa.Enabled = False
                txCodFicha.Enabled = False
                CRTBAR1.CR_SetBarra("2012100")
            End If
        End With

Sair_Func:
        ' Clearing the flag here also ends the guard set by grPesqCtrl_Click, since that caller
        ' sets it before calling this method.
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TratarErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Sair_Func
    End Sub

    Private Sub sLimpaTela()

        ' Leaves both option pairs with no choice, which the SALVA checks then require the user to
        ' set.
        frEdicao.Caption = "<>"
        frEdicao.Enabled = False
        txCodPesquisa.Text = ""
        txDescricao.Text = ""
        txCodFicha.Text = ""
        lblFicha.Caption = ""
        opSitPesquisa(0).Value = False
        opSitPesquisa(1).Value = False
        opPesqHabilitada(0).Value = False
        opPesqHabilitada(1).Value = False
        txeDataRegistro.Text = ""
        ' Mode 0 means not inserting.
        liModoEdicao = 0

    End Sub
#End Region

#Region "Métodos do Grid"
    Private Sub grPesqCtrl_Click() Handles grPesqCtrl.Click

        If lfCarregandoGrid Then Exit Sub

        With grPesqCtrl

            ' Column 0 holds the survey code; an empty cell means a padding row below the data.
            .Col = 0

            If .Text = "" Then
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBOTAOSALVA)
                Exit Sub
            End If

            lfLoading = True

            Me.txCodPesquisa.Text = .Text

            ' Column 2 holds the form code, the second part of the key sMostraDados reads.
            .Col = 2
            Me.txCodFicha.Text = .Text

            Call sMostraDados()

            lfLoading = False

            ' Stretches the selection to the last column so the whole row is highlighted.
            .ColSel = .Cols - 1

        End With

    End Sub

    Private Sub opPesqHabilitada_Click(ByRef Index As Short)
        ' Marking the survey inactive forces the situation to closed, Situacao 2, and locks the
        ' choice; marking it active unlocks it again.
        If Index = 1 Then
            Me.opSitPesquisa(1).Value = True
            frSitPesquisa.Enabled = False
        Else
            frSitPesquisa.Enabled = True
        End If

        ' Only a click by the user resets the toolbar; values set by sMostraDados run with
        ' lfLoading true.
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021100")
        End If
    End Sub
    Private Sub opSitPesquisa_Click(ByRef Index As Short)
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021100")
        End If

    End Sub
#End Region

#Region "Métodos da Picklist"
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' False means the picklist closed without a selection, so only the pointer set by
        ' cmdPLst_Click is restored.
        If Status = False Then
            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice

            Case 1
                ' Retorno1 and Retorno2 carry Campo1 and Campo2 of the chosen row: the form code
                ' and its name.
                Me.txCodFicha.Text = PL1.Retorno1
                Me.lblFicha.Caption = PL1.Retorno2

        End Select

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Picklist errors are reported here and the pointer from cmdPLst_Click is restored.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub
#End Region

#Region "Métodos dos Outros Objetos"
    ''' <summary>
    ''' These change handlers, like the option clicks, apply the same toolbar string, so any user
    ''' edit leaves the toolbar in one common state.
    ''' </summary>
    Private Sub txCodFicha_Change() Handles txCodFicha.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021100")
        End If
    End Sub
    Private Sub txCodPesquisa_Change() Handles txCodPesquisa.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021100")
        End If
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("2021100")
        End If
    End Sub
    Private Sub txeDataRegistro_Change() Handles txeDataRegistro.Change
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBarra("2021100")
        End If
    End Sub
#End Region


End Class
