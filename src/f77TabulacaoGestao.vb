' Selects a collaborator and an edition year, finds or picks an evaluator, and opens one of three
' detail sheets that all share the single o77FichaGestao object. The CRMATR1 selector drives the
' flow: its Resposta event clears the shared object, looks up the collaborator's supervisor
' evaluator, then fills the object from the selector and the evaluator fields. An evaluator can
' also arrive through the Selecao event of f77CadAvaliador. The three cmdCorpo buttons are enabled
' only when both a collaborator and an evaluator code are known, and cmdCorpo_Click checks the
' edition and lCodPessoa again before handing the shared object to a sheet form.
Imports VBLibrary

Partial Class f77TabulacaoGestao
    Private WithEvents fCadAvaliador As f77CadAvaliador
    Dim WithEvents fTabulacaoGestaoMeta As f77TabulacaoGestaoMeta
    Dim WithEvents fTabulacaoGestaoCompetencia As f77TabulacaoGestaoCompetencia
    Dim WithEvents fTabulacaoGestaoPDIDet As f77TabulacaoGestaoPDIDet

    Private o77CadAvaliador As o77CadAvaliador
    Private o77Avaliador As o77Avaliador
    ''' <summary>
    ''' The same instance is assigned to each sheet form's FichaGestao property, so whatever a sheet
    ''' changes is seen here and by the other sheets opened later.
    ''' </summary>
    Private o77FichaGestao As New o77FichaGestao

    ''' <summary>
    ''' Zero means no collaborator is selected. It is set only at the end of a successful Resposta,
    ''' and fCadAvaliador_Selecao reads it to decide whether to enable the buttons.
    ''' </summary>
    Dim lCodPessoa As Integer

    ''' <summary>
    ''' Set while sLimpaTela resets the screen so that txtEdicao_Change ignores any change events
    ''' raised meanwhile.
    ''' </summary>
    Dim fLoading As Boolean
    Dim fInclusao As Boolean
    Dim fModoExibe As Boolean

    Public cmdCorpo As VB6ControlArray(Of VB6CommandButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdCorpo = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdCorpo_002, cmdCorpo_000, cmdCorpo_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub chkSupervisor_Click() Handles chkSupervisor.Click

        ' When checked, the supervisor supplies the evaluator, so the manual evaluator frame is
        ' locked. When unchecked, the evaluator is cleared on screen and in the shared object, and
        ' the sheet buttons stay disabled until a new evaluator is picked.
        If chkSupervisor.Value = VBRUN.CheckBoxConstants.vbChecked Then
            fraAvaliador.Enabled = False
        Else
            Dim I As Short
            txtCodAvaliador.Text = ""
            lblNomAvaliador.Caption = ""
            fraAvaliador.Enabled = True
            For I = 0 To cmdCorpo.Count - 1
                cmdCorpo(I).Enabled = False
            Next
            With o77FichaGestao
                .CodAvaliador = 0
                .NomAvaliador = ""
                .AvaliadorSupervisor = False
            End With
        End If

    End Sub

    Private Sub cmdCadastroAvaliador_Click() Handles cmdCadastroAvaliador.Click

        fCadAvaliador = New f77CadAvaliador
        VB6Methods.Load6(fCadAvaliador)
        fCadAvaliador.Exibe(True, 0)

    End Sub

    ''' <summary>
    ''' An empty edition is checked before the collaborator, so the user is sent back to txtEdicao
    ''' first.
    ''' </summary>
    Private Sub cmdCorpo_Click(ByRef Index As Short)

        If Trim(txtEdicao.Text) = "" Then
            VB6Methods.MsgBox6("Informe a Edição da Ficha de Gestão", MsgBoxStyle.Critical, "Crítica")
            txtEdicao.SetFocus()
            Exit Sub
        End If

        If lCodPessoa = 0 Then
            CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
            Exit Sub
        End If

        ' Index picks the sheet: 0 goals, 1 competencies, 2 development plan. The sheet is
        ' handed over before Load6, because each form's Form_Load reads it. The competencies
        ' form is the default instance, which f77TabulacaoGestaoCompCom updates.
        Select Case Index
            Case 0  ' Ficha Meta
                fTabulacaoGestaoMeta = New f77TabulacaoGestaoMeta
                fTabulacaoGestaoMeta.FichaGestao = o77FichaGestao
                VB6Methods.Load6(fTabulacaoGestaoMeta)
                fTabulacaoGestaoMeta.Exibe(False)
            Case 1  ' Ficha Competência
                fTabulacaoGestaoCompetencia = f77TabulacaoGestaoCompetencia
                fTabulacaoGestaoCompetencia.FichaGestao = o77FichaGestao
                VB6Methods.Load6(fTabulacaoGestaoCompetencia)
                fTabulacaoGestaoCompetencia.Exibe(False)
            Case 2  ' Ficha PDI
                fTabulacaoGestaoPDIDet = New f77TabulacaoGestaoPDIDet
                fTabulacaoGestaoPDIDet.FichaGestao = o77FichaGestao
                VB6Methods.Load6(fTabulacaoGestaoPDIDet)
                fTabulacaoGestaoPDIDet.Exibe(False)
        End Select

    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro

        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)

    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        Dim I As Short

        ' The buttons are disabled and the shared object is cleared first, so a failed selection
        ' leaves nothing from the previous collaborator usable.
        For I = 0 To cmdCorpo.Count - 1
            cmdCorpo(I).Enabled = False
        Next

        With o77FichaGestao
            .CodPessoa = 0
            .Edicao = txtEdicao.Text
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroFilial = 0
            .P_EmpLotac = ""
            .CodLotacao = ""
            .NroMatrExterno = 0
            .NomeExtenso = ""
        End With

        lCodPessoa = 0

        If Status Then
            chkSupervisor.Enabled = True
            ' The supervisor lookup runs before the object is filled because it sets or clears
            ' txtCodAvaliador, which is read a few lines below.
            Call sBuscaAvaliadorSupervisor(CRMATR1.CR_oCodPessoa)

            With o77FichaGestao
                .CodPessoa = CRMATR1.CR_oCodPessoa
                .Edicao = txtEdicao.Text
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .NroFilial = CRMATR1.CR_oNroFilial
                .P_EmpLotac = CR77Lib.P_EmpLotac
                .CodLotacao = CRMATR1.CR_oCodLotacao
                .NroMatrExterno = CRMATR1.CR_oMatricula
                .NomeExtenso = CRMATR1.CR_oNomePessoa
                .CodAvaliador = Val(txtCodAvaliador.Text)
                .NomAvaliador = lblNomAvaliador.Caption
                .AvaliadorSupervisor = (chkSupervisor.Value = VBRUN.CheckBoxConstants.vbChecked)

                ' For example, if no supervisor is found, chkSupervisor_Click clears
                ' txtCodAvaliador and Val("") gives 0, so the buttons stay disabled until an
                ' evaluator is chosen from the register.
                If Val(.CodAvaliador) > 0 Then
                    For I = 0 To cmdCorpo.Count - 1
                        cmdCorpo(I).Enabled = True
                    Next
                End If
            End With  'o77FichaGestao

            ' Set last, so lCodPessoa is non-zero only after the object has been filled.
            lCodPessoa = CRMATR1.CR_oCodPessoa
        Else
            chkSupervisor.Value = VBRUN.CheckBoxConstants.vbUnchecked
            chkSupervisor.Enabled = False
        End If

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Only the "SAI" key is handled. Other toolbar keys do nothing.
        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
        End Select

SaiRotina:
        Exit Sub
TrataErro:
        D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume SaiRotina

    End Sub

    Private Sub fCadAvaliador_Selecao(ByVal oAval As o77Avaliador) Handles fCadAvaliador.Selecao

        txtCodAvaliador.Text = oAval.CodAvaliador
        lblNomAvaliador.Caption = oAval.NomeAvaliador

        ' Without a collaborator, the evaluator is only shown on screen. Resposta later copies it
        ' into the object from txtCodAvaliador and lblNomAvaliador.
        If lCodPessoa > 0 Then
            Dim I As Short

            'Libera os botões
            For I = 0 To cmdCorpo.Count - 1
                cmdCorpo(I).Enabled = True
            Next

            With o77FichaGestao
                .CodAvaliador = Val(txtCodAvaliador.Text)
                .NomAvaliador = lblNomAvaliador.Caption
            End With

        End If

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 120
        Me.Left = 120

        Call sLimpaTela()

        CRTBAR1.CR_SetBarra("000000000")

        ' The current year has four digits, so the length check in txtEdicao_Change passes and the
        ' edition is stored in the shared object.
        txtEdicao.Text = Year(Today)
        lblNomAvaliador.Caption = ""

        o77CadAvaliador = New o77CadAvaliador
        With o77CadAvaliador
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With

        fCadAvaliador = New f77CadAvaliador

        With CRLibMatric.MATRIC
            .Candidato = 0
            .Cadastro = CRSelMat80.crEnumTipoCadastro.CR_TodosOsTiposCadastros
            .Pessoa = CRSelMat80.crEnumTipoPessoa.CR_ColaboradoresSiseduc
            .Situacao = CRSelMat80.crEnumUltimaSituacao.CR_SituacaoQualquerUltimaSituacao
            .PermiteSelecao = True
        End With

        ' Starts the selector on CRMATR1 using the filter settings assigned just above.
        CRLibMatric.CR_fStartMATRIC(CRMATR1)

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' UnloadMode 1 (vbFormCode in VB6) sends unloads requested from code through the toolbar
        ' exit button.
        If UnloadMode = 1 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.T_SAI)
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        CR77Lib.CR_s77SetLeftPos(Me, 1)

        o77FichaGestao = Nothing

    End Sub

    Private Sub txtEdicao_Change() Handles txtEdicao.Change
        If Not fLoading Then
            ' Any length other than four, such as "202" while typing, resets the selector and
            ' drops the current collaborator. Exactly four characters, digits or not, becomes the
            ' edition.
            If VB6Methods.Len6(txtEdicao.Text) <> 4 Then
                CRMATR1.CR_Reset()
            Else
                o77FichaGestao.Edicao = txtEdicao.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' ModoSelecao controls whether the toolbar allows selection and is stored in fModoExibe. The
    ''' form is shown with style 0, which is modeless.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("002220000")

        fModoExibe = ModoSelecao

        Show(0, Nothing)

    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)

        CRTBAR1.CR_MostraTitulo(Mostra)

    End Sub

    ''' <summary>
    ''' Looks up the supervisor evaluator for the collaborator and either fills the evaluator fields
    ''' and ticks the box, or unticks and locks the box.
    ''' </summary>
    Private Sub sBuscaAvaliadorSupervisor(ByVal pCodPessoa As Integer)

        If pCodPessoa > 0 Then
            With o77CadAvaliador
                o77Avaliador = .BuscaAvaliadorSupervisorDoColaborador(pCodPessoa)

                If o77Avaliador Is Nothing Then
                    chkSupervisor.Value = VBRUN.CheckBoxConstants.vbUnchecked
                    chkSupervisor.Enabled = False
                    ' Called directly so that the unchecked branch runs: it clears the evaluator
                    ' fields, re-enables the frame and disables the buttons.
                    chkSupervisor_Click()
                Else
                    txtCodAvaliador.Text = o77Avaliador.CodAvaliador
                    lblNomAvaliador.Caption = o77Avaliador.NomeAvaliador
                    chkSupervisor.Value = VBRUN.CheckBoxConstants.vbChecked
                End If

            End With
        Else
            ' Reached when the selector returns a non-positive collaborator code.
            CR77Lib.oErr.CR_Msg(190, 16, "Crítica")
        End If

    End Sub

    Private Sub sLimpaTela()

        ' On error, control jumps to TratAr, so fLoading and the mouse pointer are restored on
        ' both paths.
        On Error GoTo TrataErro

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        fLoading = True

        CRMATR1.CR_Reset()
        cmdCorpo(0).Enabled = False
        cmdCorpo(1).Enabled = False
        cmdCorpo(2).Enabled = False
TratAr:
        fLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub
TrataErro:
        D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume TratAr

    End Sub
End Class
