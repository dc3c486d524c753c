''' <summary>
''' Person types of TIPO_PESSOA. MontaSet reads all of them (SetTotal) or the one in CodTipoPessoa,
''' in code order; LeProximo moves on. Retorno: 0 read, 1 no more rows, 2 error.
''' </summary>
Friend Class o77TipoPessoa

    ''' <summary>
    ''' Must be given through BD before MontaSet. Without it, MontaSet shows a message and sets
    ''' Retorno to 2 without running any query.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Kept between calls so that LeProximo moves on from whichever row is current.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    Private mvarRetorno As Short
    ''' <summary>
    ''' False until set, so by default MontaSet reads only the code held in CodTipoPessoa.
    ''' </summary>
    Private mvarSetTotal As Boolean
    ''' <summary>
    ''' This is both the filter that MontaSet uses and the code of the current row. Each row read
    ''' overwrites it, so a second MontaSet without SetTotal filters by the last code read, not the
    ''' one first given.
    ''' </summary>
    Private mtppCodTipoPessoa As String = ""
    Private mtppDenominacao As String = ""

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property

    Public WriteOnly Property SetTotal() As Boolean
        Set(ByVal Value As Boolean)
            mvarSetTotal = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public Property CodTipoPessoa() As String
        Get
            CodTipoPessoa = mtppCodTipoPessoa
        End Get
        Set(ByVal Value As String)
            mtppCodTipoPessoa = Value
        End Set
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mtppDenominacao
        End Get
    End Property

    Public Sub MontaSet()
        Dim oCmd As New ADODB.Command

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("o77TipoPessoa:" & "Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        oCmd.ActiveConnection = mvarCn
        oCmd.CommandText = "SELECT tppCodTipoPessoa, tppDenominacao FROM TIPO_PESSOA"
        If Not mvarSetTotal Then
            oCmd.CommandText = oCmd.CommandText & " WHERE tppCodTipoPessoa = ?"
            ' Len of an empty code is 0, so Math.Max keeps the declared size at 1.
            oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(mtppCodTipoPessoa)), mtppCodTipoPessoa))
        End If
        oCmd.CommandText = oCmd.CommandText & " ORDER BY tppCodTipoPessoa"
        mvarDset = oCmd.Execute()

        Call sMoveDados()
        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Errors are passed over. MoveNext past the last row fails, but sMoveDados still runs,
        ' finds EOF and sets Retorno to 1.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        Call sMoveDados()
    End Sub

    Private Sub sMoveDados()
        ' At the end the fields keep the last row's values, so only Retorno shows that no row was
        ' read.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Concatenating with "" turns a DBNull column into an empty string instead of failing.
        mtppCodTipoPessoa = "" & mvarDset.Fields("tppCodTipoPessoa").Value
        mtppDenominacao = "" & mvarDset.Fields("tppDenominacao").Value
        mvarRetorno = 0
    End Sub
End Class
