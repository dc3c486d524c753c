' Stand-in for CRCalUnv80, the maker's calendar, which can't be had here: a month of day buttons in
' a window (Mono's MonthCalendar draws no days); CR_GetData returns the chosen date as dd/mm/yyyy,
' or "" when it is closed unchosen.
Namespace CRCalUnv80

    Public Module CRCalGlobais
        Public oCalend As New CRCalendario
    End Module

    Public Class CRCalendario
        ''' <summary>Shows the month of pData (today when it is no date); a click picks a day, OK returns it.</summary>
        Public Function CR_GetData(ByVal pData As String) As String
            Dim dData As Date
            If Not Date.TryParse(pData, dData) Then dData = Today
            Dim oJanela As New Form With {.Name = "JanelaCalendario", .Text = "Calendário", .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False,
                                          .MinimizeBox = False, .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(240, 252)}
            Dim oMes As New Label With {.Bounds = New Rectangle(40, 8, 160, 22), .TextAlign = ContentAlignment.MiddleCenter}
            Dim oAnterior As New Button With {.Text = "<", .Bounds = New Rectangle(8, 8, 30, 22)}
            Dim oProximo As New Button With {.Text = ">", .Bounds = New Rectangle(202, 8, 30, 22)}
            Dim oOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(82, 222, 76, 24)}
            oJanela.Controls.AddRange({oMes, oAnterior, oProximo, oOK})
            oJanela.AcceptButton = oOK
            Dim oDias As New List(Of Button)
            For i As Integer = 0 To 41
                If i < 7 Then oJanela.Controls.Add(New Label With {.Text = CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames(i), .Bounds = New Rectangle(8 + 32 * i, 34, 32, 20), .TextAlign = ContentAlignment.MiddleCenter})
                oDias.Add(New Button With {.Bounds = New Rectangle(8 + 32 * (i Mod 7), 56 + 27 * (i \ 7), 31, 26)})
            Next
            oJanela.Controls.AddRange(oDias.ToArray())
            Dim Mostra As Action = Sub()
                                       oMes.Text = dData.ToString("MMMM yyyy")
                                       Dim dPrimeiro As New Date(dData.Year, dData.Month, 1)
                                       For i As Integer = 0 To 41
                                           Dim dDia As Date = dPrimeiro.AddDays(i - CInt(dPrimeiro.DayOfWeek))
                                           oDias(i).Text = CStr(dDia.Day)
                                           oDias(i).Tag = dDia
                                           oDias(i).Visible = dDia.Month = dData.Month
                                           oDias(i).BackColor = If(dDia = dData.Date, SystemColors.Highlight, SystemColors.Control)
                                           oDias(i).ForeColor = If(dDia = dData.Date, SystemColors.HighlightText, SystemColors.ControlText)
                                       Next
                                   End Sub
            For Each oDia As Button In oDias
                AddHandler oDia.Click, Sub(s, e)
                                           dData = CDate(CType(s, Button).Tag)
                                           Mostra()
                                       End Sub
            Next
            AddHandler oAnterior.Click, Sub()
                                            dData = dData.AddMonths(-1)
                                            Mostra()
                                        End Sub
            AddHandler oProximo.Click, Sub()
                                           dData = dData.AddMonths(1)
                                           Mostra()
                                       End Sub
            Mostra()
            If oJanela.ShowDialog() <> DialogResult.OK Then Return ""
            Return dData.ToString("dd/MM/yyyy")
        End Function
    End Class

End Namespace
