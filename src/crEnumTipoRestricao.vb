''' <summary>
''' Three members fixed at 0 to 2; an unset variable equals cr0RestricaoEmpresa.
''' </summary>
Public Enum crEnumTipoRestricao
    cr0RestricaoEmpresa = 0
    cr1RestricaoFilial = 1
    cr2RestricaoLotacao = 2
End Enum
