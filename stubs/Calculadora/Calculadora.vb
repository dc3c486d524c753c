' Stand-in for the system calculator (calc.exe), which can't be had here: a window named
' "Calculadora" that evaluates the arithmetic typed in it. While it runs, Calculadora.pid in the
' temporary folder holds its process number, so that the main window sees it running.
Public Class Calculadora
    Inherits Form
    Private ReadOnly mConta As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly mResultado As New Label With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Calculadora"
        Size = New Drawing.Size(260, 100)
        Controls.AddRange({mResultado, mConta})
        AddHandler mConta.KeyDown, AddressOf Calcula
    End Sub

    Private Shared ReadOnly Property Marca As String
        Get
            Return IO.Path.Combine(IO.Path.GetTempPath(), "Calculadora.pid")
        End Get
    End Property

    Private Sub Calcula(sender As Object, e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter Then Return
        Try
            mResultado.Text = CStr(New Data.DataTable().Compute(mConta.Text.Replace(",", "."), ""))
        Catch ex As Exception
            mResultado.Text = "Erro"
        End Try
    End Sub

    <STAThread>
    Public Shared Sub Main()
        IO.File.WriteAllText(Marca, CStr(Process.GetCurrentProcess().Id))
        Application.Run(New Calculadora)
        IO.File.Delete(Marca)
    End Sub
End Class
