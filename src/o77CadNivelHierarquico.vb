Friend Class o77CadNivelHierarquico
    Implements IDisposable

    '------------------------------------------------------------------------------------------------------
    'Objeto   : o77CadNivelHierarquico
    'Tipo     : Class
    'Tabela   : AVD_NIVEL_HIERARQUICO
    'Objetivo : Implementacao dos Metodos de Acesso a coleção de objetos
    '           da Classe  o77NivelHierarquico
    '------------------------------------------------------------------------------------------------------

    '**********************************************************************************************
    '*                                                                                            *
    '* Definição de Constantes para Uso Exclusivo da Classe                                       *
    '*                                                                                            *
    '**********************************************************************************************

    '---- Constantes para Geração de Mensagens de Erro na Classe
    Private Const ctObj As String = "o77CadNivelHierarquico" & ":"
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
    Private mNiveis As Collection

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
    Public ReadOnly Property Niveis() As Collection
        Get
            Niveis = mNiveis
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------
    'Objetivo: Propriedade de Retorno de um Objeto unitário carregado na coleção
    '
    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77NivelHierarquico
        Get
            Item = mNiveis.Item(pIndice)
        End Get
    End Property

    '------------------------------------------------------------------------------------------------------
    'Objetivo: Propriedade de.Retorno da Qtd de Itens carregados na Coleção
    '
    Public ReadOnly Property Contador() As Short
        Get
            Contador = mNiveis.Count
        End Get
    End Property

    '**********************************************************************************************
    '*                                                                                            *
    '* Definição dos Métodos de Acesso ao Objeto                                                  *
    '*                                                                                            *
    '**********************************************************************************************

    '------------------------------------------------------------------------------------------------------
    'Entrada  : Código do Nível (0 para todos)
    'Objetivo : Carrega o Objeto com os Valores do Banco de Dados em uma Coleção
    '
    Public Sub Carrega(ByVal pCodNivel As Short)

        Dim oNivelHierarquico As o77NivelHierarquico
        Dim sSql As String

        sSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Carrega", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Carrega", , ctErr)

        mDset = Nothing
        mDset = New ADODB.Recordset

        If Not mNiveis Is Nothing Then mNiveis = Nothing
        mNiveis = New Collection

        Err.Clear()

        '**** Prepara a Variável de Instrução SQL
        sSql = "SELECT * FROM AVD_NIVEL_HIERARQUICO"
        If pCodNivel > 0 Then
            sSql = sSql & " WHERE CodNivel = " & "%" & pCodNivel
        Else
            sSql = sSql & " Order By CodNivel "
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
            oNivelHierarquico = New o77NivelHierarquico

            '---- Carrega o Objeto com o Resultado do Recordset
            oNivelHierarquico.CodNivel = 0 & mDset.Fields("CodNivel").Value
            oNivelHierarquico.Denominacao = "" & mDset.Fields("Denominacao").Value
            oNivelHierarquico.CodGrupo = "" & mDset.Fields("CodGrupo").Value
            oNivelHierarquico.PesoMediaTecnica = 0 & mDset.Fields("PesoMediaTecnica").Value
            oNivelHierarquico.PesoMediaAvaliacao = 0 & mDset.Fields("PesoMediaAvaliacao").Value

            '---- Inclui o Objeto na Coleção
            mNiveis.Add(oNivelHierarquico)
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
    Public Sub Inclui(ByVal pObjeto As o77NivelHierarquico)

        Dim sSql As String
        Dim oNH As o77NivelHierarquico

        sSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Inclui", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Inclui", , ctErr)

        '**** Verifica a Existência do Objeto no Banco de Dados
        If BuscaChave(pObjeto.CodNivel) Then
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If

        '**** Prepara a Instrução SQL
        oNH = pObjeto
        sSql = "INSERT INTO AVD_NIVEL_HIERARQUICO("
        sSql = sSql & "CodNivel"
        sSql = sSql & ",Denominacao"
        sSql = sSql & ",CodGrupo"
        sSql = sSql & ",PesoMediaTecnica"
        sSql = sSql & ",PesoMediaAvaliacao"
        sSql = sSql & ")"
        sSql = sSql & " VALUES "
        sSql = sSql & "("
        sSql = sSql & "%" & oNH.CodNivel
        sSql = sSql & ",$[" & oNH.Denominacao & "]"
        sSql = sSql & ",$[" & oNH.CodGrupo & "]"
        sSql = sSql & ",#" & oNH.PesoMediaTecnica
        sSql = sSql & ",#" & oNH.PesoMediaAvaliacao
        sSql = sSql & ")"
        oNH = Nothing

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
    Public Sub Edita(ByVal pObjeto As o77NivelHierarquico)

        Dim sSql As String
        Dim oNH As o77NivelHierarquico

        sSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Edita", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Edita", , ctErr)

        '**** Verifica a Existência do Objeto no Banco de Dados
        If Not BuscaChave(pObjeto.CodNivel) Then
            mCodErro = 45
            Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If

        '**** Prepara a Variável de ExecuÇão em SQL
        oNH = pObjeto
        sSql = "UPDATE AVD_NIVEL_HIERARQUICO SET "
        sSql = sSql & "Denominacao = $[" & oNH.Denominacao & "]"
        sSql = sSql & ",CodGrupo = $[" & oNH.CodGrupo & "]"
        sSql = sSql & ",PesoMediaTecnica = #" & oNH.PesoMediaTecnica
        sSql = sSql & ",PesoMediaAvaliacao = #" & oNH.PesoMediaAvaliacao
        sSql = sSql & " WHERE CodNivel = " & "%" & oNH.CodNivel
        oNH = Nothing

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
    Private Function BuscaChave(ByVal pCodNivel As Short) As Boolean
        Dim rst As ADODB.Recordset
        Dim sSql As String
        Dim bRetorno As Boolean

        sSql = ""

        '**** Verifica o Estado da Conexão
        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "BuscaChave", , ctErr)

        '**** Monta a Instrução SQL
        sSql = "SELECT * FROM AVD_NIVEL_HIERARQUICO"
        sSql = sSql & " WHERE CodNivel = " & "%" & pCodNivel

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
    Public Sub Exclui(ByVal pObjeto As o77NivelHierarquico)

        Dim sSql As String
        Dim oNH As o77NivelHierarquico

        sSql = ""

        '**** Verifica o Estado da Conexão
        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Exclui", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Exclui", , ctErr)

        '**** Prepara a Variável com a Instrução SQL a ser Executada
        oNH = pObjeto
        sSql = "DELETE FROM AVD_NIVEL_HIERARQUICO"
        sSql = sSql & " WHERE CodNivel = " & "%" & oNH.CodNivel
        oNH = Nothing

        '**** Aciona o Método de Exclusão no Banco de Dados
        With CR77Lib.oSQL
            If .CR_Traduz(sSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub
    '------------------------------------------------------------------------------------------------------------------
    'Entrada:
    'Retorno: Código do Próximo Nível Hierárquico
    'Objetivo: efetuar abusca do próximo código livre para um Nível Hierárquico
    '
    Public Function Proximo() As Short

        Dim rst As ADODB.Recordset
        Dim sSql As String
        Dim iProximo As Short

        sSql = ""

        '---- Verifica o Estado da Conexão
        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Proximo", , ctErr)
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Proximo", , ctErr)

        '---- Monta a Instrução SQL
        iProximo = -1
        sSql = "SELECT MAX(CodNivel) as M FROM AVD_NIVEL_HIERARQUICO"

        '**** Traduz a instrução para SQL Convencional
        With CR77Lib.oSQL
            If .CR_Traduz(sSql, False) Then
                rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If Not rst.EOF Then
            If IsDBNull(rst.Fields("M").Value) Then
                iProximo = 1
            Else
                iProximo = rst.Fields("M").Value + 1
            End If
        End If
        rst.Close()
        rst = Nothing

        Proximo = iProximo

    End Function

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
