''' <summary>
''' Seven Short fields for tabulating a question, with its code and type first.
''' </summary>
Friend Structure TD_Tabulacao
    Dim CdQst As Short
    Dim TpQst As Short
    Dim Cols As Short
    Dim ColResp As Short
    Dim TotResp As Short
    Dim TipoResposta As Short
    Dim Ender As Short
End Structure
