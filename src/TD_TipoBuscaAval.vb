''' <summary>
''' Three modes fixed at 0, 1 and 2; an unset variable holds cr0Todos.
''' </summary>
Public Enum TD_TipoBuscaAval
    cr0Todos = 0
    cr1SomenteAvaliados = 1
    cr2SomenteNaoAvaliados = 2
End Enum
