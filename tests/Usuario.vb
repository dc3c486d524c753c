''' <summary>What a user does on a form, for the tests: clicks a toolbar button, a grid row or a
''' button, types into a box and presses Enter, picks a row of the next pick list shown.</summary>
Public Module Usuario
    Private mEscolha As String
    Private mTimer As Timer
    ''' <summary>The first column of the last pick list shown.</summary>
    Public Listados As String()

    ''' <summary>Clicks the toolbar button of that Key (INCLUI, SALVA, EXCLUI ...), which must lie
    ''' inside its form.</summary>
    Public Sub ClicaBotao(ByVal pBarra As Control, ByVal pChave As String)
        Dim oBarra As ToolStrip = pBarra.Controls.OfType(Of ToolStrip)().First()
        Dim oForm As Form = pBarra.FindForm()
        If oForm IsNot Nothing AndAlso oForm.Visible Then Assert.True(oForm.ClientRectangle.Contains(oForm.PointToClient(oBarra.PointToScreen(oBarra.Items(pChave).Bounds.Location))), pChave & " lies outside " & oForm.Name)
        oBarra.Items(pChave).PerformClick()
    End Sub

    Public Sub ClicaLinha(ByVal pGrade As VBLibrary.VB6MSFlexGrid, ByVal pLinha As Integer)
        pGrade.Row = pLinha
        Evento(pGrade, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Types the text into the box of that name inside pControle and presses Enter.</summary>
    Public Sub Digita(ByVal pControle As Control, ByVal pCaixa As String, ByVal pTexto As String)
        Dim oCaixa As Control = pControle.Controls(pCaixa)
        oCaixa.Text = pTexto
        Evento(oCaixa, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>The next pick list shown gets the row whose first column is pCodigo, and OK.</summary>
    Public Sub Escolhera(ByVal pCodigo As String)
        mEscolha = pCodigo
        mTimer = New Timer With {.Interval = 50}
        AddHandler mTimer.Tick, AddressOf Escolhe
        mTimer.Start()
    End Sub

    Private Sub Escolhe(sender As Object, e As EventArgs)
        Dim oLista As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = "CRLista" AndAlso f.Visible)
        If oLista Is Nothing Then Return
        mTimer.Dispose()
        Dim vItens = oLista.Controls.OfType(Of ListView)().First().Items.Cast(Of ListViewItem)()
        Listados = vItens.Select(Function(i) i.Text).ToArray()
        Dim oItem As ListViewItem = vItens.First(Function(i) i.Text = mEscolha)
        oItem.Selected = True
        CType(oLista.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>The newest open form of that type (a picker, or a form a button opened).</summary>
    Public Function Aberto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>What the user sees of the grid: True when a picture of it holds text (dark pixels
    ''' left of its scroll bar).</summary>
    Public Function Mostra(ByVal pGrade As VBLibrary.VB6MSFlexGrid) As Boolean
        Using oImagem As New Drawing.Bitmap(pGrade.ClientSize.Width, pGrade.ClientSize.Height)
            pGrade.DrawToBitmap(oImagem, New Drawing.Rectangle(Drawing.Point.Empty, oImagem.Size))
            For x As Integer = 0 To oImagem.Width - 20
                For y As Integer = 0 To oImagem.Height - 1
                    Dim c As Drawing.Color = oImagem.GetPixel(x, y)
                    If c.A = 255 AndAlso CInt(c.R) + c.G + c.B < 200 Then Return True
                Next
            Next
        End Using
        Return False
    End Function

    Private Sub Evento(ByVal pControle As Control, ByVal pMetodo As String, ByVal pArgs As EventArgs)
        GetType(Control).GetMethod(pMetodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pControle, {pArgs})
    End Sub
End Module
