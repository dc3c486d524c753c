''' <summary>
''' Ajuda › Sobre: the facts of the session that HSIS holds (module, version, user and level,
''' company, workstation, database class, customer customisation, temporary folder).
''' </summary>
Partial Friend Class f77InfoSessao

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
        lblTitulo.Caption = FMDI.Caption
        With HSIS
            ' The database class is the program's TD_DriverBD.
            lblValores.Caption = .NroModulo & vbCrLf & .VERSAO & vbCrLf & .UsrNome & vbCrLf & _
                .UsrNivel & " - " & .UsrNomeNivel & vbCrLf & .CodEmpresa & " - " & .NomeEmpresa & vbCrLf & _
                .NroEstacao & vbCrLf & Choose(.BDClasse + 1, "SQL Server", "Oracle", "DB2", "MySQL", "PostgreSQL") & vbCrLf & _
                .CustomID & vbCrLf & .DiretorioTemp
        End With
    End Sub

    Private Sub cmdOK_Click() Handles cmdOK.Click
        Unload6(Me)
    End Sub

End Class
