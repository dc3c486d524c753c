' Maintains trend records listed in a grid. Exibe sets up the grid and calls sCarregaGrade. A row
' click loads the chosen trend into the edit fields through sCarregaObjeto and sCarregaTexto, and
' the toolbar's Clicado handler includes, edits, deletes, saves, prints or cancels. Every loader
' sets fLoading so the Change handlers don't treat text filled in by code as user edits. Selecting
' a period heading in the recommendation text lets cmdEdita open f77CadRecomendacao, whose Fechou
' event reloads the trend.
Imports VBLibrary.VB6Methods

Partial Friend Class f77CadTendencia

  ''' <summary>
  ''' Raised only from the SELECT toolbar button, carrying oTend as last loaded by sCarregaObjeto or
  ''' sCarregaGrade, just before the form unloads.
  ''' </summary>
  Public Event Selecao(ByVal oTend As o77Tendencia)

  Private WithEvents fF77Rec As f77CadRecomendacao

  Private oCadTend As New o77CadTendencia
  Private oTend As New o77Tendencia
  Private oCadRec As New o77CadRecomendacao
  Private oRec As New o77Recomendacao

  ''' <summary>
  ''' Period names indexed by the period number stored on a recommendation; only indexes 0 to 2 are
  ''' filled, and fPeriodoValido maps a name back to its index.
  ''' </summary>
  Private vPeriodo(4) As String

  ''' <summary>
  ''' Set while the form fills controls itself so the Change handlers leave the toolbar alone; each
  ''' loader clears it in TrataSaida, also after an error.
  ''' </summary>
  Dim fLoading As Boolean
  ''' <summary>
  ''' Decides in SALVA whether oCadTend.Inclui or Edita runs; INCLUI sets it, EDITA and CANCELA
  ''' clear it.
  ''' </summary>
  Dim fInclusao As Boolean
  ''' <summary>
  ''' Both come from Exibe: when fModoExibe is set and iCodigo is above 0, sCarregaGrade preselects
  ''' the row with that code once and then clears fModoExibe.
  ''' </summary>
  Dim fModoExibe As Boolean
  Dim iCodigo As Short
  ''' <summary>
  ''' Period index chosen in txRecomendacao, -1 when the selected text is not a heading; handed to
  ''' the recommendation form by cmdEdita.
  ''' </summary>
  Dim iPeriodo As Short
  Private sUsrPrivInd As String = ""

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

  ''' <summary>
  ''' Opens a fresh recommendation form for the current trend and the period picked in
  ''' txRecomendacao, which is -1 when no heading was selected; its Fechou event is handled by
  ''' fF77Rec_Fechou.
  ''' </summary>
  Private Sub cmdEdita_Click() Handles cmdEdita.Click

    If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdicao, 0) Then
      CRTBAR1.CR_SetBarra("2222222")
      fF77Rec = New f77CadRecomendacao
      Load6(fF77Rec)
      fF77Rec.CodTendencia = txCodTendencia.Text
      fF77Rec.NomeTendencia = txDenominacao.Text
      fF77Rec.Exibe(False, iPeriodo)
    End If
  End Sub
  ''' <summary>
  ''' Dispatches on the button key. Branches that fail the privilege check leave through Exit Sub;
  ''' the others fall through to TrataSaida, which restores the pointer SALVA may have set to
  ''' hourglass.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

    On Error GoTo TrataErro


    Select Case button.Key
      Case "SAI"
        Unload6(Me)
        Exit Sub

      Case "SELECT"
        RaiseEvent Selecao(oTend)
        Unload6(Me)
        Exit Sub

      Case "EDITA"
        If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdicao, 0) Then
          ' Edit mode only unlocks tab 1; the fields already hold the trend loaded by the grid
          ' click.
          fInclusao = False
          SSTab1.Tab = 1
          SSTab1.TabCaption(1) = "Edição"
          SSTab1.TabEnabled(1) = True
          CRTBAR1.CR_SetBarra("2112111")
        Else
          Exit Sub
        End If

      Case "INCLUI"
        If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdicao, 0) Then
          sLimpaTela()
          fInclusao = True
          ' The new record's code is taken from oCadTend.Proximo before anything is saved.
          txCodTendencia.Text = CStr(oCadTend.Proximo)
          CRTBAR1.CR_SetBarra("2222121")
          SSTab1.Enabled = True
          SSTab1.Tab = 1
          SSTab1.TabEnabled(1) = True
          SSTab1.TabCaption(1) = "Inclusão"
          txQuadrante.SetFocus()
        Else
          Exit Sub
        End If

      Case "EXCLUI"
        If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then
          ' Answering No runs Cancel, which clears the screen and reloads the grid, instead of
          ' deleting.
          If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
            Exit Sub
          Else
            ' The trend's recommendations are removed before the trend itself, using Periodo -1,
            ' the same period value sCarregaTexto passes when loading them for display.
            With oRec
              .CodTendencia = txCodTendencia.Text
              .Periodo = -1
              oCadRec.Exclui(oRec)
            End With

            With oTend
              .CodTendencia = txCodTendencia.Text
              oCadTend.Exclui(oTend)
            End With

            Call oAudit.CR_Registra("Cad. Tendencias/Exclui/Código: " & txCodTendencia.Text)
            ' Cancel afterwards clears the fields and reloads the grid so the deleted row
            ' disappears.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
          End If
        Else
          Exit Sub
        End If

      Case "SALVA"
        If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivEdicao, 0) Then
          If Trim(txDenominacao.Text) = "" Then
            MsgBox6("Falta denominação da Tendência!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "Crítica")
            Exit Sub
          End If


          ' Blank or non-numeric quadrant and grade fields are saved as 0 rather than rejected;
          ' only a maximum grade above 100 stops the save.
          If Not IsNumeric6(txQuadrante.Text) Then
            txQuadrante.Text = 0
          End If

          If Not IsNumeric6(txNotaMin.Text) Then
            txNotaMin.Text = 0
          End If

          If Not IsNumeric6(txNotaMax.Text) Then
            txNotaMax.Text = 0
          End If
          If CDbl(txNotaMax.Text) > 100 Then
            MsgBox6("A nota não pode ser superior a 100", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "Crítica")
            txNotaMax.SetFocus()
            Exit Sub
          End If

          MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
          With oTend
            .CodTendencia = txCodTendencia.Text
            .Denominacao = txDenominacao.Text
            ' The description is split into six 250-character parts, so at most 1500 characters
            ' are kept; a 600-character text gives Descricao01 chars 1-250, Descricao02 251-500,
            ' Descricao03 501-600 and empty parts after that. sCarregaObjeto joins them back.
            .Descricao01 = Mid(txDescricao.Text, 1, 250)
            .Descricao02 = Mid(txDescricao.Text, 251, 250)
            .Descricao03 = Mid(txDescricao.Text, 501, 250)
            .Descricao04 = Mid(txDescricao.Text, 751, 250)
            .Descricao05 = Mid(txDescricao.Text, 1001, 250)
            .Descricao06 = Mid(txDescricao.Text, 1251, 250)
            .Quadrante = CShort(txQuadrante.Text)
            .NotaMinima = CDbl(txNotaMin.Text)
            .NotaMaxima = CDbl(txNotaMax.Text)
            If fInclusao Then
              oCadTend.Inclui(oTend)
            Else
              oCadTend.Edita(oTend)
            End If
          End With
          ' The audit entry records Inclui or Edita according to fInclusao.
          Call oAudit.CR_Registra("Cad. Tendencias/" & If(fInclusao, "Inclui/", "Edita/") & "Código: " & txCodTendencia.Text)
          CRTBAR1.CR_SetBarra("2112111")
        Else
          Exit Sub
        End If

      Case "CANCELA"
        ' Resets the form to list state: tab 0 shown, tab 1 disabled, recommendation form unloaded
        ' and grid reloaded.
        sLimpaTela()
        txCodTendencia.Text = ""
        txDenominacao.Text = ""
        txDescricao.Text = ""
        CRTBAR1.CR_SetBarra("1222221")

        SSTab1.Tab = 0

        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        fInclusao = False
        Unload6(My.Forms.f77CadRecomendacao)
        sCarregaGrade()

      Case "IMPRIME"
        If CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivRelatorio, 0) Then

          Dim oRPT As New CRRelMgr80.CRGerenciadorRelatorios
          Dim CodErr As Short
          Call CR_s77SetRPreviewDim(oRPT, "Cadastro de Tendências")
          Call oRPT.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
          ' Single quotes in the company name are doubled so the name stays inside the quoted
          ' formula literal.
          Call oRPT.SetFormula("NomEmpr = '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
          Call oRPT.SetFormula("CodEmp = '" & HSIS.CodEmpresa & "'", 1)
          oRPT.ReportFileName = CR_f76MontaNomeExterno("adcTendencias_o.rpt", True, 0)
          ' With no current trend the selection formula is empty and the report isn't filtered;
          ' otherwise Val turns the code text into a number, e.g. "12" into 12.
          If txCodTendencia.Text <> "" Then
            oRPT.SelectionFormula = "{AVD_TENDENCIA.CodTendencia} = " & CStr(Val(txCodTendencia.Text))
          Else
            oRPT.SelectionFormula = ""
          End If

          ' When Action returns False, the report manager's own error code and message are shown.
          If Not oRPT.Action(1) Then
            CodErr = oErr.CR_ExibeErros(oRPT.CodErro, oRPT.MsgErro, 16, "Impressão", 0)
          End If
          DoEvents6()
        Else
          Exit Sub
        End If
    End Select
' Shared exit for normal flow and for errors resumed from TrataErro.
TrataSaida:
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub
TrataErro:
  J_sExibeMsg(Err, "CRTBAR1_Clicado")
  Resume TrataSaida
  End Sub
  ''' <summary>
  ''' Creates fF77Rec up front so Form_Unload has an instance to unload, and binds both data objects
  ''' and oAudit to the session's database class and connection before any load.
  ''' </summary>
  Private Sub Form_Load() Handles MyBase.Load

    Call setaHelpContextID(Me)
    fF77Rec = New f77CadRecomendacao

    Icon = FMDI.Icon

    Call CR_s77SetLeftPos(Me, 0)

    SSTab1.Tab = 0
    SSTab1.TabCaption(1) = "..."
    SSTab1.TabEnabled(1) = False
    sUsrPrivInd = D_DES.D_Priv.TENDENCIA

    vPeriodo(0) = "Experiência"
    vPeriodo(1) = "Semestral"
    vPeriodo(2) = "Anual"

    With oCadTend
      .BDClasse = HSIS.BDClasse
      .BDConexao = HSIS.BDConexao
    End With

    With oCadRec
      .BDClasse = HSIS.BDClasse
      .BDConexao = HSIS.BDConexao
    End With

    With oAudit
      .CR_iClasseBD = HSIS.BDClasse
      .CR_iConexao = HSIS.BDConexao
    End With
  End Sub
  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    ' Resume Next lets each cleanup step run even if an earlier one fails.
    On Error Resume Next
    Call CR_s77SetLeftPos(Me, 1)
    Unload6(fF77Rec)
    oCadTend = Nothing
    oTend = Nothing
    oCadRec = Nothing
    oRec = Nothing
  End Sub

  ''' <summary>
  ''' Column 0 holds the zero-padded code, and CShort turns "0007" back into 7. An empty cell, such
  ''' as a blank pre-sized row, runs Cancel instead.
  ''' </summary>
  Private Sub grGrid_Click() Handles grGrid.Click

    With grGrid

      .Col = 0
      If .Text = "" Then
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
      Else
        txCodTendencia.Text = CShort(.Text)

        sCarregaObjeto()
        CRTBAR1.CR_SetBarra("2112111")

        ' Extends the selection across all columns so the whole row is highlighted.
        .ColSel = .Cols - 1

      End If
    End With
  End Sub
  Private Sub grGrid_DblClick() Handles grGrid.DblClick
    With grGrid
      .Col = 0
      If .Text = "" Then
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
      Else
        txCodTendencia.Text = CShort(.Text)
        sCarregaObjeto()
        ' Unlike a single click, a double click also presses the toolbar's information button.
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInformacao)

        .ColSel = .Cols - 1
      End If
    End With
  End Sub
  ''' <summary>
  ''' The recommendation form closed: reload the trend so txRecomendacao shows its current
  ''' recommendations.
  ''' </summary>
  Private Sub fF77Rec_Fechou(ByVal eModo As Boolean) Handles fF77Rec.Fechou
    sCarregaObjeto()
    CRTBAR1.CR_SetBarra("1222222")
  End Sub

  Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

    ' Leaving tab 1 runs Cancel, discarding unsaved edits.
    If PreviousTab = 1 Then
      CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
    End If
  End Sub
  ''' <summary>
  ''' Any user edit in the fields switches the toolbar to the state set here; fLoading prevents this
  ''' during loads. The other Change handlers below do the same.
  ''' </summary>
  Private Sub txDenominacao_Change() Handles txDenominacao.Change
    If Not fLoading Then
      CRTBAR1.CR_SetBarra("2221121")
    End If
  End Sub
  Private Sub txDescricao_Change() Handles txDescricao.Change
    If Not fLoading Then
      CRTBAR1.CR_SetBarra("2221121")
    End If
  End Sub
  Private Sub txNotaMax_Change() Handles txNotaMax.Change
    If Not fLoading Then
      CRTBAR1.CR_SetBarra("2221121")
    End If
  End Sub
  ''' <summary>
  ''' Enter is swallowed and a typed period (ASCII 46) is turned into a comma (ASCII 44), so
  ''' decimals are entered with a comma.
  ''' </summary>
  Private Sub txNotaMax_KeyPress(ByRef KeyAscii As Short) Handles txNotaMax.KeyPress
    If KeyAscii = vbKeyReturn Then KeyAscii = 0
    If KeyAscii = 46 Then
      KeyAscii = 44
    End If
  End Sub
  Private Sub txNotaMin_Change() Handles txNotaMin.Change
    If Not fLoading Then
      CRTBAR1.CR_SetBarra("2221121")
    End If
  End Sub
  Private Sub txNotaMin_KeyPress(ByRef KeyAscii As Short) Handles txNotaMin.KeyPress
    If KeyAscii = vbKeyReturn Then KeyAscii = 0
    If KeyAscii = 46 Then
      KeyAscii = 44
    End If
  End Sub
  Private Sub txQuadrante_Change() Handles txQuadrante.Change
    If Not fLoading Then
      CRTBAR1.CR_SetBarra("2221121")
    End If
  End Sub
  ''' <summary>
  ''' With unsaved changes the user is asked first: Yes saves, No cancels and stops. Then the
  ''' selected text is matched against the period names; selecting the heading SEMESTRAL gives
  ''' period 1 and captions cmdEdita Edita, anything else gives -1 and Inclui.
  ''' </summary>
  Private Sub txRecomendacao_Click() Handles txRecomendacao.Click
    Dim sTexto As String = ""

    If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSalva) Then
      If MsgBox6("Deseja salvar as alterações?", vbYesNo + vbQuestion, "Aviso") = MsgBoxResult.Yes Then
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSalva)
      Else
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancela)
        Exit Sub
      End If
    End If
    CRTBAR1.CR_SetBarra("1222220")
    cmdEdita.Enabled = True

    sTexto = txRecomendacao.SelText
    iPeriodo = fPeriodoValido(sTexto)

    If iPeriodo <> -1 Then
      lblPeriodo.Caption = iPeriodo & "-" & sTexto
      cmdEdita.Caption = "&Edita"
    Else
      lblPeriodo.Caption = ""
      cmdEdita.Caption = "&Inclui"
      cmdEdita.Enabled = True
    End If
  End Sub
  ''' <summary>
  ''' Same period matching as the click, but without the unsaved-changes prompt and without enabling
  ''' cmdEdita.
  ''' </summary>
  Private Sub txRecomendacao_DblClick() Handles txRecomendacao.DblClick
    Dim sTexto As String = ""

    sTexto = txRecomendacao.SelText
    iPeriodo = fPeriodoValido(sTexto)

    If iPeriodo <> -1 Then
      lblPeriodo.Caption = iPeriodo & "-" & sTexto
      cmdEdita.Caption = "&Edita"
    Else
      lblPeriodo.Caption = ""
      cmdEdita.Caption = "&Inclui"
    End If
  End Sub

  ''' <summary>
  ''' Entry point: stores selection mode and the code to preselect, builds the three column headers,
  ''' fills the grid and shows the form. Column 1 takes the grid width less a fixed amount left for
  ''' the other columns.
  ''' </summary>
  Public Sub Exibe(ByVal ModoSelecao As Boolean, ByVal pCodigo As Short)

    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

    CRTBAR1.CR_ModeloNovo = True
    CRTBAR1.CR_PermiteSelecao = ModoSelecao
    CRTBAR1.CR_SetBarra("1222221")

    fModoExibe = ModoSelecao
    iCodigo = pCodigo

    With grGrid

      .Cols = 3
      .Row = 0

      .Col = 0
      .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter    ' Centraliza
      .ColWidth(0) = 950
      .Text = "Cód."

      .Col = 1
      .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter    ' Centraliza
      .ColWidth(1) = .Width - 2465
      .Text = "Denominação"

      .Col = 2
      .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter    ' Centraliza
      .ColWidth(2) = 1200
      .Text = "Pontuação"

    End With

    sCarregaGrade()
    Show(0, Nothing)
  End Sub
  ''' <summary>
  ''' Case-insensitive match of pTexto against vPeriodo 0 to 2; returns -1 when none match,
  ''' including for empty text.
  ''' </summary>
  Private Function fPeriodoValido(ByVal pTexto As String) As Short

    On Error Resume Next

    fPeriodoValido = -1
    If UCase(pTexto) = UCase(vPeriodo(0)) Then
      fPeriodoValido = 0
    ElseIf UCase(pTexto) = UCase(vPeriodo(1)) Then
      fPeriodoValido = 1
    ElseIf UCase(pTexto) = UCase(vPeriodo(2)) Then
      fPeriodoValido = 2
    End If

  End Function
  Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
    CRTBAR1.CR_MostraTitulo(Mostra)
  End Sub
  ''' <summary>
  ''' Refills the grid from oCadTend.Carrega(0) and, on the first call after Exibe, preselects the
  ''' requested trend.
  ''' </summary>
  Private Sub sCarregaGrade()

    Dim i As Short
    Dim iPos As Short

    On Error GoTo TrataErro

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    fLoading = True

    With grGrid
      ' Rows = 1 drops every data row, then the grid is pre-sized from its height, e.g. a height
      ' of 2300 gives 10 rows. Rows are added when there are more trends, and leftover rows stay
      ' blank, which the click handlers treat as Cancel.
      .Rows = 1

      ' OK
      .Rows = .Height / 230

      .Cols = 3
      i = 0
      With oCadTend
        .Carrega(0)
        ' The loop variable is the shared oTend field, so after the loop it holds the last trend
        ' listed until sCarregaObjeto reloads it.
        For Each oTend In .Tendencias
          i = i + 1

          With grGrid
            If i > .Rows - 1 Then
              .Rows = i + 1
            End If
            .Row = i

            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' Code shown zero-padded to four digits, e.g. 7 as 0007.
            .Text = Format6(oTend.CodTendencia, "000#", 0, 0)
            If iCodigo = oTend.CodTendencia Then
              iPos = i
            End If

            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .Text = oTend.Denominacao

            .Col = 2
            .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            ' Shows the grade range as minimum-maximum.
            .Text = Format6(oTend.NotaMinima, "#,##0.00", 0, 0) & "-" & Format6(oTend.NotaMaxima, "#,##0.00", 0, 0)
          End With
          DoEvents6()
        Next oTend

      End With
      If i > 0 Then
        SSTab1.Enabled = True

        ' The preselection runs once; fModoExibe is cleared so later reloads, such as after
        ' Cancel, don't reselect.
        If fModoExibe And iCodigo > 0 Then
          txCodTendencia.Text = CStr(iCodigo)
          Call sCarregaObjeto()
          grGrid.Row = iPos
          grGrid.Col = 0
          grGrid.ColSel = grGrid.Cols - 1

          CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInformacao)
          fModoExibe = False
        End If

      End If

    End With

TrataSaida:
    fLoading = False
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub
TrataErro:
    J_sExibeMsg(Err, "sCarregaGrade")
    Resume TrataSaida

  End Sub
  ''' <summary>
  ''' Loads the trend whose code is in txCodTendencia into the edit fields, then its
  ''' recommendations; cmdEdita stays disabled until a period is chosen.
  ''' </summary>
  Private Sub sCarregaObjeto()

    On Error GoTo TrataErro
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    cmdEdita.Enabled = False
    fLoading = True

    With oCadTend
      ' Prefixing 0 keeps an empty code from reaching Carrega as an empty string: "" becomes "0",
      ' "12" becomes "012".
      .Carrega(CStr("0" & txCodTendencia.Text))


      If .Tendencias IsNot Nothing Then
        If .Tendencias.Count > 0 Then
          ' The first loaded trend becomes oTend, the object SELECT hands out through Selecao.
          oTend = oCadTend(1)

          With oTend
            txDenominacao.Text = CStr(.Denominacao)
            txDescricao.Text = CStr(.Descricao01 & .Descricao02 & .Descricao03 & .Descricao04 & .Descricao05 & .Descricao06)
            txQuadrante.Text = CStr(.Quadrante)
            txNotaMin.Text = Format6(.NotaMinima, "#,##0.00", 0, 0)
            txNotaMax.Text = Format6(.NotaMaxima, "#,##0.00", 0, 0)
          End With

          Call sCarregaTexto()
        End If
      End If
    End With

TrataSaida:
    fLoading = False
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    Exit Sub
TrataErro:
    J_sExibeMsg(Err, "sCarregaObjeto")
    Resume TrataSaida

  End Sub
  ''' <summary>
  ''' Rebuilds txRecomendacao: for each recommendation an uppercase period heading line, then its
  ''' six description parts joined, then a blank line. Those headings are what the click handlers
  ''' match with fPeriodoValido.
  ''' </summary>
  Private Sub sCarregaTexto()

    Dim i As Short

    On Error GoTo TrataErro

    i = 1
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    fLoading = True

    txRecomendacao.Text = ""
    lblPeriodo.Caption = ""

    With oCadRec
      .Carrega(CShort(txCodTendencia.Text), -1)
      For Each oRec In .Recomendacoes
        ' vPeriodo has five slots with only 0 to 2 filled, so periods 3 and 4 give an empty
        ' heading and larger ones raise an error handled by TrataErro.
        txRecomendacao.AppendText(UCase(vPeriodo(oRec.Periodo)) & vbNewLine)
        txRecomendacao.AppendText(oRec.Descricao01 & oRec.Descricao02 & oRec.Descricao03 & oRec.Descricao04 & oRec.Descricao05 & oRec.Descricao06 & vbNewLine & vbNewLine)
        DoEvents6()
      Next oRec

    End With

    If i > 0 Then
      SSTab1.Enabled = True
    End If

TrataSaida:
    fLoading = False
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    Exit Sub
TrataErro:
    J_sExibeMsg(Err, "sCarregaTexto")
    Resume TrataSaida
  End Sub
  ''' <summary>
  ''' Clears every edit field, the recommendation text and the period label, and disables cmdEdita;
  ''' fLoading keeps these clears from changing the toolbar.
  ''' </summary>
  Private Sub sLimpaTela()

    On Error GoTo TrataErro

    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
    fLoading = True
    txCodTendencia.Text = ""
    txDenominacao.Text = ""
    txDescricao.Text = ""
    txQuadrante.Text = ""
    txNotaMin.Text = ""
    txNotaMax.Text = ""
    txRecomendacao.Text = ""
    lblPeriodo.Caption = ""
    cmdEdita.Enabled = False

TrataSaida:
    fLoading = False
    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub
TrataErro:
    J_sExibeMsg(Err, "sLimpaTela")
    Resume TrataSaida

  End Sub
End Class
