''' <summary>
''' Holds a Short code and four String fields; the date-named fields are plain text, not Date.
''' </summary>
Friend Structure TD_ValeTransp
    Dim TpVale As Short
    Dim dtInicio As String
    Dim dtFim As String
    Dim LinCompl As String
    Dim DtPesq As String
End Structure
