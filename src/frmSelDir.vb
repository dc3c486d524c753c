''' <summary>
''' Folder picker of f77ImportaNotaTecnica. It opens on Diretorio; a double-click enters a folder
''' (".." goes up). OK writes the folder, ending in a separator, into txtCaminho of the calling
''' Form, which joins the file name to it.
''' </summary>
Partial Friend Class frmSelDir

    ''' <summary>
    ''' Start folder. When it does not exist, Form_Load opens on CurDir instead.
    ''' </summary>
    Public Diretorio As String = ""
    ''' <summary>
    ''' Late bound: it must be set before OK and have a txtCaminho control.
    ''' </summary>
    Public Form As Object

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

    Private Sub Form_Load() Handles MyBase.Load
        On Error Resume Next
        Me.Icon = FMDI.Icon
        txDiretorio.Text = If(IO.Directory.Exists(Diretorio), Diretorio, CurDir())
        sCarregaPastas()
    End Sub

    Private Sub sCarregaPastas()
        Dim vPastas() As String
        On Error Resume Next
        lstPastas.Clear()
        ' ".." is offered only when the folder has a parent, so a root gets none.
        If IO.Directory.GetParent(txDiretorio.Text) IsNot Nothing Then lstPastas.AddItem("..")
        ' Errors here are ignored under Resume Next. A folder that cannot be listed leaves the
        ' list short.
        vPastas = IO.Directory.GetDirectories(txDiretorio.Text)
        Array.Sort(vPastas)
        For Each sPasta As String In vPastas
            lstPastas.AddItem(IO.Path.GetFileName(sPasta))
        Next
    End Sub

    Private Sub lstPastas_DoubleClick() Handles lstPastas.DoubleClick
        If lstPastas.ListIndex < 0 Then Exit Sub
        ' GetFullPath folds "..": "C:\A\B" with ".." becomes "C:\A".
        txDiretorio.Text = IO.Path.GetFullPath(IO.Path.Combine(txDiretorio.Text, lstPastas.List(lstPastas.ListIndex)))
        sCarregaPastas()
    End Sub

    Private Sub cmdOK_Click() Handles cmdOK.Click
        Dim sCaminho As String = Trim(txDiretorio.Text)
        If Not IO.Directory.Exists(sCaminho) Then
            MsgBox6("Diretório não encontrado!", vbCritical, "Crítica")
            Exit Sub
        End If
        ' "C:\Notas" becomes "C:\Notas\". A path already ending in "\" or "/" is kept.
        If Strings.Right(sCaminho, 1) <> "\" And Strings.Right(sCaminho, 1) <> "/" Then sCaminho = sCaminho & IO.Path.DirectorySeparatorChar
        Form.txtCaminho.Text = sCaminho
        Unload6(Me)
    End Sub

    Private Sub cmdCancela_Click() Handles cmdCancela.Click
        Unload6(Me)
    End Sub

End Class
