' Maintains the evaluation editions of the current company. A grid lists every edition that
' `oCadFP.Carrega` returns, and clicking a row stores its code in `sEdicao`. Toolbar keys then
' drive include, edit, save, delete and cancel. Editing happens on the second tab, and save
' validates the fields before `sSalva` calls `Inclui` or `Edita` according to `fModo`. `fLoad`
' keeps programmatic writes to the weight box from setting `mAlterouPeso`, so only user edits to
' an existing edition's weight raise the notice. Closing is refused while the last grid load
' counted more than one edition not finalized.
Imports System.ComponentModel
Imports VB6 = VBLibrary
Imports VBLibrary.VB6Methods

Partial Friend Class f77CadFichaParametro
    Inherits VB6.VB6Form
    ''' <summary>
    ''' Set from column 0 of the clicked grid row by `grAval_Click` and `grAval_DblClick`. EDITA,
    ''' EXCLUI and `cmdTipoFichas` act on it.
    ''' </summary>
    Private sEdicao As String = "" 'Edicao selecionada no Grid
    ''' <summary>
    ''' 1 after INCLUI and 0 after EDITA. `sSalva` creates and includes a new record only when it is
    ''' 1.
    ''' </summary>
    Private fModo As Short 'Modo de operacao corrente
    ''' <summary>
    ''' In edit mode `sSalva` updates this object, which `sCarregaCampos` loaded. `sCarregaGrid`
    ''' also uses it as its loop variable, so it holds the edited edition only after
    ''' `sCarregaCampos` has run.
    ''' </summary>
    Private oFP As o77Param = New o77Param()
    ''' <summary>
    ''' Receives its connection in `Form_Load`. Each `Carrega` call refills `FichasParam`, which
    ''' both the grid and the edit fields read.
    ''' </summary>
    Private oCadFP As o77CadParam = New o77CadParam()
    Private oCadParamDet As o77CadParamDet = New o77CadParamDet()
    ''' <summary>
    ''' Declared `WithEvents` so that the picker's `Selecao` event reaches
    ''' `fCadGrupoTendenciaAval_Selecao`.
    ''' </summary>
    Public WithEvents fCadGrupoTendenciaAval As F77CadGrupoTendenciaAval
    ''' <summary>
    ''' Filled in `Form_Load`. Include and edit check it at level 2, delete at level 3.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    Private fLoad As Boolean 'Durante a carga de dados txPeso dispara uma alteração
    ''' <summary>
    ''' Set only by `txPesoTotal_Change` while `fLoad` is False. Cleared after a successful save, a
    ''' delete or `sLimpaCampos`.
    ''' </summary>
    Private mAlterouPeso As Boolean
    ''' <summary>
    ''' Recounted on every `sCarregaGrid` call. The closing handler refuses to close when it exceeds
    ''' 1.
    ''' </summary>
    Private mNroEdicaoAtivas As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Every edit-field change handler sets the same toolbar pattern that INCLUI and EDITA set.
    ''' </summary>
    Private Sub cbAbrangencia_Change() Handles cbAbrangencia.Change
        Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub chkFinalizada_Click() Handles chkFinalizada.Click
        Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub chkPermiteGerarPDI_Click() Handles chkPermiteGerarPDI.Click
        Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub chkUsaFichaMetas_Click() Handles chkUsaFichaMetas.Click
        Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

    ''' <summary>
    ''' Opens the trend-group picker. Its `Selecao` event writes the chosen code and description
    ''' back into this form.
    ''' </summary>
    Private Sub cmdPL_Click() Handles cmdPL.Click
        fCadGrupoTendenciaAval = New F77CadGrupoTendenciaAval
        Load6(fCadGrupoTendenciaAval)
        Call fCadGrupoTendenciaAval.Exibe(True, 0)
    End Sub

    Private Sub cmdTipoFichas_Click() Handles cmdTipoFichas.Click
        ' The edition is assigned before loading so the sub-parameter form receives the row last
        ' selected in the grid.
        f77CadSubParametros.Edicao = Me.sEdicao
        Load6(f77CadSubParametros)
        f77CadSubParametros.Exibe()
    End Sub


    ''' <summary>
    ''' Dispatches on the toolbar button key. SALVA and the grid double click also reach CANCELA and
    ''' EDITA through `CR_ClicaBotao`.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal eventSender As VB6.VB6Button) Handles CRTBAR1.Clicado
        Select Case eventSender.Key

            Case "INCLUI"
                ' Without level-2 privilege the handler returns before any screen state changes.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) = False Then Exit Sub
                Me.CRTBAR1.CR_SetBarra("2221100")
                Me.SSTab1.Tab = 1
                Me.SSTab1.TabEnabled(1) = True
                txEdicao.Enabled = True
                txEdicao.SetFocus()
                ' With mode 1, `sSalva` builds a fresh `o77Param` and calls `Inclui`.
                fModo = 1


            Case "EDITA"
                ' Raised before the fields are filled so the weight written by `sCarregaCampos`
                ' does not count as a user change.
                fLoad = True
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) = False Then Exit Sub
                SSTab1.TabEnabled(1) = True
                Me.CRTBAR1.CR_SetBarra("2221100")
                Me.SSTab1.Tab = 1
                ' The edition code stays as loaded, so `Edita` receives the same code that
                ' `Carrega` used.
                txEdicao.Enabled = False
                Call sCarregaCampos(sEdicao)
                txNome.SetFocus()
                fModo = 0
                fLoad = False

            Case "SALVA"
                ' Validation runs in order: edition, name, weight, group. The first failure shows
                ' a message, focuses that control and returns without saving.
                If Trim(txEdicao.Text) = "" Then
                    MsgBox6("Edição não informada!", vbCritical, "Aviso")
                    txEdicao.SetFocus()
                    Exit Sub
                End If

                If Trim(txNome.Text) = "" Then
                    MsgBox6("Nome da avaliaçao não informado!", vbCritical, "Aviso")
                    txNome.SetFocus()
                    Exit Sub
                End If


                ' Refuses non-numeric, blank, zero or negative weights. For example, "0,00" passes
                ' `IsNumeric6` but `Val` stops at the comma, yields 0 and is refused.
                If IsNumeric6(txPesoTotal.Text) = False Or Trim(txPesoTotal.Text) = "" Or Val(txPesoTotal.Text) <= 0 Then
                    MsgBox6("Peso da avaliaçao incorreto ou não informado!", vbCritical, "Aviso")
                    txPesoTotal.SetFocus()
                    Exit Sub
                End If

                If Trim(txGrupoTendencias.Text) = "" Then
                    MsgBox6("Nenhum grupo de tendências selecionado!", vbCritical, "Aviso")
                    cmdPL.SetFocus()
                    Exit Sub
                End If

                'Caso tenha alterado o Peso de Metas
                If fModo = 0 And mAlterouPeso = True Then
                    ' Applies only when editing an existing edition. The message is informational
                    ' and the save still proceeds.
                    If oCadFP.ExistemFichas(txEdicao.Text, HSIS.CodEmpresa) = True Then
                        MsgBox6("O Peso da Edição foi alterado. É necessário corrigir o peso de todos cadastros envolvidos!", MsgBoxStyle.Information, "Aviso")
                    End If
                End If

                ' `sSalva` traps its own errors, so the grid is always cleared, rebuilt and
                ' reloaded afterwards. The programmatic Cancel then empties the fields and returns
                ' to the list tab.
                Call sSalva()
                Me.grAval.Clear()
                Call sMontaGrid()
                Call sCarregaGrid()

                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)

            Case "EXCLUI"
                ' Requires level-3 privilege and deletes the edition last selected in the grid,
                ' with no confirmation prompt.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, 3, 0) = False Then Exit Sub
                Call oCadFP.Exclui(sEdicao, HSIS.CodEmpresa)
                Me.grAval.Clear()
                Call sMontaGrid()
                Call sCarregaGrid()
                mAlterouPeso = False
            Case "CANCELA"
                ' Clears the fields, disables the edit tab and shows the list again.
                Call sLimpaCampos()
                SSTab1.TabEnabled(1) = False
                Me.SSTab1.Tab = 0
                Me.CRTBAR1.CR_SetBarra("1222200")
            Case "IMPRIME"
            Case "SAI"
                Unload6(Me)
        End Select

    End Sub

    ''' <summary>
    ''' Writes the edition on screen: a new one when fModo is 1 (the edition code is then typed),
    ''' otherwise the one loaded by sCarregaCampos, whose goal type is kept. The scope is the combo
    ''' position plus one, as sCarregaCampos reads it. An error is shown and nothing is written.
    ''' </summary>
    Private Sub sSalva()
        ' Any runtime error jumps to L1, which reports it through `D_DES` with this method's name.
        On Error GoTo L1

        If fModo = 1 Then oFP = New o77Param
        With oFP
            .CodEmpresa = HSIS.CodEmpresa
            .Edicao = Trim(txEdicao.Text)
            .Nome = txNome.Text
            ' For example, "3 - Empresa/Filial/Lotação" sits at index 2 and is stored as 3.
            .Abrangencia = cbAbrangencia.ListIndex + 1
            .PesoTotal = CDbl(txPesoTotal.Text)
            .PermiteCadastroPDI = chkPermiteGerarPDI.Value
            .Finalizada = chkFinalizada.Value
            .UsaFichaMetas = chkUsaFichaMetas.Value
            .CodGrupoTendencias = Val(txGrupoTendencias.Text)
        End With
        If fModo = 1 Then
            oCadFP.Inclui(oFP)
        Else
            oCadFP.Edita(oFP)
        End If
        ' Reached only when `Inclui` or `Edita` returned without error.
        mAlterouPeso = False
        Exit Sub

L1:
        D_DES.J_sExibeMsg(Err, "sSalva")
    End Sub

    ''' <summary>
    ''' Loads one edition through `Carrega` and shows the first entry of `FichasParam`. If nothing
    ''' is found the fields keep their current contents. A separate `o77CadGrupoTendenciaAval` with
    ''' the same connection supplies the group description.
    ''' </summary>
    Private Sub sCarregaCampos(ByVal pEdicao As String)

        Dim oGTA As New o77CadGrupoTendenciaAval
        oGTA.BDClasse = HSIS.BDClasse
        oGTA.BDConexao = HSIS.BDConexao

        With oCadFP
            .Carrega(pEdicao, HSIS.CodEmpresa, False)
            If .FichasParam.Count > 0 Then
                oFP = New o77Param
                oFP = .FichasParam.Item(1)
                With oFP
                    txEdicao.Text = .Edicao
                    txNome.Text = .Nome
                    ' Reverses `sSalva`'s mapping, turning scope 1 to 8 into combo index 0 to 7.
                    cbAbrangencia.ListIndex = .Abrangencia - 1
                    txPesoTotal.Text = oLib.CR_fFormataValor(.PesoTotal)
                    chkPermiteGerarPDI.Value = .PermiteCadastroPDI
                    chkFinalizada.Value = .Finalizada
                    chkUsaFichaMetas.Value = .UsaFichaMetas
                    txGrupoTendencias.Text = .CodGrupoTendencias
                    lblGrupoTendencias.Caption = oGTA.BuscaDescricao(.CodGrupoTendencias)
                End With
            End If
        End With

    End Sub

    ''' <summary>
    ''' Resets every edit field and puts the combo back on its first entry. Clearing `mAlterouPeso`
    ''' keeps the next save from showing the weight notice.
    ''' </summary>
    Private Sub sLimpaCampos()
        txEdicao.Text = ""
        txNome.Text = ""
        txPesoTotal.Text = ""
        cbAbrangencia.ListIndex = 0
        chkPermiteGerarPDI.Value = vbUnchecked
        chkFinalizada.Value = vbUnchecked
        chkUsaFichaMetas.Value = vbUnchecked
        txGrupoTendencias.Text = ""
        lblGrupoTendencias.Caption = ""
        mAlterouPeso = False
    End Sub

    ''' <summary>
    ''' Writing the code fires `txGrupoTendencias_Change`, which also sets the toolbar pattern.
    ''' </summary>
    Private Sub fCadGrupoTendenciaAval_Selecao(ByVal oGTA As o77GrupoTendenciaAval) Handles fCadGrupoTendenciaAval.Selecao
        txGrupoTendencias.Text = oGTA.Codigo
        lblGrupoTendencias.Caption = oGTA.Descricao
    End Sub

    ''' <summary>
    ''' `fLoad` is raised before the fields are touched. The privilege key, connections, combo
    ''' items, grid headers and tab state are set up first. Only after the schema check does the
    ''' grid load.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 15
        Me.Left = 15

        fLoad = True
        lsUsrPrivInd = D_Priv.PARAM
        Me.lblGrupoTendencias.Caption = ""
        mNroEdicaoAtivas = 0

        With oCadFP
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        With oCadParamDet
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        ' The item order must match the index-plus-one mapping in `sSalva` and `sCarregaCampos`
        ' and the codes in `fBuscaNomeAbrangencia`.
        cbAbrangencia.AddItem("1 - Empresa", -1)
        cbAbrangencia.AddItem("2 - Empresa/Filial", -1)
        cbAbrangencia.AddItem("3 - Empresa/Filial/Lotação", -1)
        cbAbrangencia.AddItem("4 - Empresa/Grupo Atividade", -1)
        cbAbrangencia.AddItem("5 - Empresa/Filial/Grupo Atividade", -1)
        cbAbrangencia.AddItem("6 - Empresa/Cargo", -1)
        cbAbrangencia.AddItem("7 - Empresa/Filial/Cargo", -1)
        cbAbrangencia.AddItem("8 - Empresa/Colaborador", -1)

        cbAbrangencia.ListIndex = 0

        Call sMontaGrid()
        Me.CRTBAR1.CR_SetBarra("1222200")
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabEnabled(1) = False

        ' If the `ADC_PARAM` table lacks the `TipoMetas` column, the form shows the error,
        ' disables the tabs and returns without loading the grid.
        If oModObj.CR_f77ExisteColunaTabela("ADC_PARAM", "TipoMetas") = False Then
            MessageBox.Show("Sistema desatualizado! Necessário executar o serviço 868 com dicionário. Contate o suporte!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CRTBAR1.CR_SetBarra("2222200")
            SSTab1.Enabled = False
            Exit Sub
        End If
        Call sCarregaGrid()

        fLoad = False
    End Sub

    ''' <summary>
    ''' Turns a scope code into the same text the combo shows. A code outside 1 to 8 matches no
    ''' case, so the function returns Nothing.
    ''' </summary>
    Private Function fBuscaNomeAbrangencia(ByVal pAbrang As Short) As String
        Select Case pAbrang
            Case 1
                fBuscaNomeAbrangencia = "1 - Empresa"
            Case 2
                fBuscaNomeAbrangencia = "2 - Empresa/Filial"
            Case 3
                fBuscaNomeAbrangencia = "3 - Empresa/Filial/Lotação"
            Case 4
                fBuscaNomeAbrangencia = "4 - Empresa/Grupo Atividade"
            Case 5
                fBuscaNomeAbrangencia = "5 - Empresa/Filial/Grupo Atividade"
            Case 6
                fBuscaNomeAbrangencia = "6 - Empresa/Cargo"
            Case 7
                fBuscaNomeAbrangencia = "7 - Empresa/Filial/Cargo"
            Case 8
                fBuscaNomeAbrangencia = "8 - Empresa/Colaborador"
        End Select
    End Function

    Private Sub sCarregaGrid()
        Dim i As Short = 1

        oFP = New o77Param
        mNroEdicaoAtivas = 0
        ' Called with an empty edition. Each item returned in `FichasParam` becomes one grid row,
        ' starting at row 1 below the headers.
        oCadFP.Carrega("", HSIS.CodEmpresa, False)
        With grAval
            .Redraw = False
            For Each oFP In oCadFP.FichasParam
                ' `Rows` grows to 30 + i, so blank rows always remain. For example, 3 editions
                ' leave `Rows` at 33. Clicking a blank row resets the toolbar in `grAval_Click`.
                .Rows = 30 + i
                .Row = i
                .Col = 0
                .Text = oFP.Edicao
                .Col = 1
                .Text = oFP.Nome
                .Col = 2
                .Text = If(oFP.UsaFichaMetas = 1, "Sim", "Não")
                .Col = 3
                .Text = fBuscaNomeAbrangencia(oFP.Abrangencia)
                .Col = 4
                .Text = Format6(oFP.PesoTotal, "#,##0.00", 0, 0)
                .Col = 5
                .Text = If(oFP.PermiteCadastroPDI = 1, "Sim", "Não")
                .Col = 6
                .Text = If(oFP.Finalizada = 1, "Sim", "Não")
                ' Editions not finalized are counted for the closing check.
                If oFP.Finalizada <> 1 Then mNroEdicaoAtivas += 1
                i += 1
            Next
            .Redraw = True

        End With
    End Sub
    ''' <summary>
    ''' Defines 7 columns and 30 rows, with the headers in row 0. It runs again after each `Clear`,
    ''' because clearing removes the header texts.
    ''' </summary>
    Private Sub sMontaGrid()
        With grAval
            .Cols = 7
            .Rows = 30
            .Row = 0
            .Col = 0
            .ColAlignment(0) = VB6.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 800
            .Text = "Edição"

            .Col = 1
            .ColAlignment(1) = VB6.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 3500
            .Text = "Nome"

            .Col = 2
            .ColAlignment(2) = VB6.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(2) = 1000
            .Text = "Usa Metas"

            .Col = 3
            .ColAlignment(3) = VB6.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(3) = 3000
            .Text = "Abrangência"

            .Col = 4
            .ColAlignment(4) = VB6.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(4) = 1000
            .Text = "Peso Total"

            .Col = 5
            .ColAlignment(5) = VB6.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(5) = 1500
            .Text = "Permite Cad. PDI"

            .Col = 6
            .ColAlignment(6) = VB6.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(6) = 1200
            .Text = "Finalizada"

        End With

    End Sub
    ''' <summary>
    ''' Column 0 of the clicked row decides the outcome. A blank row disables the sub-parameter
    ''' button, while a filled row stores the edition and selects the whole row.
    ''' </summary>
    Private Sub grAval_Click() Handles grAval.Click
        With grAval
            .Col = 0
            If Trim(.Text) = "" Then
                cmdTipoFichas.Enabled = False
                CRTBAR1.CR_SetBarra("1222200")
            Else
                sEdicao = grAval.Text
                cmdTipoFichas.Enabled = True
                .Col = 0
                .ColSel = .Cols - 1
                CRTBAR1.CR_SetBarra("2112100")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Double click behaves as Edit. After its own level-2 check it clicks the Edit button, whose
    ''' EDITA branch loads `sEdicao` into the fields.
    ''' </summary>
    Private Sub grAval_DblClick() Handles grAval.DblClick
        With grAval
            .Col = 0
            cmdTipoFichas.Enabled = False

            If Trim(.Text) = "" Then Exit Sub

            sEdicao = grAval.Text
            If CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) = False Then Exit Sub
            .Col = 0
            .ColSel = .Cols - 1

            sEdicao = grAval.Text
            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crEdita)
        End With
    End Sub

    Private Sub txEdicao_Change() Handles txEdicao.Change
        Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txGrupoTendencias_Change() Handles txGrupoTendencias.Change
        Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txNome_Change() Handles txNome.Change
        Me.CRTBAR1.CR_SetBarra("2221100")
    End Sub

    Private Sub txPesoTotal_Change() Handles txPesoTotal.Change
        ' `fLoad` is True during `Form_Load` and during the field loading in EDITA, so only user
        ' typing marks the weight as changed.
        If fLoad = False Then
            Me.CRTBAR1.CR_SetBarra("2221100")
            mAlterouPeso = True
        End If
    End Sub

    Private Sub f77CadFichaParametro_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The count comes from the last `sCarregaGrid` call, so it reflects the editions as saved
        ' or deleted through this form.
        If mNroEdicaoAtivas > 1 Then
            MessageBox.Show("Somente uma Edição pode estar ativa! Finalize as demais edições para prosseguir.", "Crítica", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub SSTab1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        ' Returning to the list tab has the same effect as pressing Cancel.
        If SSTab1.SelectedIndex = 0 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
        End If
    End Sub

    Private Sub f77CadFichaParametro_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

    End Sub
End Class
