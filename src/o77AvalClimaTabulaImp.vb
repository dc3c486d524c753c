''' <summary>
''' Print rows of the climate survey tabulation (AVD_AVALCLIMA_TABIMP), one set per station:
''' Exclui clears the rows of NroEstacao and Inclui writes the row the properties hold.
''' Retorno: 0 done, 2 error.
''' </summary>
Friend Class o77AvalClimaTabulaImp

    ''' <summary>
    ''' Set through BD. sExecuta raises 1002 when it is Nothing.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' 0 after a statement ran, 2 after any error. Both Inclui and Exclui overwrite it.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' -1 means no TipoBanco was assigned, and sExecuta raises 1020. Beyond that check the value is
    ''' not read.
    ''' </summary>
    Private mvarTipoBanco As Short = -1

    ''' <summary>
    ''' Key of Exclui. Inclui also writes it as the first column of each row.
    ''' </summary>
    Public Property NroEstacao As Short
    Public Property CodEmpresa As String = ""
    Public Property CodRelatorio As String = ""
    Public Property Tipo As Short
    Public Property TipoQuebraRelatorio As Short
    Public Property TipoQuebraLotacao As Short
    Public Property NroFilial As Short
    Public Property CodLotacao As String = ""
    Public Property Pesquisa As String = ""
    Public Property Competencia As Integer
    Public Property NroQuestao As Short
    Public Property CodQuestao As Integer
    Public Property NroOrdem As Short
    Public Property NroColunaResp As Short
    Public Property TituloColuna As String = ""
    Public Property FreqResposta As Integer
    Public Property Percentual As Double
    Public Property TotalRespostas As Integer
    Public Property TextoResposta1 As String = ""
    Public Property TextoResposta2 As String = ""
    Public Property TextoResposta3 As String = ""
    Public Property TextoResposta4 As String = ""
    Public Property TextoResposta5 As String = ""
    Public Property TextoResposta6 As String = ""

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public Sub Inclui()
        On Error GoTo Trata_erro

        ' Twenty-four columns, twenty-four markers and twenty-four values, all in the same order.
        ' Moving one column means moving its value to the same place.
        sExecuta("INSERT INTO AVD_AVALCLIMA_TABIMP (etiNroEstacao, etiCodEmpresa, etiCodRelatorio, etiTipo, " &
                 "etiTipoQuebraRelatorio, etiTipoQuebraLotacao, etiNroFilial, etiCodLotacao, etiPesquisa, etiCompetencia, " &
                 "etiNroQuestao, etiCodQuestao, etiNroOrdem, etiNroColunaResp, etiTituloColuna, etiFreqResposta, " &
                 "etiPercentual, etiTotalRespostas, etiTextoResposta1, etiTextoResposta2, etiTextoResposta3, " &
                 "etiTextoResposta4, etiTextoResposta5, etiTextoResposta6) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                 NroEstacao, CodEmpresa, CodRelatorio, Tipo, TipoQuebraRelatorio, TipoQuebraLotacao, NroFilial, CodLotacao,
                 Pesquisa, Competencia, NroQuestao, CodQuestao, NroOrdem, NroColunaResp, TituloColuna, FreqResposta,
                 Percentual, TotalRespostas, TextoResposta1, TextoResposta2, TextoResposta3, TextoResposta4,
                 TextoResposta5, TextoResposta6)
        ' Reached only when sExecuta returns normally. sExecuta has no handler, so its own 1002
        ' and 1020 errors land in Trata_erro.
        mvarRetorno = 0
        Exit Sub

Trata_erro:
        ' The error is passed to CR_TrataErros and Retorno becomes 2; nothing is rethrown to the
        ' caller.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Inclui")
        mvarRetorno = 2
    End Sub

    Public Sub Exclui()
        On Error GoTo Trata_erro

        ' Removes every row of the station, whatever CodEmpresa or CodRelatorio they carry.
        sExecuta("DELETE FROM AVD_AVALCLIMA_TABIMP WHERE etiNroEstacao = ?", NroEstacao)
        mvarRetorno = 0
        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Runs the SQL with each value bound in order to a "?" marker, text as text and numbers as numbers.
    ''' </summary>
    Private Sub sExecuta(ByVal pSql As String, ByVal ParamArray pValores() As Object)
        ' Raises instead of setting Retorno. The caller's handler records the failure.
        Dim oCmd As New ADODB.Command

        If mvarCn Is Nothing Then Err.Raise(1002, "o77AvalClimaTabulaImp", "Banco de Dados não informado!")
        If mvarTipoBanco = -1 Then Err.Raise(1020, "o77AvalClimaTabulaImp", "Tipo do Banco de Dados não informado!")

        oCmd.ActiveConnection = mvarCn
        oCmd.CommandText = pSql
        For Each vValor As Object In pValores
            ' Text goes as adVarChar sized to its length, with a floor of 1 so an empty text still
            ' gets a valid size. "ABC" gets size 3.
            If TypeOf vValor Is String Then
                oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(vValor)), vValor))
            Else
                ' Every non-text value goes as an 8-byte adDouble. A Short 3 is sent as 3.0, and
                ' Percentual keeps its decimals.
                oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 8, vValor))
            End If
        Next
        oCmd.Execute()
    End Sub
End Class
