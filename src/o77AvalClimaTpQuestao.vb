''' <summary>
''' Data access for one question type of the climate survey (AVD_AVALCLIMA_TPQUESTAO) at a time,
''' with the properties holding the current row. TipoResposta 1 is a free-text answer; 0 is an
''' answer in one of NroColunas columns, whose titles (AVD_TPQUESTAOAVAL_TITCOL) Titulos and
''' SalvaTitulos read and write. Retorno gives the last outcome: 0 success, 1 no row or end of
''' set, 2 error or missing setup, 15 or 45 from Salva.
''' </summary>
Friend Class o77AvalClimaTpQuestao
    Private mvarChaveExiste As Boolean
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarTipoBanco As Short = -1

    Public Property TipoQuestao As Short
    Public Property Denominacao As String = ""
    Public Property TipoResposta As Short
    Public Property NroColunas As Short

    ''' <summary>
    ''' Setting the connection switches to list mode; to read a single type assign TotalSet = False
    ''' after BD.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs a statement with its values as ? parameters, in order.
    ''' </summary>
    Private Function fExecuta(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
        Dim oCmd As New ADODB.Command
        oCmd.ActiveConnection = mvarCn
        oCmd.CommandText = pSql
        For Each vValor As Object In pValores
            oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 0, vValor))
        Next
        fExecuta = oCmd.Execute()
    End Function

    ''' <summary>
    ''' Opens the set that LeProximo walks: every type ordered by code, or with TotalSet False only
    ''' TipoQuestao. The first row is copied into the properties.
    ''' </summary>
    Public Sub MontaSet()
        If mvarCn Is Nothing Or mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("o77AvalClimaTpQuestao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        If mvarTotalSet Then
            mvarDset = fExecuta("SELECT * FROM AVD_AVALCLIMA_TPQUESTAO ORDER BY etqTipoQuestao")
        Else
            mvarDset = fExecuta("SELECT * FROM AVD_AVALCLIMA_TPQUESTAO WHERE etqTipoQuestao = ?", TipoQuestao)
        End If
        sMoveDados()
        Exit Sub

ErrorHandler:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether TipoQuestao is stored and keeps the answer for Salva.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo ErrorHandler
        mvarChaveExiste = Not fExecuta("SELECT etqTipoQuestao FROM AVD_AVALCLIMA_TPQUESTAO WHERE etqTipoQuestao = ?", TipoQuestao).EOF
        mvarBuscaChave = True
        BuscaChave = mvarChaveExiste
        Exit Function

ErrorHandler:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
    End Function

    ''' <summary>
    ''' Mode Salva_Auto_Modo_Inclusao inserts a new type (15 when it exists), any other mode updates
    ''' an existing one (45 when it does not), as the last BuscaChave found.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        If Not mvarBuscaChave Then
            VB6Methods.MsgBox6("o77AvalClimaTpQuestao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarChaveExiste = (pModo = gCR77EnumModoBD.Salva_Auto_Modo_Inclusao) Then
            mvarRetorno = If(mvarChaveExiste, 15S, 45S)
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        If mvarChaveExiste Then
            fExecuta("UPDATE AVD_AVALCLIMA_TPQUESTAO SET etqDenominacao = ?, etqTipoResposta = ?, etqNroColunas = ? WHERE etqTipoQuestao = ?", Denominacao, TipoResposta, NroColunas, TipoQuestao)
        Else
            fExecuta("INSERT INTO AVD_AVALCLIMA_TPQUESTAO (etqDenominacao, etqTipoResposta, etqNroColunas, etqTipoQuestao) VALUES (?, ?, ?, ?)", Denominacao, TipoResposta, NroColunas, TipoQuestao)
        End If
        mvarRetorno = 0
        Exit Sub

ErrorHandler:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes TipoQuestao and its column titles.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo ErrorHandler
        fExecuta("DELETE FROM AVD_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao = ?", TipoQuestao)
        fExecuta("DELETE FROM AVD_AVALCLIMA_TPQUESTAO WHERE etqTipoQuestao = ?", TipoQuestao)
        mvarRetorno = 0
        Exit Sub

ErrorHandler:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' The column titles of TipoQuestao, in column order.
    ''' </summary>
    Public Function Titulos() As Collection
        Dim oRs As ADODB.Recordset
        Titulos = New Collection
        oRs = fExecuta("SELECT etcTituloColuna FROM AVD_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao = ? ORDER BY etcNroOrdem", TipoQuestao)
        Do While Not oRs.EOF
            Titulos.Add("" & oRs.Fields("etcTituloColuna").Value)
            oRs.MoveNext()
        Loop
    End Function

    ''' <summary>
    ''' Writes pTitulos as the column titles of TipoQuestao, numbered from 1 in their order.
    ''' </summary>
    Public Sub SalvaTitulos(ByVal pTitulos As Collection)
        Dim i As Short
        fExecuta("DELETE FROM AVD_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao = ?", TipoQuestao)
        For i = 1 To pTitulos.Count
            fExecuta("INSERT INTO AVD_TPQUESTAOAVAL_TITCOL (etcTipoQuestao, etcNroOrdem, etcTituloColuna) VALUES (?, ?, ?)", TipoQuestao, i, pTitulos(i))
        Next
    End Sub

    Public Sub LeProximo()
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        sMoveDados()
    End Sub

    Private Sub sMoveDados()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        TipoQuestao = mvarDset.Fields("etqTipoQuestao").Value
        Denominacao = "" & mvarDset.Fields("etqDenominacao").Value
        TipoResposta = mvarDset.Fields("etqTipoResposta").Value
        NroColunas = mvarDset.Fields("etqNroColunas").Value
        mvarRetorno = 0
    End Sub
End Class
