''' <summary>
''' Sheet type whose eligible job titles f77SelCargosElegiveis lists: the code of the sheet type
''' (1 competencies, 2 goals); any other type lists every job title.
''' </summary>
Public Enum CR_CM_CompMetas
    CR_CM_Competencias = 1
    CR_CM_Metas = 2
End Enum
