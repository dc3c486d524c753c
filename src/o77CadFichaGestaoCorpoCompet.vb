' Reads, adds and removes rows of AVD_FICHA_GESTAO_CORPO_COMP for an edition and company, and
' reports whether any competence is still unlinked. Every data method first needs a connection
' from BDConexao and a database class from BDClasse, and raises 1002 or 1020 if either is missing.
' Queries are written with $[...] around text values and % before numbers. They are passed to
' CR77Lib.oSQL.CR_Traduz, and the CR_SQLGerado text it leaves is run on the stored connection.
' Carrega fills a Collection of o77FichaGestaoCorpoCompetencia objects, which
' FichasGestaoCorpoCompetencias and Contador expose until the next load.
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class o77CadFichaGestaoCorpoCompet
  Implements IDisposable

  '+--------------------------------------------------------------------------------+
  '¦ Nome.........: o77CadFichaGestaoCorpoCompet.vb                                ¦
  '¦ Objetivo....: Coleçao de objetos o77FichaGestaoCorpoCompetencia               ¦
  '+--------------------------------------------------------------------------------+
  '¦ Chama.......: o77FichaGestaoCorpoCompetencia                                   ¦
  '+--------------------------------------------------------------------------------+

  '------------------------------------------------------------
  'Definiçao de constante para rotina de erro
  '------------------------------------------------------------
  Const ctObj As String = "o77CadFichaGestaoCorpoCompetencia:"
  ''' <summary>
  ''' ctObj plus the method name becomes the error Source, while ctErr goes in Err.Raise's fourth
  ''' position, the HelpFile argument.
  ''' </summary>
  Const ctErr As String = "HUMANUS"
  '------------------------------------------------------------
  'Propriedades da Classe
  '------------------------------------------------------------
  Private mCodErro As Integer
  Private mDescErro As String
  Private mTipoErro As Short
  '------------------------------------------------------------
  Private mCnx As Connection
  '------------------------------------------------------------
  Private mFichasGestaoCorpoCompetencias As Collection
  Private mOrdemSet As Short
  ''' <summary>
  ''' Stays -1 from the constructor until BDClasse is assigned; each data method treats -1 as not
  ''' configured and raises 1020.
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
      ' Only the caller's connection reference is kept; nothing in this class opens it, so it must
      ' already be open before any query runs.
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
  Public ReadOnly Property FichasGestaoCorpoCompetencias() As Collection
    Get
      'Retorna o valor da variável privada para a propriedade.
      FichasGestaoCorpoCompetencias = mFichasGestaoCorpoCompetencias
    End Get
  End Property
  ' ------------- Propriedades associadas ao recordset ------------

  '-----------------------------------------------------------
  Public ReadOnly Property Contador() As Short
    Get
      'Retorna a quantidade de itens existentes no set
      If mFichasGestaoCorpoCompetencias Is Nothing Then
        ' Nothing means no load has run yet, or the last load found no rows, so 0 is reported
        ' instead of failing on Count.
        Contador = 0
      Else
        Contador = mFichasGestaoCorpoCompetencias.Count
      End If
    End Get
  End Property
  ' --------------------------------------------------------------------

  '-----------------------------------------------------------
  Public Sub Carrega(ByVal pEdicao As String, _
                     ByVal pCodEmpresa As String, _
                     ByVal pCodCompetencia As Short)
    '-----------------------------------------------------------
    Dim wDset As Recordset
    Dim wFicha As o77FichaGestaoCorpoCompetencia
    Dim wSQL As String
    '-----------------------------------------------------------

    wSQL = ""

    'Abertura do banco de dados
    If mCnx Is Nothing Then
      ' Raised before any SQL is built, so no query is attempted without a connection.
      Err.Raise(1002, ctObj & "Carrega", , ctErr)
    End If

    'Defini o tipo de banco a ser usado: Oracle, SqlServer, etc...
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Carrega", , ctErr)
    End If

    'Zera a coleçao para uma novo carga
    mFichasGestaoCorpoCompetencias = Nothing

    ' The collection was cleared just above and is only recreated when rows come back, so an empty
    ' result leaves FichasGestaoCorpoCompetencias as Nothing; test Contador rather than the
    ' collection.
    wSQL = "SELECT AVD_FICHA_GESTAO_CORPO_COMP.*, AVD_COMPETENCIA.Denominacao"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "("
    ' The inner join drops ficha rows whose competence code has no AVD_COMPETENCIA row, and it
    ' supplies Denominacao for DenCompetencia.
    wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_COMP INNER JOIN AVD_COMPETENCIA ON AVD_FICHA_GESTAO_CORPO_COMP.CodCompetencia = AVD_COMPETENCIA.CodCompetencia"
    wSQL = wSQL & ") "
    wSQL = wSQL & " WHERE "
    ' The company filter is always applied; CodEmpresa and Edicao are left unqualified, which
    ' works as long as AVD_COMPETENCIA has no columns of those names.
    wSQL = wSQL & "CodEmpresa = $[" & pCodEmpresa & "]"
    ' A blank or space-only edition skips this filter, so Carrega("", company, 0) returns every
    ' edition and competence of that company.
    If Trim(pEdicao) <> "" Then
      wSQL = wSQL & " AND Edicao = $[" & pEdicao & "]"
    End If
    ' Zero or a negative code skips the competence filter; the column is qualified because both
    ' joined tables have CodCompetencia.
    If pCodCompetencia > 0 Then
      wSQL = wSQL & " AND AVD_FICHA_GESTAO_CORPO_COMP.CodCompetencia = %" & CStr(pCodCompetencia)
    End If
    ' Collection order follows this sort: by edition first, then by competence code.
    wSQL = wSQL & " ORDER BY AVD_FICHA_GESTAO_CORPO_COMP.Edicao ASC, AVD_FICHA_GESTAO_CORPO_COMP.CodCompetencia ASC"

    With CR77Lib.oSQL
      ' CR_Traduz rewrites the placeholder text and leaves the result in CR_SQLGerado; when it
      ' returns False, error 1019 carries CR_MsgErro and that text.
      If .CR_Traduz(wSQL) Then
        wDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & _
                                           .CR_SQLGerado, ctErr)
      End If
    End With

    'Verifica se o set foi criado com sucesso
    If Not wDset.EOF Then

      'Monta as estruturas de armazenamento do objeto
      mFichasGestaoCorpoCompetencias = New Collection

      'Carrega os objetos, um por um.....
      Do While Not wDset.EOF
        'Coloca os dados na Coleçao
        wFicha = New o77FichaGestaoCorpoCompetencia
        ' Concatenating with "" turns a Null field into an empty string instead of failing on
        ' DBNull.
        wFicha.Edicao = "" & wDset.Fields("Edicao").Value
        wFicha.CodEmpresa = "" & wDset.Fields("CodEmpresa").Value
        ' 0 & value builds a string: a Null field gives "0" and 7 gives "07", which Option Strict
        ' Off converts to 0 and 7 for a numeric property.
        wFicha.NroFilial = 0 & wDset.Fields("NroFilial").Value
        wFicha.P_EmpLotac = "" & wDset.Fields("P_EmpLotac").Value
        wFicha.CodLotacao = "" & wDset.Fields("CodLotacao").Value
        wFicha.CodCompetencia = 0 & wDset.Fields("CodCompetencia").Value
        wFicha.DenCompetencia = "" & wDset.Fields("Denominacao").Value

        mFichasGestaoCorpoCompetencias.Add(wFicha)

        'Passa para o próximo registro
        wDset.MoveNext()
      Loop
    End If

    'Fecha o objeto Set
    wDset.Close()
    ' Also reached when no rows were found, so the recordset is closed on both paths.
    wDset = Nothing
  End Sub
  ' ----------------------------------------------------------------

  '-----------------------------------------------------------
  Public Sub Exclui(ByVal pObjeto As o77FichaGestaoCorpoCompetencia)
    '-----------------------------------------------------------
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
      ' Keyed only by edition and company, this removes every competence row of that ficha, not
      ' just the one in pObjeto.CodCompetencia.
      wSQL = "DELETE FROM AVD_FICHA_GESTAO_CORPO_COMP"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "Edicao = $[" & .Edicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodEmpresa = $[" & .CodEmpresa & "]"

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL) Then
          mCnx.Execute(.CR_SQLGerado)
        Else
          Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & _
                                           .CR_SQLGerado, ctErr)
        End If
      End With
    End With
  End Sub

  '-----------------------------------------------------------
  Public Function ExisteCompetenciaNaoVinculada(ByVal pObjeto As o77FichaGestaoCorpoCompetencia) As Boolean
    '-----------------------------------------------------------
    Dim wSQL As String
    Dim wDset As Recordset
    '-----------------------------------------------------------

    wSQL = ""

    'Abertura do banco de dados
    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "ExisteCompetenciaNaoVinculada", , ctErr)
    End If

    'Defini o tipo de banco a ser usado: Oracle, SqlServer, etc...
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "ExisteCompetenciaNaoVinculada", , ctErr)
    End If

    wSQL = "SELECT CodCompetencia"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_COMPETENCIA"
    wSQL = wSQL & " WHERE "
    ' Lists competences whose code is absent from this edition and company's ficha rows; for
    ' example, competences 1, 2 and 3 with ficha rows 1 and 3 leave 2, so the result is True.
    wSQL = wSQL & "AVD_COMPETENCIA.CodCompetencia NOT IN "
    wSQL = wSQL & "("
    wSQL = wSQL & "SELECT AVD_FICHA_GESTAO_CORPO_COMP.CodCompetencia"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_COMP"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_COMP.Edicao = $[" & pObjeto.Edicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_COMP.CodEmpresa = $[" & pObjeto.CodEmpresa & "]"
    wSQL = wSQL & ")"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL) Then
        wDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "ExisteCompetenciaNaoVinculada", .CR_MsgErro & vbNewLine & _
                                              .CR_SQLGerado, ctErr)
      End If
    End With

    ' A single remaining row is enough; when the ficha has no rows at all, the result is True
    ' whenever AVD_COMPETENCIA has any row.
    If Not wDset.EOF Then
      ExisteCompetenciaNaoVinculada = True
    Else
      ExisteCompetenciaNaoVinculada = False
    End If

    'Fecha o set
    wDset.Close()
    ' Closing here releases the recordset whatever the answer was.
    wDset = Nothing
  End Function

  '-----------------------------------------------------------
  Public Sub Inclui(ByVal pObjeto As o77FichaGestaoCorpoCompetencia)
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

    'Inclui o registro
    With pObjeto
      ' DenCompetencia is not written, because Carrega reads it back through the join with
      ' AVD_COMPETENCIA.
      wSQL = "INSERT INTO AVD_FICHA_GESTAO_CORPO_COMP "
      wSQL = wSQL & "("
      wSQL = wSQL & "Edicao, "
      wSQL = wSQL & "CodEmpresa, "
      wSQL = wSQL & "NroFilial, "
      wSQL = wSQL & "P_EmpLotac, "
      wSQL = wSQL & "CodLotacao, "
      wSQL = wSQL & "CodCompetencia"
      wSQL = wSQL & ")"
      wSQL = wSQL & " VALUES "
      wSQL = wSQL & "("
      wSQL = wSQL & "$[" & .Edicao & "], "
      wSQL = wSQL & "$[" & .CodEmpresa & "], "
      ' Numeric fields go unquoted after %, and text fields go inside $[...].
      wSQL = wSQL & "%" & CStr(.NroFilial) & ","
      wSQL = wSQL & "$[" & .P_EmpLotac & "], "
      wSQL = wSQL & "$[" & .CodLotacao & "], "
      wSQL = wSQL & "%" & CStr(.CodCompetencia)
      wSQL = wSQL & ")"

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL) Then
          mCnx.Execute(.CR_SQLGerado)
        Else
          Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & _
                                            .CR_SQLGerado, ctErr)
        End If
      End With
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

    'Libera o banco de dados
    mCnx = Nothing
  End Sub

  Public Sub New()
    MyBase.New()
    mDescErro = ""
    mCnx = Nothing
    mTipoBanco = -1
    ' Class_Initialize_VB6 has no body, so this call adds nothing to construction.
    Class_Initialize_VB6()
  End Sub

  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    ' Dispose(True) only drops the connection reference through Class_Terminate_VB6; the disposing
    ' flag is not read and the connection is not closed here.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
End Class
