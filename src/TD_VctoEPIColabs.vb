''' <summary>
''' Holds one row of two Long numbers and four Strings; DataVcto is text, not a Date.
''' </summary>
Friend Structure TD_VctoEPIColabs
  Dim CodPessoa As Long
  Dim Matricula As Long
  Dim NomePessoa As String
  Dim EPI As String
  Dim DataVcto As String
  Dim Situacao As String
End Structure
