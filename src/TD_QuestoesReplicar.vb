''' <summary>
''' Competency and item codes of a question, with a flag saying whether it exists.
''' </summary>
Friend Structure TD_QuestoesReplicar
    Dim Competencia As String
    Dim CompetItem As String
    Dim Existe As Boolean
End Structure
