''' <summary>The program as a user starts it: the main window signs the user in, company 001 is
''' chosen, and its menus open the forms. One main window serves the tests of a run; it starts
''' again when a test asks for another mode (module option 9/24), customer or user.</summary>
Friend Module Programa
    Private mMDI As MDIAvalDesemp
    Private mConfig As String

    Public Function Inicia(Optional ByVal pPortal As Boolean = False, Optional ByVal pCliente As String = "",
                           Optional ByVal pUsuario As String = "ADMIN", Optional ByVal pSenha As String = "admin") As MDIAvalDesemp
        Dialogos.Esquece()
        Dim sConfig As String = pPortal & "/" & pCliente & "/" & pUsuario
        If mMDI IsNot Nothing AndAlso Not mMDI.IsDisposed AndAlso sConfig = mConfig Then
            FechaFilhas()
            Return mMDI
        End If
        Encerra()
        Conecta()
        Executa("DELETE FROM SIS_OPCAO_MODULO")
        If pPortal Then Opcao(24, "1")
        Executa("REPLACE INTO FLUXO_APROVACAO_ROTINA (TipoRotina) VALUES (18)")
        Executa("DELETE FROM PARAMETRO_INSTALACAO WHERE parInsNomeParametro = 'CustomID'")
        If pCliente <> "" Then Executa("INSERT INTO PARAMETRO_INSTALACAO (parInsNroSequencial, parInsNomeParametro, parInsConteudoParam) VALUES (1, 'CustomID', ?)", pCliente)
        Dialogos.Entra(pUsuario, pSenha)
        HSIS.NroModulo = 77     ' as the program's start sets it
        mMDI = Global.AvlDsp.My.MyProject.Forms.MDIAvalDesemp   ' the default instance, as the program's start makes it
        mMDI.Show()
        Application.DoEvents()
        mConfig = sConfig
        EscolheEmpresa("001")
        Return mMDI
    End Function

    ''' <summary>Closes the main window (confirming), which closes the session's connection.</summary>
    Public Sub Encerra()
        If mMDI Is Nothing OrElse mMDI.IsDisposed Then Return
        FechaFilhas()
        Dialogos.Responde(DialogResult.Yes)
        VBLibrary.Unload6(mMDI)
        Application.DoEvents()
        mMDI = Nothing
        Dialogos.Esquece()
    End Sub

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
