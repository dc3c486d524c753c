''' <summary>The program as a user starts it: the main window signs ADMIN in, company 001 is
''' chosen, and its menus open the forms. One main window serves the tests of a run.</summary>
Friend Module Programa
    Private mMDI As MDIAvalDesemp

    Public Function Inicia() As MDIAvalDesemp
        Dialogos.Esquece()
        If mMDI Is Nothing OrElse mMDI.IsDisposed Then
            Conecta()
            HSIS.BDConexao.Execute("DELETE FROM SIS_OPCAO_MODULO")
            Dialogos.Entra("ADMIN", "admin")
            mMDI = New MDIAvalDesemp
            mMDI.Show()
            Application.DoEvents()
            EscolheEmpresa("001")
        End If
        FechaFilhas()
        Return mMDI
    End Function

    ''' <summary>Chooses the company of that code in the company picker.</summary>
    Public Sub EscolheEmpresa(ByVal pCodigo As String)
        mMDI.cbEmpresa.SelectedIndex = -1
        mMDI.cbEmpresa.SelectedIndex = Enumerable.Range(0, mMDI.cbEmpresa.Items.Count).First(Function(i) CStr(mMDI.cbEmpresa.Items(i)).StartsWith(pCodigo & "-"))
        Application.DoEvents()
    End Sub

    ''' <summary>Sets module option 9/pOpcao (24 "1": portal mode), which the menus read on each click.</summary>
    Public Sub Opcao(ByVal pOpcao As Short, ByVal pValor As String)
        Executa("REPLACE INTO SIS_OPCAO_MODULO (NroModulo, NroOpcao, Conteudo) VALUES (9, ?, ?)", pOpcao, pValor)
    End Sub

    ''' <summary>Clicks the menu item and returns the form it opened (the newest open form).</summary>
    Public Function Abre(ByVal pItem As ToolStripItem) As Form
        Dim vAntes As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        pItem.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) Not vAntes.Contains(f))
    End Function

    Public Sub FechaFilhas()
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot mMDI).ToList()
            oForm.Dispose()
        Next
        Application.DoEvents()
    End Sub
End Module
