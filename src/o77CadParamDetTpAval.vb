Imports ADODB
Imports VB = Microsoft.VisualBasic

Friend Class o77CadParamDetTpAval
    Implements System.IDisposable

    ''' <summary>
    ''' Prefixed to the method name to form the error Source, for example
    ''' "o77CadParamDetTpAval:Carrega".
    ''' </summary>
    Private Const ctObj As String = "o77CadParamDetTpAval:"
    ''' <summary>
    ''' Passed as the HelpFile argument of every Err.Raise in this class.
    ''' </summary>
    Private Const ctErr As String = "HUMANUS"

    ''' <summary>
    ''' Holds the number raised when the key check fails (15); it is kept after the raise.
    ''' </summary>
    Private mCodErro As Integer
    Private mDescErro As String = ""
    Private mTipoErro As Short
    Private mCnx As Connection = Nothing
    Private mOrdemSet As Short
    ''' <summary>
    ''' A value of -1 means BDClasse was never set, and every data method raises 1020 while it stays
    ''' -1.
    ''' </summary>
    Private mTipoBanco As Short = -1

    Public Property BDConexao() As Connection
        Get
            Return mCnx
        End Get
        Set(ByVal Value As Connection)
            mCnx = New Connection

            ' The caller's connection is stored by reference, so the caller still owns it and must
            ' open and close it.
            mCnx = Value
        End Set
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

    ''' <summary>
    ''' Returns one object per row matching all four parameters, ordered by TipoAvaliador; with no
    ''' match the collection is empty.
    ''' </summary>
    Public Function Carrega(ByVal pEdicao As String, ByVal pCodEmpresa As String, _
                            ByVal pChvIdentificacao As String, ByVal pTipoAvaliacao As Short) As Collection

        Dim rs As Recordset
        Dim obj As New o77ParamDetTpAval
        Dim strsql As String = ""
        Dim colColecao As New Collection
        Dim oSql As CRSql80.CRSql

        'Checar se conexão foi passada ao objeto ...
        If mCnx Is Nothing Then
            Call Err.Raise(1002, ctObj & "Carrega", , ctErr)
        End If

        'Checar se o TIPO DE BANCO foi setado pela clsse que usa este objeto
        If mTipoBanco = -1 Then
            Call Err.Raise(1020, ctObj & "Carrega", , ctErr)
        End If

        ' Err.Raise throws, so this runs only when both checks passed, and it leaves Err empty
        ' before the query.
        Err.Clear()

        ' In this generic SQL, $[...] wraps text values and % comes before numeric ones; CR_Traduz
        ' turns them into the target database's syntax.
        strsql = "SELECT * FROM ADC_PARAM_DET_TPAVAL WHERE"
        strsql = strsql & " CodEmpresa = $[" & pCodEmpresa & "]"
        strsql = strsql & " AND Edicao = $[" & pEdicao & "]"
        strsql = strsql & " AND ChvIdentificacao = $[" & pChvIdentificacao & "]"
        strsql = strsql & " AND TipoAvaliacao = %" & CStr(pTipoAvaliacao)
        strsql = strsql & " ORDER BY TipoAvaliador ASC "
        'Instância do objeto de SQL
        oSql = CR77Lib.oSQL

        'Traduz linguagem SQL Genérica
        If oSql.CR_Traduz(strsql, False) Then
            rs = mCnx.Execute(oSql.CR_SQLGerado, , 0)
        Else
            ' Error 1019 carries the translator's message and the SQL it produced, so a failed
            ' translation can be diagnosed.
            Call Err.Raise(1019, ctObj & "Carrega", oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, ctErr)
        End If

        oSql = Nothing

        Do While Not rs.EOF
            obj = New o77ParamDetTpAval

            'Carrega Objeto
            obj.CodEmpresa = "" & rs.Fields("CodEmpresa").Value
            obj.Edicao = "" & rs.Fields("Edicao").Value
            obj.ChvIdentificacao = "" & rs.Fields("ChvIdentificacao").Value
            ' Prefixing "0" gives "0" for a Null field; a value of 3 becomes "03", which converts
            ' to 3 when assigned to a numeric property.
            obj.TipoAvaliacao = 0 & rs.Fields("TipoAvaliacao").Value
            obj.TipoAvaliador = 0 & rs.Fields("TipoAvaliador").Value
            obj.QtdAvaliadores = 0 & rs.Fields("QtdAvaliadores").Value

            colColecao.Add(obj)

            rs.MoveNext()
            VBLibrary.VB6Methods.DoEvents6()
        Loop

        Carrega = colColecao

        ' The recordset is closed only after every row has been copied into new objects, so the
        ' returned collection does not depend on it.
        rs.Close()
        rs = Nothing

    End Function

    ''' <summary>
    ''' Inserts one row and raises error 15 if a row with the same five-column key already exists.
    ''' </summary>
    Public Sub Inclui(ByVal pObjeto As o77ParamDetTpAval)

        Dim strsql As String = ""

        'Checar se conexão foi passada ao objeto ...
        If mCnx Is Nothing Then
            Call Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If

        'Checar se o TIPO DE BANCO foi setado pela clsse que usa este objeto
        If mTipoBanco = -1 Then
            Call Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If

        If BuscaChave(pObjeto) Then
            mCodErro = 15
            'Já existe registro com a chave informada
            Call Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If

        strsql = "INSERT INTO ADC_PARAM_DET_TPAVAL ("
        strsql = strsql & " CodEmpresa"
        strsql = strsql & ", Edicao"
        strsql = strsql & ", ChvIdentificacao "
        strsql = strsql & ", TipoAvaliacao"
        strsql = strsql & ", TipoAvaliador"
        strsql = strsql & ", QtdAvaliadores"
        strsql = strsql & ") VALUES ("


        With pObjeto
            strsql = strsql & "$[" & .CodEmpresa
            strsql = strsql & "],$[" & .Edicao
            strsql = strsql & "],$[" & .ChvIdentificacao
            strsql = strsql & "],%" & CStr(.TipoAvaliacao)
            strsql = strsql & ",%" & CStr(.TipoAvaliador)
            strsql = strsql & ",%" & CStr(.QtdAvaliadores)
            strsql = strsql & ")"

        End With

        Dim oSql As CRSql80.CRSql = CR77Lib.oSQL

        If oSql.CR_Traduz(strsql, False) Then
            mCnx.Execute(oSql.CR_SQLGerado)
        Else
            Call Err.Raise(1019, ctObj & "Inclui", oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, ctErr)
        End If

        oSql = Nothing

    End Sub

    ''' <summary>
    ''' Only QtdAvaliadores is updated; the five key columns pick the row, and error 15 is raised if
    ''' that row does not exist.
    ''' </summary>
    Public Sub Edita(ByVal pObjeto As o77ParamDetTpAval)

        Dim strsql As String = ""

        'Checar se conexão foi passada ao objeto ...
        If mCnx Is Nothing Then
            Call Err.Raise(1002, ctObj & "Edita", , ctErr)
        End If

        'Checar se o TIPO DE BANCO foi setado pela clsse que usa este objeto
        If mTipoBanco = -1 Then
            Call Err.Raise(1020, ctObj & "Edita", , ctErr)
        End If

        If Not BuscaChave(pObjeto) Then
            'Não existe registro com a chave informada
            mCodErro = 15
            Call Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If

        With pObjeto
            strsql = "UPDATE ADC_PARAM_DET_TPAVAL SET "
            strsql = strsql & " QtdAvaliadores =%" & CStr(pObjeto.QtdAvaliadores)
            strsql = strsql & " WHERE Edicao = $[" & .Edicao & "]"
            strsql = strsql & " AND CodEmpresa = $[" & .CodEmpresa & "]"
            strsql = strsql & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            strsql = strsql & " AND TipoAvaliacao = %" & CStr(.TipoAvaliacao)
            strsql = strsql & " AND TipoAvaliador = %" & CStr(.TipoAvaliador)
        End With

        Dim oSql As CRSql80.CRSql = CR77Lib.oSQL

        If oSql.CR_Traduz(strsql, False) Then
            mCnx.Execute(oSql.CR_SQLGerado)
        Else
            Call Err.Raise(1019, ctObj & "Edita", oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, ctErr)
        End If

        oSql = Nothing

    End Sub

    ''' <summary>
    ''' Returns True when at least one row matches Edicao, CodEmpresa, ChvIdentificacao,
    ''' TipoAvaliacao and TipoAvaliador, and False when none does.
    ''' </summary>
    Private Function BuscaChave(ByVal pObjeto As o77ParamDetTpAval) As Boolean


        Dim rs As Recordset
        Dim strsql As String = ""
        Dim oSql As CRSql80.CRSql

        'Checar se conexão foi passada ao objeto ...
        If mCnx Is Nothing Then
            Call Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
        End If

        'Checar se o TIPO DE BANCO foi setado pela clsse que usa este objeto
        If mTipoBanco = -1 Then
            Call Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
        End If

        With pObjeto

            strsql = "SELECT * FROM ADC_PARAM_DET_TPAVAL "
            strsql = strsql & " WHERE Edicao = $[" & .Edicao & "]"
            strsql = strsql & " AND CodEmpresa = $[" & .CodEmpresa & "]"
            strsql = strsql & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            strsql = strsql & " AND TipoAvaliacao = %" & CStr(.TipoAvaliacao)
            strsql = strsql & " AND TipoAvaliador = %" & CStr(.TipoAvaliador)

        End With

        oSql = CR77Lib.oSQL

        If oSql.CR_Traduz(strsql, False) Then
            rs = mCnx.Execute(oSql.CR_SQLGerado, , 0)
        Else
            Call Err.Raise(1019, ctObj & "BuscaChave", oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, ctErr)
        End If

        oSql = Nothing

        ' EOF straight after opening means the query returned no rows.
        If rs.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If

        rs.Close()
        rs = Nothing

    End Function
    ''' <summary>
    ''' Deletes the single row for the five-column key, but only after the user answers Yes to the
    ''' confirmation prompt.
    ''' </summary>
    Public Sub Exclui(ByVal pObjeto As o77ParamDetTpAval)

        Dim strsql As String = ""

        'Checar se conexão foi passada ao objeto ...
        If mCnx Is Nothing Then
            Call Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If

        'Checar se o TIPO DE BANCO foi setado pela clsse que usa este objeto
        If mTipoBanco = -1 Then
            Call Err.Raise(1020, ctObj & "Exclui", , ctErr)
        End If

        ' On No the method returns without deleting anything and without raising an error, so the
        ' caller cannot tell the two outcomes apart.
        If VBLibrary.VB6Methods.MsgBox6("Deseja mesmo remover este avaliador?", vbQuestion + vbYesNo, Nothing) = vbYes Then

            With pObjeto
                strsql = "DELETE FROM ADC_PARAM_DET_TPAVAL "
                strsql = strsql & " WHERE Edicao = $[" & .Edicao & "]"
                strsql = strsql & " AND CodEmpresa = $[" & .CodEmpresa & "]"
                strsql = strsql & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
                strsql = strsql & " AND TipoAvaliacao = %" & CStr(.TipoAvaliacao)
                strsql = strsql & " AND TipoAvaliador = %" & CStr(.TipoAvaliador)

            End With

            Dim oSql As CRSql80.CRSql = CR77Lib.oSQL

            If oSql.CR_Traduz(strsql, False) Then
                mCnx.Execute(oSql.CR_SQLGerado)
            Else
                Call Err.Raise(1019, ctObj & "Exclui", oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, ctErr)
            End If

            oSql = Nothing

        End If


    End Sub
    ''' <summary>
    ''' Deletes every evaluator row for the company, edition, key and evaluation type, whatever its
    ''' TipoAvaliador, and asks for no confirmation.
    ''' </summary>
    Public Sub LimpaAvaliadores(ByVal pObjeto As o77ParamDetTpAval)

        Dim strsql As String = ""

        'Checar se conexão foi passada ao objeto ...
        If mCnx Is Nothing Then
            Call Err.Raise(1002, ctObj & "LimpaAvaliadores", , ctErr)
        End If

        'Checar se o TIPO DE BANCO foi setado pela clsse que usa este objeto
        If mTipoBanco = -1 Then
            Call Err.Raise(1020, ctObj & "LimpaAvaliadores", , ctErr)
        End If

        With pObjeto
            strsql = "DELETE FROM ADC_PARAM_DET_TPAVAL "
            strsql = strsql & " WHERE Edicao = $[" & .Edicao & "]"
            strsql = strsql & " AND CodEmpresa = $[" & .CodEmpresa & "]"
            strsql = strsql & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            ' No TipoAvaliador condition is added, so every evaluator type under this evaluation
            ' type is removed.
            strsql = strsql & " AND TipoAvaliacao = %" & CStr(.TipoAvaliacao)

        End With

        Dim oSql As CRSql80.CRSql = CR77Lib.oSQL

        If oSql.CR_Traduz(strsql, False) Then
            mCnx.Execute(oSql.CR_SQLGerado)
        Else
            Call Err.Raise(1019, ctObj & "LimpaAvaliadores", oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, ctErr)
        End If

        oSql = Nothing


    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Only the reference to the connection is dropped; the connection is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next
        mCnx = Nothing


    End Sub
    ''' <summary>
    ''' Runs the empty initialization routine.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored, so explicit disposal and any other call run the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub
End Class
