''' <summary>
''' A person's external registration (MATRICULA_EXTERNA): BuscaPessoa reads the company, branch,
''' registration number and name of CodPessoa. Retorno: 0 found, 1 not found, 2 error.
''' </summary>
Friend Class oMatrExterna

    Private mvarCn As ADODB.Connection = Nothing
    Private mvarRetorno As Short
    ''' <summary>
    ''' -1 marks the type as not given. BuscaPessoa refuses to run while it is -1, and nothing here
    ''' uses the value in any other way.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' The key that BuscaPessoa looks up, so set it through CodPessoa first.
    ''' </summary>
    Private mmteCodPessoa As Integer
    Private mmteCodEmpresa As String = ""
    Private mmteNroFilial As Short
    Private mmteNroMatrExterno As Integer
    Private mmteNomeExtenso As String = ""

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

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mmteCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mmteCodPessoa = Value
        End Set
    End Property

    Public ReadOnly Property CodEmpresa() As String
        Get
            CodEmpresa = mmteCodEmpresa
        End Get
    End Property

    Public ReadOnly Property NroFilial() As Short
        Get
            NroFilial = mmteNroFilial
        End Get
    End Property

    Public ReadOnly Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mmteNroMatrExterno
        End Get
    End Property

    Public ReadOnly Property NomeExtenso() As String
        Get
            NomeExtenso = mmteNomeExtenso
        End Get
    End Property

    ''' <summary>
    ''' A person without a registration leaves the fields empty.
    ''' </summary>
    Public Sub BuscaPessoa()
        Dim oCmd As New ADODB.Command
        Dim rst As ADODB.Recordset

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oMatrExterna:" & "Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaPessoa")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oMatrExterna:" & "Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaPessoa")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        ' Cleared after the checks, so a person not found leaves empty fields rather than the
        ' previous person's. A failed check above returns before this point and keeps the old
        ' values.
        mmteCodEmpresa = ""
        mmteNroFilial = 0
        mmteNroMatrExterno = 0
        mmteNomeExtenso = ""

        oCmd.ActiveConnection = mvarCn
        oCmd.CommandText = "SELECT mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?"
        ' A 4-byte integer parameter holding CodPessoa fills the ? of the WHERE clause.
        oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, mmteCodPessoa))
        rst = oCmd.Execute()

        ' Only the first row returned is read, and the query sets no order.
        If rst.EOF Then
            mvarRetorno = 1
        Else
            mmteCodEmpresa = "" & rst.Fields("mteCodEmpresa").Value
            ' "0" & Value builds a string that is then converted to the numeric field. A DBNull
            ' gives "0", so 0; a stored 12 gives "012", so 12.
            mmteNroFilial = 0 & rst.Fields("mteNroFilial").Value
            mmteNroMatrExterno = 0 & rst.Fields("mteNroMatrExterno").Value
            mmteNomeExtenso = "" & rst.Fields("mteNomeExtenso").Value
            mvarRetorno = 0
        End If
        rst.Close()
        Exit Sub

Trata_erro:
        ' An error after the fields were cleared leaves them empty, with Retorno 2.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaPessoa")
        mvarRetorno = 2
    End Sub
End Class
