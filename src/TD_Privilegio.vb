''' <summary>
''' One privilege string per area. These forms read MontFicha, GrupoQuestao, CadQuestao and
''' TipoQuestao through D_DES.D_Priv and pass the string to CR_f76ChecaUsrPriv.
''' </summary>
Friend Structure TD_Privilegio
    Dim Compet As String
    Dim Nivel As String
    Dim TENDENCIA As String
    Dim AVALIADOR As String
    Dim PARAM As String
    Dim CONCEITOAV As String
    Dim ESCALAAV As String
    Dim TipoQuestao As String
    Dim GrupoQuestao As String
    Dim CadQuestao As String
    Dim MontFicha As String
    Dim Controle As String
    Dim FICHA As String
    Dim EMISSAO As String
    Dim LIBERA As String
    Dim TABULA As String
    Dim AVALFICHAS As String
    Dim AVEXCFICHA As String
    Dim RELGERAL As String
End Structure
