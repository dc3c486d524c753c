<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelDir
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
        Me.Label1 = New VBLibrary.VB6Label()
        Me.txDiretorio = New VBLibrary.VB6TextBox()
        Me.lstPastas = New VBLibrary.VB6ListBox()
        Me.cmdOK = New VBLibrary.VB6CommandButton()
        Me.cmdCancela = New VBLibrary.VB6CommandButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Diretório"
        '
        'txDiretorio
        '
        Me.txDiretorio.Location = New System.Drawing.Point(64, 8)
        Me.txDiretorio.Name = "txDiretorio"
        Me.txDiretorio.Size = New System.Drawing.Size(316, 20)
        Me.txDiretorio.TabIndex = 0
        '
        'lstPastas
        '
        Me.lstPastas.Location = New System.Drawing.Point(8, 36)
        Me.lstPastas.Name = "lstPastas"
        Me.lstPastas.Size = New System.Drawing.Size(372, 212)
        Me.lstPastas.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(224, 256)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "&OK"
        '
        'cmdCancela
        '
        Me.cmdCancela.Location = New System.Drawing.Point(305, 256)
        Me.cmdCancela.Name = "cmdCancela"
        Me.cmdCancela.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancela.TabIndex = 3
        Me.cmdCancela.Text = "&Cancela"
        '
        'frmSelDir
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.CancelButton = Me.cmdCancela
        Me.ClientSize = New System.Drawing.Size(388, 288)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txDiretorio)
        Me.Controls.Add(Me.lstPastas)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancela)
        Me.MaxButton = False
        Me.MinButton = False
        Me.Name = "frmSelDir"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleção de Diretório"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents txDiretorio As VBLibrary.VB6TextBox
    Public WithEvents lstPastas As VBLibrary.VB6ListBox
    Public WithEvents cmdOK As VBLibrary.VB6CommandButton
    Public WithEvents cmdCancela As VBLibrary.VB6CommandButton
End Class
