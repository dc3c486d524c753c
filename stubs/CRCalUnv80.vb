' Stand-in for CRCalUnv80, the maker's calendar, which can't be had here: a month calendar in a
' window; CR_GetData returns the chosen date as dd/mm/yyyy, or "" when it is closed unchosen.
Namespace CRCalUnv80

    Public Module CRCalGlobais
        Public oCalend As New CRCalendario
    End Module

    Public Class CRCalendario
        Public Function CR_GetData(ByVal pData As String) As String
            Dim oJanela As New Form With {.Name = "JanelaCalendario", .Text = "Calendário", .FormBorderStyle = FormBorderStyle.FixedDialog, .AutoSize = True}
            Dim oCalendario As New MonthCalendar With {.MaxSelectionCount = 1}
            Dim dData As Date
            If Date.TryParse(pData, dData) Then oCalendario.SetDate(dData)
            Dim oOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Top = oCalendario.Bottom + 6}
            oJanela.Controls.AddRange({oCalendario, oOK})
            oJanela.AcceptButton = oOK
            If oJanela.ShowDialog() <> DialogResult.OK Then Return ""
            Return oCalendario.SelectionStart.ToString("dd/MM/yyyy")
        End Function
    End Class

End Namespace
