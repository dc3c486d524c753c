' Loads and maintains ADC_PARAM_DET rows, the per-item detail of evaluation forms keyed by
' edition, company, identification key, competency and competency item, and turns query rows into
' o77ParamDet objects. A caller first sets BDConexao and BDClasse. Each data method checks both:
' all but BuscaHeaders raise to the caller, while BuscaHeaders stores the error in mCodErro and
' mDescErro and returns. Every statement is built as marked-up SQL text and handed to
' CR77Lib.oSQL.CR_Traduz, and the translated CR_SQLGerado is executed on the stored connection.
' The loaders rebuild mFichas, or mQuestoesFichas, on each call, which Fichas, QuestoesFichas and
' Contador then expose, and writes check for existing rows first through BuscaChave or
' ADC_FICHA_TAB.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CRSql80
Imports VBLibrary

Class o77CadParamDet
  Implements IDisposable
	
  'constantes
  Private Const ctObj As String = "o77CadParamDet:" 'nome da classe
  ''' <summary>
  ''' Passed as the fourth argument of every Err.Raise here, which is the HelpFile slot of the VB
  ''' Err object, so handlers see it in Err.HelpFile rather than in the description.
  ''' </summary>
  Private Const ctErr As String = "HUMANUS" 'evita conflito com outras classes
	
  'descritores padrões
  Private mCodErro As Integer
  ''' <summary>
  ''' Filled by the error handler of BuscaHeaders with Err.Number and Err.Description; Inclui and
  ''' Edita also put 15 into mCodErro just before raising it.
  ''' </summary>
  Private mDescErro As String = ""
  Private mTipoErro As Short
	
  'propriedades locais do objeto
  Private mCnx As ADODB.Connection = Nothing
  ''' <summary>
  ''' Replaced with a new Collection at the start of BuscaHeaders, BuscaHeadersPessoas, Carrega,
  ''' CarregaFichasIndiv and CarregaFichas, so results never accumulate across calls; it stays
  ''' Nothing until one of them has run.
  ''' </summary>
  Private mFichas As Collection
  ''' <summary>
  ''' Filled only by CarregaQuestoesFicha and kept apart from mFichas, so loading a form's items
  ''' leaves the current form list in place.
  ''' </summary>
  Private mQuestoesFichas As Collection
  Private mOrdemSet As Short
  ''' <summary>
  ''' -1 means BDClasse was never set; every data method raises 1020 while the field still holds
  ''' this value.
  ''' </summary>
  Private mTipoBanco As Short = -1
	
  ''' <summary>
  ''' The getter returns the same connection object the caller supplied, not a copy.
  ''' </summary>
  Public Property BDConexao() As ADODB.Connection
    Get
      BDConexao = mCnx
    End Get
    Set(pCnx As ADODB.Connection)
      ' After these two lines mCnx refers to pCnx itself. This class never opens or closes it, and
      ' termination only drops the reference, so the caller owns the connection's lifetime.
      mCnx = New ADODB.Connection
      mCnx = pCnx
    End Set
  End Property

  ''' <summary>
  ''' Within these methods the value is only compared with -1 as a readiness check;
  ''' CarregaFichasIndiv picks its substring function from CR77LibLogin.HSIS.BDClasse instead.
  ''' </summary>
  Public WriteOnly Property BDClasse() As Short
    Set(ByVal pTipoBanco As Short)
      mTipoBanco = pTipoBanco
    End Set
  End Property

  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal piOrdemSet As Short)
      mOrdemSet = piOrdemSet
    End Set
  End Property


  ''' <summary>
  ''' Returns the live collection. A caller that kept the reference from an earlier load keeps that
  ''' old collection, because the loaders create a new one rather than clearing it.
  ''' </summary>
  Public ReadOnly Property Fichas() As Collection
    Get
      Fichas = mFichas
    End Get
  End Property

  ''' <summary>
  ''' Same reference rule as Fichas, refreshed only by CarregaQuestoesFicha and Nothing before its
  ''' first call.
  ''' </summary>
  Public ReadOnly Property QuestoesFichas() As Collection
    Get
      QuestoesFichas = mQuestoesFichas
    End Get
  End Property

  ''' <summary>
  ''' Reads mFichas.Count, so it needs a loader to have run first; before that mFichas is Nothing
  ''' and the read raises a null reference error.
  ''' </summary>
  Public ReadOnly Property Contador() As Short
    Get
      Contador = mFichas.Count
    End Get
  End Property

  ''' <summary>
  ''' Loads one o77ParamDet per distinct form header of a company, with lookup names for lotacao,
  ''' cargo and the evaluated person's external registration. A blank pEdicao means all editions,
  ''' pConfigura 0 keeps only forms whose inclusion window contains today, and pSomenteAtivas adds
  ''' the Finalizada test. Unlike the other loaders, it traps every error itself.
  ''' </summary>
  Public Sub BuscaHeaders(ByVal pEdicao As String, ByVal pCodEmpresa As String, ByVal pConfigura As Short, Optional ByVal pSomenteAtivas As Boolean = False)
    Dim dh807RecordSet As Recordset
    ' Any error, including the 1002 and 1020 raised just below, jumps to TrataErro, which stores
    ' it and exits normally. Callers get no exception and may find mFichas unchanged, empty or
    ' partly filled.
    On Error GoTo TrataErro
    Dim oFicha As o77ParamDet = New o77ParamDet
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "BuscaHeaders", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "BuscaHeaders", , ctErr)
    End If

    If Not mFichas Is Nothing Then
      mFichas = Nothing
    End If
    mFichas = New Collection
    Err.Clear()

    sSQL = " SELECT DISTINCT ADC_PARAM.EDICAO , ADC_PARAM.NOMEAVALIACAO , ADC_PARAM_DET.TIPOAVALIACAO , ADC_PARAM.ABRANGENCIA ,"
    sSQL &= " ADC_PARAM_DET.CODLOTACAO , ADC_PARAM_DET.CODGRUPOCARGOS , ADC_PARAM_DET.CODCARGO , ADC_PARAM_DET.CODPESSOAAVALIADO ,"
    sSQL &= " ADC_PARAM_DET.NroFilial , ADC_PARAM_DET.CodPessoaRespons, ADC_PARAM_DET.Finalizada, ADC_PARAM_DET.ChvIdentificacao, "
    sSQL &= " LOTACAO.LOTDENOMINACAO, CES_CARGO.Denominacao, mteNroMatrExterno, mteNomeExtenso "

    sSQL &= " FROM ((((("
    sSQL &= " ADC_PARAM LEFT JOIN ADC_PARAM_DET  ON  ("  'JOIN
    sSQL &= " ADC_PARAM.Edicao = ADC_PARAM_DET.Edicao NULL "
    sSQL &= " AND ADC_PARAM.CodEmpresa=ADC_PARAM_DET.CodEmpresa NULL ))"
    ' The four lookup joins are left joins, so a detail row without a matching descriptor,
    ' lotacao, cargo or external registration is still returned, with Null names that the loop
    ' turns into empty strings or 0.
    sSQL &= " LEFT JOIN EMPRESA_DESCRITOR ON"  'JOIN avaliado
    sSQL &= " ADC_PARAM_DET.CodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpresa NULL )"
    sSQL &= " LEFT JOIN LOTACAO ON"  'JOIN
    sSQL &= " ADC_PARAM_DET.CodLotacao = LOTACAO.lotCodLotacao NULL )"
    sSQL &= " LEFT JOIN CES_CARGO ON"  'JOIN
    sSQL &= " ADC_PARAM_DET.CodCargo = CES_CARGO.CodCargo NULL )"
    sSQL &= " LEFT JOIN MATRICULA_EXTERNA ON"  'JOIN
    sSQL &= " ADC_PARAM_DET.CodPessoaAvaliado = MATRICULA_EXTERNA.mteCodPessoa NULL )"
    ' This filter is on an ADC_PARAM_DET column, so header rows with no matching detail, where the
    ' left join gives Null, fail it and are not returned.
    sSQL = sSQL & " WHERE ADC_PARAM_DET.CodEmpresa=$[" & pCodEmpresa & "]"
    ' A blank or space-only edition adds no edition filter, so every edition of the company is
    ' read.
    If Trim(pEdicao) <> "" Then
      sSQL = sSQL & " AND ADC_PARAM_DET.Edicao =$[" & pEdicao & "]"
    End If
    ' Both ADC_PARAM_DET.Finalizada and ADC_PARAM.Finalizada must pass the <> %1 test for a row to
    ' stay.
    If pSomenteAtivas = True Then
      sSQL = sSQL & " AND ADC_PARAM_DET.Finalizada <> %1 "
      sSQL = sSQL & " AND ADC_PARAM.Finalizada <> %1 "
    End If
    ' A row passes when no cargo, or no lotacao, matched. Otherwise the cargo's company must equal
    ' the descriptor's dcrCodEmpCargo and the lotacao's company its dcrCodEmpLotac, so only the
    ' code tables the descriptor names for this company are used.
    sSQL = sSQL & " AND (CES_CARGO.CodEmpresa IS NULL OR EMPRESA_DESCRITOR.dcrCodEmpCargo = CES_CARGO.CodEmpresa)"
    sSQL = sSQL & " AND (LOTACAO.lotCodEmpresa IS NULL OR LOTACAO.lotCodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpLotac)"

    ' With pConfigura 0, only parameters whose DataIniInclusao is on or before today and whose
    ' DataFimInclusao is on or after today are kept. Both bounds use today formatted dd/mm/yyyy
    ' behind the @ marker, and any other pConfigura value skips the date test.
    If pConfigura = 0 Then
      ' The parenthesis opened here and the one appended two lines below wrap both date tests into
      ' one condition.
      sSQL = sSQL & " and (ADC_PARAM.DataIniInclusao <= @" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
      sSQL = sSQL & " and ADC_PARAM.DataFimInclusao >= @" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
      sSQL = sSQL & ") "
    End If

    ' The ORDER BY repeats the DISTINCT column list, so rows arrive grouped by edition, evaluation
    ' name, type and scope, then by the detail columns.
    sSQL &= " ORDER BY ADC_PARAM.EDICAO ASC , ADC_PARAM.NOMEAVALIACAO ASC , ADC_PARAM_DET.TIPOAVALIACAO ASC , "
    sSQL &= " ADC_PARAM.ABRANGENCIA , ADC_PARAM_DET.CODLOTACAO ASC , ADC_PARAM_DET.CODGRUPOCARGOS ASC , "
    sSQL &= " ADC_PARAM_DET.CODCARGO ASC , ADC_PARAM_DET.CODPESSOAAVALIADO ASC , ADC_PARAM_DET.NROFILIAL ASC , "
    sSQL &= " ADC_PARAM_DET.CODPESSOARESPONS ASC , ADC_PARAM_DET.FINALIZADA ASC , ADC_PARAM_DET.CHVIDENTIFICACAO ASC"


    ' CR_Traduz turns the marked-up text into the SQL the connection runs. When it returns False,
    ' the translator's message and the generated text go into the description of error 1019, which
    ' in this method ends up in mDescErro.
    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "BuscaHeaders", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    ' Each row becomes a fresh o77ParamDet. "" & Value turns a Null into an empty string, and 0 &
    ' Value yields text such as "0" for Null or "07" for 7, which becomes 0 or 7 when the property
    ' is numeric, as Option Strict Off allows.
    Do While Not dh807RecordSet.EOF
      oFicha = New o77ParamDet
      With oFicha
        .Abrangencia = dh807RecordSet.Fields("Abrangencia").Value
        .Edicao = "" & dh807RecordSet.Fields("Edicao").Value
        .ChvIdentificacao = "" & dh807RecordSet.Fields("ChvIdentificacao").Value
        .TipoAvaliacao = 0 & dh807RecordSet.Fields("TipoAvaliacao").Value
        .NroFilial = 0 & dh807RecordSet.Fields("NroFilial").Value
        .CodLotacao = "" & dh807RecordSet.Fields("CodLotacao").Value
        .CodGrupoCargos = "" & dh807RecordSet.Fields("CodGrupoCargos").Value
        .CodCargo = "" & dh807RecordSet.Fields("CodCargo").Value
        .CodPessoaAvaliado = 0 & dh807RecordSet.Fields("CodPessoaAvaliado").Value
        .CodPessoaRespons = 0 & dh807RecordSet.Fields("CodPessoaRespons").Value
        .Finalizada = 0 & dh807RecordSet.Fields("Finalizada").Value
        .AvalNomeLotacao = "" & dh807RecordSet.Fields("lotDenominacao").Value
        .AvalNomeCargo = "" & dh807RecordSet.Fields("Denominacao").Value
        .AvalNroMatr = 0 & dh807RecordSet.Fields("mteNroMatrExterno").Value
        .AvalNomeExtenso = "" & dh807RecordSet.Fields("mteNomeExtenso").Value
      End With
      mFichas.Add(oFicha)
      dh807RecordSet.MoveNext()
      VB6Methods.DoEvents6()
    Loop

' Reached both after a normal end of the loop and through Resume from TrataErro. The recordset is
' closed only when it exists and is open, because an error before Execute leaves it Nothing.
ExitProcedure:
    If Not dh807RecordSet Is Nothing AndAlso dh807RecordSet.State = ObjectStateEnum.adStateOpen Then dh807RecordSet.Close()
    dh807RecordSet = Nothing
    Exit Sub

' Only records the error; Resume ExitProcedure then runs the cleanup and leaves the Sub.
TrataErro:
    mCodErro = Err.Number
    mDescErro = Err.Description

    Resume ExitProcedure

    Resume
  End Sub

  ''' <summary>
  ''' Loads the form headers of a company for a given set of evaluated people, without the lookup
  ''' names and without Abrangencia. It has no error handler, so the 1002, 1020 and 1019 raises and
  ''' any database error reach the caller.
  ''' </summary>
  Public Sub BuscaHeadersPessoas(ByVal pEdicao As String, ByVal pCodEmpresa As String, ByVal pPessoas As Collection)
    Dim dh807RecordSet As Recordset
    Dim oFicha As o77ParamDet = New o77ParamDet
    Dim sSQL As String
    Dim iCont As Short
    Dim iPessoas As Short

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "BuscaHeadersPessoas", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "BuscaHeadersPessoas", , ctErr)
    End If

    If Not mFichas Is Nothing Then
      mFichas = Nothing
    End If
    mFichas = New Collection
    Err.Clear()

    sSQL = "SELECT DISTINCT ADC_PARAM.Edicao, ADC_PARAM.NomeAvaliacao, "
    sSQL = sSQL & " ADC_PARAM_DET.TipoAvaliacao, "
    sSQL = sSQL & " ADC_PARAM_DET.CodLotacao, ADC_PARAM_DET.CodGrupoCargos, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCargo, ADC_PARAM_DET.CodPessoaAvaliado, ADC_PARAM_DET.NroFilial, "
    sSQL = sSQL & " ADC_PARAM_DET.CodPessoaRespons, ADC_PARAM_DET.Finalizada, ADC_PARAM_DET.ChvIdentificacao "
    sSQL = sSQL & " FROM (ADC_PARAM LEFT JOIN ADC_PARAM_DET ON "  'LEFT JOIN
    sSQL = sSQL & " (ADC_PARAM.Edicao = ADC_PARAM_DET.Edicao AND "
    sSQL = sSQL & " ADC_PARAM.CodEmpresa = ADC_PARAM_DET.CodEmpresa)) "
    sSQL = sSQL & " WHERE ADC_PARAM_DET.CodEmpresa=$[" & pCodEmpresa & "]"
    If Trim(pEdicao) <> "" Then
      sSQL = sSQL & " AND ADC_PARAM_DET.Edicao =$[" & pEdicao & "]"
    End If
    ' Always applied here, with no pSomenteAtivas switch.
    sSQL = sSQL & " AND ADC_PARAM_DET.Finalizada <> %1 "

    ' Items are written unquoted and separated by commas: people 10 and 25 give "IN (10,25)". An
    ' empty collection adds no person filter, so all evaluated people of the company come back.
    If pPessoas.Count > 0 Then
      sSQL = sSQL & " AND ADC_PARAM_DET.CodPessoaAvaliado IN ("
      For iPessoas = 1 To pPessoas.Count
        If iPessoas > 1 Then sSQL = sSQL & ","
        sSQL = sSQL & pPessoas.Item(iPessoas)
      Next iPessoas
      sSQL = sSQL & ") "
    End If

    sSQL = sSQL & " ORDER BY ADC_PARAM.Edicao ASC, ADC_PARAM.NomeAvaliacao ASC , "
    sSQL = sSQL & " ADC_PARAM_DET.TipoAvaliacao ASC, "

    sSQL = sSQL & " ADC_PARAM_DET.CodLotacao ASC, ADC_PARAM_DET.CodGrupoCargos ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCargo ASC, ADC_PARAM_DET.CodPessoaAvaliado ASC, ADC_PARAM_DET.NroFilial ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodPessoaRespons ASC, ADC_PARAM_DET.Finalizada ASC, ADC_PARAM_DET.ChvIdentificacao ASC "

    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "BuscaHeadersPessoas", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    ' Only the detail columns are copied; the Abrangencia, CodEmpresa and name properties of each
    ' object keep whatever a new o77ParamDet holds.
    Do While Not dh807RecordSet.EOF
      oFicha = New o77ParamDet
      With oFicha
        .Edicao = "" & dh807RecordSet.Fields("Edicao").Value
        .ChvIdentificacao = "" & dh807RecordSet.Fields("ChvIdentificacao").Value
        .TipoAvaliacao = 0 & dh807RecordSet.Fields("TipoAvaliacao").Value
        .NroFilial = 0 & dh807RecordSet.Fields("NroFilial").Value
        .CodLotacao = "" & dh807RecordSet.Fields("CodLotacao").Value
        .CodGrupoCargos = "" & dh807RecordSet.Fields("CodGrupoCargos").Value
        .CodCargo = "" & dh807RecordSet.Fields("CodCargo").Value
        .CodPessoaAvaliado = 0 & dh807RecordSet.Fields("CodPessoaAvaliado").Value
        .CodPessoaRespons = 0 & dh807RecordSet.Fields("CodPessoaRespons").Value
        .Finalizada = 0 & dh807RecordSet.Fields("Finalizada").Value
      End With
      mFichas.Add(oFicha)
      dh807RecordSet.MoveNext()
      VB6Methods.DoEvents6()
    Loop

    dh807RecordSet.Close()
    dh807RecordSet = Nothing
    Exit Sub
  End Sub

  ''' <summary>
  ''' Loads every detail row of a company as one object per competency item, with CodCompetencia,
  ''' NroItem, CodItemCompet and PesoItem filled. A blank pEdicao and a blank pChave each drop their
  ''' filter.
  ''' </summary>
  Public Sub Carrega(ByVal pEdicao As String, ByVal pCodEmpresa As String, ByVal pChave As String, Optional ByVal pSomenteAtivas As Boolean = False)
    Dim dh807RecordSet As Recordset
    Dim oFicha As o77ParamDet = New o77ParamDet
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "Carrega", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Carrega", , ctErr)
    End If

    If Not mFichas Is Nothing Then
      mFichas = Nothing
    End If
    mFichas = New Collection
    Err.Clear()

    sSQL = "SELECT DISTINCT ADC_PARAM.CodEmpresa, ADC_PARAM.Edicao, ADC_PARAM_DET.ChvIdentificacao, ADC_PARAM.NomeAvaliacao, "
    sSQL = sSQL & " ADC_PARAM_DET.TipoAvaliacao, ADC_PARAM.Abrangencia, "
    sSQL = sSQL & " ADC_PARAM_DET.CodLotacao, ADC_PARAM_DET.CodGrupoCargos, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCargo, ADC_PARAM_DET.CodPessoaAvaliado, ADC_PARAM_DET.NroFilial, "
    sSQL = sSQL & " ADC_PARAM_DET.CodPessoaRespons, ADC_PARAM_DET.Finalizada, "
    ' Because the item columns are in the DISTINCT list, each question keeps its own row;
    ' CarregaFichas leaves them out and gets one row per form instead.
    sSQL = sSQL & " ADC_PARAM_DET.CodCompetencia, ADC_PARAM_DET.NroItem, ADC_PARAM_DET.CodItemCompet, ADC_PARAM_DET.PesoItem "
    sSQL = sSQL & " FROM (ADC_PARAM LEFT JOIN ADC_PARAM_DET ON "  'LEFT JOIN
    sSQL = sSQL & " (ADC_PARAM.Edicao = ADC_PARAM_DET.Edicao AND "
    sSQL = sSQL & " ADC_PARAM.CodEmpresa = ADC_PARAM_DET.CodEmpresa)) "
    sSQL = sSQL & " WHERE ADC_PARAM_DET.CodEmpresa=$[" & pCodEmpresa & "]"
    If Trim(pEdicao) <> "" Then
      ' The edition is tested on ADC_PARAM here, which the join already equates with
      ' ADC_PARAM_DET.Edicao, so the result is the same as a filter on the detail column.
      sSQL = sSQL & " AND ADC_PARAM.Edicao =$[" & pEdicao & "]"
    End If
    If Trim(pChave) <> "" Then
      sSQL = sSQL & " AND ADC_PARAM_DET.ChvIdentificacao=$[" & pChave & "]"
    End If
    If pSomenteAtivas = True Then
      sSQL = sSQL & " AND ADC_PARAM_DET.Finalizada <> %1 "
    End If

    sSQL = sSQL & " ORDER BY ADC_PARAM.CodEmpresa ASC, ADC_PARAM.Edicao ASC, ADC_PARAM_DET.ChvIdentificacao ASC, ADC_PARAM.NomeAvaliacao ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.TipoAvaliacao ASC, ADC_PARAM.Abrangencia ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodLotacao ASC, ADC_PARAM_DET.CodGrupoCargos ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCargo ASC, ADC_PARAM_DET.CodPessoaAvaliado ASC, ADC_PARAM_DET.NroFilial ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodPessoaRespons ASC, ADC_PARAM_DET.Finalizada ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCompetencia ASC, ADC_PARAM_DET.NroItem ASC, ADC_PARAM_DET.CodItemCompet ASC, ADC_PARAM_DET.PesoItem ASC "

    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    ' Same conversions as in BuscaHeaders, except that Abrangencia also gets the 0 prefix here, so
    ' a Null scope becomes 0.
    Do While Not dh807RecordSet.EOF
      oFicha = New o77ParamDet
      With oFicha
        .Abrangencia = 0 & dh807RecordSet.Fields("Abrangencia").Value
        .CodEmpresa = "" & dh807RecordSet.Fields("CodEmpresa").Value
        .Edicao = "" & dh807RecordSet.Fields("Edicao").Value
        .ChvIdentificacao = "" & dh807RecordSet.Fields("ChvIdentificacao").Value
        .CodCompetencia = "" & dh807RecordSet.Fields("CodCompetencia").Value
        .CodItemCompet = "" & dh807RecordSet.Fields("CodItemCompet").Value
        .TipoAvaliacao = 0 & dh807RecordSet.Fields("TipoAvaliacao").Value
        .NroFilial = 0 & dh807RecordSet.Fields("NroFilial").Value
        .CodLotacao = "" & dh807RecordSet.Fields("CodLotacao").Value
        .CodGrupoCargos = "" & dh807RecordSet.Fields("CodGrupoCargos").Value
        .CodCargo = "" & dh807RecordSet.Fields("CodCargo").Value
        .CodPessoaAvaliado = 0 & dh807RecordSet.Fields("CodPessoaAvaliado").Value
        .CodPessoaRespons = 0 & dh807RecordSet.Fields("CodPessoaRespons").Value
        .NroItem = 0 & dh807RecordSet.Fields("NroItem").Value
        .PesoItem = 0 & dh807RecordSet.Fields("PesoItem").Value
        .Finalizada = dh807RecordSet.Fields("Finalizada").Value
      End With
      mFichas.Add(oFicha)
      dh807RecordSet.MoveNext()
      VB6Methods.DoEvents6()
    Loop

    dh807RecordSet.Close()
    dh807RecordSet = Nothing
    Exit Sub
  End Sub

  ''' <summary>
  ''' Loads the forms of a company whose identification key starts with the prefix of
  ''' pChaveOrganizacional, leaving out the form with exactly that key, one object per form. Only
  ''' editions that also have rows in ADC_TIPO_FICHAS are read, because both joins are inner joins.
  ''' </summary>
  Public Sub CarregaFichasIndiv(ByVal pEdicao As String, ByVal pCodEmpresa As String, ByVal pChaveOrganizacional As String, Optional ByVal pSomenteAtivas As Boolean = False)
    Dim dh807RecordSet As Recordset
    Dim oFicha As o77ParamDet = New o77ParamDet
    Dim sSQL As String
    Dim sSubstring As String
    Dim iLen As Short

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "CarregaFichasIndiv", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "CarregaFichasIndiv", , ctErr)
    End If

    If Not mFichas Is Nothing Then
      mFichas = Nothing
    End If
    mFichas = New Collection
    Err.Clear()

    sSQL = "SELECT DISTINCT ADC_PARAM.CodEmpresa, ADC_PARAM.Edicao, ADC_PARAM_DET.ChvIdentificacao, ADC_PARAM.NomeAvaliacao, "
    sSQL = sSQL & " ADC_PARAM_DET.TipoAvaliacao, ADC_PARAM.Abrangencia, "
    sSQL = sSQL & " ADC_PARAM_DET.CodLotacao, ADC_PARAM_DET.CodGrupoCargos, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCargo, ADC_PARAM_DET.CodPessoaAvaliado, ADC_PARAM_DET.NroFilial, "
    sSQL = sSQL & " ADC_PARAM_DET.CodPessoaRespons, ADC_PARAM_DET.Finalizada "
    sSQL = sSQL & " FROM (( ADC_PARAM "
    sSQL = sSQL & " inner join ADC_TIPO_FICHAS ON "
    sSQL = sSQL & " (ADC_PARAM.CodEmpresa = ADC_TIPO_FICHAS.CodEmpresa "
    sSQL = sSQL & " AND ADC_PARAM.Edicao = ADC_TIPO_FICHAS.Edicao))"
    sSQL = sSQL & " INNER JOIN ADC_PARAM_DET ON"
    sSQL = sSQL & " (ADC_TIPO_FICHAS.CodEmpresa = ADC_PARAM_DET.CodEmpresa"
    sSQL = sSQL & " AND ADC_TIPO_FICHAS.Edicao = ADC_PARAM_DET.Edicao))"

    sSQL = sSQL & " WHERE ADC_PARAM_DET.CodEmpresa=$[" & pCodEmpresa & "]"
    If Trim(pEdicao) <> "" Then
      sSQL = sSQL & " AND ADC_PARAM.Edicao =$[" & pEdicao & "]"
    End If
    If Trim(pChaveOrganizacional) <> "" Then
      ' iLen is the position just after the last "#". For "AB#CD#", LastIndexOf gives 5 and iLen
      ' is 6; with no "#" at all, iLen is 0.
      iLen = CShort(pChaveOrganizacional.LastIndexOf("#") + 1)
      sSubstring = ""
      ' The substring function name differs per database, so it is chosen from the global
      ' CR77LibLogin.HSIS.BDClasse: MID for DB2, SUBSTR for Informix and SUBSTRING for any other
      ' class.
      Select Case CR77LibLogin.HSIS.BDClasse
        Case VB6.enuBancoClasse.enuClasseDb2 'db2
          sSubstring = " MID("
        Case VB6.enuBancoClasse.enuClasseInfx  'informix
          sSubstring = " SUBSTR("
        Case Else 'sql server
          sSubstring = " SUBSTRING("
      End Select
      ' Compares the part of ChvIdentificacao that starts at %1 and is %iLen long with the key
      ' minus its last character. For "AB#CD#", that is the first 6 characters against "AB#CD".
      sSQL = sSQL & " AND " & sSubstring & "ADC_PARAM_DET.ChvIdentificacao, %1, %" & iLen & ") =$[" & pChaveOrganizacional.Substring(0, pChaveOrganizacional.Length - 1) & "]"
    End If

    ' Added whether or not the key is blank, so the exact form named by pChaveOrganizacional is
    ' left out of the result.
    sSQL = sSQL & " AND ADC_PARAM_DET.ChvIdentificacao <> $[" & pChaveOrganizacional & "] "

    If pSomenteAtivas = True Then
      sSQL = sSQL & " AND ADC_PARAM_DET.Finalizada <> %1 "
    End If

    sSQL = sSQL & " ORDER BY ADC_PARAM.CodEmpresa ASC, ADC_PARAM.Edicao ASC, ADC_PARAM_DET.ChvIdentificacao ASC, ADC_PARAM.NomeAvaliacao ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.TipoAvaliacao ASC, ADC_PARAM.Abrangencia ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodLotacao ASC, ADC_PARAM_DET.CodGrupoCargos ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCargo ASC, ADC_PARAM_DET.CodPessoaAvaliado ASC, ADC_PARAM_DET.NroFilial ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodPessoaRespons ASC, ADC_PARAM_DET.Finalizada ASC "


    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "CarregaFichasIndiv", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    Do While Not dh807RecordSet.EOF
      oFicha = New o77ParamDet
      With oFicha
        .Abrangencia = 0 & dh807RecordSet.Fields("Abrangencia").Value
        .CodEmpresa = "" & dh807RecordSet.Fields("CodEmpresa").Value
        .Edicao = "" & dh807RecordSet.Fields("Edicao").Value
        .ChvIdentificacao = "" & dh807RecordSet.Fields("ChvIdentificacao").Value
        .TipoAvaliacao = 0 & dh807RecordSet.Fields("TipoAvaliacao").Value
        .NroFilial = 0 & dh807RecordSet.Fields("NroFilial").Value
        .CodLotacao = "" & dh807RecordSet.Fields("CodLotacao").Value
        .CodGrupoCargos = "" & dh807RecordSet.Fields("CodGrupoCargos").Value
        .CodCargo = "" & dh807RecordSet.Fields("CodCargo").Value
        .CodPessoaAvaliado = 0 & dh807RecordSet.Fields("CodPessoaAvaliado").Value
        .CodPessoaRespons = 0 & dh807RecordSet.Fields("CodPessoaRespons").Value
        .Finalizada = dh807RecordSet.Fields("Finalizada").Value
      End With
      mFichas.Add(oFicha)
      dh807RecordSet.MoveNext()
      VB6Methods.DoEvents6()
    Loop

    dh807RecordSet.Close()
    dh807RecordSet = Nothing
    Exit Sub

  End Sub

  ''' <summary>
  ''' Loads into mQuestoesFichas all detail rows, that is the items, of the form pFD names by
  ''' company, edition and key. Rows failing the Finalizada &lt;&gt; %1 test are skipped, and the
  ''' rest come in competency and item order.
  ''' </summary>
  Public Sub CarregaQuestoesFicha(ByVal pFD As AvlDsp.o77ParamDet)
    Dim dh807RecordSet As Recordset
    Dim oFicha As o77ParamDet = New o77ParamDet
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "CarregaQuestoesFicha", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "CarregaQuestoesFicha", , ctErr)
    End If

    ' Only mQuestoesFichas is rebuilt, so Fichas still returns the last form list while a form's
    ' items are loaded.
    If Not mQuestoesFichas Is Nothing Then
      mQuestoesFichas = Nothing
    End If
    mQuestoesFichas = New Collection
    Err.Clear()

    sSQL = "SELECT *"
    sSQL = sSQL & " FROM ADC_PARAM_DET "
    sSQL = sSQL & " WHERE CodEmpresa=$[" & pFD.CodEmpresa & "]"
    sSQL = sSQL & " AND Edicao =$[" & pFD.Edicao & "]"
    sSQL = sSQL & " AND ChvIdentificacao = $[" & pFD.ChvIdentificacao & "] "
    sSQL = sSQL & " AND Finalizada <> %1 "
    sSQL = sSQL & " ORDER BY ChvIdentificacao ASC, CodCompetencia ASC, CodItemCompet ASC "

    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "CarregaQuestoesFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    ' SELECT * returns every column, but only the properties below are copied, and PesoItem is not
    ' among them.
    Do While Not dh807RecordSet.EOF
      oFicha = New o77ParamDet
      With oFicha
        .CodEmpresa = "" & dh807RecordSet.Fields("CodEmpresa").Value
        .Edicao = "" & dh807RecordSet.Fields("Edicao").Value
        .ChvIdentificacao = "" & dh807RecordSet.Fields("ChvIdentificacao").Value
        .CodCompetencia = "" & dh807RecordSet.Fields("CodCompetencia").Value
        .CodItemCompet = "" & dh807RecordSet.Fields("CodItemCompet").Value
        .TipoAvaliacao = 0 & dh807RecordSet.Fields("TipoAvaliacao").Value
        .NroFilial = 0 & dh807RecordSet.Fields("NroFilial").Value
        .CodLotacao = "" & dh807RecordSet.Fields("CodLotacao").Value
        .CodGrupoCargos = "" & dh807RecordSet.Fields("CodGrupoCargos").Value
        .CodCargo = "" & dh807RecordSet.Fields("CodCargo").Value
        .CodPessoaAvaliado = 0 & dh807RecordSet.Fields("CodPessoaAvaliado").Value
        .CodPessoaRespons = 0 & dh807RecordSet.Fields("CodPessoaRespons").Value
        .NroItem = 0 & dh807RecordSet.Fields("NroItem").Value
        .Finalizada = dh807RecordSet.Fields("Finalizada").Value
      End With
      mQuestoesFichas.Add(oFicha)
      dh807RecordSet.MoveNext()
      VB6Methods.DoEvents6()
    Loop

    dh807RecordSet.Close()
    dh807RecordSet = Nothing
    Exit Sub
  End Sub

  ''' <summary>
  ''' Same joins, filters and ordering as CarregaFichasIndiv, but with an exact match on pChave,
  ''' where a blank value means all keys. It gives one object per form, with no item columns.
  ''' </summary>
  Public Sub CarregaFichas(ByVal pEdicao As String, ByVal pCodEmpresa As String, ByVal pChave As String, Optional ByVal pSomenteAtivas As Boolean = False)
    Dim dh807RecordSet As Recordset
    Dim oFicha As o77ParamDet = New o77ParamDet
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "CarregaFichas", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "CarregaFichas", , ctErr)
    End If

    If Not mFichas Is Nothing Then
      mFichas = Nothing
    End If
    mFichas = New Collection
    Err.Clear()

    ' Without the item columns, DISTINCT collapses all item rows of a form into one, as long as
    ' the selected columns agree across its items.
    sSQL = "SELECT DISTINCT ADC_PARAM.CodEmpresa, ADC_PARAM.Edicao, ADC_PARAM_DET.ChvIdentificacao, ADC_PARAM.NomeAvaliacao, "
    sSQL = sSQL & " ADC_PARAM_DET.TipoAvaliacao, ADC_PARAM.Abrangencia, "
    sSQL = sSQL & " ADC_PARAM_DET.CodLotacao, ADC_PARAM_DET.CodGrupoCargos, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCargo, ADC_PARAM_DET.CodPessoaAvaliado, ADC_PARAM_DET.NroFilial, "
    sSQL = sSQL & " ADC_PARAM_DET.CodPessoaRespons, ADC_PARAM_DET.Finalizada "
    sSQL = sSQL & " FROM (( ADC_PARAM "
    sSQL = sSQL & " inner join ADC_TIPO_FICHAS ON "
    sSQL = sSQL & " (ADC_PARAM.CodEmpresa = ADC_TIPO_FICHAS.CodEmpresa "
    sSQL = sSQL & " AND ADC_PARAM.Edicao = ADC_TIPO_FICHAS.Edicao))"
    sSQL = sSQL & " INNER JOIN ADC_PARAM_DET ON"
    sSQL = sSQL & " (ADC_TIPO_FICHAS.CodEmpresa = ADC_PARAM_DET.CodEmpresa"
    sSQL = sSQL & " AND ADC_TIPO_FICHAS.Edicao = ADC_PARAM_DET.Edicao))"

    sSQL = sSQL & " WHERE ADC_PARAM_DET.CodEmpresa=$[" & pCodEmpresa & "]"
    If Trim(pEdicao) <> "" Then
      sSQL = sSQL & " AND ADC_PARAM.Edicao =$[" & pEdicao & "]"
    End If
    If Trim(pChave) <> "" Then
      sSQL = sSQL & " AND ADC_PARAM_DET.ChvIdentificacao=$[" & pChave & "]"
    End If
    If pSomenteAtivas = True Then
      sSQL = sSQL & " AND ADC_PARAM_DET.Finalizada <> %1 "
    End If

    sSQL = sSQL & " ORDER BY ADC_PARAM.CodEmpresa ASC, ADC_PARAM.Edicao ASC, ADC_PARAM_DET.ChvIdentificacao ASC, ADC_PARAM.NomeAvaliacao ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.TipoAvaliacao ASC, ADC_PARAM.Abrangencia ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodLotacao ASC, ADC_PARAM_DET.CodGrupoCargos ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodCargo ASC, ADC_PARAM_DET.CodPessoaAvaliado ASC, ADC_PARAM_DET.NroFilial ASC, "
    sSQL = sSQL & " ADC_PARAM_DET.CodPessoaRespons ASC, ADC_PARAM_DET.Finalizada ASC "


    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "CarregaFichas", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    Do While Not dh807RecordSet.EOF
      oFicha = New o77ParamDet
      With oFicha
        .Abrangencia = 0 & dh807RecordSet.Fields("Abrangencia").Value
        .CodEmpresa = "" & dh807RecordSet.Fields("CodEmpresa").Value
        .Edicao = "" & dh807RecordSet.Fields("Edicao").Value
        .ChvIdentificacao = "" & dh807RecordSet.Fields("ChvIdentificacao").Value
        .TipoAvaliacao = 0 & dh807RecordSet.Fields("TipoAvaliacao").Value
        .NroFilial = 0 & dh807RecordSet.Fields("NroFilial").Value
        .CodLotacao = "" & dh807RecordSet.Fields("CodLotacao").Value
        .CodGrupoCargos = "" & dh807RecordSet.Fields("CodGrupoCargos").Value
        .CodCargo = "" & dh807RecordSet.Fields("CodCargo").Value
        .CodPessoaAvaliado = 0 & dh807RecordSet.Fields("CodPessoaAvaliado").Value
        .CodPessoaRespons = 0 & dh807RecordSet.Fields("CodPessoaRespons").Value
        .Finalizada = dh807RecordSet.Fields("Finalizada").Value
      End With
      mFichas.Add(oFicha)
      dh807RecordSet.MoveNext()
      VB6Methods.DoEvents6()
    Loop

    dh807RecordSet.Close()
    dh807RecordSet = Nothing
    Exit Sub

  End Sub

  ''' <summary>
  ''' Inserts one detail row built from pObjeto, with all fifteen columns given explicitly. It
  ''' raises 15 when BuscaChave finds a row with the same five key columns.
  ''' </summary>
  Public Sub Inclui(ByVal pObjeto As o77ParamDet)
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "Inclui", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Inclui", , ctErr)
    End If

    ' mCodErro keeps the value 15 after this raise as well.
    If BuscaChave(pObjeto) Then
      mCodErro = 15
      Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
    End If

    sSQL = "INSERT INTO ADC_PARAM_DET ("
    sSQL = sSQL & " CodEmpresa"
    sSQL = sSQL & ", Edicao"
    sSQL = sSQL & ", ChvIdentificacao "
    sSQL = sSQL & ", CodCompetencia"
    sSQL = sSQL & ", CodItemCompet"
    sSQL = sSQL & ", TipoAvaliacao"
    sSQL = sSQL & ", NroFilial"
    sSQL = sSQL & ", CodLotacao"
    sSQL = sSQL & ", CodGrupoCargos"
    sSQL = sSQL & ", CodCargo"
    sSQL = sSQL & ", CodPessoaAvaliado"
    sSQL = sSQL & ", CodPessoaRespons"
    sSQL = sSQL & ", NroItem"
    sSQL = sSQL & ", PesoItem"
    sSQL = sSQL & ", Finalizada"
    sSQL = sSQL & ") VALUES ("

    ' Each value goes either inside $[...], after %, or, for PesoItem, after #. For TipoAvaliacao
    ' 2 and NroFilial 3, this part reads "],%2,%3", following the order of the column list above.
    With pObjeto
      sSQL = sSQL & "$[" & .CodEmpresa
      sSQL = sSQL & "],$[" & .Edicao
      sSQL = sSQL & "],$[" & .ChvIdentificacao
      sSQL = sSQL & "],$[" & .CodCompetencia
      sSQL = sSQL & "],$[" & .CodItemCompet
      sSQL = sSQL & "],%" & .TipoAvaliacao
      sSQL = sSQL & ",%" & .NroFilial
      sSQL = sSQL & ",$[" & .CodLotacao
      sSQL = sSQL & "],$[" & .CodGrupoCargos
      sSQL = sSQL & "],$[" & .CodCargo
      sSQL = sSQL & "],%" & .CodPessoaAvaliado
      sSQL = sSQL & ",%" & .CodPessoaRespons
      sSQL = sSQL & ",%" & .NroItem
      sSQL = sSQL & ",#" & .PesoItem
      sSQL = sSQL & ",%" & .Finalizada
      sSQL = sSQL & ")"

    End With

    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        mCnx.Execute(.CR_SQLGerado, , -1)
      Else
        Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

  End Sub

  ''' <summary>
  ''' Updates the non-key columns of one existing item row and raises 15 when BuscaChave finds none,
  ''' so it never creates rows.
  ''' </summary>
  Public Sub Edita(ByVal pObjeto As o77ParamDet)
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "Edita", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Edita", , ctErr)
    End If
    If Not BuscaChave(pObjeto) Then
      mCodErro = 15
      Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
    End If

    With pObjeto
      sSQL = "UPDATE ADC_PARAM_DET SET "
      sSQL = sSQL & " TipoAvaliacao =%" & .TipoAvaliacao
      sSQL = sSQL & ", NroFilial =%" & .NroFilial
      sSQL = sSQL & ", CodLotacao =$[" & .CodLotacao & "]"
      sSQL = sSQL & ", CodGrupoCargos =$[" & .CodGrupoCargos & "]"
      sSQL = sSQL & ", CodCargo =$[" & .CodCargo & "]"
      sSQL = sSQL & ", CodPessoaAvaliado =%" & .CodPessoaAvaliado
      sSQL = sSQL & ", CodPessoaRespons =%" & .CodPessoaRespons
      sSQL = sSQL & ", NroItem =%" & .NroItem
      sSQL = sSQL & ", PesoItem =#" & .PesoItem
      sSQL = sSQL & ", Finalizada =%" & .Finalizada
      ' The five key columns appear only in this WHERE, so this method cannot change a row's key.
      sSQL = sSQL & " WHERE Edicao = $[" & .Edicao & "]"
      sSQL = sSQL & " AND CodEmpresa = $[" & .CodEmpresa & "]"
      sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
      sSQL = sSQL & " AND CodCompetencia = $[" & .CodCompetencia & "]"
      sSQL = sSQL & " AND CodItemCompet = $[" & .CodItemCompet & "]"
    End With
    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        mCnx.Execute(.CR_SQLGerado, , -1)
      Else
        Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

  End Sub

  ''' <summary>
  ''' Reports whether any detail row matches, in one of two modes chosen by whether pCodPessoas has
  ''' items. With people, it looks for the edition, pObjeto's TipoAvaliacao and any of those
  ''' evaluated people, ignoring company and key. Without people, it looks for the edition, company
  ''' and key of pObjeto.
  ''' </summary>
  Public Function ExisteFichaIndiv(ByVal pObjeto As o77ParamDet, ByVal pCodPessoas As Collection) As Boolean
    Dim dh807RecordSet As Recordset
    Dim sSQL As String
    Dim iLoop As Short
    Dim iPessoas As Short

    sSQL = ""

    If mCnx Is Nothing Then
      ' Error sources in this function read "ExisteFicha", not the function's own name.
      Err.Raise(1002, ctObj & "ExisteFicha", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "ExisteFicha", , ctErr)
    End If

    sSQL = "SELECT * FROM ADC_PARAM_DET "
    sSQL = sSQL & " WHERE Edicao=$[" & pObjeto.Edicao & "]"
    If pCodPessoas.Count > 0 Then
      sSQL = sSQL & " AND TipoAvaliacao =%" & pObjeto.TipoAvaliacao
      sSQL = sSQL & " AND CodPessoaAvaliado IN LIST ("
      For iPessoas = 1 To pCodPessoas.Count
        sSQL = sSQL & " %" & pCodPessoas.Item(iPessoas) & ","
      Next iPessoas
      ' Each person adds " %n,", so the last comma is cut: people 10 and 25 give " %10, %25," and
      ' then " %10, %25" before the closing parenthesis.
      sSQL = Left(sSQL, VB6Methods.Len6(sSQL) - 1)
      sSQL = sSQL & ") "
    Else
      sSQL = sSQL & " AND CodEmpresa=$[" & pObjeto.CodEmpresa & "]"
      sSQL = sSQL & " AND ChvIdentificacao = $[" & pObjeto.ChvIdentificacao & "]"
    End If

    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "ExisteFicha", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    ' Only EOF is checked, so the answer is True as soon as one row exists, and no row is read.
    If dh807RecordSet.EOF Then
      ExisteFichaIndiv = False
    Else
      ExisteFichaIndiv = True
    End If

    dh807RecordSet.Close()
    dh807RecordSet = Nothing

  End Function

  ''' <summary>
  ''' True when the edition has any detail row with TipoAvaliacao %2, in any company, since no
  ''' company filter is applied.
  ''' </summary>
  Public Function ExisteFichasMetas(ByVal pEdicao As String) As Boolean
    Dim dh807RecordSet As Recordset
    Dim sSQL As String
    Dim iLoop As Short

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "ExisteFichasMetas", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "ExisteFichasMetas", , ctErr)
    End If

    sSQL = "SELECT * FROM ADC_PARAM_DET "
    sSQL = sSQL & " WHERE Edicao=$[" & pEdicao & "]"
    sSQL = sSQL & " AND TipoAvaliacao =%2"

    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "ExisteFichasMetas", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If dh807RecordSet.EOF Then
      ExisteFichasMetas = False
    Else
      ExisteFichasMetas = True
    End If

    dh807RecordSet.Close()
    dh807RecordSet = Nothing

  End Function

  ''' <summary>
  ''' Looks up one item row by the five columns that Inclui and Edita treat as its key: edition,
  ''' company, identification key, competency and competency item. It returns True when at least one
  ''' row matches.
  ''' </summary>
  Public Function BuscaChave(ByVal pObjeto As o77ParamDet) As Boolean
    Dim dh807RecordSet As Recordset
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
    End If

    sSQL = "SELECT * FROM ADC_PARAM_DET "
    sSQL = sSQL & " WHERE Edicao=$[" & pObjeto.Edicao & "]"
    sSQL = sSQL & " AND CodEmpresa=$[" & pObjeto.CodEmpresa & "]"
    sSQL = sSQL & " AND ChvIdentificacao = $[" & pObjeto.ChvIdentificacao & "]"
    sSQL = sSQL & " AND CodCompetencia = $[" & pObjeto.CodCompetencia & "]"
    sSQL = sSQL & " AND CodItemCompet = $[" & pObjeto.CodItemCompet & "]"

    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If dh807RecordSet.EOF Then
      BuscaChave = False
    Else
      BuscaChave = True
    End If

    dh807RecordSet.Close()
    dh807RecordSet = Nothing

  End Function

  ''' <summary>
  ''' Sets Finalizada to pObjeto.Finalizada on every item row of the form given by edition, company
  ''' and key. It returns False without writing when the form has no rows, and True after the
  ''' update.
  ''' </summary>
  Public Function SetFinalizada(ByVal pObjeto As AvlDsp.o77ParamDet) As Boolean
    Dim dh807RecordSet As Recordset
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "SetFinalizada", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "SetFinalizada", , ctErr)
    End If

    sSQL = "SELECT * FROM ADC_PARAM_DET "
    sSQL = sSQL & " WHERE Edicao=$[" & pObjeto.Edicao & "]"
    sSQL = sSQL & " AND CodEmpresa=$[" & pObjeto.CodEmpresa & "]"
    sSQL = sSQL & " AND ChvIdentificacao = $[" & pObjeto.ChvIdentificacao & "]"

    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "SetFinalizada", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    If dh807RecordSet.EOF Then
      SetFinalizada = False
    Else

      ' One UPDATE changes all items of the form together, not a single competency item.
      sSQL = "UPDATE ADC_PARAM_DET Set Finalizada = %" & pObjeto.Finalizada
      sSQL = sSQL & " WHERE Edicao=$[" & pObjeto.Edicao & "]"
      sSQL = sSQL & " AND CodEmpresa=$[" & pObjeto.CodEmpresa & "]"
      sSQL = sSQL & " AND ChvIdentificacao = $[" & pObjeto.ChvIdentificacao & "]"
      With CR77Lib.oSQL
        If .CR_Traduz(sSQL, False) Then
          mCnx.Execute(.CR_SQLGerado, , -1)
        Else
          Err.Raise(1019, ctObj & "SetFinalizada", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      SetFinalizada = True
    End If

    ' The selection recordset stays open across the UPDATE and is closed here on both branches.
    dh807RecordSet.Close()
    dh807RecordSet = Nothing

  End Function

  ''' <summary>
  ''' Deletes a form's detail rows. With pEdita 1 it removes only the ADC_PARAM_DET rows, without a
  ''' prompt. Otherwise it asks the user and, on Yes, also removes the form's ADC_PARAM_DET_TPAVAL
  ''' and ADC_FICHA_TAB rows.
  ''' </summary>
  Public Sub Exclui(ByVal pObjeto As o77ParamDet, Optional ByVal pEdita As Short = 0)
    Dim dh807RecordSet As Recordset
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "Exclui", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "Exclui", , ctErr)
    End If


    With pObjeto
      ' Looks for tabulated entries of this edition and key whose Nota or NotaConsensual is above
      ' -1.
      sSQL = "SELECT * FROM ADC_FICHA_TAB WHERE "
      sSQL = sSQL & " Edicao = $[" & .Edicao & "]"
      sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
      sSQL = sSQL & " AND (Nota > #-1 or NotaConsensual > #-1)"
    End With
    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    ' The message is only a warning: the method goes on to the deletes whether or not such entries
    ' exist.
    If Not dh807RecordSet.EOF Then
      VB6Methods.MsgBox6("Existem fichas tabuladas a partir deste modelo!", MsgBoxStyle.Critical, "Aviso")
    End If
    dh807RecordSet.Close()

    ' pEdita 1 skips the confirmation and the deletes on the related tables; any other value,
    ' including the default 0, goes to the prompt.
    If pEdita = 1 Then

      With pObjeto
        sSQL = "DELETE FROM ADC_PARAM_DET "
        sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
        sSQL = sSQL & " AND CodEmpresa=$[" & .CodEmpresa & "]"
        sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
      End With
      With CR77Lib.oSQL
        If .CR_Traduz(sSQL, False) Then
          mCnx.Execute(.CR_SQLGerado, , -1)
        Else
          Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With
      Exit Sub
    End If

    ' Answering No deletes nothing. On Yes, the three DELETEs run as separate Execute calls in
    ' this order, and if a later one raises, the earlier ones stay done unless the caller has
    ' wrapped them in a transaction on the connection.
    If VB6Methods.MsgBox6("A exclusão dessa ficha eliminará todos históricos relacionados a mesma. " & vbNewLine & "Deseja mesmo remover este modelo de ficha?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
      With pObjeto
        sSQL = "DELETE FROM ADC_PARAM_DET "
        sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
        sSQL = sSQL & " AND CodEmpresa=$[" & .CodEmpresa & "]"
        sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
      End With
      With CR77Lib.oSQL
        If .CR_Traduz(sSQL, False) Then
          mCnx.Execute(.CR_SQLGerado, , -1)
        Else
          Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      With pObjeto
        sSQL = "DELETE FROM ADC_PARAM_DET_TPAVAL "
        sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
        sSQL = sSQL & " AND CodEmpresa=$[" & .CodEmpresa & "]"
        sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
      End With
      With CR77Lib.oSQL
        If .CR_Traduz(sSQL, False) Then
          mCnx.Execute(.CR_SQLGerado, , -1)
        Else
          Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With

      ' ADC_FICHA_TAB rows are matched by edition and key only, without company, the same way the
      ' check above matched them.
      With pObjeto
        sSQL = "DELETE FROM ADC_FICHA_TAB "
        sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
        sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
      End With
      With CR77Lib.oSQL
        If .CR_Traduz(sSQL, False) Then
          mCnx.Execute(.CR_SQLGerado, , -1)
        Else
          Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
        End If
      End With
    End If

  End Sub

  ''' <summary>
  ''' Deletes one item row and its ADC_FICHA_TAB rows, then returns True. It returns False without
  ''' deleting when ADC_FICHA_TAB has any row for the form's edition and key, or when the user
  ''' declines.
  ''' </summary>
  Public Function ExcluiItem(ByVal pObjeto As o77ParamDet, Optional ByVal pExibeMsgErro As Boolean = True) As Boolean
    Dim dh807RecordSet As Recordset
    Dim sSQL As String

    sSQL = ""

    If mCnx Is Nothing Then
      Err.Raise(1002, ctObj & "ExcluiItem", , ctErr)
    End If
    If mTipoBanco = -1 Then
      Err.Raise(1020, ctObj & "ExcluiItem", , ctErr)
    End If

    With pObjeto
      sSQL = "SELECT * FROM ADC_FICHA_TAB WHERE "
      sSQL = sSQL & " Edicao = $[" & .Edicao & "]"
      ' Unlike in Exclui, no Nota filter applies here, so any ADC_FICHA_TAB row of the form blocks
      ' the deletion.
      sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"

    End With
    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        dh807RecordSet = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Err.Raise(1019, ctObj & "ExcluiItem", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With
    If Not dh807RecordSet.EOF Then
      If pExibeMsgErro Then
        VB6Methods.MsgBox6("Existem fichas geradas a partir deste modelo!", MsgBoxStyle.Critical, "Aviso")
      End If
      dh807RecordSet.Close()
      ExcluiItem = False
      Exit Function
    End If
    dh807RecordSet.Close()

    ' With pExibeMsgErro False, neither the message nor the confirmation is shown, so the item is
    ' deleted without asking.
    If pExibeMsgErro Then
      If VB6Methods.MsgBox6("Deseja mesmo remover esta questão?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) <> MsgBoxResult.Yes Then
        ExcluiItem = False
        Exit Function
      End If
    End If

    ' The five key columns select exactly the row BuscaChave would find.
    With pObjeto
      sSQL = "DELETE FROM ADC_PARAM_DET "
      sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
      sSQL = sSQL & " AND CodEmpresa=$[" & .CodEmpresa & "]"
      sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
      sSQL = sSQL & " AND CodCompetencia = $[" & .CodCompetencia & "]"
      sSQL = sSQL & " AND CodItemCompet = $[" & .CodItemCompet & "]"
    End With
    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        mCnx.Execute(.CR_SQLGerado, , -1)
      Else
        Err.Raise(1019, ctObj & "ExcluiItem", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    ' ADC_FICHA_TAB rows are matched by edition, key, competency and item, without company.
    With pObjeto
      sSQL = "DELETE FROM ADC_FICHA_TAB "
      sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
      sSQL = sSQL & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
      sSQL = sSQL & " AND CodCompetencia = $[" & .CodCompetencia & "]"
      sSQL = sSQL & " AND CodItemCompet = $[" & .CodItemCompet & "]"
    End With
    With CR77Lib.oSQL
      If .CR_Traduz(sSQL, False) Then
        mCnx.Execute(.CR_SQLGerado, , -1)
      Else
        Err.Raise(1019, ctObj & "ExcluiItem", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
      End If
    End With

    ExcluiItem = True

  End Function

  Private Sub Class_Initialize_VB6()

  End Sub

  ''' <summary>
  ''' Only drops the reference to the caller's connection without closing it; On Error Resume Next
  ''' keeps termination from raising.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next
    mCnx = Nothing
  End Sub

  ''' <summary>
  ''' Runs the empty Class_Initialize_VB6, so the field initializers are the only setup: mTipoBanco
  ''' starts at -1 and mCnx at Nothing.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    Class_Initialize_VB6()
  End Sub

  ''' <summary>
  ''' Runs the same cleanup as Class_Terminate_VB6 and tells the garbage collector not to finalize
  ''' this object.
  ''' </summary>
  Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  ''' <summary>
  ''' The disposing flag is not consulted; every call just releases the connection reference.
  ''' </summary>
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
End Class
