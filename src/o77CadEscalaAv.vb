' Keeps the rows of ADC_ESCALA_NOTAS, keyed by CodEscala plus CodGrupoEscala, in step with
' o77EscalaAv objects. Carrega reads rows into a collection, Inclui, Edita and ExcluiConceito
' write single rows, and Maximo, Minimo and Proximo compute codes within one group. Callers must
' set BDConexao and BDClasse first, since every data method raises 1002 without a connection and
' 1020 while the database type is still -1. Each statement is built as marked text and passed
' through oSQL.CR_Traduz. The SQL it generates runs through ExecutaComParametros, with string
' values bound to the ? markers in order. A failed translation raises 1019, carrying the message
' and the generated SQL.
Imports CRCfgMgr80.cCfg
Imports CRLib80.CR77Lib
Imports CRProg80.cProg
Imports CRRegMgr80.cReg
Imports CRSql80.cSql
Imports System.Management
Imports VB = Microsoft.VisualBasic

Friend Class o77CadEscalaAv
    Implements IDisposable

    '----------------------------------------------------------------
    Const ctObj = "o77CadEscalaAv:"
    ''' <summary>
    ''' Passed in the HelpFile slot of every Err.Raise in this class.
    ''' </summary>
    Const ctErr = "HUMANUS" 'integrado ao sistema de erros do humaNUS59
    '----------------------------------------------------------------
    Private mCodErro As Integer
    Private mDescErro As String
    Private mTipoErro As Short
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Used only by Carrega, which closes and releases it before returning.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Stays Nothing until Carrega finds at least one row, and is replaced on every Carrega call.
    ''' </summary>
    Private mEscalasNotas As VB.Collection
    Private mOrdemSet As Short  'Propriedade OrdemSet. Forma de ordenacao
    Private mTipoBanco As Short  '-1=Nao definido
    '----------------------------------------------------------------
    Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            ' The stored value is the caller's own connection object, so closing it elsewhere
            ' affects every method here.
            mCnx = Value
        End Set
    End Property

    ''' <summary>
    ''' Any value other than -1 lets the data methods run; the shown code reads it for no other
    ''' purpose.
    ''' </summary>
    WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property
    WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ReadOnly Property EscalasNotas() As VB.Collection
        Get
            EscalasNotas = mEscalasNotas
        End Get
    End Property
    ReadOnly Property Item(ByVal pIndice As Short) As o77EscalaAv
        Get
            ' A VB Collection is 1-based, so pIndice runs from 1 to Contador; the access fails
            ' while the collection is Nothing.
            Item = mEscalasNotas(pIndice)
        End Get
    End Property
    ReadOnly Property Contador() As Short
        Get
            ' Left unassigned when nothing is loaded, so the Short default 0 is returned.
            If Not mEscalasNotas Is Nothing Then Contador = mEscalasNotas.Count
        End Get
    End Property
    '=============================================================

    Private Function ExecutaComParametros(ByVal pSql As String, ByVal ParamArray pValores() As String) As ADODB.Recordset
        Dim mCmd As New ADODB.Command
        Dim mTexto As String

        mCmd.ActiveConnection = mCnx
        mCmd.CommandText = pSql
        mCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        ' Each value becomes an adVarChar input parameter in the order given, matched positionally
        ' to the ? markers. Nothing turns into "", and the size is at least 1, so "" gets size 1
        ' while "AB" gets 2.
        For Each mValor As String In pValores
            mTexto = "" & mValor
            mCmd.Parameters.Append(mCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(mTexto)), mTexto))
        Next
        ' Write statements call this too and ignore the returned recordset.
        ExecutaComParametros = mCmd.Execute()
    End Function

    ''' <summary>
    ''' Rebuilds EscalasNotas. With pCodigo &gt; 0 it fetches that code within the group; otherwise
    ''' it fetches every code of the group, or of all groups when pCodGrupoEscala is "", ascending
    ''' by CodEscala.
    ''' </summary>
    Sub Carrega(ByVal pCodigo As Short, ByVal pCodGrupoEscala As String)
        Dim mEscala As o77EscalaAv
        Dim mSql As String
        ' Starts empty so that no parameter is bound when no group filter applies.
        Dim mValores() As String = New String() {}

        mSql = ""
        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "Carrega", , ctErr)

        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Carrega", , ctErr)

        ' Cleared before querying, so after an empty result EscalasNotas stays Nothing and
        ' Contador reads 0.
        mEscalasNotas = Nothing
        mDset = Nothing

        mDset = New ADODB.Recordset
        Err.Clear()

        mSql = "SELECT * FROM ADC_ESCALA_NOTAS"
        If pCodigo > 0 Then
            mSql = mSql & " WHERE CodEscala = %" & pCodigo
            mSql = mSql & " AND CodGrupoEscala = ?"
            ' The group is bound even when it is "", so code 3 with "" matches only rows whose
            ' group is an empty string.
            mValores = New String() {pCodGrupoEscala}

        Else
            If pCodGrupoEscala <> "" Then
                mSql = mSql & " WHERE CodGrupoEscala = ?"
                mValores = New String() {pCodGrupoEscala}
            End If

            ' Only the multi-row branch is ordered; the single-code lookup has no ORDER BY.
            mSql = mSql & " ORDER BY CodEscala ASC"
        End If


        With oSQL
            If .CR_Traduz(mSql, 0) Then
                mDset = ExecutaComParametros(.CR_SQLGerado, mValores)

            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If mDset.EOF = False Then
            mEscalasNotas = New VB.Collection
            Do While mDset.EOF = False

                mEscala = New o77EscalaAv

                ' Prefixing "0" turns a DBNull into "0", i.e. zero, while 7 becomes "07", which
                ' converts back to 7; the same holds for the numeric fields below.
                mEscala.CodEscala = 0 & mDset.Fields("CodEscala").Value
                ' Concatenating with "" turns a DBNull into an empty string.
                mEscala.CodGrupoEscala = "" & mDset.Fields("CodGrupoEscala").Value
                mEscala.Descricao = "" & mDset.Fields("Descricao").Value
                mEscala.ValorIni = 0 & mDset.Fields("ValorIni").Value
                mEscala.ValorFim = 0 & mDset.Fields("ValorFim").Value
                mEscala.OrdemGrauEquiv = 0 & mDset.Fields("OrdemGrauEquiv").Value

                mEscalasNotas.Add(mEscala)

                mDset.MoveNext()
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End If
        mDset.Close()
        mDset = Nothing
    End Sub
    ''' <summary>
    ''' Inserts one row. An existing code and group pair raises 15 before anything is written.
    ''' </summary>
    Sub Inclui(ByVal pObjeto As o77EscalaAv)
        Dim mSql As String

        mSql = ""
        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "Inclui", , ctErr)

        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Inclui", , ctErr)

        If BuscaChave(pObjeto.CodEscala, pObjeto.CodGrupoEscala) Then
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If

        With pObjeto

            mSql = "INSERT INTO ADC_ESCALA_NOTAS"
            mSql = mSql & "("
            mSql = mSql & "CodEscala,"
            mSql = mSql & "CodGrupoEscala,"
            mSql = mSql & "Descricao,"
            mSql = mSql & "ValorIni,"
            mSql = mSql & "ValorFim,"
            mSql = mSql & "OrdemGrauEquiv"
            mSql = mSql & ")"
            mSql = mSql & " VALUES "
            mSql = mSql & "("
            ' Numeric values are concatenated after % or # markers for CR_Traduz to handle, and
            ' only the two text columns go through parameters.
            mSql = mSql & "%" & .CodEscala & ","
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "#" & .ValorIni & ","
            mSql = mSql & "#" & .ValorFim & ","
            mSql = mSql & "%" & .OrdemGrauEquiv

            mSql = mSql & ")"

        End With

        With oSQL
            If .CR_Traduz(mSql, 0) Then
                ' The order CodGrupoEscala then Descricao matches the two ? markers in VALUES.
                ExecutaComParametros(.CR_SQLGerado, pObjeto.CodGrupoEscala, pObjeto.Descricao)

            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Updates the non-key columns of an existing row and raises 45 when the key is absent; the
    ''' code and group themselves cannot change here.
    ''' </summary>
    Sub Edita(ByVal pObjeto As o77EscalaAv)
        Dim mSql As String

        mSql = ""
        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "Edita", , ctErr)

        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Edita", , ctErr)

        If BuscaChave(pObjeto.CodEscala, pObjeto.CodGrupoEscala) = False Then
            mCodErro = 45
            Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If

        With pObjeto

            mSql = "UPDATE ADC_ESCALA_NOTAS SET "
            mSql = mSql & " Descricao = ?, "
            mSql = mSql & " ValorIni = " & "#" & .ValorIni & ","
            mSql = mSql & " ValorFim = " & "#" & .ValorFim & ","
            mSql = mSql & " OrdemGrauEquiv = " & "#" & .OrdemGrauEquiv

            mSql = mSql & " WHERE CodEscala = %" & .CodEscala
            mSql = mSql & " AND CodGrupoEscala = ?"

        End With

        With oSQL
            If .CR_Traduz(mSql, 0) Then
                ' Descricao comes first for the SET marker and the group second for the WHERE
                ' marker; swapping them would write the group into the description.
                ExecutaComParametros(.CR_SQLGerado, pObjeto.Descricao, pObjeto.CodGrupoEscala)

            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True when at least one row matches both code and group; Inclui and Edita use it as
    ''' their guard.
    ''' </summary>
    Private Function BuscaChave(ByVal pCodigo As Short, ByVal pCodGrupoEscala As String) As Boolean
        Dim mDsetChave As ADODB.Recordset
        Dim mSql As String

        mSql = ""
        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "BuscaChave", , ctErr)

        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "BuscaChave", , ctErr)

        mSql = "SELECT * FROM ADC_ESCALA_NOTAS WHERE CodEscala = %" & pCodigo
        mSql = mSql & " AND CodGrupoEscala = ?"

        With oSQL
            If .CR_Traduz(mSql, 0) Then
                mDsetChave = ExecutaComParametros(.CR_SQLGerado, pCodGrupoEscala)

            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If mDsetChave.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If

        mDsetChave.Close()
        mDsetChave = Nothing
    End Function
    ''' <summary>
    ''' Deletes by key without checking existence, so a missing row raises nothing from this code;
    ''' its error sources read "Exclui".
    ''' </summary>
    Sub ExcluiConceito(ByVal pObjeto As o77EscalaAv)
        Dim mSql As String

        mSql = ""

        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "Exclui", , ctErr)

        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Exclui", , ctErr)

        With pObjeto

            mSql = "DELETE FROM ADC_ESCALA_NOTAS WHERE CodEscala = %" & .CodEscala
            mSql = mSql & " AND CodGrupoEscala = ?"

        End With

        With oSQL
            If .CR_Traduz(mSql, 0) Then
                ExecutaComParametros(.CR_SQLGerado, pObjeto.CodGrupoEscala)

            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Highest code in the group, or 0 when the group is empty, because MAX then yields NULL.
    ''' </summary>
    Public Function Maximo(ByVal pCodGrupoEscala As String) As Short
        Dim mDsetMAX As ADODB.Recordset
        Dim mSql As String

        mSql = ""

        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "Maximo", , ctErr)

        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Maximo", , ctErr)

        Maximo = 0

        mSql = "SELECT MAX(CodEscala) as M FROM ADC_ESCALA_NOTAS"
        mSql = mSql & " WHERE CodGrupoEscala = ?"

        With oSQL
            If .CR_Traduz(mSql, 0) Then
                mDsetMAX = ExecutaComParametros(.CR_SQLGerado, pCodGrupoEscala)

            Else
                Err.Raise(1019, ctObj & "Maximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If mDsetMAX.EOF = False Then
            If IsDBNull(mDsetMAX.Fields("m").Value) = False Then _
                Maximo = mDsetMAX.Fields("m").Value

        End If

        mDsetMAX.Close()
        mDsetMAX = Nothing
    End Function
    ''' <summary>
    ''' Lowest code in the group, or 0 when the group is empty.
    ''' </summary>
    Public Function Minimo(ByVal pCodGrupoEscala As String) As Short
        Dim mDsetMin As ADODB.Recordset
        Dim mSql As String

        mSql = ""

        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "Minimo", , ctErr)

        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Minimo", , ctErr)

        Minimo = 0

        mSql = "SELECT MIN(CodEscala) as M FROM ADC_ESCALA_NOTAS"
        mSql = mSql & " WHERE CodGrupoEscala = ?"

        With oSQL
            If .CR_Traduz(mSql, 0) Then
                mDsetMin = ExecutaComParametros(.CR_SQLGerado, pCodGrupoEscala)

            Else
                Err.Raise(1019, ctObj & "Minimo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If mDsetMin.EOF = False Then
            If IsDBNull(mDsetMin.Fields("m").Value) = False Then _
                Minimo = mDsetMin.Fields("m").Value

        End If

        mDsetMin.Close()
        mDsetMin = Nothing
    End Function
    '==========================[Demais Funcoes e Procedures]===========================================
    Public Function Proximo(ByVal pCodGrupoEscala As String) As Short
        ' This local shadows the class field, so Carrega's recordset is untouched.
        Dim mDset As ADODB.Recordset
        Dim mSql As String

        mSql = ""

        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "Proximo", , ctErr)

        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Proximo", , ctErr)


        ' Stays 0 only if the query returns no row at all.
        Proximo = 0

        mSql = "SELECT MAX(CodEscala) as M FROM ADC_ESCALA_NOTAS"
        mSql = mSql & " WHERE CodGrupoEscala = ?"

        With oSQL
            If .CR_Traduz(mSql, 0) Then
                mDset = ExecutaComParametros(.CR_SQLGerado, pCodGrupoEscala)

            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If mDset.EOF = False Then
            If IsDBNull(mDset.Fields("m").Value) = False Then
                ' A maximum of 4 gives 5; a maximum of 32767 cannot fit a Short, and the
                ' assignment overflows.
                Proximo = mDset.Fields("m").Value + 1
            Else
                ' An empty group yields NULL from MAX, so numbering starts at 1.
                Proximo = 1
            End If
        End If

        mDset.Close()
        mDset = Nothing
    End Function
    '==========================[Geradas pelo VB na criação da classe]==================================
    Private Sub Class_Initialize_VB6()

    End Sub
    Private Sub Class_Terminate_VB6()
        ' Only drops references; the connection is not closed here and remains the caller's to
        ' close.
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        mDescErro = ""
        mCnx = Nothing
        mDset = Nothing
        ' -1 marks the database type as undefined until BDClasse is set.
        mTipoBanco = -1
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases references through Class_Terminate_VB6; the disposing flag is not examined.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
