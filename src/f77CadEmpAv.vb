' A form that lists companies for one evaluator in a grid and lets the user link or unlink each
' company by double-clicking its row. The caller sets CodAvaliador and NomeAvaliador before the
' form loads. Form_Load shows them in the status bar, loads the companies through oCadEmpAval, and
' marks the rows already linked to this evaluator with the picOK picture. A double-click reads
' that mark to choose between Exclui, after confirmation, and Inclui, then updates the mark and
' writes an audit entry.
Imports VB = Microsoft.VisualBasic

Class f77CadEmpAv
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Used for the status bar, the company query, the row marks and every Inclui or Exclui call,
    ''' so it must be set before Load.
    ''' </summary>
    Public Property CodAvaliador() As Short
    Public Property NomeAvaliador() As String = ""

    ''' <summary>
    ''' Gets its connection in Form_Load and is reused by the double-click handler, so both depend
    ''' on Load having run first.
    ''' </summary>
    Private oCadEmpAval As New o77CadEmpAvalAv

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1

        ' Only the "SAI" key closes the form; any other key just resets the pointer at L0.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
        End Select

L0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        Dim ErrNum As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L0

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Dim iLinha As Short

        setaHelpContextID(Me)

        On Error GoTo L1

        Me.Icon = FMDI.Icon

        Dim oaval As New o77AvalEmpAv

        CRTBAR1.CR_SetBarra("00001")

        Me.stBar.Panels(1).Text = CStr(CodAvaliador)
        Me.stBar.Panels(2).Text = NomeAvaliador

        'Redimensiona o grid
        Grid1.Rows = Me.Grid1.Height / 230
        Grid1.Cols = 3

        ' Organiza Grid1
        Grid1.ColWidth(0) = 650
        Grid1.ColWidth(1) = 3670
        Grid1.ColWidth(2) = 450

        Grid1.FixedAlignment(0) = 2
        Grid1.FixedAlignment(1) = 2
        Grid1.FixedAlignment(2) = 2

        'Cabeçalho
        Grid1.Row = 0
        Grid1.Col = 0 : Grid1.Text = " # "
        Grid1.Col = 1 : Grid1.Text = "Empresa"
        Grid1.Col = 2 : Grid1.Text = " "

        ' Painting stays off while rows are filled; L0 turns it back on, and the error handler
        ' resumes there too.
        Grid1.Redraw = False

        With oCadEmpAval
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao

            .BuscaVincEmpresa(CodAvaliador)

            iLinha = 1
            For Each oaval In .AvaliadoresEmp
                Grid1.Row = iLinha
                Grid1.Col = 0 : Grid1.Text = oaval.CodEmpresa
                Grid1.Col = 1 : Grid1.Text = oaval.NomeEmp
                Grid1.Col = 2

                ' A row is marked when the record's evaluator equals this form's. The double-click
                ' handler later reads this picture to decide between linking and unlinking.
                If oaval.CodAvaliador = Me.CodAvaliador Then
                    Grid1.CellPicture = Me.picOK.Picture
                Else
                    Grid1.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If

                iLinha += 1
                ' Adds rows once the height-based count is used up. With 10 rows, after data row 9
                ' iLinha becomes 10, which is greater than 9, so Rows becomes 11.
                If iLinha > Grid1.Rows - 1 Then
                    Grid1.Rows = iLinha + 1
                End If

            Next

        End With

        CRTBAR1.CR_SetBarra("0")

L0:
        Grid1.Redraw = True
        Exit Sub

L1:
        Dim ErrNum As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        oCadEmpAval = Nothing

    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click

        With Grid1

            .Col = 0

            If (.Text = "") Then

                ' Nada

            Else
            End If
        End With

    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick

        Dim nomeEmpresa As String = ""
        Dim codEmpresa As String = ""

        On Error GoTo L1

        With Grid1

            .Col = 0

            ' A row with no code, such as a spare row past the list, is ignored.
            If (.Text = "") Then

                ' Nada

            Else

                codEmpresa = .Text       ' código da empresa
                .Col = 1
                nomeEmpresa = .Text      ' nome da empresa
                ' The mark is in column 2, so the current column must move there before
                ' CellPicture is read.
                .Col = 2

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                'Inserir ou excluir baseando-se na exibição do 'V'
                If .CellPicture Is Me.picOK.Picture Then
                    ' Any answer other than Yes jumps to L0, which only restores the pointer and
                    ' column.
                    If oErr.CR_Msg(553, 36, "Confirmação") <> vbYes Then
                        GoTo L0
                    End If

                    ' The mark is cleared after Exclui runs, so a delete call that raises
                    ' leaves the grid as it was.
                    oCadEmpAval.Exclui(CodAvaliador, codEmpresa)

                    .CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)

                    ' The audit text joins the evaluator code, company code and company name with
                    ' hyphens.
                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    oAudit.CR_Registra("Avaliadores/Empresa/Exclui: " & CodAvaliador & "-" & codEmpresa & "-" & nomeEmpresa)
                Else
                    oCadEmpAval.Inclui(CodAvaliador, codEmpresa)

                    ' The mark is set only after Inclui returns. If Inclui raises, the error
                    ' handler leaves the row unmarked.
                    Me.Grid1.CellPicture = Me.picOK.Picture

                    oAudit.CR_aNroModulo = HSIS.NroModulo
                    oAudit.CR_Registra("Avaliadores/Empresa/Inclui: " & CodAvaliador & "-" & codEmpresa & "-" & nomeEmpresa)
                End If
L0:
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Grid1.Col = 0
            End If
        End With
        Exit Sub

' This handler does not resume to L0, so it restores the pointer itself.
L1:
        Dim ErrNum As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

End Class
