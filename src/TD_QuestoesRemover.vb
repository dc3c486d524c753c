''' <summary>
''' Competency code and item code of a question, both held as strings.
''' </summary>
Friend Structure TD_QuestoesRemover
    Dim Competencia As String
    Dim CompetItem As String
End Structure
