' Stand-in for CRProg80, the maker's progress window, which can't be had here: a small window
' with the process title and a progress bar, shown while a long process runs.

Namespace CRProg80

    Public Class CRProgresso
        Private mJanela As Form
        Private mTitulo As Label
        Private mBarra As ProgressBar

        Public Property CR_iTituloJanela As String = ""
        Public Property CR_iPermiteInterromper As Boolean

        Public Property CR_iTituloProcesso As String
            Get
                Return If(mTitulo Is Nothing, "", mTitulo.Text)
            End Get
            Set(ByVal Value As String)
                Janela()
                mTitulo.Text = Value
            End Set
        End Property

        ''' <summary>Shows the window with the percentage done (0 to 100); returns 0.</summary>
        Public Function CR_SetProgresso(ByVal pTexto As String, ByVal pPercentual As Double) As Integer
            Janela()
            If pTexto <> "" Then mTitulo.Text = pTexto
            mBarra.Value = CInt(Math.Max(0, Math.Min(100, pPercentual)))
            Application.DoEvents()
            Return 0
        End Function

        Public Sub CR_Termina()
            If mJanela IsNot Nothing Then mJanela.Dispose()
            mJanela = Nothing
            mTitulo = Nothing
        End Sub

        Private Sub Janela()
            If mJanela IsNot Nothing Then Return
            mJanela = New Form With {.Text = CR_iTituloJanela, .Width = 420, .Height = 110, .FormBorderStyle = FormBorderStyle.FixedDialog,
                                     .StartPosition = FormStartPosition.CenterScreen, .ControlBox = False, .TopMost = True}
            mTitulo = New Label With {.Left = 10, .Top = 8, .Width = 390}
            mBarra = New ProgressBar With {.Left = 10, .Top = 36, .Width = 390, .Height = 20}
            mJanela.Controls.AddRange({mTitulo, mBarra})
            mJanela.Show()
        End Sub
    End Class

End Namespace
