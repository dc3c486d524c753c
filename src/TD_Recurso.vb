''' <summary>
''' A resource code paired with its privilege string.
''' </summary>
Friend Structure TD_Recurso
    Dim CodRecurso As String
    Dim Privilegio As String
End Structure
