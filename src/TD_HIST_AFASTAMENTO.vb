''' <summary>
''' One absence period: start and end dates held as strings, plus a day count.
''' </summary>
Friend Structure TD_HIST_AFASTAMENTO
    Dim DataIni As String
    Dim DataFim As String
    Dim DiasAfastados As Integer
End Structure
