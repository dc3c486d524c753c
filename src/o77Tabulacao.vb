' Keeps a person's evaluation form for one edition, level and period in the database. It generates
' the item rows and header from the configured competences and items, reconciles them when that
' configuration changes, loads them into competence and item objects, stores grades, texts and
' header flags, and derives averages and tendencies. Callers set BDConexao, BDClasse and the
' write-only key properties CodPessoa, Edicao, CodNivel and Periodo first, because most queries
' read those fields directly. Statements carry value markers and go through
' CR77Lib.oSQL.CR_Traduz: on success CR_SQLGerado runs on mCnx, otherwise error 1019 is raised.
' GeraTodasFichas rewrites CodPessoa for each person it loops over.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports ADODB

Friend Class o77Tabulacao

  '=====================================================
  'PROPS
  '-----------------------------------------------------
  Private mCodErro As Integer
  Private mDescErro As String = ""
  Private mTipoErro As Short '0=Erro; 1= Alerta

  '=====================================================
  'MODULE CONSTANTS
  '-----------------------------------------------------
  Private Const ctObj As String = "o77Tabulacao:"
  ''' <summary>
  ''' Passed as the fourth argument of each Err.Raise in the class. ctObj plus a method name forms
  ''' the error source, for example "o77Tabulacao:Carrega".
  ''' </summary>
  Private Const ctErr As String = "HUMANUS"

  '=====================================================
  'MODULE VARIABLES
  '-----------------------------------------------------
  Private mInicial As Boolean
  ''' <summary>
  ''' Connection used by every statement, assigned through BDConexao. Carrega, CarregaItens,
  ''' CarregaFichaComplementar, EditaTabulacao and EditaTabulacaoComplementar raise error 1002 when
  ''' it is Nothing. The other methods do not check it before their first Execute.
  ''' </summary>
  Private mCnx As Connection
  ''' <summary>
  ''' Header objects built by RetornaColecao. Each call replaces this with a new collection, so a
  ''' collection returned by an earlier call is not refilled.
  ''' </summary>
  Private mFichaPessoaHeaders As Collection
  ''' <summary>
  ''' Competence objects built by Carrega, each holding its items in ItensAvaliacao. It stays
  ''' Nothing until Carrega runs, which is why Contador depends on Carrega having been called.
  ''' </summary>
  Private mCompetencias As Collection
  Private mOrdemSet As Short
  ''' <summary>
  ''' Database kind set through BDClasse. The value -1 makes the guarded methods raise error 1020,
  ''' and LimpaFichaNaoTabulada chooses its DELETE form from 0 to 3. As a Short it starts at 0, so
  ''' the -1 guard only fires when a caller sets -1 explicitly.
  ''' </summary>
  Private mTipoBanco As Short
  Private mCodEmpresa As String = ""
  ''' <summary>
  ''' mCodPessoa, mEdicao, mCodNivel and mPeriodo together identify one form. Rows of
  ''' AVD_FICHA_PESSOA, AVD_FICHA_PESSOA_HEADER and AVD_FICHA_PESSOA_COMPLEMENTO are matched on
  ''' these four columns. mCodPessoa is 0 in a new instance, and GeraTodasFichas overwrites it for
  ''' each person and leaves it at 0.
  ''' </summary>
  Private mCodPessoa As Integer
  Private mEdicao As String = ""
  Private mCodNivel As Short
  Private mPeriodo As Short
  Private mCodAvaliador As Integer
  ''' <summary>
  ''' mDataIni and mDataFim are dates held as text. DataIni fills the header date when
  ''' GeraFichaTabulacao runs with Inicial set. GeraTodasFichas uses both as a range, and
  ''' RetornaColecao requires DataAvaliacao to equal mDataIni exactly.
  ''' </summary>
  Private mDataIni As String = ""
  Private mDataFim As String = ""
  ''' <summary>
  ''' Bounds of the window in which fDiasAfastados counts absence days. They are read only for
  ''' CustomID CST0013 in periods 1 and 2.
  ''' </summary>
  Private mDataIniAfast As String = ""
  Private mDataFimAfast As String = ""

  '=====================================================
  'METHODS
  '-----------------------------------------------------
  Public Sub AtualizaFicha()
    '---------------------------------------------------------------------------------
    Dim wSQL As String
    ' Brings the current person's item rows in line with the configured competences. For each
    ' competence of the edition, level and period, a person with no rows for it gets every
    ' configured item through fInsereItens. A person who already has rows goes through
    ' fConfereItens, which adds missing items and drops items no longer configured. After the
    ' loop, rows of competences that left the configuration are deleted. Grades of items that
    ' remain are not touched.
    Dim rs As Recordset
    Dim rs1 As Recordset

    '--------------------------------------------------------------------------
    wSQL = "SELECT CodCompetencia"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_COMPETENCIA"
    wSQL = wSQL & " WHERE "
    ' Values use the markers passed to CR_Traduz throughout the class: text inside $[...] and
    ' codes after %. Elsewhere, dates follow @ and decimal notes follow #.
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " ORDER BY CodCompetencia"

    With CR77Lib.oSQL
      ' When CR_Traduz returns False nothing is executed, and error 1019 carries CR_MsgErro and
      ' CR_SQLGerado joined by a newline. Nearly every statement in the class is guarded the same
      ' way.
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "AtualizaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    'Persiste itens de ficha
    Do Until rs.EOF
      wSQL = "SELECT CodPessoa"
      wSQL = wSQL & " FROM "
      wSQL = wSQL & "AVD_FICHA_PESSOA"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodCompetencia = " & "%" & rs.Fields("CodCompetencia").Value

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL, False) Then
          rs1 = mCnx.Execute(.CR_SQLGerado, , 0)
        Else
          Call VB.Err.Raise(1019, ctObj & "AtualizaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      ' An empty result means the person has no row at all for this competence, so the whole item
      ' list is inserted. Otherwise the existing rows are reconciled item by item.
      If rs1.EOF Then 'Insere linha na ficha
        If fInsereItens(rs.Fields("CodCompetencia").Value) Then

        Else
          ' A False return from either helper ends the sync here, skipping the remaining
          ' competences and the final delete.
          Exit Sub
        End If
      Else
        If fConfereItens(rs.Fields("CodCompetencia").Value) Then
        Else
          Exit Sub
        End If
      End If

      rs.MoveNext()
      ' DoEvents6 lets pending interface messages run between iterations; the long loops in the
      ' class call it the same way.
      VB6Methods.DoEvents6()
    Loop

    'Deletar itens que nao existem mais, mas que existem na ficha
    wSQL = " DELETE FROM AVD_FICHA_PESSOA "
    ' A competence missing from AVD_FICHA_COMPETENCIA loses all of this person's rows for the
    ' edition, level and period, including any grades already given.
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodCompetencia NOT IN "
    wSQL = wSQL & "("
    wSQL = wSQL & "SELECT CodCompetencia"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_COMPETENCIA"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & ")"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call VB.Err.Raise(1019, ctObj & "AtualizaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    rs = Nothing
    rs1 = Nothing
  End Sub

  ''' <summary>
  ''' Stores the database kind read by the guards and by LimpaFichaNaoTabulada; see mTipoBanco.
  ''' </summary>
  WriteOnly Property BDClasse() As Short
    Set(ByVal Value As Short)
      mTipoBanco = Value
    End Set
  End Property

  ''' <summary>
  ''' The setter keeps the caller's Connection in mCnx. No method here opens or closes it, so the
  ''' caller must supply an open connection and manage its lifetime.
  ''' </summary>
  Property BDConexao() As Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal Value As Connection)
      mCnx = New Connection
      mCnx = Value
    End Set
  End Property

  ''' <summary>
  ''' Returns the evaluator recorded on the form header by joining its CodAvaliador to
  ''' AVD_AVALIADOR, reading only the first row. Nothing comes back when there is no header, or when
  ''' the header's evaluator code matches no AVD_AVALIADOR row, because the inner join then returns
  ''' nothing.
  ''' </summary>
  Public Function BuscaAvaliador() As o77Avaliador
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String
    Dim wAux As o77Avaliador

    '-------------------------------------------------------------------
    ' Busca o avaliador do Nível, Período e Funcionário selecionado
    '-------------------------------------------------------------------
    wSQL = "SELECT AVD_AVALIADOR.CodAvaliador, AVD_AVALIADOR.CodPessoa, AVD_AVALIADOR.NomeAvaliador"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER, AVD_AVALIADOR"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodAvaliador = AVD_AVALIADOR.CodAvaliador"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "BuscaAvaliador", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    wAux = Nothing
    '-------------------------------------------------------------------
    ' Se a tabela do avaliador não estiver vazia, então aloca um objeto
    ' o77Avaliador com os dados do avaliador. Caso contrário retorna Nothing
    '-------------------------------------------------------------------
    If Not rs.EOF Then
      wAux = New o77Avaliador
      wAux.CodAvaliador = rs.Fields("CodAvaliador").Value
      wAux.CodPessoa = rs.Fields("CodPessoa").Value
      wAux.NomeAvaliador = rs.Fields("NomeAvaliador").Value
    End If

    BuscaAvaliador = wAux
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Function

  ''' <summary>
  ''' Returns the header's DataAvaliacao. When the form has no header row the result stays Null6. A
  ''' header whose date column is NULL returns the database null exactly as read.
  ''' </summary>
  Public Function BuscaDataAvaliacao() As Object
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    '-------------------------------------------------------------------
    ' Inicializando o valor que será retornado pela função
    '-------------------------------------------------------------------
    wSQL = "SELECT DataAvaliacao"
    BuscaDataAvaliacao = VB6VariantMethods.Null6

    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "BuscaDataAvaliacao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If Not rs.EOF Then
      BuscaDataAvaliacao = rs.Fields("DataAvaliacao").Value
    End If
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Function

  ''' <summary>
  ''' Tells whether the form may still be edited: a stored EditaFicha of 0 gives False, and any
  ''' other value gives True.
  ''' </summary>
  Public Function BuscaEditaFicha() As Boolean
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    wSQL = "SELECT EditaFicha"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "BuscaEditaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If Not rs.EOF Then
      If rs.Fields("EditaFicha").Value = 0 Then

        BuscaEditaFicha = False
      Else
        BuscaEditaFicha = True
      End If
    Else
      ' A form without a header counts as editable, so a form whose header was never written stays
      ' open.
      BuscaEditaFicha = True
    End If
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Function

  ''' <summary>
  ''' Returns the finish flag for one evaluation kind: 0 reads FimAvalFinal, 1 FimAvalGestor and 2
  ''' FimAvalAuto. This is the same mapping EditaFimFicha uses when writing the flag.
  ''' </summary>
  Public Function BuscaFimFicha(ByVal pTipoAvaliacao As Short) As Short
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    '------------------------------------------------------------------------------------

    wSQL = "SELECT "

    Select Case pTipoAvaliacao
      Case 0
        wSQL = wSQL & "FimAvalFinal"
      Case 1
        wSQL = wSQL & "FimAvalGestor"
      Case 2
        wSQL = wSQL & "FimAvalAuto"
    End Select
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "BuscaFimFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If Not rs.EOF Then
      ' Prefixing "0" turns a NULL column into "0" and a stored 1 into "01". Both convert to the
      ' Short result, so a missing flag reads as 0.
      BuscaFimFicha = 0 & rs.Fields(0).Value
    Else
      BuscaFimFicha = 0
    End If
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------

    rs = Nothing
  End Function

  ''' <summary>
  ''' Reads NotaMediaTecnica from the header. A missing header or a NULL column gives 0 through the
  ''' same "0" &amp; value conversion used in BuscaFimFicha.
  ''' </summary>
  Public Function BuscaMediaTecnica() As Double
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    '------------------------------------------------------------------------------------

    wSQL = "SELECT NotaMediaTecnica"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "BuscaMediaTecnica", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If Not rs.EOF Then
      BuscaMediaTecnica = 0 & rs.Fields(0).Value
    Else
      BuscaMediaTecnica = 0
    End If
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------

    rs = Nothing
  End Function

  ''' <summary>
  ''' Finds the tendency band that contains pNota and returns its Denominacao. It returns an empty
  ''' string when pNota is not positive or no band matches. With pTipoAvalicao at its default 0, it
  ''' also stores the band's code in the header through EditaTendencia, so this lookup writes to the
  ''' database.
  ''' </summary>
  Public Function BuscaTendencia(ByVal pNota As Double, Optional ByVal pTipoAvalicao As Short = 0) As String
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    '---------------------------------------------------------------------------------

    wSQL = ""
    BuscaTendencia = ""

    ' Zero and negative notes skip the lookup, including the negative values the loaders use for
    ' ungraded items.
    If pNota > 0 Then
      wSQL = "SELECT CodTendencia, Denominacao"
      wSQL = wSQL & " FROM "
      wSQL = wSQL & "AVD_TENDENCIA"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "("
      ' A band covers notes above NotaMinima up to and including NotaMaxima. With bands 0 to 2.5
      ' and 2.5 to 5, a note of 2.5 falls in the first and 2.51 in the second. If bands overlap,
      ' only the first row returned is used.
      wSQL = wSQL & "NotaMinima < " & "#" & CStr(pNota)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "NotaMaxima >= " & "#" & CStr(pNota)
      wSQL = wSQL & ")"

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL, False) Then
          rs = mCnx.Execute(.CR_SQLGerado, , 0)
        Else
          Call VB.Err.Raise(1019, ctObj & "BuscaTendencia", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      If Not rs.EOF Then
        BuscaTendencia = rs.Fields("Denominacao").Value
        ' The header tendency is updated only for the final evaluation kind; kinds 1 and 2 just
        ' return the name.
        If pTipoAvalicao = 0 Then EditaTendencia(rs.Fields("CodTendencia").Value)
      End If
    End If
  End Function

  ''' <summary>
  ''' Averages one grade column over the form's items, or over one competence when pCodCompetencia
  ''' is positive. A first query counts the items and a second sums Nota, NotaGestor or NotaAuto for
  ''' pTipoAvalicao 0, 1 or 2. The sum is then divided by the count. SUM skips NULL grades while
  ''' COUNT still counts their rows, so four items graded 3, 4, 5 and NULL give 12 / 4 = 3.00.
  ''' </summary>
  Public Function CalculaNota(ByVal pCodCompetencia As Short, Optional ByVal pTipoAvalicao As Short = 0) As Double
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    Dim wCount As Short

    wSQL = "SELECT COUNT(CodItem) AS N"
    CalculaNota = 0

    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    ' Both queries add the same competence filter, so the count and the sum cover the same rows.
    If pCodCompetencia > 0 Then
      wSQL = wSQL & " AND " & "CodCompetencia = %" & pCodCompetencia
    End If

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "CalculaNota", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If Not rs.EOF Then
      wCount = rs.Fields("n").Value
    End If

    Select Case pTipoAvalicao
      Case 0
        wSQL = "SELECT SUM(Nota) AS N"
      Case 1
        wSQL = "SELECT SUM(NotaGestor) AS N"
      Case 2
        wSQL = "SELECT SUM(NotaAuto) AS N"
    End Select
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    If pCodCompetencia > 0 Then
      wSQL = wSQL & " AND " & "CodCompetencia=%" & pCodCompetencia
    End If

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "CalculaNota", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    ' With no items the divisor becomes 1, which avoids a division by zero.
    If wCount = 0 Then wCount = 1
    If Not rs.EOF Then
      ' The quotient is formatted with two decimals and converted back to Double, so 10 / 3 comes
      ' back as 3.33.
      CalculaNota = VB6Methods.Format6(If(IsDBNull(rs.Fields("n").Value) = True, -1, rs.Fields("n").Value) / wCount, "#,##0.00", 0, 0)
    End If
  End Function

  ''' <summary>
  ''' Loads the whole form into mCompetencias. One joined query returns every item row together with
  ''' its competence and item texts, ordered by competence and then item. Consecutive rows sharing a
  ''' CodCompetencia are grouped under one o77FichaCompetencia. The grouping depends on that ORDER
  ''' BY: unsorted rows would split one competence into several objects.
  ''' </summary>
  Public Sub Carrega()
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String
    Dim vComp As o77FichaCompetencia
    Dim vItens As Collection
    Dim vItemCompetencia As o77FichaItemCompetencia
    Dim wCodCompetencia As Short
    Dim wFlagNova As Boolean

    '----------------------------------------------------------------------------------
    ' Montagem Padrão dos Avisos e Delete --------
    If mCnx Is Nothing Then VB.Err.Raise(1002, ctObj & "Carrega", Nothing, ctErr)
    ' The guards require mCnx, a database kind other than -1 and a person code of at least 1. The
    ' default 0 for mCodPessoa fails the last guard.
    If mTipoBanco = -1 Then VB.Err.Raise(1020, ctObj & "Carrega", Nothing, ctErr)
    If mCodPessoa < 1 Then VB.Err.Raise(1034, ctObj & "Carrega", Nothing, ctErr)

    rs = Nothing
    rs = New Recordset
    ' A new collection is created on every call, so a reload never appends to the previous load.
    If Not mCompetencias Is Nothing Then mCompetencias = Nothing
    mCompetencias = New Collection

    VB.Err.Clear()

    wSQL = ""
    wCodCompetencia = 0
    wFlagNova = True

    wSQL = "SELECT F.*, C.*, I.Descricao01 AS IDescr01, I.Descricao02 AS IDescr02, I.Descricao03 AS IDescr03, "
    wSQL = wSQL & "I.Descricao04 AS IDescr04, I.Descricao05 AS IDescr05, I.Descricao06 AS IDescr06"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA F,AVD_COMPETENCIA C, AVD_COMPETENCIA_ITEM I"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "F.CodCompetencia = C.CodCompetencia"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodCompetencia = I.CodCompetencia"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodItem = I.CodItem"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " ORDER BY "
    wSQL = wSQL & "F.CodCompetencia, F.CodItem "

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    vItens = New Collection
    Do Until rs.EOF
      ' A change of CodCompetencia closes the competence being built and starts a new one.
      ' wCodCompetencia starts at 0, so the first row starts the first competence.
      If rs.Fields("CodCompetencia").Value <> wCodCompetencia Then 'Criando um novo objeto com as caracteristicas

        ' wFlagNova skips the store on the first competence, because vComp holds nothing yet.
        ' After that, the previous competence receives its item collection and is added before a
        ' fresh collection is started.
        If wFlagNova Then 'Primeira Competencia: nao ha competencia anterior a guardar

          wFlagNova = False
        Else
          vComp.ItensAvaliacao = vItens
          mCompetencias.Add(vComp)
          'Nova colecao de itens para a proxima competencia
          vItens = New Collection
        End If


        vComp = New o77FichaCompetencia
        vComp.CodCompetencia = rs.Fields("CodCompetencia").Value
        vComp.Denominacao = rs.Fields("Denominacao").Value
        vComp.Descricao01 = "" & rs.Fields("Descricao01").Value
        vComp.Descricao02 = "" & rs.Fields("Descricao02").Value
        vComp.Descricao03 = "" & rs.Fields("Descricao03").Value
        vComp.Descricao04 = "" & rs.Fields("Descricao04").Value
        vComp.Descricao05 = "" & rs.Fields("Descricao05").Value
        vComp.Descricao06 = "" & rs.Fields("Descricao06").Value
        vComp.CodTipo = rs.Fields("CodTipo").Value
        wCodCompetencia = rs.Fields("CodCompetencia").Value

      End If

      vItemCompetencia = New o77FichaItemCompetencia
      vItemCompetencia.CodItem = rs.Fields("CodItem").Value
      vItemCompetencia.Descricao01 = "" & rs.Fields("IDescr01").Value
      vItemCompetencia.Descricao02 = "" & rs.Fields("IDescr02").Value
      vItemCompetencia.Descricao03 = "" & rs.Fields("IDescr03").Value
      vItemCompetencia.Descricao04 = "" & rs.Fields("IDescr04").Value
      vItemCompetencia.Descricao05 = "" & rs.Fields("IDescr05").Value
      vItemCompetencia.Descricao06 = "" & rs.Fields("IDescr06").Value

      ' For CustomID CST0013 and CST0015 only Nota is read, and NULL becomes 0; NotaAuto and
      ' NotaGestor are not assigned in that case. For any other CustomID all three grades map NULL
      ' to -1, so an ungraded item is distinguishable from a grade of 0.
      Select Case CR77LibLogin.HSIS.CustomID
        Case "CST0013", "CST0015"
          vItemCompetencia.Nota = 0 & rs.Fields("Nota").Value
        Case Else
          vItemCompetencia.Nota = If(IsDBNull(rs.Fields("Nota").Value) = True, -1, rs.Fields("Nota").Value)
          vItemCompetencia.NotaAuto = If(IsDBNull(rs.Fields("NotaAuto").Value) = True, -1, rs.Fields("NotaAuto").Value)
          vItemCompetencia.NotaGestor = If(IsDBNull(rs.Fields("NotaGestor").Value) = True, -1, rs.Fields("NotaGestor").Value)
      End Select

      vItens.Add(vItemCompetencia)

      rs.MoveNext()
      VB6Methods.DoEvents6()
    Loop

    'Ultima Competencia (Ultimo Objeto)
    If wFlagNova = False Then
      ' The loop stores a competence only when the next one begins, so the last one is added here.
      ' If wFlagNova is still True no rows were read, and the collection stays empty.
      vComp.ItensAvaliacao = vItens
      mCompetencias.Add(vComp)
    End If

    rs = Nothing
  End Sub

  ''' <summary>
  ''' Rebuilds the complementary text for one competence, item, evaluation kind and complement kind.
  ''' It joins the TextoSequencia pieces in NumeroSequencia order, undoing the 250-character split
  ''' made by EditaTabulacaoComplementar. The ByRef parameters are only read. When no piece exists
  ''' the function returns Nothing rather than an empty string.
  ''' </summary>
  Public Function CarregaFichaComplementar(ByVal pCodCompetencia As Short, _
                                     ByRef pCodItem As Short, _
                                     ByRef pTipoAvaliacao As Short, _
                                     ByRef pTipoComplemento As Short) As String
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String
    Dim wAreaAtuacao As String

    '----------------------------------------------------------------------------------
    ' Montagem Padrão dos Avisos e Delete --------
    If mCnx Is Nothing Then VB.Err.Raise(1002, ctObj & "CarregaFichaComplementar", Nothing, ctErr)
    If mTipoBanco = -1 Then VB.Err.Raise(1020, ctObj & "CarregaFichaComplementar", Nothing, ctErr)
    If mCodPessoa < 1 Then VB.Err.Raise(1034, ctObj & "CarregaFichaComplementar", Nothing, ctErr)

    wAreaAtuacao = ""
    wSQL = ""
    rs = Nothing

    'Busca o texto complementar da competencia e item informados
    wSQL = "SELECT TextoSequencia"
    wSQL = wSQL & " FROM AVD_FICHA_PESSOA_COMPLEMENTO"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodCompetencia = " & "%" & CStr(pCodCompetencia)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodItem = " & "%" & CStr(pCodItem)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "TipoAvaliacao = " & "%" & CStr(pTipoAvaliacao)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "TipoComplemento = " & "%" & CStr(pTipoComplemento)
    wSQL = wSQL & " ORDER BY NumeroSequencia ASC"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "CarregaFichaComplementar", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    '---------------------------------------------------------------------
    If rs.EOF = False Then 'Competencia ja tabulada
      ' Pieces are concatenated as stored, so a 600-character text saved as 250, 250 and 100
      ' characters comes back as the original 600.
      While Not rs.EOF
        wAreaAtuacao = wAreaAtuacao & rs.Fields("TextoSequencia").Value
        rs.MoveNext()
        VB6Methods.DoEvents6()
      End While
      CarregaFichaComplementar = wAreaAtuacao
    End If
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Function

  ''' <summary>
  ''' Returns the items of a single competence as new o77FichaItemCompetencia objects ordered by
  ''' CodItem, without touching mCompetencias. A competence with no rows yields an empty collection,
  ''' not Nothing. The guards and errors report the method name as Carrega.
  ''' </summary>
  Public Function CarregaItens(ByVal pCodCompetencia As Short) As Collection
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    Dim vItens As Collection
    Dim vItemCompetencia As o77FichaItemCompetencia

    '----------------------------------------------------------------------------------
    ' Montagem Padrão dos Avisos e Delete --------
    If mCnx Is Nothing Then VB.Err.Raise(1002, ctObj & "Carrega", Nothing, ctErr)
    If mTipoBanco = -1 Then VB.Err.Raise(1020, ctObj & "Carrega", Nothing, ctErr)
    If mCodPessoa < 1 Then VB.Err.Raise(1034, ctObj & "Carrega", Nothing, ctErr)

    rs = Nothing

    VB.Err.Clear()

    CarregaItens = Nothing

    wSQL = ""

    wSQL = "SELECT F.*, I.*"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA F, AVD_COMPETENCIA_ITEM I"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "F.CodCompetencia = I.CodCompetencia"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodItem = I.CodItem"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F" & ".Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodCompetencia = " & "%" & CStr(pCodCompetencia)
    wSQL = wSQL & " ORDER BY F.CodItem"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    ' Grades follow the same CustomID rules as in Carrega: NULL becomes 0 for CST0013 and CST0015,
    ' and -1 otherwise.
    vItens = New Collection
    Do Until rs.EOF
      vItemCompetencia = New o77FichaItemCompetencia
      vItemCompetencia.CodItem = rs.Fields("CodItem").Value
      vItemCompetencia.Descricao01 = "" & rs.Fields("Descricao01").Value
      vItemCompetencia.Descricao02 = "" & rs.Fields("Descricao02").Value
      vItemCompetencia.Descricao03 = "" & rs.Fields("Descricao03").Value
      vItemCompetencia.Descricao04 = "" & rs.Fields("Descricao04").Value
      vItemCompetencia.Descricao05 = "" & rs.Fields("Descricao05").Value
      vItemCompetencia.Descricao06 = "" & rs.Fields("Descricao06").Value

      Select Case CR77LibLogin.HSIS.CustomID
        Case "CST0013", "CST0015"
          vItemCompetencia.Nota = 0 & rs.Fields("Nota").Value
        Case Else
          vItemCompetencia.NotaAuto = If(IsDBNull(rs.Fields("NotaAuto").Value) = True, -1, rs.Fields("NotaAuto").Value)
          vItemCompetencia.NotaGestor = If(IsDBNull(rs.Fields("NotaGestor").Value) = True, -1, rs.Fields("NotaGestor").Value)
          vItemCompetencia.Nota = If(IsDBNull(rs.Fields("Nota").Value) = True, -1, rs.Fields("Nota").Value)
      End Select


      vItens.Add(vItemCompetencia)

      rs.MoveNext()
      VB6Methods.DoEvents6()
    Loop

    CarregaItens = vItens

    rs = Nothing
  End Function

  Property CodAvaliador() As Integer
    Get
      CodAvaliador = mCodAvaliador
    End Get
    Set(ByVal Value As Integer)
      mCodAvaliador = Value
    End Set
  End Property

  Property CodEmpresa() As String
    Get
      CodEmpresa = mCodEmpresa
    End Get
    Set(ByVal Value As String)
      mCodEmpresa = Value
    End Set
  End Property

  ''' <summary>
  ''' CodNivel, CodPessoa, Edicao and Periodo are the write-only parts of the form key. Set them
  ''' before calling the query methods, because the queries read the backing fields directly.
  ''' </summary>
  WriteOnly Property CodNivel() As Short
    Set(ByVal Value As Short)
      mCodNivel = Value
    End Set
  End Property

  ''' <summary>
  ''' GeraTodasFichas assigns this property while looping. A positive value set before that call
  ''' limits generation to one person, and the value is 0 once the call ends.
  ''' </summary>
  WriteOnly Property CodPessoa() As Integer
    Set(ByVal Value As Integer)
      mCodPessoa = Value
    End Set
  End Property

  ''' <summary>
  ''' Returns the collection built by the last Carrega call; it is Nothing before the first call.
  ''' </summary>
  ReadOnly Property Competencias() As Collection
    Get
      Competencias = mCompetencias
    End Get
  End Property

  ''' <summary>
  ''' Number of competences from the last Carrega call. Calling it before Carrega reads Count on a
  ''' Nothing collection and throws.
  ''' </summary>
  ReadOnly Property Contador() As Short
    Get
      Contador = mCompetencias.Count
    End Get
  End Property

  Property DataFim() As String
    Get
      DataFim = mDataFim
    End Get
    Set(ByVal Value As String)
      mDataFim = Value
    End Set
  End Property

  ''' <summary>
  ''' DataIniAfast and DataFimAfast give the window that GeraFichaTabulacao passes to
  ''' fDiasAfastados.
  ''' </summary>
  WriteOnly Property DataFimAfast() As String
    Set(ByVal Value As String)
      mDataFimAfast = Value
    End Set
  End Property

  Property DataIni() As String
    Get
      DataIni = mDataIni
    End Get
    Set(ByVal Value As String)
      mDataIni = Value
    End Set
  End Property

  WriteOnly Property DataIniAfast() As String
    Set(ByVal Value As String)
      mDataIniAfast = Value
    End Set
  End Property

  WriteOnly Property Edicao() As String
    Set(ByVal Value As String)
      mEdicao = Value
    End Set
  End Property

  ''' <summary>
  ''' Sets the header's evaluator using only an UPDATE, so nothing is stored when the form has no
  ''' header. The date, flag and tendency setters differ: they insert the header first when it is
  ''' missing.
  ''' </summary>
  Public Sub EditaAvaliador(ByVal pCodAvaliador As Integer)

    Dim wSQL As String

    '--------------------------------------------------------
    wSQL = "UPDATE AVD_FICHA_PESSOA_HEADER SET "
    wSQL = wSQL & "CodAvaliador = %" & CStr(pCodAvaliador)
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaAvaliador", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
  End Sub

  ''' <summary>
  ''' Writes DataAvaliacao with a read-then-write step. A missing header is inserted with only the
  ''' key and the date, and an existing header has only the date updated. pDataAvaliacao is
  ''' concatenated after the @ marker as text.
  ''' </summary>
  Public Sub EditaDataAvalicao(ByVal pDataAvaliacao As Object)
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    '---------------------------------------------------------------------------------

    wSQL = "SELECT *"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaDataAvalicao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    ' The inserted header fills only the key and this one column; the other header columns receive
    ' whatever the table defines for omitted columns.
    If rs.EOF Then 'Não existe registro para esta ficha
      wSQL = "INSERT INTO AVD_FICHA_PESSOA_HEADER "
      wSQL = wSQL & "("
      wSQL = wSQL & "CodPessoa"
      wSQL = wSQL & ",Edicao"
      wSQL = wSQL & ",CodNivel"
      wSQL = wSQL & ",Periodo"
      wSQL = wSQL & ",DataAvaliacao"
      wSQL = wSQL & ")"
      wSQL = wSQL & " VALUES "
      wSQL = wSQL & "("
      wSQL = wSQL & "%" & CStr(mCodPessoa)
      wSQL = wSQL & ",$[" & mEdicao & "]"
      wSQL = wSQL & ",%" & CStr(mCodNivel)
      wSQL = wSQL & ",%" & CStr(mPeriodo)
      wSQL = wSQL & ",@" & pDataAvaliacao
      wSQL = wSQL & ")"

    Else ' Já existe registro para esta ficha
      wSQL = "UPDATE AVD_FICHA_PESSOA_HEADER SET "
      wSQL = wSQL & "DataAvaliacao = @" & pDataAvaliacao
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    End If

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaDataAvalicao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------

    rs = Nothing
  End Sub

  ''' <summary>
  ''' Stores the EditaFicha flag with the same read-then-insert-or-update step. BuscaEditaFicha
  ''' reads 0 as locked and any other value as editable.
  ''' </summary>
  Public Sub EditaEditaFicha(ByVal pArg As Short)
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    '---------------------------------------------------------------------------------

    wSQL = "SELECT *"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaEditaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If rs.EOF Then 'Não existe registro para esta ficha
      wSQL = "INSERT INTO AVD_FICHA_PESSOA_HEADER "
      wSQL = wSQL & "("
      wSQL = wSQL & "CodPessoa, "
      wSQL = wSQL & "Edicao, "
      wSQL = wSQL & "CodNivel, "
      wSQL = wSQL & "Periodo, "
      wSQL = wSQL & "EditaFicha"
      wSQL = wSQL & ")"
      wSQL = wSQL & " VALUES "
      wSQL = wSQL & "("
      wSQL = wSQL & "%" & CStr(mCodPessoa) & ", "
      wSQL = wSQL & "$[" & mEdicao & "], "
      wSQL = wSQL & "%" & CStr(mCodNivel) & ", "
      wSQL = wSQL & "%" & CStr(mPeriodo) & ", "
      wSQL = wSQL & "%" & CStr(pArg)
      wSQL = wSQL & ")"

    Else ' Já existe registro para esta ficha
      wSQL = "UPDATE AVD_FICHA_PESSOA_HEADER SET "
      wSQL = wSQL & "EditaFicha = %" & CStr(pArg)
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    End If

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaEditaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Sub

  ''' <summary>
  ''' Stores one finish flag. pTipoAvaliacao selects FimAvalFinal, FimAvalGestor or FimAvalAuto for
  ''' 0, 1 or 2, matching BuscaFimFicha, and pValor is written there. A missing header is inserted
  ''' with only the key and this flag.
  ''' </summary>
  Public Sub EditaFimFicha(ByVal pTipoAvaliacao As Short, ByVal pValor As Short)
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String

    '---------------------------------------------------------------------------------

    wSQL = "SELECT *"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaFimFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If rs.EOF Then 'Não existe registro
      wSQL = "INSERT INTO AVD_FICHA_PESSOA_HEADER "
      wSQL = wSQL & "("
      wSQL = wSQL & "CodPessoa"
      wSQL = wSQL & ",Edicao"
      wSQL = wSQL & ",CodNivel"
      wSQL = wSQL & ",Periodo"
      ' The column chosen here must line up with the value appended last in VALUES; only 0, 1 and
      ' 2 select a column.
      Select Case pTipoAvaliacao
        Case 0
          wSQL = wSQL & ",FimAvalFinal"
        Case 1
          wSQL = wSQL & ",FimAvalGestor"
        Case 2
          wSQL = wSQL & ",FimAvalAuto"
      End Select
      wSQL = wSQL & ")"
      wSQL = wSQL & " VALUES "
      wSQL = wSQL & "("
      wSQL = wSQL & "%" & CStr(mCodPessoa)
      wSQL = wSQL & ",$[" & mEdicao & "]"
      wSQL = wSQL & ",%" & CStr(mCodNivel)
      wSQL = wSQL & ",%" & CStr(mPeriodo)
      wSQL = wSQL & ",%" & CStr(pValor)
      wSQL = wSQL & ")"

    Else ' Já existe registro
      wSQL = "UPDATE AVD_FICHA_PESSOA_HEADER SET "
      Select Case pTipoAvaliacao
        Case 0
          wSQL = wSQL & "FimAvalFinal"
        Case 1
          wSQL = wSQL & "FimAvalGestor"
        Case 2
          wSQL = wSQL & "FimAvalAuto"
      End Select
      wSQL = wSQL & " = %" & CStr(pValor)
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)

    End If

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaFimFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    rs = Nothing
  End Sub

  ''' <summary>
  ''' Writes one grade to an existing item row: Nota, NotaGestor or NotaAuto for pTipoAvaliacao 0, 1
  ''' or 2. Only an UPDATE is issued, so the row must already exist from GeraFichaTabulacao or
  ''' AtualizaFicha; otherwise no row changes. Unlike the loaders, this method does not check
  ''' mCodPessoa.
  ''' </summary>
  Public Sub EditaTabulacao(ByVal pCodCompetencia As Short, _
                           ByVal pCodItem As Short, _
                           ByVal pNota As Short, _
                           Optional ByRef pTipoAvaliacao As Short = 0)

    '---------------------------------------------------------------------------------
    Dim wSQL As String

    '---------------------------------------------------------------------------------
    ' Montagem Padrão dos Avisos e Deletes -------------
    If mCnx Is Nothing Then VB.Err.Raise(1002, ctObj & "EditaTabulacao", Nothing, ctErr)
    If mTipoBanco = -1 Then VB.Err.Raise(1020, ctObj & "EditaTabulacao", Nothing, ctErr)

    wSQL = ""

    wSQL = "UPDATE AVD_FICHA_PESSOA SET "
    '----------------------------------------------------------
    Select Case pTipoAvaliacao
      Case 0 '--Avaliacao Final
        wSQL = wSQL & "Nota = %" & CStr(pNota)
      Case 1 '--Avaliacao Gestor
        wSQL = wSQL & "NotaGestor = %" & CStr(pNota)
      Case 2 '--Auto-Avaliacao
        wSQL = wSQL & "NotaAuto = %" & CStr(pNota)
    End Select
    '----------------------------------------------------------
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodCompetencia = " & "%" & CStr(pCodCompetencia)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodItem = " & "%" & CStr(pCodItem)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaTabulacao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With


  End Sub

  Public Sub EditaTabulacaoComplementar(ByVal pCodCompetencia As Short, _
                                      ByVal pCodItem As Short, _
                                      ByRef pTipoAvaliacao As Short, _
                                      ByRef pTipoComplemento As Short, _
                                      ByRef pTexto As String)
    Dim I As Integer
    Dim J As Short
    Dim wTamanho As Integer
    Dim wSQL As String

    wSQL = ""

    '---------------------------------------------------------------------------------
    ' Montagem Padrão dos Avisos e Deletes -------------
    If mCnx Is Nothing Then VB.Err.Raise(1002, ctObj & "EditaTabulacaoComplementar", Nothing, ctErr)
    If mTipoBanco = -1 Then VB.Err.Raise(1020, ctObj & "EditaTabulacaoComplementar", Nothing, ctErr)

    ' An empty text leaves the stored pieces unchanged, so an old text cannot be erased through
    ' this method. A non-empty text first deletes every piece for the same key, competence, item
    ' and both kinds, then writes the new pieces. A shorter replacement therefore leaves no old
    ' pieces behind.
    If VB6Methods.Len6(pTexto) > 0 Then 'Se o texto estiver em branco (vazio) nada é gravado
      'Deleta texto existente para esta competencia
      wSQL = "DELETE FROM AVD_FICHA_PESSOA_COMPLEMENTO"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodCompetencia = " & "%" & CStr(pCodCompetencia)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodItem = " & "%" & CStr(pCodItem)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "TipoAvaliacao = " & "%" & CStr(pTipoAvaliacao)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "TipoComplemento = " & "%" & CStr(pTipoComplemento)

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL, False) Then
          mCnx.Execute(.CR_SQLGerado)
        Else
          Call VB.Err.Raise(1019, ctObj & "EditaTabulacaoComplementar", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      wTamanho = VB6Methods.Len6(pTexto)
      ' Number of 250-character pieces, rounded up. 600 characters give 600 \ 250 = 2, plus 1 for
      ' the remaining 100, so three rows; exactly 500 characters give 2.
      I = wTamanho \ 250
      If wTamanho Mod 250 > 0 Then I = I + 1

      For J = 0 To I - 1 'Insere os registros referentes a este texto de acordo com o tamanho dele
        wSQL = "INSERT INTO AVD_FICHA_PESSOA_COMPLEMENTO"
        wSQL = wSQL & "("
        wSQL = wSQL & "CodPessoa"
        wSQL = wSQL & ",Edicao"
        wSQL = wSQL & ",CodNivel"
        wSQL = wSQL & ",Periodo"
        wSQL = wSQL & ",CodCompetencia"
        wSQL = wSQL & ",CodItem"
        wSQL = wSQL & ",TipoAvaliacao"
        wSQL = wSQL & ",TipoComplemento"
        wSQL = wSQL & ",NumeroSequencia"
        wSQL = wSQL & ",TextoSequencia"
        wSQL = wSQL & ")"
        wSQL = wSQL & " VALUES "
        wSQL = wSQL & "("
        wSQL = wSQL & "%" & CStr(mCodPessoa)
        wSQL = wSQL & ",$[" & mEdicao & "]"
        wSQL = wSQL & ",%" & CStr(mCodNivel)
        wSQL = wSQL & ",%" & CStr(mPeriodo)
        wSQL = wSQL & ",%" & CStr(pCodCompetencia)
        wSQL = wSQL & ",%" & CStr(pCodItem)
        wSQL = wSQL & ",%" & CStr(pTipoAvaliacao)
        wSQL = wSQL & ",%" & CStr(pTipoComplemento)
        ' NumeroSequencia starts at 1, and CarregaFichaComplementar orders by this column to
        ' rebuild the text.
        wSQL = wSQL & ",%" & CStr(J + 1)
        ' The slices are characters 1-250, 251-500 and so on. Each slice is stored as it is, so
        ' spaces at a slice boundary stay part of the stored text.
        wSQL = wSQL & ",$[" & CR77Lib.oLib.CR_fCheckTexto(Mid(pTexto, J * 250 + 1, 250)) & "]"
        wSQL = wSQL & ")"

        With CR77Lib.oSQL
          If .CR_Traduz(wSQL, False) Then
            mCnx.Execute(.CR_SQLGerado)
          Else
            Call VB.Err.Raise(1019, ctObj & "EditaTabulacaoComplementar", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
          End If
        End With
      Next J

    End If
  End Sub

  ''' <summary>
  ''' Stores CodTendencia in the header with the same read-then-insert-or-update step. When no
  ''' header exists it inserts one with only the key and the tendency. BuscaTendencia calls this
  ''' method when pTipoAvalicao is 0.
  ''' </summary>
  Public Sub EditaTendencia(ByVal pCodTendencia As Short)
    '---------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim wSQL As String
    '---------------------------------------------------------------------------------

    wSQL = "SELECT *"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaTendencia", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    If rs.EOF Then 'Não existe registro para esta ficha
      wSQL = "INSERT INTO AVD_FICHA_PESSOA_HEADER "
      wSQL = wSQL & "("
      wSQL = wSQL & "CodPessoa, "
      wSQL = wSQL & "Edicao, "
      wSQL = wSQL & "CodNivel, "
      wSQL = wSQL & "Periodo, "
      wSQL = wSQL & "CodTendencia"
      wSQL = wSQL & ")"
      wSQL = wSQL & " VALUES "
      wSQL = wSQL & "("
      wSQL = wSQL & "%" & CStr(mCodPessoa) & ", "
      wSQL = wSQL & "$[" & mEdicao & "], "
      wSQL = wSQL & "%" & CStr(mCodNivel) & ", "
      wSQL = wSQL & "%" & CStr(mPeriodo) & ", "
      wSQL = wSQL & "%" & CStr(pCodTendencia)
      wSQL = wSQL & ")"


    Else ' Já existe registro para esta ficha
      wSQL = "UPDATE AVD_FICHA_PESSOA_HEADER SET "
      wSQL = wSQL & "CodTendencia = %" & CStr(pCodTendencia)
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    End If

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "EditaTendencia", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------

    rs = Nothing
  End Sub

  '----------------------------------------------------------------------------------------
  Private Function fConfereItens(ByVal pCodCompet As Short) As Boolean
    '----------------------------------------------------------------------
    Dim rs As Recordset
    ' Reconciles one competence already present on the person's form. Each configured item in
    ' AVD_FICHA_COMP_ITEM that has no row gets one with starting grades. Rows whose item is no
    ' longer configured are deleted, and rows that still match keep their grades. Errors are
    ' reported under AtualizaFicha, its caller.
    Dim rs1 As Recordset
    Dim wSQL As String


    wSQL = "SELECT F.*"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_COMP_ITEM F"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "F.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodCompetencia = " & "%" & CStr(pCodCompet)
    wSQL = wSQL & " ORDER BY F.CodItem"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "AtualizaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    Do Until rs.EOF
      wSQL = "SELECT CodPessoa"
      wSQL = wSQL & " FROM "
      wSQL = wSQL & "AVD_FICHA_PESSOA"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Edicao=" & "$[" & mEdicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodCompetencia = " & "%" & CStr(pCodCompet)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "CodItem = " & "%" & rs.Fields("CodItem").Value

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL, False) Then
          rs1 = mCnx.Execute(.CR_SQLGerado, , 0)
        Else
          Call VB.Err.Raise(1019, ctObj & "AtualizaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      ' One lookup runs per configured item; an empty result means the item was added to the
      ' configuration after the form was generated.
      If rs1.EOF Then 'Insere item na ficha
        wSQL = "INSERT INTO AVD_FICHA_PESSOA "
        wSQL = wSQL & "("
        wSQL = wSQL & "CodPessoa"
        wSQL = wSQL & ",Edicao"
        wSQL = wSQL & ",CodNivel"
        wSQL = wSQL & ",Periodo"
        wSQL = wSQL & ",CodCompetencia"
        wSQL = wSQL & ",CodItem"
        wSQL = wSQL & ",Nota"
        wSQL = wSQL & ",NotaAuto"
        wSQL = wSQL & ",NotaGestor"
        wSQL = wSQL & ")"
        wSQL = wSQL & " VALUES "
        wSQL = wSQL & "("
        wSQL = wSQL & "%" & CStr(mCodPessoa)
        wSQL = wSQL & ",$[" & mEdicao & "]"
        wSQL = wSQL & ",%" & CStr(mCodNivel)
        wSQL = wSQL & ",%" & CStr(mPeriodo)
        wSQL = wSQL & ",%" & CStr(pCodCompet)
        wSQL = wSQL & ",%" & rs.Fields("CodItem").Value
        ' New rows start ungraded. For CST0013 and CST0015, Nota starts at 0 and the other grades
        ' are NULL. For any other CustomID all three are NULL, which the loaders read as -1.
        ' fInsereItens and GeraFichaTabulacao insert with the same rule.
        Select Case CR77LibLogin.HSIS.CustomID
          Case "CST0013", "CST0015"
            wSQL = wSQL & ",%0"
            wSQL = wSQL & ", NULL"
            wSQL = wSQL & ", NULL"
          Case Else
            wSQL = wSQL & ", NULL"
            wSQL = wSQL & ", NULL"
            wSQL = wSQL & ", NULL"
        End Select
        wSQL = wSQL & ")"

        With CR77Lib.oSQL
          If .CR_Traduz(wSQL, False) Then
            mCnx.Execute(.CR_SQLGerado)
          Else
            Call VB.Err.Raise(1019, ctObj & "AtualizaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
          End If
        End With

      End If

      rs.MoveNext()
      VB6Methods.DoEvents6()
    Loop

    'Deletar itens que nao existem mais, mas que existem na ficha
    wSQL = " DELETE FROM AVD_FICHA_PESSOA "
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao=" & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodCompetencia=" & "%" & CStr(pCodCompet)
    wSQL = wSQL & " AND "
    ' The subquery compares against the configured item list itself, so an item removed from the
    ' configuration disappears together with its grades.
    wSQL = wSQL & "CodItem NOT IN "
    wSQL = wSQL & "("
    wSQL = wSQL & "SELECT CodItem"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_COMP_ITEM"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodCompetencia = " & "%" & CStr(pCodCompet)
    wSQL = wSQL & ")"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call VB.Err.Raise(1019, ctObj & "AtualizaFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With


    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
    rs1 = Nothing

    ' Failures raise errors rather than returning False, so reaching this line means every
    ' statement ran.
    fConfereItens = True
  End Function

  ''' <summary>
  ''' Inserts every configured item of one competence for the person, using the starting-grade rule
  ''' described in fConfereItens. AtualizaFicha calls it only when the person has no row at all for
  ''' the competence, so items are not checked one by one.
  ''' </summary>
  Private Function fInsereItens(ByVal pCodCompet As Short) As Boolean
    '----------------------------------------------------------------------
    Dim wRS As Recordset
    Dim wSQL As String
    '----------------------------------------------------------------------
    'Insere itens de ficha
    wSQL = "SELECT F.*"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_COMP_ITEM F"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "F.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.Periodo = " & "%" & CStr(mPeriodo)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "F.CodCompetencia = " & "%" & CStr(pCodCompet)
    wSQL = wSQL & " ORDER BY F.CodItem "

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        wRS = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "InsereItens", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    Do Until wRS.EOF
      wSQL = "INSERT INTO AVD_FICHA_PESSOA "
      wSQL = wSQL & "("
      wSQL = wSQL & "CodPessoa"
      wSQL = wSQL & ",Edicao"
      wSQL = wSQL & ",CodNivel"
      wSQL = wSQL & ",Periodo"
      wSQL = wSQL & ",CodCompetencia"
      wSQL = wSQL & ",CodItem"
      wSQL = wSQL & ",Nota"
      wSQL = wSQL & ",NotaAuto"
      wSQL = wSQL & ",NotaGestor"
      wSQL = wSQL & ")"
      wSQL = wSQL & " VALUES "
      wSQL = wSQL & "("
      wSQL = wSQL & "%" & CStr(mCodPessoa)
      wSQL = wSQL & ",$[" & mEdicao & "]"
      wSQL = wSQL & ",%" & CStr(mCodNivel)
      wSQL = wSQL & ",%" & CStr(mPeriodo)
      wSQL = wSQL & ",%" & CStr(pCodCompet)
      wSQL = wSQL & ",%" & wRS.Fields("CodItem").Value
      Select Case CR77LibLogin.HSIS.CustomID
        Case "CST0013", "CST0015"
          wSQL = wSQL & ",%0"
          wSQL = wSQL & ", NULL"
          wSQL = wSQL & ", NULL"
        Case Else
          wSQL = wSQL & ", NULL"
          wSQL = wSQL & ", NULL"
          wSQL = wSQL & ", NULL"
      End Select
      wSQL = wSQL & ")"

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL, False) Then
          mCnx.Execute(.CR_SQLGerado)
        Else
          Call VB.Err.Raise(1019, ctObj & "InsereItens", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      wRS.MoveNext()
      VB6Methods.DoEvents6()
    Loop
    wRS.Close()
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------

    wRS = Nothing
    ' An empty item list inserts nothing and still returns True.
    fInsereItens = True
  End Function

  ''' <summary>
  ''' Creates the form for the current person when none exists. If AVD_FICHA_PESSOA has no row for
  ''' the key, one row is inserted per configured competence item and a header is written with
  ''' values that depend on Inicial. A form that already has rows, even only some, is left as it is;
  ''' AtualizaFicha handles later changes. wFichaPessoaHeader is created once and refilled before
  ''' each header write.
  ''' </summary>
  Private Sub GeraFichaTabulacao()
    '-------------------------------------------------------------------------------------
    Dim rs As Recordset
    Dim rs1 As Recordset
    Dim wFichaPessoaHeader As New o77FichaPessoaHeader
    Dim wSQL As String
    Dim wUltSit As String
    '--------------------------------------------------------------------------
    wUltSit = ""
    wSQL = "SELECT CodPessoa"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "GeraFichaTabulacao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    'Se nao estiver tabulado, ira gerar sua ficha
    If rs.EOF Then
      ' Before generation, LimpaColaboradorNaoAvaliado deletes every header of this person that
      ' has no DataAvaliacao, in any edition, level or period, together with its items.
      rs.Close()

      'antes da execução da geração da ficha, iremos verificar se há demitidos não avaliados, para excluí-los
      LimpaColaboradorNaoAvaliado()

      If CR77LibLogin.HSIS.CustomID = "CST0013" Then 'pegando última situação pois existem demitidos e avaliadores != chefe

        wUltSit = CR77Lib.oModObj.CR_fGetUltSitPessoa(mCodPessoa)

        ' For CST0013, no form is created when the last situation is empty or one of 02, 03, 05
        ' and 06. In periods 1 and 2, no form is created either when fDiasAfastados counts more
        ' than 90 days. Both exits come after the deletion above has already run.
        If wUltSit = "" OrElse wUltSit = "02" OrElse wUltSit = "03" OrElse wUltSit = "05" OrElse wUltSit = "06" Then
          Exit Sub
        ElseIf (mPeriodo = 1 Or mPeriodo = 2) Then   'periodos primeira e segunda avaliação
          ' The window passed here comes from DataIniAfast and DataFimAfast, not from DataIni and
          ' DataFim.
          If fDiasAfastados(mCodPessoa, mDataIniAfast, mDataFimAfast) > 90 Then
            Exit Sub
          End If
        End If
      End If

      ' Configured competences drive the outer loop and their items the inner loop, so the
      ' inserted rows mirror AVD_FICHA_COMPETENCIA and AVD_FICHA_COMP_ITEM as they stand now.
      wSQL = "SELECT F.* "
      wSQL = wSQL & " FROM AVD_FICHA_COMPETENCIA F"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "F.Edicao = " & "$[" & mEdicao & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "F.CodNivel = " & "%" & CStr(mCodNivel)
      wSQL = wSQL & " AND "
      wSQL = wSQL & "F.Periodo = " & "%" & CStr(mPeriodo)
      wSQL = wSQL & " ORDER BY F.CodCompetencia "

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL, False) Then
          rs = mCnx.Execute(.CR_SQLGerado, , 0)
        Else
          Call VB.Err.Raise(1019, ctObj & "GeraFichaTabulacao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      Do Until rs.EOF

        wSQL = "SELECT F.* "
        wSQL = wSQL & " FROM AVD_FICHA_COMP_ITEM F"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & "F.Edicao = " & "$[" & mEdicao & "]"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "F.CodNivel = " & "%" & CStr(mCodNivel)
        wSQL = wSQL & " AND "
        wSQL = wSQL & "F.Periodo = " & "%" & CStr(mPeriodo)
        wSQL = wSQL & " AND "
        wSQL = wSQL & "F.CodCompetencia = " & "%" & rs.Fields("CodCompetencia").Value
        wSQL = wSQL & " ORDER BY F.CodItem"

        With CR77Lib.oSQL
          If .CR_Traduz(wSQL, False) Then
            rs1 = mCnx.Execute(.CR_SQLGerado, , 0)
          Else
            Call VB.Err.Raise(1019, ctObj & "GeraFichaTabulacao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
          End If
        End With

        Do Until rs1.EOF
          wSQL = "INSERT INTO AVD_FICHA_PESSOA "
          wSQL = wSQL & "("
          wSQL = wSQL & "CodPessoa"
          wSQL = wSQL & ",Edicao"
          wSQL = wSQL & ",CodNivel"
          wSQL = wSQL & ",Periodo"
          wSQL = wSQL & ",CodCompetencia"
          wSQL = wSQL & ",CodItem"
          wSQL = wSQL & ",Nota"
          wSQL = wSQL & ",NotaAuto"
          wSQL = wSQL & ",NotaGestor"
          wSQL = wSQL & ")"
          wSQL = wSQL & " VALUES "
          wSQL = wSQL & "("
          wSQL = wSQL & "%" & CStr(mCodPessoa)
          wSQL = wSQL & ",$[" & mEdicao & "]"
          wSQL = wSQL & ",%" & CStr(mCodNivel)
          wSQL = wSQL & ",%" & CStr(mPeriodo)
          wSQL = wSQL & ",%" & rs.Fields("CodCompetencia").Value
          wSQL = wSQL & ",%" & rs1.Fields("CodItem").Value
          Select Case CR77LibLogin.HSIS.CustomID
            Case "CST0013", "CST0015"
              wSQL = wSQL & ",%0"
              wSQL = wSQL & ", NULL"
              wSQL = wSQL & ", NULL"
            Case Else
              wSQL = wSQL & ", NULL"
              wSQL = wSQL & ", NULL"
              wSQL = wSQL & ", NULL"
          End Select
          wSQL = wSQL & ")"

          With CR77Lib.oSQL
            If .CR_Traduz(wSQL, False) Then
              mCnx.Execute(.CR_SQLGerado)
            Else
              Call VB.Err.Raise(1019, ctObj & "GeraFichaTabulacao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
          End With
          rs1.MoveNext()
          VB6Methods.DoEvents6()

          'Inserir Ficha Pessoa Header. Se for primeira tabulação, tem que haver controle de fim. Caso contrario, deixar zerado, a nao ser que seja Demitido
          If mInicial Then ' = True

            ' With Inicial set, the header takes DataIni as its evaluation date, blocks editing
            ' with EditaFicha 0 and marks all three evaluations finished with 1. Otherwise the
            ' date is empty, editing is allowed and the three flags start at 0.
            With wFichaPessoaHeader

              .CodAvaliador = 0
              .CodTendencia = 0
              .DataAvaliacao = DataIni
              .EditaFicha = 0
              .FimAvalAuto = 1
              .FimAvalGestor = 1
              .FimAvalFinal = 1

            End With
          Else
            With wFichaPessoaHeader
              .CodAvaliador = 0
              .CodTendencia = 0
              .DataAvaliacao = ""
              .EditaFicha = 1
              .FimAvalAuto = 0
              .FimAvalGestor = 0
              .FimAvalFinal = 0

            End With
          End If
          ' Called after every item insert inside the inner loop; InsereFichaPessoaHeader looks
          ' for an existing header before building its INSERT. A competence with no configured
          ' items causes no header call.
          Call InsereFichaPessoaHeader(wFichaPessoaHeader)
        Loop
        rs1.Close()
        rs.MoveNext()
        VB6Methods.DoEvents6()
      Loop
    End If
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------

    rs = Nothing
    rs1 = Nothing
  End Sub

  '*************************************************************************************************************************************
  '--------------------------------------------------------------------------
  Public Sub GeraTodasFichas(ByRef pArg As Short)
    '---------------------------------------------------------------------------------
    ' Gera as fichas das pessoas do nivel e periodo informados
    '------------------------------------------------------------------------------------
    Dim rs As Recordset
    ' Generates forms for many people. pArg 0 selects people of the level whose last situation is
    ' not 3, filtered by contract dates. pArg 1 selects people who already have a period-2 header,
    ' filtered by evaluation date. Each selected code is assigned to CodPessoa and
    ' GeraFichaTabulacao is called, which skips people whose form already has rows. Other pArg
    ' values, and pArg 1 with a period other than 2, only reset CodPessoa to 0.
    Dim wDataIni As Object = Nothing
    Dim wDataFim As Object = Nothing
    Dim wSQL As String = ""
    '------------------------------------------------------------------------------------
    Select Case pArg
      ' People are linked to a level through their cargo's group in CES_CLASSE_CARGO matched to
      ' AVD_NIVEL_HIERARQUICO, so only people whose position belongs to the selected level
      ' qualify.
      Case 0 '---------- Geracao por Data de Contratacao
        wSQL = "SELECT MATRICULA_EXTERNA.mteCodPessoa"
        wSQL = wSQL & " FROM "
        wSQL = wSQL & "("
        wSQL = wSQL & "("
        wSQL = wSQL & "("
        wSQL = wSQL & "("
        wSQL = wSQL & "("
        wSQL = wSQL & "MATRICULA_EXTERNA INNER JOIN PESSOA_FUNC ON "
        wSQL = wSQL & "MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FUNC.pfuCodPessoa"
        wSQL = wSQL & ") "
        wSQL = wSQL & "INNER JOIN PESSOA_FIS_FUNC ON "
        wSQL = wSQL & "PESSOA_FUNC.pfuCodPessoa = PESSOA_FIS_FUNC.pffCodPessoa"
        wSQL = wSQL & ") "
        wSQL = wSQL & "INNER JOIN EMPRESA_DESCRITOR ON "
        wSQL = wSQL & "MATRICULA_EXTERNA.mteCodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpresa"
        wSQL = wSQL & ") "
        wSQL = wSQL & "INNER JOIN CES_CLASSE_CARGO ON "
        wSQL = wSQL & "PESSOA_FIS_FUNC.pffCodCargo = CES_CLASSE_CARGO.CodCargo"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "EMPRESA_DESCRITOR.dcrCodEmpCargo = CES_CLASSE_CARGO.CodEmpresa"
        wSQL = wSQL & ") "
        wSQL = wSQL & "INNER JOIN AVD_NIVEL_HIERARQUICO ON "
        wSQL = wSQL & "CES_CLASSE_CARGO.CodGrupo = AVD_NIVEL_HIERARQUICO.CodGrupo"
        wSQL = wSQL & ") "
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & "AVD_NIVEL_HIERARQUICO.CodNivel = " & "%" & CStr(mCodNivel)
        wSQL = wSQL & " AND "
        wSQL = wSQL & "MATRICULA_EXTERNA.mteUltSituacao <> $[3]"
        ' A positive CodPessoa set before the call limits the selection to that one person.
        If mCodPessoa > 0 Then
          wSQL = wSQL & " AND "
          wSQL = wSQL & "MATRICULA_EXTERNA.mteCodPessoa = " & "%" & CStr(mCodPessoa)
        End If

        '----------------------------------------
        ' Tratamento de Datas para itens do Crystal em funcao do Periodo --------
        Select Case CR77LibLogin.HSIS.CustomID
          ' Date filters apply only for CustomID CST0013, CST0088, CST0099 and CST0015; any other
          ' CustomID selects by level and situation alone.
          Case "CST0013", "CST0088", "CST0099", "CST0015"
            wDataIni = DataIni
            wDataFim = DataFim
            If mPeriodo <> 2 Then
              ' Dates are compared as yyyy/mm/dd text so the year is compared first. Period 2
              ' skips this check because its filter uses a single date.
              If VB6Methods.Format6(wDataIni, "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(wDataFim, "yyyy/mm/dd", 0, 0) Then
                Call VB.Err.Raise(238, ctObj & "GeraTodasFichas", "Data Final deve ser maior que data inicial!", ctErr)
              End If
            End If
            ' Period 0 filters the contract start date for CST0088, CST0099 and CST0015, and
            ' pfuDtTermProrrogContr for CST0013. Period 1 filters the contract start date. Period
            ' 2 takes contracts started on or before DataIni for CST0015 and on or before DataFim
            ' for the others.
            Select Case mPeriodo
              Case 0 '---------------------- Meio de ano
                wSQL = wSQL & " AND "
                Select Case CR77LibLogin.HSIS.CustomID
                  Case "CST0088", "CST0099", "CST0015"
                    wSQL = wSQL & "PESSOA_FUNC.pfuDtInicioContrato BETWEEN "
                  Case Else
                    wSQL = wSQL & "PESSOA_FUNC.pfuDtTermProrrogContr BETWEEN "
                End Select
                wSQL = wSQL & " @ " & wDataIni
                wSQL = wSQL & " AND "
                wSQL = wSQL & " @ " & wDataFim
              Case 1 '--------------------- Final de Ano
                wSQL = wSQL & " AND "
                wSQL = wSQL & "PESSOA_FUNC.pfuDtInicioContrato BETWEEN "
                wSQL = wSQL & " @ " & wDataIni
                wSQL = wSQL & " AND "
                wSQL = wSQL & " @ " & wDataFim
              Case 2 '--------------------- Controle de ficha anterior para nao pegar dados de registros anteriores
                wSQL = wSQL & " AND "
                If CR77LibLogin.HSIS.CustomID = "CST0015" Then
                  wSQL = wSQL & "PESSOA_FUNC.pfuDtInicioContrato <= " & "@" & wDataIni
                Else
                  wSQL = wSQL & "PESSOA_FUNC.pfuDtInicioContrato <= " & "@" & wDataFim
                End If
            End Select

            Select Case CR77LibLogin.HSIS.CustomID
              ' For CST0013 in period 2, people who already have a header for this level and
              ' period are excluded, whatever its edition.
              Case "CST0013"
                Select Case mPeriodo
                  Case 2
                    wSQL = wSQL & " AND "
                    wSQL = wSQL & "MATRICULA_EXTERNA.mteCodPessoa " & " NOT IN "
                    wSQL = wSQL & "("
                    wSQL = wSQL & "SELECT AVD_FICHA_PESSOA_HEADER.CodPessoa"
                    wSQL = wSQL & " FROM "
                    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
                    wSQL = wSQL & " WHERE "
                    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
                    wSQL = wSQL & " AND "
                    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)
                    wSQL = wSQL & ")"
                End Select
            End Select


        End Select

        With CR77Lib.oSQL
          If .CR_Traduz(wSQL, False) Then
            rs = mCnx.Execute(.CR_SQLGerado, , 0)
          Else
            Call VB.Err.Raise(1019, ctObj & "GeraTodasFichas", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
          End If
        End With

        ' Each row reassigns the shared mCodPessoa before GeraFichaTabulacao reads it from the
        ' field. After the loop mInicial is set back to False, so Inicial affects only one pass.
        Do Until rs.EOF
          '----------------------------------------------------------------
          CodPessoa = rs.Fields("mteCodPessoa").Value
          Call GeraFichaTabulacao()
          '----------------------------------------------------------------
          rs.MoveNext()
        Loop
        '----------------------------------------------------------
        mInicial = False
      ' Selects people with a period-2 header for this level, in any edition, whose last situation
      ' is not 3.
      Case 1 '--------- Geracao por Data de Avaliacao
        Select Case mPeriodo
          Case 2

            wSQL = "SELECT AVD_FICHA_PESSOA_HEADER.CodPessoa"
            wSQL = wSQL & " FROM "
            wSQL = wSQL & "("
            wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER INNER JOIN MATRICULA_EXTERNA ON "
            wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
            wSQL = wSQL & ")"
            wSQL = wSQL & " WHERE "
            wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
            wSQL = wSQL & " AND "
            wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)
            wSQL = wSQL & " AND "
            wSQL = wSQL & "MATRICULA_EXTERNA.mteUltSituacao <> $[3]"

            wDataIni = DataIni
            wDataFim = DataFim


            ' The evaluation-date range applies only when both dates are filled in; with either
            ' one blank, every matching header qualifies.
            If Trim(wDataIni) <> "" And Trim(wDataFim) <> "" Then
              If VB6Methods.Format6(wDataIni, "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(wDataFim, "yyyy/mm/dd", 0, 0) Then
                Call VB.Err.Raise(238, ctObj & "GeraTodasFichas", "Data Final deve ser maior que data inicial!", ctErr)
              End If
              wSQL = wSQL & " AND "
              wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.DataAvaliacao BETWEEN "
              wSQL = wSQL & " @ " & wDataIni
              wSQL = wSQL & " AND "
              wSQL = wSQL & " @ " & wDataFim
            End If


            If mCodPessoa > 0 Then
              wSQL = wSQL & " AND "
              wSQL = wSQL & "MATRICULA_EXTERNA.mteCodPessoa = " & "%" & CStr(mCodPessoa)
            End If

            With CR77Lib.oSQL
              If .CR_Traduz(wSQL, False) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
              Else
                Call VB.Err.Raise(1019, ctObj & "GeraTodasFichas", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
              End If
            End With

            Do Until rs.EOF
              '-----------------------------------------------------------------
              CodPessoa = rs.Fields("CodPessoa").Value
              Call GeraFichaTabulacao()
              '-----------------------------------------------------------------
              rs.MoveNext()
            Loop
        End Select
    End Select
    ' Resets the person key, so methods called afterwards need CodPessoa set again.
    CodPessoa = 0
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Sub

  ''' <summary>
  ''' Read by GeraFichaTabulacao when it fills headers; GeraTodasFichas with pArg 0 clears it after
  ''' its loop.
  ''' </summary>
  WriteOnly Property Inicial() As Boolean
    Set(ByVal Value As Boolean)
      mInicial = Value
    End Set
  End Property

  '----------------------------------------------------------------------------------------

  Private Sub InsereFichaPessoaHeader(ByRef pObj As o77FichaPessoaHeader)
    '-------------------------------------------------------------------------------------
    Dim rs As Recordset
    ' Writes the header for the current key from pObj, inserting all seven header columns when no
    ' header exists yet.
    Dim wSQL As String
    '--------------------------------------------------------------------------
    wSQL = "SELECT *"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "InsereFichaPessoaHeader", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If rs.EOF Then 'Não existe registro para esta ficha
      wSQL = "INSERT INTO AVD_FICHA_PESSOA_HEADER "
      wSQL = wSQL & "("
      wSQL = wSQL & "CodPessoa"
      wSQL = wSQL & ",Edicao"
      wSQL = wSQL & ",CodNivel"
      wSQL = wSQL & ",Periodo"
      wSQL = wSQL & ",CodAvaliador"
      wSQL = wSQL & ",CodTendencia"
      wSQL = wSQL & ",DataAvaliacao"
      wSQL = wSQL & ",EditaFicha"
      wSQL = wSQL & ",FimAvalAuto"
      wSQL = wSQL & ",FimAvalGestor"
      wSQL = wSQL & ",FimAvalFinal"
      wSQL = wSQL & ")"
      wSQL = wSQL & " VALUES "
      wSQL = wSQL & "("
      wSQL = wSQL & "%" & CStr(mCodPessoa)
      wSQL = wSQL & ",$[" & mEdicao & "]"
      wSQL = wSQL & ",%" & CStr(mCodNivel)
      wSQL = wSQL & ",%" & CStr(mPeriodo)
      With pObj
        wSQL = wSQL & ",%" & CStr(.CodAvaliador)
        wSQL = wSQL & ",%" & CStr(.CodTendencia)
        ' DataAvaliacao is appended after @ as text; GeraFichaTabulacao passes either DataIni or
        ' an empty string here.
        wSQL = wSQL & ",@" & .DataAvaliacao
        wSQL = wSQL & ",%" & CStr(.EditaFicha)
        wSQL = wSQL & ",%" & CStr(.FimAvalAuto)
        wSQL = wSQL & ",%" & CStr(.FimAvalGestor)
        wSQL = wSQL & ",%" & CStr(.FimAvalFinal)
      End With
      wSQL = wSQL & ")"


    End If

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call VB.Err.Raise(1019, ctObj & "InsereFichaPessoaHeader", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Sub

  ''' <summary>
  ''' Deletes every form of the current person whose header has no DataAvaliacao, across all
  ''' editions, levels and periods. Each such header's item rows are deleted first, matched on that
  ''' header's own key, and then the headers are deleted. Items must go first because the headers
  ''' are what identify them.
  ''' </summary>
  Public Sub LimpaColaboradorNaoAvaliado()
    Dim rs As Recordset
    Dim wSQL As String
    '---------------------------------------------------------------------------------------

    wSQL = "SELECT AVD_FICHA_PESSOA_HEADER.*"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.DataAvaliacao IS NULL"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "LimpaColaboradorNaoAvaliado", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        Exit Sub
      End If
    End With

    Do Until rs.EOF
      wSQL = "DELETE FROM AVD_FICHA_PESSOA"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "AVD_FICHA_PESSOA" & ".CodPessoa = " & "%" & rs.Fields("CodPessoa").Value
      wSQL = wSQL & " AND "
      wSQL = wSQL & "AVD_FICHA_PESSOA" & ".Edicao = " & "$[" & rs.Fields("Edicao").Value & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "AVD_FICHA_PESSOA" & ".CodNivel = " & "%" & rs.Fields("CodNivel").Value
      wSQL = wSQL & " AND "
      wSQL = wSQL & "AVD_FICHA_PESSOA" & ".Periodo = " & "%" & rs.Fields("Periodo").Value

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL, False) Then
          mCnx.Execute(.CR_SQLGerado)
        Else
          Call VB.Err.Raise(1019, ctObj & "LimpaColaboradorNaoAvaliado", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
          Exit Sub
        End If
      End With

      rs.MoveNext()
    Loop

    ' The header delete repeats the person and null-date condition of the lookup, so it removes
    ' the same headers whose items were just deleted.
    wSQL = "DELETE FROM AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER" & ".CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER" & ".DataAvaliacao IS NULL"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call VB.Err.Raise(1019, ctObj & "LimpaColaboradorNaoAvaliado", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        Exit Sub
      End If
    End With

    rs = Nothing
  End Sub

  ''' <summary>
  ''' Does the same deletion as LimpaColaboradorNaoAvaliado, but for every person whose last
  ''' situation in MATRICULA_EXTERNA is 3, regardless of the current key.
  ''' </summary>
  Public Sub LimpaDemitidosNaoAvaliados()
    Dim rs As Recordset
    Dim wSQL As String
    '---------------------------------------------------------------------------------------

    wSQL = "SELECT AVD_FICHA_PESSOA_HEADER.*"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "("
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER INNER JOIN MATRICULA_EXTERNA ON "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = MATRICULA_EXTERNA.MTECODPESSOA"
    wSQL = wSQL & ")"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.DATAAVALIACAO IS NULL"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "MATRICULA_EXTERNA.MTEULTSITUACAO = $[3]"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "LimpaDemitidosNaoAvaliados", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        Exit Sub
      End If
    End With

    ' Each header found causes one item delete, keyed on that header's own edition, level and
    ' period.
    Do Until rs.EOF
      wSQL = "DELETE FROM AVD_FICHA_PESSOA"
      wSQL = wSQL & " WHERE "
      wSQL = wSQL & "AVD_FICHA_PESSOA" & ".CodPessoa = " & "%" & rs.Fields("CodPessoa").Value
      wSQL = wSQL & " AND "
      wSQL = wSQL & "AVD_FICHA_PESSOA" & ".Edicao = " & "$[" & rs.Fields("Edicao").Value & "]"
      wSQL = wSQL & " AND "
      wSQL = wSQL & "AVD_FICHA_PESSOA" & ".CodNivel = " & "%" & rs.Fields("CodNivel").Value
      wSQL = wSQL & " AND "
      wSQL = wSQL & "AVD_FICHA_PESSOA" & ".Periodo = " & "%" & rs.Fields("Periodo").Value

      With CR77Lib.oSQL
        If .CR_Traduz(wSQL, False) Then
          mCnx.Execute(.CR_SQLGerado)
        Else
          Call VB.Err.Raise(1019, ctObj & "LimpaDemitidosNaoAvaliados", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
          Exit Sub
        End If
      End With

      rs.MoveNext()
    Loop

    ' The header delete repeats the situation test in a subquery, so it removes the headers whose
    ' items were cleared above.
    wSQL = "DELETE FROM AVD_FICHA_PESSOA_HEADER"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.DATAAVALIACAO IS NULL"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa IN "
    wSQL = wSQL & "("
    wSQL = wSQL & "SELECT AVD_FICHA_PESSOA_HEADER.CODPESSOA"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "("
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER INNER JOIN MATRICULA_EXTERNA ON "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = MATRICULA_EXTERNA.MTECODPESSOA"
    wSQL = wSQL & ")"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "MATRICULA_EXTERNA.MTEULTSITUACAO = $[3]"
    wSQL = wSQL & ")"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call VB.Err.Raise(1019, ctObj & "LimpaDemitidosNaoAvaliados", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        Exit Sub
      End If
    End With

  End Sub

  '----------------------------------------------------------------

  Public Sub LimpaFichaNaoTabulada()
    ' Deletes all forms of the current edition, level and period whose header has no
    ' DataAvaliacao, for every person. It builds plain SQL for mCnx directly instead of going
    ' through CR_Traduz, so it quotes the edition itself.
    Dim vSQL As String = ""
    Dim vWhere As String = " FROM "

    vWhere = vWhere & "AVD_FICHA_PESSOA INNER JOIN AVD_FICHA_PESSOA_HEADER ON "
    vWhere = vWhere & "AVD_FICHA_PESSOA.Periodo = AVD_FICHA_PESSOA_HEADER.Periodo"
    vWhere = vWhere & " AND "
    vWhere = vWhere & "AVD_FICHA_PESSOA.CodNivel = AVD_FICHA_PESSOA_HEADER.CodNivel"
    vWhere = vWhere & " AND "
    vWhere = vWhere & "AVD_FICHA_PESSOA.Edicao = AVD_FICHA_PESSOA_HEADER.Edicao"
    vWhere = vWhere & " AND "
    vWhere = vWhere & "AVD_FICHA_PESSOA.CodPessoa = AVD_FICHA_PESSOA_HEADER.CodPessoa"
    vWhere = vWhere & " WHERE "
    ' Replace turns each ' into '' so an edition containing a quote stays inside the text literal.
    vWhere = vWhere & "AVD_FICHA_PESSOA_HEADER.Edicao = '" & Replace(mEdicao, "'", "''") & "'"
    vWhere = vWhere & " AND "
    vWhere = vWhere & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & CStr(mCodNivel)
    vWhere = vWhere & " AND "
    vWhere = vWhere & "AVD_FICHA_PESSOA_HEADER.Periodo = " & CStr(mPeriodo)
    vWhere = vWhere & " AND "
    vWhere = vWhere & "AVD_FICHA_PESSOA_HEADER.DataAvaliacao IS NULL"

    ' The DELETE syntax depends on mTipoBanco: 0 uses "DELETE table.*", 2 and 3 omit ".*", and 1
    ' deletes from a subquery. Items are deleted before headers because the item delete finds its
    ' rows by joining to the headers with a NULL date.
    Select Case mTipoBanco
      Case 0, 2, 3

        vSQL = "DELETE AVD_FICHA_PESSOA" & If(mTipoBanco = 0, ".*", "")
        vSQL = vSQL & vWhere

      Case 1 '---------------------- ORACLE

        vSQL = "DELETE "
        vSQL = vSQL & " FROM "
        vSQL = vSQL & "("
        vSQL = vSQL & "SELECT AVD_FICHA_PESSOA.*"
        vSQL = vSQL & vWhere
        vSQL = vSQL & ")"

    End Select
    'Executa Comando SQL
    mCnx.Execute(vSQL)
    'AVD_FICHA_PESSOA_HEADER
    vSQL = "DELETE FROM AVD_FICHA_PESSOA_HEADER"
    ' Uses the same edition, level, period and null-date conditions as the item delete, so it
    ' removes the headers whose items were just deleted.
    vSQL = vSQL & " WHERE "
    vSQL = vSQL & "AVD_FICHA_PESSOA_HEADER.Edicao = '" & Replace(mEdicao, "'", "''") & "'"
    vSQL = vSQL & " AND "
    vSQL = vSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & CStr(mCodNivel)
    vSQL = vSQL & " AND "
    vSQL = vSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & CStr(mPeriodo)
    vSQL = vSQL & " AND "
    vSQL = vSQL & "AVD_FICHA_PESSOA_HEADER.DataAvaliacao IS NULL"
    'Executa Comando SQL
    mCnx.Execute(vSQL)

  End Sub

  '----------------------------------------------------------------------------------------
  ' Monta media final ponderada
  Public Function MediaFinal() As Double
    ' Computes a weighted final average. The plain average of Nota over all items, from
    ' CalculaNota(0, 0), is combined with the header's NotaMediaTecnica using the level's
    ' PesoMediaTecnica and PesoMediaAvaliacao. A technical average of 8 at weight 1 and an item
    ' average of 6 at weight 3 give (8 × 1 + 6 × 3) / 4 = 6.5.
    Dim wmedia As Double = CalculaNota(0, 0)
    Dim MedTec As Double
    Dim PesoTec As Double
    Dim PesoAval As Double
    Dim SomaPeso As Double

    Dim rs1 As Recordset

    Dim wSQL As String = "SELECT AVD_FICHA_PESSOA_HEADER.NotaMediaTecnica, AVD_NIVEL_HIERARQUICO.PesoMediaTecnica, AVD_NIVEL_HIERARQUICO.PesoMediaAvaliacao"
    MediaFinal = wmedia
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "("
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER INNER JOIN AVD_NIVEL_HIERARQUICO ON "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = AVD_NIVEL_HIERARQUICO.CodNivel"
    wSQL = wSQL & ") "
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodPessoa = " & "%" & CStr(mCodPessoa)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Edicao = " & "$[" & mEdicao & "]"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
    wSQL = wSQL & " AND "
    wSQL = wSQL & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs1 = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "MediaFinal", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With


    If Not rs1.EOF Then
      ' NULL values read as 0 through the "0" & value conversion.
      MedTec = 0 & rs1.Fields("NotaMediaTecnica").Value
      PesoTec = 0 & rs1.Fields("PesoMediaTecnica").Value
      PesoAval = 0 & rs1.Fields("PesoMediaAvaliacao").Value
      SomaPeso = PesoTec + PesoAval
    End If

    ' With no header, or with both weights at 0, SomaPeso stays 0 and the plain item average is
    ' returned.
    If SomaPeso > 0 Then MediaFinal = (((MedTec * PesoTec) + (wmedia * PesoAval)) / SomaPeso)

  End Function

  '----------------------------------------------------------------------------------------
  WriteOnly Property OrdemSet() As Short
    Set(ByVal Value As Short)
      mOrdemSet = Value
    End Set
  End Property

  '----------------------------------------------------------------------------------------
  WriteOnly Property Periodo() As Short
    Set(ByVal Value As Short)
      ' Periodo is part of every key filter; GeraFichaTabulacao and GeraTodasFichas also branch on
      ' its value.
      mPeriodo = Value
    End Set
  End Property

  '----------------------------------------------------------------------------------------
  Public Function RetornaColecao() As Collection
    '-------------------------------------------------------------------------------------
    Dim rs As Recordset
    ' Lists the headers of the current edition, level and period whose DataAvaliacao equals
    ' DataIni, as o77FichaPessoaHeader objects. They are ordered by company, branch, lotação, name
    ' and person code. The join with AVD_FICHA_PESSOA repeats each header once per item, and
    ' SELECT DISTINCT collapses the repeats. A header without items is not listed, because the
    ' join is inner.
    Dim wFichaPessoaHeader As o77FichaPessoaHeader
    Dim wSQLColecao As String = ""
    Dim wSQLTotal As String = ""
    '--------------------------------------------------------------------------
    'Garantir que a colecao esteja vazia
    If Not mFichaPessoaHeaders Is Nothing Then mFichaPessoaHeaders = Nothing

    mFichaPessoaHeaders = New Collection

    wSQLColecao = " FROM "
    wSQLColecao = wSQLColecao & "("
    wSQLColecao = wSQLColecao & "("
    wSQLColecao = wSQLColecao & "("
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER INNER JOIN AVD_FICHA_PESSOA ON "
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER.Periodo = AVD_FICHA_PESSOA.Periodo"
    wSQLColecao = wSQLColecao & " AND "
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER.CodNivel = AVD_FICHA_PESSOA.CodNivel"
    wSQLColecao = wSQLColecao & " AND "
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER.Edicao = AVD_FICHA_PESSOA.Edicao"
    wSQLColecao = wSQLColecao & " AND "
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER.CodPessoa = AVD_FICHA_PESSOA.CodPessoa"
    wSQLColecao = wSQLColecao & ") "
    wSQLColecao = wSQLColecao & "INNER JOIN MATRICULA_EXTERNA ON "
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA.CodPessoa = MATRICULA_EXTERNA.mteCodPessoa"
    wSQLColecao = wSQLColecao & ") "
    wSQLColecao = wSQLColecao & "INNER JOIN PESSOA_FUNC ON "
    wSQLColecao = wSQLColecao & "MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FUNC.pfuCodPessoa"
    wSQLColecao = wSQLColecao & ")"
    wSQLColecao = wSQLColecao & " WHERE "
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER.Edicao = " & "$[" & mEdicao & "]"
    wSQLColecao = wSQLColecao & " AND "
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER.CodNivel = " & "%" & CStr(mCodNivel)
    wSQLColecao = wSQLColecao & " AND "
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER.Periodo = " & "%" & CStr(mPeriodo)
    wSQLColecao = wSQLColecao & " AND "
    ' Matches one date exactly, not a range, so DataIni must be set first.
    wSQLColecao = wSQLColecao & "AVD_FICHA_PESSOA_HEADER.DataAvaliacao = @" & mDataIni
    wSQLColecao = wSQLColecao & " ORDER BY "
    wSQLColecao = wSQLColecao & "MATRICULA_EXTERNA.mteCodEmpresa ASC, MATRICULA_EXTERNA.mteNroFilial ASC, PESSOA_FUNC.pfuCodLotacao ASC, "
    wSQLColecao = wSQLColecao & "MATRICULA_EXTERNA.mteNomeExtenso ASC, MATRICULA_EXTERNA.mteCodPessoa ASC"

    wSQLTotal = "SELECT DISTINCT AVD_FICHA_PESSOA_HEADER.*, MATRICULA_EXTERNA.*, PESSOA_FUNC.pfuCodLotacao" & wSQLColecao

    With CR77Lib.oSQL
      If .CR_Traduz(wSQLTotal, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "RetornaColecao", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    Do Until rs.EOF
      wFichaPessoaHeader = New o77FichaPessoaHeader

      ' Each column goes through "0" & or "" & so that NULL becomes 0 or an empty string before
      ' assignment.
      wFichaPessoaHeader.CodPessoa = 0 & rs.Fields("CodPessoa").Value
      wFichaPessoaHeader.Edicao = "" & rs.Fields("Edicao").Value
      wFichaPessoaHeader.CodNivel = 0 & rs.Fields("CodNivel").Value
      wFichaPessoaHeader.Periodo = 0 & rs.Fields("Periodo").Value
      wFichaPessoaHeader.CodAvaliador = 0 & rs.Fields("CodAvaliador").Value
      wFichaPessoaHeader.CodTendencia = 0 & rs.Fields("CodTendencia").Value
      wFichaPessoaHeader.DataAvaliacao = "" & rs.Fields("DataAvaliacao").Value
      wFichaPessoaHeader.EditaFicha = 0 & rs.Fields("EditaFicha").Value
      mFichaPessoaHeaders.Add(wFichaPessoaHeader)

      rs.MoveNext()
    Loop
    RetornaColecao = mFichaPessoaHeaders

    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Function

  '----------------------------------------------------------------------------------------
  Public Function Inicializado() As Boolean
    '---------------------------------------------------------------------------------
    Dim wSQL As String
    ' Returns True when AVD_FICHA_PESSOA_HEADER has any row at all. No key filter is applied, so a
    ' header of any person, edition, level or period counts.
    Dim rs As Recordset
    '---------------------------------------------------------------------------------------
    wSQL = "SELECT * FROM AVD_FICHA_PESSOA_HEADER"

    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "Inicializado", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If rs.EOF Then
      Inicializado = False
    Else
      Inicializado = True
    End If

    '----------------------------------------------------------
    ' Liberar o objeto da memória
    '----------------------------------------------------------
    rs = Nothing
  End Function

  '----------------------------------------------------------------------------------------------------
  Private Function fDiasAfastados(ByRef pCodPessoa As Integer, ByRef pDataIniVig As String, ByRef pDataFimVig As String) As Short
    '--------------------------------------------------------------------------------------------------------------------------------------------
    ' Calcula os dias afastados entre um determinado período
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Dim rs As Recordset
    ' Adds up the absence days of pCodPessoa that fall inside the window pDataIniVig to
    ' pDataFimVig. Each absence of the listed kinds that overlaps the window is clipped to it, its
    ' inclusive length in days is stored in vHist, and the lengths are summed. Overlapping absence
    ' records are each counted in full.
    Dim wDias As Short
    Dim wTotDias As Short
    Dim wDiasPeriodo As Short
    Dim vHist() As TD_HIST_AFASTAMENTO

    Dim wSQL As String
    Dim wDataIni As String
    Dim wDataFim As String
    '----------------------------------------------------------------------------------------
    wDiasPeriodo = VB6VariantMethods.DateDiff6("d", pDataIniVig, pDataFimVig, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
    wDataIni = ""
    wDataFim = ""

    'RECUPERA NO HISTORICO DE AFASTAMENTO - AS FALTAS DO AVALIADO
    wSQL = "SELECT *"
    wSQL = wSQL & " FROM "
    wSQL = wSQL & "HIST_AFASTAMENTO"
    wSQL = wSQL & " WHERE "
    wSQL = wSQL & "HIST_AFASTAMENTO.hafCodPessoa = " & "%" & CStr(pCodPessoa)
    wSQL = wSQL & " AND "
    ' Overlap test: the absence starts on or before the end of the window, and returns on or after
    ' its start or has no return date yet.
    wSQL = wSQL & "HIST_AFASTAMENTO.hafDataInicioAfast <= " & "@ " & pDataFimVig
    wSQL = wSQL & " AND "
    wSQL = wSQL & "("
    wSQL = wSQL & "HIST_AFASTAMENTO.hafDataRetorno >= " & "@ " & pDataIniVig
    wSQL = wSQL & " OR "
    wSQL = wSQL & "HIST_AFASTAMENTO.hafDataRetorno IS NULL"
    wSQL = wSQL & ")"
    wSQL = wSQL & " AND "
    wSQL = wSQL & "HIST_AFASTAMENTO.hafTipoAfastamento IN LIST ($[02], $[03], $[05], $[06])"
    wSQL = wSQL & " ORDER BY "
    wSQL = wSQL & "HIST_AFASTAMENTO.hafDataInicioAfast ASC"


    With CR77Lib.oSQL
      If .CR_Traduz(wSQL, False) Then
        rs = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call VB.Err.Raise(1019, ctObj & "fDiasAfastados", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    wDias = 0
    ' vHist begins with one unused slot at index 0. Entries start at index 1 and so does the final
    ' sum, so an empty result gives 0.
    ReDim vHist(wDias)

    Do While Not rs.EOF
      If Not IsDBNull(rs.Fields("hafDataRetorno").Value) Then
        ' Start and end are clipped to the window by comparing yyyymmdd text. In a 180-day window,
        ' an absence that starts 10 days before the window and returns on its 20th day is counted
        ' from the window start, giving 20 days.
        If VB6Methods.Format6(rs.Fields("hafDataInicioAfast").Value, "yyyymmdd", 0, 0) >= VB6Methods.Format6(pDataIniVig, "yyyymmdd", 0, 0) Then
          wDataIni = VB6Methods.Format6(rs.Fields("hafDataInicioAfast").Value, "dd/mm/yyyy", 0, 0)
        Else
          wDataIni = pDataIniVig
        End If
        If VB6Methods.Format6(rs.Fields("hafDataRetorno").Value, "yyyymmdd", 0, 0) <= VB6Methods.Format6(pDataFimVig, "yyyymmdd", 0, 0) Then
          wDataFim = VB6Methods.Format6(rs.Fields("hafDataRetorno").Value, "dd/mm/yyyy", 0, 0)
        Else
          wDataFim = pDataFimVig
        End If
      Else
        If VB6Methods.Format6(rs.Fields("hafDataInicioAfast").Value, "yyyymmdd", 0, 0) >= VB6Methods.Format6(pDataIniVig, "yyyymmdd", 0, 0) Then
          wDataIni = VB6Methods.Format6(rs.Fields("hafDataInicioAfast").Value, "dd/mm/yyyy", 0, 0)
        Else
          wDataIni = pDataIniVig
        End If
        ' An absence with no return date is counted up to the end of the window.
        wDataFim = pDataFimVig
      End If
      wDias = wDias + 1
      ReDim Preserve vHist(wDias)
      vHist(wDias).DataIni = wDataIni
      vHist(wDias).DataFim = wDataFim
      ' DateDiff in days plus 1 makes the count inclusive, so leaving and returning on the same
      ' day counts as 1.
      vHist(wDias).DiasAfastados = VB6VariantMethods.DateDiff6("d", wDataIni, wDataFim, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1
      rs.MoveNext()
    Loop
    wTotDias = 0

    For wDias = 1 To VB6ArrayMethods.UBound6(vHist, 1)
      wTotDias = wTotDias + vHist(wDias).DiasAfastados
    Next wDias

    '---------------------------------------------------------
    rs.Close()
    rs = Nothing
    fDiasAfastados = wTotDias
  End Function

End Class
