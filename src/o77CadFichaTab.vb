' Reads, writes and generates the rows of ADC_FICHA_TAB. Each row ties an edition, a key
' (ChvIdentificacao), a competency item, an evaluator slot (TipoAvaliador) and an evaluated person
' to a selected concept and grade, plus their consensual counterparts. Callers set BDConexao and
' BDClasse first, because most public methods raise 1002 or 1020 while either is unset. Apart from
' CR_f76GetCodPessoaSuperv, each statement is written with $[ ], %, # and @ markers and passed to
' CR77Lib.oSQL.CR_Traduz, and only the SQL it returns in CR_SQLGerado is run on the shared
' connection. CarregaEdicoes, BuscaQuestionario and BuscaAvaliados replace the shared mFichas
' collection, while Carrega and CarregaAvaliadores return new collections. Inclui and Edita check
' the row key through BuscaChave, and AtualizaFichasTab creates rows slot by slot, using
' ExisteFichaGerada to skip rows that already exist.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports ADODB
Imports CRCalUnv80
Imports CRResMgr80
Imports CRSql80
Imports CRProg80

''' <summary>
''' Disposal and finalization only drop the reference to the connection and never close it, so the
''' connection stays with whoever assigned BDConexao and can keep being used by other objects that
''' share it.
''' </summary>
Friend Class o77CadFichaTab
    Implements IDisposable

    ''' <summary>
    ''' Prefix for Err.Source: each raise appends the method name, giving values such as
    ''' "o77CadFichaTab:Inclui". Callers can tell failures apart by this text, because different
    ''' methods reuse the same numbers.
    ''' </summary>
    Const ctObj As String = "o77CadFichaTab:"
    ''' <summary>
    ''' Passed as the fourth Err.Raise argument, which is the HelpFile slot, on every raise in this
    ''' class.
    ''' </summary>
    Const ctErr As String = "MITADEX"

    ''' <summary>
    ''' Set to 15 just before Inclui raises on an existing key and before Edita raises on a missing
    ''' key, so both cases share one number and differ only in Err.Source.
    ''' </summary>
    Private mCodErro As Integer
    Private mDescErro As String = ""
    Private mTipoErro As Short

    ''' <summary>
    ''' The one connection every query and command here runs on, except CR_f76GetCodPessoaSuperv,
    ''' which uses CR77LibLogin.HSIS.BDConexao instead.
    ''' </summary>
    Private mCnx As ADODB.Connection = Nothing
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means "not set yet"; every guarded method raises 1020 while it keeps that value. The
    ''' dialect choices inside the queries read CR77LibLogin.HSIS.BDClasse rather than this field,
    ''' which AtualizaFichasTab only hands on to o77CadParamDet.
    ''' </summary>
    Private mTipoBanco As Short = -1

    ''' <summary>
    ''' Result holder replaced by CarregaEdicoes, BuscaQuestionario and BuscaAvaliados. It holds
    ''' o77FichaTab items after the first two and o77ParamDet items after BuscaAvaliados, so readers
    ''' must know which loader ran last.
    ''' </summary>
    Private mFichas As Collection

    Public ReadOnly Property Fichas() As Collection
        Get
            Fichas = mFichas
        End Get
    End Property

    ''' <summary>
    ''' Reads mFichas.Count directly, so it needs one of the three loaders to have created mFichas
    ''' first; before that the field is Nothing.
    ''' </summary>
    Public ReadOnly Property Contador() As Short
        Get
            Contador = mFichas.Count
        End Get
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal vData As ADODB.Connection)
            ' The new Connection is at once replaced by vData, so the field ends up referring to
            ' the caller's own connection object, not a separate one.
            mCnx = New ADODB.Connection
            mCnx = vData
        End Set
    End Property

    ''' <summary>
    ''' Any value other than -1 passes the 1020 guards. AtualizaFichasTab copies it into
    ''' o77CadParamDet.BDClasse.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal vData As Short)
            mTipoBanco = vData
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal vData As Short)
            mOrdemSet = vData
        End Set
    End Property

    ''' <summary>
    ''' Fills mFichas with one o77FichaTab per edition of pCodEmpresa that has at least one form
    ''' type (ADC_TIPO_FICHAS) with matching detail rows in ADC_PARAM_DET. Only the Edicao property
    ''' of each item is set. pSomenteAtivas equal to 1 also restricts the list to unfinished
    ''' editions open today; any other value returns all of them.
    ''' </summary>
    Public Sub CarregaEdicoes(ByVal pCodEmpresa As String, _
        ByVal pSomenteAtivas As Short)
        'Carrega o objeto com a Teste251 = sequencial
        Dim lConjunto As ADODB.Recordset
        Dim lSql As String
        Dim lRegistro As New o77FichaTab
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""


        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "CarregaEdicoes", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "CarregaEdicoes", , ctErr)

        ' The previous collection is dropped, not cleared, so a caller still holding the old
        ' Fichas reference keeps the old items.
        If Not mFichas Is Nothing Then mFichas = Nothing
        mFichas = New Collection

        Err.Clear()

        ' The two inner joins exclude editions without form types or detail rows. DISTINCT then
        ' collapses the many detail rows of one edition into a single company and edition pair.
        lSql = "SELECT DISTINCT ADC_PARAM.CodEmpresa, ADC_PARAM.Edicao "
        lSql = lSql & " FROM (( ADC_PARAM "
        lSql = lSql & " inner join ADC_TIPO_FICHAS ON "
        lSql = lSql & " (ADC_PARAM.CodEmpresa = ADC_TIPO_FICHAS.CodEmpresa "
        lSql = lSql & " AND ADC_PARAM.Edicao = ADC_TIPO_FICHAS.Edicao))"
        lSql = lSql & " INNER JOIN ADC_PARAM_DET ON"
        lSql = lSql & " (ADC_TIPO_FICHAS.CodEmpresa = ADC_PARAM_DET.CodEmpresa"
        lSql = lSql & " AND ADC_TIPO_FICHAS.Edicao = ADC_PARAM_DET.Edicao"
        lSql = lSql & " AND ADC_TIPO_FICHAS.TipoFicha = ADC_PARAM_DET.TipoAvaliacao))"
        lSql = lSql & " WHERE ADC_PARAM.CodEmpresa=$[" & pCodEmpresa & "]"

        ' Today is written as dd/mm/yyyy after each @ marker. The edition passes when today is
        ' inside the inclusion window or inside the revision window of one of its form types, and
        ' Finalizada must differ from 1.
        If pSomenteAtivas = 1 Then
            lSql = lSql & " AND ADC_PARAM.Finalizada <> %1 "
            lSql = lSql & " and ((ADC_TIPO_FICHAS.DataIniInclusao <= @" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
            lSql = lSql & " and ADC_TIPO_FICHAS.DataFimInclusao >= @" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
            lSql = lSql & ") OR "
            lSql = lSql & " (ADC_TIPO_FICHAS.DataIniRevisao <= @" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
            lSql = lSql & " and ADC_TIPO_FICHAS.DataFimRevisao >= @" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
            lSql = lSql & ")) "

        End If

        ' Editions come out in descending order within the company, so the first item of mFichas
        ' is the highest Edicao value.
        lSql = lSql & " ORDER BY ADC_PARAM.CodEmpresa ASC, ADC_PARAM.Edicao DESC "

        ' CR_Traduz decides whether the marked SQL can be produced. On success the generated text
        ' is executed and its recordset is read forward; on failure 1019 carries both the
        ' translator message and the generated SQL, which helps when changing the query text.
        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "CarregaEdicoes", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With


        ' An empty result leaves mFichas as an empty collection, not Nothing, so Contador returns
        ' 0.
        Do While Not lConjunto.EOF
            lRegistro = New o77FichaTab
            lRegistro.Edicao = "" & lConjunto.Fields("Edicao").Value
            mFichas.Add(lRegistro)
            lConjunto.MoveNext()

            VB6Methods.DoEvents6()
        Loop

        'Libera o objeto
        lConjunto.Close()
        lConjunto = Nothing

    End Sub

    ''' <summary>
    ''' Returns every ADC_FICHA_TAB row of one key and evaluated person as o77FichaTab items, sorted
    ''' by TipoAvaliador, so all rows of slot 41 come before those of 42. mFichas is left untouched;
    ''' the caller owns the returned collection.
    ''' </summary>
    Public Function Carrega(ByVal pChvIdentificacao As String, ByVal pCodPessoaAvaliado As Integer) As Collection
        'Carrega o objeto com a Teste251 = sequencial
        Dim lConjunto As ADODB.Recordset
        Dim lSql As String
        Dim lRegistro As New o77FichaTab
        Dim lCol As New Collection
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""


        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "Carrega", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Carrega", , ctErr)

        Err.Clear()

        lSql = "SELECT * FROM ADC_FICHA_TAB WHERE"
        ' The key goes inside $[ ] and the person code after %, matching how text and integer
        ' values are marked throughout the class.
        lSql = lSql & " ChvIdentificacao = $[" & pChvIdentificacao & "]"
        lSql = lSql & " AND CodAvaliado = %" & pCodPessoaAvaliado

        lSql = lSql & " ORDER BY TipoAvaliador ASC "

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With


        Do While Not lConjunto.EOF
            lRegistro = New o77FichaTab
            lRegistro.Edicao = "" & lConjunto.Fields("Edicao").Value
            lRegistro.ChvIdentificacao = "" & lConjunto.Fields("ChvIdentificacao").Value
            ' Prefixing "0" turns a null field into "0" and leaves numbers intact, e.g. 41 becomes
            ' "041" and converts back to 41.
            lRegistro.TipoAvaliador = CShort(0 & lConjunto.Fields("TipoAvaliador").Value)
            lRegistro.CodAvaliado = CInt(0 & lConjunto.Fields("CodAvaliado").Value)
            lRegistro.CodAvaliador = CInt(0 & lConjunto.Fields("CodAvaliador").Value)
            lRegistro.CodCompetencia = "" & lConjunto.Fields("CodCompetencia").Value
            lRegistro.CodItemCompet = "" & lConjunto.Fields("CodItemCompet").Value
            ' These two conversions have no "0" prefix, so they expect the concept columns to hold
            ' a number; rows created by this class start them at -1.
            lRegistro.CodConceitoSel = CShort(lConjunto.Fields("CodConceitoSel").Value)
            lRegistro.CodGPConceitoSel = "" & lConjunto.Fields("CodGPConceitoSel").Value
            lRegistro.CodGPConceitoSelConsensual = "" & lConjunto.Fields("CodGPConceitoSelConsensual").Value
            lRegistro.Nota = 0 & lConjunto.Fields("Nota").Value
            lRegistro.CodConceitoSelConsensual = CShort(lConjunto.Fields("CodConceitoSelConsensual").Value)
            lRegistro.NotaConsensual = 0 & lConjunto.Fields("NotaConsensual").Value
            lCol.Add(lRegistro)
            lConjunto.MoveNext()

            VB6Methods.DoEvents6()
        Loop

        ' The result is assigned before the recordset is closed; closing does not affect the items
        ' already copied into lCol.
        Carrega = lCol
        'Libera o objeto
        lConjunto.Close()
        lConjunto = Nothing

    End Function

    ''' <summary>
    ''' Returns one o77FichaTab per distinct slot and evaluator of the key and person. Because the
    ''' competency and item columns are left out of the DISTINCT list, the many item rows of one
    ''' slot collapse into one entry, e.g. 30 item rows for slot 41 give one item.
    ''' </summary>
    Public Function CarregaAvaliadores(ByVal pChvIdentificacao As String, ByVal pCodPessoaAvaliado As Integer) As Collection
        'Carrega o objeto com a Teste251 = sequencial
        Dim lConjunto As ADODB.Recordset
        Dim lSql As String
        Dim lRegistro As New o77FichaTab
        Dim lCol As New Collection
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""


        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "CarregaAvaliadores", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "CarregaAvaliadores", , ctErr)

        Err.Clear()

        lSql = "SELECT DISTINCT Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodAvaliador FROM ADC_FICHA_TAB WHERE"
        lSql = lSql & " ChvIdentificacao = $[" & pChvIdentificacao & "]"
        lSql = lSql & " AND CodAvaliado = %" & pCodPessoaAvaliado

        lSql = lSql & " ORDER BY TipoAvaliador ASC "

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "CarregaAvaliadores", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With


        Do While Not lConjunto.EOF
            lRegistro = New o77FichaTab
            lRegistro.Edicao = "" & lConjunto.Fields("Edicao").Value
            lRegistro.ChvIdentificacao = "" & lConjunto.Fields("ChvIdentificacao").Value
            lRegistro.TipoAvaliador = CShort(0 & lConjunto.Fields("TipoAvaliador").Value)
            lRegistro.CodAvaliado = CInt(0 & lConjunto.Fields("CodAvaliado").Value)
            ' CodAvaliador is converted without the "0" prefix. Unassigned slots carry -1 here, as
            ' written by AtualizaFichasTab, and 0 marks the self-evaluation slot.
            lRegistro.CodAvaliador = CInt(lConjunto.Fields("CodAvaliador").Value)
            lCol.Add(lRegistro)
            lConjunto.MoveNext()

            VB6Methods.DoEvents6()
        Loop

        CarregaAvaliadores = lCol
        'Libera o objeto
        lConjunto.Close()
        lConjunto = Nothing

    End Function


    ''' <summary>
    ''' Fills mFichas with one o77FichaTab per distinct combination of company, edition, key,
    ''' branch, lotacao, cargo group, cargo, evaluated person, evaluation type and Abrangencia that
    ''' matches the filters. It always returns 0, so callers read the outcome from Fichas and
    ''' Contador. pObjeto supplies CodEmpresa, Edicao, ChvIdentificacao and CodAvaliado; the other
    ''' parameters add optional filters.
    ''' </summary>
    Public Function BuscaQuestionario(ByVal pTipoFicha As Short, ByVal pTipoBusca As TD_TipoBuscaAval, _
                                      ByVal pObjeto As o77FichaTab, ByVal pTiposPessoa As String, _
                                      ByVal pDtIniAdm As String, ByVal pDtFimAdm As String, _
                                      ByVal pCodPessoas As String) As Short
        Dim lConjunto As ADODB.Recordset
        Dim lSql As String
        Dim lRegistro As New o77FichaTab

        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""
        Dim lLstTpPessoa As String = ""

        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "BuscaQuestionario", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "BuscaQuestionario", , ctErr)

        ' mFichas is replaced before the query runs, so if translation raises, the collection is
        ' already empty.
        If Not mFichas Is Nothing Then mFichas = Nothing
        mFichas = New Collection

        Err.Clear()

        Dim mBuscaReg As o77FichaTab = pObjeto


        ' The selected columns are the same ones read back in the loop below and repeated in ORDER
        ' BY; a column added to one list must be added to the others.
        lSql = "SELECT DISTINCT ADC_PARAM_DET.CodEmpresa, ADC_FICHA_TAB.Edicao, ADC_FICHA_TAB.ChvIdentificacao, "
        lSql = lSql & " ADC_PARAM_DET.NroFilial, ADC_PARAM_DET.CodLotacao, ADC_PARAM_DET.CodGrupoCargos, ADC_PARAM_DET.CodCargo, "
        lSql = lSql & " ADC_FICHA_TAB.CODAVALIADO, ADC_PARAM_DET.TipoAvaliacao, Abrangencia "

        ' The eight opening parentheses pair with the closing parenthesis at the end of each LEFT
        ' JOIN clause, nesting the joins. Adding or removing a join means changing this count as
        ' well.
        lSql = lSql & " FROM (((((((( "
        lSql = lSql & " ADC_PARAM LEFT JOIN ADC_PARAM_DET ON ("
        lSql = lSql & " ADC_PARAM.CodEmpresa = ADC_PARAM_DET.CodEmpresa "
        lSql = lSql & " AND ADC_PARAM.Edicao = ADC_PARAM_DET.Edicao)) "
        lSql = lSql & " LEFT JOIN ADC_FICHA_TAB ON ( "
        lSql = lSql & " ADC_PARAM_DET.Edicao = ADC_FICHA_TAB.Edicao "
        lSql = lSql & " AND ADC_PARAM_DET.ChvIdentificacao = ADC_FICHA_TAB.ChvIdentificacao "
        lSql = lSql & " AND ADC_PARAM_DET.CodCompetencia = ADC_FICHA_TAB.CodCompetencia "
        lSql = lSql & " AND ADC_PARAM_DET.CodItemCompet = ADC_FICHA_TAB.CodItemCompet)) "
        lSql = lSql & " LEFT JOIN ADC_COMPETENCIA_ITEM ON ("
        lSql = lSql & " ADC_FICHA_TAB.CodItemCompet = ADC_COMPETENCIA_ITEM.CodItem "
        lSql = lSql & " AND ADC_FICHA_TAB.CodCompetencia = ADC_COMPETENCIA_ITEM.CodCompetencia)) "
        lSql = lSql & " LEFT JOIN ADC_COMPETENCIA ON "
        lSql = lSql & " ADC_COMPETENCIA_ITEM.CodCompetencia = ADC_COMPETENCIA.CodCompetencia) "
        lSql = lSql & " LEFT JOIN ADC_CONCEITO_AVALIACAO ON "
        lSql = lSql & " ADC_COMPETENCIA_ITEM.CodGrupoConceitos = ADC_CONCEITO_AVALIACAO.CodGrupo) "
        lSql = lSql & " LEFT JOIN ADC_GRUPO_CONCEITOS ON "
        lSql = lSql & " ADC_CONCEITO_AVALIACAO.CodGrupo = ADC_GRUPO_CONCEITOS.CodGrupo) "
        lSql = lSql & " LEFT JOIN PESSOA_FUNC ON "
        lSql = lSql & " ADC_FICHA_TAB.CodAvaliado = PESSOA_FUNC.pfuCodPessoa) "
        lSql = lSql & " LEFT JOIN PESSOA_PESS ON "
        lSql = lSql & " PESSOA_FUNC.pfuCodPessoa = PESSOA_PESS.pesCodPessoa) "

        ' Unlike most of the class, these filters write literal SQL with apostrophes doubled, so a
        ' value such as O'Neil becomes 'O''Neil'. Only CodEmpresa is mandatory; an empty Edicao or
        ' ChvIdentificacao adds no condition.
        lSql = lSql & " WHERE ADC_PARAM_DET.CodEmpresa='" & Replace(mBuscaReg.CodEmpresa, "'", "''") & "'"

        If Not mBuscaReg.Edicao = "" Then _
                lSql = lSql & " And ADC_FICHA_TAB.Edicao ='" & Replace(mBuscaReg.Edicao, "'", "''") & "'"
        If Not mBuscaReg.ChvIdentificacao = "" Then _
            lSql = lSql & " And ADC_FICHA_TAB.ChvIdentificacao ='" & Replace(mBuscaReg.ChvIdentificacao, "'", "''") & "'"
        ' A positive CodAvaliado wins over the pCodPessoas list, which is only used when
        ' CodAvaliado is 0 or less. ListaCodigos turns the list into plain numbers, e.g. "12,
        ' '34'" becomes "12,34".
        If mBuscaReg.CodAvaliado > 0 Then
            lSql = lSql & " And ADC_FICHA_TAB.CodAvaliado = " & mBuscaReg.CodAvaliado
        ElseIf Not pCodPessoas = "" Then
            lSql = lSql & " And ADC_FICHA_TAB.CodAvaliado IN (" & ListaCodigos(pCodPessoas, "BuscaQuestionario") & ")"
        End If

        ' Apostrophes are removed and each comma becomes a quoted separator, so "A,B" becomes IN
        ' ('A','B'). Spaces around the items are kept.
        If Not pTiposPessoa = "" Then
            lLstTpPessoa = Replace(pTiposPessoa, "'", "")
            lSql = lSql & " And PESSOA_PESS.pesTipoPessoa in  ('" & Replace(lLstTpPessoa, ",", "','") & "')"
        End If
        ' The range is added only when pDtIniAdm parses as a date. pDtFimAdm is then formatted
        ' without being checked, and both dates pass through CR_fFormatData for the current
        ' database class.
        If VB6Methods.IsDate6(pDtIniAdm) Then
            lSql = lSql & " And (PESSOA_FUNC.pfuDtInicioContrato >= " & CR77Lib.oLib.CR_fFormatData(VB6Methods.Format6(pDtIniAdm, "dd/mm/yyyy", 0, 0), CR77LibLogin.HSIS.BDClasse)
            lSql = lSql & " and PESSOA_FUNC.pfuDtInicioContrato <= " & CR77Lib.oLib.CR_fFormatData(VB6Methods.Format6(pDtFimAdm, "dd/mm/yyyy", 0, 0), CR77LibLogin.HSIS.BDClasse)
            lSql = lSql & ") "
        End If

        ' cr0Todos adds nothing. cr1SomenteAvaliados keeps keys that are NOT in the subquery, and
        ' any other value keeps only keys that are in it. Because the subquery compares against
        ' pObjeto's Edicao, these two modes expect that edition to be filled.
        If Not pTipoBusca = TD_TipoBuscaAval.cr0Todos Then
            lSql = lSql & " And ADC_FICHA_TAB.ChvIdentificacao " & If(pTipoBusca = TD_TipoBuscaAval.cr1SomenteAvaliados, "NOT ", "") & " IN ("
            lSql = lSql & "SELECT DISTINCT ADC_FICHA_TAB.ChvIdentificacao "

            lSql = lSql & " FROM ADC_FICHA_TAB, ADC_PARAM, ADC_TIPO_FICHAS "

            lSql = lSql & " Where"
            lSql = lSql & " ADC_FICHA_TAB.Edicao = ADC_PARAM.Edicao "
            lSql = lSql & " AND ADC_FICHA_TAB.Edicao = '" & Replace(mBuscaReg.Edicao, "'", "''") & "'"
            lSql = lSql & " AND ADC_PARAM.Edicao = ADC_TIPO_FICHAS.Edicao and ADC_PARAM.CodEmpresa = ADC_TIPO_FICHAS.CodEmpresa"
            ' A key is listed when it still has a self-evaluation row (CodAvaliador 0) with
            ' CodConceitoSel -1, the value rows are created with, or a row with an assigned
            ' evaluator whose consensual concept is still -1 while UsaConsensual is 1.
            lSql = lSql & " AND ((CodConceitoSel = -1 and CodAvaliador = 0) OR (UsaConsensual = 1 and CodConceitoSelConsensual = -1 and CodAvaliador <> 0))"

            ' The three known form types become TipoFicha 1, 2 or 3. Any other pTipoFicha adds no
            ' form-type condition, so all types count.
            Select Case pTipoFicha
                Case TD_TipoFichas.cr1Competencia
                    lSql = lSql & " AND ADC_TIPO_FICHAS.TipoFicha = 1 "
                Case TD_TipoFichas.cr2PotencialFuturo
                    lSql = lSql & " AND ADC_TIPO_FICHAS.TipoFicha = 2 "
                Case TD_TipoFichas.cr3Resultados
                    lSql = lSql & " AND ADC_TIPO_FICHAS.TipoFicha = 3 "
            End Select

            lSql = lSql & " AND ("

            ' The condition keeps the self slot (0) and slots whose first digit is 4, such as 41
            ' and 42. Each dialect needs its own first-character expression, and the MySql branch
            ' concatenates with '' to compare text against '4'.
            Select Case CR77LibLogin.HSIS.BDClasse
                Case TD_DriverBD.cr0SQLServer, TD_DriverBD.cr2DB2, TD_DriverBD.cr4PostgreSQL
                    lSql = lSql & " TipoAvaliador = 0 OR left(TipoAvaliador,1) = 4) "
                Case TD_DriverBD.cr1Oracle
                    lSql = lSql & " TipoAvaliador = 0 OR  substr(TipoAvaliador,1,1) = 4) "
                Case TD_DriverBD.cr3MySql
                    lSql = lSql & " TipoAvaliador = 0 OR  SUBSTR('' || TipoAvaliador,1,1) = '4') "
            End Select
            lSql = lSql & ")"

        End If


        ' Sorting groups rows by company, then newest edition first, then key and person, which is
        ' the order the items appear in mFichas.
        lSql = lSql & " ORDER BY ADC_PARAM_DET.CodEmpresa, ADC_FICHA_TAB.Edicao DESC , ADC_FICHA_TAB.ChvIdentificacao, "
        lSql = lSql & " ADC_PARAM_DET.NroFilial, ADC_PARAM_DET.CodLotacao, ADC_PARAM_DET.CodGrupoCargos, ADC_PARAM_DET.CodCargo, "
        lSql = lSql & " ADC_FICHA_TAB.CODAVALIADO ASC, ADC_PARAM_DET.TipoAvaliacao, Abrangencia ASC"

        ' Only the local reference is cleared; the object passed as pObjeto is not changed.
        mBuscaReg = Nothing
        With CR77Lib.oSQL
            If .CR_Traduz(lSql, True) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaQuestionario", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        Do While Not lConjunto.EOF
            lRegistro = New o77FichaTab
            lRegistro.Edicao = "" & lConjunto.Fields("Edicao").Value
            lRegistro.ChvIdentificacao = "" & lConjunto.Fields("ChvIdentificacao").Value
            ' Abrangencia is assigned without a null guard, unlike the other columns, so it relies
            ' on the join returning a value.
            lRegistro.Abrangencia = lConjunto.Fields("Abrangencia").Value
            lRegistro.CodEmpresa = "" & lConjunto.Fields("CodEmpresa").Value
            lRegistro.TipoAvaliacao = CShort(0 & lConjunto.Fields("TipoAvaliacao").Value)
            lRegistro.NroFilial = CShort(0 & lConjunto.Fields("NroFilial").Value)
            lRegistro.CodLotacao = "" & lConjunto.Fields("CodLotacao").Value
            lRegistro.CodGrupoCargos = "" & lConjunto.Fields("CodGrupoCargos").Value
            lRegistro.CodCargo = "" & lConjunto.Fields("CodCargo").Value
            lRegistro.CodAvaliado = CInt(0 & lConjunto.Fields("CodAvaliado").Value)
            mFichas.Add(lRegistro)
            lConjunto.MoveNext()

            VB6Methods.DoEvents6()
        Loop

        ' The return value never reflects the number of rows; an empty result still returns 0 with
        ' an empty mFichas.
        BuscaQuestionario = 0

        'Libera o objeto
        'UPGRADE_NOTE: O objeto lConjunto não pode ser desalocado até o ser realmente. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lConjunto.Close()
        lConjunto = Nothing
    End Function

    ''' <summary>
    ''' Fills mFichas with o77ParamDet items, one per consecutive run of rows with the same
    ''' evaluated person and evaluation type. Each item carries the person's registration, lotacao
    ''' and cargo descriptions. SemAvaliador is set when any row of the run has CodAvaliador -1.
    ''' pConfigura 0 limits results to editions whose inclusion window contains today.
    ''' </summary>
    Public Sub BuscaAvaliados(ByVal pEdicao As String, ByVal pCodEmpresa As String, _
                                ByVal pConfigura As Short, Optional ByVal pSomenteAtivas As Boolean = True)
        Dim lConjunto As ADODB.Recordset
        Dim lRegistro As New o77ParamDet
        Dim mRegistro As New o77ParamDet
        Dim mCodPessoaAvalAnt As Integer
        Dim mTipoAvalAnt As Short

        Dim lSql As String

        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""


        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "BuscaAvaliados", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "BuscaAvaliados", , ctErr)

        If Not mFichas Is Nothing Then mFichas = Nothing
        mFichas = New Collection

        Err.Clear()
        ' CodAvaliador and TipoAvaliador are selected so the grouping loop can detect slots still
        ' lacking an evaluator; they also widen DISTINCT to one row per slot.
        lSql = " SELECT DISTINCT ADC_PARAM_DET.CODEMPRESA , ADC_FICHA_TAB.EDICAO , ADC_PARAM_DET.TIPOAVALIACAO ,"
        lSql = lSql & " ADC_FICHA_TAB.CHVIDENTIFICACAO , ADC_FICHA_TAB.CODAVALIADO , ADC_PARAM_DET.NROFILIAL , ADC_PARAM_DET.CODLOTACAO ,"
        lSql = lSql & " ADC_PARAM_DET.CODGRUPOCARGOS , ADC_PARAM_DET.CODCARGO , ADC_PARAM.ABRANGENCIA,"
        lSql = lSql & " MATRICULA_EXTERNA.mteNroFilial, MATRICULA_EXTERNA.mteNroMatrExterno, MATRICULA_EXTERNA.mteNomeExtenso,"
        lSql = lSql & " PESSOA_FUNC.pfuCodLotacao , LOTACAO.lotDenominacao, PESSOA_FIS_FUNC.pffCodCargo, CES_CARGO.Denominacao"
        lSql = lSql & " ,CodAvaliador, TipoAvaliador "
        lSql = lSql & " FROM  (((((((("
        lSql = lSql & " ADC_FICHA_TAB"
        lSql = lSql & " LEFT JOIN ADC_PARAM_DET ON ("
        lSql = lSql & " ADC_FICHA_TAB.Edicao = ADC_PARAM_DET.Edicao NULL "
        lSql = lSql & " AND ADC_FICHA_TAB.ChvIdentificacao=ADC_PARAM_DET.ChvIdentificacao NULL "
        lSql = lSql & " AND ADC_FICHA_TAB.CodCompetencia=ADC_PARAM_DET.CodCompetencia NULL "
        lSql = lSql & " AND ADC_FICHA_TAB.CodItemCompet=ADC_PARAM_DET.CodItemCompet NULL ))"
        lSql = lSql & " LEFT JOIN ADC_PARAM  ON  ("
        lSql = lSql & " ADC_PARAM_DET.Edicao = ADC_PARAM.Edicao NULL "
        lSql = lSql & " AND ADC_PARAM_DET.CodEmpresa=ADC_PARAM.CodEmpresa NULL ))"
        lSql = lSql & " LEFT JOIN MATRICULA_EXTERNA ON"
        lSql = lSql & " ADC_FICHA_TAB.CodAvaliado = MATRICULA_EXTERNA.mteCodPessoa NULL )"
        lSql = lSql & " LEFT JOIN EMPRESA_DESCRITOR ON"
        lSql = lSql & " MATRICULA_EXTERNA.mteCodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpresa NULL )"
        lSql = lSql & " LEFT JOIN PESSOA_FUNC ON"
        lSql = lSql & " ADC_FICHA_TAB.CodAvaliado = PESSOA_FUNC.pfuCodPessoa NULL )"

        lSql = lSql & " LEFT JOIN LOTACAO ON"
        lSql = lSql & " PESSOA_FUNC.pfuCodLotacao = LOTACAO.lotCodLotacao NULL )"

        lSql = lSql & " LEFT JOIN PESSOA_FIS_FUNC ON"
        lSql = lSql & " ADC_FICHA_TAB.CodAvaliado = PESSOA_FIS_FUNC.pffCodPessoa NULL )"
        lSql = lSql & " LEFT JOIN CES_CARGO ON"
        lSql = lSql & " PESSOA_FIS_FUNC.pffCodCargo = CES_CARGO.CodCargo NULL )"


        ' Besides the company, rows must have a LOTACAO whose company matches the descriptor's
        ' lotacao company. A cargo, when present, must belong to the descriptor's cargo company.
        lSql = lSql & " WHERE ADC_PARAM_DET.CodEmpresa=$[" & pCodEmpresa & "]"
        lSql = lSql & " AND (CES_CARGO.CodEmpresa IS NULL OR EMPRESA_DESCRITOR.dcrCodEmpCargo = CES_CARGO.CodEmpresa)"
        lSql = lSql & " AND LOTACAO.lotCodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpLotac"


        If Not Trim(pEdicao) = "" Then _
            lSql = lSql & " AND ADC_FICHA_TAB.Edicao =$[" & pEdicao & "]"

        ' With the default True, only detail rows whose Finalizada differs from 1 are kept.
        If pSomenteAtivas Then
            lSql = lSql & " AND ADC_PARAM_DET.Finalizada <> %1 "
        End If

        ' Here the inclusion window is read from ADC_PARAM, unlike CarregaEdicoes, which reads it
        ' from ADC_TIPO_FICHAS.
        If pConfigura = 0 Then      'filtro deve considerar apenas fichas geradas durante a inclusao
            lSql = lSql & " and (ADC_PARAM.DataIniInclusao <= @" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
            lSql = lSql & " and ADC_PARAM.DataFimInclusao >= @" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
            lSql = lSql & ") "
        End If

        ' The grouping below relies on this order placing all rows of one type and person next to
        ' each other. Changing the ORDER BY can split a person into several items.
        lSql = lSql & " ORDER BY ADC_PARAM_DET.CodEmpresa ASC, ADC_FICHA_TAB.Edicao DESC, ADC_PARAM_DET.TipoAvaliacao ASC, ADC_FICHA_TAB.ChvIdentificacao ASC, "
        lSql = lSql & " ADC_FICHA_TAB.CodAvaliado ASC, ADC_PARAM_DET.NroFilial ASC, ADC_PARAM_DET.CodLotacao ASC, "
        lSql = lSql & " ADC_PARAM_DET.CodGrupoCargos ASC, ADC_PARAM_DET.CodCargo ASC, ADC_PARAM.Abrangencia ASC "

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaAvaliados", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        mFichas = New Collection
        Do While Not lConjunto.EOF
            'Move todos os campos para o Objeto Estado
            lRegistro = New o77ParamDet
            lRegistro.Edicao = "" & lConjunto.Fields("Edicao").Value
            lRegistro.ChvIdentificacao = "" & lConjunto.Fields("ChvIdentificacao").Value
            lRegistro.Abrangencia = lConjunto.Fields("Abrangencia").Value
            lRegistro.CodEmpresa = "" & lConjunto.Fields("CodEmpresa").Value
            lRegistro.TipoAvaliacao = CShort(0 & lConjunto.Fields("TipoAvaliacao").Value)
            lRegistro.NroFilial = CShort(0 & lConjunto.Fields("NroFilial").Value)
            lRegistro.CodLotacao = "" & lConjunto.Fields("CodLotacao").Value
            lRegistro.CodGrupoCargos = "" & lConjunto.Fields("CodGrupoCargos").Value
            lRegistro.CodCargo = "" & lConjunto.Fields("CodCargo").Value
            ' CodPessoaAvaliado is filled from the CodAvaliado column, which is also the grouping
            ' key compared against mCodPessoaAvalAnt.
            lRegistro.CodPessoaAvaliado = CInt(0 & lConjunto.Fields("CodAvaliado").Value)

            lRegistro.AvalNroFilial = CShort(0 & lConjunto.Fields("mteNroFilial").Value)
            lRegistro.AvalNroMatr = CInt(0 & lConjunto.Fields("mteNroMatrExterno").Value)
            lRegistro.AvalNomeExtenso = "" & lConjunto.Fields("mteNomeExtenso").Value
            lRegistro.AvalCodLotacao = "" & lConjunto.Fields("pfuCodLotacao").Value
            lRegistro.AvalNomeLotacao = "" & lConjunto.Fields("lotDenominacao").Value
            lRegistro.AvalCodCargo = "" & lConjunto.Fields("pffCodCargo").Value
            lRegistro.AvalNomeCargo = "" & lConjunto.Fields("Denominacao").Value

            ' mCodPessoaAvalAnt starts at 0, so the first row opens the first group and records
            ' its person and type. A person code of 0 would reopen a group on every row.
            If mCodPessoaAvalAnt = 0 Then
                mRegistro = New o77ParamDet
                mRegistro = lRegistro
                mCodPessoaAvalAnt = CInt(lConjunto.Fields("CodAvaliado").Value)
                mTipoAvalAnt = CShort(lConjunto.Fields("TipoAvaliacao").Value)
            End If

            ' Rows of the current group only add information: one row with CodAvaliador -1 is
            ' enough to mark the whole group as SemAvaliador. Example: rows (10,1,-1), (10,1,57)
            ' give one item with SemAvaliador True.
            If mCodPessoaAvalAnt = lConjunto.Fields("CodAvaliado").Value And _
                mTipoAvalAnt = lConjunto.Fields("TipoAvaliacao").Value Then
                If lConjunto.Fields("CodAvaliador").Value = -1 Then
                    mRegistro.SemAvaliador = True
                End If
            End If

            ' A change of person or type closes the group: the finished item is added, and the
            ' current row starts a new group carrying its own SemAvaliador check.
            If mCodPessoaAvalAnt <> lConjunto.Fields("CodAvaliado").Value _
                Or mTipoAvalAnt <> lConjunto.Fields("TipoAvaliacao").Value Then
                mFichas.Add(mRegistro) 'grava ficha anterior

                mRegistro = New o77ParamDet
                ' mRegistro refers to the same object as lRegistro. This is safe only because
                ' lRegistro is replaced by a New instance at the top of each pass.
                mRegistro = lRegistro

                If lConjunto.Fields("CodAvaliador").Value = -1 Then
                    mRegistro.SemAvaliador = True
                End If

                mCodPessoaAvalAnt = CInt(lConjunto.Fields("CodAvaliado").Value)
                mTipoAvalAnt = CShort(lConjunto.Fields("TipoAvaliacao").Value)
            End If
            lConjunto.MoveNext()

            VB6Methods.DoEvents6()
        Loop
        ' The group still open after the loop is added here. With no rows at all, this adds the
        ' empty o77ParamDet created at declaration, so Contador returns 1.
        mFichas.Add(mRegistro)

        'Libera o objeto
        'UPGRADE_NOTE: O objeto lConjunto não pode ser desalocado até o ser realmente. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lConjunto.Close()
        lConjunto = Nothing

    End Sub


    ''' <summary>
    ''' Inserts one ADC_FICHA_TAB row from pObjeto. It raises 15 when a row with the same six-column
    ''' key already exists, where the key is edition, key, slot, person, competency and item as
    ''' checked by BuscaChave.
    ''' </summary>
    Public Sub Inclui(ByVal pObjeto As o77FichaTab)
        Dim lSql As String
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Inclui", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Inclui", , ctErr)

        ' The check and the insert are separate statements, so two concurrent callers can both
        ' pass the check.
        If BuscaChave(pObjeto) Then
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If

        lSql = "INSERT INTO ADC_FICHA_TAB ("
        lSql = lSql & " Edicao"
        lSql = lSql & ", ChvIdentificacao "
        lSql = lSql & ", CodCompetencia"
        lSql = lSql & ", CodItemCompet"
        lSql = lSql & ", TipoAvaliador"
        lSql = lSql & ", CodAvaliado"
        lSql = lSql & ", CodAvaliador"
        lSql = lSql & ", CodConceitoSel"
        lSql = lSql & ", CodConceitoSelConsensual"
        lSql = lSql & ", Nota"
        lSql = lSql & ", NotaConsensual"
        lSql = lSql & ", CodGPConceitoSel"
        lSql = lSql & ", CodGPConceitoSelConsensual"
        lSql = lSql & ", PercentAting"
        lSql = lSql & ", PercentAtingConsensual"
        ' Values go in the same order as the column list above: text inside $[ ], integers after %
        ' and grades after #. Moving a column means moving its value too.
        lSql = lSql & ") VALUES ("

        With pObjeto
            lSql = lSql & "$[" & .Edicao
            lSql = lSql & "],$[" & .ChvIdentificacao
            lSql = lSql & "],$[" & .CodCompetencia
            lSql = lSql & "],$[" & .CodItemCompet
            lSql = lSql & "],%" & .TipoAvaliador
            lSql = lSql & ",%" & .CodAvaliado
            lSql = lSql & ",%" & .CodAvaliador
            lSql = lSql & ", %" & .CodConceitoSel
            lSql = lSql & ", %" & .CodConceitoSelConsensual
            lSql = lSql & ",#" & .Nota
            lSql = lSql & ",#" & .NotaConsensual
            lSql = lSql & ",$[" & .CodGPConceitoSel
            lSql = lSql & "],$[" & .CodGPConceitoSelConsensual
            ' PercentAting and PercentAtingConsensual are always created as -1, whatever pObjeto
            ' holds.
            lSql = lSql & "],#-1"
            lSql = lSql & ",#-1"
            lSql = lSql & ")"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    ''' <summary>
    ''' True when this evaluator already holds another slot of this person in the edition and key.
    ''' Slots starting with 1 to 3 and all other slots are compared as two families.
    ''' </summary>
    Public Function AvaliadorRepetido(ByVal pObj As o77FichaTab) As Boolean
        Dim lSql As String
        Dim lConjunto As ADODB.Recordset
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "AvaliadorRepetido", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "AvaliadorRepetido", , ctErr)

        With pObj
            lSql = "SELECT * FROM ADC_FICHA_TAB "
            lSql = lSql & " WHERE Edicao = '" & Replace(.Edicao, "'", "''") & "'"
            lSql = lSql & " AND ChvIdentificacao = '" & Replace(.ChvIdentificacao, "'", "''") & "'"
            lSql = lSql & " AND CodAvaliado = " & .CodAvaliado
            ' The first character of the slot picks the family, e.g. 21 gives "2" and is compared
            ' with other 1–3 slots, while 41 and 0 fall into the other family.
            Select Case Left(.TipoAvaliador, 1)
                Case "1", "2", "3"
                    Select Case CR77LibLogin.HSIS.BDClasse
                        Case TD_DriverBD.cr0SQLServer, TD_DriverBD.cr2DB2, TD_DriverBD.cr4PostgreSQL
                            lSql = lSql & " AND left(TipoAvaliador,1) IN (1,2,3)"
                        Case TD_DriverBD.cr1Oracle
                            lSql = lSql & " AND substr(TipoAvaliador,1,1) IN (1,2,3)"
                        Case TD_DriverBD.cr3MySql
                            lSql = lSql & " AND SUBSTR('' || TipoAvaliador,1,1) IN ('1','2','3')"
                    End Select
                Case Else
                    Select Case CR77LibLogin.HSIS.BDClasse
                        Case TD_DriverBD.cr0SQLServer, TD_DriverBD.cr2DB2, TD_DriverBD.cr4PostgreSQL
                            lSql = lSql & " AND left(TipoAvaliador,1) NOT IN (1,2,3)"
                        ' In the Case Else family, Oracle and MySql share the substr form, and
                        ' MySql compares the character with numbers here rather than quoted text.
                        Case Else
                            lSql = lSql & " AND substr(TipoAvaliador,1,1) NOT IN (1,2,3)"
                    End Select
            End Select
            ' Excluding the slot itself lets a row be checked against the others without matching
            ' itself. Example: evaluator 57 in slot 41 is repeated if slot 42 of the same person
            ' already has 57.
            lSql = lSql & " AND TipoAvaliador <> " & .TipoAvaliador
            lSql = lSql & " AND CodAvaliador = " & .CodAvaliador
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, True) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "AvaliadorRepetido", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        ' Any matching row makes the result True; the number of matches is not used.
        If lConjunto.EOF Then
            AvaliadorRepetido = False
        Else
            AvaliadorRepetido = True
        End If

        'Libera o objeto
        'UPGRADE_NOTE: O objeto lConjunto não pode ser desalocado até o ser realmente. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lConjunto.Close()
        lConjunto = Nothing
    End Function
    ''' <summary>
    ''' Counts the forms of an edition that still have an unassigned evaluator slot, counting one
    ''' per change of evaluated person or evaluation type in the sorted rows. The result is a Short,
    ''' so the count is limited to the Short range.
    ''' </summary>
    Public Function NroFichasSemAval(ByVal pEdicao As String) As Short

        Dim lSql As String
        Dim lConjunto As ADODB.Recordset

        Dim mCodPessoaAvalAnt As Integer
        Dim mTipoAvalAnt As Short
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "NroFichasSemAval", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "NroFichasSemAval", , ctErr)

        lSql = " SELECT DISTINCT ADC_FICHA_TAB.Edicao, ADC_FICHA_TAB.ChvIdentificacao, "
        lSql = lSql & " ADC_PARAM_DET.TipoAvaliacao, ADC_FICHA_TAB.CodAvaliado"
        lSql = lSql & " FROM ("
        lSql = lSql & " ADC_FICHA_TAB LEFT JOIN ADC_PARAM_DET ON ("
        lSql = lSql & " ADC_FICHA_TAB.CodItemCompet = ADC_PARAM_DET.CodItemCompet "
        lSql = lSql & " AND ADC_FICHA_TAB.CodCompetencia = ADC_PARAM_DET.CodCompetencia "
        lSql = lSql & " AND ADC_FICHA_TAB.ChvIdentificacao = ADC_PARAM_DET.ChvIdentificacao "
        lSql = lSql & " AND ADC_FICHA_TAB.Edicao = ADC_PARAM_DET.Edicao))"
        lSql = lSql & " WHERE "
        lSql = lSql & " ADC_FICHA_TAB.Edicao = $[" & pEdicao & "]"
        ' Slots above 0 whose CodAvaliador is 0 or less are selected. This skips the self slot and
        ' any slot already given an evaluator, such as a supervisor slot filled at generation.
        lSql = lSql & " AND ADC_FICHA_TAB.CodAvaliador <= %0"
        lSql = lSql & " AND ADC_FICHA_TAB.TipoAvaliador > %0"
        lSql = lSql & " ORDER BY ADC_FICHA_TAB.CodAvaliado ASC"


        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "NroFichasSemAval", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With


        Dim lNro As Short

        ' Both trackers start at 0, so a first row with person 0 and type 0 would not be counted.
        mCodPessoaAvalAnt = 0
        mTipoAvalAnt = 0
        Do While Not lConjunto.EOF

            ' Each row that differs from the previous row counts once. Example: (10,1), (10,1),
            ' (10,2), (12,1) gives 3. Rows are sorted only by person, so a person's types must
            ' arrive grouped to avoid being counted twice.
            If lConjunto.Fields("CodAvaliado").Value <> mCodPessoaAvalAnt Or _
                mTipoAvalAnt <> lConjunto.Fields("TipoAvaliacao").Value Then
                'quando encontrar mais uma ficha, conta 1
                lNro = lNro + 1

            End If
            mTipoAvalAnt = lConjunto.Fields("TipoAvaliacao").Value
            mCodPessoaAvalAnt = lConjunto.Fields("CodAvaliado").Value
            lConjunto.MoveNext()
        Loop
        NroFichasSemAval = lNro


        'Libera o objeto
        'UPGRADE_NOTE: O objeto lConjunto não pode ser desalocado até o ser realmente. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lConjunto.Close()
        lConjunto = Nothing
    End Function
    ''' <summary>
    ''' True when the form of pObj's edition, key and person still has a slot above 0 with no
    ''' evaluator (CodAvaliador 0 or less). It uses the same test as NroFichasSemAval for a single
    ''' person.
    ''' </summary>
    Public Function FichaSemAval(ByVal pObj As o77FichaTab) As Boolean
        Dim lSql As String
        Dim lConjunto As ADODB.Recordset
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "FichaSemAval", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "FichaSemAval", , ctErr)

        With pObj
            lSql = "SELECT CodAvaliado FROM ADC_FICHA_TAB "
            lSql = lSql & " WHERE Edicao = $[" & .Edicao & "]"
            lSql = lSql & " AND CodAvaliado = %" & .CodAvaliado
            lSql = lSql & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            lSql = lSql & " AND CodAvaliador <= %0"
            lSql = lSql & " AND TipoAvaliador > %0"
            lSql = lSql & " ORDER BY CodAvaliado ASC"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "FichaSemAval", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        FichaSemAval = False
        If Not lConjunto.EOF Then
            FichaSemAval = True
        End If

        'Libera o objeto
        'UPGRADE_NOTE: O objeto lConjunto não pode ser desalocado até o ser realmente. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lConjunto.Close()
        lConjunto = Nothing
    End Function


    ''' <summary>
    ''' Assigns pObjeto.CodAvaliador to every row of one slot of the person, edition and key, i.e.
    ''' all competency items of that slot at once, e.g. all 30 rows of slot 42.
    ''' </summary>
    Public Sub SetaAvaliador(ByVal pObjeto As o77FichaTab)
        Dim lSql As String
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "SetaAvaliador", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "SetaAvaliador", , ctErr)

        With pObjeto
            lSql = "UPDATE ADC_FICHA_TAB SET "
            lSql = lSql & " CodAvaliador =%" & pObjeto.CodAvaliador
            lSql = lSql & " WHERE "
            lSql = lSql & " ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            lSql = lSql & " AND TipoAvaliador = %" & .TipoAvaliador
            lSql = lSql & " AND CodAvaliado = %" & .CodAvaliado
            lSql = lSql & " AND Edicao = $[" & .Edicao & "]"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "SetaAvaliador", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Saves the concept and grades of one row identified by the six-column key. It raises 15 when
    ''' that row does not exist, so it never inserts. CodConceitoSelConsensual is not among the
    ''' updated columns.
    ''' </summary>
    Public Sub Edita(ByVal pObjeto As o77FichaTab)
        Dim lSql As String
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "Edita", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "Edita", , ctErr)

        If Not BuscaChave(pObjeto) Then
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If

        With pObjeto
            ' CodAvaliador is not part of the WHERE clause, so the row is found whatever evaluator
            ' it currently holds.
            lSql = "UPDATE ADC_FICHA_TAB SET "
            lSql = lSql & " CodConceitoSel = %" & .CodConceitoSel
            lSql = lSql & ", Nota =#" & .Nota
            lSql = lSql & " , NotaConsensual =#" & .NotaConsensual
            lSql = lSql & " , CodGPConceitoSel =$[" & .CodGPConceitoSel
            lSql = lSql & "], CodGPConceitoSelConsensual =$[" & .CodGPConceitoSelConsensual
            lSql = lSql & "] "
            lSql = lSql & " WHERE "
            lSql = lSql & " Edicao = $[" & .Edicao & "]"
            lSql = lSql & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            lSql = lSql & " AND TipoAvaliador = %" & .TipoAvaliador
            lSql = lSql & " AND CodAvaliado = %" & .CodAvaliado
            lSql = lSql & " AND CodCompetencia = $[" & .CodCompetencia & "]"
            lSql = lSql & " AND CodItemCompet = $[" & .CodItemCompet & "]"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub


    ''' <summary>
    ''' True when a row exists for edition, key, slot, person, competency and item. Inclui and Edita
    ''' use it in opposite directions. CodAvaliador is not part of this key.
    ''' </summary>
    Private Function BuscaChave(ByVal pObjeto As o77FichaTab) As Boolean
        Dim lSql As String
        Dim lConjunto As ADODB.Recordset
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "BuscaChave", , ctErr)

        With pObjeto
            lSql = "SELECT * FROM ADC_FICHA_TAB "
            lSql = lSql & " WHERE Edicao = $[" & .Edicao & "]"
            lSql = lSql & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            lSql = lSql & " AND TipoAvaliador = %" & .TipoAvaliador
            lSql = lSql & " AND CodAvaliado = %" & .CodAvaliado
            lSql = lSql & " AND CodCompetencia = $[" & .CodCompetencia & "]"
            lSql = lSql & " AND CodItemCompet = $[" & .CodItemCompet & "]"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        If lConjunto.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If

        'Libera o objeto
        'UPGRADE_NOTE: O objeto lConjunto não pode ser desalocado até o ser realmente. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lConjunto.Close()
        lConjunto = Nothing
    End Function

    ''' <summary>
    ''' After the user confirms, deletes every ADC_FICHA_TAB row of the key, across all people,
    ''' slots and items. Answering No does nothing and raises nothing.
    ''' </summary>
    Public Sub ExcluiFichaTab(ByVal pObjeto As o77FichaTab)
        Dim lSql As String
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "ExcluiFichaTab", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "ExcluiFichaTab", , ctErr)

        If VB6Methods.MsgBox6("Deseja mesmo remover esta ficha tabulada?", vbQuestion + vbYesNo, Nothing) = vbYes Then

            With pObjeto
                lSql = "DELETE FROM ADC_FICHA_TAB "
                lSql = lSql & " WHERE "
                lSql = lSql & " ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            End With

            With CR77Lib.oSQL
                If .CR_Traduz(lSql, False) Then
                    'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    Err.Raise(1019, ctObj & "ExcluiFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Deletes at most the rows matching the same six-column key used by BuscaChave, with no
    ''' confirmation, unlike ExcluiFichaTab.
    ''' </summary>
    Public Sub ExcluiItem(ByVal pObjeto As o77FichaTab)
        Dim lSql As String
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then Err.Raise(1002, ctObj & "ExcluiItem", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "ExcluiItem", , ctErr)

        'Monta Clausula de Select

        With pObjeto
            lSql = "DELETE FROM ADC_FICHA_TAB "
            lSql = lSql & " WHERE Edicao = $[" & .Edicao & "]"
            lSql = lSql & " AND ChvIdentificacao = $[" & .ChvIdentificacao & "]"
            lSql = lSql & " AND TipoAvaliador = %" & .TipoAvaliador
            lSql = lSql & " AND CodAvaliado = %" & .CodAvaliado
            lSql = lSql & " AND CodCompetencia = $[" & .CodCompetencia & "]"
            lSql = lSql & " AND CodItemCompet = $[" & .CodItemCompet & "]"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "ExcluiItem", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Generates ADC_FICHA_TAB rows for the key in pFD. pLimpaFichas first deletes all of them, and
    ''' rows whose competency item no longer exists in the model are always removed. A positive
    ''' CodPessoaAvaliado generates rows for that person only, 0 generates for every collaborator
    ''' within the Abrangencia scope, and a negative code only runs the deletes. People without a
    ''' supervisor are added once to pColabsSemSuperv, and people who are not active to
    ''' pColabsAfast; both lists build up across calls.
    ''' </summary>
    Public Sub AtualizaFichasTab(ByVal pFD As o77ParamDet, ByVal pLimpaFichas As Boolean, _
                                    ByRef pColabsSemSuperv As Collection, _
                                    ByRef pColabsAfast As Collection)

        ' Every error from here on, including the 1002/1020 guards and 1019, goes to L3. It is
        ' shown in a message box and not passed to the caller, so callers cannot detect failure
        ' through exceptions.
        On Error GoTo L3
        Dim lPerCol As ADODB.Recordset
        Dim lSql As String
        Dim lSqlAux As String

        Dim lFiltroCol As ADODB.Recordset

        Dim lDtLimiteCol As Date
        Dim lMesesAtras As Short

        ' This helper object gets the same connection and database class, and the abrangencia
        ' branch uses it to ask whether a person already has an individual form.
        Dim lRegistro As New o77CadParamDet
        Dim lColab As New Collection

        Dim lExiste As Boolean
        Dim lIndice As Short
        Dim lPos As Short
        Dim lTotReg As Double

        Dim lCodAvaliadorSuperv As Integer

        ' The slot base that receives the supervisor as evaluator; slots built on it become 41, 42
        ' and so on.
        Const lCodTpAvalSuperv As Integer = 4

        Dim lCodTipoFicha As String = ""

        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSqlAux... ''
        lSqlAux = ""
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        If mCnx Is Nothing Then _
            Err.Raise(1002, ctObj & "AtualizaFichaTab", , ctErr)
        If mTipoBanco = -1 Then _
            Err.Raise(1020, ctObj & "AtualizaFichaTab", , ctErr)

        With lRegistro
            .BDClasse = mTipoBanco
            .BDConexao = mCnx
        End With

        ' A new progress window is created on each call, and CR_Termina at L2 closes it on both
        ' normal and error exit.
        CR77Lib.oProgresso = New CRProgresso
        With CR77Lib.oProgresso
            .CR_iTituloJanela = "Geração das Fichas"
            .CR_iTituloProcesso = "Aguarde! Gerando as fichas para o filtro selecionado..."
        End With

        ' The full delete runs first, so when pLimpaFichas is True the orphan scan below finds no
        ' rows for this key.
        If pLimpaFichas Then
            'Exclui registros ja existentes nas demais dimensões
            lSql = "DELETE FROM ADC_FICHA_TAB "
            lSql = lSql & " WHERE ADC_FICHA_TAB.ChvIdentificacao = $[" & pFD.ChvIdentificacao & "]"
            With CR77Lib.oSQL
                If .CR_Traduz(lSql, False) Then
                    'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                End If
            End With
        End If

        'verifica registros que podem ter sido apagados no cadastro das competencias
        'no caso, apaga as avaliações já preenchidas que ficaram órfãs
        lSql = "SELECT ADC_FICHA_TAB.*, ADC_PARAM_DET.CodItemCompet as CF FROM ("
        lSql = lSql & " ADC_FICHA_TAB LEFT JOIN "
        lSql = lSql & " ADC_PARAM_DET ON ( "
        lSql = lSql & " ADC_FICHA_TAB.ChvIdentificacao = ADC_PARAM_DET.ChvIdentificacao "
        lSql = lSql & " AND ADC_FICHA_TAB.CodCompetencia = ADC_PARAM_DET.CodCompetencia "
        lSql = lSql & " AND ADC_FICHA_TAB.CodItemCompet = ADC_PARAM_DET.CodItemCompet "
        lSql = lSql & " AND ADC_PARAM_DET.CodEmpresa = $[" & CR77LibLogin.HSIS.CodEmpresa & "] ))"
        lSql = lSql & " WHERE ADC_FICHA_TAB.ChvIdentificacao = $[" & pFD.ChvIdentificacao & "]"
        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lPerCol = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lPerCol = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
        ' CF is DBNull when no ADC_PARAM_DET row of the session company has this key, competency
        ' and item. All rows of that item are then deleted for every person and slot, not just the
        ' current one.
        Do While Not lPerCol.EOF
            If IsDBNull(lPerCol.Fields("CF").Value) Then
                lSql = "DELETE FROM ADC_FICHA_TAB WHERE "
                lSql = lSql & " ChvIdentificacao = $[" & lPerCol.Fields("ChvIdentificacao").Value & "]"
                lSql = lSql & " AND CodCompetencia = $[" & lPerCol.Fields("CodCompetencia").Value & "]"
                lSql = lSql & " AND CodItemCompet = $[" & lPerCol.Fields("CodItemCompet").Value & "]"
                With CR77Lib.oSQL
                    If .CR_Traduz(lSql, False) Then
                        'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                        mCnx.Execute(.CR_SQLGerado)
                    Else
                        Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                    End If
                End With
            End If
            lPerCol.MoveNext()
        Loop


        If pFD.CodPessoaAvaliado > 0 Then 'gera somente para o colab.especificado
            CR77Lib.oProgresso.CR_iTituloProcesso = "Aguarde! Gerando as fichas individuais..."

            ' The person's last situation decides the path. "3" does nothing, and every other
            ' value lists the person as away, once only.
            Select Case CR77Lib.oModObj.CR_fGetUltSitPessoa(pFD.CodPessoaAvaliado)
                Case "01", "02" 'somente avaliados ativos

                    ' The FROM and WHERE text is kept in lSqlAux so the count query and the row
                    ' query see the same joins and filters.
                    lSqlAux = " FROM ((((("
                    lSqlAux = lSqlAux & " ADC_PARAM AP"
                    lSqlAux = lSqlAux & " inner join ADC_TIPO_FICHAS ON"
                    lSqlAux = lSqlAux & " (AP.CodEmpresa = ADC_TIPO_FICHAS.CodEmpresa"
                    lSqlAux = lSqlAux & " AND AP.Edicao = ADC_TIPO_FICHAS.Edicao))"
                    lSqlAux = lSqlAux & " LEFT JOIN ADC_PARAM_DET APD ON"
                    lSqlAux = lSqlAux & " ADC_TIPO_FICHAS.CodEmpresa = APD.CodEmpresa NULL"
                    lSqlAux = lSqlAux & " AND ADC_TIPO_FICHAS.Edicao = APD.Edicao NULL "
                    lSqlAux = lSqlAux & " AND ADC_TIPO_FICHAS.TipoFicha = APD.TipoAvaliacao)"
                    lSqlAux = lSqlAux & " LEFT JOIN ADC_COMPETENCIA_ITEM ACI ON"
                    lSqlAux = lSqlAux & " (APD.CodCompetencia = ACI.CodCompetencia NULL"
                    lSqlAux = lSqlAux & " AND APD.CodItemCompet = ACI.CodItem NULL))"
                    lSqlAux = lSqlAux & " LEFT JOIN ADC_PARAM_DET_TPAVAL APDA ON"
                    lSqlAux = lSqlAux & " APD.ChvIdentificacao = APDA.ChvIdentificacao NULL)"
                    lSqlAux = lSqlAux & " LEFT JOIN ADC_FICHA_TAB AFT ON ("
                    lSqlAux = lSqlAux & " APD.ChvIdentificacao = AFT.ChvIdentificacao NULL"
                    lSqlAux = lSqlAux & " AND APD.CodCompetencia = AFT.CodCompetencia NULL"
                    lSqlAux = lSqlAux & " AND APD.CodItemCompet = AFT.CodItemCompet NULL)"
                    lSqlAux = lSqlAux & " )"
                    lSqlAux = lSqlAux & " Where APD.ChvIdentificacao = $[" & pFD.ChvIdentificacao & "]"
                    lSqlAux = lSqlAux & " AND APD.CodEmpresa = $[" & CR77LibLogin.HSIS.CodEmpresa & "]"
                    ' Only items whose Desativada is 0 are generated.
                    lSqlAux = lSqlAux & " AND ACI.Desativada = %0"

                    'monta o Sql para contar quantas fichas poderao ser geradas
                    lSql = "SELECT Count(ADC_TIPO_FICHAS.TempoMinAdmissao) as TotReg"
                    lSql = lSql & lSqlAux
                    With CR77Lib.oSQL
                        If .CR_Traduz(lSql, False) Then
                            'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lFiltroCol = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                            lFiltroCol = mCnx.Execute(.CR_SQLGerado, , 0)
                        Else
                            Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                        End If
                    End With

                    ' lTotReg is the percentage each row is worth, e.g. 40 rows give 2.5, so row 8
                    ' reports 20. A count of 0 leaves it at 0 and the bar does not move.
                    lTotReg = 0
                    If lFiltroCol.Fields("TotReg").Value > 0 Then
                        lTotReg = 100 / lFiltroCol.Fields("TotReg").Value
                    End If

                    'Carrega um recordset com as fichas a gerar
                    lSql = "SELECT AP.Abrangencia, APD.*, ADC_TIPO_FICHAS.TempoMinAdmissao, APDA.TipoAvaliador, APDA.QtdAvaliadores, AFT.CodItemCompet as CF "
                    ' APD.* provides the Edicao, ChvIdentificacao, CodCompetencia and
                    ' CodItemCompet columns that ExisteFichaGerada reads from this recordset.
                    lSql = lSql & lSqlAux

                    With CR77Lib.oSQL
                        If .CR_Traduz(lSql, False) Then
                            'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lFiltroCol = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                            lFiltroCol = mCnx.Execute(.CR_SQLGerado, , 0)
                        Else
                            Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                        End If
                    End With

                    'IDENTIFICA O SUPERVISOR DO AVALIADO
                    'MONTA O LACO COM AS DIMENSOES PARA GERAR AS FICHAS

                    Do While Not lFiltroCol.EOF
                        lIndice = lIndice + 1
                        CR77Lib.oProgresso.CR_SetProgresso("", lIndice * lTotReg)

                        ' The supervisor is looked up again for each row through
                        ' CR_f76GetCodPessoaSuperv. Prefixing "0" keeps a positive code, e.g. 57
                        ' gives "057" and then 57.
                        lCodAvaliadorSuperv = CInt("0" & CR_f76GetCodPessoaSuperv(CInt(lFiltroCol.Fields("CodPessoaAvaliado").Value)))

                        'Se colaborador nao possui chefe, nao gera ficha de avaliacao
                        If Val(lCodAvaliadorSuperv) <= 0 Then

                            '29/03/12 foi inserido trecho abaixo para checar gravação duplicada
                            lExiste = False
                            ' A linear scan keeps the ByRef list free of repeats, even when
                            ' several calls report the same person.
                            For lPos = 1 To pColabsSemSuperv.Count
                                If pColabsSemSuperv.Item(lPos) = Val(lFiltroCol.Fields("CodPessoaAvaliado").Value) Then
                                    lExiste = True
                                    Exit For
                                End If
                            Next

                            If Not lExiste Then
                                pColabsSemSuperv.Add(Val(lFiltroCol.Fields("CodPessoaAvaliado").Value))
                            End If
                            ' Leaving the loop stops generation for this person: the remaining
                            ' model rows are skipped, not just this one.
                            Exit Do
                        Else
                            ' Rows are generated only when the left join to ADC_FICHA_TAB found no
                            ' row for this key, competency and item for any person.
                            If IsDBNull(lFiltroCol.Fields("CF").Value) Then
                                'Gera os Avaliadores
                                For lPos = 1 To lFiltroCol.Fields("QtdAvaliadores").Value
                                    ' The slot code joins the base slot and the position as text:
                                    ' base 4 with QtdAvaliadores 2 gives 41 and 42. Base 0 stays 0
                                    ' in every pass, so a second pass finds the first row in
                                    ' ExisteFichaGerada and inserts nothing.
                                    lCodTipoFicha = lFiltroCol.Fields("TipoAvaliador").Value
                                    If lFiltroCol.Fields("TipoAvaliador").Value > 0 Then
                                        lCodTipoFicha = lCodTipoFicha & lPos
                                    End If

                                    '04/05/2011 inseridos criterios para impedir que uma ficha já gerada
                                    'não seja inserida DUPLICADA (Criterio desde 12/2010)
                                    If Not ExisteFichaGerada(lFiltroCol, CInt(Val(lCodTipoFicha)), _
                                                CInt(CR77Lib.IsDBNullToDouble(lFiltroCol.Fields("CodPessoaAvaliado").Value))) Or Not IsDBNull(lFiltroCol.Fields("CF").Value) Then

                                        lSql = "INSERT INTO ADC_FICHA_TAB ("
                                        lSql = lSql & " Edicao"
                                        lSql = lSql & ", ChvIdentificacao "
                                        lSql = lSql & ", CodCompetencia"
                                        lSql = lSql & ", CodItemCompet"
                                        lSql = lSql & ", TipoAvaliador"
                                        lSql = lSql & ", CodAvaliado"
                                        lSql = lSql & ", CodAvaliador"
                                        lSql = lSql & ", CodConceitoSel"
                                        lSql = lSql & ", CodConceitoSelConsensual"
                                        lSql = lSql & ", Nota"
                                        lSql = lSql & ", NotaConsensual"
                                        lSql = lSql & ", CodGPConceitoSel"
                                        lSql = lSql & ", CodGPConceitoSelConsensual"
                                        lSql = lSql & ", PercentAting"
                                        lSql = lSql & ", PercentAtingConsensual"
                                        lSql = lSql & ") VALUES ("

                                        lSql = lSql & "$[" & lFiltroCol.Fields("Edicao").Value
                                        lSql = lSql & "],$[" & lFiltroCol.Fields("ChvIdentificacao").Value
                                        lSql = lSql & "],$[" & lFiltroCol.Fields("CodCompetencia").Value
                                        lSql = lSql & "],$[" & lFiltroCol.Fields("CodItemCompet").Value

                                        ' The inserted TipoAvaliador is built the same way as
                                        ' lCodTipoFicha, so the value checked for duplicates and
                                        ' the value stored match.
                                        If lFiltroCol.Fields("TipoAvaliador").Value > 0 Then
                                            lSql = lSql & "],%" & Val("" & lFiltroCol.Fields("TipoAvaliador").Value & "" & lPos)
                                        Else
                                            lSql = lSql & "],%" & Val("" & lFiltroCol.Fields("TipoAvaliador").Value)
                                        End If

                                        lSql = lSql & ",%" & lFiltroCol.Fields("CodPessoaAvaliado").Value

                                        'Preenche conforme o tipo de ficha a ser gerada para cada colab.
                                        Select Case lFiltroCol.Fields("TipoAvaliador").Value
                                            ' The branch uses the base slot, not the composed
                                            ' code. Self slot 0 gets evaluator 0, supervisor slots
                                            ' get the looked-up supervisor, and every other slot
                                            ' gets -1 until SetaAvaliador assigns someone.
                                            Case 0
                                                lSql = lSql & ",%0"
                                            Case lCodTpAvalSuperv 'coordenador
                                                lSql = lSql & ",%" & lCodAvaliadorSuperv
                                            Case Else
                                                lSql = lSql & ",%-1"
                                        End Select

                                        ' New rows start with both concept codes and both grades
                                        ' at -1, empty group codes and both percentages at -1. The
                                        ' pending checks in BuscaQuestionario rely on these -1
                                        ' values.
                                        lSql = lSql & ",%-1"
                                        lSql = lSql & ",%-1"
                                        lSql = lSql & ",#-1"
                                        lSql = lSql & ",#-1"
                                        lSql = lSql & ", $[]"
                                        lSql = lSql & ", $[]"
                                        lSql = lSql & ",#-1"
                                        lSql = lSql & ",#-1"
                                        lSql = lSql & ")"

                                        'Executa a instrução Sql - Inclui o registro
                                        With CR77Lib.oSQL
                                            If .CR_Traduz(lSql, False) Then
                                                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                                                mCnx.Execute(.CR_SQLGerado)
                                            Else
                                                Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                                            End If
                                        End With

                                    End If

                                Next lPos
                            End If
                        End If


                        lFiltroCol.MoveNext()
                    Loop

                ' Situation "3" creates nothing and is not reported in either list.
                Case "3" 'avaliado desligado

                Case Else 'avaliado afastado
                    lExiste = False

                    For lPos = 1 To pColabsAfast.Count
                        If pColabsAfast.Item(lPos) = Val(pFD.CodPessoaAvaliado) Then
                            lExiste = True
                            Exit For
                        End If
                    Next

                    If Not lExiste Then
                        pColabsAfast.Add(Val(pFD.CodPessoaAvaliado))
                    End If

            End Select

        End If

        'monta o Sql para contar quantos colaboradores serao processados
        'MONTA A CONDICAO GERAL PARA ESCOLHER OS COLABS

        If pFD.CodPessoaAvaliado = 0 Then
            ' The collaborator source joins registration, function and personal-function data. The
            ' cargo class is optional, hence the LEFT JOIN and the null test in WHERE.
            lSqlAux = " FROM (((MATRICULA_EXTERNA "
            lSqlAux = lSqlAux & " INNER JOIN PESSOA_FUNC ON "
            lSqlAux = lSqlAux & " MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FUNC.pfuCodPessoa) "
            lSqlAux = lSqlAux & " INNER JOIN PESSOA_FIS_FUNC ON "
            lSqlAux = lSqlAux & " PESSOA_FUNC.pfuCodPessoa = PESSOA_FIS_FUNC.pffCodPessoa) "

            lSqlAux = lSqlAux & " LEFT JOIN CES_CLASSE_CARGO ON "
            lSqlAux = lSqlAux & " PESSOA_FIS_FUNC.pffCodCargo = CES_CLASSE_CARGO.CodCargo NULL)"

            lSqlAux = lSqlAux & " WHERE (CES_CLASSE_CARGO.CodEmpresa Is Null "
            lSqlAux = lSqlAux & " Or CES_CLASSE_CARGO.CodEmpresa = $[" & CR77Lib.P_EmpCargo & "])"
            ' Collaborators whose last situation is "3" are left out here. Later, each remaining
            ' person is checked again through CR_fGetUltSitPessoa.
            lSqlAux = lSqlAux & " AND mteUltSituacao <> $[3]" 'colabs.nao desligados

            lSqlAux = lSqlAux & " AND mteCodEmpresa = $[" & CR77LibLogin.HSIS.CodEmpresa & "]"

            'Data limite de filtro dos colaboradores
            lMesesAtras = lMesesAtras * -1
            ' lMesesAtras is negated so DateAdd moves back in time. Since it is only declared in
            ' this method, it is 0 here and the limit date is today.
            lDtLimiteCol = VB6VariantMethods.DateAdd6("m", lMesesAtras, Today)

            lSqlAux = lSqlAux & " AND pfuDtInicioContrato <= @" & VB6Methods.Format6(lDtLimiteCol, "dd/mm/yyyy", 0, 0) 'colabs.admitidos ate a data limite

            ' Each scope adds its own filters on branch, lotacao, cargo group or cargo, taken from
            ' pFD. Any other Abrangencia adds no scope filter, leaving only the company and
            ' situation rules.
            Select Case pFD.Abrangencia
                Case TD_Abrangencia.cr2Filial
                    lSqlAux = lSqlAux & " AND mteNroFilial = %" & pFD.NroFilial
                Case TD_Abrangencia.cr3Lotacao
                    lSqlAux = lSqlAux & " AND mteNroFilial = %" & pFD.NroFilial
                    lSqlAux = lSqlAux & " AND pfuCodLotacao = $[" & pFD.CodLotacao & "]"
                Case TD_Abrangencia.cr4Cargo
                    lSqlAux = lSqlAux & " AND CodGrupo = $[" & pFD.CodGrupoCargos & "]"
                Case TD_Abrangencia.cr5GrupoCargos
                    lSqlAux = lSqlAux & " AND mteNroFilial = %" & pFD.NroFilial
                    lSqlAux = lSqlAux & " AND CodGrupo = $[" & pFD.CodGrupoCargos & "]"
                Case TD_Abrangencia.cr6Individual
                    lSqlAux = lSqlAux & " AND pffCodCargo = $[" & pFD.CodCargo & "]"
                Case TD_Abrangencia.cr7FilialCargo
                    lSqlAux = lSqlAux & " AND mteNroFilial = %" & pFD.NroFilial
                    lSqlAux = lSqlAux & " AND pffCodCargo = $[" & pFD.CodCargo & "]"
            End Select

            'monta o Sql para contar quantos colaboradores serao processados
            'MONTA A CONDICAO GERAL PARA ESCOLHER OS COLABS
            lSql = "Select Count(*) as TotReg "
            ' The count shares lSqlAux with the row query so the progress percentage matches the
            ' rows processed.
            lSql = lSql & lSqlAux

            'Comanda o processamento
            With CR77Lib.oSQL
                If .CR_Traduz(lSql, False) Then
                    'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lFiltroCol = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                    lFiltroCol = mCnx.Execute(.CR_SQLGerado, , 0)
                Else
                    Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                End If
            End With

            lTotReg = 0
            If lFiltroCol.Fields("TotReg").Value > 0 Then
                lTotReg = 100 / lFiltroCol.Fields("TotReg").Value
            End If

            'inicializa o progresso e a rotina de identificação dos colaboradores
            lSql = "SELECT MATRICULA_EXTERNA.mteCodEmpresa, MATRICULA_EXTERNA.mteCodPessoa, "
            ' pfuCodPessoaSuperv comes straight from PESSOA_FUNC here, so this branch does not
            ' call CR_f76GetCodPessoaSuperv per row.
            lSql = lSql & " MATRICULA_EXTERNA.mteNroFilial, PESSOA_FUNC.pfuCodLotacao, PESSOA_FUNC.pfuCodPessoaSuperv, "
            lSql = lSql & " PESSOA_FIS_FUNC.pffCodCargo, CES_CLASSE_CARGO.CodGrupo "
            lSql = lSql & lSqlAux

            'Comanda o processamento
            With CR77Lib.oSQL
                If .CR_Traduz(lSql, False) Then
                    'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lFiltroCol = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                    lFiltroCol = mCnx.Execute(.CR_SQLGerado, , 0)
                Else
                    Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                End If
            End With

            ' lIndice is reset because the single-person branch may already have advanced it
            ' during this call.
            lIndice = 0
            CR77Lib.oProgresso.CR_iTituloProcesso = "Aguarde! Gerando as fichas por abrangência..."
            Do While Not lFiltroCol.EOF
                lIndice = lIndice + 1
                CR77Lib.oProgresso.CR_SetProgresso("", lIndice * lTotReg)

                'seleciona somente colabs com status 01 (ativo cadastrado) e 02 (ativo provisorio)
                Select Case CR77Lib.oModObj.CR_fGetUltSitPessoa(lFiltroCol.Fields("mteCodPessoa").Value)
                    ' Only situations "01" and "02" generate rows. Any other value, including
                    ' blanks, lists the person in pColabsAfast.
                    Case "01", "02"
                        lColab = New Collection
                        lColab.Add(Val(lFiltroCol.Fields("mteCodPessoa").Value))
                        ' A person who already has an individual form for pFD is skipped entirely,
                        ' so running generation again does not add rows for them.
                        If lRegistro.ExisteFichaIndiv(pFD, lColab) Then
                            'colaborador já possui ficha

                        Else
                            'MONTA O SQL QUE TRARÁ AS COMPETENCIAS/ITENS A GERAR,
                            'Inclui dados dos parâmetros tipos de avaliação e nota em comp x item
                            lSql = "SELECT DISTINCT AP.Abrangencia, APD.Edicao, APD.ChvIdentificacao, APD.CodCompetencia, APD.CodItemCompet, "
                            ' AFT.CodAvaliado and CF are selected but not tested in this branch;
                            ' duplicates are avoided only by the ExisteFichaGerada check per slot.
                            lSql = lSql & " ADC_TIPO_FICHAS.TempoMinAdmissao, APDA.TipoAvaliador, APDA.QtdAvaliadores, AFT.CodAvaliado, AFT.CodItemCompet as CF "

                            'Visao geral do query
                            lSql = lSql & " FROM ((((("
                            lSql = lSql & " ADC_PARAM AP"
                            lSql = lSql & " inner join ADC_TIPO_FICHAS ON"
                            lSql = lSql & " (AP.CodEmpresa = ADC_TIPO_FICHAS.CodEmpresa"
                            lSql = lSql & " AND AP.Edicao = ADC_TIPO_FICHAS.Edicao))"
                            lSql = lSql & " LEFT JOIN ADC_PARAM_DET APD ON"
                            lSql = lSql & " (ADC_TIPO_FICHAS.CodEmpresa = APD.CodEmpresa NULL"
                            lSql = lSql & " AND ADC_TIPO_FICHAS.Edicao = APD.Edicao NULL "
                            lSql = lSql & " AND ADC_TIPO_FICHAS.TipoFicha = APD.TipoAvaliacao))"
                            lSql = lSql & " LEFT JOIN ADC_COMPETENCIA_ITEM ACI ON"
                            lSql = lSql & " (APD.CodCompetencia = ACI.CodCompetencia NULL"
                            lSql = lSql & " AND APD.CodItemCompet = ACI.CodItem NULL))"
                            lSql = lSql & " LEFT JOIN ADC_PARAM_DET_TPAVAL APDA ON"
                            lSql = lSql & " (APD.ChvIdentificacao = APDA.ChvIdentificacao NULL))"
                            lSql = lSql & " LEFT JOIN ADC_FICHA_TAB AFT ON ("
                            lSql = lSql & " APD.ChvIdentificacao = AFT.ChvIdentificacao NULL"
                            lSql = lSql & " AND APD.CodCompetencia = AFT.CodCompetencia NULL"
                            lSql = lSql & " AND APD.CodItemCompet = AFT.CodItemCompet NULL "
                            lSql = lSql & " ))"
                            lSql = lSql & " Where APD.ChvIdentificacao = $[" & pFD.ChvIdentificacao & "]"
                            lSql = lSql & " AND APD.CodEmpresa = $[" & CR77LibLogin.HSIS.CodEmpresa & "]"
                            ' Only the model's questions: its header row has no competency item.
                            lSql = lSql & " AND ACI.CodItem IS NOT NULL"

                            'Comanda o processamento
                            With CR77Lib.oSQL
                                If .CR_Traduz(lSql, False) Then
                                    'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lPerCol = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                                    lPerCol = mCnx.Execute(.CR_SQLGerado, , 0)
                                Else
                                    Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                                End If
                            End With

                            ' The supervisor test sits inside the loop but depends only on the
                            ' collaborator, so the first model row decides for all of them.
                            Do While Not lPerCol.EOF
                                'Se colaborador nao possui chefe, nao gera ficha de avaliacao
                                If Val("0" & lFiltroCol.Fields("pfuCodPessoaSuperv").Value) <= 0 Then
                                    '29/03/12 foi inserido trecho abaixo para checar gravação duplicada
                                    lExiste = False
                                    For lPos = 1 To pColabsSemSuperv.Count
                                        If pColabsSemSuperv.Item(lPos) = Val(lFiltroCol.Fields("mteCodPessoa").Value) Then
                                            lExiste = True
                                            Exit For
                                        End If
                                    Next
                                    If Not lExiste Then
                                        pColabsSemSuperv.Add(Val(lFiltroCol.Fields("mteCodPessoa").Value))
                                    End If
                                    Exit Do
                                End If


                                ' Reset once per model row; inside the For it is rebuilt from the
                                ' base slot on every pass.
                                lCodTipoFicha = ""

                                ' QtdAvaliadores sets how many numbered slots are created per
                                ' item. A value of 0 or less creates none.
                                For lPos = 1 To lPerCol.Fields("QtdAvaliadores").Value
                                    lCodTipoFicha = lPerCol.Fields("TipoAvaliador").Value
                                    If lPerCol.Fields("TipoAvaliador").Value > 0 Then _
                                        lCodTipoFicha = lCodTipoFicha & lPos

                                    '04/05/2011 inseridos criterios para impedir que uma ficha já gerada
                                    'não seja inserida DUPLICADA (Criterio desde 12/2010)
                                    If Not ExisteFichaGerada(lPerCol, CInt(Val(lCodTipoFicha)), _
                                                CInt(lFiltroCol.Fields("mteCodPessoa").Value)) Then

                                        ' Same column and value order as in the single-person
                                        ' branch and in Inclui; the three inserts must be changed
                                        ' together.
                                        lSql = "INSERT INTO ADC_FICHA_TAB ("
                                        lSql = lSql & " Edicao"
                                        lSql = lSql & ", ChvIdentificacao "
                                        lSql = lSql & ", CodCompetencia"
                                        lSql = lSql & ", CodItemCompet"
                                        lSql = lSql & ", TipoAvaliador"
                                        lSql = lSql & ", CodAvaliado"
                                        lSql = lSql & ", CodAvaliador"
                                        lSql = lSql & ", CodConceitoSel"
                                        lSql = lSql & ", CodConceitoSelConsensual"
                                        lSql = lSql & ", Nota"
                                        lSql = lSql & ", NotaConsensual"
                                        lSql = lSql & ", CodGPConceitoSel"
                                        lSql = lSql & ", CodGPConceitoSelConsensual"
                                        lSql = lSql & ", PercentAting"
                                        lSql = lSql & ", PercentAtingConsensual"
                                        lSql = lSql & ") VALUES ("

                                        lSql = lSql & "$[" & lPerCol.Fields("Edicao").Value
                                        lSql = lSql & "],$[" & lPerCol.Fields("ChvIdentificacao").Value
                                        lSql = lSql & "],$[" & lPerCol.Fields("CodCompetencia").Value
                                        lSql = lSql & "],$[" & lPerCol.Fields("CodItemCompet").Value

                                        If lPerCol.Fields("TipoAvaliador").Value > 0 Then
                                            lSql = lSql & "],%" & Val("" & lPerCol.Fields("TipoAvaliador").Value & "" & lPos)
                                        Else
                                            lSql = lSql & "],%" & Val("" & lPerCol.Fields("TipoAvaliador").Value)
                                        End If

                                        lSql = lSql & ",%" & lFiltroCol.Fields("mteCodPessoa").Value

                                        'FORÇA gravação para aval.to tipo tipo 0 (pr?prio aval.)
                                        'monta condição para atrelar avaliador supervisor e avaliado conforme tipo de ficha
                                        Select Case lPerCol.Fields("TipoAvaliador").Value
                                            ' As in the single-person branch, slot 0 gets
                                            ' evaluator 0. Supervisor slots get the collaborator's
                                            ' pfuCodPessoaSuperv, already shown above to be
                                            ' positive, and every other slot gets -1.
                                            Case 0 'coordenador 999/chefe 888
                                                lSql = lSql & ",%0"
                                            Case lCodTpAvalSuperv 'coordenador
                                                lSql = lSql & ",%" & lFiltroCol.Fields("pfuCodPessoaSuperv").Value
                                            Case Else
                                                lSql = lSql & ",%-1"
                                        End Select

                                        lSql = lSql & ",%-1"
                                        lSql = lSql & ",%-1"
                                        lSql = lSql & ",#-1"
                                        lSql = lSql & ",#-1"
                                        lSql = lSql & ", $[]"
                                        lSql = lSql & ", $[]"
                                        lSql = lSql & ",#-1"
                                        lSql = lSql & ",#-1"
                                        lSql = lSql & ")"

                                        'Executa a instrução Sql - Inclui o registro
                                        With CR77Lib.oSQL
                                            If .CR_Traduz(lSql, False) Then
                                                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método mCnx.Execute- .CR_SQLGerado ''
                                                mCnx.Execute(.CR_SQLGerado)
                                            Else
                                                Err.Raise(1019, ctObj & "AtualizaFichaTab", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                                            End If
                                        End With

                                    End If
                                Next lPos

                                lPerCol.MoveNext()
                            Loop
                        End If
                    ' Any situation other than "01" or "02" ends up here, once per person, through
                    ' the same scan used for pColabsSemSuperv.
                    Case Else 'afastados
                        lExiste = False

                        For lPos = 1 To pColabsAfast.Count
                            If pColabsAfast.Item(lPos) = Val(lFiltroCol.Fields("mteCodPessoa").Value) Then
                                lExiste = True
                                Exit For
                            End If
                        Next

                        If Not lExiste Then
                            pColabsAfast.Add(Val(lFiltroCol.Fields("mteCodPessoa").Value))
                        End If

                End Select

                ' Reached both after generating and after skipping a person, so each collaborator
                ' is visited exactly once.
                lFiltroCol.MoveNext()
            Loop
        End If
' Shared exit: both the normal path and the error handler pass here so the progress window is
' closed.
L2:
        CR77Lib.oProgresso.CR_Termina()

        Exit Sub

' The message shows the error number and description. Resume L2 clears the error and leaves
' through the normal exit, so the caller sees a normal return.
L3:
        VB6Methods.MsgBox6("Erro: " & Err.Number & " - " & Err.Description, MsgBoxStyle.OkOnly, Nothing)
        Resume L2
        Resume

    End Sub


    ''' <summary>
    ''' Turns a comma-separated list into digits only. Apostrophes and spaces around each item are
    ''' dropped, and the numbers are written with the invariant culture. Any item that does not
    ''' parse as Long, including an empty one such as in "12,,34", raises error 5 with pOrigem in
    ''' the source.
    ''' </summary>
    Private Function ListaCodigos(ByVal pLista As String, ByVal pOrigem As String) As String
        Dim lCodigos As New System.Collections.Generic.List(Of String)
        Dim lCod As Long
        For Each lItem As String In pLista.Split(","c)
            If Not Long.TryParse(Trim(Replace(lItem, "'", "")), lCod) Then _
                Err.Raise(5, ctObj & pOrigem, , ctErr)
            lCodigos.Add(lCod.ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        ' Because each item was converted to a number and back, the joined result has only digits,
        ' minus signs and commas, e.g. " 7,'08'" becomes "7,8".
        Return String.Join(",", lCodigos.ToArray())
    End Function

    ''' <summary>
    ''' True when a row already exists for the current row's edition, key, competency and item,
    ''' combined with the given person and composed slot. It reads those four columns from whatever
    ''' row pDset is on, so the caller must not move the recordset before calling. No connection
    ''' guards are checked here.
    ''' </summary>
    Private Function ExisteFichaGerada(ByVal pDset As Recordset, ByVal pTipoAval As Integer, ByVal pCodPessoa As Integer) As Boolean
        Dim lSql As String
        Dim lConjunto As Recordset

        lSql = "Select * from ADC_FICHA_TAB "
        lSql = lSql & " WHERE Edicao = $[" & pDset.Fields("Edicao").Value & "]"
        lSql = lSql & " AND ChvIdentificacao = $[" & pDset.Fields("ChvIdentificacao").Value & "]"
        lSql = lSql & " AND CodCompetencia = $[" & pDset.Fields("CodCompetencia").Value & "]"
        lSql = lSql & " AND CodItemCompet = $[" & pDset.Fields("CodItemCompet").Value & "]"
        lSql = lSql & " AND CodAvaliado = %" & pCodPessoa
        lSql = lSql & " AND TipoAvaliador = %" & pTipoAval

        With CR77Lib.oSQL
            If .CR_Traduz(lSql, False) Then
                'UPGRADE_WARNING: O arquivo de Configurações detectou um erro diferente de 0 em uma chamada de método lConjunto = mCnx.Execute(.CR_SQLGerado, , adCmdText + adExecuteNoRecords) ''
                lConjunto = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "ExisteFichaGerada", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        ' Only existence matters; one matching row is enough.
        ExisteFichaGerada = False
        If Not lConjunto.EOF Then ExisteFichaGerada = True

    End Function

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Errors are ignored so finalization cannot throw. The connection is only released, not
    ''' closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mCnx = Nothing
    End Sub


    ''' <summary>
    ''' Identifica o superior do colaborador na estrutura hierarquica de pessoas
    ''' </summary>
    ''' <param name="pCodPessoa">Codigo da pessoa para pesquisa do supervisor</param>
    Public Function CR_f76GetCodPessoaSuperv(ByVal pCodPessoa As Integer) As Integer
        Dim lSql As String
        Dim lConjunto As Recordset
        'UPGRADE_WARNING: Dimensionar a cadeia de caracteres para uso de comprimento zero em lSql... ''
        lSql = ""

        ' Any failure sends the result to -1, so callers can tell an error (-1) from "no
        ' supervisor" (0).
        On Error GoTo L1
        CR_f76GetCodPessoaSuperv = 0
        ' Unlike the rest of the class, this SQL is plain text executed directly on the session
        ' connection, without CR_Traduz.
        lSql = "SELECT pfuCodPessoaSuperv FROM PESSOA_FUNC WHERE "
        lSql = lSql & " pfuCodPessoa = " & CStr(pCodPessoa)

        lConjunto = CR77LibLogin.HSIS.BDConexao.Execute(lSql, , 0)
        If Not lConjunto.EOF Then
            If Not IsDBNull(lConjunto.Fields("pfuCodPessoaSuperv").Value) Then
                ' Null and values of 0 or less all leave the result at 0, so only a positive
                ' supervisor code comes back.
                If lConjunto.Fields("pfuCodPessoaSuperv").Value > 0 Then
                    CR_f76GetCodPessoaSuperv = CInt(0 & lConjunto.Fields("pfuCodPessoaSuperv").Value)
                End If
            End If
        End If
' On both paths the recordset is closed only when it was created, since a failed Execute leaves it
' Nothing.
L0:
        If Not lConjunto Is Nothing Then _
            lConjunto.Close()
        'UPGRADE_NOTE: O objeto lConjunto não pode ser desalocado até o ser realmente. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lConjunto = Nothing
        Exit Function

' Resume L0 clears the error and goes through the same cleanup as a normal return, so the -1
' result reaches the caller.
L1:
        CR_f76GetCodPessoaSuperv = -1
        Resume L0

    End Function

    ''' <summary>
    ''' The constructor runs the empty initialization routine, so a new instance has no connection,
    ''' mTipoBanco -1 and mFichas Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Finalization only releases the connection reference through Class_Terminate_VB6 and then
    ''' runs the base finalizer.
    ''' </summary>
    Protected Overloads Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
    ''' <summary>
    ''' SuppressFinalize stops the finalizer from repeating the release after an explicit Dispose.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not checked; both the Dispose and finalizer paths do the same release.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
