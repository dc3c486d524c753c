Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary


''' <summary>
''' Register of scale groups held in ADC_GRUPO_ESCALAS. Set BDConexao and BDClasse before calling
''' any method that checks mCnx and mTipoBanco.
''' </summary>
Friend Class o77CadGrupoEscalasAv
    Implements System.IDisposable
    '--------------------------------------------------------------------------------
    'CADASTRO DE GRUPOS ESCALAS SUBSTITUIDO
    '--------------------------------------------------------------------------------

    Private Const ctObj As String = "o77CadGrupoEscalasAv:"
    '-> CONSTANTES DO SISTEMA
    Private Const ctErr As String = "HUMANUS"


    '-> VARIÁVEIS LOCAIS PARA PROPRIEDADES
    Private mCodErro As Integer 'codigo do erro retornado
    Private mDescErro As String = "" '  "    "     "        "
    Private mTipoErro As Short '   "    "     "        "
    Private mCnx As Connection = Nothing ' conexao com o banco de dados
    Private mDset As Recordset = Nothing ' Recordset que retorna o banco de dados
    Private mGrupoEscalasAv As Collection '   classe collection que guarda os itens da minha classe objeto o77GrupoEscalas
    Private mOrdemSet As Short 'crescente ou decrescente
    Private mTipoBanco As Short = -1 'relacional (SQL Server/ORACLE) ou MySQL

    ''' <summary>
    ''' mCnx ends up as Value itself, so the object created first in the setter is replaced at once.
    ''' Setting Nothing makes every method that checks mCnx raise 1002.
    ''' </summary>
    Public Property BDConexao() As Connection
        Get

            'USADO EM: ADMINISTRACAO,CADASTROS
            BDConexao = mCnx

        End Get
        Set(ByVal Value As Connection)

            '-> CRIA NOVA CONEXAO
            mCnx = New Connection

            '-> ATRIBUI CONEXAO NO CODIGO DA APLICACAO AO MODULO
            mCnx = Value

        End Set
    End Property

    ''' <summary>
    ''' -1, the starting value, means no database type has been chosen. Every method that checks
    ''' mTipoBanco raises 1020 until another value is set.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short

        Set(ByVal Value As Short)

            mTipoBanco = Value

        End Set

    End Property

    '-> PROPRIEDADES OrdemSet
    Public WriteOnly Property OrdemSet() As Short

        Set(ByVal Value As Short)

            mOrdemSet = Value
        End Set

    End Property

    ''' <summary>
    ''' Returns the collection itself, so changes a caller makes to it are seen by Item and
    ''' Contador.
    ''' </summary>
    Public ReadOnly Property GrupoEscalasAv() As Collection

        Get

            'USADO EM: ADMINISTRACAO,CADASTROS
            GrupoEscalasAv = mGrupoEscalasAv

        End Get

    End Property

    ''' <summary>
    ''' pIndice is 1-based, as in a VB Collection. Items are stored in ascending CodGrupo order with
    ''' no key. Before the first Carrega the collection is Nothing and this fails.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77GrupoEscalasAv

        Get

            'USADO EM: ADMINISTRACAO,CADASTROS
            Item = mGrupoEscalasAv.Item(pIndice)

        End Get

    End Property

    ''' <summary>
    ''' Before the first Carrega the collection is Nothing, so this fails rather than returning 0.
    ''' More than 32767 groups would overflow the Short.
    ''' </summary>
    Public ReadOnly Property Contador() As Short

        Get

            'USADO EM: ADMINISTRACAO,CADASTROS
            Contador = mGrupoEscalasAv.Count

        End Get

    End Property

    '--------------------------------------------------------------------------------
    'Carrega a collection a partir do banco de dados
    'sem parametros, carrega todos os grupos
    '--------------------------------------------------------------------------------
    Public Sub Carrega(ByVal pCodGrupo As String, ByVal pSomenteAtivos As Boolean)

        'USADO EM: ADMINISTRACAO,CADASTROS
        'USADO EM: VERIFICA CONEXAO
        'USADO EM: POPULACAO DE MODULO
        'USADO EM: TERMINA 'C:WTela77CadGrupoEscalasAvMNU

        '===============================================================================
        '-> assinatura do evento/funcao/sub - DLL31250
        '===============================================================================

        '	@CodGrupo: varchar(5)  = NULL,
        '	@Desativado smallint = NULL

        '===============================================================================

        'VARIÁVEL PARA GUARDAR DADOS DO GRUPO
        Dim gGrupoEscalasAv As o77GrupoEscalasAv
        Dim vSQL As String 'SQL GENÉRICO
        vSQL = ""

        '-> VERIFICA SE EXISTE CONEXÃO
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Carrega", , ctErr) '->NAO HA CONEXAO COM O BD
        End If

        '-> VERIFICA SE BANCO DE DADOS É VÁLIDO
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Carrega", , ctErr) '->NAO HA BANCO DEFINIDO
        End If

        'CRIA OBJETO COLLECTION
        mGrupoEscalasAv = New Collection

        'LIMPA RECORDSET
        mDset = Nothing
        'CRIA OBJETO RECORDSET - CONSULTAS AO DBS
        mDset = New Recordset

        'LIMPA TODOS ERROS
        Err.Clear()

        'SQL COM MACROS DO CRSQL
        vSQL = "SELECT * FROM ADC_GRUPO_ESCALAS"

        'VERIFICA SE A ROTINA TEM OS CAMPOS DA CONSTANTE
        If Not pCodGrupo = "" Or pSomenteAtivos = True Then
            ' WHERE is added only when at least one filter applies. Example: pCodGrupo "3" with
            ' pSomenteAtivos True filters on both and joins them with AND; "" with False loads
            ' every group.
            vSQL = vSQL & " WHERE "
        End If

        'GRUPO DE CRITÉRIOS/ITENS 
        If Not pCodGrupo = "" Then
            vSQL = vSQL & " CodGrupo = $[" & pCodGrupo & "]"
        End If

        If pSomenteAtivos = True Then
            If Not pCodGrupo = "" Then
                vSQL = vSQL & " AND "
            End If
            vSQL = vSQL & " Desativado <> %1"
        End If

        'ORDERBY: UTILIZADO PARA ORDENAÇÃO 
        vSQL = vSQL & " ORDER BY CodGrupo ASC"

        ' The collection has already been replaced above, so a failure from here on leaves it
        ' empty and the earlier items are lost.
        With CR77Lib.oSQL

            ' Only the text that CR_Traduz produces in CR_SQLGerado is executed. If translation
            ' fails, error 1019 carries its message and that text.
            If .CR_Traduz(vSQL, False) Then

                mDset = mCnx.Execute(.CR_SQLGerado)

            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)

            End If

        End With

        'SE ESTADO FOR ABERTO, SERÁ EXECUTADO O LOOP_INÍCIO.......
        If mDset.EOF <> True Then

            '-> LOOP INICIO..........................................
            Do While mDset.EOF = False

                '-> CRIA NOVO OBJETO GRUPO_ESCALAS
                gGrupoEscalasAv = New o77GrupoEscalasAv
                '========================================================================================
                'LEITURA DE PROPRIEDADES
                '========================================================================================

                gGrupoEscalasAv.CodGrupo = "" & mDset("CodGrupo").Value
                ' Concatenating with "" turns a null column into an empty string.
                gGrupoEscalasAv.Descricao = "" & mDset("Descricao").Value
                ' Prefixing 0 makes a null Desativado read as "0". A stored 1 becomes "01", which
                ' converts to 1 on assignment.
                gGrupoEscalasAv.Desativado = 0 & mDset("Desativado").Value


                '========================================================================================
                '-> FIM LEITURA DE PROPRIEDADES
                '========================================================================================

                'ADICIONA OBJETO E CHAVE NA COLLECTION LOCAL
                mGrupoEscalasAv.Add(gGrupoEscalasAv)

                'LOOP NO RECORDSET
                mDset.MoveNext()
                VB6Methods.DoEvents6()

            Loop
            '-> LOOP FIM............................................


        End If

        'FECHA RECORDSET LOCAL
        mDset.Close()

        'LIMPA RECORDSET
        mDset = Nothing

    End Sub
    '--------------------------------------------------------------------------------
    'inclui objeto em BDs
    '--------------------------------------------------------------------------------
    Public Sub Inclui(ByVal pObjeto As o77GrupoEscalasAv)

        '         USADO EM: ADMINISTRACAO,CADASTROS

        '===============================================================================
        '-> assinatura do evento/funcao/sub - DLL31250
        '===============================================================================

        '	@CodGrupo: varchar(5)  = NULL,
        '	@Descricao: varchar(50)  = NULL,
        '	@Desativado smallint = NULL

        '===============================================================================

        'VARIÁVEL PARA USO LOCAL
        Dim vSQL As String
        vSQL = ""

        '-> VERIFICA SE EXISTE CONEXÃO
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", , ctErr) '->NAO HA CONEXAO COM O BD
        End If

        '-> VERIFICA SE BANCO DE DADOS É VÁLIDO
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", , ctErr) '->NAO HA BANCO DEFINIDO
        End If


        '-> VERIFICA SE A CHAVE JÁ EXISTE
        If BuscaChave(pObjeto.CodGrupo) Then
            ' A CodGrupo already in the table raises error 15 before any INSERT is built.
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If

        With pObjeto

            '========================================================================================
            '-> MONTA SQL PARA INSERT NA TABELA GRUPO_ESCALAS
            '========================================================================================
            vSQL = "INSERT INTO ADC_GRUPO_ESCALAS"

            vSQL = vSQL & "("

            vSQL = vSQL & "CodGrupo,"
            vSQL = vSQL & "Descricao,"
            vSQL = vSQL & "Desativado "

            vSQL = vSQL & ")"

            vSQL = vSQL & " VALUES "
            vSQL = vSQL & "("

            vSQL = vSQL & "$[" & .CodGrupo & "],"
            vSQL = vSQL & "$[" & .Descricao & "],"
            vSQL = vSQL & "%" & .Desativado

            vSQL = vSQL & ")"


        End With

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)

            End If

        End With


    End Sub
    '--------------------------------------------------------------------------------
    'edita objeto em BDs
    '--------------------------------------------------------------------------------
    Public Sub Edita(ByVal pObjeto As o77GrupoEscalasAv)

        'USADO EM: ADMINISTRACAO,CADASTROS

        '===============================================================================
        '-> assinatura do evento/funcao/sub - DLL31250
        '===============================================================================

        '	@CodGrupo: varchar(5)  = NULL,
        '	@Descricao: varchar(50)  = NULL,
        '	@Desativado smallint = NULL

        '===============================================================================


        '-> VARIÁVEL PARA USO LOCAL
        Dim vSQL As String
        vSQL = ""

        '-> VERIFICA SE EXISTE CONEXÃO
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Edita", , ctErr) '->NAO HA CONEXAO COM O BD
        End If

        '-> VERIFICA SE BANCO DE DADOS É VÁLIDO
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Edita", , ctErr) '->NAO HA BANCO DEFINIDO
        End If

        '-> VERIFICA SE A CHAVE NÃO EXISTE
        If Not BuscaChave(pObjeto.CodGrupo) Then
            ' A CodGrupo that is not in the table raises error 45 instead of running an UPDATE
            ' that would match no row.
            mCodErro = 45
            Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If

        With pObjeto


            '========================================================================================
            '-> MONTA SQL PARA UPDATE NA TABELA GRUPO_ESCALAS
            '========================================================================================

            vSQL = "UPDATE ADC_GRUPO_ESCALAS SET "
            ' CodGrupo appears only in the WHERE clause, so a group's code cannot be changed here.
            ' Only Descricao and Desativado are rewritten.
            vSQL = vSQL & "Descricao =$[" & .Descricao & "],"
            vSQL = vSQL & "Desativado =%" & .Desativado

            '========================================================================================
            '-> MONTA CLAUSULA WHERE DO UPDATE 
            '========================================================================================
            vSQL = vSQL & " WHERE CodGrupo = $[" & .CodGrupo & "]"

        End With

        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)

            End If

        End With


    End Sub
    '-------------------------------------------------------------------------------
    'Verifica se a chave já existe
    '-------------------------------------------------------------------------------
    Private Function BuscaChave(ByVal pCodGrupo As String) As Boolean

        'USADO EM: INCLUI,EDITA

        '===============================================================================
        '-> assinatura do evento/funcao/sub - DLL31250
        '===============================================================================

        '	@CodGrupo: varchar(5)  = NULL

        '===============================================================================

        Dim vDset As Recordset
        Dim vSql As String
        vSql = ""

        '-> VERIFICA SE EXISTE CONEXÃO
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaChave", , ctErr)   '->NAO HA CONEXAO COM O BD
        End If

        '-> VERIFICA SE BANCO DE DADOS É VÁLIDO
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "BuscaChave", , ctErr) '->NAO HA BANCO DEFINIDO
        End If

        '-> SQL COM MACROS DO CRSQL
        vSql = "SELECT * FROM ADC_GRUPO_ESCALAS WHERE CodGrupo = $[" & pCodGrupo & "]"

        With CR77Lib.oSQL

            If .CR_Traduz(vSql, False) Then

                vDset = mCnx.Execute(.CR_SQLGerado)

            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)

            End If

        End With

        ' Any matching row counts as existing; only EOF is tested.
        If vDset.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If

        vDset.Close()
        vDset = Nothing

    End Function
    '--------------------------------------------------------------------------------
    ' exclui objeto nos BDs
    '--------------------------------------------------------------------------------
    Public Sub Exclui(ByVal pObjeto As o77GrupoEscalasAv)

        '===============================================================================
        '-> assinatura do evento/funcao/sub - DLL31250
        '===============================================================================

        '	@CodGrupo: varchar(5)  = NULL

        '===============================================================================


        '-> VARIÁVEL PARA USO LOCAL
        Dim vSQL As String
        vSQL = ""

        '-> VERIFICA SE EXISTE CONEXÃO
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", , ctErr) '->NAO HA CONEXAO COM O BD
        End If

        '-> VERIFICA SE BANCO DE DADOS É VÁLIDO
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Exclui", , ctErr) '->NAO HA BANCO DEFINIDO
        End If


        '-> ATRIBUI PARA O OBJETO LOCAL - pObjeto 
        With pObjeto

            '========================================================================================
            '-> MONTA SQL PARA DELETE NA TABELA GRUPO_ESCALAS
            '========================================================================================


            vSQL = "DELETE FROM ADC_GRUPO_ESCALAS WHERE CodGrupo = $[" & .CodGrupo & "]"

            '========================================================================================
            '-> FIM CLAUSULA WHERE DO DELETE
            '========================================================================================

        End With

        ' There is no BuscaChave check here. A CodGrupo that is not in the table deletes nothing
        ' and raises no error.
        With CR77Lib.oSQL

            If .CR_Traduz(vSQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)

            End If

        End With


    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' On Error Resume Next keeps cleanup from raising. mCnx is set to Nothing, so a disposed
    ''' object needs BDConexao set again before use.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        '-> ELIMINA OBJETOS
        On Error Resume Next

        '-> LIMPA OBJETOS
        mDset = Nothing

        mCnx = Nothing

    End Sub
    '--------------------------------------------------------------------------------
    'Retorna o codigo do novo grupo com uma sequência numerica disponivel
    '--------------------------------------------------------------------------------
    Function fCodGrupoNumerico() As String

        'USADO EM: ADMINISTRACAO,CADASTROS

        '-> DECLARAÇÕES

        Dim vSQL As String 'Instrução SQL

        Dim vDset As Recordset 'Recordset'

        Dim vMaior As Double = 0 'Maior CodGrupo numerico

        ' This function reads through CR77LibLogin.HSIS.BDConexao, not mCnx, and sends plain SQL
        ' without CR_Traduz. It therefore works without BDConexao or BDClasse being set and skips
        ' the 1002 and 1020 checks.
        On Error GoTo fCodGrupoNumerico_Error

        '-> SQL

        vSQL = "SELECT CodGrupo FROM ADC_GRUPO_ESCALAS"

        '-> EXECUTA SQL

        vDset = CR77LibLogin.HSIS.BDConexao.Execute(vSQL)

        fCodGrupoNumerico = ""

        'Varre recordset para verificar se todo CodGrupo é numérico
        Do While vDset.EOF = False
            If IsDBNull(vDset("CodGrupo").Value) = False Then
                ' One non-numeric CodGrupo anywhere in the table stops the suggestion, so "" is
                ' returned instead of a number.
                If Not VB6Methods.IsNumeric6(vDset("CodGrupo").Value) Then
                    fCodGrupoNumerico = ""
                    GoTo fCodGrupoNumerico_End
                End If
                If Val(vDset("CodGrupo").Value) > vMaior Then vMaior = Val(vDset("CodGrupo").Value)
            Else
                ' A null CodGrupo also stops the suggestion.
                fCodGrupoNumerico = ""
                GoTo fCodGrupoNumerico_End
            End If

            vDset.MoveNext()

        Loop

        '-> SQL

        vDset.Close()

        vSQL = "SELECT MAX(CodGrupo) as M FROM ADC_GRUPO_ESCALAS"

        vDset = CR77LibLogin.HSIS.BDConexao.Execute(vSQL)

        'Traz o maior CodGrupo e soma mais um

        If vDset.EOF = False Then
            ' The highest code, compared as a number in the loop above, has one added; for example,
            ' a maximum of "12" gives "13". The & "" turns the sum back into text.
            fCodGrupoNumerico = vMaior + 1 & ""
        End If

fCodGrupoNumerico_End:

        If Not vDset Is Nothing AndAlso vDset.State = ADODB.ObjectStateEnum.adStateOpen Then vDset.Close()
        vDset = Nothing
        Exit Function


fCodGrupoNumerico_Error:

        ' Any error, including a failed query, also yields "", so "" always means no code could be
        ' suggested.
        fCodGrupoNumerico = ""
        Resume fCodGrupoNumerico_End

    End Function

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    'Implementaçao do IDisposable para desallocar todos objetos alocados
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Não altere este código. Coloque o código de limpeza em Dispose(ByVal disposing As Boolean). 
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    'IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Class_Terminate_VB6 sets mCnx to Nothing without calling Close on it.
        Class_Terminate_VB6()
    End Sub
End Class
