' Stand-in for the screen recorder, which can't be had here: a window named "Grava a tela" whose
' button saves a picture of the screen as a PNG file in the temporary folder.
Public Class GravaTela
    Inherits Form

    Public Sub New()
        Text = "Grava a tela"
        Size = New Size(260, 90)
        Dim oGrava As New Button With {.Text = "Gravar", .Dock = DockStyle.Fill}
        AddHandler oGrava.Click, AddressOf Grava
        Controls.Add(oGrava)
    End Sub

    Private Sub Grava(sender As Object, e As EventArgs)
        Dim oTela As Rectangle = Screen.PrimaryScreen.Bounds
        Using oImagem As New Bitmap(oTela.Width, oTela.Height)
            Using g As Graphics = Graphics.FromImage(oImagem)
                g.CopyFromScreen(oTela.Location, Point.Empty, oTela.Size)
            End Using
            oImagem.Save(IO.Path.Combine(IO.Path.GetTempPath(), "tela_" & Now.ToString("yyyyMMdd_HHmmss") & ".png"), Imaging.ImageFormat.Png)
        End Using
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.Run(New GravaTela)
    End Sub
End Class
