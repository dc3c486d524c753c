''' <summary>
''' Sheet type codes 1 to 3: competency, future potential and results.
''' </summary>
Public Enum TD_TipoFichas
    cr1Competencia = 1
    cr2PotencialFuturo = 2
    cr3Resultados = 3
End Enum
