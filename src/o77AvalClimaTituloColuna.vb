''' <summary>
''' Column titles of a climate question type (AVD_TPQUESTAOAVAL_TITCOL). MontaSet reads the titles
''' of TipoQuestao (TotalSet) or the one in NroOrdem, in column order; LeProximo moves on.
''' Retorno: 0 read, 1 no more rows, 2 error.
''' </summary>
Friend Class o77AvalClimaTituloColuna

    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Opened by MontaSet and walked by LeProximo. It stays Nothing until MontaSet runs the query.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    Private mvarRetorno As Short
    ''' <summary>
    ''' The BD setter turns it on. Set TotalSet False after BD to read a single column.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' -1 means no TipoBanco was assigned, and MontaSet stops with Retorno 2.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    Private metcTipoQuestao As Integer
    ''' <summary>
    ''' Used as a filter when TotalSet is False, then overwritten by sMoveDados with each row read.
    ''' </summary>
    Private metcNroOrdem As Short
    Private metcTituloColuna As String = ""

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public Property TipoQuestao() As Integer
        Get
            TipoQuestao = metcTipoQuestao
        End Get
        Set(ByVal Value As Integer)
            metcTipoQuestao = Value
        End Set
    End Property

    Public Property NroOrdem() As Short
        Get
            NroOrdem = metcNroOrdem
        End Get
        Set(ByVal Value As Short)
            metcNroOrdem = Value
        End Set
    End Property

    Public ReadOnly Property TituloColuna() As String
        Get
            TituloColuna = metcTituloColuna
        End Get
    End Property

    Public Sub MontaSet()
        Dim oCmd As New ADODB.Command

        ' The two checks show a message box instead of raising. On Error is armed only after them.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o77AvalClimaTituloColuna:" & "Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("o77AvalClimaTituloColuna:" & "Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        oCmd.ActiveConnection = mvarCn
        oCmd.CommandText = "SELECT etcNroOrdem, etcTituloColuna FROM AVD_TPQUESTAOAVAL_TITCOL WHERE etcTipoQuestao = ?"
        ' With TipoQuestao 4, TotalSet False and NroOrdem 2, the query becomes "... WHERE
        ' etcTipoQuestao = ? AND etcNroOrdem = ? ORDER BY etcNroOrdem", with 4 and 2 bound in that
        ' order.
        oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, metcTipoQuestao))
        If Not mvarTotalSet Then
            oCmd.CommandText = oCmd.CommandText & " AND etcNroOrdem = ?"
            oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, metcNroOrdem))
        End If
        ' Appended last so it follows the optional AND clause.
        oCmd.CommandText = oCmd.CommandText & " ORDER BY etcNroOrdem"
        mvarDset = oCmd.Execute()

        ' Copies the first row, or sets Retorno 1 when nothing matched.
        Call sMoveDados()
        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Errors are skipped. Reading past the end leaves EOF set, and sMoveDados then reports 1.
        On Error Resume Next

        ' Without a prior MontaSet there is no set, and the call reports the end.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        Call sMoveDados()
    End Sub

    Private Sub sMoveDados()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' "0" & value turns Null into "0", hence 0; a value 3 gives "03", stored as 3.
        metcNroOrdem = 0 & mvarDset.Fields("etcNroOrdem").Value
        ' A Null title becomes an empty text.
        metcTituloColuna = "" & mvarDset.Fields("etcTituloColuna").Value
        mvarRetorno = 0
    End Sub
End Class
