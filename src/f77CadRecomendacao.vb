''' <summary>
''' Edits the recommendation text of one tendency for a chosen period, storing it through oCadRec as
''' six 250-character parts of a single text box. A caller sets CodTendencia and NomeTendencia, then
''' calls Exibe, which shows the form with the editing frame disabled and clicks the select or
''' insert toolbar button depending on the period passed. Toolbar clicks drive the work: EDITA loads
''' the stored text through sCarregaObjeto, INCLUI clears it, SALVA writes, audits and reopens
''' f77CadTendencia, and CANCELA resets. The shared fLoading flag keeps programmatic changes to the
''' text or period options from switching the toolbar into its changed pattern.
''' </summary>
Friend Class f77CadRecomendacao
    Inherits VBLibrary.VB6Form

    'UPGRADE_NOTE: Inserir código definido pelo usuário no construtor define @
    'caso seja acessada uma sub-rotina no construtor.
    'Através da opção "Upgrade" | "Configurações", é possível eliminar estes comentários do Upgrade.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub
    ''' <summary>
    ''' Raised by the SELECT button with the current oRec just before the form unloads.
    ''' </summary>
    Event Selecao(ByVal oRec As o77Recomendacao)
    ''' <summary>
    ''' Raised from QueryUnload with True each time the form is about to close.
    ''' </summary>
    Event Fechou(ByVal eModo As Boolean)
    Private oCadRec As New o77CadRecomendacao
    Private oRec As New o77Recomendacao
    Private sUsrPrivInd As String = ""
    Private fLoading As Boolean
    Private fInclusao As Boolean
    Private fModoExibe As Boolean
    ''' <summary>
    ''' Period names filled in Form_Load at indexes 0 to 2; GetPeriodo compares names against them
    ''' case-insensitively.
    ''' </summary>
    Private vPeriodo(4) As String
    Private mCodTendencia As Short
    Private mNomeTendencia As String = ""
    ''' <summary>
    ''' Index of the period option to check; set by Exibe, forced to 2 by INCLUI, and reapplied by
    ''' EDITA and CANCELA.
    ''' </summary>
    Private iPeriodo As Short

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error, such as CShort failing on a non-numeric code, goes to TrataErro, which shows
        ' the message and resumes at TrataSaida to restore the mouse pointer.
        On Error GoTo TrataErro
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SELECT"
                RaiseEvent Selecao(Me.oRec)
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "EDITA"
                ' Edit, insert and save each check the editing privilege for the key set in
                ' Form_Load and do nothing when it is refused.
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEditar, 0) Then Exit Sub
                fInclusao = False
                sSetFrame(True)
                frEdicao.Enabled = True
                frEdicao.Caption = "<Edição>"
                ' The option must be checked before sCarregaObjeto, because that routine asks
                ' GetPeriodo which period to load.
                optPeriodo(iPeriodo).Value = True
                sCarregaObjeto()
                ' EDITA and INCLUI set the same toolbar pattern; CANCELA and Exibe share another.
                CRTBAR1.CR_SetBarra("0002100")
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEditar, 0) Then Exit Sub
                sLimpaTela()
                fInclusao = True
                frEdicao.Enabled = True
                frEdicao.Caption = "<Inclusão>"
                sSetFrame(True)
                frProcesso.Enabled = True
                ' New records start on period index 2.
                iPeriodo = 2
                optPeriodo(iPeriodo).Value = True
                CRTBAR1.CR_SetBarra("0002100")
                txDescricao.SetFocus()
            Case "SALVA"
                If Not CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.PrivEditar, 0) Then Exit Sub
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oRec
                    ' The text is cut into six 250-character slices; Mid$ returns an empty string
                    ' past the end, so a 600-character text fills Descricao01 (1-250), Descricao02
                    ' (251-500) and Descricao03 (501-600) and leaves the other three empty, while
                    ' characters after 1500 are not stored.
                    .CodTendencia = CShort(txCodTendencia.Text)
                    .Periodo = GetPeriodo()
                    .Descricao01 = Mid$(txDescricao.Text, 1, 250)
                    .Descricao02 = Mid$(txDescricao.Text, 251, 250)
                    .Descricao03 = Mid$(txDescricao.Text, 501, 250)
                    .Descricao04 = Mid$(txDescricao.Text, 751, 250)
                    .Descricao05 = Mid$(txDescricao.Text, 1001, 250)
                    .Descricao06 = Mid$(txDescricao.Text, 1251, 250)
                End With
                ' fInclusao, set by INCLUI and cleared by EDITA and CANCELA, decides between
                ' insert and update.
                If fInclusao Then
                    oCadRec.Inclui(oRec)
                Else
                    oCadRec.Edita(oRec)
                End If
                ' Writes an audit entry such as "Tend/Recomendação/Inclui/Periodo: 2".
                oAudit.CR_Registra("Tend/Recomendação/" & If(fInclusao, "Inclui/", "Edita/") & "Periodo: " & CStr(GetPeriodo()))
                ' A new instance is loaded and shown on the same code; My.Forms takes no new instance.
                Dim fTend As New f77CadTendencia
                VBLibrary.VB6Methods.Load6(fTend)
                fTend.Exibe(False, CShort(txCodTendencia.Text))
                ' Clicking refresh in code runs the toolbar's refresh handling after the save.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbRefresh)
            Case "CANCELA"
                frEdicao.Enabled = True
                frEdicao.Caption = "<...>"
                frProcesso.Enabled = False
                ' Restores the period option from iPeriodo, dropping any unsaved choice.
                optPeriodo(iPeriodo).Value = True
                fInclusao = False
                CRTBAR1.CR_SetBarra("0002200")
        End Select
TrataSaida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume TrataSaida
    End Sub
    Private Sub sSetFrame(ByVal pHabilita As Boolean)
        Dim iIndice As Short
        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' fLoading guards the Change and Click handlers while controls are toggled.
        fLoading = True
        ' Only the first three period options, 0 to 2, are toggled.
        For iIndice = 0 To 2
            optPeriodo(iIndice).Enabled = pHabilita
        Next
        lblRecomendacao.Enabled = pHabilita
        txDescricao.Enabled = pHabilita
        frEdicao.Enabled = pHabilita
TrataSaida:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        J_sExibeMsg(Err, "Limpeza da Tela")
        Resume TrataSaida
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        CR_s77SetLeftPos(Me, 0)

        ' Privilege key consulted by every CR_f76ChecaUsrPriv call in the toolbar handler.
        sUsrPrivInd = D_DES.D_Priv.TENDENCIA

        vPeriodo(0) = "Experiência"
        vPeriodo(1) = "Semestral"
        vPeriodo(2) = "Anual"
        ' The data object and the audit object both receive the database class and connection
        ' here, before any load or save can use them.
        With oCadRec
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With
        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        RaiseEvent Fechou(True)
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors during cleanup are ignored so unloading runs to the end.
        On Error Resume Next
        CR_s77SetLeftPos(Me, 1)
        oCadRec = Nothing
        oRec = Nothing
    End Sub

    Private Sub optPeriodo_Click(ByRef Index As Short)
        If Not fLoading Then
            ' A user change to the period or the text switches the toolbar to its changed pattern,
            ' but only outside a programmatic update.
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change
        If Not fLoading Then
            CRTBAR1.CR_SetBarra("0001100")
        End If
    End Sub
    ''' <summary>
    ''' Must be set before Exibe, which copies it into txCodTendencia; NomeTendencia likewise feeds
    ''' lblTendencia.
    ''' </summary>
    Public WriteOnly Property CodTendencia() As Short
        Set(ByVal Value As Short)
            mCodTendencia = Value
        End Set
    End Property

    Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pPeriodo As Short)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = False

        CRTBAR1.CR_SetBarra("0002200")
        fModoExibe = ModoSelecao
        txCodTendencia.Text = CStr(mCodTendencia)
        lblTendencia.Caption = mNomeTendencia
        iPeriodo = pPeriodo
        'Desabilita Frame
        sSetFrame(False)
        Me.Show(0)
        ' Periods 0 to 3 click the select button; any other value, such as -1, clicks insert.
        If pPeriodo >= 0 And pPeriodo <= 3 Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSelect)
        Else
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbInsert)
        End If
    End Sub
    ''' <summary>
    ''' Without a name, returns the index of the first checked option among 0 to 2, or 3 if none is
    ''' checked. With a name, matches it case-insensitively against vPeriodo: "anual" becomes
    ''' "ANUAL" and returns 2, and an unmatched name returns 3.
    ''' </summary>
    Private Function GetPeriodo(Optional ByVal pNome As String = "") As Short
        Dim sNome As String = ""
        If VBLibrary.VB6VariantMethods.IsMissing6(pNome) Then
            sNome = ""
        Else
            sNome = UCase$(pNome)
        End If
        If sNome = "" Then
            If optPeriodo(0).Value Then
                GetPeriodo = 0
            ElseIf (optPeriodo(1).Value) Then
                GetPeriodo = 1
            ElseIf (optPeriodo(2).Value) Then
                GetPeriodo = 2
            Else
                GetPeriodo = 3
            End If
        Else
            If sNome = UCase$(vPeriodo(0)) Then
                GetPeriodo = 0
            ElseIf sNome = UCase$(vPeriodo(1)) Then
                GetPeriodo = 1
            ElseIf sNome = UCase$(vPeriodo(2)) Then
                GetPeriodo = 2
            Else
                GetPeriodo = 3
            End If
        End If
    End Function
    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub
    Public WriteOnly Property NomeTendencia() As String
        Set(ByVal Value As String)
            mNomeTendencia = Value
        End Set
    End Property

    Private Sub sCarregaObjeto()
        On Error GoTo TrataErro
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' fLoading keeps the text assignment below from firing the toolbar change.
        fLoading = True
        With oCadRec
            ' Loads the records for the tendency code and the currently checked period.
            .Carrega(CShort(txCodTendencia.Text), GetPeriodo())
            If Not .Recomendacoes Is Nothing Then
                ' Takes item 1 through oCadRec's default indexer and joins its six parts back into
                ' one text, the reverse of the split in SALVA.
                oRec = oCadRec(1)
                With oRec
                    txDescricao.Text = .Descricao01 & .Descricao02 & _
                                       .Descricao03 & .Descricao04 & _
                                       .Descricao05 & .Descricao06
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
        fLoading = True
        ' Clears the text under fLoading so the Change handler leaves the toolbar as it is.
        txDescricao.Text = ""
TrataSaida:
        fLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        J_sExibeMsg(Err, "sLimpaTela")
        Resume TrataSaida
    End Sub
End Class
