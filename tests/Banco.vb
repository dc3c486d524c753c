''' <summary>Tests run one at a time: they share one database and the program's session (HSIS).</summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Opens the session's connection on the database of this machine (tests/App.config),
''' as the program's start does, and gives tests a way to clear tables and run SQL.</summary>
Public Module Banco
    Public Sub Conecta()
        If HSIS.BDConexao IsNot Nothing Then Return
        HSIS.BDConexao = New ADODB.Connection
        HSIS.BDConexao.Open(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
    End Sub

    Public Sub LimpaTabelas(ParamArray pTabelas() As String)
        Conecta()
        For Each sTabela As String In pTabelas
            HSIS.BDConexao.Execute("DELETE FROM " & sTabela)
        Next
    End Sub

    ''' <summary>Runs SQL with ? values, as the program's own new SQL does.</summary>
    Public Function Executa(ByVal pSql As String, ParamArray pValores() As Object) As ADODB.Recordset
        Conecta()
        Dim oCmd As New ADODB.Command With {.ActiveConnection = HSIS.BDConexao, .CommandText = pSql}
        For Each vValor As Object In pValores
            oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 0, vValor))
        Next
        Return oCmd.Execute()
    End Function

    Public Function Valor(ByVal pSql As String) As Object
        Conecta()
        Dim oRs As ADODB.Recordset = HSIS.BDConexao.Execute(pSql)
        Return If(oRs.EOF, Nothing, oRs.Fields(0).Value)
    End Function
End Module
