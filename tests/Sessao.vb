''' <summary>Prepares the session as the program's start and the choice of company 001 leave it,
''' for tests that open a form by itself, and closes the forms a test left open.</summary>
Public Module Sessao
    Public Sub Prepara()
        Conecta()
        HSIS.NroModulo = 77
        HSIS.CodEmpresa = "001"
        HSIS.NomeEmpresa = "Empresa 001"
        HSIS.UsrNome = "TESTE"
        HSIS.UsrNivel = 0
        HSIS.NroEstacao = 1
        HSIS.DiretorioTemp = IO.Path.Combine(IO.Path.GetTempPath(), "avldsp-testes")
        P_EmpLotac = "001"
        P_EmpCargo = "001"
        ' The forms take their icon from the main window.
        If CRCustom80.CR77LibView.FMDI Is Nothing Then CRCustom80.CR77LibView.FMDI = New Form
        Dialogos.Esquece()
    End Sub

    Public Sub FechaJanelas()
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            oForm.Dispose()
        Next
        Application.DoEvents()
    End Sub
End Module
