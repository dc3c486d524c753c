' Maintains the Grupo de Escalas register. A grid lists the groups, and a second tab edits one
' group's code, description and deactivated flag. Grid clicks load a group into the edit fields
' through sCarregaObjeto. The toolbar handler saves or deletes through the o77CadGrupoEscalasAv
' register object, and each of those paths ends by pressing Cancela, which clears the fields and
' rebuilds the grid with sCarregaGrade. The selected code and description are kept in sCodGrupo
' and sGrupoDesc, and fLoading marks when code rather than the user is filling the fields.
Imports VBLibrary

Friend Class F77CadGrupoEscalasAv
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Raised only from the SELECT toolbar key, passing the group object the form currently holds,
    ''' just before the form unloads.
    ''' </summary>
    Event Selecao(ByVal pCodGrupoEsc As o77GrupoEscalasAv)
    Dim oCadGrupoEscalasAv As New o77CadGrupoEscalasAv
    ''' <summary>
    ''' Current group object. sCarregaObjeto replaces it with the loaded record, and the For Each in
    ''' sCarregaGrade also uses this field as its loop variable, so after a grid reload it holds the
    ''' last listed group.
    ''' </summary>
    Dim oGrupoEscalasAv As New o77GrupoEscalasAv
    ''' <summary>
    ''' Privilege index set in Form_Load and passed to each CR_f76ChecaUsrPriv check in the toolbar
    ''' handler.
    ''' </summary>
    Dim sUsrPrivInd As String = ""
    ''' <summary>
    ''' True while code fills the fields, so txtDescricao_Change and chkDesativado_Click leave the
    ''' toolbar alone.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' Chooses Inclui or Edita on SALVA; it is set by INCLUI and cleared by EDITA and CANCELA.
    ''' </summary>
    Dim fInclusao As Boolean
    ''' <summary>
    ''' Selection mode from Exibe; sCarregaGrade uses it once to preselect sCodGrupo and then clears
    ''' it.
    ''' </summary>
    Dim fModoExibe As Boolean
    Dim sCodGrupo As String = ""
    Dim sGrupoDesc As String = ""

    Private Sub chkDesativado_Click() Handles chkDesativado.Click
        ' A user edit switches the toolbar layout; this is skipped during programmatic loads.
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("220112000")
        End If
    End Sub

    ''' <summary>
    ''' Opens the scales screen for the group picked in the grid, using sCodGrupo and sGrupoDesc;
    ''' the button is disabled whenever no existing group is selected.
    ''' </summary>
    Private Sub cmdEscalas_Click() Handles cmdEscalas.Click
        Dim oTelaEsc As New f77CadEscalaAv

        VB6Methods.Load6(oTelaEsc)
        oTelaEsc.Exibe(False, sCodGrupo, sGrupoDesc)

    End Sub

    ''' <summary>
    ''' Toolbar of the register. A new code is typed, starting from the next number when every code
    ''' is numeric, and stays fixed while editing. Saving, deleting and cancelling end in Cancel,
    ''' which clears the screen and reloads the grid.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button)
        Dim sSQL As String

        ' Any failure jumps to L1, which shows the error and resumes at L0 to restore the mouse
        ' pointer, leaving the screen as it was.
        On Error GoTo L1

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "SELECT"
                RaiseEvent Selecao(oGrupoEscalasAv)
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                fInclusao = False
                txtCodGrupo.Enabled = False
                SSTab1.Tab = 1
                SSTab1.set_TabCaption(1, "Edição")
                SSTab1.set_TabEnabled(1, True)
                CRTBAR1.CR_SetBarra("222212000")
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                Call sLimpaTela()
                fInclusao = True
                txtCodGrupo.Text = oCadGrupoEscalasAv.fCodGrupoNumerico()
                txtCodGrupo.Enabled = True
                cmdEscalas.Enabled = False
                CRTBAR1.CR_SetBarra("222212000")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.set_TabEnabled(1, True)
                SSTab1.set_TabCaption(1, "Inclusão")
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' The code is quoted with single quotes doubled, so a code such as A'1 becomes
                ' 'A''1'; the same filter is reused for both dependency queries.
                sSQL = " WHERE CodGrupoEscala = '" & Replace(txtCodGrupo.Text, "'", "''") & "'"
                ' Deletion stops if CR_fNaoPodeExcluir returns True for either the scales query or
                ' the competências query.
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT CodEscala FROM ADC_ESCALA_NOTAS" & sSQL, "Escalas do Grupo") Then Exit Sub
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT CodCompetencia FROM ADC_COMPETENCIA" & sSQL, "Competências") Then Exit Sub
                ' Answering No presses Cancela instead, returning to the grid without deleting.
                If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If
                oGrupoEscalasAv.CodGrupo = txtCodGrupo.Text
                oCadGrupoEscalasAv.Exclui(oGrupoEscalasAv)
                CR77Lib.oAudit.CR_Registra("Cad. Grupo de Escalas/Exclui/Código: " & txtCodGrupo.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' Code and description must both be non-blank after trimming, but only the code is
                ' stored trimmed.
                If Trim(txtCodGrupo.Text) = "" Then
                    VB6Methods.MsgBox6("Falta código do Grupo de Escalas!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                If Trim(txtDescricao.Text) = "" Then
                    VB6Methods.MsgBox6("Falta descrição do Grupo de Escalas!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oGrupoEscalasAv
                    .CodGrupo = Trim(txtCodGrupo.Text)
                    .Descricao = txtDescricao.Text
                    .Desativado = chkDesativado.Value
                End With
                If fInclusao Then
                    oCadGrupoEscalasAv.Inclui(oGrupoEscalasAv)
                Else
                    oCadGrupoEscalasAv.Edita(oGrupoEscalasAv)
                End If
                ' The audit entry is written after the insert or update, so a failing write skips
                ' it through the error handler.
                CR77Lib.oAudit.CR_Registra("Cad. Grupo de Escalas/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & oGrupoEscalasAv.CodGrupo)
                ' Pressing Cancela after saving clears the fields and reloads the grid, so the
                ' saved row appears.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "CANCELA"
                Call sLimpaTela()
                fInclusao = False
                cmdEscalas.Enabled = False
                ' Leaving the edit tab makes SSTab1_Click press Cancela again, which the toolbar
                ' ignores while this click runs.
                SSTab1.Tab = 0
                SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                CRTBAR1.CR_SetBarra("122222000")
                Call sCarregaGrade()
        End Select

L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        Call D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume L0
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Icon = CR77LibView.FMDI.Icon
        CR77Lib.CR_s77SetLeftPos(Me, 0)
        SSTab1.Tab = 0
        SSTab1.set_TabCaption(1, "...")
        SSTab1.set_TabEnabled(1, False)
        sUsrPrivInd = D_DES.D_Priv.CONCEITOAV
        With oCadGrupoEscalasAv
            ' The register object and the audit both use the logged-in session's database class
            ' and connection, which must be set before any Carrega, Inclui, Edita or Exclui call.
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With

        With CR77Lib.oAudit
            .CR_iClasseBD = CR77LibLogin.HSIS.BDClasse
            .CR_iConexao = CR77LibLogin.HSIS.BDConexao
        End With

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors while saving the position are ignored so the form can still close.
        On Error Resume Next
        CR77Lib.CR_s77SetLeftPos(Me, 1)
        oCadGrupoEscalasAv = Nothing
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            ' An empty code cell, such as a blank filler row, starts a new record by pressing
            ' TBIncluir.
            If .Text = "" Then
                sCodGrupo = ""
                sGrupoDesc = ""
                cmdEscalas.Enabled = False
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBIncluir)
            Else
                ' The code from column 0 and the description from column 1 are kept for the scales
                ' screen, then the full record is read from the register.
                sCodGrupo = Trim(.Text)
                txtCodGrupo.Text = sCodGrupo & ""
                .Col = 1
                sGrupoDesc = Trim(.Text)
                .Col = 0
                cmdEscalas.Enabled = True
                Call sCarregaObjeto()
                CRTBAR1.CR_SetBarra("211211000")
                ' Selects the whole row, from column 0 to the last column.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works like a single click but presses TBAlterar to go straight to editing; cmdEscalas is not
    ''' touched here.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If .Text = "" Then
                sCodGrupo = ""
                sGrupoDesc = ""
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBIncluir)
            Else
                sCodGrupo = Trim(.Text)
                txtCodGrupo.Text = sCodGrupo
                .Col = 1
                sGrupoDesc = Trim(.Text)
                .Col = 0
                Call sCarregaObjeto()
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBAlterar)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Leaving tab 1, the edit tab, presses the TBIncluir button.
        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBIncluir)
        End If
    End Sub

    Private Sub txtDescricao_Change() Handles txtDescricao.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("220112000")
        End If
    End Sub

    ''' <summary>
    ''' Call after the form is loaded; it lays out the header row, fills the grid and shows the
    ''' form. pCodigo is the group to preselect when ModoSelecao is True.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As String)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("122222000")
        fModoExibe = ModoSelecao
        sCodGrupo = pCodigo
        With grGrid
            .Cols = 3
            .Row = 0

            .Col = 0
            .set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignRightCenter)
            .set_ColWidth(0, 1200)
            .Text = "Código"

            .Col = 1
            .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(1, 4350)
            .Text = "Descrição"
            .Col = 2
            .set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            ' Column 2 takes what is left of the grid width; with a width of 7000 it gets 7000 −
            ' 1200 − 4350 − 350 = 1100.
            .set_ColWidth(2, (.Width - .get_ColWidth(0) - .get_ColWidth(1)) - 350)
            .Text = "Desativado"
        End With
        Call sCarregaGrade()
        Show()
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Private Sub sCarregaGrade()
        Dim iNewRow As Short
        Dim iIndexSel As Short
        On Error GoTo L1
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        With grGrid
            ' Rows is reset to 1 to drop old data, then sized from the grid height so blank filler
            ' rows exist even when there are few groups.
            .Cols = 3
            .Rows = 1
            .Rows = .Height / 230
        End With
        iNewRow = 0
        grGrid.Redraw = False
        With oCadGrupoEscalasAv
            ' An empty code lists the groups; fModoExibe is passed as the second argument.
            .Carrega("", fModoExibe)
            If Not .GrupoEscalasAv Is Nothing Then
                For Each oGrupoEscalasAv In .GrupoEscalasAv
                    iNewRow = iNewRow + 1
                    With grGrid
                        ' Rows are added only once the data runs past the filler rows: with 10
                        ' rows (0 to 9), the tenth group sets Rows to 11.
                        If iNewRow > .Rows - 1 Then
                            .Rows = iNewRow + 1
                        End If
                        .Row = iNewRow
                        .Col = 0
                        .Text = oGrupoEscalasAv.CodGrupo
                        ' Remembers the grid row of the group to preselect; iIndexSel keeps 0 when
                        ' no row matches.
                        If sCodGrupo = oGrupoEscalasAv.CodGrupo Then
                            iIndexSel = iNewRow
                        End If
                        .Col = 1
                        .Text = oGrupoEscalasAv.Descricao
                        .Col = 2
                        ' Zero shows as Não, and any other value as Sim.
                        .Text = If(oGrupoEscalasAv.Desativado = 0, "Não", "Sim")
                    End With

                    ' Lets the UI process pending events between rows.
                    VB6Methods.DoEvents6()
                Next
            End If
        End With

        If iNewRow > 0 Then
            SSTab1.Enabled = True
            ' Selection mode preselects the requested group once and opens it for editing;
            ' clearing fModoExibe stops later reloads from doing it again.
            If fModoExibe And sCodGrupo <> "" Then
                txtCodGrupo.Text = sCodGrupo
                Call sCarregaObjeto()
                grGrid.Row = iIndexSel
                grGrid.Col = 0
                grGrid.ColSel = grGrid.Cols - 1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBAlterar)
                fModoExibe = False
            End If

        End If

L0:
        fLoading = False
        grGrid.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        Call D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume L0
        Resume
    End Sub

    Private Sub sCarregaObjeto()
        On Error GoTo L1
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        With oCadGrupoEscalasAv
            .Carrega(txtCodGrupo.Text & "", False)
            If Not .GrupoEscalasAv Is Nothing Then
                ' Takes the first item the register returned for this code; if nothing comes back,
                ' the fields keep their previous values.
                oGrupoEscalasAv = .Item(1)

                With oGrupoEscalasAv
                    sCodGrupo = .CodGrupo
                    txtDescricao.Text = .Descricao
                    chkDesativado.Value = .Desativado
                End With
            End If
        End With

L0:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        Call D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume L0
    End Sub

    Private Sub sLimpaTela()
        On Error GoTo L1
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Clearing under fLoading keeps the change handlers from switching the toolbar.
        fLoading = True

        txtCodGrupo.Text = ""
        txtDescricao.Text = ""
        chkDesativado.Value = 0 ' False

L0:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        Call D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume L0
    End Sub

End Class
