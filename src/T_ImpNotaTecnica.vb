''' <summary>
''' Holds eighteen String fields, C001 to C018, distinguished only by position; as a Structure,
''' assigning it copies every field.
''' </summary>
Friend Structure T_ImpNotaTecnica
  Dim C001 As String
  Dim C002 As String
  Dim C003 As String
  Dim C004 As String
  Dim C005 As String
  Dim C006 As String
  Dim C007 As String
  Dim C008 As String
  Dim C009 As String
  Dim C010 As String
  Dim C011 As String
  Dim C012 As String
  Dim C013 As String
  Dim C014 As String
  Dim C015 As String
  Dim C016 As String
  Dim C017 As String
  Dim C018 As String
End Structure
