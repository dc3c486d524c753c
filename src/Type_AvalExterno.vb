''' <summary>
''' Pairs two Short values, tpAE and qtdAE, each limited to -32768 through 32767.
''' </summary>
Friend Structure Type_AvalExterno
  Dim tpAE As Short
  Dim qtdAE As Short
End Structure
