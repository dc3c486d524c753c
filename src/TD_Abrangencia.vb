''' <summary>
''' Scope codes 2 through 7, with each member's code repeated in its name.
''' </summary>
Public Enum TD_Abrangencia
    cr2Filial = 2
    cr3Lotacao = 3
    cr4Cargo = 4
    cr5GrupoCargos = 5
    cr6Individual = 6
    cr7FilialCargo = 7
End Enum
