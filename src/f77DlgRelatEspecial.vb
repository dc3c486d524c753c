''' <summary>
''' Relatórios › Especiais. No file of the module names a special report (resource RELESP only
''' gates the menu), so the dialog lists none and says so; only SAI is offered.
''' </summary>
Partial Friend Class f77DlgRelatEspecial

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
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Left = 45
        Me.Top = 45
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        If button.Key = "SAI" Then Unload6(Me)
    End Sub

End Class
