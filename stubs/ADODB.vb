' Stand-in for ADODB (Microsoft ActiveX Data Objects), which can't be had here. It hands the
' work on to MySqlConnector: a Connection runs SQL on the server, Execute and Command return
' the rows read into memory (so several recordsets can stay open on one connection), and a
' keyset Recordset writes AddNew/Update back with parameterised INSERT/UPDATE statements; a
' transaction is the server's own.

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
        adOpenKeyset = 1
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdText = 1
    End Enum

    Public Enum ExecuteOptionEnum
        adOptionUnspecified = -1
    End Enum

    Public Enum CursorLocationEnum
        adUseClient = 3
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adVarChar = 200
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    ''' <summary>The errors ADO raises, with the numbers that Err.Number shows.</summary>
    Public Class ADOException
        Inherits COMException

        ' 0x80040E14: the provider refused the command (the code treats it as "row exists").
        Public Const ErroComando As Integer = -2147217900
        ' 0x800A0E78 (3704): the object is closed.
        Public Const ErroFechado As Integer = &H800A0E78

        Public Sub New(ByVal pMensagem As String, ByVal pNumero As Integer, Optional ByVal pInterna As Exception = Nothing)
            MyBase.New(pMensagem, pInterna)
            HResult = pNumero
        End Sub
    End Class

    Public Class Connection
        Private mCnx As MySqlConnection

        Public Property CursorLocation As CursorLocationEnum
        Public Property ConnectionTimeout As Integer = 15

        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            ' An ADO string may name a provider, which the server's driver doesn't know.
            Dim oCsb As New MySqlConnectionStringBuilder(Regex.Replace(ConnectionString, "(^|;)\s*Provider\s*=[^;]*", "", RegexOptions.IgnoreCase))
            If UserID <> "" Then oCsb.UserID = UserID
            If Password <> "" Then oCsb.Password = Password
            oCsb.ConnectionTimeout = CUInt(Math.Max(1, ConnectionTimeout))
            oCsb.AllowUserVariables = True
            oCsb.TreatTinyAsBoolean = False
            oCsb.ConvertZeroDateTime = True
            mCnx = New MySqlConnection(oCsb.ConnectionString)
            Try
                mCnx.Open()
            Catch ex As MySqlException
                mCnx = Nothing
                Throw New ADOException(ex.Message, ADOException.ErroComando, ex)
            End Try
        End Sub

        Public Sub Close()
            If mCnx Is Nothing Then Throw New ADOException("Operation is not allowed when the object is closed.", ADOException.ErroFechado)
            mCnx.Close()
            mCnx = Nothing
        End Sub

        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            Dim iAfetados As Integer
            Execute = Executa(CommandText, Nothing, iAfetados)
            RecordsAffected = iAfetados
        End Function

        ''' <summary>The server's own transaction: the statements up to CommitTrans are kept
        ''' together, or undone by RollbackTrans.</summary>
        Public Sub BeginTrans()
            ' BeginTrans is a Sub in this stub. ADO's BeginTrans is a function that returns the
            ' transaction nesting level.
            Execute("START TRANSACTION")
        End Sub

        Public Sub CommitTrans()
            Execute("COMMIT")
        End Sub

        Public Sub RollbackTrans()
            Execute("ROLLBACK")
        End Sub

        Friend Function Executa(ByVal pSql As String, ByVal pParametros As IEnumerable(Of Parameter), ByRef pAfetados As Integer) As Recordset
            If mCnx Is Nothing Then Throw New ADOException("Operation is not allowed when the object is closed.", ADOException.ErroFechado)
            Dim oRs As New Recordset
            Try
                Using oCmd As New MySqlCommand(pSql, mCnx)
                    If pParametros IsNot Nothing Then
                        For Each oPar As Parameter In pParametros
                            oCmd.Parameters.Add(New MySqlParameter() With {.Value = If(oPar.Value, DBNull.Value)})
                        Next
                    End If
                    Using oLeitor As MySqlDataReader = oCmd.ExecuteReader()
                        If oLeitor.FieldCount > 0 Then oRs.Carrega(oLeitor, Me, pSql)
                        Do While oLeitor.NextResult()
                        Loop
                        pAfetados = oLeitor.RecordsAffected
                    End Using
                End Using
            Catch ex As MySqlException
                Throw New ADOException(ex.Message, ADOException.ErroComando, ex)
            End Try
            Return oRs
        End Function
    End Class

    Public Class Field
        Private ReadOnly mRs As Recordset
        Private ReadOnly mIndice As Integer

        Friend Sub New(ByVal pRs As Recordset, ByVal pIndice As Integer)
            mRs = pRs
            mIndice = pIndice
        End Sub

        Public Property Value As Object
            Get
                Return mRs.LinhaAtual()(mIndice)
            End Get
            Set(ByVal pValor As Object)
                mRs.LinhaAtual()(mIndice) = If(pValor, DBNull.Value)
                mRs.Alterados.Add(mIndice)
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly mRs As Recordset

        Friend Sub New(ByVal pRs As Recordset)
            mRs = pRs
        End Sub

        ''' <summary>A field by its name, in any case, or by its position from 0.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf Index Is String Then
                    i = mRs.Nomes.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If i < 0 Then Throw New ADOException("Item cannot be found in the collection corresponding to the requested name or ordinal.", &H800A0CC1)
                Else
                    i = CInt(Index)
                End If
                ' An out-of-range position is not checked here. ADO raises its not-found error at
                ' once, while this stub fails only when Value is read, and then with a .NET
                ' exception rather than an ADOException.
                Return New Field(mRs, i)
            End Get
        End Property
    End Class

    Public Class Recordset
        Friend Nomes As New List(Of String)
        Friend Alterados As New HashSet(Of Integer)
        Private mLinhas As New List(Of Object())
        Private mOriginal As Object()
        Private mPos As Integer
        Private mAberto As Boolean
        Private mNovo As Boolean
        Private mCnx As Connection
        Private mTabela As String

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Fechado()
                Return mPos >= mLinhas.Count
            End Get
        End Property

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(mAberto, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Friend Sub Carrega(ByVal pLeitor As MySqlDataReader, ByVal pCnx As Connection, ByVal pSql As String)
            For i As Integer = 0 To pLeitor.FieldCount - 1
                Nomes.Add(pLeitor.GetName(i))
            Next
            Do While pLeitor.Read()
                Dim vLinha(pLeitor.FieldCount - 1) As Object
                pLeitor.GetValues(vLinha)
                mLinhas.Add(vLinha)
            Loop
            mCnx = pCnx
            Dim oTab As Match = Regex.Match(pSql, "\bFROM\s+([A-Za-z_][A-Za-z0-9_]*)", RegexOptions.IgnoreCase)
            If oTab.Success Then mTabela = oTab.Groups(1).Value
            mAberto = True
            mPos = 0
            Guarda()
        End Sub

        ''' <summary>
        ''' CursorType, LockType and Options are ignored, so every recordset opened here accepts
        ''' AddNew and Update. ADO refuses these on its default forward-only, read-only cursor.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Connection, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional ByVal LockType As LockTypeEnum = 0, Optional ByVal Options As Integer = -1)
            Dim oRs As Recordset = ActiveConnection.Executa(CStr(Source), Nothing, 0)
            Nomes = oRs.Nomes
            mLinhas = oRs.mLinhas
            mCnx = ActiveConnection
            mTabela = oRs.mTabela
            mAberto = True
            mPos = 0
            Guarda()
        End Sub

        Public Sub MoveNext()
            Fechado()
            If mPos >= mLinhas.Count Then Throw New ADOException("Either BOF or EOF is True, or the current record has been deleted.", &H800A0BCD)
            mPos += 1
            Guarda()
        End Sub

        Public Sub AddNew()
            Fechado()
            Dim vLinha(Nomes.Count - 1) As Object
            For i As Integer = 0 To vLinha.Length - 1
                vLinha(i) = DBNull.Value
            Next
            mLinhas.Add(vLinha)
            mPos = mLinhas.Count - 1
            mNovo = True
            Alterados.Clear()
        End Sub

        ''' <summary>Writes the current row back to its table: a new row is inserted, an edited one
        ''' updated where every column still holds the value it was read with.</summary>
        Public Sub Update()
            Fechado()
            If Alterados.Count = 0 Then mNovo = False : Return
            Dim lPar As New List(Of Parameter)
            Dim vCols As New List(Of String)
            Dim sSql As String
            For Each i As Integer In Alterados.OrderBy(Function(x) x)
                vCols.Add(Nomes(i))
                lPar.Add(New Parameter With {.Value = LinhaAtual()(i)})
            Next
            If mNovo Then
                sSql = "INSERT INTO " & mTabela & " (" & String.Join(", ", vCols) & ") VALUES (" & String.Join(", ", vCols.Select(Function(c) "?")) & ")"
            Else
                sSql = "UPDATE " & mTabela & " SET " & String.Join(", ", vCols.Select(Function(c) c & " = ?")) & " WHERE "
                sSql &= String.Join(" AND ", Nomes.Select(Function(c) c & " <=> ?"))
                For Each vValor As Object In mOriginal
                    lPar.Add(New Parameter With {.Value = vValor})
                Next
            End If
            ' The affected-row count is not checked, so an UPDATE that matches no row passes
            ' silently if the row changed after it was read. ADO raises an error when it cannot
            ' locate the row to update.
            mCnx.Executa(sSql, lPar, 0)
            mNovo = False
            Guarda()
        End Sub

        Public Sub Close()
            Fechado()
            mAberto = False
        End Sub

        Friend Function LinhaAtual() As Object()
            Fechado()
            If mPos >= mLinhas.Count Then Throw New ADOException("Either BOF or EOF is True, or the current record has been deleted.", &H800A0BCD)
            Return mLinhas(mPos)
        End Function

        Private Sub Guarda()
            Alterados.Clear()
            mOriginal = If(mPos < mLinhas.Count, CType(mLinhas(mPos).Clone(), Object()), Nothing)
        End Sub

        Private Sub Fechado()
            If Not mAberto Then Throw New ADOException("Operation is not allowed when the object is closed.", ADOException.ErroFechado)
        End Sub
    End Class

    ''' <summary>A ? value; the driver takes its type from the value itself.</summary>
    Public Class Parameter
        Public Property Value As Object
    End Class

    Public Class Parameters
        Inherits List(Of Parameter)

        Public Sub Append(ByVal pParametro As Parameter)
            Add(pParametro)
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdUnspecified
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarChar, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            ' Name, Type, Direction and Size are dropped and only Value is kept. ADO keeps them on
            ' the Parameter and binds the value by them.
            Return New Parameter With {.Value = Value}
        End Function

        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Parameters As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            Dim iAfetados As Integer
            ' The Parameters argument is ignored and only the Parameters collection is sent. ADO
            ' takes an array given there as the parameter values for that run.
            Execute = ActiveConnection.Executa(CommandText, Me.Parameters, iAfetados)
            RecordsAffected = iAfetados
        End Function
    End Class

End Namespace
