Namespace My
    ''' <summary>
    ''' The program starts as module 77 of the system, with the main window MDIAvalDesemp, whose
    ''' Load starts the session.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            HSIS.NroModulo = 77
            Me.MainForm = My.Forms.MDIAvalDesemp
        End Sub
    End Class
End Namespace
