Imports ADODB
Imports VBLibrary

Friend Class o77CadTendenciaAval
    Implements IDisposable

    ''' <summary>
    ''' The Source of each error this class raises is ctObj plus the method name, for example
    ''' "o77CadTendenciaAval:Carrega". ctErr is passed as the HelpFile argument of every Err.Raise.
    ''' </summary>
    Private Const ctObj = "o77CadTendenciaAval:"
    Private Const ctErr = "MITADEX"

    ''' <summary>
    ''' Inclui sets this to 15 just before it raises on an existing key, and Edita sets it to 45
    ''' just before it raises on a missing key. After such an error it matches Err.Number.
    ''' </summary>
    Private mCodErro As Integer

    Private mDescErro As String = ""

    Private mTipoErro As Short

    ''' <summary>
    ''' Every data method, BuscaChave included, raises error 1002 while this is Nothing, so
    ''' BDConexao must be assigned before any of them is called.
    ''' </summary>
    Private mCnx As Connection = Nothing
    Private mDset As Recordset = Nothing
    Private mTendenciaAval As Collection
    Private mOrdemSet As Short

    ''' <summary>
    ''' -1 means not assigned. Every data method raises error 1020 until BDClasse stores another
    ''' value, and the shown code only ever compares it with -1.
    ''' </summary>
    Private mTipoBanco As Short = -1

    Public Property BDConexao() As Connection
        Get
            Return mCnx
        End Get
        Set(ByVal value As Connection)
            ' The Connection built here is replaced on the next line, so the class ends up holding
            ' a reference to the caller's own connection and shares it.
            mCnx = New Connection
            mCnx = value
        End Set
    End Property
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal value As Short)
            mTipoBanco = value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal value As Short)
            mOrdemSet = value
        End Set
    End Property
    ''' <summary>
    ''' This is Nothing until the first Carrega. Each Carrega builds a new Collection, so a
    ''' reference obtained earlier keeps the earlier rows.
    ''' </summary>
    Public ReadOnly Property TendenciaAval() As Collection
        Get
            Return mTendenciaAval
        End Get
    End Property
    ''' <summary>
    ''' Positions start at 1, as in any VB Collection, and follow the query's order: CodGrupo first,
    ''' then Codigo.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77TendenciaAval
        Get
            Return mTendenciaAval(pIndice)
        End Get
    End Property

    ''' <summary>
    ''' Reads Count from the loaded collection, so calling it before Carrega fails on a Nothing
    ''' reference.
    ''' </summary>
    Public ReadOnly Property Contador() As Short
        Get
            Return mTendenciaAval.Count
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the collection from the table. A pCodigo or pCodGrupo of zero or less, including
    ''' the default -1, drops the filter on that column, so Carrega(0) loads every row.
    ''' </summary>
    Public Sub Carrega(ByVal pCodigo As Short, Optional ByVal pCodGrupo As Short = -1)

        Dim objeto As o77TendenciaAval
        Dim STSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Carrega", Nothing, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Carrega", Nothing, ctErr)
        End If

        mTendenciaAval = New Collection

        mDset = Nothing
        mDset = New Recordset

        Err.Clear()

        STSql = "SELECT * FROM ADC_TENDENCIA_AVALIACAO"
        ' Examples: Carrega(3) gives "WHERE Codigo = %3", Carrega(3, 2) adds " AND CodGrupo = %2",
        ' and Carrega(0, 2) gives "WHERE CodGrupo = %2".
        If pCodigo > 0 Then
            STSql += " WHERE Codigo = %" & CStr(pCodigo)
        End If
        If pCodigo > 0 And pCodGrupo > 0 Then
            STSql += " AND CodGrupo = %" & CStr(pCodGrupo)
        ElseIf pCodGrupo > 0 Then
            STSql += " WHERE CodGrupo = %" & CStr(pCodGrupo)
        End If

        STSql = STSql & " ORDER BY CodGrupo ASC, Codigo ASC"

        ' Only the text produced by oSQL.CR_Traduz is executed. When it returns False, error 1019
        ' carries CR_MsgErro and the generated SQL, and the collection stays empty.
        With oSQL
            If .CR_Traduz(STSql) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        ' When there are no rows, mTendenciaAval is an empty Collection rather than Nothing, so
        ' Contador returns 0.
        If Not mDset.EOF Then
            Do While Not mDset.EOF

                objeto = New o77TendenciaAval
                ' Concatenating onto "0" turns a NULL column into the string "0" instead of
                ' passing DBNull to the property.
                objeto.Codigo = 0 & mDset.Fields("Codigo").Value
                objeto.CodGrupo = 0 & mDset.Fields("CodGrupo").Value
                objeto.Descricao = "" & mDset.Fields("Descricao").Value
                ' Rejoins the six Recomendacao columns in order 01 to 06, which undoes the split
                ' made by Inclui and Edita.
                objeto.Recomendacao = "" & mDset.Fields("Recomendacao01").Value &
                    mDset.Fields("Recomendacao02").Value & mDset.Fields("Recomendacao03").Value
                objeto.Recomendacao &= mDset.Fields("Recomendacao04").Value & mDset.Fields("Recomendacao05").Value & mDset.Fields("Recomendacao06").Value


                mTendenciaAval.Add(objeto)

                mDset.MoveNext()
                VB6Methods.DoEvents6()
            Loop
        End If

        ' The recordset is closed and dropped after every load, so mDset holds nothing between
        ' calls.
        mDset.Close()
        mDset = Nothing

    End Sub

    ''' <summary>
    ''' Inserts one row keyed by the pair Codigo and CodGrupo. An existing pair raises error 15
    ''' before any SQL is built.
    ''' </summary>
    Public Sub Inclui(ByVal pObjeto As o77TendenciaAval)

        Dim STSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", Nothing, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", Nothing, ctErr)
        End If

        If BuscaChave(pObjeto.Codigo, pObjeto.CodGrupo) Then
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", Nothing, ctErr)
        End If

        With pObjeto

            STSql = "INSERT INTO ADC_TENDENCIA_AVALIACAO"
            STSql &= "("
            STSql &= "Codigo,"
            STSql &= "CodGrupo,"
            STSql &= "Descricao,"
            STSql &= "Recomendacao01,"
            STSql &= "Recomendacao02,"
            STSql &= "Recomendacao03,"
            STSql &= "Recomendacao04,"
            STSql &= "Recomendacao05,"
            STSql &= "Recomendacao06"
            STSql &= ")"
            STSql &= " VALUES "
            STSql &= "("
            STSql &= "%" & CStr(.Codigo) & ","
            STSql &= "%" & CStr(.CodGrupo) & ","
            STSql &= "$[" & .Descricao & "],"
            ' Recomendacao is cut into 250-character pieces starting at 1, 251, 501, 751, 1001 and
            ' 1251. A 600-character text gives 250, 250 and 100 characters for columns 01 to 03
            ' and empty strings for 04 to 06. Characters past position 1500 are not stored.
            STSql &= "$[" & Left(.Recomendacao, 250) & "],"
            STSql &= "$[" & Mid(.Recomendacao, 251, 250) & "],"
            STSql &= "$[" & Mid(.Recomendacao, 501, 250) & "],"
            STSql &= "$[" & Mid(.Recomendacao, 751, 250) & "],"
            STSql &= "$[" & Mid(.Recomendacao, 1001, 250) & "],"
            STSql &= "$[" & Mid(.Recomendacao, 1251, 250) & "]"
            STSql &= ")"

        End With

        With oSQL

            If .CR_Traduz(STSql) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Rewrites Descricao and all six Recomendacao columns of an existing row. A key pair that
    ''' BuscaChave does not find raises error 45.
    ''' </summary>
    Public Sub Edita(ByVal pObjeto As o77TendenciaAval)

        Dim STSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Edita", Nothing, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Edita", Nothing, ctErr)
        End If

        If Not BuscaChave(pObjeto.Codigo, pObjeto.CodGrupo) Then
            mCodErro = 45
            Err.Raise(mCodErro, ctObj & "Edita", Nothing, ctErr)
        End If

        With pObjeto
            STSql = "UPDATE ADC_TENDENCIA_AVALIACAO SET "
            STSql &= "Descricao =$[" & .Descricao & "], "
            STSql &= "Recomendacao01 = $[" & Left(.Recomendacao, 250) & "],"
            STSql &= "Recomendacao02 = $[" & Mid(.Recomendacao, 251, 250) & "],"
            STSql &= "Recomendacao03 = $[" & Mid(.Recomendacao, 501, 250) & "],"
            STSql &= "Recomendacao04 = $[" & Mid(.Recomendacao, 751, 250) & "],"
            STSql &= "Recomendacao05 = $[" & Mid(.Recomendacao, 1001, 250) & "],"
            STSql &= "Recomendacao06 = $[" & Mid(.Recomendacao, 1251, 250) & "]"
            ' Codigo and CodGrupo are used only to locate the row, so Edita never changes a row's
            ' key.
            STSql &= " WHERE Codigo = %" & CStr(.Codigo)
            STSql &= " AND CodGrupo = %" & CStr(.CodGrupo)

        End With

        With oSQL
            If .CR_Traduz(STSql) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns True when at least one row has both the given Codigo and CodGrupo. Inclui uses it to
    ''' keep the pair unique, and Edita uses it to require that the row exists.
    ''' </summary>
    Private Function BuscaChave(ByVal pCodigo As Short, ByVal pCodGrupo As Short) As Boolean

        Dim rs As Recordset
        Dim STSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaChave", Nothing, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "BuscaChave", Nothing, ctErr)
        End If

        STSql = "SELECT * FROM ADC_TENDENCIA_AVALIACAO "
        STSql &= " WHERE Codigo = %" & CStr(pCodigo)
        STSql &= " AND CodGrupo = %" & CStr(pCodGrupo)

        With oSQL
            If .CR_Traduz(STSql) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If rs.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If

        rs.Close()
        rs = Nothing

    End Function

    ''' <summary>
    ''' Deletes by the key pair without a BuscaChave check, so a pair with no row still runs the
    ''' DELETE and this class raises nothing.
    ''' </summary>
    Public Sub Exclui(ByVal pObjeto As o77TendenciaAval)

        Dim STSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", Nothing, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Exclui", Nothing, ctErr)
        End If

        With pObjeto

            STSql = "DELETE FROM ADC_TENDENCIA_AVALIACAO WHERE Codigo = %" & CStr(.Codigo)
            STSql &= " AND CodGrupo = %" & CStr(.CodGrupo)

        End With

        With oSQL
            If .CR_Traduz(STSql) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Returns the highest Codigo in the group, or 0 for an empty group, because MAX over no rows
    ''' returns one row holding NULL.
    ''' </summary>
    Public Function Maximo(ByVal pCodGrupo As Short) As Short

        Dim rs As Recordset
        Dim STSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Maximo", Nothing, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Maximo", Nothing, ctErr)
        End If

        Maximo = 0

        STSql = "SELECT MAX(Codigo) as M FROM ADC_TENDENCIA_AVALIACAO"
        STSql &= " WHERE CodGrupo = %" & CStr(pCodGrupo)

        With oSQL
            If .CR_Traduz(STSql) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Maximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If Not rs.EOF Then
            ' The alias is written M and read as "m"; ADO matches field names without regard to
            ' case.
            If Not IsDBNull(rs.Fields("m").Value) Then
                Maximo = rs.Fields("m").Value
            End If
        End If

        rs.Close()
        rs = Nothing

    End Function
    ''' <summary>
    ''' Returns the lowest Codigo in the group, with the same 0 result as Maximo when the group is
    ''' empty.
    ''' </summary>
    Public Function Minimo(ByVal pCodGrupo As Short) As Short

        Dim rs As Recordset
        Dim STSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Minimo", Nothing, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Minimo", Nothing, ctErr)
        End If

        Minimo = 0

        STSql = "SELECT MIN(Codigo) as M FROM ADC_TENDENCIA_AVALIACAO"
        STSql &= " WHERE CodGrupo = %" & CStr(pCodGrupo)

        With oSQL
            If .CR_Traduz(STSql) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Minimo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("m").Value) Then
                Minimo = rs.Fields("m").Value
            End If
        End If

        rs.Close()
        rs = Nothing

    End Function
    ''' <summary>
    ''' Returns the next Codigo for a group, the highest plus one: codes 1, 2 and 5 give 6, and an
    ''' empty group gives 1. A highest code of 32767 gives 32768, which does not fit the Short
    ''' result.
    ''' </summary>
    Public Function Proximo(ByVal pCodGrupo As Short) As Short

        Dim rs As Recordset
        Dim STSql As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Proximo", Nothing, ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Proximo", Nothing, ctErr)
        End If

        Proximo = 0

        STSql = "SELECT MAX(Codigo) as M FROM ADC_TENDENCIA_AVALIACAO"
        STSql &= " WHERE CodGrupo = %" & CStr(pCodGrupo)

        With oSQL
            If .CR_Traduz(STSql) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("m").Value) Then
                Proximo = rs.Fields("m").Value + 1
            Else
                Proximo = 1
            End If
        End If

        rs.Close()
        rs = Nothing

    End Function
    
    '{ Construtores

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Drops the references to the recordset and the connection without closing either one. On
    ''' Error Resume Next silences any failure here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        'UPGRADE_NOTE: Object mDset may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing

    End Sub

    ''' <summary>
    ''' The initializer has an empty body, so a new instance has no connection and mTipoBanco is -1
    ''' until the properties are set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Não altere este código. Coloque o código de limpeza no Dispose(disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub

    ''' <summary>
    ''' The disposing flag is ignored, so the same release runs whatever value is passed.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
