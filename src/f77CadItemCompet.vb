' Maintains the evaluation items of one competency in a modal form: the grid on the first tab
' lists them, and the second tab edits one item. Exibe fills the competency box and presses the
' toolbar's cancel, whose CANCELA branch clears the editor and reloads the grid from that box.
' Grid clicks load one item into the editor through sCarregaObjeto. The save, delete and cancel
' branches write through oCadIComp and return to the refreshed list. sCarregaGrade, sCarregaObjeto
' and sLimpaTela each raise fLoading so the Change handlers do not take programmatic updates for
' user edits.
Option Strict Off
Option Explicit On

Imports VBLibrary

Friend Class f77CadItemCompet
    Inherits VBLibrary.VB6Form

    Private WithEvents fCadGrupoConceitosAv As F77CadGrupoConceitosAv

    Public Event Selecao(pItemCompet As o77ItemCompet, pCancela As Boolean)

    ''' <summary>
    ''' oIComp is shared. sCarregaObjeto loads it, SALVA fills it, sCarregaGrade reuses it as its
    ''' loop variable, and SELECT hands it to the caller.
    ''' </summary>
    Private oCadIComp As New o77CadItemCompet
    Private oIComp As New o77ItemCompet

    Private oCadGrupoConceitoAv As New o77CadGrupoConceitoAv
    Private oGrupoConceitoAv As New o77GrupoConceitoAv
    Private oCadTipoFichas As New o77CadSubParam

    Private sUsrPrivInd As String = ""

    Private fLoading As Boolean
    ''' <summary>
    ''' Decides whether SALVA calls Inclui or Edita. INCLUI sets it, and EDITA and CANCELA clear it.
    ''' </summary>
    Private fInclusao As Boolean
    ''' <summary>
    ''' True only until the first grid load after Exibe. That load uses it to open sCodItem straight
    ''' in the editor.
    ''' </summary>
    Private fModoExibe As Boolean

    Private sCodItem As String = ""
    Private mCodCompetencia As String = ""
    Private mNomeCompetencia As String = ""
    Private sCodGrupoConceito As String = ""
    Private mTipoFicha As Short
    Private mEdicao As String

    Private bExisteCampoDesativa As Boolean
    Private bAlterouConceitos As Boolean
    Private mUsaGrupoConceitos As Boolean

    Private Sub chkDesativada_Click() Handles chkDesativada.Click

        If Not fLoading Then
            ' The warning appears only when the box is ticked, not when it is cleared.
            If chkDesativada.Value = 1 Then
                Call MsgBox6("Ao desativar esta questão será necessário gerar novamente a ficha de metas dos colaboradores que fazem uso da mesma.", MsgBoxStyle.Information, "Aviso")
            End If
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub

    Private Sub cmdPL_Click() Handles cmdPL.Click

        ' A fresh picker is built on each click and opened in selection mode. Its Selecao event
        ' returns to the handler below.
        fCadGrupoConceitosAv = New F77CadGrupoConceitosAv
        Call Load6(fCadGrupoConceitosAv)
        Call fCadGrupoConceitosAv.Exibe(True, "")

    End Sub

    Private Sub fCadGrupoConceitosAv_Selecao(pCodGrupoConc As AvlDsp.o77GrupoConceitoAv) Handles fCadGrupoConceitosAv.Selecao

        Dim Sql As String
        Dim CmdTemp As New ADODB.Command

        ' Before a group is linked, ADC_FICHA_TAB is checked for rows with this competency and
        ' item. Any row means the item is already used in evaluation sheets, so the link is
        ' refused and the fields stay unchanged.
        Sql = "SELECT CodItemCompet FROM ADC_FICHA_TAB"
        Sql = Sql & " WHERE "
        Sql = Sql & "CodCompetencia = ?"
        Sql = Sql & " AND "
        Sql = Sql & "CodItemCompet = ?"

        CmdTemp.ActiveConnection = HSIS.BDConexao
        CmdTemp.CommandText = Sql
        ' Each parameter is sized one character longer than its text, so an empty box still gets
        ' size 1.
        CmdTemp.Parameters.Append(CmdTemp.CreateParameter("CodCompetencia", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txCodCompetencia.Text) + 1, txCodCompetencia.Text))
        CmdTemp.Parameters.Append(CmdTemp.CreateParameter("CodItemCompet", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txCodItem.Text) + 1, txCodItem.Text))

        Dim rsTemp As ADODB.Recordset = CmdTemp.Execute()
        Dim bEmUso As Boolean = Not rsTemp.EOF
        rsTemp.Close()
        If bEmUso Then
            Call MsgBox6("Um grupo de conceitos não pode ser vinculado ou removido, pois este item já está em uso em fichas de avaliação!", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Aviso")
            Exit Sub
        End If

        ' Concatenating an empty string turns a Nothing code into empty text.
        sCodGrupoConceito = pCodGrupoConc.CodGrupo & ""
        ' fLoading is false here, so txCodGrupoConceitos_Change fires and flags the change.
        txCodGrupoConceitos.Text = sCodGrupoConceito
        lblGrupoConceitos.Caption = pCodGrupoConc.Descricao

    End Sub

    ''' <summary>
    ''' Toolbar of the items of one competency. A new code is typed, starting from the next number
    ''' when every code of the competency is numeric. As a picker, Select hands the item on and Exit
    ''' hands on an empty item marked as cancelled.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
        Dim sSQL As String

        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                RaiseEvent Selecao(New o77ItemCompet, True)
                Call Unload6(Me)
                Exit Sub
            Case "SELECT"
                RaiseEvent Selecao(oIComp, False)
                Call Unload6(Me)
                Exit Sub
            Case "EDITA"
                ' Each branch that changes data first checks the user's privilege under
                ' sUsrPrivInd and silently stops if it is denied.
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                fInclusao = False
                ' The code box is locked for editing because Edita saves the item under its
                ' existing code.
                txCodItem.Enabled = False
                SSTab1.Tab = 1
                SSTab1.set_TabCaption(1, "Edição")
                SSTab1.set_TabEnabled(1, True)
                CRTBAR1.CR_SetBarra("2112110")
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' The screen is cleared before fInclusao is set and the proposed code is written,
                ' so the clear does not wipe that code.
                Call sLimpaTela()
                fInclusao = True
                txCodItem.Text = oCadIComp.fCodItemNumerico(txCodCompetencia.Text)
                txCodItem.Enabled = True
                CRTBAR1.CR_SetBarra("2222120")
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.set_TabEnabled(1, True)
                SSTab1.set_TabCaption(1, "Inclusão")
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' The delete stops when the item appears in ADC_PARAM_DET. Single quotes are
                ' doubled so the codes can sit inside the SQL string literals.
                sSQL = "SELECT CodItemCompet FROM ADC_PARAM_DET"
                sSQL = sSQL & " WHERE CodCompetencia = '" & Replace(txCodCompetencia.Text, "'", "''") & "'"
                sSQL = sSQL & " AND CodItemCompet = '" & Replace(txCodItem.Text, "'", "''") & "'"
                If CR77Lib.oModObj.CR_fNaoPodeExcluir(sSQL, "Ficha de Avaliação Modelo") Then Exit Sub
                ' Answering No presses cancel and leaves the item in place.
                If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If
                oCadIComp.Exclui(txCodCompetencia.Text, txCodItem.Text)
                CR77Lib.oAudit.CR_Registra("Itens Avaliação/Exclui/Código: " & txCodCompetencia.Text & ":" & txCodItem.Text)
                ' Pressing cancel after the delete clears the editor, returns to the list tab and
                ' reloads the grid.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' Checks run in this order on trimmed text. The first missing field stops the save
                ' and leaves the editor open.
                If Trim(txCodItem.Text) = "" Then
                    Call MsgBox6("Falta código do Item de Avaliação!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    Call MsgBox6("Falta denominação do Item de Avaliação!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                If Trim(txDescricao.Text) = "" Then
                    Call MsgBox6("Falta descrição do Item de Avaliação!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                ' The hourglass is reset at Trata_Fim, whether the save succeeds or raises an
                ' error.
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oIComp
                    .CodCompetencia = txCodCompetencia.Text
                    ' Only the code is trimmed. Name and description are stored as typed.
                    .CodItem = Trim(txCodItem.Text)
                    .Denominacao = txDenominacao.Text
                    ' Six slices of 250 characters, as sCarregaObjeto joins them.
                    .Descricao01 = Mid(txDescricao.Text, 1, 250)
                    ' Mid past the end of the text returns "". A 600-character description fills
                    ' 01 (1–250), 02 (251–500) and 03 (501–600), leaving 04–06 empty. Text beyond
                    ' character 1500 is not stored.
                    .Descricao02 = Mid(txDescricao.Text, 251, 250)
                    .Descricao03 = Mid(txDescricao.Text, 501, 250)
                    .Descricao04 = Mid(txDescricao.Text, 751, 250)
                    .Descricao05 = Mid(txDescricao.Text, 1001, 250)
                    .Descricao06 = Mid(txDescricao.Text, 1251, 250)
                    .CodGrupoConceitos = txCodGrupoConceitos.Text
                    .Desativada = chkDesativada.Value
                End With
                If fInclusao Then
                    oCadIComp.Inclui(oIComp)
                Else
                    oCadIComp.Edita(oIComp)
                End If
                ' Builds entries such as "Itens Avaliação/Inclui/Código: " followed by the
                ' competency code, a colon and the item code.
                CR77Lib.oAudit.CR_Registra("Itens Avaliação/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & txCodCompetencia.Text & ":" & oIComp.CodItem)
                ' As after a delete, cancel returns to the refreshed list.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "CANCELA"
                Call sLimpaTela()
                fInclusao = False
                CRTBAR1.CR_SetBarra("1222220")
                ' fLoading keeps SSTab1_Click from pressing Cancel again on leaving the edit tab.
                fLoading = True
                SSTab1.Tab = 0
                fLoading = False
                SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                ' Reloading here is what refreshes the list after Exibe, a save or a delete.
                Call sCarregaGrade()
        End Select

Trata_Fim:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' Any error in a branch is shown under this routine's name, and control then resumes at
        ' Trata_Fim.
        Call J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume Trata_Fim
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Dim oSubTipoFicha As o77SubParam

        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        Me.SSTab1.Tab = 0
        Me.SSTab1.set_TabCaption(1, "...")
        Me.SSTab1.set_TabEnabled(1, False)

        ' Privilégio do usuário
        sUsrPrivInd = D_Priv.Compet

        ' cmdPL_Click replaces this instance with a new one each time the picker opens.
        fCadGrupoConceitosAv = New F77CadGrupoConceitosAv
        lblGrupoConceitos.Caption = ""

        With oCadIComp
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With oCadGrupoConceitoAv
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With oCadTipoFichas
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With CR77Lib.oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With

        ' When the Desativada column is missing, the checkbox is hidden here and sCarregaGrade
        ' gives the Ativa column zero width.
        bExisteCampoDesativa = CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_COMPETENCIA_ITEM", "Desativada")
        If Not bExisteCampoDesativa Then
            ' Esconde os botões de desativação.
            chkDesativada.Visible = False
        End If

        oSubTipoFicha = New o77SubParam
        ' The company's sheet parameters of type 2 decide the group-of-concepts controls. Unless
        ' UsaGrupoConceitos is 1, the title, box, picker button and description stay hidden.
        oSubTipoFicha = oCadTipoFichas.BuscaFicha(HSIS.CodEmpresa, "", 2)
        mUsaGrupoConceitos = If(oSubTipoFicha.UsaGrupoConceitos = 1, 1, 0)
        If Not mUsaGrupoConceitos Then
            lblGrupoConceitosTit.Visible = False
            txCodGrupoConceitos.Visible = False
            cmdPL.Visible = False
            lblGrupoConceitos.Visible = False
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        oCadIComp = Nothing
        oIComp = Nothing

        f77CadItemCompetencia = Nothing

    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            ' Rows beyond the loaded items are blank filler, so clicking one only resets the
            ' toolbar.
            If .Text = "" Then
                CRTBAR1.CR_SetBarra("1222220")
            Else
                txCodItem.Text = .Text
                sCarregaObjeto()
                CRTBAR1.CR_SetBarra("2112110")
                ' Extends the selection across all columns so the whole row is highlighted.
                .ColSel = .Cols - 1
            End If
        End With

    End Sub

    Private Sub grGrid_DblClick() Handles grGrid.DblClick

        With grGrid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_SetBarra("1222220")
            Else
                txCodItem.Text = .Text
                sCarregaObjeto()
                ' A double-click goes straight to editing by pressing the toolbar's edit button.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBAlterar)
                .ColSel = .Cols - 1
            End If
        End With

    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        If Not fLoading Then
            If PreviousTab = 1 Then
                ' Leaving the edit tab (index 1) by clicking another tab abandons the edit through
                ' cancel.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBCancel2)
            End If
        End If

    End Sub

    Private Sub txCodGrupoConceitos_Change() Handles txCodGrupoConceitos.Change

        If Not fLoading Then
            ' Marks that the group was changed by the user and not by a loader.
            bAlterouConceitos = True
            CRTBAR1.CR_SetBarra("220112000")
        End If

    End Sub

    Private Sub txDenominacao_Change() Handles txDenominacao.Change

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change

        If Not fLoading Then
            CRTBAR1.CR_SetBarra("2221120")
        End If

    End Sub

    Public WriteOnly Property CodCompetencia() As String
        Set(Value As String)
            mCodCompetencia = Value
        End Set
    End Property

    Public Sub Exibe(ModoSelecao As Boolean, pCodigo As String, pCodCompet As String, pNomeCompet As String, pTipoFicha As Short, pEdicao As String)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao

        CRTBAR1.CR_SetBarra("1222220")
        fModoExibe = ModoSelecao
        ' sCodItem is the item to open once the first grid load finishes, when in display mode.
        sCodItem = pCodigo
        mCodCompetencia = pCodCompet
        mNomeCompetencia = pNomeCompet

        ' The box is filled before cancel is pressed because the reload reads the competency from
        ' it.
        txCodCompetencia.Text = mCodCompetencia
        lblCompetencia.Caption = mNomeCompetencia
        mTipoFicha = pTipoFicha
        mEdicao = pEdicao & ""

        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBCancel2)
        ' Shown modally, so Exibe returns only after the form is unloaded.
        Me.Show(1, Nothing)

    End Sub

    Public Sub MostraTituloTBar(Mostra As Boolean)

        CRTBAR1.CR_MostraTitulo(Mostra)

    End Sub

    Public WriteOnly Property NomeCompetencia() As String
        Set(Value As String)
            mNomeCompetencia = Value
        End Set
    End Property

    Private Sub sCarregaGrade()

        On Error GoTo Trata_Erro

        Dim posLast As Short
        Dim iPosItem As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With grGrid
            ' Row 0 is the header with three columns: code, name and the active flag.
            .Cols = 3
            .Row = 0

            .Col = 0
            .set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignRightCenter)
            .set_ColWidth(0, 1250)
            .Text = "Cód."
            .Col = 1
            .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .Text = "Denominação"
            .Col = 2
            .set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_ColWidth(2, If(Not bExisteCampoDesativa, 0, 900))
            .Text = "Ativa"

            ' The name column takes the width left over after the other two columns and a 360-twip
            ' margin.
            .set_ColWidth(1, .Width - .get_ColWidth(0) - .get_ColWidth(2) - 360)

            ' Setting Rows to 1 drops the old item rows. The grid is then padded with blank rows
            ' to its height; for example, a height of 2300 gives 10 rows, a header and 9 blanks.
            .Rows = 1
            .Rows = .Height / 230

        End With

        iPosItem = 0
        grGrid.Redraw = False

        With oCadIComp

            ' The third argument depends on both the Desativada column existing and display mode
            ' being on.
            Call .Carrega(txCodCompetencia.Text, "", bExisteCampoDesativa And fModoExibe)
            For Each oIComp In .Itens
                iPosItem = iPosItem + 1
                With grGrid
                    ' Rows are added when items outnumber the padding. With 10 rows, the 10th item
                    ' raises Rows to 11.
                    If iPosItem > .Rows - 1 Then .Rows = iPosItem + 1
                    .Row = iPosItem
                    .Col = 0
                    .Text = oIComp.CodItem
                    ' Remembers the row of the item that display mode should open.
                    If sCodItem = oIComp.CodItem Then
                        posLast = iPosItem
                    End If
                    .Col = 1
                    .Text = oIComp.Denominacao
                    .Col = 2
                    ' Desativada = 0 shows "Sim" under "Ativa", and any other value shows "Não".
                    .Text = If(oIComp.Desativada = 0, "Sim", "Não")
                End With

                ' Lets the form process pending events between rows while the list is filled.
                Call DoEvents6()

            Next
        End With

        If iPosItem > 0 Then
            SSTab1.Enabled = True
            ' Runs only on the first load after Exibe: it loads the requested item, selects its
            ' row and presses edit. Clearing fModoExibe stops later reloads from repeating this.
            If fModoExibe And sCodItem <> "" Then
                txCodItem.Text = sCodItem
                sCarregaObjeto()
                grGrid.Row = posLast
                grGrid.Col = 0
                grGrid.ColSel = grGrid.Cols - 1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBAlterar)
                fModoExibe = False
            End If
        End If

Trata_Fim:
        ' Reached on success and on error alike, so the flag, redraw and pointer are always
        ' restored.
        fLoading = False
        grGrid.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub


Trata_Erro:
        Call J_sExibeMsg(Err, "sCarregaGrade")
        Resume Trata_Fim

    End Sub

    Private Sub sCarregaObjeto()

        On Error GoTo Trata_Erro
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With oCadIComp
            Call .Carrega(txCodCompetencia.Text, txCodItem.Text, False)

            If Not .Itens Is Nothing Then
                ' The load is filtered by the item code, and the first entry is taken as the item.
                oIComp = oCadIComp(1)
                With oIComp
                    ' Rejoins the six 250-character slices that SALVA splits the description into.
                    txDescricao.Text = .Descricao01 & .Descricao02 & .Descricao03 & .Descricao04 & .Descricao05 & .Descricao06

                    txDenominacao.Text = .Denominacao
                    txCodGrupoConceitos.Text = .CodGrupoConceitos & ""

                    ' The group description is looked up only when a group code is set. Otherwise
                    ' the label is blanked.
                    If .CodGrupoConceitos <> "" Then
                        lblGrupoConceitos.Caption = oCadIComp.fBuscaDescrGrupoConceito(.CodGrupoConceitos)
                    Else
                        lblGrupoConceitos.Caption = ""
                    End If

                    chkDesativada.Value = .Desativada
                End With
            End If
        End With


Trata_Fim:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub


Trata_Erro:
        Call J_sExibeMsg(Err, "sCarregaObjeto")
        Resume Trata_Fim

    End Sub

    Private Sub sLimpaTela()

        On Error GoTo Trata_Erro


        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Raising fLoading stops the Change handlers from treating the clear as an edit.
        fLoading = True
        txCodItem.Text = ""

        txDescricao.Text = ""
        txDenominacao.Text = ""
        txCodGrupoConceitos.Text = ""
        lblGrupoConceitos.Caption = ""
        chkDesativada.Value = 0

Trata_Fim:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub


Trata_Erro:
        ' Errors while clearing are not shown. Control still resumes at Trata_Fim to reset
        ' fLoading and the pointer.
        Resume Trata_Fim

    End Sub
End Class
