Option Strict Off
Option Explicit On
Imports VB6 = VBLibrary
''' <summary>
''' Form that lists portal release parameters for evaluations and edits one at a time. The key of a
''' record is edition, hierarchical level and period index. Toolbar buttons drive the edits, and
''' every record is read and written through oCadWPar.
''' </summary>
Friend Class f77LiberacaoAvaliacaoPortal
    Inherits VB6.VB6Form
    ''' <summary>
    ''' Level picker form; its Selecao event fills the level code and name on this form.
    ''' </summary>
    Private WithEvents fCadNvl As f77CadNivelHierarquico
    ''' <summary>
    ''' Reads, saves and deletes parameter records. Its connection is set in Form_Load, before the
    ''' first grid load runs a query.
    ''' </summary>
    Private oCadWPar As New o77WebCadAvdParametros
    ''' <summary>
    ''' Holds the record built by the last SALVA. sCarregaGrade and sCarregaObjeto declare locals
    ''' with the same name, so they never touch this field.
    ''' </summary>
    Private oWebPar As o77WebAvdParametros
    ''' <summary>
    ''' Set while code fills controls, so the Change and Click handlers leave the toolbar alone.
    ''' Form_Load sets it and does not clear it itself; the first sLimpaTela or sCarregaGrade run
    ''' clears it.
    ''' </summary>
    Private fLoading As Boolean
    ''' <summary>
    ''' Five slots, of which 0 to 2 are filled. The index is both the cbPeriodo list index and the
    ''' stored Periodo number, so Periodo 2 shows in the grid as "2-Anual".
    ''' </summary>
    Private vPeriodo(4) As String
    ''' <summary>
    ''' Privilege key checked before every edit or delete; it is empty until Form_Load assigns it.
    ''' </summary>
    Private sUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' The toolbar event is wired here by hand because CRTBAR1_Clicado has no Handles clause.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optStatus = New VB6.VB6ControlArray(Of VB6.VB6OptionButton)(New VB6.VB6OptionButton() {optStatus_001, optStatus_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Toolbar of the releases. Edition, level and period are the key: they are typed only when
    ''' including, and a grid click loads a release for editing. Saving writes the release whether
    ''' it exists or not. Saving, deleting and cancelling end in Cancel, which clears the fields and
    ''' reloads the grid.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6.VB6Button)
        ' An error in any branch is shown by J_sExibeMsg, and the rest of that branch is skipped,
        ' so the toolbar keeps its current state.
        On Error GoTo L1

        Select Case Button.Key
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                Call sLimpaTela()
                frEdicao.Enabled = True
                txEdicao.Enabled = True
                txCodNivel.Enabled = True
                cmdCodNivel.Enabled = True
                cbPeriodo.Enabled = True
                ' Puts the toolbar in its including layout while the key fields are open for
                ' typing.
                CRTBAR1.CR_SetBarra("2222100")
                txEdicao.SetFocus()
            Case "EDITA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' Reloads the stored record for the key currently in the fields, which a grid
                ' click has filled.
                Call sCarregaObjeto()
                frEdicao.Enabled = True
                CRTBAR1.CR_SetBarra("2212100")
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' Only a No answer backs out to the list; any other answer goes on to delete.
                If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.MONTA_CONSULTA)
                    Exit Sub
                End If
                ' The key comes straight from the fields: Val turns a non-numeric level code into
                ' 0, and the period is the list index.
                oCadWPar.Exclui(txEdicao.Text, Val(txCodNivel.Text), cbPeriodo.ListIndex)
                ' The audit line records the key of the deleted record.
                CR77Lib.oAudit.CR_Registra("Liberação Portal/Exclui/Edição: " & txEdicao.Text & " Nível: " & txCodNivel.Text & " Período: " & cbPeriodo.ListIndex)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.MONTA_CONSULTA)
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                ' Checks run in order, and the first one that fails stops the save with a message.
                If Trim(txEdicao.Text) = "" Then
                    VB6.VB6Methods.MsgBox6("Informe a Edição da Avaliação!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                If Val(txCodNivel.Text) = 0 Then
                    VB6.VB6Methods.MsgBox6("Informe o Nível Hierárquico!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                If Not VB6.VB6Methods.IsDate6(mskDataInicio.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                    mskDataInicio.SetFocus()
                    Exit Sub
                End If
                If Not VB6.VB6Methods.IsDate6(mskDataFim.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                    mskDataFim.SetFocus()
                    Exit Sub
                End If
                ' CDate compares the two values as dates rather than text, so a start of 15/03
                ' with an end of 10/03 is rejected. Equal dates pass.
                If CDate(mskDataInicio.FormattedText) > CDate(mskDataFim.FormattedText) Then
                    CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
                    mskDataFim.SetFocus()
                    Exit Sub
                End If
                ' A fresh object on each save means no value carries over from an earlier save.
                oWebPar = New o77WebAvdParametros
                With oWebPar
                    .Edicao = Trim(txEdicao.Text)
                    .CodNivel = Val(txCodNivel.Text)
                    .Periodo = cbPeriodo.ListIndex
                    .DataInicio = mskDataInicio.FormattedText
                    .DataFim = mskDataFim.FormattedText
                    ' optStatus(0) is "Encerrado" (0) and optStatus(1) "Aberto" (1), as sCarregaObjeto reads them.
                    .Status = If(optStatus(0).Value, 0, 1)
                    ' A blank or incomplete warning date is left out, which keeps the stored one.
                    .DataAntecedencia = If(VB6.VB6Methods.IsDate6(mskDataAntecedencia.FormattedText), mskDataAntecedencia.FormattedText, "")
                    ' The checkbox value is stored as is: 1 when checked, 0 when unchecked.
                    .TempoIndeterminado = chkTempoIndeterminado.Value
                End With
                oCadWPar.Salva(oWebPar)
                CR77Lib.oAudit.CR_Registra("Liberação Portal/Salva/Edição: " & oWebPar.Edicao & " Nível: " & oWebPar.CodNivel & " Período: " & oWebPar.Periodo)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.MONTA_CONSULTA)
            Case "CANCELA"
                Call sLimpaTela()
                ' sLimpaTela has already disabled the key fields; this also closes the edit frame
                ' and the level button.
                frEdicao.Enabled = False
                cmdCodNivel.Enabled = False
                CRTBAR1.CR_SetBarra("1222200")
                Call sCarregaGrade()
            Case "SAI"
                ' Unloading runs Form_Unload, which releases the helper objects.
                VB6.VB6Methods.Unload6(Me)
        End Select
        Exit Sub

L1:
        D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
    End Sub

    Private Sub cbPeriodo_Click() Handles cbPeriodo.Click
        ' Any user edit moves the toolbar to the "2221100" state; programmatic loads are skipped
        ' through fLoading.
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub cmdCodNivel_Click() Handles cmdCodNivel.Click
        ' A new instance replaces the field each time, and Selecao fires on whichever instance is
        ' current.
        fCadNvl = New f77CadNivelHierarquico
        VB6.VB6Methods.Load6(fCadNvl)
        ' The picker returns its choice through fCadNvl_Selecao, not through this call.
        fCadNvl.Exibe(True, 0)
    End Sub

    ''' <summary>
    ''' Fills only the level code and name; the period and edition are left as they are.
    ''' </summary>
    Private Sub fCadNvl_Selecao(ByVal oNvl As AvlDsp.o77NivelHierarquico) Handles fCadNvl.Selecao
        ' Assigning the text fires txCodNivel_Change, so a picked level moves the toolbar to its
        ' edited state.
        txCodNivel.Text = oNvl.CodNivel
        lblNivel.Caption = oNvl.Denominacao
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CR77Lib.CR_s77SetLeftPos(Me, 0)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222200")

        ' Used by every privilege check in CRTBAR1_Clicado.
        sUsrPrivInd = D_DES.D_Priv.LIBERA

        fCadNvl = New f77CadNivelHierarquico

        vPeriodo(0) = "Experiência"
        vPeriodo(1) = "Semestral"
        vPeriodo(2) = "Anual"

        ' While fLoading is True, the Change/Click handlers do not switch the toolbar to its
        ' edited state.
        fLoading = True

        ' These optional fields appear only if the table has the column, and stay hidden
        ' otherwise.
        If CR77Lib.f77ExisteColunaTabela("WEB_AVALDESEMP_PARAMETRO", "TempoIndeterminado") Then chkTempoIndeterminado.Visible = True
        If CR77Lib.f77ExisteColunaTabela("WEB_AVALDESEMP_PARAMETRO", "DataAntecedencia") Then
            mskDataAntecedencia.Visible = True
            lblDataAntecedencia.Visible = True
        End If

        cbPeriodo.AddItem(vPeriodo(0), -1)
        cbPeriodo.AddItem(vPeriodo(1), -1)
        cbPeriodo.AddItem(vPeriodo(2), -1)

        ' Index 2 is the default period, the same one sLimpaTela restores. The Click this fires is
        ' muted by fLoading.
        cbPeriodo.ListIndex = 2

        With oCadWPar
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        ' Points the audit log at the same connection that oCadWPar uses.
        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With

        Dim iWidth As Short
        Dim sWidth As Short
        Dim i As Short

        With grGrid
            iWidth = .Width

            ' Row 0 is the header row; data rows start at 1 in sCarregaGrade.
            .Cols = 3

            'coluna Edicao
            .Row = 0
            .Col = 0
            .set_ColAlignment(0, 7)
            .set_ColWidth(0, 1100)
            .Text = "Edição"

            'coluna Nível
            .Col = 1
            .set_ColAlignment(1, 2)
            .set_ColWidth(1, 4000)
            .Text = "Nível"

            'coluna Periodo
            .Col = 2
            .set_ColAlignment(2, 2)
            .set_ColWidth(2, 1100)
            .Text = "Periodo"

            ' Sums all three widths so the fixed columns can be subtracted. With a grid 8000 wide,
            ' column 2 gets 8000 - 5100 - 350 = 2550.
            For i = 0 To .Cols - 1
                sWidth = sWidth + .get_ColWidth(i)
            Next i

            ' Column 2 takes the rest of the grid width: iWidth - (1100 + 4000) - 350. sWidth
            ' starts at 0.
            sWidth = sWidth - .get_ColWidth(2)
            .set_ColWidth(2, iWidth - sWidth - 350)
        End With

        ' Runs after the column check, so this customer never sees the warning date even when the
        ' column exists.
        Select Case HSIS.CustomID
            Case "CST0013"
                lblDataAntecedencia.Visible = False
                mskDataAntecedencia.Visible = False
            Case Else
        End Select


        ' Builds the first view. fLoading is still True at this point, until the clearing and grid
        ' reload set it back to False.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.MONTA_CONSULTA)
    End Sub


    ''' <summary>
    ''' Undoes the CR_s77SetLeftPos(Me, 0) call made in Form_Load.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Keeps unloading even if one release step fails.
        On Error Resume Next

        CR77Lib.CR_s77SetLeftPos(Me, 1)
        fCadNvl = Nothing
        oCadWPar = Nothing
        oWebPar = Nothing
    End Sub

    ''' <summary>
    ''' Copies the key of the clicked row into the fields. Columns 1 and 2 hold the "code-name" text
    ''' written by sCarregaGrade, and ExtraiCodigo's result is used as the level code and the period
    ''' index.
    ''' </summary>
    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            ' A blank edition means one of the padding rows, so the click reloads the list instead
            ' of selecting.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.MONTA_CONSULTA)
                Exit Sub
            End If

            txEdicao.Text = .Text

            .Col = 1
            txCodNivel.Text = D_DES.ExtraiCodigo(.Text)

            .Col = 2
            cbPeriodo.ListIndex = D_DES.ExtraiCodigo(.Text)

            ' Comes after the fields are filled, so the toolbar state this button sets replaces
            ' the edited state that the Change handlers just set.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.EXCLUSAO)

            ' Extends the selection to the last column so the whole row shows as selected.
            .ColSel = .Cols - 1
        End With
    End Sub


    ''' <summary>
    ''' Same steps as grGrid_Click, run on a double click.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        With grGrid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.MONTA_CONSULTA)
                Exit Sub
            End If

            txEdicao.Text = .Text

            .Col = 1
            txCodNivel.Text = D_DES.ExtraiCodigo(.Text)

            .Col = 2
            cbPeriodo.ListIndex = D_DES.ExtraiCodigo(.Text)

            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.EXCLUSAO)

            .ColSel = .Cols - 1
        End With
    End Sub


    Private Sub mskDataAntecedencia_Change() Handles mskDataAntecedencia.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221100")
    End Sub


    Private Sub mskDataFim_Change() Handles mskDataFim.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221100")
    End Sub


    Private Sub mskDataInicio_Change() Handles mskDataInicio.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221100")
    End Sub


    Private Sub optStatus_Click(ByRef Index As Short)
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221100")
    End Sub


    Private Sub txCodNivel_Change() Handles txCodNivel.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221100")
    End Sub


    Private Sub txEdicao_Change() Handles txEdicao.Change
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221100")
    End Sub


    Private Sub chkTempoIndeterminado_Click() Handles chkTempoIndeterminado.Click
        If Not fLoading Then CRTBAR1.CR_SetBarra("2221100")
    End Sub

    ''' <summary>
    ''' Rebuilds the list. Setting Rows to 1 drops the old data; the grid is then sized to its
    ''' visible height, e.g. a height of 2300 gives 10 rows, a header plus 9 blank padding rows.
    ''' </summary>
    Private Sub sCarregaGrade()
10000:  On Error GoTo L1

        Dim col As Collection
10005:  col = New Collection

10030:  MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
10035:  fLoading = True

        Dim iRow As Short
        Dim oWebPar As o77WebAvdParametros

10040:  With grGrid
10045:      .Rows = 1
10050:      .Rows = .Height / 230
10055:  End With

10060:  iRow = 0

10065:  With oCadWPar
10070:      col = .BuscaParametros("", 0, 0)

10075:      For Each oWebPar In col
10080:          iRow = iRow + 1

10085:          With grGrid
10090:              If iRow > (.Rows - 1) Then
10095:                  .Rows = iRow + 1
10100:              End If

10105:              .Row = iRow

                    'coluna Edicao
10110:              .Col = 0
10115:              .set_ColAlignment(0, 2)
10120:              .Text = oWebPar.Edicao

                    'coluna Nível
10125:              .Col = 1
10130:              .set_ColAlignment(1, 2)
10135:              .Text = CStr(oWebPar.CodNivel) & "-" & oWebPar.NomeDoNivel

                    'coluna Periodo
10140:              .Col = 2
10145:              .set_ColAlignment(2, 2)
10150:              .Text = CStr(oWebPar.Periodo) & "-" & vPeriodo(oWebPar.Periodo)
10155:          End With

10160:          VB6.VB6Methods.DoEvents6()
10165:      Next
10170:  End With

L0:
10180:  fLoading = False
10185:  MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

10190:  Exit Sub

L1:
10200:  D_DES.J_sExibeMsg(Err, "sCarregaGrade - Ln: " & Erl)
10205:  Resume L0
    End Sub

    ''' <summary>
    ''' Looks up the record that matches the key fields and shows its values. fLoading is set while
    ''' filling, so the toolbar keeps the state EDITA gives it.
    ''' </summary>
    Private Sub sCarregaObjeto()
        On Error GoTo L1

        Dim col As Collection
        col = New Collection

        Dim oWebPar As o77WebAvdParametros

        MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True


        ' The level code is passed as text and converted implicitly, since Option Strict is Off.
        col = oCadWPar.BuscaParametros(txEdicao.Text, txCodNivel.Text, cbPeriodo.ListIndex)

        ' Only the first match is used; an empty result leaves the fields as they were.
        If col.Count Then
            oWebPar = col.Item(1)

            ' Guards against a collection that holds an empty item.
            If oWebPar Is Nothing Then
                GoTo L0
            End If

            With oWebPar
                txEdicao.Text = .Edicao
                txCodNivel.Text = .CodNivel
                lblNivel.Caption = .NomeDoNivel
                cbPeriodo.ListIndex = .Periodo

                'campos
                mskDataInicio.Text = VB6.VB6Methods.Format6(.DataInicio, "dd/mm/yyyy", 0, 0)

                ' In the array built in InitializeComponents, index 0 is optStatus_001
                ' ("Encerrado") and index 1 is optStatus_000 ("Aberto").
                If .Status = 0 Then
                    optStatus(0).Value = True
                Else
                    optStatus(1).Value = True
                End If

                mskDataFim.Text = VB6.VB6Methods.Format6(.DataFim, "dd/mm/yyyy", 0, 0)

                ' With no stored end date, the end is derived from the start, e.g. Prazo = 30 puts
                ' DataFim 30 days after DataInicio.
                If .Prazo > 0 And Trim(.DataFim) = "" Then
                    mskDataFim.Text = VB6.VB6VariantMethods.DateAdd6("d", .Prazo, VB6.VB6Methods.Format6(.DataInicio, "dd/mm/yyyy", 0, 0))
                End If

                ' A blank stored date formats to blank, clearing the field.
                mskDataAntecedencia.Text = VB6.VB6Methods.Format6(.DataAntecedencia, "dd/mm/yyyy", 0, 0)

                chkTempoIndeterminado.Value = .TempoIndeterminado

            End With
        End If
L0:
        fLoading = False
        MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

L1:
        D_DES.J_sExibeMsg(Err, "sCarregaObjeto")

        Resume L0
    End Sub

    ''' <summary>
    ''' Restores the defaults Form_Load uses: period index 2, status index 0 and unchecked. It also
    ''' disables the key fields, which INCLUI re-enables after calling it.
    ''' </summary>
    Private Sub sLimpaTela()
        On Error Resume Next

        MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True

        txEdicao.Text = ""
        txEdicao.Enabled = False

        txCodNivel.Text = ""
        txCodNivel.Enabled = False
        lblNivel.Caption = ""
        cbPeriodo.ListIndex = 2
        cbPeriodo.Enabled = False

        mskDataInicio.Text = ""

        ' New records therefore start with status 0 unless the user changes it.
        optStatus(0).Value = True

        mskDataFim.Text = ""
        mskDataAntecedencia.Text = ""

        chkTempoIndeterminado.Value = VB6.VBRUN.CheckBoxConstants.vbUnchecked

' Reached by falling through. Under On Error Resume Next a failing step simply moves on to the
' next one.
L0:
        fLoading = False
        MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume L0
    End Sub

End Class
