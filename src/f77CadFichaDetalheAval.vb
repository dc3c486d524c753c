' Lets the user set how many evaluators of each kind take part in an evaluation form. There is one
' count per quadrant, and an optional grid of extra evaluator types. Exibe either returns the
' previous selection at once through the Selecao event, or builds the toolbar, grid and combos,
' fills them from the database in mode 0, and shows the form modally. On save, the quadrant combos
' and grid rows become o77ParamDetTpAval items in mAvaliadores. These are also copied into the
' globals G_Avaliadores and G_Type_Avaliadores and handed back through Selecao before the form
' unloads. mSalvo tracks whether a save, cancel or early return already happened, so unloading
' without one makes the form click toolbar button 7 itself.
Imports ADODB
Imports VB = Microsoft.VisualBasic

Partial Friend Class f77CadFichaDetalheAval
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Raised on save, on cancel and on the early return in Exibe. pCancela is True only on cancel,
    ''' and the last argument is Nothing at every raise in this form.
    ''' </summary>
    Event Selecao(ByVal mAvaliadores As Collection, ByRef pFD As o77ParamDet, ByVal pCancela As Boolean, ByVal pType_Avaliadores As Object)
    ''' <summary>
    ''' Holds o77ParamDetTpAval items. It is rebuilt on save, replaced by an empty collection on
    ''' cancel, and taken from G_Avaliadores on the early return in Exibe.
    ''' </summary>
    Private mAvaliadores As New Collection
    ''' <summary>
    ''' When 1, the extra-evaluator frame is enabled and sCarregaGridAvaliadores writes non-quadrant
    ''' types into the grid. Any other value leaves the frame disabled.
    ''' </summary>
    Private mUsaAvalExtra As Short
    ''' <summary>
    ''' When 0, Exibe preloads the counts saved in oFD. When nonzero and G_Type_Avaliadores.Q1 is
    ''' set, Exibe skips showing the form.
    ''' </summary>
    Private mModo As Short
    ''' <summary>
    ''' Set once a save, cancel or early return has raised Selecao. Form_Unload and the SAI button
    ''' check it before closing.
    ''' </summary>
    Private mSalvo As Boolean
    Private oFP As New o77Param
    Private oSP As New o77SubParam
    Private oFD As New o77ParamDet
    ''' <summary>
    ''' Type number of the grid row last clicked, or 0 when none is selected. cmdRemove_Click uses
    ''' it to find the row to delete.
    ''' </summary>
    Private mTipoAvaliador As Short
    ''' <summary>
    ''' Quadrant codes read from ADC_TIPO_FICHAS, used to match saved types 5 and 6 to a quadrant
    ''' combo.
    ''' </summary>
    Friend Structure td_Quadrantes
        Public Q1 As Short
        Public Q2 As Short
        Public Q3 As Short
        Public Q4 As Short
    End Structure


    Public Property CR_Avaliadores() As Microsoft.VisualBasic.Collection
        Get
            CR_Avaliadores = mAvaliadores
        End Get
        Set(ByVal Value As Microsoft.VisualBasic.Collection)
            mAvaliadores = Value
        End Set
    End Property

    ''' <summary>
    ''' These write-only properties must be set before Exibe, which reads mModo, mUsaAvalExtra, oSP
    ''' and oFD.
    ''' </summary>
    Public WriteOnly Property Modo() As Short
        Set(ByVal Value As Short)
            mModo = Value
        End Set
    End Property

    Public WriteOnly Property UsaAvalExtra() As Short
        Set(ByVal Value As Short)
            mUsaAvalExtra = Value
        End Set
    End Property

    Public WriteOnly Property CR_Param() As o77Param
        Set(ByVal Value As o77Param)
            oFP = Value
        End Set
    End Property

    Public WriteOnly Property CR_SubParam() As o77SubParam
        Set(ByVal Value As o77SubParam)
            oSP = Value
        End Set
    End Property

    Public WriteOnly Property CR_ParamDet() As o77ParamDet
        Set(ByVal Value As o77ParamDet)
            oFD = Value
        End Set
    End Property

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim g As Short
        On Error GoTo err_CRTBAR1_Button
        Select Case Button.Key
            ' Order matters here. The collection is built first, mSalvo is set before Unload6 so
            ' Form_Unload does not click button 7, and the globals are filled before the event is
            ' raised.
            Case "SALVA"
                Call sSelecionaAvaliadores()
                mSalvo = True
                Call AtualizaType_Avaliadores()
                G_Avaliadores = mAvaliadores

                RaiseEvent Selecao(mAvaliadores, oFD, False, Nothing)

                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "CANCELA"
                ' The caller receives an empty collection with pCancela True. mSalvo is set before
                ' unloading so the unload path does not act again.
                mAvaliadores = New Collection
                RaiseEvent Selecao(mAvaliadores, oFD, True, Nothing)
                mSalvo = True
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "SAI"
                ' Closing before any save or cancel clicks toolbar button 7 and returns without
                ' unloading here.
                If Not mSalvo Then
                    CRTBAR1.CR_ClicaBotao(7)
                    Exit Sub
                Else
                    VBLibrary.VB6Methods.Unload6(Me)
                End If
        End Select
exit_CRTBAR1_Button:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

err_CRTBAR1_Button:
        ' Any error is shown through oErr and then execution falls to the exit label, which resets
        ' the mouse pointer.
        g = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume exit_CRTBAR1_Button
    End Sub

    ''' <summary>
    ''' Each quadrant code is the first character of the combo text, so "3 - Pares" gives 3 and an
    ''' empty combo gives 0. The quantity is copied as text. Grid row i goes to AvalExterno(i - 1),
    ''' and empty rows store 0 and 0.
    ''' </summary>
    Private Sub AtualizaType_Avaliadores()
        G_Type_Avaliadores.Q1 = Val(VB.Left(cbQ1.Text, 1))
        G_Type_Avaliadores.qtdQ1 = cbQTD1.Text
        G_Type_Avaliadores.Q2 = Val(VB.Left(cbQ2.Text, 1))
        G_Type_Avaliadores.qtdQ2 = cbQTD2.Text
        G_Type_Avaliadores.Q3 = Val(VB.Left(cbQ3.Text, 1))
        G_Type_Avaliadores.qtdQ3 = cbQTD3.Text
        G_Type_Avaliadores.Q4 = Val(VB.Left(cbQ4.Text, 1))
        G_Type_Avaliadores.qtdQ4 = cbQTD4.Text
        Dim i As Short
        Dim tpAvalExt As Type_AvalExterno
        With grExtra
            For i = 1 To .Rows - 1
                tpAvalExt.tpAE = Val(.TextMatrix(i, 0))
                tpAvalExt.qtdAE = Val(.TextMatrix(i, 1))
                G_Type_Avaliadores.AvalExterno(i - 1) = tpAvalExt
            Next
        End With
    End Sub

    ''' <summary>
    ''' Builds the collection with grid extras first, then quadrants 1 to 4 in order. A type number
    ''' is the text before the first "-", so "2 - Fornecedor" gives 2. Empty grid rows are skipped.
    ''' </summary>
    Private Sub sSelecionaAvaliadores()
        Dim i As Short
        Dim oTpAval As New o77ParamDetTpAval
        mAvaliadores = New Collection

        With grExtra
            For i = 1 To .Rows - 1
                .Row = i
                .Col = 0
                If CStr(.Text) <> "" Then
                    oTpAval = New o77ParamDetTpAval
                    ' The cell text must contain "-". Rows filled by cmdAdicionaAval_Click or
                    ' sCarregaGridAvaliadores always do.
                    oTpAval.TipoAvaliador = CShort(Trim(VB.Left(.Text, InStr(.Text, "-") - 1)))
                    .Col = 1
                    oTpAval.QtdAvaliadores = CShort(.Text)
                    mAvaliadores.Add(oTpAval)
                End If
            Next
        End With

        ' Quadrant codes are remapped 1→0, 2→4, 3→5, 4→6, so quadrant entries use 0, 4, 5 and 6
        ' while grid extras keep 1 to 3. sCarregaGridAvaliadores reads them back with the same
        ' numbering. A combo with no items adds nothing.
        If cbQ1.ListCount > 0 Then
            oTpAval = New o77ParamDetTpAval
            oTpAval.TipoAvaliador = CShort(Trim(VB.Left(cbQ1.Text, InStr(cbQ1.Text, "-") - 1)))
            Select Case oTpAval.TipoAvaliador
                Case 1
                    oTpAval.TipoAvaliador = 0
                Case 2
                    oTpAval.TipoAvaliador = 4
                Case 3
                    oTpAval.TipoAvaliador = 5
                Case 4
                    oTpAval.TipoAvaliador = 6
            End Select
            ' The quantity combos hold "1" to "5", so the stored quantity is the selected number,
            ' not the index.
            oTpAval.QtdAvaliadores = cbQTD1.List(cbQTD1.ListIndex)
            mAvaliadores.Add(oTpAval)
        End If

        If cbQ2.ListCount > 0 Then
            oTpAval = New o77ParamDetTpAval
            oTpAval.TipoAvaliador = CShort(Trim(VB.Left(cbQ2.Text, InStr(cbQ2.Text, "-") - 1)))
            Select Case oTpAval.TipoAvaliador
                Case 1
                    oTpAval.TipoAvaliador = 0
                Case 2
                    oTpAval.TipoAvaliador = 4
                Case 3
                    oTpAval.TipoAvaliador = 5
                Case 4
                    oTpAval.TipoAvaliador = 6
            End Select
            oTpAval.QtdAvaliadores = cbQTD2.List(cbQTD2.ListIndex)
            mAvaliadores.Add(oTpAval)
        End If

        If cbQ3.ListCount > 0 Then
            oTpAval = New o77ParamDetTpAval
            oTpAval.TipoAvaliador = CShort(Trim(VB.Left(cbQ3.Text, InStr(cbQ3.Text, "-") - 1)))
            Select Case oTpAval.TipoAvaliador
                Case 1
                    oTpAval.TipoAvaliador = 0
                Case 2
                    oTpAval.TipoAvaliador = 4
                Case 3
                    oTpAval.TipoAvaliador = 5
                Case 4
                    oTpAval.TipoAvaliador = 6
            End Select
            oTpAval.QtdAvaliadores = cbQTD3.List(cbQTD3.ListIndex)
            mAvaliadores.Add(oTpAval)
        End If

        If cbQ4.ListCount > 0 Then
            oTpAval = New o77ParamDetTpAval
            oTpAval.TipoAvaliador = CShort(Trim(VB.Left(cbQ4.Text, InStr(cbQ4.Text, "-") - 1)))
            Select Case oTpAval.TipoAvaliador
                Case 1
                    oTpAval.TipoAvaliador = 0
                Case 2
                    oTpAval.TipoAvaliador = 4
                Case 3
                    oTpAval.TipoAvaliador = 5
                Case 4
                    oTpAval.TipoAvaliador = 6
            End Select
            oTpAval.QtdAvaliadores = cbQTD4.List(cbQTD4.ListIndex)
            mAvaliadores.Add(oTpAval)
        End If

    End Sub


    Public Sub Exibe(ByRef pModoSelecao As Boolean)
        ' Early return: when a previous selection exists in the globals and the mode is not 0, it
        ' is reused without showing the form.
        If G_Type_Avaliadores.Q1 <> 0 And mModo <> 0 Then
            mSalvo = True
            mAvaliadores = G_Avaliadores
            RaiseEvent Selecao(mAvaliadores, oFD, False, Nothing)
            VBLibrary.VB6Methods.Unload6(Me)

        Else
            CRTBAR1.CR_SetBarra("0001100")
            CRTBAR1.CR_ModeloNovo = True
            CRTBAR1.CR_PermiteSelecao = True
            ' The extras frame is disabled by default and enabled only when mUsaAvalExtra is 1,
            ' which also fills the type combo.
            fraExtras.Enabled = False
            If mUsaAvalExtra = 1 Then
                fraExtras.Enabled = True
                Call sCarregaTiposAvaliadores()
            End If
            ' The grid must be rebuilt and the quantity combos filled before
            ' sCarregaGridAvaliadores writes grid rows and sets combo ListIndex values.
            Call sMontaGrid()
            Call sCarregaQuadrantes(oSP)
            If mModo = 0 Then
                Call sCarregaGridAvaliadores(oFD)
            End If
            ' Shown modally, so Exibe returns only after the form closes.
            Me.Show(1, Nothing)
        End If

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
    End Sub
    ''' <summary>
    ''' Row 0 is the header and is ignored. Only a non-empty data row enables Remove and records its
    ''' type. ColSel highlights the whole row.
    ''' </summary>
    Private Sub grExtra_Click() Handles grExtra.Click

        cmdRemove.Enabled = False
        mTipoAvaliador = 0
        With grExtra
            .Col = 0

            If .Row > 0 Then
                If Trim(.Text) <> "" Then
                    cmdRemove.Enabled = True
                    mTipoAvaliador = CShort(Trim(VB.Left(.Text, InStr(.Text, "-") - 1)))
                End If
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Closing the window without a prior save or cancel clicks toolbar button 7 first.
        If Not mSalvo Then
            CRTBAR1.CR_ClicaBotao(7)
        End If
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Maps extra types 1 to 3 to the grid label. Any other value leaves the result unset.
    ''' </summary>
    Private Function fBuscaNomeTipoAvaliador(ByVal pTipoAvaliador As Short) As String
        '---informa o Nome do Tipo do Avaliador na coluna
        Select Case pTipoAvaliador
            Case 1
                fBuscaNomeTipoAvaliador = "1 - Cliente"
            Case 2
                fBuscaNomeTipoAvaliador = "2 - Fornecedor"
            Case 3
                fBuscaNomeTipoAvaliador = "3 - Parceiro"
        End Select
    End Function

    ''' <summary>
    ''' Labels follow the same "n - name" form that the parsing code splits on "-".
    ''' </summary>
    Private Sub sCarregaTiposAvaliadores()
        cbTipoAvaliador.Clear()
        cbTipoAvaliador.AddItem("1 - Cliente")
        cbTipoAvaliador.AddItem("2 - Fornecedor")
        cbTipoAvaliador.AddItem("3 - Parceiro")
        cbTipoAvaliador.ListIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds an empty two-column grid with a header row and nine data rows, which clears any
    ''' earlier entries.
    ''' </summary>
    Private Sub sMontaGrid()
        With grExtra
            .Clear()
            .Cols = 2
            .Rows = 10
            .Row = 0
            .Col = 0
            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 4030
            .Text = "Tipo Avaliador"
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 1500
            .Text = "Quantidade"
        End With
    End Sub

    ''' <summary>
    ''' Reloads the saved selection for the form key in pParamDet. Quadrant types set the matching
    ''' quantity combo, and extra types fill grid rows.
    ''' </summary>
    Private Sub sCarregaGridAvaliadores(ByVal pParamDet As o77ParamDet)
        Dim oTpAval As New o77ParamDetTpAval
        Dim i As Short

        Dim oCadParamTpAval As New o77CadParamDetTpAval
        Dim colTpAvaliadores As New Collection
        Dim mstrSql As String = ""
        Dim rs As Recordset
        Dim cmdSql As ADODB.Command
        Dim tpQuad As td_Quadrantes

        On Error GoTo errLoc
        '---inicializa as propriedades do objeto
        oCadParamTpAval.BDConexao = HSIS.BDConexao
        oCadParamTpAval.BDClasse = HSIS.BDClasse

        '---carrega os tipos de avaliadores
        With pParamDet
            ' Loads the saved evaluator types for this edition, company, key and evaluation type.
            colTpAvaliadores = oCadParamTpAval.Carrega(.Edicao, .CodEmpresa, .ChvIdentificacao, .TipoAvaliacao)
        End With

        '--carrega os quadrantes
        mstrSql = "select * from ADC_TIPO_FICHAS"
        mstrSql = mstrSql & " where CodEmpresa = ?"
        mstrSql = mstrSql & " and Edicao = ?"
        mstrSql = mstrSql & " and TipoFicha = ?"

        cmdSql = New ADODB.Command
        cmdSql.ActiveConnection = HSIS.BDConexao
        cmdSql.CommandText = mstrSql
        ' Appending "" turns a missing value into an empty string, and the size is kept at least
        ' 1.
        cmdSql.Parameters.Append(cmdSql.CreateParameter("CodEmpresa", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(pParamDet.CodEmpresa & "")), pParamDet.CodEmpresa & ""))
        cmdSql.Parameters.Append(cmdSql.CreateParameter("Edicao", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(pParamDet.Edicao & "")), pParamDet.Edicao & ""))
        cmdSql.Parameters.Append(cmdSql.CreateParameter("TipoFicha", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4, CInt(pParamDet.TipoAvaliacao)))
        rs = cmdSql.Execute()

        ' With no matching row, tpQuad stays all zeros, so no quadrant case below matches and the
        ' combos keep index 0.
        If Not rs.EOF Then
            tpQuad.Q1 = rs.Fields("Q1").Value
            tpQuad.Q2 = rs.Fields("Q2").Value
            tpQuad.Q3 = rs.Fields("Q3").Value
            tpQuad.Q4 = rs.Fields("Q4").Value
        End If
        rs.Close()

        ' Only extra types are added here. Saving rebuilds the whole collection anyway.
        mAvaliadores = New Collection

        i = 1

        With grExtra
            For Each oTpAval In colTpAvaliadores
                Select Case oTpAval.TipoAvaliador
                    Case 5
                        ' Finds which quadrant slot holds code 3. For example, with Q1=1, Q2=2,
                        ' Q3=3 it sets cbQTD3, and quantity 2 selects index 1 ("2").
                        Select Case 3
                            Case tpQuad.Q1
                                cbQTD1.ListIndex = oTpAval.QtdAvaliadores - 1
                            Case tpQuad.Q2
                                cbQTD2.ListIndex = oTpAval.QtdAvaliadores - 1
                            Case tpQuad.Q3
                                cbQTD3.ListIndex = oTpAval.QtdAvaliadores - 1
                            Case tpQuad.Q4
                                cbQTD4.ListIndex = oTpAval.QtdAvaliadores - 1
                        End Select
                    Case 6
                        ' Same lookup for quadrant code 4, which saved type 6 maps back to.
                        Select Case 4
                            Case tpQuad.Q1
                                cbQTD1.ListIndex = oTpAval.QtdAvaliadores - 1
                            Case tpQuad.Q2
                                cbQTD2.ListIndex = oTpAval.QtdAvaliadores - 1
                            Case tpQuad.Q3
                                cbQTD3.ListIndex = oTpAval.QtdAvaliadores - 1
                            Case tpQuad.Q4
                                cbQTD4.ListIndex = oTpAval.QtdAvaliadores - 1
                        End Select
                    ' Types 0 and 4 (quadrants 1 and 2) are skipped, so their quantity combos stay
                    ' at "1".
                    Case 0
                    Case 4
                    Case Else
                        ' Extras fill consecutive rows from row 1 onward, and only when the extras
                        ' feature is on.
                        If mUsaAvalExtra = 1 Then
                            .Row = i
                            .Col = 0
                            .Text = fBuscaNomeTipoAvaliador(oTpAval.TipoAvaliador)
                            .Col = 1
                            .Text = oTpAval.QtdAvaliadores
                            mAvaliadores.Add(oTpAval)
                            i = i + 1
                        End If
                End Select
            Next
        End With
        Exit Sub
errLoc:
        ' Any failure shows a generic message, and the recordset is closed only if it is still
        ' open.
        VBLibrary.VB6Methods.MsgBox6("erro sCarregaGridAvaliadores", MsgBoxStyle.OkOnly, Nothing)
        If Not rs Is Nothing Then
            If (rs.State And ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rejects a type whose label already appears in column 0. Otherwise the type and quantity go
    ''' into the first empty row, and the grid grows by one row.
    ''' </summary>
    Private Sub cmdAdicionaAval_Click() Handles cmdAdicionaAval.Click
        Dim i As Short
        Dim oCad As New o77CadParamDetTpAval
        Dim oTpAvaliador As New o77ParamDetTpAval

        With grExtra
            .Col = 0
            For i = 1 To .Rows - 1
                .Row = i
                If .Text = cbTipoAvaliador.List(cbTipoAvaliador.ListIndex) Then
                    Call VBLibrary.VB6Methods.MsgBox6("Já existe este tipo de avaliador! Para alterar remova e cadastre novamente.", MsgBoxStyle.Critical, "Aviso")
                    Exit Sub
                End If
            Next

            .Col = 0
            For i = 1 To .Rows - 1
                .Row = i
                If .Text = "" Then
                    .Text = cbTipoAvaliador.List(cbTipoAvaliador.ListIndex) & ""
                    .Col = 1
                    .Text = cbQtdAval.List(cbQtdAval.ListIndex) & ""
                    .Rows = .Rows + 1
                    Exit For
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Deletes the first row whose type number equals the selected one. The grid then regrows by
    ''' one row so the row count stays the same, and the selection is cleared.
    ''' </summary>
    Private Sub cmdRemove_Click() Handles cmdRemove.Click
        Dim i As Short

        With grExtra
            .Col = 0
            For i = 1 To .Rows - 1
                .Row = i
                ' mTipoAvaliador is a Short compared with the parsed text, relying on VB implicit
                ' conversion.
                If mTipoAvaliador = Trim(VB.Left(.Text, InStr(.Text, "-") - 1)) Then
                    .RemoveItem(i)
                    .Rows = .Rows + 1
                    cmdRemove.Enabled = False
                    mTipoAvaliador = 0
                    Exit For
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Fills a quantity combo with "1" to "5" and selects "1". sCarregaGridAvaliadores relies on
    ''' this when it uses quantity minus one as the index.
    ''' </summary>
    Private Sub sCarregaQTD(ByRef pCombo As VBLibrary.VB6ComboBox)
        Dim Conta As Short
        pCombo.Clear()
        For Conta = 1 To 5 Step 1
            pCombo.AddItem((CStr(Conta) & ""))
        Next
        pCombo.ListIndex = 0
    End Sub

    ''' <summary>
    ''' Quadrant labels for codes 1 to 4. Other codes give "".
    ''' </summary>
    Private Function fBuscaQuadrante(ByVal pQuadrante As Short) As String
        fBuscaQuadrante = ""
        Select Case pQuadrante
            Case 1
                fBuscaQuadrante = "1 - Auto-avaliação"
            Case 2
                fBuscaQuadrante = "2 - Gestor"
            Case 3
                fBuscaQuadrante = "3 - Pares"
            Case 4
                fBuscaQuadrante = "4 - Subordinados"
        End Select
    End Function

    ''' <summary>
    ''' Each quadrant combo gets at most one item, taken from oSP. Its quantity combo is enabled
    ''' here only for codes above 2 (Pares, Subordinados), so for example Q1=2 adds "2 - Gestor"
    ''' without enabling cbQTD1.
    ''' </summary>
    Private Sub sCarregaQuadrantes(ByVal pSP As o77SubParam)
        Me.sCarregaQTD(Me.cbQTD1)
        Me.sCarregaQTD(Me.cbQTD2)
        Me.sCarregaQTD(Me.cbQTD3)
        Me.sCarregaQTD(Me.cbQTD4)
        Me.sCarregaQTD(Me.cbQtdAval)

        'Quadrante (quadrante1)
        If pSP.Q1 > 0 Then
            Me.cbQ1.AddItem(fBuscaQuadrante(pSP.Q1))
            Me.cbQ1.ListIndex = 0
            If pSP.Q1 > 2 Then
                cbQTD1.Enabled = True
            End If
        End If

        'Quadrante (quadrante2)
        If pSP.Q2 > 0 Then
            Me.cbQ2.AddItem(fBuscaQuadrante(pSP.Q2))
            Me.cbQ2.ListIndex = 0
            If pSP.Q2 > 2 Then
                cbQTD2.Enabled = True
            End If
        End If

        'Quadrante (quadrante3)
        If pSP.Q3 > 0 Then
            Me.cbQ3.AddItem(fBuscaQuadrante(pSP.Q3))
            Me.cbQ3.ListIndex = 0
            If pSP.Q3 > 2 Then
                cbQTD3.Enabled = True
            End If
        End If

        'Quadrante (quadrante4)
        If pSP.Q4 > 0 Then
            Me.cbQ4.AddItem(fBuscaQuadrante(pSP.Q4))
            Me.cbQ4.ListIndex = 0
            If pSP.Q4 > 2 Then
                cbQTD4.Enabled = True
            End If
        End If
    End Sub

End Class
