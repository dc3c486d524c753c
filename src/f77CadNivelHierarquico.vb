''' <summary>
''' Register of the hierarchy levels (AVD_NIVEL_HIERARQUICO): name, activity group and the weights
''' of the technical and evaluation averages. Opened with Exibe(True, ...) it is the level picker
''' of the evaluation forms: SELECT, or a double-click on a row, returns the level through Selecao.
''' </summary>
Partial Friend Class f77CadNivelHierarquico

    Public Event Selecao(ByVal oNvl As o77NivelHierarquico)
    Private oCadNvl As New o77CadNivelHierarquico
    Private oNvl As New o77NivelHierarquico

    Private sUsrPrivInd As String = ""
    ''' <summary>
    ''' fInclusao separates insert from edit on Save; fLoading marks fields filled by code.
    ''' </summary>
    Private fLoading, fInclusao As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Erro_CRTBAR1_Clicado

        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "SELECT"
                ' The caller receives the level loaded by the last click on the list.
                RaiseEvent Selecao(oNvl)
                Unload6(Me)
                Exit Sub
            Case "EDITA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                fInclusao = False
                SSTab1.set_TabCaption(1, "Edição")
                SSTab1.set_TabEnabled(1, True)
                SSTab1.Tab = 1
                CRTBAR1.CR_SetBarra("2112110")
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                sLimpaTela()
                fInclusao = True
                ' A new level takes the next free code; the code box is not typed in.
                txCodNivel.Text = CStr(oCadNvl.Proximo())
                CRTBAR1.CR_SetBarra("2222120")
                SSTab1.Enabled = True
                SSTab1.set_TabCaption(1, "Inclusão")
                SSTab1.set_TabEnabled(1, True)
                SSTab1.Tab = 1
                txDenominacao.SetFocus()
            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclui, 0) Then Exit Sub
                ' A level that a model evaluation sheet uses stays.
                If oModObj.CR_fNaoPodeExcluir("SELECT CodNivel FROM AVD_FICHA_HEADER WHERE CodNivel=" & CStr(Val(txCodNivel.Text)), "Ficha de Avaliação Modelo") Then Exit Sub
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
                    Exit Sub
                End If
                oNvl.CodNivel = CShort(txCodNivel.Text)
                oCadNvl.Exclui(oNvl)
                oAudit.CR_Registra("Cad.Niveis Hierarquicos/Exclui/Código: " & txCodNivel.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdita, 0) Then Exit Sub
                If Trim(txDenominacao.Text) = "" Then
                    MsgBox6("Falta denominação do Nível Hierárquico!", vbCritical, "Crítica")
                    Exit Sub
                End If
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oNvl
                    .CodNivel = CShort(txCodNivel.Text)
                    .Denominacao = txDenominacao.Text
                    ' The combo lists "code - name"; the first entry is no group.
                    .CodGrupo = Split(cbGrupo.Text, " - ")(0)
                    .PesoMediaTecnica = oLib.CR_fFormataValor(txPesoMediaTecnica.Text)
                    .PesoMediaAvaliacao = oLib.CR_fFormataValor(txPesoMediaAvaliacao.Text)
                End With
                If fInclusao Then
                    oCadNvl.Inclui(oNvl)
                Else
                    oCadNvl.Edita(oNvl)
                End If
                oAudit.CR_Registra("Cad.Niveis Hierarquicos/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & txCodNivel.Text)
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Case "CANCELA"
                sLimpaTela()
                CRTBAR1.CR_SetBarra("1222220")
                fInclusao = False
                SSTab1.Tab = 0
                SSTab1.set_TabCaption(1, "...")
                SSTab1.set_TabEnabled(1, False)
                sCarregaGrade()
        End Select

Saindo_CRTBAR1_Clicado:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_CRTBAR1_Clicado:
        D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume Saindo_CRTBAR1_Clicado
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Dim oCmd As New ADODB.Command
        Dim oRs As ADODB.Recordset

        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CR_s77SetLeftPos(Me, 0)

        SSTab1.Tab = 0
        SSTab1.set_TabCaption(1, "...")
        SSTab1.set_TabEnabled(1, False)
        sUsrPrivInd = D_DES.D_Priv.Nivel

        With oCadNvl
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With
        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With

        ' The activity groups of the company that keeps the job titles.
        oCmd.ActiveConnection = HSIS.BDConexao
        oCmd.CommandText = "SELECT CodGrupo, Denominacao FROM CES_GRUPO_ATIVIDADE WHERE CodEmpresa = ? ORDER BY CodGrupo"
        oCmd.Parameters.Append(oCmd.CreateParameter("CodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 3, P_EmpCargo))
        oRs = oCmd.Execute()
        cbGrupo.AddItem("")
        Do While Not oRs.EOF
            cbGrupo.AddItem(oRs.Fields("CodGrupo").Value & " - " & oRs.Fields("Denominacao").Value)
            oRs.MoveNext()
        Loop
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        CR_s77SetLeftPos(Me, 1)
        oCadNvl = Nothing
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        With grGrid
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Else
                txCodNivel.Text = CStr(CShort(.Text))
                sCarregaObjeto()
                CRTBAR1.CR_SetBarra("2112110")
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        grGrid_Click()
        ' Double-click returns the row through the Select button.
        If grGrid.Text <> "" Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbSeleciona)
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Leaving the edit tab discards the pending edit through Cancel.
        If PreviousTab = 1 Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
    End Sub

    Private Sub Campo_Change() Handles txDenominacao.Change, txPesoMediaTecnica.Change, txPesoMediaAvaliacao.Change, cbGrupo.Click
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("2221120")
    End Sub

    ''' <summary>
    ''' ModoSelecao shows the Select button. Every caller passes pCodigo 0: the list opens with no
    ''' level chosen.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("1222220")
        With grGrid
            .Cols = 2
            .Row = 0
            .Col = 0
            .set_ColWidth(0, 950)
            .Text = "Cód."
            .Col = 1
            .set_ColWidth(1, CInt(.Width - 1265))
            .Text = "Denominação"
        End With
        sCarregaGrade()
        Me.Show(0, Nothing)
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Private Sub sCarregaGrade()
        Dim iNumItens As Short
        Dim oItem As o77NivelHierarquico
        On Error GoTo Erro_sCarregaGrade

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        grGrid.Redraw = False
        grGrid.Rows = 1
        grGrid.Rows = grGrid.Height / 230
        oCadNvl.Carrega(0)
        For Each oItem In oCadNvl.Niveis
            iNumItens = iNumItens + 1
            If iNumItens > grGrid.Rows - 1 Then grGrid.Rows = iNumItens + 1
            grGrid.TextMatrix(iNumItens, 0) = Format6(oItem.CodNivel, "000#", 0, 0)
            grGrid.TextMatrix(iNumItens, 1) = oItem.Denominacao
        Next
        If iNumItens > 0 Then SSTab1.Enabled = True

Saindo_sCarregaGrade:
        fLoading = False
        grGrid.Redraw = True
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_sCarregaGrade:
        D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume Saindo_sCarregaGrade
    End Sub

    Private Sub sCarregaObjeto()
        Dim i As Integer
        On Error GoTo Erro_sCarregaObjeto

        fLoading = True
        oCadNvl.Carrega(CShort(txCodNivel.Text))
        If oCadNvl.Contador > 0 Then
            oNvl = oCadNvl(1)
            txDenominacao.Text = oNvl.Denominacao
            txPesoMediaTecnica.Text = CStr(oNvl.PesoMediaTecnica)
            txPesoMediaAvaliacao.Text = CStr(oNvl.PesoMediaAvaliacao)
            cbGrupo.ListIndex = 0
            For i = 1 To cbGrupo.ListCount - 1
                If Split(cbGrupo.List(i), " - ")(0) = oNvl.CodGrupo Then cbGrupo.ListIndex = i
            Next
            ' A group of another company is kept as it is.
            If cbGrupo.ListIndex = 0 And oNvl.CodGrupo <> "" Then
                cbGrupo.AddItem(oNvl.CodGrupo)
                cbGrupo.ListIndex = cbGrupo.NewIndex
            End If
        End If

Saindo_sCarregaObjeto:
        fLoading = False
        Exit Sub

Erro_sCarregaObjeto:
        D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume Saindo_sCarregaObjeto
    End Sub

    Private Sub sLimpaTela()
        fLoading = True
        txCodNivel.Text = ""
        txDenominacao.Text = ""
        txPesoMediaTecnica.Text = "0"
        txPesoMediaAvaliacao.Text = "0"
        cbGrupo.ListIndex = 0
        fLoading = False
    End Sub

End Class
