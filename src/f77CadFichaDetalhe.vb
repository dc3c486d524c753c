' Form that edits one evaluation sheet detail, with a search tab of filter combos and a grid, and
' an edit tab with filial, lotação, activity group, cargo and evaluation type. Form_Load points
' every o77Cad* helper at the login's database connection, fills the combos and takes the current
' edition from cbSelEdicao. The fLoad flag stays True while lists are being filled, so the change
' handlers ignore events raised by that filling. Edits to most fields clear bApenasFinalizou.
' cmdDuplicaFicha reloads the current sheet in mode 1 so it can be saved as a copy.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77CadFichaDetalhe
    Inherits VBLibrary.VB6Form
    Private WithEvents fCadFichaDetalheColabs As f77CadFichaDetalheColabs
    Public WithEvents fCadFichaDetalheAval As f77CadFichaDetalheAval
    Private WithEvents fSelCargosElegiveis As f77SelCargosElegiveis
    Private WithEvents fCadItemCompet As f77CadItemCompet

    Private sEdicao As String
    Private fModo As Short
    Private oFD As o77ParamDet
    Private oFP As o77Param
    Private oCadFD As o77CadParamDet
    Private oCadFP As o77CadParam
    Private oCadSP As o77CadSubParam
    Private oSP As o77SubParam
    Private oCadFDAval As o77CadParamDetTpAval
    Private oCadFichaTab As o77CadFichaTab
    Private mNode As VBLibrary.VB6Node
    Private mNodes As Collection
    Private mNodeCompetAnterior As String
    Private mNodeCompet As String
    Private mNodeCompetProximo As String
    ''' <summary>
    ''' Edition code shared by every BuscaFicha and CarregaFichas call; Form_Load fills it from the
    ''' selected edition text.
    ''' </summary>
    Private mEdicao As String
    Private mTipoPeso As Short
    Private mCodPessoas As Collection
    Private mCodCargos As Collection
    Private mAvaliadores As Microsoft.VisualBasic.Collection
    Private mAbortado As Boolean
    Private mAbrangencia As Short
    Private mTipoAvaliacao As Short
    Private mTipoAvaliador As Short
    Private mUsaAvalExtra As Short
    Private mFDAval As o77ParamDetTpAval
    Private oICompet As o77ItemCompet
    Private sNomeItemCompet As String
    ''' <summary>
    ''' True while code fills controls; each Change handler checks it so programmatic filling does
    ''' not count as a user edit.
    ''' </summary>
    Private fLoad As Boolean
    Private oCadCompet As o77CadCompet
    Private oCompet As o77Compet
    Private oCadItemCompet As o77CadItemCompet
    Private bApenasFinalizou As Boolean

    ''' <summary>
    ''' True only during cmdDuplicaFicha_Click, which lets cbSelFiltro2_Change reload the grid
    ''' without requiring an evaluation type.
    ''' </summary>
    Private mDuplicaFicha As Boolean

    ''' <summary>
    ''' Text of cbCargo when it gained focus, compared on LostFocus.
    ''' </summary>
    Private mTmpCbCargo As String

    Private mType_Avaliadores As Type_Avaliadores

    Private mNodeTextAux As String
    Private mNodesExcluir As Collection
    Private mLinhaSelGrid As Short

    Private components As System.ComponentModel.IContainer
    Public Label14 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    Private Sub cbCargo_Change() Handles cbCargo.SelectedIndexChanged

        If Not fLoad Then

            bApenasFinalizou = False
            Me.lstCargosSelecionados.Clear()

            If cbCargo.Text = "TODOS" Then
                Me.lstCargosSelecionados.Enabled = True
                Me.cmdSelCargos.Enabled = True
            Else
                Me.lstCargosSelecionados.AddItem(cbCargo.Text)
                Me.cmdSelCargos.Enabled = False
                Me.lstCargosSelecionados.Enabled = False
            End If

        End If

    End Sub

    Private Sub cbCargo_GotFocus() Handles cbCargo.GotFocus

        mTmpCbCargo = cbCargo.Text

    End Sub

    ''' <summary>
    ''' Reruns the change logic when the text differs from its value at focus time, which covers a
    ''' text change that did not raise SelectedIndexChanged.
    ''' </summary>
    Private Sub cbCargo_LostFocus() Handles cbCargo.LostFocus

        If mTmpCbCargo <> cbCargo.Text Then
            cbCargo_Change()
        End If

    End Sub

    Private Sub cbFilial_Change() Handles cbFilial.SelectedIndexChanged

        If Not fLoad Then
            bApenasFinalizou = False
        End If

    End Sub

    Private Sub cbGrupoAtividades_Change() Handles cbGrupoAtividades.SelectedIndexChanged

        If Not fLoad Then
            bApenasFinalizou = False
        End If

    End Sub

    Private Sub cbLotacao_Change() Handles cbLotacao.SelectedIndexChanged

        If Not fLoad Then
            bApenasFinalizou = False
        End If

    End Sub

    Private Sub cbSelFilial_Change() Handles cbSelFilial.SelectedIndexChanged

        If Not fLoad Then
            Call sCarregaGrid()
            bApenasFinalizou = False
        End If

    End Sub

    Private Sub cbSelFiltro2_Change() Handles cbSelFiltro2.SelectedIndexChanged

        If Not fLoad Then
            If Not mDuplicaFicha And cbSelTipoAvaliacao.ListIndex = 0 Then
                VBLibrary.VB6Methods.MsgBox6("Selecione um tipo de avaliação para listar demais filtros disponíveis!", MsgBoxStyle.Critical, "Aviso")
                Exit Sub
            End If

            Call sCarregaGrid()
            bApenasFinalizou = False
        End If

    End Sub

    Private Sub cbSelTipoAvaliacao_Change() Handles cbSelTipoAvaliacao.SelectedIndexChanged

        Dim sCodigo As String = ""


        If cbSelTipoAvaliacao.ListIndex > 0 Then
            ' Takes the trimmed text before the first hyphen, so "12 - Desempenho" gives "12".
            ' This relies on every entry after index 0 containing a hyphen.
            sCodigo = Trim(Strings.Left(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), InStr(cbSelTipoAvaliacao.List(cbSelTipoAvaliacao.ListIndex), "-") - 1))
        Else
            sCodigo = ""
        End If

        sCodigo = CR77Lib.IsDBNullToDouble(sCodigo)

        If Not fLoad Then

            ' A positive mTipoAvaliacao takes precedence over the code chosen in the combo.
            If mTipoAvaliacao > 0 Then
                oSP = oCadSP.BuscaFicha(CR77LibLogin.HSIS.CodEmpresa, mEdicao, mTipoAvaliacao)
            Else
                oSP = oCadSP.BuscaFicha(CR77LibLogin.HSIS.CodEmpresa, mEdicao, sCodigo)
            End If

            cbSelFiltro2.Clear()
            cbSelFiltro2.AddItem("TODOS", -1)
            If mTipoAvaliacao > 0 Or cbSelTipoAvaliacao.ListIndex > 0 Then

                Select Case oFP.Abrangencia
                    Case 3
                        sCarregaLotacoes(cbSelFiltro2)
                    Case 4, 5
                        sCarregaGrupoAtividades(cbSelFiltro2)
                    Case 6, 7
                        sCarregaCargos(cbSelFiltro2, VBLibrary.VB6SpecialMethods.ByVal6(Of Short)(oSP.TipoFicha))
                        sCarregaCargos(cbCargo, VBLibrary.VB6SpecialMethods.ByVal6(Of Short)(oSP.TipoFicha))
                End Select
            End If

            cbSelFiltro2.ListIndex = 0
            Call sCarregaGrid()
            bApenasFinalizou = False

            ' The toolbar state is changed only once a real evaluation type is selected.
            If cbSelTipoAvaliacao.ListIndex > 0 Then
                CRTBAR1.CR_SetBarra("1222201")
            End If

        End If

    End Sub

    Private Sub cbTipoAvaliacao_Change() Handles cbTipoAvaliacao.SelectedIndexChanged

        If Not fLoad Then
            bApenasFinalizou = False
        End If

    End Sub

    Private Sub chkFinalizada_Click() Handles chkFinalizada.Click
        If Not fLoad Then
            ' Marking the sheet finalized switches the toolbar to the same state used after
            ' duplication.
            CRTBAR1.CR_SetBarra("2221101")
        End If
    End Sub

    Private Sub cmdDuplicaFicha_Click() Handles cmdDuplicaFicha.Click
        Dim oTmpFD As o77ParamDet

        Me.SSTab1.Tab = 1
        Me.SSTab1.TabEnabled(1) = True
        oTmpFD = New o77ParamDet

        fraFiltro.Enabled = True
        mDuplicaFicha = True

        ' The current sheet is held in oTmpFD while sLimpaCampos and SetaStatusBar run, and is
        ' then restored so its ChvIdentificacao is still available.
        oTmpFD = oFD

        Call sLimpaCampos()
        Call SetaStatusBar(True)

        oFD = oTmpFD

        bApenasFinalizou = False

        fModo = 1

        ' Reloads the sheet from the database by its identification key and uses the first match
        ' of the 1-based Fichas collection, so at least one match is expected.
        oCadFD.CarregaFichas(mEdicao, CR77LibLogin.HSIS.CodEmpresa, oFD.ChvIdentificacao, False)
        oFD = oCadFD.Fichas.Item(1)

        ' The loaded copy is stamped with the logged-in company before its fields are shown.
        oFD.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        Call sCarregaFichaDet(oFD)

        fModo = 1

        mDuplicaFicha = False

        CRTBAR1.CR_SetBarra("2221101")

    End Sub

    Private Sub cmdSelCargos_Click() Handles cmdSelCargos.Click

        Dim i As Short
        Dim sCodigo As String

        fSelCargosElegiveis = New f77SelCargosElegiveis

        ' Same hyphen parsing as the type filter, but on the edit-tab combo, which needs a
        ' selected entry containing a hyphen.
        sCodigo = Trim(Strings.Left(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), InStr(cbTipoAvaliacao.List(cbTipoAvaliacao.ListIndex), "-") - 1))

        fSelCargosElegiveis.CR_CM = sCodigo

        For i = 0 To Me.lstCargosSelecionados.ListCount - 1
            ' Passes the first eight characters of each listed cargo, right-trimmed, as its code,
            ' so "ABC     Analista" sends "ABC".
            fSelCargosElegiveis.Colecao.Add(Strings.RTrim(Strings.Left(Me.lstCargosSelecionados.List(i), 8)))
        Next i

        fSelCargosElegiveis.Exibe(True)

    End Sub

    ''' <summary>
    ''' Event handlers fire while the combos are being loaded, so fLoad is set before any list is
    ''' filled and cleared only at the end.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        Dim oColAnexos As New Collection

        Me.Top = 15
        Me.Left = 15


        mDuplicaFicha = False
        fLoad = True

        ' Every data helper gets the same connection and class from the login session before the
        ' loaders below query through it.
        With oCadFD
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oCadFP
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oCadSP
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oCadFDAval
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oCadFichaTab
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oCadCompet
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With oCadItemCompet
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        mAbrangencia = 0

        Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 0)
        ' The last argument differs between the edit combo (0) and the search combo (1).
        Call CR77Lib.oModObj.CR_sCarregaFiliais(cbSelFilial, 1)
        Call sCarregaLotacoes(cbLotacao)
        Call sCarregaGrupoAtividades(cbGrupoAtividades)
        Call sCarregaAplicacaoFicha()

        mNodes = New Collection

        Call InicializaTW()

        sCarregaCBEdicoes(cbSelEdicao)

        If cbSelEdicao.ListIndex > -1 Then
            mEdicao = Trim(cbSelEdicao.List(cbSelEdicao.ListIndex))
            ' Cuts any parenthesised suffix from the edition text, so "ED1 (aberta)" becomes
            ' "ED1".
            If InStr(mEdicao, "(") <> 0 Then
                mEdicao = Trim(Strings.Left(mEdicao, InStr(mEdicao, "(") - 1))
            End If
        End If

        fLoad = True

        SSTab1.Tab = 0
        ' The edit tab stays disabled until a sheet is opened or duplicated.
        SSTab1.TabEnabled(1) = False

        fLoad = False

    End Sub

End Class
