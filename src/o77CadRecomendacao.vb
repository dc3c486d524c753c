Friend Class o77CadRecomendacao
    Implements IDisposable

    '------------------------------------------------------------------------------------------------------
    'Objeto   : o77CadRecomendacao
    'Tipo     : Class
    'Tabela   : AVD_RECOMENDACAO
    'Objetivo : Implementacao dos Metodos de Acesso a coleção de objetos
    '           da Classe  o77Recomendacao
    '------------------------------------------------------------------------------------------------------

    '**********************************************************************************************
    '*                                                                                            *
    '* Definição de Constantes para Uso Exclusivo da Classe                                       *
    '*                                                                                            *
    '**********************************************************************************************

    '---- Constantes para Geração de Mensagens de Erro na Classe
    Private Const ctObj As String = "o77CadRecomendacao" & ":"
    Private Const ctErr As String = "HUMANUS"

    '**********************************************************************************************
    '*                                                                                            *
    '* Definição das Variáveis Globais do Objeto                                                  *
    '*                                                                                            *
    '**********************************************************************************************

    '---- Variáveis de Controle Interno da Classe
    Private mCodErro As Integer
    Private mDescErro As String
    Private mTipoErro As Short

    '---- Variáveis para a Abertura do Banco de Dados
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset

    '---- Variáveis para Armazenamento do Objeto
    Private mRecomendacoes As Collection

    '---- Variáveis de Passagem de Parâmetros para a Classe
    Private mOrdemSet As Short      'Guarda o Modo do Recordset
    Private mTipoBanco As Short     'Guarda a Classe do BD

    '**********************************************************************************************
    '*                                                                                            *
    '* Definição dos Métodos de Acesso ao Objeto nas Propriedades                                 *
    '*                                                                                            *
    '**********************************************************************************************

    '------------------------------------------------------------------------------------------------------
    'Objetivo: Configurar a Conexão ativa com o Banco de Dados
    '
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal cnx As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = cnx
        End Set
    End Property

    '------------------------------------------------------------------------------------------------------
    'Objetivo: Configurar a Classe do Banco de Dados
    '
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal iClasse As Short)
            mTipoBanco = iClasse
        End Set
    End Property

    '------------------------------------------------------------------------------------------------------
    'Objetivo: Configurar a Ordem de Montagem do Recordset
    '
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal iOrdem As Short)
            mOrdemSet = iOrdem
        End Set
    End Property

    '------------------------------------------------------------------------------------------------------
    'Objetivo: Propriedade de Retorno da Coleçào de Objetos Carregados
    '
    Public ReadOnly Property Recomendacoes() As Collection
        Get
            Recomendacoes = mRecomendacoes
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------
    'Objetivo: Propriedade de Retorno de um Objeto unitário carregado na coleção
    '
    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77Recomendacao
        Get
            Item = mRecomendacoes.Item(pIndice)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------
    'Objetivo: Propriedade de.Retorno da Qtd de Itens carregados na Coleção
    '
    Public ReadOnly Property Contador() As Short
        Get
            Contador = mRecomendacoes.Count
        End Get
    End Property

    '**********************************************************************************************
    '*                                                                                            *
    '* Definição dos Métodos de Acesso ao Objeto                                                  *
    '*                                                                                            *
    '**********************************************************************************************

    '------------------------------------------------------------------------------------------------------
    'Entrada  : 1 - Código da Tendencia
    '         | 2 - Período (-1 para todos)
    'Objetivo : Carrega o Objeto com os Valores do Banco de Dados em uma Coleção
    '
    Public Sub Carrega(ByVal pCodTendencia As Short, ByVal pPeriodo As Short)

        Dim oRecomendacao As o77Recomendacao
        Dim sSql As String

        sSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Carrega", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Carrega", , ctErr)

        mDset = Nothing
        mDset = New ADODB.Recordset

        If Not mRecomendacoes Is Nothing Then mRecomendacoes = Nothing
        mRecomendacoes = New Collection

        Err.Clear()

        '**** Prepara a Variável de Instrução SQL
        sSql = "SELECT * FROM AVD_RECOMENDACAO"
        sSql = sSql & " WHERE CodTendencia = " & "%" & pCodTendencia
        If pPeriodo > -1 Then
            sSql = sSql & " AND Periodo = " & "%" & pPeriodo
        Else
            sSql = sSql & " Order By Periodo"
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(sSql, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        '**** Carrega o Recordset no Objeto e Salva na Coleção de Objetos
        Do While Not mDset.EOF

            '---- Cria um Objeto
            oRecomendacao = New o77Recomendacao

            '---- Carrega o Objeto com o Resultado do Recordset
            oRecomendacao.CodTendencia = 0 & mDset.Fields("CodTendencia").Value
            oRecomendacao.Periodo = 0 & mDset.Fields("Periodo").Value
            oRecomendacao.Descricao01 = "" & mDset.Fields("Descricao01").Value
            oRecomendacao.Descricao02 = "" & mDset.Fields("Descricao02").Value
            oRecomendacao.Descricao03 = "" & mDset.Fields("Descricao03").Value
            oRecomendacao.Descricao04 = "" & mDset.Fields("Descricao04").Value
            oRecomendacao.Descricao05 = "" & mDset.Fields("Descricao05").Value
            oRecomendacao.Descricao06 = "" & mDset.Fields("Descricao06").Value

            '---- Inclui o Objeto na Coleção
            mRecomendacoes.Add(oRecomendacao)
            mDset.MoveNext()

            VBLibrary.VB6Methods.DoEvents6()
        Loop

        '**** Descarrega a Variável de Trabalho
        mDset.Close()
        mDset = Nothing

    End Sub

    '------------------------------------------------------------------------------------------------------
    'Entrada  : Objeto com as Propriedades a serem incluidas
    'Objetivo : Inclui registros no banco de dados
    '
    Public Sub Inclui(ByVal pObjeto As o77Recomendacao)

        Dim sSql As String
        Dim [oR] As o77Recomendacao

        sSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Inclui", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Inclui", , ctErr)

        '**** Verifica a Existência do Objeto no Banco de Dados
        If BuscaChave(pObjeto.CodTendencia, pObjeto.Periodo) Then
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If

        '**** Prepara a Instrução SQL
        sSql = "INSERT INTO AVD_RECOMENDACAO("
        sSql = sSql & "CodTendencia,"
        sSql = sSql & "Periodo,"
        sSql = sSql & "Descricao01,"
        sSql = sSql & "Descricao02,"
        sSql = sSql & "Descricao03,"
        sSql = sSql & "Descricao04,"
        sSql = sSql & "Descricao05,"
        sSql = sSql & "Descricao06)"
        sSql = sSql & " VALUES ("

        [oR] = pObjeto
        sSql = sSql & "%" & [oR].CodTendencia & ","
        sSql = sSql & "%" & [oR].Periodo & ","
        sSql = sSql & "$[" & [oR].Descricao01 & "],"
        sSql = sSql & "$[" & [oR].Descricao02 & "],"
        sSql = sSql & "$[" & [oR].Descricao03 & "],"
        sSql = sSql & "$[" & [oR].Descricao04 & "],"
        sSql = sSql & "$[" & [oR].Descricao05 & "],"
        sSql = sSql & "$[" & [oR].Descricao06 & "])"
        [oR] = Nothing

        '**** Inclui o Objeto no Banco de Dados
        With CR77Lib.oSQL
            If .CR_Traduz(sSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    '------------------------------------------------------------------------------------------------------
    'Entrada  : Objeto com as Propriedades a serem modificadas
    'Objetivo : Altera registros no banco de dados
    '
    Public Sub Edita(ByVal pObjeto As o77Recomendacao)

        Dim sSql As String
        Dim [oR] As o77Recomendacao

        sSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Edita", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Edita", , ctErr)

        '**** Verifica a Existência do Objeto no Banco de Dados
        If Not BuscaChave(pObjeto.CodTendencia, pObjeto.Periodo) Then
            mCodErro = 45
            Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If

        '**** Prepara a Variável de ExecuÇão em SQL
        [oR] = pObjeto
        sSql = "UPDATE AVD_RECOMENDACAO SET "
        sSql = sSql & "Descricao01 =$[" & [oR].Descricao01 & "],"
        sSql = sSql & "Descricao02 =$[" & [oR].Descricao02 & "],"
        sSql = sSql & "Descricao03 =$[" & [oR].Descricao03 & "],"
        sSql = sSql & "Descricao04 =$[" & [oR].Descricao04 & "],"
        sSql = sSql & "Descricao05 =$[" & [oR].Descricao05 & "],"
        sSql = sSql & "Descricao06 =$[" & [oR].Descricao06 & "]"
        sSql = sSql & " WHERE CodTendencia = " & "%" & [oR].CodTendencia
        sSql = sSql & " AND Periodo = " & "%" & [oR].Periodo
        [oR] = Nothing

        '**** Altera o Objeto no Banco de Dados
        With CR77Lib.oSQL
            If .CR_Traduz(sSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    '------------------------------------------------------------------------------------------------------
    'Entrada  : Código do Objeto
    'Retorno  : Valor Lógico
    'Objetivo : Verifica a existência do Objeto pela chave.
    '
    Private Function BuscaChave(ByVal pCodTendencia As Short, ByVal pPeriodo As Short) As Boolean
        Dim rst As ADODB.Recordset
        Dim sSql As String
        Dim bRetorno As Boolean

        sSql = ""

        '**** Verifica o Estado da Conexão
        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "BuscaChave", , ctErr)

        '**** Monta a Instrução SQL
        sSql = "SELECT * FROM AVD_RECOMENDACAO"
        sSql = sSql & " WHERE CodTendencia = " & "%" & pCodTendencia
        sSql = sSql & " AND Periodo = " & "%" & pPeriodo

        '**** Traduz a instrução para SQL Convencional
        With CR77Lib.oSQL
            If .CR_Traduz(sSql, False) Then
                rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        '**** Verifica o Resultado da Instrução SQL
        If rst.EOF Then bRetorno = False Else bRetorno = True
        rst.Close()
        rst = Nothing

        BuscaChave = bRetorno

    End Function

    '------------------------------------------------------------------------------------------------------
    'Entrada  : Objeto a ser manipulado
    'Objetivo : Excluir um objeto do BD
    '
    Public Sub Exclui(ByVal pObjeto As o77Recomendacao)

        Dim sSql As String
        Dim [oR] As o77Recomendacao

        sSql = ""

        '**** Verifica o Estado da Conexão
        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Exclui", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Exclui", , ctErr)

        '**** Prepara a Variável com a Instrução SQL a ser Executada
        [oR] = pObjeto
        sSql = "DELETE FROM AVD_RECOMENDACAO"
        sSql = sSql & " WHERE CodTendencia = " & "%" & [oR].CodTendencia
        If [oR].Periodo > -1 Then
            sSql = sSql & " AND Periodo = " & "%" & [oR].Periodo
        End If
        [oR] = Nothing

        '**** Aciona o Método de Exclusão no Banco de Dados
        With CR77Lib.oSQL
            If .CR_Traduz(sSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    '**********************************************************************************************
    '*                                                                                            *
    '* Definição dos Métodos de Inicialização e Término da Classe                                 *
    '*                                                                                           *
    '**********************************************************************************************


    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        '------------------------------------------------------------------------------------------------------
        'Entrada  : Sem Parametros
        'Objetivo : Avisar a Cnx que todos Objs da classe estão liberado
        '
        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        mDescErro = ""
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = -1
        Class_Initialize_VB6()
    End Sub


#Region "IDisposable Support"

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
