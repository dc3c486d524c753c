''' -----------------------------------------------------------------------------
''' Project	 : AvlDsp
''' Class	 : Avaliação
''' 
''' -----------------------------------------------------------------------------
''' <summary>
'''hErroTotais enumeration
''' </summary>
''' -----------------------------------------------------------------------------
Public Enum hErroTotais
  ''' <summary>
  ''' No explicit values, so hOk is 0, hEixoX 1 and hEixoY 2. Inserting a member renumbers those
  ''' after it.
  ''' </summary>
  hOk
  hEixoX
  hEixoY
End Enum
