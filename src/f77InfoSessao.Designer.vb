<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77InfoSessao
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblNomes = New VBLibrary.VB6Label()
        Me.lblValores = New VBLibrary.VB6Label()
        Me.cmdOK = New VBLibrary.VB6CommandButton()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.Location = New System.Drawing.Point(12, 12)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(396, 17)
        '
        'lblNomes
        '
        Me.lblNomes.Location = New System.Drawing.Point(12, 40)
        Me.lblNomes.Name = "lblNomes"
        Me.lblNomes.Size = New System.Drawing.Size(120, 150)
        Me.lblNomes.Text = "Módulo:" & vbCrLf & "Versão:" & vbCrLf & "Usuário:" & vbCrLf & "Nível:" & vbCrLf & "Empresa:" & vbCrLf & "Estação:" & vbCrLf & "Banco de dados:" & vbCrLf & "Customização:" & vbCrLf & "Diretório temporário:"
        '
        'lblValores
        '
        Me.lblValores.Location = New System.Drawing.Point(136, 40)
        Me.lblValores.Name = "lblValores"
        Me.lblValores.Size = New System.Drawing.Size(272, 150)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(333, 196)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "&OK"
        '
        'f77InfoSessao
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(420, 228)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.lblNomes)
        Me.Controls.Add(Me.lblValores)
        Me.Controls.Add(Me.cmdOK)
        Me.MaxButton = False
        Me.MinButton = False
        Me.Name = "f77InfoSessao"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sobre"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblNomes As VBLibrary.VB6Label
    Public WithEvents lblValores As VBLibrary.VB6Label
    Public WithEvents cmdOK As VBLibrary.VB6CommandButton
End Class
