' Modal picker that lists job records from ces_cargo with Habilitado other than 1, lets the user
' tick rows with a picture in column 0, and on the toolbar SELECT button raises Selecao with the
' ticked rows before unloading. Exibe shows the form modally, which fires Form_Load, and Form_Load
' fills the grid through sCarregaGrade. CR_CM and Colecao are read while the grid loads, so they
' must be set before Exibe to affect the eligibility filter and which rows start ticked. A tick is
' recognised only by reference equality with picOk.Picture, so every marking path assigns that
' same object.
Partial Friend Class f77SelCargosElegiveis
    Inherits VBLibrary.VB6Form

    'Declaração de Evento
    Public Event Selecao(ByVal pColecao As Collection)

    Private sUsrPrivInd As String = ""
    Private fLoading As Boolean
    Private fInclusao As Boolean
    Private fModoExibe As Boolean

    Private mColecao As New Collection

    ''' <summary>
    ''' Running count of ticked rows; the mark-all and clear-all handlers reset it to 0 and the
    ''' click handler adjusts it by one.
    ''' </summary>
    Private grGrid_count As Short
    Private mCM As Short
    Private mCnx As ADODB.Connection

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

    Public Property CR_CM() As Short
        Get
            Return mCM
        End Get
        Set(ByVal Value As Short)
            mCM = Value
        End Set
    End Property

    Public Property Colecao() As Collection
        Get
            Return mColecao
        End Get
        Set(ByVal Value As Collection)
            mColecao = Value
        End Set
    End Property

    Private Sub cmdDesmarcarTodos_Click() Handles cmdDesmarcarTodos.Click
    Dim i As Short
        grGrid_count = 0
        CRTBAR1.CR_SetBarra("0000010")

        With grGrid
            .Redraw = False
            ' Row 0 is the header, and padding rows have an empty code column, so both are left
            ' alone.
            For i = 1 To .Rows - 1
                .Row = i
                .Col = 1
                If .Text <> "" Then
                    .Col = 0
                    .CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If
            Next i
            .Redraw = True
        End With

    End Sub


    Private Sub cmdMarcarTodos_Click() Handles cmdMarcarTodos.Click
    Dim i As Short
        With grGrid
            .Redraw = False
            grGrid_count = 0
            CRTBAR1.CR_SetBarra("0000010")
            For i = 1 To .Rows - 1
                .Row = i
                .Col = 1
                If .Text <> "" Then
                    .Col = 0
                    .CellPicture = picOk.Picture
                    grGrid_count += 1
                End If
            Next i
            .Redraw = True
        End With

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As Object) Handles CRTBAR1.Clicado
        On Error GoTo MyErrorHandler
        ' SAI closes without raising Selecao. SELECT rebuilds the collection first, so handlers
        ' receive the current ticks.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "SELECT"
                sAtualizaColecao()
                RaiseEvent Selecao(mColecao)
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                VBLibrary.VB6Methods.Unload6(Me)
        End Select
MyExitHandler:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' The error is reported and control goes on to MyExitHandler, so the pointer is reset and the form
' stays open.
MyErrorHandler:
        J_sExibeMsg(Err, "Operação")
        Resume MyExitHandler
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        'Permissões
        sUsrPrivInd = D_Priv.Compet
        With oAudit
            .CR_iClasseBD = HSIS.BDClasse
            .CR_iConexao = HSIS.BDConexao
        End With
        sCarregaGrade()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub

    Private Sub grGrid_Click() Handles grGrid.Click
    ' Row is the one just clicked. Rows without a code are padding and do not toggle.
    With grGrid
        .Col = 1
        If .Text <> "" Then
            .Col = 0
            If grGrid.CellPicture Is picOk.Picture Then
                grGrid.CellPicture = VBLibrary.VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                grGrid_count -= 1
            Else
                grGrid.CellPicture = picOk.Picture
                grGrid_count += 1
            End If
            CRTBAR1.CR_SetBarra("0000010")
        End If
    End With

    End Sub

    Public Sub sAtualizaColecao()
    Dim i As Short
    Dim sKey As String

        ' A new Collection replaces the old one, so any reference taken earlier from Colecao keeps
        ' its previous contents.
        mColecao = New Collection
        With grGrid
            .Col = 0
            For i = 0 To .Rows - 1
                .Row = i
                If (.CellPicture Is picOk.Picture) Then
                    ' The code is right-padded with spaces, or cut, to exactly 8 characters, e.g.
                    ' "123" becomes "123" plus five spaces, giving "123      - Description".
                    sKey = Strings.Left(.TextMatrix(i, 1) & VBLibrary.VB6Methods.String6(8, " "), 8)
                    mColecao.Add(sKey & " - " & .TextMatrix(i, 2))
                End If
            Next
        End With
    End Sub

    Public Sub Exibe(ByVal ModoSelecao As Boolean)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = ModoSelecao
        CRTBAR1.CR_SetBarra("0000020")
        fModoExibe = ModoSelecao
        ' Passing 1 shows the form modally, so this call returns only after the form unloads.
        Show(1, Nothing)
    End Sub

    Public Sub MostraTituloTBar(ByVal Mostra As Boolean)
        CRTBAR1.CR_MostraTitulo(Mostra)
    End Sub

    Private Sub sCarregaGrade()
    On Error GoTo MyErrorHandler
    Dim i As Short
    Dim sSQL As String = ""
    Dim rdTemp As New ADODB.Recordset

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        fLoading = True
        With grGrid
            .Clear()
            .Cols = 3
            .Row = 0
            .Col = 0


            .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftTop
            .ColWidth(0) = 300
            .Text = " X"
            .Col = 1
            .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(1) = 1200
            .Text = "Código"
            .Col = 2
            .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(2) = 5190
            .Text = "Descrição"

            .Rows = 1
            ' Sizes the grid to Height/230 rows, e.g. a height of 4600 gives 20 rows.
            .Rows = .Height / 230
        End With

        i = 0
        grGrid.Redraw = False
        sSQL = "Select * from ces_cargo"
        sSQL = sSQL & " where "
        sSQL = sSQL & " Habilitado <> 1 "
        ' Eligibility filtering happens only when ElegivelAvalCompet exists, even in the Metas
        ' case. With mCM set to Metas, the query ends in "Habilitado <> 1  and ElegivelAvalMetas =
        ' 1".
        If oModObj.CR_f77ExisteColunaTabela("CES_CARGO", "ElegivelAvalCompet") Then
            Select Case mCM
                Case CR_CM_CompMetas.CR_CM_Competencias
                    sSQL = sSQL & " and ElegivelAvalCompet = 1"
                Case CR_CM_CompMetas.CR_CM_Metas
                    sSQL = sSQL & " and ElegivelAvalMetas = 1"
                Case Else
                    ' Sem Gerenciamento do Workflow - Todos os Cargos são elegíveis
            End Select
        End If

        rdTemp = HSIS.BDConexao.Execute(sSQL, , 0)
        If Not rdTemp.EOF Then
            grGrid.Enabled = True
            ' Drops the blank rows added above so data starts right after the header.
            grGrid.Rows = 1
            While Not rdTemp.EOF

                grGrid.AddItem("" & vbTab & rdTemp.Fields("CodCargo").Value & vbTab & rdTemp.Fields("Denominacao").Value)
                If mColecao.Count > 0 Then
                    grGrid.Col = 0
                    For i = 1 To mColecao.Count
                        ' Pre-ticks the row just added when any incoming collection item equals
                        ' its CodCargo value.
                        If mColecao.Item(i) = rdTemp.Fields("CodCargo").Value Then
                            grGrid.Row = grGrid.Rows - 1
                            grGrid.CellPicture = picOk.Picture
                        End If
                    Next
                End If
                rdTemp.MoveNext()
            End While

        End If

        ' Pads with empty rows up to the visible count. These rows have no code, so the click and
        ' mark handlers ignore them.
        While grGrid.Rows < grGrid.Height / 230
            grGrid.AddItem("")
        End While

LblCarregaOK:
        ' Reached on success and after an error alike, so the recordset is closed if open and
        ' redraw and the pointer are always restored.
        If rdTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rdTemp.Close()
        fLoading = False
        grGrid.Redraw = True
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

MyErrorHandler:
        J_sExibeMsg(Err, "sCarregaGrade")
        Resume LblCarregaOK

    End Sub
End Class
