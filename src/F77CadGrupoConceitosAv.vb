' Maintains the register of concept groups for evaluations: a grid lists every group, and a second
' tab edits the selected one or a new one. The toolbar handler drives inclusion, editing, deletion
' and saving through the shared register object. The fLoading flag stops programmatic field fills
' from changing the toolbar state. The shared oGrupoConceitoAv is overwritten by each grid load
' and record load, and is raised through Selecao when the form unloads. Exibe must run first,
' since it sets the selection mode, the toolbar and the grid columns before the first load.
Imports VBLibrary

Partial Friend Class F77CadGrupoConceitosAv
    Inherits VB6Form

    ''' <summary>
    ''' Register object used for listing, loading, inserting, editing and deleting groups; Form_Load
    ''' gives it the database class and connection.
    ''' </summary>
    Private oCadGrupoConceitoAv As New o77CadGrupoConceitoAv
    ''' <summary>
    ''' Current group. It is reused as the For Each variable in sCarregaGrade, so after a grid
    ''' reload it holds the last listed group until sCarregaObjeto replaces it.
    ''' </summary>
    Private oGrupoConceitoAv As New o77GrupoConceitoAv

    Public Event Selecao(ByVal pCodGrupoConc As o77GrupoConceitoAv)
    ''' <summary>
    ''' Privilege indicator set in Form_Load and checked before editing, including, deleting and
    ''' saving.
    ''' </summary>
    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' True while code fills or clears fields, so the Change and Click handlers leave the toolbar
    ''' alone.
    ''' </summary>
    Private fLoading As Boolean
    Private fInclusao As Boolean
    Private fModoExibe As Boolean
    ''' <summary>
    ''' Code of the selected group; Exibe seeds it so sCarregaGrade can find and preselect that row.
    ''' </summary>
    Private sCodGrupo As String = ""
    Private sGrupoDesc As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
        ' Routes every toolbar button press to CRTBAR1_Clicado.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' A user toggle counts as a pending change; fills done under fLoading do not.
    ''' </summary>
    Private Sub chkDesativado_Click() Handles chkDesativado.Click
        If Not fLoading Then
            Call CRTBAR1.CR_SetBarra("220112000")
        End If
    End Sub

    ''' <summary>
    ''' Opens the concepts of the group picked in the grid, using the code and description captured
    ''' by grGrid_Click. The button is disabled on include and cancel, so it only serves an existing
    ''' group.
    ''' </summary>
    Private Sub cmdConceitos_Click() Handles cmdConceitos.Click
        Dim frm As New f77CadConceitoAv()
        VB6Methods.Load6(frm)
        frm.Exibe(False, sCodGrupo, sGrupoDesc)
    End Sub

    ''' <summary>
    ''' Toolbar of the register. A new code is typed, starting from the next number when every code
    ''' is numeric, and stays fixed while editing. Saving, deleting and cancelling end in Cancel,
    ''' which clears the screen and reloads the grid.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button)
        Dim sSQL As String

        ' Any error is shown by J_sExibeMsg and resumes at ProxReg, which skips the rest of the
        ' branch. For example, if Inclui fails, no audit is written and the screen is not cleared.
        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI", "SELECT"
                ' Form_Unload hands the group last loaded to the caller.
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                fInclusao = False
                ' The key cannot change while editing, because Edita locates the record by
                ' CodGrupo.
                txtCodGrupo.Enabled = False
                SSTab1.Tab = 1
                SSTab1.set_TabCaption(1, "Edição")
                SSTab1.set_TabEnabled(1, True)
                Call CRTBAR1.CR_SetBarra("222212000")
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                Call sLimpaTela()
                fInclusao = True
                txtCodGrupo.Text = oCadGrupoConceitoAv.fCodGrupoNumerico()
                txtCodGrupo.Enabled = True
                cmdConceitos.Enabled = False
                Call CRTBAR1.CR_SetBarra("222212000")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.set_TabEnabled(1, True)
                SSTab1.set_TabCaption(1, "Inclusão")
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' Builds the comparison once for both dependency checks, with quotes doubled; code
                ' O'1 gives " = 'O''1'". Deletion stops if any concept or competence item still
                ' references the group.
                sSQL = " = '" & Replace(txtCodGrupo.Text, "'", "''") & "'"
                If oModObj.CR_fNaoPodeExcluir("SELECT CodGrupo FROM ADC_CONCEITO_AVALIACAO WHERE CodGrupo" & sSQL, "Conceitos do Grupo") Then Exit Sub
                If oModObj.CR_fNaoPodeExcluir("SELECT CodItem FROM ADC_COMPETENCIA_ITEM WHERE CodGrupoConceitos" & sSQL, "Itens de Avaliação") Then Exit Sub
                ' Answering No abandons the deletion and resets the screen.
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If
                oGrupoConceitoAv.CodGrupo = txtCodGrupo.Text
                oCadGrupoConceitoAv.Exclui(oGrupoConceitoAv)
                oAudit.CR_Registra("Cad. Grupo de Conceitos/Exclui/Código: " & txtCodGrupo.Text)
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' The code is trimmed before both the check and the save. The description is
                ' checked trimmed but saved as typed.
                If Trim(txtCodGrupo.Text) = "" Then
                    MsgBox6("Falta código do Grupo de Conceitos!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                If Trim(txtDescricao.Text) = "" Then
                    MsgBox6("Falta descrição do Grupo de Conceitos!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oGrupoConceitoAv
                    .CodGrupo = Trim(txtCodGrupo.Text)
                    .Descricao = txtDescricao.Text
                    .Desativado = chkDesativado.Value
                End With
                If fInclusao Then
                    oCadGrupoConceitoAv.Inclui(oGrupoConceitoAv)
                Else
                    oCadGrupoConceitoAv.Edita(oGrupoConceitoAv)
                End If
                ' The audit entry is written only after Inclui or Edita returned without error.
                oAudit.CR_Registra("Cad. Grupo de Conceitos/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & oGrupoConceitoAv.CodGrupo)
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "CANCELA"
                Call sLimpaTela()
                fInclusao = False
                cmdConceitos.Enabled = False
                Call CRTBAR1.CR_SetBarra("122222000")
                SSTab1.Tab = 0
                SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                ' Reloads the grid so additions, edits and deletions show up.
                Call sCarregaGrade()
        End Select

ProxReg:
        ' Restores the cursor for every button, including the hourglass set by SALVA.
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume ProxReg
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Icon = FMDI.Icon

        With SSTab1
            .Tab = 0
            .set_TabCaption(1, "...")
            .set_TabEnabled(1, False)
        End With

        ' Privilege key for this register, used by every CR_f76ChecaUsrPriv call in the toolbar
        ' handler.
        sUsrPrivInd = D_Priv.CONCEITOAV

        ' Both the register and the audit need the connection before any Carrega or CR_Registra
        ' call.
        With oCadGrupoConceitoAv
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so that a failing Selecao handler cannot block the unload.
        On Error Resume Next

        RaiseEvent Selecao(oGrupoConceitoAv)

        VB6Methods.Unload6(Me)
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            ' Filler rows have an empty code, so clicking one drops the selection and resets the
            ' screen.
            If .Text = "" Then
                sCodGrupo = ""
                sGrupoDesc = ""
                cmdConceitos.Enabled = False
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Else
                sCodGrupo = Trim(.Text)
                txtCodGrupo.Text = (sCodGrupo & vbNullString)
                .Col = 1
                sGrupoDesc = Trim(.Text)
                .Col = 0
                cmdConceitos.Enabled = True
                Call sCarregaObjeto()
                Call CRTBAR1.CR_SetBarra("211211000")
                ' Extends the selection to the last column, so the whole row is highlighted.
                .ColSel = .Cols - 1
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same as a single click on a filled row, but it then presses the edit button so the record
    ''' opens at once for editing.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0

            If .Text = "" Then
                sCodGrupo = ""
                sGrupoDesc = ""
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Else
                sCodGrupo = Trim(.Text)
                txtCodGrupo.Text = sCodGrupo
                .Col = 1
                sGrupoDesc = Trim(.Text)
                .Col = 0
                Call sCarregaObjeto()
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBAltera)
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Leaving the edit tab discards whatever was being typed there.
        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
        End If
    End Sub

    Private Sub txtDescricao_Change() Handles txtDescricao.Change
        If Not fLoading Then
            Call CRTBAR1.CR_SetBarra("220112000")
        End If
    End Sub

    ''' <summary>
    ''' Entry point for callers: ModoSelecao permits selection and, with pCodigo, preselects and
    ''' opens that group. The form is then shown modally, so this call returns only after it closes.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As String)

        With CRTBAR1
            .CR_MostraTitulo(HSIS.MostraTituloTBar)
            .CR_ModeloNovo = True
            .CR_PermiteSelecao = ModoSelecao
            Call .CR_SetBarra("122222000")
        End With

        fModoExibe = ModoSelecao
        sCodGrupo = pCodigo

        With grGrid
            .Cols = 3
            .Row = 0
            .Col = 0
            .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter)
            .set_ColWidth(0, 1200)
            .Text = "Código"
            .Col = 1
            .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(1, 4350)
            .Text = "Descrição"
            .Col = 2
            .set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            ' The last column takes the remaining width: a 7000-wide grid gives 7000 - 1200 - 4350
            ' - 350 = 1100.
            .set_ColWidth(2, CInt(.Width - .get_ColWidth(0) - .get_ColWidth(1) - 350))
            .Text = "Desativado"
        End With

        Call sCarregaGrade()
        Me.Show(1, Nothing)
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        Call CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Private Sub sCarregaGrade()
        Dim iRegSelect As Short

        On Error GoTo TrataErro

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        Dim iGRid As Short
        With grGrid
            .Cols = 3
            ' Cutting to the header row clears old data. The grid then refills with blank rows to
            ' the visible height: Height 2300 gives 10 rows, the header plus 9 empty ones.
            .Rows = 1
            .Rows = CInt(.Height / 230)
        End With
        iGRid = 0
        grGrid.Redraw = False
        With oCadGrupoConceitoAv
            .Carrega("", fModoExibe)
            If Not .GrupoConceitoAv Is Nothing Then
                For Each oGrupoConceitoAv In .GrupoConceitoAv
                    iGRid = iGRid + 1
                    With grGrid
                        If iGRid > .Rows - 1 Then
                            ' Grows the grid one row at a time once the groups outnumber the
                            ' filler rows.
                            .Rows = iGRid + 1
                        End If
                        .Row = iGRid
                        .Col = 0
                        .Text = oGrupoConceitoAv.CodGrupo
                        If sCodGrupo = oGrupoConceitoAv.CodGrupo Then
                            ' Remembers the row of the requested code; it stays 0 when no listed
                            ' code matches.
                            iRegSelect = iGRid
                        End If
                        .Col = 1
                        .Text = oGrupoConceitoAv.Descricao
                        .Col = 2
                        ' Desativado 0 is shown as "Não" and any other value as "Sim".
                        .Text = If(oGrupoConceitoAv.Desativado = 0, "Não", "Sim")

                    End With
                    ' Lets the form process pending events during long loads, while redraw stays
                    ' off until ProxReg.
                    VB6Methods.DoEvents6()
                Next
            End If
        End With
        If iGRid > 0 Then
            SSTab1.Enabled = True
            ' Auto-opening happens only on the first load of a selection call. Clearing fModoExibe
            ' stops the grid reloads that follow each Cancel from reopening the record.
            If fModoExibe And sCodGrupo <> "" Then
                txtCodGrupo.Text = sCodGrupo
                Call sCarregaObjeto()
                grGrid.Row = iRegSelect
                grGrid.Col = 0
                grGrid.ColSel = grGrid.Cols - 1

                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBAltera)

                fModoExibe = False
            End If
        End If

ProxReg:
        ' Reset here, not only on success, so an error cannot leave the change handlers silenced.
        fLoading = False
        grGrid.Redraw = True
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call J_sExibeMsg(Err, "sCarregaGrade")
        Resume ProxReg
        Resume
    End Sub

    Private Sub sCarregaObjeto()
        On Error GoTo TrataErro
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With oCadGrupoConceitoAv
            ' Loads only the code in the text box; when the register returns groups, the first
            ' item becomes the current group and fills the fields.
            .Carrega(txtCodGrupo.Text & vbNullString, False)

            If Not .GrupoConceitoAv Is Nothing Then
                oGrupoConceitoAv = .Item(1)
                With oGrupoConceitoAv
                    sCodGrupo = .CodGrupo
                    txtDescricao.Text = .Descricao
                    ' The stored Desativado value maps straight to the checkbox state.
                    chkDesativado.Value = CType(.Desativado, VBRUN.CheckBoxConstants)
                End With
            End If
        End With

ProxReg:
        fLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call J_sExibeMsg(Err, "sCarregaObjeto")
        Resume ProxReg
    End Sub

    Private Sub sLimpaTela()

        On Error GoTo TrataErro
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Clearing the fields under fLoading keeps the change handlers from treating it as an
        ' edit.
        fLoading = True

        txtCodGrupo.Text = ""
        txtDescricao.Text = ""
        chkDesativado.Value = VBRUN.CheckBoxConstants.vbUnchecked

ProxReg:
        fLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Call J_sExibeMsg(Err, "sLimpaTela")
        Resume ProxReg
    End Sub
End Class
