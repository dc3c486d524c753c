' Form that lists evaluation concepts in a grid and edits one on a second tab. Toolbar keys drive
' include, edit, delete, save, cancel and select, and every record goes through
' oCadConceitoAvaliacao. Exibe must run first: it sets up the toolbar and grid columns, fills the
' grid and shows the form. A grid click loads one record into the text boxes through
' sCarregaObjeto. Save and delete end by clicking Cancel, which clears the fields, returns to tab
' 0 and reloads the grid. fLoading stays set while code fills controls, so the Change handler does
' not reset the toolbar.
Partial Friend Class f77CadConceitoAvaliacao
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Raised only by the SELECT key, and it passes whatever record oConceitoAvaliacao holds at
    ''' that moment.
    ''' </summary>
    Public Event Selecao(ByVal oConceitoAvaliacao As o77ConceitoAvaliacao)

    ''' <summary>
    ''' Its BDClasse and BDConexao are set in Form_Load, and Carrega fills its ConceitoAvaliacoes
    ''' collection.
    ''' </summary>
    Dim oCadConceitoAvaliacao As New o77CadConceitoAvaliacao
    ''' <summary>
    ''' Current record. Each pass of the grid loop overwrites it, so after sCarregaGrade it holds
    ''' the last listed item until sCarregaObjeto reloads it.
    ''' </summary>
    Dim oConceitoAvaliacao As New o77ConceitoAvaliacao

    Dim sUsrPrivInd As String = ""

    Dim fLoading As Boolean
    ''' <summary>
    ''' Chooses Inclui or Edita in SALVA and the audit text, and only Cancel resets it.
    ''' </summary>
    Dim fInclusao As Boolean
    ''' <summary>
    ''' Copied from ModoSelecao in Exibe. The first grid load uses it to open the requested record
    ''' for editing, then clears it so later reloads do not.
    ''' </summary>
    Dim fModoExibe As Boolean

    ''' <summary>
    ''' Code of the current record: -1 after clicking an empty row and 0 after Cancel. sCarregaGrade
    ''' uses it to find the row to highlight.
    ''' </summary>
    Dim iCodigo As Short

    ''' <summary>
    ''' Errors jump to TrataErro, which shows the message and resumes at TrataSaida to restore the
    ''' mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro

        Dim sSQL As String = ""

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "SELECT"
                RaiseEvent Selecao(oConceitoAvaliacao)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "EDITA"
                ' Edit only switches to tab 1, because a grid click has already filled the fields.
                If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPRIVEDIT, 0) = False Then Exit Sub
                fInclusao = False
                Me.SSTab1.Tab = 1
                Me.SSTab1.set_TabCaption(1, "Edição")
                Me.SSTab1.set_TabEnabled(1, True)
                Me.CRTBAR1.CR_SetBarra("211211000")

            Case "INCLUI"
                If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPRIVEDIT, 0) = False Then Exit Sub
                sLimpaTela()
                fInclusao = True
                ' Proximo supplies the next code for the text box. iCodigo is zeroed afterwards,
                ' so SALVA reads the code from the text box.
                iCodigo = oCadConceitoAvaliacao.Proximo()
                Me.txtCodConceito.Text = CStr(iCodigo)
                CRTBAR1.CR_SetBarra("222212000")
                SSTab1.Enabled = True
                Me.SSTab1.Tab = 1
                Me.SSTab1.set_TabEnabled(1, True)
                Me.SSTab1.set_TabCaption(1, "Inclusão")
                iCodigo = 0

            Case "EXCLUI"
                If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPRIVEXCLUIR, 0) = False Then Exit Sub
                ' Answering No clicks Cancel, which resets the screen without deleting.
                If oErr.CR_ExibeErros(12, "", vbYesNo + vbQuestion, "Confirmação", 1) = MsgBoxResult.No Then
                    Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCANCEL)
                    Exit Sub
                End If

                ' Val yields 0 for non-numeric text, so code "7" builds "... WHERE (Nota = 7)".
                ' When CR_fNaoPodeExcluir returns True, the deletion is abandoned.
                sSQL = "SELECT Nota FROM AVD_FICHA_PESSOA WHERE (Nota = " & Val(txtCodConceito.Text) & ")"
                If oModObj.CR_fNaoPodeExcluir(sSQL, "Ficha de Avaliação Tabulada") Then
                    Exit Sub
                End If

                oConceitoAvaliacao.CodConceito = CShort(Me.txtCodConceito.Text)
                oCadConceitoAvaliacao.Exclui(oConceitoAvaliacao)

                oAudit.CR_Registra("Cad. ConceitoAvaliacoes/Exclui/Código: " & Me.txtCodConceito.Text)

                ' The reload triggered by Cancel removes the deleted row from the grid.
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCANCEL)

            Case "SALVA"
                If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPRIVEDIT, 0) = False Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oConceitoAvaliacao
                    ' CShort raises an error for empty or non-numeric text or values above 32767,
                    ' which jumps to TrataErro before anything is saved.
                    .CodConceito = CShort(Me.txtCodConceito.Text)
                    iCodigo = .CodConceito
                    .Descricao = Me.txtDescricao.Text
                    If fInclusao Then
                        oCadConceitoAvaliacao.Inclui(oConceitoAvaliacao)
                    Else
                        oCadConceitoAvaliacao.Edita(oConceitoAvaliacao)
                    End If
                End With

                ' fInclusao still holds its value here, so including code 5 logs "Cad.
                ' ConceitoAvaliacoes/Inclui/Código: 5".
                oAudit.CR_Registra("Cad. ConceitoAvaliacoes/" & (If(fInclusao, "Inclui/", "Edita/")) & "Código: " & iCodigo)

                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCANCEL)

            ' Clears the fields, disables tab 1 and reloads the grid.
            Case "CANCELA"
                sLimpaTela()
                iCodigo = 0

                CRTBAR1.CR_SetBarra("122222000")
                SSTab1.Tab = 0
                SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                fInclusao = False

                sCarregaGrade()
        End Select

TrataSaida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume TrataSaida
    End Sub

    ''' <summary>
    ''' Points both the data object and the audit object at HSIS's database class and connection.
    ''' Tab 1 stays disabled until Edit or Include.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CR_s77SetLeftPos(Me, 0)

        Me.SSTab1.Tab = 0
        Me.SSTab1.set_TabCaption(1, "...")
        Me.SSTab1.set_TabEnabled(1, False)

        sUsrPrivInd = D_DES.D_Priv.CONCEITOAV

        With oCadConceitoAvaliacao
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored so the unload always finishes.
        On Error Resume Next
        CR_s77SetLeftPos(Me, 1)
        Me.oCadConceitoAvaliacao = Nothing
        Me.oConceitoAvaliacao = Nothing
    End Sub

    ''' <summary>
    ''' Column 0 holds the code. A blank cell (a padding row) triggers Cancel; otherwise the record
    ''' loads, and CShort turns "0007" into 7.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .col = 0

            If .Text = "" Then
                iCodigo = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCANCEL)
                Exit Sub
            End If

            iCodigo = CShort(.Text)
            txtCodConceito.Text = CStr(iCodigo)
            sCarregaObjeto()
            CRTBAR1.CR_SetBarra("211211000")
            .ColSel = .Cols - 1
        End With
    End Sub

    ''' <summary>
    ''' Same as a single click, but it ends by clicking Edit, which opens tab 1.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .col = 0

            If .Text = "" Then
                iCodigo = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCANCEL)
                Exit Sub
            End If

            iCodigo = CShort(.Text)
            txtCodConceito.Text = CStr(iCodigo)
            sCarregaObjeto()
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEdit)
            .ColSel = .Cols - 1
        End With
    End Sub

    ''' <summary>
    ''' Leaving the edit tab acts as Cancel and discards unsaved changes.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        If PreviousTab = 1 Then Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCANCEL)
    End Sub

    ''' <summary>
    ''' Typing changes the toolbar state, but fills done by code are skipped while fLoading is set.
    ''' </summary>
    Private Sub txtDescricao_Change() Handles txtDescricao.Change
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("220112000")
    End Sub

    ''' <summary>
    ''' ModoSelecao enables the select button, and a positive pCodigo preselects that record.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("122222000")
        Me.fModoExibe = ModoSelecao

        iCodigo = pCodigo

        With grGrid
            .Cols = 2
            .row = 0
            .col = 0
            .set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter)
            .set_ColWidth(0, 950)
            .Text = "Código"
            .col = 1
            .set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            ' The description column takes the grid width minus 1265.
            .set_ColWidth(1, .Width - 1265)
            .Text = "Descrição"
        End With

        sCarregaGrade()

        Me.Show(0, Nothing)
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    ''' <summary>
    ''' Carrega(0) provides the full list.
    ''' </summary>
    Private Sub sCarregaGrade()

        On Error GoTo TrataErro

        Dim iCount As Short
        Dim iParaLinha As Short
        Dim oColConceitoAvaliacao As o77ConceitoAvaliacao

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        With grGrid
            .Rows = 1
            ' Pads the grid with blank rows to fill its height, about one row per 230 units (2300
            ' gives 10 rows: a header and 9 blank rows).
            .Rows = .Height / 230
            iCount = 0

            With oCadConceitoAvaliacao
                .Carrega(0)
                If Not .ConceitoAvaliacoes Is Nothing Then
                    For Each oColConceitoAvaliacao In .ConceitoAvaliacoes

                        Me.oConceitoAvaliacao = oColConceitoAvaliacao
                        iCount = iCount + 1
                        With grGrid
                            ' The grid grows only when items outnumber the padded rows; the 12th
                            ' item on a 10-row grid sets Rows to 13.
                            If iCount > .Rows - 1 Then .Rows = iCount + 1

                            .row = iCount
                            .col = 0
                            ' "000#" pads codes to four digits, so 7 shows as "0007".
                            .Text = VBLibrary.VB6Methods.Format6(oConceitoAvaliacao.CodConceito, "000#", 0, 0)
                            If iCodigo = oConceitoAvaliacao.CodConceito Then iParaLinha = iCount

                            .col = 1
                            .Text = oConceitoAvaliacao.Descricao
                        End With

                        ' Lets the interface respond during long loads.
                        VBLibrary.VB6Methods.DoEvents6()
                    Next
                End If

            End With

            If iCount > 0 Then
                SSTab1.Enabled = True

                ' Preselection happens only on the first load after Exibe, and only when a code
                ' above 0 was requested.
                If fModoExibe And iCodigo > 0 Then
                    txtCodConceito.Text = CStr(iCodigo)
                    Call sCarregaObjeto()
                    grGrid.row = iParaLinha
                    grGrid.col = 0
                    grGrid.ColSel = grGrid.Cols - 1
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEdit)
                    fModoExibe = False
                End If
            End If

        End With

TrataSaida:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        J_sExibeMsg(Err, "sCarregaGrade")
        Resume TrataSaida

    End Sub

    Private Sub sCarregaObjeto()
        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        With oCadConceitoAvaliacao
            ' The "0" prefix makes an empty code give 0 rather than raise an error.
            .Carrega(CShort("0" & Me.txtCodConceito.Text))

            If Not .ConceitoAvaliacoes Is Nothing Then
                ' Takes the first item of the collection that Carrega returned.
                oConceitoAvaliacao = .Conceitoavaliacao(CShort(1))
                With oConceitoAvaliacao
                    Me.iCodigo = .CodConceito
                    txtDescricao.Text = .Descricao
                End With
            End If
        End With

TrataSaida:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        J_sExibeMsg(Err, "sCarregaObjeto")
        Resume TrataSaida
    End Sub

    Private Sub sLimpaTela()
        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Keeps the Change handler from altering the toolbar while the boxes are cleared.
        fLoading = True

        txtCodConceito.Text = ""
        txtDescricao.Text = ""

TrataSaida:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

TrataErro:
        J_sExibeMsg(Err, "sLimpaTela")

        Resume TrataSaida
    End Sub
End Class
