''' <summary>Answers the program's message boxes while a test runs: each one gets the next answer
''' given to Responde (its first button when none is left), and its text is kept in Mensagens.</summary>
Public Module Dialogos
    Public ReadOnly Mensagens As New List(Of String)
    Private ReadOnly mRespostas As New Queue(Of DialogResult)
    Private ReadOnly mLogins As New Queue(Of String())
    Private mTimer As Timer

    Public Sub Responde(ParamArray pRespostas() As DialogResult)
        Inicia()
        For Each r As DialogResult In pRespostas
            mRespostas.Enqueue(r)
        Next
    End Sub

    ''' <summary>Answers the next sign-in windows with these users and passwords (then cancels).</summary>
    Public Sub Entra(ParamArray pUsuarioSenha() As String)
        Inicia()
        For i As Integer = 0 To pUsuarioSenha.Length - 1 Step 2
            mLogins.Enqueue({pUsuarioSenha(i), pUsuarioSenha(i + 1)})
        Next
    End Sub

    ''' <summary>Answers the next password change with the current password and the new one.</summary>
    Public Sub TrocaSenha(ByVal pAtual As String, ByVal pNova As String)
        Inicia()
        mLogins.Enqueue({Nothing, pAtual, pNova, pNova})
    End Sub

    ''' <summary>Forgets the answers and messages of the test before.</summary>
    Public Sub Inicia()
        If mTimer Is Nothing Then
            mTimer = New Timer With {.Interval = 50}
            AddHandler mTimer.Tick, AddressOf Verifica
            mTimer.Start()
        End If
    End Sub

    Public Sub Esquece()
        Inicia()
        mRespostas.Clear()
        mLogins.Clear()
        Mensagens.Clear()
    End Sub

    Private Sub Verifica(sender As Object, e As EventArgs)
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If oForm.Name = "JanelaCalendario" AndAlso oForm.Visible Then oForm.AcceptButton.PerformClick()
            If oForm.Name = "JanelaLogin" AndAlso oForm.Visible Then
                If mLogins.Count = 0 Then
                    oForm.CancelButton.PerformClick()
                Else
                    Dim vCampos() As String = mLogins.Dequeue()
                    For i As Integer = 0 To vCampos.Length - 1
                        If vCampos(i) IsNot Nothing Then oForm.Controls("tx" & i).Text = vCampos(i)
                    Next
                    oForm.AcceptButton.PerformClick()
                End If
            End If
            If oForm.GetType().Name <> "MessageBoxForm" OrElse Not oForm.Visible Then Continue For
            Dim oTexto = oForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Mensagens.Add(If(oTexto Is Nothing, oForm.Text, CStr(oTexto.GetValue(oForm))))
            Dim oBotoes = oForm.Controls.OfType(Of Button)().ToList()
            Dim oBotao = oBotoes.FirstOrDefault()
            If mRespostas.Count > 0 Then
                Dim r As DialogResult = mRespostas.Dequeue()
                ' Mono's buttons give their answer by their text (OK, Cancel, Yes, No, Abort, Retry, Ignore).
                oBotao = oBotoes.First(Function(b) String.Equals(b.Text.Replace("&", ""), r.ToString(), StringComparison.OrdinalIgnoreCase))
            End If
            oBotao.PerformClick()
        Next
    End Sub
End Module
