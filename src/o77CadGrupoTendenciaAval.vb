''' <summary>
''' Reads and maintains the rows of table ADC_GRUPO_TENDENCIA_AVALIACAO through an ADO connection
''' that the caller supplies. Each data method first checks that a connection and a BDClasse value
''' are set, then builds SQL text with marker prefixes, passes it to CR77Lib.oSQL.CR_Traduz, and
''' runs the translated CR_SQLGerado text on that connection. Carrega fills an in-memory Collection
''' of o77GrupoTendenciaAval objects, which callers then read through Item, Contador and
''' GrupoTendenciaAval. Inclui and Edita call BuscaChave first, so a duplicate or missing code
''' raises an error before anything is written. BDConexao and BDClasse must be set before any query
''' or write.
''' </summary>
Friend Class o77CadGrupoTendenciaAval
    Implements IDisposable

    ''' <summary>
    ''' Prefix for the Source argument of every Err.Raise here; the method name is appended, giving
    ''' sources such as "o77CadGrupoTendenciaAval:Carrega".
    ''' </summary>
    Private Const ctObj As String = "o77CadGrupoTendenciaAval:"
    ''' <summary>
    ''' Passed as the fourth Err.Raise argument, which is the HelpFile slot, on every error this
    ''' class raises.
    ''' </summary>
    Private Const ctErr As String = "HUMANUS"

    ''' <summary>
    ''' Holds the code of the last business error raised by Inclui (15) or Edita (45) just before it
    ''' is raised.
    ''' </summary>
    Private mCodErro As Integer
    Private mDescErro As String = ""
    Private mTipoErro As Short

    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset shared with Carrega only; the other queries use their own local recordsets.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Stays Nothing until Carrega finds at least one row, and Carrega resets it to Nothing on
    ''' every call.
    ''' </summary>
    Private mGrupoTendenciaAval As Collection

    Private mOrdemSet As Short
    ''' <summary>
    ''' The value -1 means BDClasse was never set; every data method raises error 1020 while it
    ''' stays -1. It is only ever compared with -1.
    ''' </summary>
    Private mTipoBanco As Short = -1

    ''' <summary>
    ''' The class never opens or closes this connection; it only runs commands on whatever
    ''' connection is assigned here.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        'Retorna a conexão ativa..
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
        End Set
        Get
            BDConexao = mCnx
        End Get
    End Property
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal value As Short)
            mOrdemSet = value
        End Set
    End Property
    Public ReadOnly Property GrupoTendenciaAval() As Collection
        Get
            GrupoTendenciaAval = mGrupoTendenciaAval
        End Get
    End Property
    ''' <summary>
    ''' VB Collection indexes start at 1, so valid indexes run from 1 to Contador. It fails if
    ''' Carrega found no rows, because the collection is then Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77GrupoTendenciaAval
        Get
            Item = mGrupoTendenciaAval.Item(pIndice)
        End Get
    End Property
    ''' <summary>
    ''' Returns 0 both before Carrega runs and after a Carrega that matched no rows.
    ''' </summary>
    Public ReadOnly Property Contador() As Short
        Get
            If mGrupoTendenciaAval Is Nothing Then
                Contador = 0
            Else
                Contador = mGrupoTendenciaAval.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' A pCodigo above 0 loads one code; 0 or less loads every row. pSomenteAtivos keeps only rows
    ''' whose Desativado is 0, and pUsaMetricas also reads the chart type and the four metric
    ''' columns.
    ''' </summary>
    Public Sub Carrega(ByVal pCodigo As Short, Optional ByVal pSomenteAtivos As Boolean = False, Optional ByVal pUsaMetricas As Boolean = False)
        Dim lSQL As String = ""
        Dim lObj As o77GrupoTendenciaAval

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Carrega", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Carrega", , ctErr)
        End If

        ' Clearing the old list first means a query with no rows leaves the collection Nothing,
        ' not the previous results.
        mGrupoTendenciaAval = Nothing
        mDset = Nothing
        mDset = New ADODB.Recordset

        Err.Clear()

        lSQL = "SELECT * FROM ADC_GRUPO_TENDENCIA_AVALIACAO"

        If pCodigo > 0 Then
            lSQL = lSQL & " WHERE Codigo = %" & pCodigo
        End If

        ' Picks AND or WHERE depending on whether a code filter exists. Example: code 5 with only
        ' active rows gives "WHERE Codigo = %5 AND Desativado = %0"; code 0 with only active rows
        ' gives "WHERE Desativado = %0".
        If pCodigo > 0 And pSomenteAtivos Then
            lSQL = lSQL & " AND Desativado = %0"
        ElseIf pSomenteAtivos Then
            lSQL = lSQL & " WHERE Desativado = %0"
        End If


        lSQL = lSQL & " ORDER BY Codigo ASC, Descricao ASC"

        With CR77Lib.oSQL
            ' CR_Traduz turns the marker syntax into runnable SQL. If it returns False, error 1019
            ' carries its message and the generated text.
            If .CR_Traduz(lSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If Not mDset.EOF Then
            mGrupoTendenciaAval = New Collection

            Do Until mDset.EOF

                lObj = New o77GrupoTendenciaAval
                With lObj
                    ' Concatenating onto "0" or "" turns the field into text before assignment, so
                    ' a code of 7 becomes "07" and then the number 7.
                    .Codigo = 0 & mDset.Fields("Codigo").Value
                    .Descricao = "" & mDset.Fields("Descricao").Value
                    .Desativado = 0 & mDset.Fields("Desativado").Value

                    ' Metric properties are reset on every object, so they read 0 whenever
                    ' pUsaMetricas is False. In that case those columns are never read.
                    .TipoGrafico = 0
                    .MetricaQ1 = 0
                    .MetricaQ2 = 0
                    .MetricaQ3 = 0
                    .MetricaQ4 = 0

                    If pUsaMetricas Then
                        .TipoGrafico = CR77Lib.IsDBNullToDouble(mDset.Fields("TipoGrafico").Value)

                        .MetricaQ1 = CR77Lib.IsDBNullToDouble(mDset.Fields("MetricaQ1").Value)
                        .MetricaQ2 = CR77Lib.IsDBNullToDouble(mDset.Fields("MetricaQ2").Value)
                        .MetricaQ3 = CR77Lib.IsDBNullToDouble(mDset.Fields("MetricaQ3").Value)
                        .MetricaQ4 = CR77Lib.IsDBNullToDouble(mDset.Fields("MetricaQ4").Value)
                    End If


                End With
                mGrupoTendenciaAval.Add(lObj)
                mDset.MoveNext()
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End If

        mDset.Close()
        mDset = Nothing
    End Sub

    ''' <summary>
    ''' Same lookup as BuscaDescricao but selects all columns. It returns "" when the code has no
    ''' row.
    ''' </summary>
    Private Function BuscaDescricaoGrupo(ByVal pCodigo As Short) As String
        Dim lSQL As String = ""
        Dim lTemp As ADODB.Recordset

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaDescricaoGrupo", , ctErr)
        End If
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "BuscaDescricaoGrupo", , ctErr)
        End If


        lSQL = "SELECT * FROM ADC_GRUPO_TENDENCIA_AVALIACAO"

        lSQL = lSQL & " WHERE Codigo = %" & pCodigo

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lTemp = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaDescricaoGrupo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If lTemp.EOF Then
            BuscaDescricaoGrupo = ""
        Else
            BuscaDescricaoGrupo = "" & lTemp.Fields("Descricao").Value
        End If

        lTemp = Nothing
    End Function

    ''' <summary>
    ''' Inserts pObjeto as a new row. The column list and the VALUES list grow under the same
    ''' pUsaMetricas test, so they stay in the same order.
    ''' </summary>
    Public Sub Inclui(ByVal pObjeto As o77GrupoTendenciaAval, Optional ByVal pUsaMetricas As Boolean = False)
        Dim lSQL As String = ""
        Dim lObj As o77GrupoTendenciaAval


        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If

        ' Raises error 15 when a row with this code already exists, so no INSERT is attempted.
        If BuscaChave(pObjeto.Codigo) Then
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If

        lObj = pObjeto

        lSQL = "INSERT INTO ADC_GRUPO_TENDENCIA_AVALIACAO"
        lSQL = lSQL & "("
        lSQL = lSQL & "Codigo,"
        lSQL = lSQL & "Descricao,"
        lSQL = lSQL & "Desativado"

        If pUsaMetricas Then
            lSQL = lSQL & ", TipoGrafico"
            lSQL = lSQL & ", MetricaQ1"
            lSQL = lSQL & ", MetricaQ2"
            lSQL = lSQL & ", MetricaQ3"
            lSQL = lSQL & ", MetricaQ4"
        End If

        lSQL = lSQL & ")"
        lSQL = lSQL & " VALUES "
        lSQL = lSQL & "("
        ' The code puts % before integer values, wraps the description in $[ ], and puts # before
        ' metric values. CR_Traduz rewrites these markers into the final SQL.
        lSQL = lSQL & "%" & lObj.Codigo & ","
        lSQL = lSQL & "$[" & lObj.Descricao & "],"
        lSQL = lSQL & "%" & lObj.Desativado

        If pUsaMetricas Then
            lSQL = lSQL & ", %" & lObj.TipoGrafico
            lSQL = lSQL & ", #" & lObj.MetricaQ1
            lSQL = lSQL & ", #" & lObj.MetricaQ2
            lSQL = lSQL & ", #" & lObj.MetricaQ3
            lSQL = lSQL & ", #" & lObj.MetricaQ4
        End If

        lSQL = lSQL & ")"

        lObj = Nothing

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Updates Descricao, Desativado and, if requested, the metric columns of an existing row.
    ''' Codigo itself is never changed and is used only in the WHERE clause.
    ''' </summary>
    Public Sub Edita(ByVal pObjeto As o77GrupoTendenciaAval, Optional ByVal pUsaMetricas As Boolean = False)
        Dim lSQL As String = ""
        Dim lObj As o77GrupoTendenciaAval

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Edita", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Edita", , ctErr)
        End If

        ' Raises error 45 when no row has this code, so an edit never silently updates zero rows.
        If Not BuscaChave(pObjeto.Codigo) Then
            mCodErro = 45
            Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If


        lObj = pObjeto

        lSQL = "UPDATE ADC_GRUPO_TENDENCIA_AVALIACAO SET "
        lSQL = lSQL & " Descricao =$[" & lObj.Descricao & "],"
        lSQL = lSQL & " Desativado =%" & lObj.Desativado

        If pUsaMetricas Then
            lSQL = lSQL & ", TipoGrafico =%" & lObj.TipoGrafico
            lSQL = lSQL & ", MetricaQ1 =#" & lObj.MetricaQ1
            lSQL = lSQL & ", MetricaQ2 =#" & lObj.MetricaQ2
            lSQL = lSQL & ", MetricaQ3 =#" & lObj.MetricaQ3
            lSQL = lSQL & ", MetricaQ4 =#" & lObj.MetricaQ4
        End If

        lSQL = lSQL & " WHERE Codigo = %" & lObj.Codigo
        lObj = Nothing
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when at least one row has pCodigo. Inclui and Edita use it as their existence
    ''' check.
    ''' </summary>
    Private Function BuscaChave(ByVal pCodigo As Short) As Boolean
        Dim lSQL As String = ""
        Dim lTemp As ADODB.Recordset

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
        End If
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
        End If

        lSQL = "SELECT * FROM ADC_GRUPO_TENDENCIA_AVALIACAO "
        lSQL = lSQL & " WHERE Codigo = %" & pCodigo


        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lTemp = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If lTemp.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If
        lTemp.Close()
        lTemp = Nothing
    End Function

    ''' <summary>
    ''' Deletes by code with no existence check, so deleting a code that has no row still runs the
    ''' DELETE and raises no error of its own.
    ''' </summary>
    Public Sub Exclui(ByVal pObjeto As o77GrupoTendenciaAval)
        Dim lSQL As String = ""
        Dim lObj As o77GrupoTendenciaAval

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Exclui", , ctErr)
        End If

        lObj = pObjeto

        lSQL = "DELETE FROM ADC_GRUPO_TENDENCIA_AVALIACAO" & _
        " WHERE Codigo = %" & lObj.Codigo

        lObj = Nothing

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns the highest Codigo, or 0 when the table is empty, because MAX then yields NULL and
    ''' the initial 0 is kept.
    ''' </summary>
    Public Function Maximo() As Short
        Dim lTemp As ADODB.Recordset
        Dim lSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Maximo", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Maximo", , ctErr)
        End If

        Maximo = 0

        lSQL = "SELECT MAX(Codigo) as M FROM ADC_GRUPO_TENDENCIA_AVALIACAO"

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lTemp = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Maximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If Not lTemp.EOF Then
            If Not IsDBNull(lTemp.Fields("m").Value) Then
                Maximo = lTemp.Fields("m").Value
            End If
        End If
        lTemp.Close()
        lTemp = Nothing
    End Function
    ''' <summary>
    ''' Returns the lowest Codigo, or 0 when the table is empty, because MIN yields NULL and the
    ''' initial 0 is kept.
    ''' </summary>
    Public Function Minimo() As Short
        Dim lTemp As ADODB.Recordset
        Dim lSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Minimo", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Minimo", , ctErr)
        End If

        Minimo = 0

        lSQL = "SELECT MIN(Codigo) as M FROM ADC_GRUPO_TENDENCIA_AVALIACAO"

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lTemp = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Minimo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If Not lTemp.EOF Then
            If Not IsDBNull(lTemp.Fields("m").Value) Then
                Minimo = lTemp.Fields("m").Value
            End If
        End If
        lTemp.Close()
        lTemp = Nothing
    End Function
    ''' <summary>
    ''' Suggests the next free code as the highest existing code plus one. Example: a maximum of 12
    ''' returns 13, and an empty table returns 1.
    ''' </summary>
    Public Function Proximo() As Short
        Dim lSQL As String = ""
        Dim lTemp As ADODB.Recordset

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Proximo", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Proximo", , ctErr)
        End If

        Proximo = 0

        lSQL = "SELECT MAX(Codigo) as M FROM ADC_GRUPO_TENDENCIA_AVALIACAO"

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lTemp = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        'Pega o próximo código
        If Not lTemp.EOF Then
            If Not IsDBNull(lTemp.Fields("m").Value) Then
                ' The IsDBNull test separates an empty table (NULL maximum, giving 1) from a real
                ' maximum.
                Proximo = lTemp.Fields("m").Value + 1
            Else
                Proximo = 1
            End If
        End If
        lTemp.Close()
        lTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns the description for pCodigo, or "" when no row matches.
    ''' </summary>
    Public Function BuscaDescricao(ByVal pCodigo As Short) As String
        Dim lTemp As ADODB.Recordset
        Dim lSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaDescricao", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "BuscaDescricao", , ctErr)
        End If

        lSQL = "SELECT Descricao FROM ADC_GRUPO_TENDENCIA_AVALIACAO"
        lSQL = lSQL & " WHERE Codigo =%" & pCodigo

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lTemp = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaDescricao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        BuscaDescricao = ""
        If Not lTemp.EOF Then
            BuscaDescricao = "" & lTemp.Fields("Descricao").Value
        End If
        lTemp.Close()
        lTemp = Nothing
    End Function

#Region "ROTINAS PADRÕES DO USUÁRIO"

#End Region

#Region "AUTO IMPLEMENTAÇÃO VB6"

    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' On Error Resume Next keeps teardown from raising. It only drops the references and does not
    ''' close the connection, which the caller owns.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub


#End Region

#Region "ROTINAS PADRÕES DE INICIALIZAÇÃO DA CLASSE"

    Sub New()

        MyBase.New()
        Class_Initialize_VB6()

    End Sub

#End Region

#Region " IDisposable Support "
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same cleanup whether disposing is True or False.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
