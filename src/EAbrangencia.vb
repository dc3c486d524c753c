''' <summary>
''' Scope of an edition (ADC_PARAM.Abrangencia), as f77CadFichaDetalhe saves a sheet. The codes are
''' those of the scope combo of f77CadFichaParametro (item index + 1); 1, company-wide, needs no
''' filter and has no member here.
''' </summary>
Public Enum EAbrangencia
    eFilial = 2
    eLotacao = 3
    eGrupoAtividades = 4
    eFilial_E_Grupo = 5
    eCargo = 6
    eFilial_E_Cargo = 7
    eColaborador = 8
End Enum
