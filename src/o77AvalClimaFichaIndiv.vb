''' <summary>
''' Reads and writes rows of AVD_AVALCLIMA_INDIV, each holding one answer (a column choice plus up
''' to six texts) to one question on one numbered ficha, keyed by company, Pesquisa, evaluation
''' code, ficha code, ficha number and question. The caller supplies an open ADO connection through
''' BD and sets key and filter properties. Each query method then builds SQL from those values, runs
''' it on that connection and, for row-returning reads, keeps the recordset in mvarDset and copies
''' the current row into the fields behind the properties. A read is followed by the LeProximo
''' variant matching the method that opened it until Retorno turns 1, and writes need BuscaChave
''' first because its result decides whether Salva inserts or updates. MontaSet, BuscaRespTextuais,
''' BuscaDadosTabulacao, BuscaFilialLotacao, Salva and Exclui report through Retorno: 0 done, 1
''' nothing (more) found, 2 error, with 15 and 45 also used by Salva.
''' </summary>
Friend Class o77AvalClimaFichaIndiv
    Implements IDisposable

    ''' <summary>
    ''' Set by BuscaChave to True when a row with the current full key was found; Salva reads it to
    ''' choose INSERT or UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' True once BuscaChave has run to its end without error, and Salva refuses to run while it is
    ''' False. Only BuscaChave changes it, so later key changes still pass the check in Salva until
    ''' BuscaChave is called again.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    ''' <summary>
    ''' Connection given by the caller through BD; this class runs statements on it but never opens
    ''' or closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset shared by MontaSet, BuscaRespTextuais and BuscaDadosTabulacao and walked by the
    ''' LeProximo methods. Each opening method closes the previous one first, and
    ''' Class_Terminate_VB6 closes the last one.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status code read through Retorno. It is not reset at the start of a read, so a read that
    ''' finds rows gets its 0 only from the sMoveDados routine it calls.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When False, BuscaRespTextuais restricts to meinCodQuestao. Setting BD turns it True, so
    ''' TotalSet = False has to be given after BD to take effect.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not set; MontaSet, BuscaDadosTabulacao and BuscaChave stop while it is still -1. No
    ''' other value is compared anywhere in this class.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    Private meinCodEmpresa As String = ""
    Private meinCodPessoa As Integer
    Private meinCodFicha As String = ""
    Private meinNroFicha As Short
    Private meinCodQuestao As Short
    Private meinColunaResposta As Short
    Private meinTextoResposta1 As String = ""
    Private meinTextoResposta2 As String = ""
    Private meinTextoResposta3 As String = ""
    Private meinTextoResposta4 As String = ""
    Private meinTextoResposta5 As String = ""
    Private meinTextoResposta6 As String = ""
    Private meinSomaRespostas As Short
    Private meinPesquisa As String = ""
    Private meinCodAvalClima As String = ""
    Private meqsTipoQuestao As Short
    Private metqNroColunas As Short
    Private metqTipoResposta As Short
    Private mvarMatricula As Integer
    Private mvarNomeColaborador As String = ""
    Private mvarTipoBusca As Short
    ''' <summary>
    ''' Raw SQL appended after the WHERE conditions of several queries, so it has to be empty or
    ''' begin with a connector such as " AND". It is neither quoted nor escaped here.
    ''' </summary>
    Private mvarSqlTpPess As String = ""
    ''' <summary>
    ''' In BuscaRespTextuais, CalcNroFichas and BuscaDadosTabulacao, 1 restricts to mvarNroFilialEsp
    ''' and 2 also to mvarCodLotacaoEsp, while other values add no filter. BuscaFilialLotacao uses
    ''' it to choose which columns it lists.
    ''' </summary>
    Private mvarCodQuebra As Short
    ''' <summary>
    ''' Read only by BuscaFilialLotacao: 1 limits the listing to mvarNroFilialEsp, 2 also to
    ''' mvarCodLotacaoEsp, and other values list every filial found.
    ''' </summary>
    Private mvarGerEsp As Short
    Private mvarCodLotacaoEsp As String = ""
    Private mvarNroFilialEsp As Short
    ''' <summary>
    ''' Comma-terminated lists built by BuscaFilialLotacao; entries at the same position in both
    ''' lists come from the same result row.
    ''' </summary>
    Private mvarListaFil As String = ""
    Private mvarListaFilLot As String = ""
    Private mvarCandidato As Short
    Private mvarIncluiDesligados As Short
    Private meinNroFilial As Short
    Private meinCodLotacao As String = ""
    Private meinCodCargo As String = ""
    Private meinTipoPessoa As String = ""

    ''' <summary>
    ''' Lists the distinct filiais (CodQuebra 1) or filial/lotação pairs (other CodQuebra) that have
    ''' answers for the current company, evaluation code and ficha, into ListaFil and ListaFilLot.
    ''' Example with CodQuebra 2 and rows (1,A), (1,B), (2,A): ListaFil becomes "1,1,2," and
    ''' ListaFilLot "A,B,A,", so the nth entries pair up. Status is left in Retorno.
    ''' </summary>
    Public Function BuscaFilialLotacao() As Short
        Dim ssql As String = ""

        On Error GoTo Trata_erro


        ' The column list and the ORDER BY below both follow CodQuebra, so DISTINCT removes
        ' duplicates at the same granularity the loop reads.
        If mvarCodQuebra = 1 Then
            ssql = "SELECT DISTINCT einNroFilial"
        Else
            ssql = "SELECT DISTINCT einNroFilial, einCodLotacao"
        End If
        ssql = ssql & " FROM AVD_AVALCLIMA_INDIV "
        ssql = ssql & " WHERE "
        ssql = ssql & " einCodEmpresa ='" & fTextoSql(meinCodEmpresa) & "'"
        ssql = ssql & " AND einCodAvalClima ='" & fTextoSql(meinCodAvalClima) & "'"
        ssql = ssql & " AND einCodFicha ='" & fTextoSql(meinCodFicha) & "'"


        If mvarGerEsp = 1 Then
            ssql = ssql & " AND einNroFilial =" & mvarNroFilialEsp
        ElseIf mvarGerEsp = 2 Then
            ssql = ssql & " AND einNroFilial =" & mvarNroFilialEsp
            ssql = ssql & " AND einCodLotacao ='" & fTextoSql(mvarCodLotacaoEsp) & "'"
        End If

        ' SqlTpPess joins the WHERE conditions here, ahead of ORDER BY, so it may only hold
        ' further conditions.
        ssql = ssql & mvarSqlTpPess

        If mvarCodQuebra = 1 Then
            ssql = ssql & "  ORDER BY einNroFilial ASC"
        Else
            ssql = ssql & "  ORDER BY einNroFilial, einCodLotacao asc"
        End If

        Dim rst As ADODB.Recordset

        rst = mvarCn.Execute(ssql, , 0)

        ' Both lists are emptied before reading, so a call with no matching rows leaves them empty
        ' instead of keeping an earlier result.
        mvarListaFil = ""
        mvarListaFilLot = ""

        Do While Not rst.EOF

            ' Only CodQuebra 1 and 2 add entries; with any other value the query still runs but
            ' both lists stay empty.
            If mvarCodQuebra = 1 Then
                mvarListaFil &= rst.Fields("einNroFilial").Value & ","
            ElseIf mvarCodQuebra = 2 Then
                mvarListaFil &= rst.Fields("einNroFilial").Value & ","
                mvarListaFilLot &= rst.Fields("einCodLotacao").Value & ","
            End If

            rst.MoveNext()
        Loop

        mvarRetorno = 0

' Reached after success and through Resume from the handler. rst is still Nothing if the error
' came before Execute returned, hence the check.
Fim:
        If Not rst Is Nothing Then
            rst.Close()
        End If
        rst = Nothing

        Exit Function

Trata_erro:
        ' Errors go to the shared library handler and end as Retorno 2; the lists then hold
        ' whatever was appended before the failure.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaFilialLotacao")
        mvarRetorno = 2
        Resume Fim

    End Function

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = meinCodEmpresa
        End Get
        Set(ByVal Value As String)
            meinCodEmpresa = Value
        End Set
    End Property
    Public Property CodLotacao() As String
        Get
            CodLotacao = meinCodLotacao
        End Get
        Set(ByVal Value As String)
            meinCodLotacao = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = meinCodCargo
        End Get
        Set(ByVal Value As String)
            meinCodCargo = Value
        End Set
    End Property
    Public Property TipoPessoa() As String
        Get
            TipoPessoa = meinTipoPessoa
        End Get
        Set(ByVal Value As String)
            meinTipoPessoa = Value
        End Set
    End Property

    Public Property Pesquisa() As String
        Get
            Pesquisa = meinPesquisa
        End Get
        Set(ByVal Value As String)
            meinPesquisa = Value
        End Set
    End Property
    Public Property CodAvalClima() As String
        Get
            CodAvalClima = meinCodAvalClima
        End Get
        Set(ByVal Value As String)
            meinCodAvalClima = Value
        End Set
    End Property

    Public ReadOnly Property NomeColaborador() As String
        Get
            NomeColaborador = mvarNomeColaborador
        End Get
    End Property

    ''' <summary>
    ''' Filled by sMoveDados from einCodPessoa; Salva does not write this column.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = meinCodPessoa
        End Get
        Set(ByVal Value As Integer)
            meinCodPessoa = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Integer over a Short field, so a value outside the Short range fails on
    ''' assignment.
    ''' </summary>
    Public Property Candidato() As Integer
        Get
            Candidato = mvarCandidato
        End Get
        Set(ByVal Value As Integer)
            mvarCandidato = Value
        End Set
    End Property



    Public Property NroFilial() As Short
        Get
            NroFilial = meinNroFilial
        End Get
        Set(ByVal Value As Short)
            meinNroFilial = Value
        End Set
    End Property

    Public ReadOnly Property Matricula() As Integer
        Get
            Matricula = mvarMatricula
        End Get
    End Property

    ''' <summary>
    ''' Lotação used as the second filter when CodQuebra or GerEsp is 2.
    ''' </summary>
    Public WriteOnly Property CodLotacaoEsp() As String
        Set(ByVal Value As String)
            mvarCodLotacaoEsp = Value
        End Set
    End Property

    ''' <summary>
    ''' Extra WHERE conditions appended verbatim by BuscaFilialLotacao, BuscaRespTextuais,
    ''' CalcNroFichas and BuscaDadosTabulacao.
    ''' </summary>
    Public WriteOnly Property SqlTpPess() As String
        Set(ByVal Value As String)
            mvarSqlTpPess = Value
        End Set
    End Property

    Public Property CodFicha() As String
        Get
            CodFicha = meinCodFicha
        End Get
        Set(ByVal Value As String)
            meinCodFicha = Value
        End Set
    End Property

    ''' <summary>
    ''' Valid after BuscaFilialLotacao; each entry, including the last, is followed by a comma.
    ''' </summary>
    Public ReadOnly Property ListaFil() As String
        Get
            ListaFil = mvarListaFil
        End Get
    End Property

    Public ReadOnly Property ListaFilLot() As String
        Get
            ListaFilLot = mvarListaFilLot
        End Get
    End Property

    Public WriteOnly Property CodQuebra() As Short
        Set(ByVal Value As Short)
            mvarCodQuebra = Value
        End Set
    End Property

    Public WriteOnly Property GerEsp() As Short
        Set(ByVal Value As Short)
            mvarGerEsp = Value
        End Set
    End Property

    Public WriteOnly Property NroFilialEsp() As Short
        Set(ByVal Value As Short)
            mvarNroFilialEsp = Value
        End Set
    End Property

    Public Property NroFicha() As Short
        Get
            NroFicha = meinNroFicha
        End Get
        Set(ByVal Value As Short)
            meinNroFicha = Value
        End Set
    End Property

    Public Property CodQuestao() As Short
        Get
            CodQuestao = meinCodQuestao
        End Get
        Set(ByVal Value As Short)
            meinCodQuestao = Value
        End Set
    End Property

    Public Property ColunaResposta() As Short
        Get
            ColunaResposta = meinColunaResposta
        End Get
        Set(ByVal Value As Short)
            meinColunaResposta = Value
        End Set
    End Property

    Public Property TextoResposta1() As String
        Get
            TextoResposta1 = meinTextoResposta1
        End Get
        Set(ByVal Value As String)
            meinTextoResposta1 = Value
        End Set
    End Property
    Public Property TextoResposta2() As String
        Get
            TextoResposta2 = meinTextoResposta2
        End Get
        Set(ByVal Value As String)
            meinTextoResposta2 = Value
        End Set
    End Property
    Public Property TextoResposta3() As String
        Get
            TextoResposta3 = meinTextoResposta3
        End Get
        Set(ByVal Value As String)
            meinTextoResposta3 = Value
        End Set
    End Property
    Public Property TextoResposta4() As String
        Get
            TextoResposta4 = meinTextoResposta4
        End Get
        Set(ByVal Value As String)
            meinTextoResposta4 = Value
        End Set
    End Property
    Public Property TextoResposta5() As String
        Get
            TextoResposta5 = meinTextoResposta5
        End Get
        Set(ByVal Value As String)
            meinTextoResposta5 = Value
        End Set
    End Property
    Public Property TextoResposta6() As String
        Get
            TextoResposta6 = meinTextoResposta6
        End Get
        Set(ByVal Value As String)
            meinTextoResposta6 = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled only by sMoveDadosTab, so this and the next three properties are meaningful only
    ''' while walking BuscaDadosTabulacao results.
    ''' </summary>
    Public ReadOnly Property TipoQuestao() As Short
        Get
            TipoQuestao = meqsTipoQuestao
        End Get
    End Property

    Public ReadOnly Property NroColunas() As Short
        Get
            NroColunas = metqNroColunas
        End Get
    End Property

    Public ReadOnly Property TipoResposta() As Short
        Get
            TipoResposta = metqTipoResposta
        End Get
    End Property

    ''' <summary>
    ''' Number of answers that chose the current question and column, taken from the count alias C
    ''' of BuscaDadosTabulacao.
    ''' </summary>
    Public ReadOnly Property SomaRespostas() As Short
        Get
            SomaRespostas = meinSomaRespostas
        End Get
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Giving a connection also switches BuscaRespTextuais to all questions; assign
            ' TotalSet afterwards to change that.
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

    ''' <summary>
    ''' Any value other than -1 lets the guarded methods run; the value itself is not read
    ''' otherwise.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    Public WriteOnly Property IncluiDesligados() As Short
        Set(ByVal value As Short)
            mvarIncluiDesligados = value
        End Set
    End Property

    ''' <summary>
    ''' Only 9 has an effect here: BuscaRespTextuais then also filters by meinPesquisa.
    ''' </summary>
    Public WriteOnly Property TipoBusca() As Short
        Set(ByVal Value As Short)
            mvarTipoBusca = Value
        End Set
    End Property


    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads the row matching the full key (company, Pesquisa, evaluation code, ficha code, ficha
    ''' number, question) into the properties. Retorno is 1 when none matches; otherwise sMoveDados
    ''' copies the row and sets 0. The recordset stays open in mvarDset, so LeProximo can read any
    ''' further rows with the same key.
    ''' </summary>
    Public Sub MontaSet()
        Dim ssql As String = ""

        ' These guards run before On Error is set, so they show a message box and set Retorno 2
        ' without going through the library handler.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:" & "Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:" & "Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        ' Any recordset left by an earlier read is closed before it is replaced, so one cursor is
        ' held at a time.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ssql = "SELECT * FROM AVD_AVALCLIMA_INDIV"

        ssql = ssql & " WHERE "
        ssql = ssql & " einCodEmpresa ='" & fTextoSql(meinCodEmpresa) & "'"
        ssql = ssql & " AND einPesquisa ='" & fTextoSql(meinPesquisa) & "'"
        ssql = ssql & " AND einCodAvalClima ='" & fTextoSql(meinCodAvalClima) & "'"
        ssql = ssql & " AND einCodFicha ='" & fTextoSql(meinCodFicha) & "'"
        ssql = ssql & " AND einNroFicha = " & meinNroFicha
        ssql = ssql & " AND einCodQuestao = " & meinCodQuestao

        ' EOF right after Execute means no row has this key.
        mvarDset = mvarCn.Execute(ssql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Opens the text answers (six text columns plus Pesquisa) for question types whose
    ''' etqTipoResposta is 1, for the current company, ficha and evaluation code, ordered by
    ''' Pesquisa, and loads the first row. The filters depend on state set beforehand: SqlTpPess,
    ''' TotalSet, TipoBusca, and CodQuebra with the Esp values. LeProximaResp walks the rest.
    ''' </summary>
    Public Sub BuscaRespTextuais()
        Dim ssql As String = ""

        On Error GoTo Trata_erro

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If


        ssql = "SELECT einTextoResposta1, einTextoResposta2,einTextoResposta3,einTextoResposta4,"
        ssql = ssql & " einTextoResposta5,einTextoResposta6, einPesquisa"
        ssql = ssql & " FROM AVD_AVALCLIMA_INDIV, AVD_AVALCLIMA_QUESTAO,"
        ssql = ssql & " AVD_AVALCLIMA_TPQUESTAO"
        ssql = ssql & " WHERE "
        ' Joins written as WHERE conditions: an answer row is kept only if its question exists and
        ' that question's type exists.
        ssql = ssql & " einCodQuestao=eqsCodQuestao"
        ssql = ssql & " AND eqsTipoQuestao=etqTipoQuestao"
        ssql = ssql & " AND einCodEmpresa ='" & fTextoSql(meinCodEmpresa) & "'"
        ssql = ssql & " AND einCodFicha ='" & fTextoSql(meinCodFicha) & "'"
        ssql = ssql & " AND einCodAvalClima ='" & fTextoSql(meinCodAvalClima) & "'"

        ssql = ssql & mvarSqlTpPess
        ' With TotalSet False only meinCodQuestao is read; with True, the state after setting BD,
        ' every question of the ficha is returned.
        If mvarTotalSet = False Then
            ssql = ssql & " AND einCodQuestao =" & meinCodQuestao
        End If
        If mvarTipoBusca = 9 Then
            ssql = ssql & " AND einPesquisa ='" & fTextoSql(meinPesquisa) & "'"
        End If

        ' Here CodQuebra filters instead of grouping: 1 keeps one filial, 2 one filial and one
        ' lotação.
        If mvarCodQuebra = 1 Then
            ssql = ssql & " AND einNroFilial =" & mvarNroFilialEsp
        ElseIf mvarCodQuebra = 2 Then
            ssql = ssql & " AND einNroFilial =" & mvarNroFilialEsp
            ssql = ssql & " AND einCodLotacao ='" & fTextoSql(mvarCodLotacaoEsp) & "'"
        End If


        ' Keeps only question types whose answer type is 1. The ORDER BY places all answers of one
        ' Pesquisa next to each other.
        ssql = ssql & " AND etqTipoResposta=1"
        ssql = ssql & "  ORDER BY einPesquisa"
        mvarDset = mvarCn.Execute(ssql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDadosResptxt()

        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaRespTextuais")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Counts the distinct (ficha code, Pesquisa) pairs with answers for the current company,
    ''' evaluation code and ficha code, under the same SqlTpPess and CodQuebra filters as the other
    ''' reads. Since the ficha code is fixed, this equals the number of distinct Pesquisa values:
    ''' answers from P1, P1, P2 give two groups and a result of 2. Returns -1 on error and leaves
    ''' Retorno untouched.
    ''' </summary>
    Public Function CalcNroFichas() As Short
        Dim ssql As String = ""

        On Error GoTo Trata_erro

        Dim rst As ADODB.Recordset
        Dim Contador As Short
        Dim Contador2 As Short

        ssql = "SELECT einCodFicha,einPesquisa"
        ssql = ssql & " FROM AVD_AVALCLIMA_INDIV, AVD_AVALCLIMA_QUESTAO, "
        ssql = ssql & " AVD_AVALCLIMA_TPQUESTAO"
        ssql = ssql & " WHERE "
        ssql = ssql & " einCodQuestao=eqsCodQuestao"
        ssql = ssql & " AND eqsTipoQuestao=etqTipoQuestao"
        ssql = ssql & " AND einCodEmpresa ='" & fTextoSql(meinCodEmpresa) & "'"
        ssql = ssql & " AND einCodAvalClima ='" & fTextoSql(meinCodAvalClima) & "'"
        ssql = ssql & " AND einCodFicha ='" & fTextoSql(meinCodFicha) & "'"

        ssql = ssql & mvarSqlTpPess

        If mvarCodQuebra = 1 Then
            ssql = ssql & " AND einNroFilial =" & mvarNroFilialEsp
        ElseIf mvarCodQuebra = 2 Then
            ssql = ssql & " AND einNroFilial =" & mvarNroFilialEsp
            ssql = ssql & " AND einCodLotacao ='" & fTextoSql(mvarCodLotacaoEsp) & "'"
        End If

        ' GROUP BY turns the many question rows of one pair into a single row, so the loop counts
        ' pairs, not answers.
        ssql = ssql & " GROUP BY einCodFicha,einPesquisa"

        rst = mvarCn.Execute(ssql, , 0)

        Contador = 0
        Contador2 = 0

        ' Rows are counted by walking the recordset. Contador is a Short, so more than 32767
        ' groups raises an overflow, which the handler turns into -1.
        Do While Not rst.EOF
            Contador = Contador + 1
            rst.MoveNext()
        Loop

        Contador2 = Contador2 + Contador

        CalcNroFichas = Contador2

Fim:
        If Not rst Is Nothing Then
            rst.Close()
        End If
        rst = Nothing

        Exit Function

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroFichas")
        CalcNroFichas = -1
        Resume Fim
    End Function

    ''' <summary>
    ''' Opens one row per question and chosen column, with the number of answers giving that column
    ''' as alias C, for the current company, evaluation code and ficha, and loads the first row
    ''' through sMoveDadosTab. LeProximoTab reads the rest. Example: if question 4 had column 2
    ''' chosen three times and column 1 once, it yields (4, column 1, count 1) followed by (4,
    ''' column 2, count 3).
    ''' </summary>
    Public Sub BuscaDadosTabulacao()
        Dim ssql As String = ""

        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:" & "Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDadosTabulacao")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:" & "Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDadosTabulacao")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If


        ssql = "SELECT etqTipoResposta, einCodQuestao,eqsTipoQuestao,etqNroColunas,"
        ssql = ssql & "einColunaResposta,count(einColunaResposta) as C"
        ssql = ssql & " FROM AVD_AVALCLIMA_INDIV, AVD_AVALCLIMA_QUESTAO,"
        ssql = ssql & " AVD_AVALCLIMA_TPQUESTAO, AVD_AVALCLIMA_FICHADET "
        ssql = ssql & " WHERE einCodQuestao=eqsCodQuestao"
        ssql = ssql & " AND eqsTipoQuestao=etqTipoQuestao"

        ' These two conditions tie each answer to its question's line in AVD_AVALCLIMA_FICHADET
        ' for the same ficha; an answer whose question has no such line is dropped.
        ssql = ssql & " AND einCodFicha=efdCodFicha"
        ssql = ssql & " AND einCodQuestao=efdCodQuestao"

        ssql = ssql & " AND einCodEmpresa ='" & fTextoSql(meinCodEmpresa) & "'"
        ssql = ssql & " AND einCodAvalClima ='" & fTextoSql(meinCodAvalClima) & "'"
        ssql = ssql & " AND einCodFicha ='" & fTextoSql(meinCodFicha) & "'"
        ssql = ssql & mvarSqlTpPess

        If mvarCodQuebra = 1 Then
            ssql = ssql & " AND einNroFilial =" & mvarNroFilialEsp
        ElseIf mvarCodQuebra = 2 Then
            ssql = ssql & " AND einNroFilial =" & mvarNroFilialEsp
            ssql = ssql & " AND einCodLotacao ='" & fTextoSql(mvarCodLotacaoEsp) & "'"
        End If


        ' eqsCodGrupo and efdOrdemQuestao are grouped on without being selected, which lets the
        ' ORDER BY use them. Rows come by answer type, then by question group and position on the
        ' ficha, with each question's columns in ascending order.
        ssql = ssql & " GROUP BY etqTipoResposta, eqsCodGrupo, efdOrdemQuestao, einCodQuestao,eqsTipoQuestao,"
        ssql = ssql & " etqNroColunas,einColunaResposta"

        ssql = ssql & " ORDER BY etqTipoResposta, eqsCodGrupo, efdOrdemQuestao, einCodQuestao,eqsTipoQuestao,"
        ssql = ssql & " etqNroColunas DESC,  einColunaResposta ASC"

        mvarDset = mvarCn.Execute(ssql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDadosTab()

        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaDadosTabulacao")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether a row with the full key exists and records the result in mvarChaveExiste and
    ''' mvarBuscaChave for Salva, so all six key properties must be set first. On a database error
    ''' it returns False and clears mvarBuscaChave, which makes Salva refuse. With TipoBanco unset
    ''' it shows a message and returns False without touching either flag.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim ssql As String = ""

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:" & "Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_erro

        Dim rst As ADODB.Recordset

        ssql = "SELECT * FROM AVD_AVALCLIMA_INDIV"
        ssql = ssql & " WHERE "
        ssql = ssql & " einCodEmpresa ='" & fTextoSql(meinCodEmpresa) & "'"
        ssql = ssql & " AND einPesquisa ='" & fTextoSql(meinPesquisa) & "'"
        ssql = ssql & " AND einCodAvalClima ='" & fTextoSql(meinCodAvalClima) & "'"
        ssql = ssql & " AND einCodFicha ='" & fTextoSql(meinCodFicha) & "'"
        ssql = ssql & " AND einNroFicha = " & meinNroFicha
        ssql = ssql & " AND einCodQuestao = " & meinCodQuestao

        rst = mvarCn.Execute(ssql, , 0)

        ' GoTo Fim skips setting the key flag to True but still records that the check ran.
        If rst.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
            GoTo Fim
        End If

        mvarChaveExiste = True
        BuscaChave = True

Fim:
        mvarBuscaChave = True

' The handler resumes here, skipping Fim, so a failed check leaves mvarBuscaChave False.
Sair:
        If Not rst Is Nothing Then
            rst.Close()
        End If
        rst = Nothing

        Exit Function

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sair
    End Function

    ''' <summary>
    ''' Writes the current property values as one answer row, choosing INSERT or UPDATE from the
    ''' last BuscaChave result and pModo: 1 inserts only, -1 inserts or updates, and any other value
    ''' updates only. Traces: key missing with -1 gives INSERT; key present with -1 gives UPDATE;
    ''' key present with 1 gives Retorno 15; key missing with 0 gives Retorno 45. The UPDATE matches
    ''' on the key columns and leaves them unchanged.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim Contador As Short
        Dim ssql As String = ""

        ' Salva does not reset this flag or mvarChaveExiste, so repeated calls reuse the last
        ' BuscaChave result until it is run again.
        If mvarBuscaChave = False Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:" & "Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_erro

        ' Contador is used as a flag here: 1 selects INSERT, 0 selects UPDATE.
        If mvarChaveExiste = False Then
            If pModo = 1 Or pModo = -1 Then
                Contador = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                Contador = 0
            End If
        End If

        If Contador = 1 Then
            ssql = "INSERT INTO AVD_AVALCLIMA_INDIV("
            ssql = ssql & "einCodEmpresa,"
            ssql = ssql & "einPesquisa,"
            ssql = ssql & "einCodAvalClima,"
            ssql = ssql & "einCodFicha,"
            ssql = ssql & "einNroFicha,"
            ssql = ssql & "einCodQuestao,"
            ssql = ssql & "einColunaResposta,"
            ssql = ssql & "einTextoResposta1,"
            ssql = ssql & "einTextoResposta2,"
            ssql = ssql & "einTextoResposta3,"
            ssql = ssql & "einTextoResposta4,"
            ssql = ssql & "einTextoResposta5,"
            ssql = ssql & "einTextoResposta6,"
            ssql = ssql & "einNroFilial,"
            ssql = ssql & "einCodLotacao,"
            ssql = ssql & "einCodCargo,"
            ssql = ssql & "einTipoPessoa)"
            ssql = ssql & " VALUES ("
            ssql = ssql & "'" & fTextoSql(meinCodEmpresa) & "',"
            ssql = ssql & "'" & fTextoSql(meinPesquisa) & "',"
            ssql = ssql & "'" & fTextoSql(meinCodAvalClima) & "',"
            ssql = ssql & "'" & fTextoSql(meinCodFicha) & "',"
            ssql = ssql & meinNroFicha & ","
            ssql = ssql & meinCodQuestao & ","
            ssql = ssql & meinColunaResposta & ","
            ' The six free texts pass through the library's CR_fCheckTexto, while codes use
            ' fTextoSql. Numeric fields are concatenated unquoted.
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta1) & "',"
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta2) & "',"
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta3) & "',"
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta4) & "',"
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta5) & "',"
            ssql = ssql & "'" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta6) & "',"
            ssql = ssql & meinNroFilial & ","
            ssql = ssql & "'" & fTextoSql(meinCodLotacao) & "',"
            ssql = ssql & "'" & fTextoSql(meinCodCargo) & "',"
            ssql = ssql & "'" & fTextoSql(meinTipoPessoa) & "')"
        Else
            ssql = "UPDATE AVD_AVALCLIMA_INDIV SET "
            ssql = ssql & "einColunaResposta = " & meinColunaResposta & ","
            ssql = ssql & "einTextoResposta1 ='" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta1) & "',"
            ssql = ssql & "einTextoResposta2 ='" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta2) & "',"
            ssql = ssql & "einTextoResposta3 ='" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta3) & "',"
            ssql = ssql & "einTextoResposta4 ='" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta4) & "',"
            ssql = ssql & "einTextoResposta5 ='" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta5) & "',"
            ssql = ssql & "einTextoResposta6 ='" & CR77Lib.oLib.CR_fCheckTexto(meinTextoResposta6) & "',"
            ssql = ssql & "einNroFilial = " & meinNroFilial & ","
            ssql = ssql & "einCodLotacao ='" & fTextoSql(meinCodLotacao) & "',"
            ssql = ssql & "einCodCargo ='" & fTextoSql(meinCodCargo) & "',"
            ssql = ssql & "einTipoPessoa ='" & fTextoSql(meinTipoPessoa) & "'"
            ssql = ssql & " WHERE "
            ssql = ssql & " einCodEmpresa ='" & fTextoSql(meinCodEmpresa) & "'"
            ssql = ssql & " AND einPesquisa ='" & fTextoSql(meinPesquisa) & "'"
            ssql = ssql & " AND einCodAvalClima ='" & fTextoSql(meinCodAvalClima) & "'"
            ssql = ssql & " AND einCodFicha ='" & fTextoSql(meinCodFicha) & "'"
            ssql = ssql & " AND einNroFicha = " & meinNroFicha
            ssql = ssql & " AND einCodQuestao = " & meinCodQuestao

        End If

        ' Runs without a returned recordset. Success sets Retorno 0 whether or not the UPDATE
        ' matched a row.
        mvarCn.Execute(ssql)
        mvarRetorno = 0

Sair:
        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sair
    End Sub

    ''' <summary>
    ''' Copies Pesquisa and the six text answers of the current mvarDset row into the fields, with a
    ''' NULL text becoming an empty string. Other fields keep their previous values, so after
    ''' BuscaRespTextuais only these seven properties describe the current row.
    ''' </summary>
    Private Sub sMoveDadosResptxt()
        On Error GoTo Trata_erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("einPesquisa").Value) Then
            meinCodPessoa = ""
        Else
            meinPesquisa = mvarDset.Fields("einPesquisa").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta1").Value) Then
            meinTextoResposta1 = ""
        Else
            meinTextoResposta1 = mvarDset.Fields("einTextoResposta1").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta2").Value) Then
            meinTextoResposta2 = ""
        Else
            meinTextoResposta2 = mvarDset.Fields("einTextoResposta2").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta3").Value) Then
            meinTextoResposta3 = ""
        Else
            meinTextoResposta3 = mvarDset.Fields("einTextoResposta3").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta4").Value) Then
            meinTextoResposta4 = ""
        Else
            meinTextoResposta4 = mvarDset.Fields("einTextoResposta4").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta5").Value) Then
            meinTextoResposta5 = ""
        Else
            meinTextoResposta5 = mvarDset.Fields("einTextoResposta5").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta6").Value) Then
            meinTextoResposta6 = ""
        Else
            meinTextoResposta6 = mvarDset.Fields("einTextoResposta6").Value
        End If

        mvarRetorno = 0
        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosRespTexto")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Copies one tabulation row into the fields: question, chosen column, its answer count into
    ''' SomaRespostas, and the question type, column count and answer type.
    ''' </summary>
    Private Sub sMoveDadosTab()
        On Error GoTo Trata_erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Question and column fall back to 0 when NULL.
        If IsDBNull(mvarDset.Fields("einCodQuestao").Value) Then
            meinCodQuestao = 0
        Else
            meinCodQuestao = mvarDset.Fields("einCodQuestao").Value
        End If
        If IsDBNull(mvarDset.Fields("einColunaResposta").Value) Then
            meinColunaResposta = 0
        Else
            meinColunaResposta = mvarDset.Fields("einColunaResposta").Value
        End If

        ' These four columns are read without a DBNull check; a NULL makes the conversion to Short
        ' fail, which the handler reports as Retorno 2.
        meqsTipoQuestao = mvarDset.Fields("eqsTipoQuestao").Value
        metqNroColunas = mvarDset.Fields("etqNroColunas").Value
        metqTipoResposta = mvarDset.Fields("etqTipoResposta").Value
        meinSomaRespostas = mvarDset.Fields("c").Value

        mvarRetorno = 0
        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosTabulação")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Copies every column of the current mvarDset row into the fields, mapping NULL to 0 or an
    ''' empty string, then sets Retorno 0. It reads columns by name, so the recordset must contain
    ''' all of them, as MontaSet's SELECT * does. The key fields are overwritten too, so afterwards
    ''' the properties hold the row's own key.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_erro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("einCodEmpresa").Value) Then
            meinCodEmpresa = ""
        Else
            meinCodEmpresa = mvarDset.Fields("einCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("einCodPessoa").Value) Then
            meinCodPessoa = 0
        Else
            meinCodPessoa = mvarDset.Fields("einCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("einPesquisa").Value) Then
            meinPesquisa = ""
        Else
            meinPesquisa = mvarDset.Fields("einPesquisa").Value
        End If
        If IsDBNull(mvarDset.Fields("einCodAvalClima").Value) Then
            meinCodAvalClima = ""
        Else
            meinCodAvalClima = mvarDset.Fields("einCodAvalClima").Value
        End If
        If IsDBNull(mvarDset.Fields("einCodFicha").Value) Then
            meinCodFicha = ""
        Else
            meinCodFicha = mvarDset.Fields("einCodFicha").Value
        End If
        If IsDBNull(mvarDset.Fields("einNroFicha").Value) Then
            meinNroFicha = 0
        Else
            meinNroFicha = mvarDset.Fields("einNroFicha").Value
        End If
        If IsDBNull(mvarDset.Fields("einCodQuestao").Value) Then
            meinCodQuestao = 0
        Else
            meinCodQuestao = mvarDset.Fields("einCodQuestao").Value
        End If
        If IsDBNull(mvarDset.Fields("einColunaResposta").Value) Then
            meinColunaResposta = 0
        Else
            meinColunaResposta = mvarDset.Fields("einColunaResposta").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta1").Value) Then
            meinTextoResposta1 = ""
        Else
            meinTextoResposta1 = mvarDset.Fields("einTextoResposta1").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta2").Value) Then
            meinTextoResposta2 = ""
        Else
            meinTextoResposta2 = mvarDset.Fields("einTextoResposta2").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta3").Value) Then
            meinTextoResposta3 = ""
        Else
            meinTextoResposta3 = mvarDset.Fields("einTextoResposta3").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta4").Value) Then
            meinTextoResposta4 = ""
        Else
            meinTextoResposta4 = mvarDset.Fields("einTextoResposta4").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta5").Value) Then
            meinTextoResposta5 = ""
        Else
            meinTextoResposta5 = mvarDset.Fields("einTextoResposta5").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta6").Value) Then
            meinTextoResposta6 = ""
        Else
            meinTextoResposta6 = mvarDset.Fields("einTextoResposta6").Value
        End If

        If IsDBNull(mvarDset.Fields("einNroFilial").Value) Then
            meinNroFilial = 0
        Else
            meinNroFilial = mvarDset.Fields("einNroFilial").Value
        End If
        If IsDBNull(mvarDset.Fields("einCodLotacao").Value) Then
            meinCodLotacao = ""
        Else
            meinCodLotacao = mvarDset.Fields("einCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("einCodCargo").Value) Then
            meinCodCargo = ""
        Else
            meinCodCargo = mvarDset.Fields("einCodCargo").Value
        End If

        If IsDBNull(mvarDset.Fields("einTipoPessoa").Value) Then
            meinTipoPessoa = ""
        Else
            meinTipoPessoa = mvarDset.Fields("einTipoPessoa").Value
        End If

        mvarRetorno = 0
        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes answer rows for the current company, Pesquisa, evaluation code, ficha code and ficha
    ''' number. With pModo 1 only the row of meinCodQuestao is removed; any other pModo removes
    ''' every question of that ficha number. Retorno is 0 even when nothing matched.
    ''' </summary>
    Public Sub Exclui(ByVal pModo As Short)
        Dim ssql As String = ""

        On Error GoTo Trata_erro

        ssql = "DELETE FROM AVD_AVALCLIMA_INDIV"

        ssql = ssql & " WHERE "
        ssql = ssql & " einCodEmpresa ='" & fTextoSql(meinCodEmpresa) & "'"
        ssql = ssql & " AND einPesquisa ='" & fTextoSql(meinPesquisa) & "'"
        ssql = ssql & " AND einCodAvalClima ='" & fTextoSql(meinCodAvalClima) & "'"
        ssql = ssql & " AND einCodFicha ='" & fTextoSql(meinCodFicha) & "'"
        ssql = ssql & " AND einNroFicha = " & meinNroFicha

        If pModo = 1 Then
            ssql = ssql & " AND einCodQuestao = " & meinCodQuestao
        End If

        mvarCn.Execute(ssql)

        mvarRetorno = 0

        Exit Sub

Trata_erro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Advances the recordset opened by BuscaDadosTabulacao and loads the next tabulation row, with
    ''' Retorno 1 marking the end. Under Resume Next a MoveNext error is ignored, so a recordset
    ''' already at EOF simply yields 1 again.
    ''' </summary>
    Public Sub LeProximoTab()
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosTab()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for BuscaRespTextuais results. Calling the wrong variant for the open recordset
    ''' reads columns it lacks, and the copy routine then sets Retorno 2.
    ''' </summary>
    Public Sub LeProximaResp()
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosResptxt()
        End If

    End Sub


    ''' <summary>
    ''' Same pattern for the recordset opened by MontaSet, copying every column through sMoveDados.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

    End Sub

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal; for example a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function fTextoSql(ByVal pTexto As String) As String
        fTextoSql = Replace(pTexto, "'", "''")
    End Function

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases only the recordset. The connection given through BD is left open, and errors during
    ''' close are ignored.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Both Dispose paths end in Class_Terminate_VB6; the disposing flag is not consulted, so the
    ''' recordset is released the same way either way.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
