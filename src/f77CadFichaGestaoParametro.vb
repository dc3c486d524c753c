' Maintains per-company parameter records keyed by edition, each holding an inclusion date range,
' a revision date range and a goal limit. Records are listed in a grid on the first tab and edited
' on the second. Toolbar clicks drive the flow: include or edit opens tab 1; save validates the
' fields and calls Inclui or Edita on the data-access object; delete first checks two dependent
' tables, then calls Exclui. Grid loads, record loads and screen clearing set fLoading, so the
' change handlers ignore those programmatic updates.
Imports VBLibrary

Friend Class f77CadFichaGestaoParametro
    Inherits VBLibrary.VB6Form
    
    ''' <summary>
    ''' Data-access object: Form_Load gives it the session's database class and connection, and each
    ''' Carrega call refills its FichaGestaoParametros collection.
    ''' </summary>
    Dim o77CadFichaGestaoParametro As New o77CadFichaGestaoParametro
    ''' <summary>
    ''' Shared record object. sCarregaGrade uses it as its loop variable, sCarregaObjeto replaces it
    ''' with the loaded item, and SALVA and EXCLUI overwrite its fields before passing it on.
    ''' </summary>
    Dim o77FichaGestaoParametro As New o77FichaGestaoParametro
    
    ''' <summary>
    ''' True while code fills the controls, so the Change handlers skip CR_SetBotao during those
    ''' updates.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' Decides whether SALVA calls Inclui or Edita. INCLUI sets it; EDITA and CANCELA clear it.
    ''' </summary>
    Dim fInclusao As Boolean
    Dim fModoExibe As Boolean
    
    ''' <summary>
    ''' Dispatches on button.Key. Any runtime error jumps to Trata_Erro, which reports it, restores
    ''' the mouse pointer and leaves through Trata_Saida.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        
        Dim sSql As String = ""
    
        Select Case button.Key
        Case "SAI"
            VB6Methods.Unload6(Me)
            
        Case "SELECT"
        
        Case "EDITA"
            ' Edit mode works on whatever record grid click or double click last loaded into the
            ' fields.
            fInclusao = False
            
            SSTab1.Tab = 1
            SSTab1.TabCaption(1) = "Edição"
            SSTab1.TabEnabled(1) = True
            CRTBAR1.CR_SetBarra("211210000")
                    
        Case "INCLUI"
            sLimpaTela()
            
            fInclusao = True
        
            ' New records default to the current year as edition and 5 as goal limit; the date
            ' fields stay empty, as sLimpaTela left them.
            txtEdicao.Text = Year(Today)
            txtLimiteMetas.Text = 5
            
            CRTBAR1.CR_SetBarra("222210000")
            
            SSTab1.Enabled = True
            SSTab1.Tab = 1
            SSTab1.TabEnabled(1) = True
            SSTab1.TabCaption(1) = "Inclusão"
            
            txtEdicao.SetFocus()
        
        Case "EXCLUI"
            
            
            '--------------------------------------------------------------------------------------
            ' Atençao!Antes de remover o código abaixo, pesquisar por CR_fNaoPodeExcluir, 
            ' observando o segundo parametro.
            '--------------------------------------------------------------------------------------
            
            sSql = "SELECT Edicao FROM AVD_FICHA_GESTAO_TAB_COMP WHERE Edicao = '" & _
                   Replace(txtEdicao.Text, "'", "''") & "'"
            ' Both queries double any single quote in the edition before embedding it. If a row
            ' exists in either table, CR_fNaoPodeExcluir returns True and the delete stops.
            If CR77Lib.oModObj.CR_fNaoPodeExcluir(sSql, "Tabulação de Gestão") Then
                Exit Sub
            End If
            
             sSql = "SELECT Edicao FROM AVD_FICHA_GESTAO_TAB_META WHERE Edicao = '" & _
                   Replace(txtEdicao.Text, "'", "''") & "'"
            If CR77Lib.oModObj.CR_fNaoPodeExcluir(sSql, "Tabulação de Gestão") Then
                Exit Sub
            End If
                        
            ' If the user answers No, button 7 is clicked and nothing is deleted.
            If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then
                CRTBAR1.CR_ClicaBotao(7)
                Exit Sub
            End If
        
            ' Only the key fields are set for deletion; the other properties keep whatever the
            ' shared object already held.
            With o77FichaGestaoParametro
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .Edicao = txtEdicao.Text
            End With
            
            o77CadFichaGestaoParametro.Exclui(o77FichaGestaoParametro)
            CRTBAR1.CR_ClicaBotao(7)
        
        
        Case "SALVA"
            
            ' Checks run in a fixed order: edition, numeric goal limit, then the four dates. The
            ' first failure shows its message, focuses that field and exits without saving.
            If Trim(txtEdicao.Text) = "" Then
            
                ' Informe a Edição!
                VB6Methods.MsgBox6("Informe a Edição!", MsgBoxStyle.Critical, "Crítica")
                txtEdicao.SetFocus()
                Exit Sub
                
            End If
                        
            If Not VB6Methods.IsNumeric6(txtLimiteMetas.Text) Then
                ' Limite de Metas deve ser um valor.
                CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                txtLimiteMetas.SetFocus()
                Exit Sub
            End If
    
            ' Dates are validated on FormattedText, the text as the mask displays it, which is
            ' also the value stored.
            If Not VB6Methods.IsDate6(mskDataIniInclusao.FormattedText) Then
                ' Data inválida
                CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                mskDataIniInclusao.SetFocus()
                Exit Sub
            End If
        
            If Not VB6Methods.IsDate6(mskDataFimInclusao.FormattedText) Then
                ' Data inválida
                CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                mskDataFimInclusao.SetFocus()
                Exit Sub
            End If
        
            If Not VB6Methods.IsDate6(mskDataIniRevisao.FormattedText) Then
                ' Data inválida
                CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                mskDataIniRevisao.SetFocus()
                Exit Sub
            End If
        
            If Not VB6Methods.IsDate6(mskDataFimRevisao.FormattedText) Then
                ' Data inválida
                CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                mskDataFimRevisao.SetFocus()
                Exit Sub
            End If
            
            Me.MousePointer = 11
            
            With o77FichaGestaoParametro
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .Edicao = txtEdicao.Text
                .DataIniInclusao = mskDataIniInclusao.FormattedText
                .DataFimInclusao = mskDataFimInclusao.FormattedText
                .DataIniRevisao = mskDataIniRevisao.FormattedText
                .DataFimRevisao = mskDataFimRevisao.FormattedText
                .LimiteMetas = txtLimiteMetas.Text
            End With
            
            ' The same populated object goes to Inclui or Edita depending on fInclusao.
            If fInclusao Then
                o77CadFichaGestaoParametro.Inclui(o77FichaGestaoParametro)
            Else
                o77CadFichaGestaoParametro.Edita(o77FichaGestaoParametro)
            End If
            
            CRTBAR1.CR_ClicaBotao(7)
               
        ' Resets the form to list mode: clears the fields, returns to tab 0, disables the edit
        ' tab, unloads f77CadItemCompetencia and reloads the grid.
        Case "CANCELA"
            sLimpaTela()
            CRTBAR1.CR_SetBarra("122220000")
                    
            SSTab1.Tab = 0
            SSTab1.TabCaption(1) = "..."
            SSTab1.TabEnabled(1) = False
            
            fInclusao = False
            
            VB6Methods.Unload6(f77CadItemCompetencia)
    
            sCarregaGrade()
            
        End Select

Trata_Saida:
    Exit Sub
    
Trata_Erro:
    Call D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")

    Me.MousePointer = 0
    Resume Trata_Saida

End Sub

''' <summary>
''' Places the form with CR_s77SetLeftPos mode 0, keeps the edit tab disabled until a record is
''' chosen, and points the data-access object at the session database.
''' </summary>
Private Sub Form_Load() Handles MyBase.Load
    
    Call CR77Lib.setaHelpContextID(Me)
    
    MyBase.Icon = CR77LibView.FMDI.Icon
    Call CR77Lib.CR_s77SetLeftPos(Me, 0)
    SSTab1.Tab = 0
    SSTab1.TabCaption(1) = "..."
    SSTab1.TabEnabled(1) = False
    With Me.o77CadFichaGestaoParametro
        .BDClasse = CR77LibLogin.HSIS.BDClasse
        .BDConexao = CR77LibLogin.HSIS.BDConexao
    End With

End Sub

''' <summary>
''' Errors are ignored so the unload always completes. The form position is saved with mode 1 and
''' both objects are released.
''' </summary>
Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    On Error Resume Next

    Call CR77Lib.CR_s77SetLeftPos(Me, 1)

    o77CadFichaGestaoParametro = Nothing
    o77FichaGestaoParametro = Nothing

End Sub

''' <summary>
''' Row 0 is the header, so clicks there do nothing. An empty edition cell clicks button 7 instead
''' of loading a record.
''' </summary>
Private Sub grGrid_Click() Handles grGrid.Click

    With Me.grGrid
    
        If .Row = 0 Then Exit Sub
        
        .Col = 0
        If .Text = "" Then
            CRTBAR1.CR_ClicaBotao(7)
            Exit Sub
        End If
    
        ' The edition cell goes through CShort before sCarregaObjeto reloads that record by
        ' company and edition.
        txtEdicao.Text = CShort(.Text)
    
        Call sCarregaObjeto()
        
        Me.CRTBAR1.CR_SetBarra("211210000")
        
        ' Extends the selection to the last column so the whole row is highlighted.
        .ColSel = .Cols - 1
    
    End With
    
End Sub

''' <summary>
''' Same row handling as a single click, but afterwards clicks button 4 instead of only setting the
''' toolbar.
''' </summary>
Private Sub grGrid_DblClick() Handles grGrid.DblClick

    With Me.grGrid
    
        If .Row = 0 Then Exit Sub
        
        .Col = 0
        If .Text = "" Then
            Me.CRTBAR1.CR_ClicaBotao(7)
            Exit Sub
        End If
    
        txtEdicao.Text = CShort(.Text)
        
        Call sCarregaObjeto()
            
        Me.CRTBAR1.CR_ClicaBotao(4)
        
        .ColSel = .Cols - 1
        
    End With
    
End Sub

Private Sub mskDataFimInclusao_Change() Handles mskDataFimInclusao.Change

    ' Each date, and the goal limit, calls CR_SetBotao(6, 1) only for user edits; loads and
    ' clearing are filtered out by fLoading.
    If Not fLoading Then Call CRTBAR1.CR_SetBotao(6, 1)
    
End Sub

Private Sub mskDataFimRevisao_Change() Handles mskDataFimRevisao.Change

    If Not fLoading Then Call CRTBAR1.CR_SetBotao(6, 1)

End Sub

Private Sub mskDataIniInclusao_Change() Handles mskDataIniInclusao.Change

    If Not fLoading Then Call CRTBAR1.CR_SetBotao(6, 1)
    
End Sub

Private Sub mskDataIniRevisao_Change() Handles mskDataIniRevisao.Change

    If Not fLoading Then Call CRTBAR1.CR_SetBotao(6, 1)
    
End Sub

''' <summary>
''' Leaving the edit tab (index 1) clicks button 7, so the tab is never left with an edit still
''' open.
''' </summary>
Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

    If PreviousTab = 1 Then
        Me.CRTBAR1.CR_ClicaBotao(7)
    End If
    
End Sub

Private Sub txtDenominacao_Change()

    If Not fLoading Then Call CRTBAR1.CR_SetBotao(6, 1)

End Sub

Private Sub txtDescricao_Change()

    If Not fLoading Then Call CRTBAR1.CR_SetBotao(6, 1)
    
End Sub

''' <summary>
''' Public entry point: sets up the toolbar, allowing selection only when ModoSelecao is True, fills
''' the grid and shows the form with Show(0).
''' </summary>
Public Sub Exibe(ByVal ModoSelecao As Boolean)
          
    CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
    CRTBAR1.CR_ModeloNovo = True
    CRTBAR1.CR_PermiteSelecao = ModoSelecao
    CRTBAR1.CR_SetBarra("122220000")
    
    fModoExibe = ModoSelecao
    Call sCarregaGrade()
    Me.Show(0)

End Sub

Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
    CRTBAR1.CR_MostraTitulo(Mostra)
End Sub

''' <summary>
''' Writes the six column headers in row 0, clears the grid, then writes one row per record returned
''' by Carrega for the company.
''' </summary>
Private Sub sCarregaGrade()

    On Error GoTo Trata_Erro

    Dim iRowCount As Short
        
    Me.MousePointer = 11
    
    fLoading = True
    
    With Me.grGrid
        .Cols = 6
        .Row = 0
        .Col = 0
        .ColAlignment(0) = 4
        .ColWidth(0) = 800
        .Text = "Edição"
        .Col = 1
        .ColAlignment(1) = 4
        .ColWidth(1) = 1300
        .Text = "Data Início Inc."
        .Col = 2
        .ColAlignment(2) = 4
        .ColWidth(2) = 1300
        .Text = "Data Final Inc."
        .Col = 3
        .ColAlignment(3) = 4
        .ColWidth(3) = 1400
        .Text = "Data Início Rev."
        .Col = 4
        .ColAlignment(4) = 4
        .ColWidth(4) = 1400
        .Text = "Data Final Rev."
        .Col = 5
        .ColAlignment(5) = 4
        .ColWidth(5) = 1500
        .Text = "Limite Metas"
    End With
    
    'Limpando a grade
    Call CRObsoletas.CR_sLimpaGrid(grGrid)
    
    iRowCount = 0
    With Me.o77CadFichaGestaoParametro
        .Carrega(CR77LibLogin.HSIS.CodEmpresa, "")
        If Not .FichaGestaoParametros Is Nothing Then
            ' The form-level record field is the loop variable, so after the loop it refers to the
            ' last record listed.
            For Each o77FichaGestaoParametro In .FichaGestaoParametros
                iRowCount = iRowCount + 1
                
                With Me.grGrid
                    ' Rows grow only as needed. With Rows = 2 (header plus one row), the second
                    ' record gives iRowCount 2 > 1, so Rows becomes 3.
                    If iRowCount > .Rows - 1 Then .Rows = iRowCount + 1
                    .Row = iRowCount
                    .Col = 0
                    .Text = o77FichaGestaoParametro.Edicao
                    .Col = 1
                    .Text = Me.o77FichaGestaoParametro.DataIniInclusao
                    .Col = 2
                    .Text = Me.o77FichaGestaoParametro.DataFimInclusao
                    .Col = 3
                    .Text = Me.o77FichaGestaoParametro.DataIniRevisao
                    .Col = 4
                    .Text = Me.o77FichaGestaoParametro.DataFimRevisao
                    .Col = 5
                    .Text = Me.o77FichaGestaoParametro.LimiteMetas
                End With
                
                ' DoEvents keeps the form responsive during long loads; fLoading remains True, so
                ' Change events raised meanwhile are still ignored.
                Call VB6Methods.DoEvents6()
                
            Next o77FichaGestaoParametro
        End If
    End With
    
    ' The tab control is enabled only when at least one record was listed.
    If iRowCount > 0 Then Me.SSTab1.Enabled = True

' Reached on both normal exit and error, so fLoading and the pointer are always reset.
Trata_Saida:

    fLoading = False
    Me.MousePointer = 0
    
    Exit Sub
    
Trata_Erro:
    Call D_DES.J_sExibeMsg(Err, "sCarregaGrade")
    Resume Trata_Saida

End Sub

''' <summary>
''' Reloads a single record by company and the edition in txtEdicao, and copies its fields into the
''' controls with change tracking suppressed.
''' </summary>
Private Sub sCarregaObjeto()

On Error GoTo Trata_Erro
    
    Me.MousePointer = 11    ' Ampulheta
    fLoading = True
    
    With Me.o77CadFichaGestaoParametro
        .Carrega(CR77LibLogin.HSIS.CodEmpresa, Me.txtEdicao.Text)
        If Not .FichaGestaoParametros Is Nothing Then
            ' Item(1) is the first element of the returned collection; if the collection is
            ' Nothing, the controls keep their values.
            Me.o77FichaGestaoParametro = .Item(1)
            With Me.o77FichaGestaoParametro
                txtEdicao.Text = .Edicao
                mskDataIniInclusao.Text = .DataIniInclusao
                mskDataFimInclusao.Text = .DataFimInclusao
                mskDataIniRevisao.Text = .DataIniRevisao
                mskDataFimRevisao.Text = .DataFimRevisao
                ' The goal limit passes through CShort before it reaches the text box.
                txtLimiteMetas.Text = CShort(.LimiteMetas)
                            
            End With
        End If
    End With

Trata_Saida:
    fLoading = False
    Me.MousePointer = 0
    Exit Sub
    
Trata_Erro:
    Call D_DES.J_sExibeMsg(Err, "sCarregaObjeto")
    Resume Trata_Saida


End Sub

''' <summary>
''' Empties every input with fLoading set, so clearing raises no edit flag.
''' </summary>
Private Sub sLimpaTela()

    On Error GoTo Trata_Erro

    Me.MousePointer = 11    ' Ampulheta
    fLoading = True
    
    txtEdicao.Text = ""

    ' Each mask is removed before clearing and restored afterwards, so the date field ends up
    ' truly empty.
    mskDataIniInclusao.Mask = ""
    mskDataIniInclusao.Text = ""
    mskDataIniInclusao.Mask = "99/99/9999"

    mskDataFimInclusao.Mask = ""
    mskDataFimInclusao.Text = ""
    mskDataFimInclusao.Mask = "99/99/9999"
    
    mskDataIniRevisao.Mask = ""
    mskDataIniRevisao.Text = ""
    mskDataIniRevisao.Mask = "99/99/9999"

    mskDataFimRevisao.Mask = ""
    mskDataFimRevisao.Text = ""
    mskDataFimRevisao.Mask = "99/99/9999"

    txtLimiteMetas.Text = ""   'Limite de Metas
        
Trata_Saida:

    fLoading = False
    Me.MousePointer = 0
    
    Exit Sub
    
Trata_Erro:
    Call D_DES.J_sExibeMsg(Err, "sLimpaTela")
    Resume Trata_Saida

End Sub

Private Sub txtLimiteMetas_Change() Handles txtLimiteMetas.Change

    If Not fLoading Then Call CRTBAR1.CR_SetBotao(6, 1)
    
End Sub

End Class
