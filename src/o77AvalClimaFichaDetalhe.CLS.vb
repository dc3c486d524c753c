' Maps each row of AVD_AVALCLIMA_FICHADET, a form's questions, joined with its question and
' question-type rows, onto properties, and checks, inserts, updates or deletes single rows keyed
' by form code plus question code. Reading starts with MontaSet, which builds and runs the query
' and loads the first row through sMoveDados; LeProximo then loads each further row. Both report
' through Retorno: 0 means a row was loaded, 1 means no more rows, and 2 means an error or missing
' setup. Writing needs BuscaChave first, because Salva uses its result to choose between INSERT
' and UPDATE. BD and TipoBanco must be set before any query runs.
Imports VBLibrary.VB6Methods

Friend Class o77AvalClimaFichaDetalhe
    Implements IDisposable
    ''' <summary>
    ''' Holds the result of the last successful BuscaChave; Salva reads it to pick INSERT or UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean 'copia local
	''' <summary>
	''' A successful BuscaChave sets this True, and changing CodFicha or CodQuestao does not reset
	''' it, so rerun BuscaChave after the key changes or Salva acts on the old answer.
	''' </summary>
	Private mvarBuscaChave As Boolean 'copia local
	Private mvarCn As ADODB.Connection 'copia local
	Private mvarDset As ADODB.Recordset 'copia local
	''' <summary>
	''' Status of the last call: 0 success, 1 no row, 2 error or missing setup; Salva also sets 45
	''' (key missing) and 15 (key already present).
	''' </summary>
	Private mvarRetorno As Short 'copia local
	''' <summary>
	''' When True, MontaSet returns every question of the form; when False, only the question in
	''' CodQuestao.
	''' </summary>
	Private mvarTotalSet As Boolean 'copia local
	Private mvarOrdemSet As Short 'copia local
	''' <summary>
	''' -1 is the not-set marker from the constructor; MontaSet and BuscaChave stop while it holds
	''' that value, and no other value is checked.
	''' </summary>
	Private mvarTipoBanco As Short 'copia local
    Private mefdCodFicha As String
    Private mefdOrdemQuestao As Short
    Private mefdCodQuestao As Short
    ''' <summary>
    ''' These fields come only from the joined question and type tables through sMoveDados, which is
    ''' why their properties are read-only.
    ''' </summary>
    Private meqsTexto As String
    Private meqsTipoQuestao As Short
    Private meqsCodGrupo As String
    Private metqTipoResposta As Short
    Private meqsTexto1 As String

    Public Property CodFicha() As String
        Get
            CodFicha = mefdCodFicha
        End Get
        Set(Value As String)
            mefdCodFicha = Value
        End Set
    End Property

    Public Property OrdemQuestao() As Short
        Get
            OrdemQuestao = mefdOrdemQuestao
        End Get
        Set(Value As Short)
            mefdOrdemQuestao = Value
        End Set
    End Property

    Public Property CodQuestao() As Short
        Get
            CodQuestao = mefdCodQuestao
        End Get
        Set(Value As Short)
            mefdCodQuestao = Value
        End Set
    End Property

    Public ReadOnly Property CodGrupo() As String
        Get
            CodGrupo = meqsCodGrupo
        End Get
    End Property
    Public ReadOnly Property TipoQuestao() As Short
        Get
            TipoQuestao = meqsTipoQuestao
        End Get
    End Property
    Public ReadOnly Property TipoResposta() As Short
        Get
            TipoResposta = metqTipoResposta
        End Get
    End Property
    Public ReadOnly Property texto() As String
        Get
            texto = meqsTexto
        End Get
    End Property
    Public ReadOnly Property texto1() As String
        Get
            texto1 = meqsTexto1
        End Get
    End Property

    ''' <summary>
    ''' Assigning the connection also forces TotalSet to True, so a caller who wants a single
    ''' question must set TotalSet = False after BD, not before.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get

            BD = mvarCn

        End Get
        Set(Value As ADODB.Connection)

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
        Set(Value As Boolean)

            mvarTotalSet = Value

        End Set

    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(Value As Short)

            mvarTipoBanco = Value

        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(Value As Short)

            mvarOrdemSet = Value

        End Set

    End Property

    Public Sub MontaSet()

        Dim sSQL As String

        sSQL = ""

        ' A missing connection or an unset TipoBanco is shown to the user and ends the call with
        ' Retorno 2 before any SQL runs.
        If mvarCn Is Nothing Then
            MsgBox6("oEDFichaDetalhe:Banco de Dados não informado!",
                     MsgBoxStyle.Critical,
                    "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oEDFichaDetalhe:Tipo do Banco de Dados não informado!",
                    MsgBoxStyle.Critical,
                    "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Rtn
        ' Closes the cursor from an earlier MontaSet, so a rerun replaces the row set instead of
        ' leaving the old one open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing

        End If

        ' The implicit join links each detail row to its question by question code, and that
        ' question to its type by type code, so the type's response kind is loaded with every row.
        sSQL = "SELECT AVD_AVALCLIMA_FICHADET.*, eqsTipoQuestao,"
        sSQL = sSQL + " eqsTexto,eqsTexto1,eqsCodGrupo,etqTipoResposta"
        sSQL = sSQL + " FROM AVD_AVALCLIMA_FICHADET,AVD_AVALCLIMA_QUESTAO,"
        sSQL = sSQL + " AVD_AVALCLIMA_TPQUESTAO "
        sSQL = sSQL & " WHERE "
        sSQL = sSQL + " efdCodQuestao=eqsCodQuestao"
        sSQL = sSQL + " AND eqsTipoQuestao=etqTipoQuestao"

        ' Single quotes in the code are doubled for SQL, so O'X becomes 'O''X'.
        sSQL = sSQL + " AND efdCodFicha ='" + Replace(mefdCodFicha, "'", "''") + "'"

        ' For example, with TotalSet False, CodFicha "F1" and CodQuestao 3, the query ends with
        ' "AND efdCodFicha ='F1' AND efdCodQuestao = 3". With TotalSet True, the rows come back
        ' grouped by question group and then by the order within the form.
        If Not mvarTotalSet Then
            sSQL = sSQL + " AND efdCodQuestao = " + CStr(mefdCodQuestao)
        Else
            sSQL = sSQL & " ORDER BY eqsCodGrupo,efdOrdemQuestao,efdCodQuestao ASC"
        End If

        mvarDset = mvarCn.Execute(sSQL, , 0)

        ' An empty result leaves every field holding its previous values; only Retorno 1 signals
        ' that nothing was loaded.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    Public Function BuscaChave() As Boolean

        Dim rss As ADODB.Recordset

        Dim sSQL As String

        sSQL = ""

        ' Returns False here without touching either flag, so a following Salva still sees the
        ' earlier state.
        If mvarTipoBanco = -1 Then
            MsgBox6("oEDFichaDetalhe:Tipo do Banco de Dados não informado!",
                    MsgBoxStyle.Critical,
                    "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Err_Rtn

        sSQL = "SELECT * FROM AVD_AVALCLIMA_FICHADET"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL + " efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"

        sSQL = sSQL + " AND efdCodQuestao = " + CStr(mefdCodQuestao)

        rss = mvarCn.Execute(sSQL, , 0)

        ' Only the existence of a row matters; none of its columns are copied into the fields.
        If rss.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

Err_Exit:

        ' rss stays Nothing if Execute failed, so this check lets the error path also reach the
        ' cleanup.
        If Not rss Is Nothing Then rss.Close()

        rss = Nothing

        Exit Function

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Err_Exit

    End Function

    Public Sub Salva(pModo As Short)

        Dim sSQL As String
        Dim bInclui As Short

        sSQL = ""

        If Not mvarBuscaChave Then
            MsgBox6("oEDFichaDetalhe:Método BuscaChave não executado!",
                    MsgBoxStyle.Critical,
                    "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Rtn

        ' Absent key in inclusion mode inserts; absent key in any other mode gives 45; present key
        ' in inclusion mode gives 15; present key in any other mode updates.
        If Not mvarChaveExiste Then
            If pModo <> gCR77EnumModoBD.Salva_Auto_Modo_Inclusao Then
                mvarRetorno = 45
                Exit Sub
            Else
                bInclui = 1
            End If
        Else
            If pModo = gCR77EnumModoBD.Salva_Auto_Modo_Inclusao Then
                mvarRetorno = 15
                Exit Sub
            Else
                bInclui = 0
            End If
        End If

        If bInclui = 1 Then

            sSQL = "INSERT INTO AVD_AVALCLIMA_FICHADET("
            sSQL = sSQL + "efdCodFicha,"
            sSQL = sSQL + "efdCodQuestao,"
            sSQL = sSQL + "efdOrdemQuestao)"
            sSQL = sSQL + " VALUES ("
            sSQL = sSQL + "'" & Replace(mefdCodFicha, "'", "''") & "',"
            sSQL = sSQL + CStr(mefdCodQuestao) + ","
            sSQL = sSQL + CStr(mefdOrdemQuestao) + ")"

        Else

            ' Only the question's position changes; the form and question codes identify the row
            ' and cannot be changed here.
            sSQL = "UPDATE AVD_AVALCLIMA_FICHADET "
            sSQL = sSQL + " SET efdOrdemQuestao=" + CStr(mefdOrdemQuestao)

            sSQL = sSQL + " WHERE efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"
            sSQL = sSQL + " AND efdCodQuestao = " + CStr(mefdCodQuestao)

        End If

        mvarCn.Execute(sSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

Err_Exit:

        Exit Sub

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: Salva")
        mvarRetorno = 2
        Resume Err_Exit

    End Sub

    ''' <summary>
    ''' Depends on TipoResposta and TipoQuestao, which only sMoveDados fills, so call it after
    ''' MontaSet or LeProximo has loaded a row.
    ''' </summary>
    Public Function TotalColunas() As Short

        Dim rss As ADODB.Recordset
        Dim sSQL As String

        sSQL = ""

        If metqTipoResposta = 1 Then

            'Resposta Individual então uma coluna
            TotalColunas = 1
            Exit Function
        End If

        On Error GoTo Err_Rtn

        ' Counts the column titles defined for the loaded question type; for example, three title
        ' rows give 3.
        sSQL = "SELECT Count(etcNroOrdem)as C FROM AVD_TPQUESTAOAVAL_TITCOL"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL + " etcTipoQuestao = " + CStr(meqsTipoQuestao)

        rss = mvarCn.Execute(sSQL, , 0)

        ' No row or a null count falls back to one column; an error gives -1 instead.
        If rss.EOF Then
            TotalColunas = 1
        ElseIf Not IsDBNull(rss.Fields("c").Value) Then
            TotalColunas = rss.Fields("c").Value
        Else
            TotalColunas = 1

        End If

Err_Exit:

        If Not rss Is Nothing Then rss.Close()

        rss = Nothing

        Exit Function

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: TotalColunas")
        TotalColunas = -1
        Resume Err_Exit

    End Function

    Private Sub sMoveDados()

        On Error GoTo Err_Rtn

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Null codes become "" or 0 rather than raising an error on assignment.
        If IsDBNull(mvarDset.Fields("efdCodFicha").Value) Then
            mefdCodFicha = ""
        Else
            mefdCodFicha = mvarDset.Fields("efdCodFicha").Value
        End If

        ' Prefixing "0" builds a string that is converted to Short on assignment; for example, a
        ' value of 7 becomes "07" and then 7.
        mefdOrdemQuestao = 0 & mvarDset.Fields("efdOrdemQuestao").Value

        If IsDBNull(mvarDset.Fields("efdCodQuestao").Value) Then
            mefdCodQuestao = 0
        Else
            mefdCodQuestao = mvarDset.Fields("efdCodQuestao").Value
        End If

        ' Concatenating with "" turns the field value into a string before storing it.
        meqsTexto = "" & mvarDset.Fields("eqsTexto").Value
        meqsTexto1 = "" & mvarDset.Fields("eqsTexto1").Value


        metqTipoResposta = 0 & mvarDset.Fields("etqTipoResposta").Value

        meqsTipoQuestao = 0 & mvarDset.Fields("eqsTipoQuestao").Value

        meqsCodGrupo = "" & mvarDset.Fields("eqsCodGrupo").Value

        ' Reached only when every column was read, so Retorno 0 means the whole row is loaded.
        mvarRetorno = 0

        Exit Sub

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: MoveDados")
        mvarRetorno = 2

        Exit Sub

    End Sub

    ''' <summary>
    ''' pEmp limits only the removal of answers to one company; the question row itself is removed
    ''' from the form for every company.
    ''' </summary>
    Public Sub Exclui(pEmp As String)
        Dim sSQL As String

        sSQL = ""
        On Error GoTo Err_Rtn

        sSQL = "DELETE FROM AVD_AVALCLIMA_FICHADET"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL + " efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"
        sSQL = sSQL + " AND efdCodQuestao = " + CStr(mefdCodQuestao)

        ' The two deletes run as separate statements; if the second fails, the first has already
        ' run and Retorno becomes 2.
        mvarCn.Execute(sSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        'Qdo apaga questão da Ficha apaga tb as respostas já dadas
        sSQL = "DELETE FROM AVD_AVALCLIMA_INDIV"
        sSQL = sSQL + " WHERE einCodEmpresa ='" & Replace(pEmp, "'", "''") & "'"
        sSQL = sSQL + " AND einCodFicha='" & Replace(mefdCodFicha, "'", "''") & "'"
        sSQL = sSQL & " AND einCodQuestao=" + CStr(mefdCodQuestao)

        mvarCn.Execute(sSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

Err_Exit:

        Exit Sub

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: Exclui")
        mvarRetorno = 2
        GoTo Err_Exit

    End Sub

    Public Sub LeProximo()

        ' Runtime errors in this method are skipped instead of going to a handler, so Retorno
        ' comes only from the checks below and from sMoveDados.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Callers loop on Retorno = 0 after MontaSet, calling LeProximo once per further row.
        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Closes only the recordset; the connection given through BD is left open for whoever owns
        ' it.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        ' -1 marks TipoBanco as not set until the caller assigns it.
        mvarTipoBanco = -1
        mefdCodFicha = ""
        meqsTexto = ""
        meqsCodGrupo = ""
        meqsTexto1 = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Cleanup is the same whether or not disposing is True.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
