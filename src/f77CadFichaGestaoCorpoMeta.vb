' Maintains the goal rows of a management sheet for one edition, company, branch and department,
' showing them in grgrid and editing one at a time on the second tab. Choosing the edition loads
' its parameter record, which supplies the inclusion and revision date windows and the goal limit.
' Choosing the branch and department through PL1 reloads the grid with sCarregaGrade, and a grid
' click copies one row into the edit fields with sCarregaObjeto. Toolbar actions validate, write
' through o77CadFichaGestaoCorpoMeta and then simulate a Cancel click, whose branch reloads the
' grid. The fLoading flag stops programmatic field changes from enabling the update button, and
' closing is refused unless the weights add up to 100.
Imports CRToolBar80
Imports VBLibrary.VB6Methods
Imports VBLibrary.VBRUN
Imports VBLibrary.MSFlexGridLib

Partial Class f77CadFichaGestaoCorpoMeta

    ''' <summary>
    ''' Loads parameter records by company and edition; txtEdicao_Change copies the first loaded
    ''' record into o77FichaGestaoParametro.
    ''' </summary>
    Private o77CadFichaGestaoParametro As o77CadFichaGestaoParametro
    ''' <summary>
    ''' Holds the date windows checked by EXCLUI and SALVA and the LimiteMetas used by the
    ''' goal-count checks. Until an edition loads, it is the fresh object created in New.
    ''' </summary>
    Private o77FichaGestaoParametro As o77FichaGestaoParametro
    ''' <summary>
    ''' Data access for goal rows: Carrega fills FichasGestaoCorpoMetas, which sCarregaGrade,
    ''' sCarregaObjeto and Form_Unload read, and Inclui, Edita and Exclui write.
    ''' </summary>
    Private o77CadFichaGestaoCorpoMeta As o77CadFichaGestaoCorpoMeta
    ''' <summary>
    ''' Single row buffer shared by save, delete, ContaMetas and the unload weight check. Each
    ''' caller overwrites the key fields it needs before calling, and sCarregaObjeto replaces it
    ''' with the loaded row.
    ''' </summary>
    Private o77FichaGestaoCorpoMeta As o77FichaGestaoCorpoMeta

    'FLAGS
    Dim fLoading As Boolean
    ''' <summary>
    ''' True only between INCLUI and the next CANCELA; SALVA uses it to choose Inclui over Edita.
    ''' </summary>
    Dim fInclusao As Boolean
    ''' <summary>
    ''' Records the ModoSelecao passed to Exibe.
    ''' </summary>
    Dim fModoExibe As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The objects are created before InitializeComponents, so they already exist if a control
        ' event handler runs while the controls are being built.
        Me.o77CadFichaGestaoParametro = New o77CadFichaGestaoParametro
        Me.o77FichaGestaoParametro = New o77FichaGestaoParametro
        Me.o77CadFichaGestaoCorpoMeta = New o77CadFichaGestaoCorpoMeta
        Me.o77FichaGestaoCorpoMeta = New o77FichaGestaoCorpoMeta
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPL1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPL1_000, cmdPL1_001, cmdPL1_002})
        MyBase.ObjectIsInitializing = False
    End Sub

    '*-----------------------------------------------------------------------------
    '* Função.....: cmdPL1_Click
    '*
    '* Objetivo...: Chamar Picklist
    '*
    '* Parâmetros.: Index - número do evento click no controle /array
    '*
    '* Retorno....: N/A
    '*-----------------------------------------------------------------------------
    Private Sub cmdPL1_Click(ByRef Index As Short)
        ' Filled only for the goal search (Index 2), because that query depends on the edition,
        ' branch and department on screen.
        Dim sSqlMetas As String

        sSqlMetas = ""
        ' The hourglass is put back to default in PL1_Change or PL1_TrapError, not in this method.
        Me.MousePointer = MousePointerConstants.vbHourglass

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
            .Tipo = CRPLst80.crEnumTipoPickList.vbPLTStrings
            ' Indice carries the button index, and PL1_Change branches on the same 0, 1 and 2
            ' values to decide which field receives Retorno1 and Retorno2.
            .Indice = Index
            'Passa os parâmetros de acordo com a grade índice
            Select Case Index
                Case 0 'Filial
                    With PL1
                        .Titulo = "Filial"            '<-- Título
                        .TituloCol1 = "Código"        '<-- Título primeira coluna
                        .TituloCol2 = "Denominação"   '<-- Título segunda coluna
                        .Campo1 = "filNroFilial"      '<-- Nome do campo primeira coluna
                        .Campo2 = "filNomeFilial"     '<-- Nome do campo segunda coluna
                        ' Sql holds the table name plus its WHERE clause, and the two ORDER BY
                        ' strings are set separately for code order and name order. Branches are
                        ' filtered by the session company HSIS.CodEmpresa.
                        .Sql = "FILIAL WHERE FILIAL.filCodEmpresa = '" & HSIS.CodEmpresa & "'" '<-- Tabela de pesquisa
                        .SqlOrdCod = " ORDER BY filNroFilial"      '<-- Ordenação inicial
                        .SqlOrdAlfa = " ORDER BY filNomeFilial"    '<-- Ordenação alfabética (segunda coluna)
                    End With
                Case 1 'Lotação
                    With PL1
                        .Titulo = "Lotação"           '<-- Título
                        .TituloCol1 = "Código"        '<-- Título primeira coluna
                        .TituloCol2 = "Denominação"   '<-- Título segunda coluna
                        .Campo1 = "lotCodlotacao"     '<-- Nome da primeira coluna
                        .Campo2 = "lotDenominacao"    '<-- Nome da segunda coluna
                        ' Departments are filtered by P_EmpLotac rather than by HSIS.CodEmpresa,
                        ' matching the P_EmpLotac key used for goal rows.
                        .Sql = "LOTACAO WHERE LOTACAO.lotCodEmpresa = '" & P_EmpLotac & "'" '<-- Tabela de pesquisa
                        .SqlOrdCod = " ORDER BY lotCodlotacao"     '<-- Ordenação inicial
                        .SqlOrdAlfa = " ORDER BY lotDenominacao"   '<-- Ordenação alfabética
                    End With
                Case 2 'Metas
                    ' Lists only goals from AVD_META with no matching row in
                    ' AVD_FICHA_GESTAO_CORPO_META (CodMeta IS NULL below), so a goal already on
                    ' the sheet of this edition cannot be picked twice. The join matches on goal,
                    ' department, P_EmpLotac, branch, company and the edition (quotes doubled as below).
                    sSqlMetas = " AVD_META LEFT JOIN AVD_FICHA_GESTAO_CORPO_META ON (AVD_META.CodMeta = AVD_FICHA_GESTAO_CORPO_META.CodMeta)" & _
                                " AND (AVD_META.Codlotacao = AVD_FICHA_GESTAO_CORPO_META.CodLotacao)" & _
                                " AND (AVD_META.P_EmpLotac = AVD_FICHA_GESTAO_CORPO_META.P_EmpLotac)" & _
                                " AND (AVD_META.NroFilial = AVD_FICHA_GESTAO_CORPO_META.NroFilial)" & _
                                " AND (AVD_META.CodEmpresa = AVD_FICHA_GESTAO_CORPO_META.CodEmpresa)" & _
                                " AND (AVD_FICHA_GESTAO_CORPO_META.Edicao = '" & Replace(txtEdicao.Text, "'", "''") & "')"

                    sSqlMetas = sSqlMetas & " WHERE "
                    sSqlMetas = sSqlMetas & "AVD_META.CodEmpresa = '" & HSIS.CodEmpresa & "'"
                    ' The branch is compared as a number with no quotes. Val turns an empty box
                    ' into 0 and reads only the leading digits, so "12a" becomes 12.
                    sSqlMetas = sSqlMetas & " AND AVD_META.NroFilial = " & Val(txtNroFilial.Text)
                    sSqlMetas = sSqlMetas & " AND AVD_META.P_EmpLotac = '" & P_EmpLotac & "'"
                    sSqlMetas = sSqlMetas & " AND AVD_META.Codlotacao = '" & Replace(txtCodLotacao.Text, "'", "''") & "'"
                    sSqlMetas = sSqlMetas & " AND AVD_FICHA_GESTAO_CORPO_META.CodMeta IS NULL"

                    With PL1
                        .Titulo = "Metas"            '<-- Título
                        .TituloCol1 = "Cód. Meta"        '<-- Título primeira coluna
                        .TituloCol2 = "Denominação"   '<-- Título segunda coluna
                        ' Qualified with AVD_META because both joined tables have a CodMeta
                        ' column; Denominacao exists in only one of them here.
                        .Campo1 = "AVD_META.CodMeta"      '<-- Nome do campo primeira coluna
                        .Campo2 = "Denominacao"     '<-- Nome do campo segunda coluna
                        .Sql = sSqlMetas '<-- Tabela de pesquisa
                        .SqlOrdCod = " ORDER BY AVD_META.CodMeta"      '<-- Ordenação inicial
                        .SqlOrdAlfa = " ORDER BY Denominacao"    '<-- Ordenação alfabética (segunda coluna)
                    End With
            End Select

            'Ativa Picklist
            PL1.Ativa()
        End With
    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button key. Any run-time error jumps to ErrorHandler, which shows
    ''' the error and resumes at TrataErro to restore the mouse pointer. EXCLUI and SALVA finish by
    ''' simulating a Cancel click, so the CANCELA branch resets the tabs and reloads the grid.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim blnInicokey As Boolean
        Dim blnFimKey As Boolean

        On Error GoTo ErrorHandler
        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                ' Returns before TrataErro, so the pointer reset there is skipped.
                Exit Sub
            Case "EDITA"
                ' Editing keeps the row that the last grid click loaded. The goal picker is
                ' disabled so the CodMeta key of that row cannot change while it is edited.
                fInclusao = False
                SSTab1.Tab = 1
                SSTab1.TabCaption(1) = "Edição"
                SSTab1.TabEnabled(1) = True
                cmdPL1(2).Enabled = False
                CRTBAR1.CR_SetBarra("221210000")
            Case "INCLUI"
                ' A new row needs the full key context first. Val gives 0 for an empty branch, so
                ' one test covers both empty and zero.
                If Trim(txtEdicao.Text) = "" Then
                    MsgBox6("Informe a edição", vbCritical, "Crítica")
                    Exit Sub
                End If

                If Val(txtNroFilial.Text) = 0 Then
                    'Informe a Filial
                    oErr.CR_Msg(577, vbCritical, "Crítica")
                    Exit Sub
                End If

                If Trim(txtCodLotacao.Text) = "" Then
                    'Informe a Lotação
                    oErr.CR_Msg(698, vbCritical, "Crítica")
                    Exit Sub
                End If

                ' Clears the edit fields with fLoading set, so the clearing does not enable the
                ' update button.
                sLimpaTela()
                fInclusao = True
                SSTab1.Enabled = True
                SSTab1.Tab = 1
                SSTab1.TabEnabled(1) = True
                SSTab1.TabCaption(1) = "Inclusão"
                ' Only the goal picker stays enabled. Edition, branch and department are locked so
                ' the new row is keyed to the same context the grid shows.
                cmdPL1(2).Enabled = True
                CRTBAR1.CR_SetBarra("222110000")
                txtEdicao.Enabled = False
                cmdPL1(0).Enabled = False
                cmdPL1(1).Enabled = False

            Case "EXCLUI"

                ' Dates are compared as yyyymmdd strings, whose text order equals date order:
                ' "20240131" < "20240201". The message appears only when today is outside both the
                ' inclusion and the revision windows, and the code then goes on to the
                ' confirmation in every case.
                If Format6(Date.Today, "yyyymmdd") < Format6(Me.o77FichaGestaoParametro.DataIniInclusao, "yyyymmdd") Or _
                    Format6(Date.Today, "yyyymmdd") > Format6(Me.o77FichaGestaoParametro.DataFimInclusao, "yyyymmdd") Then
                    blnInicokey = True
                End If

                If Format6(Date.Today, "yyyymmdd") < Format6(Me.o77FichaGestaoParametro.DataIniRevisao, "yyyymmdd") Or _
                    Format6(Date.Today, "yyyymmdd") > Format6(Me.o77FichaGestaoParametro.DataFimRevisao, "yyyymmdd") Then
                    blnFimKey = True
                End If

                If blnInicokey And blnFimKey Then
                    MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", vbCritical, "Crítica")
                End If

                ' Answering No simulates Cancel, which returns to the grid tab and reloads it
                ' without deleting.
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = vbNo Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.vbXTBCancela)
                    Exit Sub
                End If

                ' Only the key fields are set for deletion. CodMeta comes from txtCodMeta, which
                ' the last grid click filled.
                With Me.o77FichaGestaoCorpoMeta
                    .Edicao = txtEdicao.Text
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = Val(txtNroFilial.Text)
                    .P_EmpLotac = P_EmpLotac
                    .CodLotacao = txtCodLotacao.Text
                    .CodMeta = txtCodMeta.Text
                End With
                ' The Cancel click that follows runs the CANCELA branch, whose sCarregaGrade call
                ' removes the deleted row from the grid.
                Me.o77CadFichaGestaoCorpoMeta.Exclui(Me.o77FichaGestaoCorpoMeta)

                'Dispara acao para carregar objetos
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.vbXTBCancela)

            Case "SALVA"
                ' Every validation failure below jumps to TrataErro, so the hourglass is reset on
                ' each early exit.
                Me.MousePointer = MousePointerConstants.vbHourglass

                If Format6(Date.Today, "yyyymmdd") < Format6(Me.o77FichaGestaoParametro.DataIniInclusao, "yyyymmdd") Or _
                    Format6(Date.Today, "yyyymmdd") > Format6(Me.o77FichaGestaoParametro.DataFimInclusao, "yyyymmdd") Then
                    blnInicokey = True
                End If

                If Format6(Date.Today, "yyyymmdd") < Format6(Me.o77FichaGestaoParametro.DataIniRevisao, "yyyymmdd") Or _
                    Format6(Date.Today, "yyyymmdd") > Format6(Me.o77FichaGestaoParametro.DataFimRevisao, "yyyymmdd") Then
                    blnFimKey = True
                End If

                If blnInicokey And blnFimKey Then
                    MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", vbCritical, "Crítica")
                End If

                ' Val returns 0 when no goal has been picked, because txtCodMeta is then empty.
                If Val(txtCodMeta.Text) = 0 Then
                    MsgBox6("Selecione uma Meta.", vbCritical, "Crítica")
                    cmdPL1(2).SetFocus()
                    GoTo TrataErro
                End If

                ' This parses as (Len6(...) = 8) = False, so it rejects any value whose length is
                ' not 8, and also any text that is not a valid date; "31022024" has 8 characters
                ' but fails IsDate6.
                If Len6(CRLib80.CRBiblioteca.GetTextBoxValue(mskDataIni)) = 8 = False Or IsDate6(mskDataIni.Text) = False Then
                    MsgBox6("Informe a Data Incial do período.", vbCritical, "Crítica")
                    mskDataIni.SetFocus()
                    GoTo TrataErro
                End If

                If Len6(CRLib80.CRBiblioteca.GetTextBoxValue(mskDataFim)) = 8 = False Or IsDate6(mskDataFim.Text) = False Then
                    MsgBox6("Informe a Data Final do período.", vbCritical, "Crítica")
                    mskDataFim.SetFocus()
                    GoTo TrataErro
                End If

                ' The period must not end before it starts. Equal dates pass because the test is a
                ' strict greater-than.
                If Format6(mskDataIni.FormattedText, "yyyymmdd") > Format6(mskDataFim.FormattedText, "yyyymmdd") Then
                    oErr.CR_Msg(238, vbCritical, "Crítica")
                    mskDataIni.SetFocus()
                    GoTo TrataErro
                End If

                If IsNumeric6(txtPeso.Text) = False Then
                    MsgBox6("Informe o Peso da meta.", vbCritical, "Crítica")
                    txtPeso.SetFocus()
                    GoTo TrataErro
                End If

                With Me.o77FichaGestaoCorpoMeta
                    .Edicao = txtEdicao.Text
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = Val(txtNroFilial.Text)
                    .P_EmpLotac = P_EmpLotac
                    .CodLotacao = txtCodLotacao.Text
                    .CodMeta = txtCodMeta.Text
                    ' IsDate6 was already checked above, so this normally stores the formatted
                    ' text; the empty-string branch covers a value that fails the check here.
                    .DataInicial = If(IsDate6(mskDataIni.FormattedText), mskDataIni.FormattedText, "")
                    .DataFinal = If(IsDate6(mskDataFim.FormattedText), mskDataFim.FormattedText, "")
                    ' Prefixes the text with "0", so "25" becomes "025", which has the same value
                    ' once read as a number.
                    .Peso = 0 & txtPeso.Text
                    .Indicador = txtIndicador.Text
                    .Comentario = txtComentario.Text
                End With

                ' fInclusao was set by INCLUI and is cleared by EDITA and CANCELA, so a row
                ' reached from the grid is updated, not inserted.
                If fInclusao = True Then
                    Me.o77CadFichaGestaoCorpoMeta.Inclui(Me.o77FichaGestaoCorpoMeta)
                Else
                    Me.o77CadFichaGestaoCorpoMeta.Edita(Me.o77FichaGestaoCorpoMeta)
                End If

                'Dispara acao para carregar objetos
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.vbXTBCancela)
            ' Also reached by the simulated clicks from EXCLUI, SALVA, QueryUnload and
            ' SSTab1_Click. It unlocks the context pickers, disables the edit tab and reloads the
            ' grid.
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("122220000")
                SSTab1.Tab = 0
                SSTab1.TabCaption(1) = "..."
                SSTab1.TabEnabled(1) = False
                fInclusao = False
                txtEdicao.Enabled = True
                cmdPL1(0).Enabled = True
                cmdPL1(1).Enabled = True
                sCarregaGrade()
        End Select

' Common exit for all branches except SAI and the INCLUI and EXCLUI early returns. It restores the
' pointer set by SALVA and by sCarregaGrade's callers.
TrataErro:

        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        ' Shows the trapped Err, then resumes at TrataErro so the pointer is still restored after
        ' a failure.
        D_DES.J_sExibeMsg(Err, "Operação")
        Resume TrataErro

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me) 'A Cada form acrescentar essa linha apontando para si próprio
        ' The edit tab stays disabled until INCLUI or EDITA enables it.
        Me.Icon = FMDI.Icon

        SSTab1.Tab = 0
        SSTab1.TabCaption(1) = "..."
        SSTab1.TabEnabled(1) = False

        'Instancia classes com CompInfo
        With Me.o77CadFichaGestaoParametro
            ' Both loaders get the session database class and connection here, before any Carrega
            ' call made later by the form's events.
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With Me.o77CadFichaGestaoCorpoMeta
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        ' Assigning the text runs txtEdicao_Change, which loads the parameters for that edition.
        ' Year gives four digits, so that handler's length check leaves the fields in place.
        txtEdicao.Text = Year(Date.Today)

        lblNroFilial.Caption = ""
        lblCodLotacao.Caption = ""
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        'Verifica se Tecla X foi pressionada
        If UnloadMode = 0 Or UnloadMode = 1 Then
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.vbXTBCancela)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors are ignored so that a failing check cannot stop the form from closing.
        On Error Resume Next
        ' FichasGestaoCorpoMetas is not Nothing only when the last Carrega found rows, so an empty
        ' department can close without the weight check.
        If Me.o77CadFichaGestaoCorpoMeta.FichasGestaoCorpoMetas IsNot Nothing Then
            With Me.o77FichaGestaoCorpoMeta
                .Edicao = txtEdicao.Text
                .CodEmpresa = HSIS.CodEmpresa
                .NroFilial = Val(txtNroFilial.Text)
                .P_EmpLotac = P_EmpLotac
                .CodLotacao = txtCodLotacao.Text
            End With
            ' The key fields come from the screen. When the weights do not total 100, for example
            ' 40 + 50 = 90, Cancel = 1 keeps the form open and the cleanup below does not run.
            If Me.o77CadFichaGestaoCorpoMeta.CalculaSoma(Me.o77FichaGestaoCorpoMeta) <> 100 Then
                MsgBox6("A somatória dos pesos das metas devem ser de 100%", vbCritical, "Critica")
                Cancel = 1
                Exit Sub
            End If
        End If

        CR_s77SetLeftPos(Me, 1)

        Me.o77CadFichaGestaoCorpoMeta = Nothing
        Me.o77FichaGestaoCorpoMeta = Nothing
        f77TabulacaoGestaoMeta = Nothing
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
        Dim grGrid As VBLibrary.VB6MSFlexGrid = Me.grGrid

        ' Row 0 holds the column headers.
        If grGrid.Row = 0 Then
            Exit Sub
        End If

        grGrid.Col = 0
        ' Column 0 holds the goal code, so Val = 0 marks a blank row, which puts the toolbar in
        ' its new-row state. With LimiteMetas 5, a count of 5 satisfies 5 > 4 and switches to the
        ' full-limit state.
        If Val(grGrid.Text) = 0 Then
            CRTBAR1.CR_SetBarra("122220000")
            If Me.o77CadFichaGestaoCorpoMeta.ContaMetas(Me.o77FichaGestaoCorpoMeta) > Me.o77FichaGestaoParametro.LimiteMetas - 1 Then
                CRTBAR1.CR_SetBarra("222220000")
            End If
        Else
            ' Loads the clicked row into the edit fields. ColSel stretches the selection across
            ' every column so the whole row is highlighted.
            txtCodMeta.Text = Val(grGrid.Text)
            Me.sCarregaObjeto()
            CRTBAR1.CR_SetBarra("211210000")
            grGrid.ColSel = grGrid.Cols - 1
        End If
    End Sub

    ''' <summary>
    ''' Same as grGrid_Click, but a filled row also simulates the Edit button, going straight to the
    ''' edit tab.
    ''' </summary>
    Private Sub grGrid_DblClick() Handles grGrid.DblClick
        Dim grGrid As VBLibrary.VB6MSFlexGrid = Me.grGrid

        If grGrid.Row = 0 Then
            Exit Sub
        End If

        grGrid.Col = 0
        If Val(grGrid.Text) = 0 Then
            CRTBAR1.CR_SetBarra("122220000")
            If Me.o77CadFichaGestaoCorpoMeta.ContaMetas(Me.o77FichaGestaoCorpoMeta) > Me.o77FichaGestaoParametro.LimiteMetas - 1 Then
                CRTBAR1.CR_SetBarra("222220000")
            End If
        Else
            txtCodMeta.Text = Val(grGrid.Text)
            Me.sCarregaObjeto()
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.vbXTBEdita)
            grGrid.ColSel = grGrid.Cols - 1
        End If

    End Sub

    '*
    '* Define: mskDataFim_Change mskDataIni_Change
    '*
    '*----------------------------------------------------------------------------------------------*
    'Verifica se MaskedPperBox teve seu texto alterado     CR_trataUpdate.cls 06/12/2007
    '*----------------------------------------------------------------------------------------------*
    Private Sub mskDataFim_Change() Handles mskDataFim.Change
        ' The fLoading guard keeps this handler and the other change handlers below from enabling
        ' the update button while code fills or clears fields.
        If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.vbXTBAtualiza, True)
    End Sub

    Private Sub mskDataIni_Change() Handles mskDataIni.Change
        If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.vbXTBAtualiza, True)
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status True means a value was returned. Only a department choice reloads the grid; a
        ' branch choice only fills the branch field and waits for the department.
        If Status = True Then 'Retorno Ativado!
            Select Case Indice
                Case 0
                    txtNroFilial.Text = PL1.Retorno1 'Retorno 1
                    lblNroFilial.Caption = PL1.Retorno2 'Retorno 2
                Case 1
                    txtCodLotacao.Text = PL1.Retorno1
                    lblCodLotacao.Caption = PL1.Retorno2

                    sCarregaGrade()
                Case 2
                    txtCodMeta.Text = PL1.Retorno1 'Retorno 1
                    lblDenMeta.Caption = PL1.Retorno2 'Retorno 2
            End Select
        Else 'Retorno Desativado!
            ' Clearing the branch or department also empties the grid, because its rows belong to
            ' that pair. A cleared goal (Indice 2) changes nothing.
            Select Case Indice
                Case 0
                    txtNroFilial.Text = ""
                    lblNroFilial.Caption = ""
                    CR_sLimpaGrid(grGrid)
                Case 1
                    txtCodLotacao.Text = ""
                    lblCodLotacao.Caption = ""
                    CR_sLimpaGrid(grGrid)
            End Select
        End If
        ' Ends the hourglass started in cmdPL1_Click.
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Also ends the hourglass from cmdPL1_Click when the search reports an error.
        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        'Verifica se há alterações sem alterações na aba de edição
        If PreviousTab = 1 Then
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.vbXTBCancela)
        End If

    End Sub

    '*
    '* Define: txtCodMeta_Change
    '*
    '*----------------------------------------------------------------------------------------------*
    'Verifica se TextBox teve seu texto alterado     CR_trataUpdate.cls 06/12/2007
    '*----------------------------------------------------------------------------------------------*
    Private Sub txtCodMeta_Change() Handles txtCodMeta.Change
        If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.vbXTBAtualiza, True)
    End Sub

    '*
    '* Define: txtComentario_Change
    '*
    '*----------------------------------------------------------------------------------------------*
    'Verifica se TextBox teve seu texto alterado     CR_trataUpdate.cls 06/12/2007
    '*----------------------------------------------------------------------------------------------*
    Private Sub txtComentario_Change() Handles txtComentario.Change
        If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.vbXTBAtualiza, True)
    End Sub

    '*
    '* Define: txtEdicao_Change
    '*
    '*----------------------------------------------------------------------------------------------*
    'Verifica se TextBox teve seu texto alterado     CR_trataUpdate.cls 06/12/2007
    '*----------------------------------------------------------------------------------------------*
    Private Sub txtEdicao_Change() Handles txtEdicao.Change
        ' Runs on every keystroke and loads the parameters for the company and the current text.
        ' When nothing is found, the previous parameter object stays in use.
        With Me.o77CadFichaGestaoParametro
            .Carrega(HSIS.CodEmpresa, txtEdicao.Text)
            If Not .FichaGestaoParametros Is Nothing Then
                Me.o77FichaGestaoParametro = .FichaGestaoParametros.Item(1)
            End If
        End With

        ' Any edition that is not four characters long clears the branch, department and grid:
        ' typing "202" clears them, and "2024" keeps them.
        If Len6(txtEdicao.Text) <> 4 Then
            txtNroFilial.Text = ""
            lblNroFilial.Caption = ""
            txtCodLotacao.Text = ""
            lblCodLotacao.Caption = ""
            CR_sLimpaGrid(grGrid)
        End If
    End Sub

    '*
    '* Define: txtIndicador_Change
    '*
    '*----------------------------------------------------------------------------------------------*
    'Verifica se TextBox teve seu texto alterado     CR_trataUpdate.cls 06/12/2007
    '*----------------------------------------------------------------------------------------------*
    Private Sub txtIndicador_Change() Handles txtIndicador.Change
        If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.vbXTBAtualiza, True)
    End Sub

    '*
    '* Define: txtPeso_Change
    '*
    '*----------------------------------------------------------------------------------------------*
    'Verifica se TextBox teve seu texto alterado     CR_trataUpdate.cls 06/12/2007
    '*----------------------------------------------------------------------------------------------*
    Private Sub txtPeso_Change() Handles txtPeso.Change
        If Not fLoading Then CRTBAR1.CR_SetBotao(crEnumTBBotoes.vbXTBAtualiza, True)
    End Sub

    ''' <summary>
    ''' Public entry point: sets up the toolbar, stores the selection mode and fills the grid before
    ''' the form is shown.
    ''' </summary>
    Public Sub Exibe(ByVal ModoSelecao As Boolean)

        'Seta a Toolbar
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("122220000")
        fModoExibe = ModoSelecao

        sCarregaGrade()

        Me.Show()

    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    ''' <summary>
    ''' The local o77FichaGestaoCorpoMeta below hides the form field of the same name, so the loop
    ''' does not touch the shared buffer that save, delete and ContaMetas use.
    ''' </summary>
    Private Sub sCarregaGrade()

        On Error GoTo ErrorHandler
        Dim o77FichaGestaoCorpoMeta As o77FichaGestaoCorpoMeta

        Me.MousePointer = MousePointerConstants.vbHourglass

        ' Set while the grid is built and cleared at Fim on both the normal and the error path.
        fLoading = True

        With Me.grGrid
            .Cols = 5
            .Row = 0
            .Col = 0
            .ColAlignment(0) = AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 950
            .Text = "Cód. Meta"

            .Col = 1
            .ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 8000
            .Text = "Denominação"

            .Col = 2
            .ColAlignment(2) = AlignmentSettings.flexAlignCenterCenter
            .ColWidth(2) = 1000
            .Text = "Data Inicial"

            .Col = 3
            .ColAlignment(3) = AlignmentSettings.flexAlignCenterCenter
            .ColWidth(3) = 1000
            .Text = "Data Final"

            .Col = 4
            .ColAlignment(4) = AlignmentSettings.flexAlignCenterCenter
            .ColWidth(4) = 1000
            .Text = "Peso"

        End With

        CR_sLimpaGrid(grGrid)

        Dim i As Int16 = 0

        With Me.o77CadFichaGestaoCorpoMeta
            ' Passing 0 as the last argument loads every goal row for the context; sCarregaObjeto
            ' passes a specific goal code in that position.
            .Carrega(txtEdicao.Text, HSIS.CodEmpresa, Val(txtNroFilial.Text), P_EmpLotac, txtCodLotacao.Text, 0)
            If .FichasGestaoCorpoMetas IsNot Nothing Then

                ' The first row is used as the key for ContaMetas. When the count has already
                ' reached LimiteMetas, the toolbar is switched to its full-limit state.
                o77FichaGestaoCorpoMeta = .FichasGestaoCorpoMetas.Item(1)

                If .ContaMetas(o77FichaGestaoCorpoMeta) > Me.o77FichaGestaoParametro.LimiteMetas - 1 Then
                    CRTBAR1.CR_SetBarra("222220000")
                End If

                For Each o77FichaGestaoCorpoMeta In .FichasGestaoCorpoMetas
                    i = i + 1
                    With Me.grGrid
                        ' The grid grows one row at a time. Row i holds the i-th goal, because row
                        ' 0 is the header.
                        If i > .Rows - 1 Then .Rows = i + 1
                        .Row = i : .Col = 0
                        .Text = o77FichaGestaoCorpoMeta.CodMeta
                        .Col = 1
                        .Text = o77FichaGestaoCorpoMeta.DenMeta
                        .Col = 2
                        .Text = o77FichaGestaoCorpoMeta.DataInicial
                        .Col = 3
                        .Text = o77FichaGestaoCorpoMeta.DataFinal
                        .Col = 4
                        .Text = CStr(o77FichaGestaoCorpoMeta.Peso)
                    End With
                    ' Lets pending window events run between rows while a long list loads.
                    DoEvents6()
                Next
            End If
        End With

        ' The tab control is enabled only when at least one row was loaded. It is never disabled
        ' here.
        If i > 0 Then SSTab1.Enabled = True

Fim:
        fLoading = False
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        D_DES.J_sExibeMsg(Err, "sCarregaGrade")
        Resume Fim

    End Sub

    Private Sub sCarregaObjeto()

        On Error GoTo ErrorHandler
        Me.MousePointer = MousePointerConstants.vbHourglass

        With Me.o77CadFichaGestaoCorpoMeta
            ' Loads one row by its full key, including the goal code, and makes it the shared
            ' buffer used by a later save or delete.
            .Carrega(txtEdicao.Text, HSIS.CodEmpresa, txtNroFilial.Text, P_EmpLotac, txtCodLotacao.Text, Val(txtCodMeta.Text))
            If .FichasGestaoCorpoMetas IsNot Nothing Then
                Me.o77FichaGestaoCorpoMeta = .FichasGestaoCorpoMetas.Item(1)
                With Me.o77FichaGestaoCorpoMeta
                    Me.txtCodMeta.Text = .CodMeta
                    Me.lblDenMeta.Caption = .DenMeta

                    ' The mask is removed while the stored date is assigned and put back
                    ' afterwards, so the text does not have to match the mask to be accepted.
                    mskDataIni.Mask = ""
                    Me.mskDataIni.Text = .DataInicial
                    mskDataIni.Mask = "##/##/####"

                    mskDataFim.Mask = ""
                    Me.mskDataFim.Text = .DataFinal
                    mskDataFim.Mask = "##/##/####"

                    ' fLoading is not set here, so these assignments run the change handlers. The
                    ' grid handlers that call this method set the toolbar afterwards.
                    Me.txtPeso.Text = CStr(.Peso)

                    Me.txtIndicador.Text = .Indicador

                    Me.txtComentario.Text = .Comentario
                End With
            End If
        End With

Fim:
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
        Resume Fim

    End Sub

    Private Sub sLimpaTela()

        On Error GoTo ErrorHandler
        Me.MousePointer = MousePointerConstants.vbHourglass

        ' Set so that the change handlers stay quiet while every edit field is emptied. The masks
        ' are dropped and restored around clearing the dates, in the same way as in
        ' sCarregaObjeto.
        fLoading = True

        txtCodMeta.Text = "" : lblDenMeta.Caption = ""
        mskDataIni.Mask = "" : mskDataIni.Text = "" : mskDataIni.Mask = "##/##/####"
        mskDataFim.Mask = "" : mskDataFim.Text = "" : mskDataFim.Mask = "##/##/####"
        txtPeso.Text = "" : txtIndicador.Text = "" : txtComentario.Text = ""

Fim:
        fLoading = False
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub
ErrorHandler:
        D_DES.J_sExibeMsg(Err, "sLimpaTela")
        Resume Fim

    End Sub

End Class
