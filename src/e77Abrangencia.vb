''' <summary>
''' Scope of an edition (ADC_PARAM.Abrangencia), as f77CadFichaDetalhe enables its filters: the
''' codes of EAbrangencia and TD_Abrangencia. POR_LOTACAO is the last code, the employee scope,
''' which takes its people from the sheet's application list and so enables no filter.
''' </summary>
Public Enum e77Abrangencia
    TODOS = 1
    POR_FILIAL = 2
    POR_FILIAL_LOTACAO = 3
    POR_GRUPO_ATIV = 4
    POR_FILIAL_GRUPO_ATIV = 5
    POR_CARGO = 6
    POR_FILIAL_CARGO = 7
    POR_LOTACAO = 8
End Enum
