Option Strict Off
Option Explicit On

Imports ADODB
''' <summary>
''' Loads and keeps o77FichaHeader items by edition, hierarchy level and period, and writes single
''' headers back. BDConexao and BDClasse must be set before any call, or the methods raise 1002 and
''' 1020.
''' </summary>
Friend Class o77CadFichaHeader
  Implements IDisposable

  '+--------------------------------------------------------------------------------+
  '¦ Nome.........: o77CadFichaHeader.vb                                           ¦
  '¦ Objetivo....: Coleçao de objetos o77FichaHeader                                ¦
  '¦               Dados do Resumo de cada Ficha para um determinado Nivel         ¦
  '¦               Obs: Cada Ficha possui um Resume para cada Nivel codificado    ¦
  '+--------------------------------------------------------------------------------+
  '¦ Chama.......: o77FichaHeader                                                   ¦
  '+--------------------------------------------------------------------------------+

  '------------------------------------------------------------
  'Definiçao de constante para rotina de erro
  '------------------------------------------------------------
  Const ctObj As String = "o77CadFichaHeader:"
  ''' <summary>
  ''' Passed as the fourth Err.Raise argument, which is the help file. The source argument carries
  ''' ctObj plus the method name.
  ''' </summary>
  Const ctErr As String = "HUMANUS"
  '------------------------------------------------------------

  '------------------------------------------------------------
  'Propriedades da Classe
  '------------------------------------------------------------
  Private mCodErro As Integer
  Private mDescErro As String
  Private mTipoErro As Short
  '------------------------------------------------------------
  Private mCnx As Connection
  Private mDset As Recordset
  '------------------------------------------------------------
  Private mFichasHeader As Collection
  Private mOrdemSet As Short
  ''' <summary>
  ''' A value of -1 means no database type has been chosen. New sets it, and every method raises
  ''' 1020 until BDClasse assigns another value.
  ''' </summary>
  Private mTipoBanco As Short
  '------------------------------------------------------------
  Public Property BDConexao() As Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal Value As Connection)
      'Abre uma conexao com o banco de dados
      mCnx = New Connection
      ' The caller's connection is kept as given. Dispose only drops this reference and never
      ' closes the connection.
      mCnx = Value
    End Set
  End Property
  '------------------------------------------------------------
  Public WriteOnly Property BDClasse() As Short
    Set(ByVal Value As Short)
      mTipoBanco = Value
    End Set
  End Property
  '------------------------------------------------------------
  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal Value As Short)
      mOrdemSet = Value
    End Set
  End Property
  '------------------------------------------------------------
  Public ReadOnly Property FichasHeader() As Collection
    Get
      'Retorna o valor da variável privada para a propriedade.
      FichasHeader = mFichasHeader
    End Get
  End Property
  ' ------------- Propriedades associadas ao recordset ------------

  '-----------------------------------------------------------
  Default Public ReadOnly Property Itens(ByVal pIndice As Short) As o77FichaHeader
    Get
      'Retorna o item pela sua ordem de colocação .
      Itens = mFichasHeader.Item(pIndice)
    End Get
  End Property
  '-----------------------------------------------------------
  Public ReadOnly Property Contador() As Short
    Get
      'Retorna a quantidade de itens existentes no set
      Contador = mFichasHeader.Count
    End Get
  End Property
  ' --------------------------------------------------------------------

  '-----------------------------------------------------------
  Public Sub Carrega(ByVal pEdicao As String, ByVal pCodNivel As Short, _
                     ByVal pPeriodo As Short)
    '-----------------------------------------------------------
    Dim wFicha As o77FichaHeader
    Dim wSQL As String
    '-----------------------------------------------------------

    wSQL = ""

    'Abertura do banco de dados
    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "Carrega", , ctErr)
    End If

    'Defini o tipo de banco a ser usado: Oracle, SqlServer, etc...
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Carrega", , ctErr)
    End If

    'Inicializa o objeto recordset
    mDset = Nothing
    mDset = New Recordset

    'Zera a coleçao para uma novo carga
    If Not mFichasHeader Is Nothing Then
      mFichasHeader = Nothing
    End If
    ' The collection is replaced before the query runs, so after a failed load it is empty rather
    ' than holding the previous result. Contador and Itens need Carrega to have run at least once.
    mFichasHeader = New Collection

    'Rotina de tratamento de erro
    Err.Clear()

    ' The join in WHERE leaves out headers whose CodNivel has no row in AVD_NIVEL_HIERARQUICO.
    ' NomeNivel comes from that row's Denominacao.
    wSQL = "SELECT H.*, N.Denominacao"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_HEADER H, AVD_NIVEL_HIERARQUICO N"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "H.CodNivel=N.CodNivel"

    ' With an edition, the filter uses the whole key of edition, level and period. With an empty
    ' edition, pCodNivel and pPeriodo are ignored and every header is loaded in key order.
    If pEdicao <> "" Then
      ' $[...] marks text values and % marks numbers. CR_Traduz rewrites these markers before the
      ' SQL reaches the connection.
      wSQL = wSQL & " AND H.Edicao = $[" & pEdicao & "]"
      wSQL = wSQL & " AND H.CodNivel = %" & CStr(pCodNivel)
      wSQL = wSQL & " AND H.Periodo = %" & CStr(pPeriodo)
    Else
      wSQL = wSQL & " ORDER BY H.Edicao, H.CodNivel, H.Periodo"
    End If

    With CR77Lib.oSQL
      ' If translation fails, error 1019 carries the translator message and the generated SQL on
      ' separate lines.
      If .CR_Traduz(wSQL) Then
        mDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & _
                                           .CR_SQLGerado, ctErr)
      End If
    End With

    'Carrega os objetos, um por um.....
    Do While Not mDset.EOF
      'Coloca os dados na Coleçao
      wFicha = New o77FichaHeader
      wFicha.Edicao = "" & mDset.Fields("Edicao").Value
      ' Concatenating with 0 turns Null into "0", and the implicit conversion then yields a
      ' number. Null gives 0, and 12 gives "012" and then 12.
      wFicha.CodNivel = 0 & mDset.Fields("CodNivel").Value
      wFicha.NomeNivel = "" & mDset.Fields("Denominacao").Value
      wFicha.Periodo = 0 & mDset.Fields("Periodo").Value
      wFicha.Observacao = "" & mDset.Fields("Observacao").Value

      mFichasHeader.Add(wFicha)

      'Passa para o próximo registro
      mDset.MoveNext()
      ' Lets the application process pending messages once per row during long loads.
      VBLibrary.VB6Methods.DoEvents6()
    Loop
    mDset.Close()
    mDset = Nothing
  End Sub
  ' ----------------------------------------------------------------

  '------------------------------------------------------------
  Public Sub Inclui(ByVal pObjeto As o77FichaHeader)
    '-----------------------------------------------------------
    'Grava um registro no banco de dados
    '-----------------------------------------------------------
    Dim wSQL As String
    '-----------------------------------------------------------

    wSQL = ""

    'Abertura do banco de dados
    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "Inclui", , ctErr)
    End If

    'Defini o tipo de banco a ser usado: Oracle, SqlServer, etc...
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Inclui", , ctErr)
    End If

    'Verifica a chave primária
    If BuscaChave(pObjeto.Edicao, pObjeto.CodNivel, pObjeto.Periodo) Then
      mCodErro = 15 ' 15: Chave Já Cadastrada
      Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
    End If

    'Inclui o registro
    wSQL = "INSERT INTO AVD_FICHA_HEADER "
    wSQL = wSQL & "("
    wSQL = wSQL & "Edicao, "
    wSQL = wSQL & "CodNivel, "
    wSQL = wSQL & "Periodo, "
    wSQL = wSQL & "Observacao"
    wSQL = wSQL & ")"
    wSQL = wSQL & " VALUES "
    wSQL = wSQL & "("
    With pObjeto
      wSQL = wSQL & "$[" & .Edicao & "], "
      wSQL = wSQL & "%" & CStr(.CodNivel) & ", "
      wSQL = wSQL & "%" & CStr(.Periodo) & ", "
      wSQL = wSQL & "$[" & .Observacao & "]"
    End With
    wSQL = wSQL & ")"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & _
                                          .CR_SQLGerado, ctErr)
      End If
    End With

  End Sub

  '-----------------------------------------------------------
  Public Sub Edita(ByVal pObjeto As o77FichaHeader)
    '-----------------------------------------------------------
    'Grava um registro no banco de dados
    '-----------------------------------------------------------
    Dim wSQL As String
    '-----------------------------------------------------------

    wSQL = ""

    'Abertura do banco de dados
    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "Edita", , ctErr)
    End If

    'Defini o tipo de banco a ser usado: Oracle, SqlServer, etc...
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Edita", , ctErr)
    End If

    'Verifica a chave primária
    If Not BuscaChave(pObjeto.Edicao, pObjeto.CodNivel, pObjeto.Periodo) Then
      mCodErro = 45
      Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
    End If

    'Edita o registro
    With pObjeto
      wSQL = "UPDATE AVD_FICHA_HEADER SET "
      wSQL = wSQL & "Observacao =$[" & .Observacao & "]"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "Edicao = $[" & .Edicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = %" & CStr(.CodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = %" & CStr(.Periodo)
    End With

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & _
                                         .CR_SQLGerado, ctErr)
      End If
    End With

  End Sub
  '-----------------------------------------------------------
  Private Function BuscaChave(ByVal pEdicao As String, ByVal pCodNivel As Short, _
                              ByVal pPeriodo As Short) As Boolean
    '-----------------------------------------------------------
    Dim wSQL As String
    Dim wDset As Recordset

    wSQL = ""

    'Abertura do banco de dados
    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
    End If

    'Defini o tipo de banco a ser usado: Oracle, SqlServer, etc...
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
    End If

    ' The function returns True when at least one header has this edition, level and period.
    wSQL = "SELECT *"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "Edicao = $[" & pEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = %" & CStr(pCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = %" & CStr(pPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL) Then
        wDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & _
                                              .CR_SQLGerado, ctErr)
      End If
    End With

    If wDset.EOF Then
      BuscaChave = False
    Else
      BuscaChave = True
    End If

    'Fecha o set
    wDset.Close()
    wDset = Nothing
  End Function

  '-----------------------------------------------------------
  Public Sub Exclui(ByVal pObjeto As o77FichaHeader)
    '-----------------------------------------------------------
    'Exclui um registro no banco de dados
    'Exclui o registro conforme o conteudo informado no objeto
    '-----------------------------------------------------------
    Dim wSQL As String
    '-----------------------------------------------------------

    wSQL = ""

    'Abertura do banco de dados
    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "Exclui", , ctErr)
    End If

    'Defini o tipo de banco a ser usado: Oracle, SqlServer, etc...
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Exclui", , ctErr)
    End If



    'Exclui o registro
    With pObjeto
      ' Deletes the header, then its competencies, then their evaluation items, each in its own
      ' statement. Nothing checks first that the header exists. If a later statement raises, the
      ' earlier deletes are not undone here.
      wSQL = "DELETE FROM AVD_FICHA_HEADER"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "Edicao = $[" & .Edicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = %" & CStr(.CodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = %" & CStr(.Periodo)
    End With

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & _
                                          .CR_SQLGerado, ctErr)
      End If
    End With

    'Excluir as Competencias da Ficha
    With pObjeto
      wSQL = "DELETE FROM AVD_FICHA_COMPETENCIA"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "Edicao = $[" & .Edicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = %" & CStr(.CodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = %" & CStr(.Periodo)
    End With

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & _
                                          .CR_SQLGerado, ctErr)
      End If
    End With


    'Excluir os Itens de Avaliaçao das Competencias da Ficha
    With pObjeto
      wSQL = "DELETE FROM AVD_FICHA_COMP_ITEM"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "Edicao = $[" & .Edicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = %" & CStr(.CodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = %" & CStr(.Periodo)
    End With

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & _
                                          .CR_SQLGerado, ctErr)
      End If
    End With
  End Sub

  '-----------------------------------------------------------
  Private Sub Class_Initialize_VB6()
    '-----------------------------------------------------------
  End Sub

  '-----------------------------------------------------------
  Private Sub Class_Terminate_VB6()
    '-----------------------------------------------------------

    On Error Resume Next

    'Fecha o recordset
    mDset = Nothing

    'Libera o banco de dados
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

  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    ' disposing is not read; both paths only drop the references.
    Class_Terminate_VB6()
  End Sub
End Class
