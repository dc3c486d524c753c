''' <summary>
''' Reads, writes and deletes rows of WEB_AVALDESEMP_PARAMETRO through an ADODB connection. Each row
''' is keyed by Edicao, CodNivel and Periodo, and the caller must assign the connection to BDConexao
''' before any other call. Every query is built as template text and passed to oSQL.CR_Traduz, and
''' only the text it returns in CR_SQLGerado is executed; a failed translation raises error 1019
''' with that text attached. BuscaParametros maps each parameter row to an o77WebAvdParametros,
''' while BuscaPessoasConformeParametros groups joined person rows under one such object per key.
''' Salva inserts or updates one row after looking up its key, and Exclui deletes one row by the
''' same key.
''' </summary>
Friend Class o77WebCadAvdParametros
    ''' <summary>
    ''' Prefix of the Source text given to Err.Raise; each raise appends a method name to it.
    ''' </summary>
    Private Const ctObj As String = "o77CadWebAvdParamatros:"
    ''' <summary>
    ''' Passed as the HelpFile argument of every Err.Raise in this class.
    ''' </summary>
    Private Const ctErr As String = "HUMANUS"

    ''' <summary>
    ''' Connection shared by all methods; each public method raises error 1002 when it is Nothing.
    ''' </summary>
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Set only through BDClasse. Methods raise error 1020 only when it holds -1, so an instance
    ''' never given BDClasse keeps the Short default 0 and passes that check. The person query reads
    ''' HSIS.BDClasse instead of this field.
    ''' </summary>
    Private mTipoBanco As Short


    '----------------
    ' Public Property
    '----------------
    Public Property BDConexao() As ADODB.Connection
        Get
            Return mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            ' The caller's connection is stored as given, so the caller keeps owning it; the
            ' methods here open and close only their own recordsets, never the connection.
            mCnx = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only; the only read of the stored value is the -1 guard in each method.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    '---------------
    ' Public Methods
    '---------------
    Public Function BuscaParametros(ByVal pEdicao As String, ByVal pNivel As Short, ByVal pPeriodo As Short) As Collection
        ' Returns one o77WebAvdParametros per parameter row, joined to its AVD_NIVEL_HIERARQUICO
        ' name and ordered by Edicao, CodNivel and Periodo. Each filter is optional: an empty
        ' pEdicao, or a pNivel or pPeriodo of zero or less, leaves that condition out. For
        ' example, ("", 3, 0) adds only AND P.CodNivel = %3. A parameter whose CodNivel has no
        ' match in AVD_NIVEL_HIERARQUICO is not returned, because the join sits in the WHERE
        ' clause. Any runtime error jumps to L1.
        On Error GoTo L1

10000:  Dim rsCarga As ADODB.Recordset
10005:  Dim coParam As New Collection
10010:  Dim vCol As Collection
10015:  Dim obj As o77WebAvdParametros
10020:  Dim mSql As String
10025:  mSql = ""
10030:  If mCnx Is Nothing Then
            ' This raise is handled at L1 like any other error. The function then returns Nothing,
            ' because its result is assigned only after the loop finishes.
            Err.Raise(1002, ctObj & "BuscaParamatros", , ctErr)
        End If
10035:  If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "BuscaParamatros", , ctErr)
10040:  Err.Clear()
10045:  mSql = "SELECT P.*, N.Denominacao "
10050:  mSql = mSql & " FROM WEB_AVALDESEMP_PARAMETRO P, AVD_NIVEL_HIERARQUICO N"
10055:  mSql = mSql & " WHERE P.CodNivel=N.CodNivel"

10060:  If pEdicao <> "" Then
10065:      mSql = mSql & " AND P.Edicao = $[" & pEdicao & "]"
10070:  End If

10075:  If pNivel > 0 Then
10080:      mSql = mSql & " AND P.CodNivel = %" & CStr(pNivel)
10085:  End If

10090:  If pPeriodo > 0 Then
10095:      mSql = mSql & " AND P.Periodo = %" & CStr(pPeriodo)
10100:  End If
10105:  mSql = mSql & " ORDER BY P.Edicao, P.CodNivel, P.Periodo"

10110:  With oSQL
10115:      If .CR_Traduz(mSql) Then
10120:          rsCarga = mCnx.Execute(.CR_SQLGerado, , 0)
10125:      Else
10130:          Err.Raise(1019, ctObj & "BuscaParamatros", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
10135:      End If
10140:  End With
        ' For each row, "0" & value and "" & value turn a Null field into 0 or an empty string; a
        ' value such as 7 becomes "07" and converts back to 7. DataAntecedencia and
        ' TempoIndeterminado start as empty and 0. They are read only when
        ' CR77Lib.f77ExisteColunaTabela reports the column, and that check runs again for every
        ' row.
        Dim parExisteColuna As Boolean

10145:  Do While Not rsCarga.EOF
10150:      obj = New o77WebAvdParametros
10155:      With obj
10160:          .Edicao = "" & rsCarga.Fields("Edicao").Value
10165:          .CodNivel = 0 & rsCarga.Fields("CodNivel").Value
10170:          .NomeDoNivel = "" & rsCarga.Fields("Denominacao").Value
10175:          .Periodo = 0 & rsCarga.Fields("Periodo").Value
10180:          .Prazo = 0 & rsCarga.Fields("Prazo").Value
10185:          .DataInicio = "" & rsCarga.Fields("DataInicio").Value
10190:          .Status = 0 & rsCarga.Fields("Status").Value
10195:          .DataFim = "" & rsCarga.Fields("DataFim").Value

10200:          .DataAntecedencia = ""
10205:          .TempoIndeterminado = 0

10210:          parExisteColuna = False
10215:          parExisteColuna = CR77Lib.f77ExisteColunaTabela("WEB_AVALDESEMP_PARAMETRO", "DataAntecedencia")
10220:          If parExisteColuna Then
10225:              .DataAntecedencia = "" & rsCarga.Fields("DataAntecedencia").Value
10230:          End If

10235:          parExisteColuna = False
10240:          parExisteColuna = CR77Lib.f77ExisteColunaTabela("WEB_AVALDESEMP_PARAMETRO", "TempoIndeterminado")
10245:          If parExisteColuna Then
10250:              .TempoIndeterminado = 0 & rsCarga.Fields("TempoIndeterminado").Value
10255:          End If
10260:      End With

10265:      coParam.Add(obj)
10270:      obj = Nothing
10275:      rsCarga.MoveNext()
10280:  Loop
10285:  rsCarga.Close()
10290:  rsCarga = Nothing
10295:  BuscaParametros = coParam

' Reached both on success and after error handling. On success rsCarga is already Nothing here, so
' the Close below is skipped.
L0:
        If rsCarga IsNot Nothing Then rsCarga.Close()
        rsCarga = Nothing
        Exit Function

L1:
        ' Erl returns the numeric label of the failing line, for example 10120 for the Execute;
        ' this is why the body lines carry numeric labels.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaParametros - Ln: " & CStr(Erl()))
        ' Resuming at L0 clears the error and closes any recordset still open before the function
        ' exits.
        Resume L0

    End Function

    ''' <summary>
    ''' Returns one o77WebAvdParametros per parameter key with Status = 0. Its PessoasFichaEmail
    ''' holds an o77FichaPessoaEmail for each person with an open evaluation, meaning at least one
    ''' of FimAvalAuto, FimAvalGestor and FimAvalFinal is 0, and with a usable own or supervisor
    ''' e-mail. People who already have aviso code 8 dated today are left out. There is no error
    ''' handler, so failures reach the caller, and the result is Nothing whenever the query does not
    ''' run.
    ''' </summary>
    Public Function BuscaPessoasConformeParametros(ByVal pTipoEmail As Short, ByVal pEdicao As String,
                ByVal pNivel As Short, ByVal pPeriodo As Short) As Collection

        Dim coParam As New Collection
        Dim obj As o77WebAvdParametros

        Dim vCol As Collection
        Dim objFicha As o77FichaPessoaEmail

        Dim rsCarga As ADODB.Recordset

        Dim mSql As String
        mSql = ""
        Dim vLastEdicao As String = ""
        Dim vLastNivel As Short
        Dim vLastPeriodo As Short


        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaParamatros", , ctErr)
        End If

        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "BuscaParamatros", , ctErr)

        ' Checked once before the loop; it decides whether TempoIndeterminado is copied from each
        ' row.
        Dim parExisteColuna As Boolean = False
        parExisteColuna = CR77Lib.f77ExisteColunaTabela("WEB_AVALDESEMP_PARAMETRO", "TempoIndeterminado")

        ' When this check succeeds, only a message box is shown; no query runs and the function
        ' returns Nothing.
        If CR77Lib.f77ExisteColunaTabela("WEB_AVALDESEMP_PARAMETRO", "DataAntecendencia") Then
            Windows.Forms.MessageBox.Show("Rotina desatualizada! Por favor contate o suporte para executar o serviço 821 e reinicie o módulo.", "Aviso", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        Else
            ' If either check fails, the function likewise returns Nothing without querying.
            If CR77Lib.f77ExisteColunaTabela("WEB_AVALDESEMP_PARAMETRO", "*") AndAlso
               CR77Lib.f77ExisteColunaTabela("AVD_NIVEL_HIERARQUICO", "*") Then
                Err.Clear()
                mSql = "SELECT WEB_AVALDESEMP_PARAMETRO.*"
                mSql += ", AVD_NIVEL_HIERARQUICO.Denominacao"
                mSql += ", AVD_FICHA_PESSOA_HEADER.FimAvalAuto, AVD_FICHA_PESSOA_HEADER.FimAvalGestor "
                mSql += ", AVD_FICHA_PESSOA_HEADER.FimAvalFinal "
                mSql += ", P2.pesCodPessoa, P2.pesMatrExterna, P2.pesNomeExtenso, P2.pesEmail As EmailSuperv"
                mSql += ", MATRICULA_EXTERNA.mteCodPessoa, MATRICULA_EXTERNA.mteNroMatrExterno "
                mSql += ", MATRICULA_EXTERNA.mteNomeExtenso, PESSOA_PESS.pesEmail AS Email"
                mSql += ", EMPRESA.empCodEmpresa, EMPRESA.empRazaoSocial"
                mSql += ", FILIAL.filNroFilial, FILIAL.filNomeFilial "
                mSql += ", LOTACAO.lotCodEmpresa, LOTACAO.lotCodlotacao, LOTACAO.lotDenominacao "
                mSql += ", CES_CARGO.CodEmpresa, CES_CARGO.CodCargo, CES_CARGO.Denominacao AS DenCargo "
                mSql += " FROM "
                mSql += " (((((((((((((" 'parenteses 13
                ' Parameter rows join to evaluation headers on all three key columns, so each
                ' result row is one person's header under one parameter key.
                mSql += " WEB_AVALDESEMP_PARAMETRO INNER JOIN AVD_FICHA_PESSOA_HEADER ON"
                mSql += " (WEB_AVALDESEMP_PARAMETRO.Periodo = AVD_FICHA_PESSOA_HEADER.Periodo"
                mSql += " AND WEB_AVALDESEMP_PARAMETRO.CodNivel = AVD_FICHA_PESSOA_HEADER.CodNivel"
                mSql += " AND WEB_AVALDESEMP_PARAMETRO.Edicao = AVD_FICHA_PESSOA_HEADER.Edicao))"
                'primeiro parenteses fechado -> 12
                mSql += " INNER JOIN AVD_NIVEL_HIERARQUICO ON"
                mSql += " AVD_FICHA_PESSOA_HEADER.CodNivel = AVD_NIVEL_HIERARQUICO.CodNivel)"
                'segundo parenteses fechado -> 11
                mSql += " INNER JOIN MATRICULA_EXTERNA ON"
                mSql += " AVD_FICHA_PESSOA_HEADER.CodPessoa = MATRICULA_EXTERNA.mteCodPessoa)"
                'terceiro parenteses fechado -> 10
                mSql += " INNER JOIN PESSOA_FUNC ON"
                mSql += " MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FUNC.pfuCodPessoa)"
                'quarto parenteses fechado -> 9
                mSql += " INNER JOIN PESSOA_FIS_FUNC ON"
                mSql += " PESSOA_FUNC.pfuCodPessoa = PESSOA_FIS_FUNC.pffCodPessoa)"
                'quinto parenteses fechado -> 8
                mSql += " INNER JOIN PESSOA_PESS ON"
                mSql += " PESSOA_FIS_FUNC.pffCodPessoa = PESSOA_PESS.pesCodPessoa)"
                'sexto parenteses fechado -> 7
                mSql += " INNER JOIN LOTACAO ON"
                mSql += " PESSOA_FUNC.pfuCodLotacao = LOTACAO.lotCodlotacao)"
                'setimo parenteses fechado -> 6
                mSql += " LEFT JOIN CES_CARGO ON"
                ' Cargo and supervisor are LEFT JOINs, so a person without either still appears
                ' with those fields Null; the CES_CARGO.CodEmpresa IS NULL branch of the WHERE
                ' clause keeps such rows.
                mSql += " PESSOA_FIS_FUNC.pffCodCargo = CES_CARGO.CodCargo)"
                'oitavo parenteses fechado -> 5
                mSql += " LEFT JOIN PESSOA_PESS P2 ON"
                mSql += " PESSOA_FUNC.pfuCodPessoaSuperv = P2.pesCodPessoa)"
                'nono parenteses fechado -> 4
                mSql += " INNER JOIN FILIAL ON"
                mSql += " (MATRICULA_EXTERNA.mteNroFilial = FILIAL.filNroFilial"
                mSql += " AND MATRICULA_EXTERNA.mteCodEmpresa = FILIAL.filCodEmpresa))"
                'decimo parenteses fechado -> 3
                mSql += " INNER JOIN EMPRESA ON"
                mSql += " FILIAL.filCodEmpresa = EMPRESA.empCodEmpresa)"
                'decimo primeiro parenteses fechado -> 2
                mSql += " INNER JOIN EMPRESA_DESCRITOR ON"
                mSql += " EMPRESA.empCodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpresa)"
                'decimo segundo parenteses fechado -> 1
                mSql += " LEFT JOIN (SELECT DISTINCT emlCodPessoa FROM EML_AVISO) EML_AVISO ON"
                mSql += " P2.pesCodPessoa = EML_AVISO.emlCodPessoa)"
                'decimo terceiro parenteses fechado -> 0
                mSql += " WHERE"
                ' A matched cargo must belong to the company that EMPRESA_DESCRITOR names for
                ' cargos, and the lotação must belong to the company it names for lotações. The
                ' descriptor row is reached through FILIAL and EMPRESA.
                mSql += " (CES_CARGO.CodEmpresa IS NULL OR EMPRESA_DESCRITOR.dcrCodEmpCargo = CES_CARGO.CodEmpresa)"
                mSql += " AND LOTACAO.lotCodEmpresa = EMPRESA_DESCRITOR.dcrCodEmpLotac"

                mSql += " AND WEB_AVALDESEMP_PARAMETRO.Status = 0"

                mSql += " AND ("
                mSql += " (PESSOA_PESS.pesEmail IS NOT NULL "
                ' For any BDClasse other than 1, an empty string counts as no e-mail; for 1, only
                ' Null is excluded.
                If HSIS.BDClasse <> 1 Then
                    mSql += " AND PESSOA_PESS.pesEmail <> ''"
                End If
                mSql += " ) "
                mSql += " OR "
                mSql += "(P2.pesEmail IS NOT NULL "
                If HSIS.BDClasse <> 1 Then
                    mSql += " AND P2.pesEmail <> ''"
                End If
                mSql += " ))"

                mSql += " AND (AVD_FICHA_PESSOA_HEADER.FimAvalAuto = 0 "
                mSql += " OR AVD_FICHA_PESSOA_HEADER.FimAvalGestor = 0 "
                mSql += " OR AVD_FICHA_PESSOA_HEADER.FimAvalFinal = 0)"


                If pEdicao <> "" Then
                    ' Here the edition is embedded as a literal with each apostrophe doubled, so
                    ' O'X becomes 'O''X'.
                    mSql = mSql & " AND WEB_AVALDESEMP_PARAMETRO.Edicao = '" & Replace(pEdicao, "'", "''") & "'"
                End If
                If pNivel > 0 Then
                    mSql = mSql & " AND WEB_AVALDESEMP_PARAMETRO.CodNivel = " & CStr(pNivel)
                End If
                If pPeriodo > 0 Then
                    mSql = mSql & " AND WEB_AVALDESEMP_PARAMETRO.Periodo = " & CStr(pPeriodo)
                End If
                mSql = mSql & " AND (AVD_FICHA_PESSOA_HEADER.CodPessoa NOT IN ("
                mSql = mSql & " SELECT emlcodpessoa from eml_aviso "
                mSql = mSql & " WHERE EML_AVISO.emlCodAviso = 8  "
                ' The date is formatted by CR_fFormatData for HSIS.BDClasse. A person with an
                ' aviso code 8 dated today is excluded, so a rerun on the same day returns none of
                ' them again.
                mSql = mSql & " AND EML_AVISO.emlDataEnvio = " & CR77Lib.oLib.CR_fFormatData(Today, HSIS.BDClasse)
                mSql = mSql & " ))"

                ' Only pTipoEmail 0 adds a date window, requiring DataAntecedencia on or before
                ' today and DataFim on or after today; any other value leaves the window out.
                Select Case pTipoEmail
                    Case 0
                        mSql = mSql & " AND ( WEB_AVALDESEMP_PARAMETRO.DataAntecedencia <= " & CR77Lib.oLib.CR_fFormatData(Today, HSIS.BDClasse) & " AND DataFim >= " & CR77Lib.oLib.CR_fFormatData(Today, HSIS.BDClasse) & " )"
                End Select

                ' The grouping loop depends on this order. Rows of one Edicao, CodNivel and
                ' Periodo must be contiguous, or the same key would produce two separate parameter
                ' objects.
                mSql = mSql & " ORDER BY WEB_AVALDESEMP_PARAMETRO.EDICAO, WEB_AVALDESEMP_PARAMETRO.CODNIVEL,"
                mSql = mSql & " WEB_AVALDESEMP_PARAMETRO.Periodo , P2.PESCODPESSOA, "
                mSql = mSql & " MATRICULA_EXTERNA.MTENOMEEXTENSO, MATRICULA_EXTERNA.MTECODPESSOA"


                With oSQL
                    If .CR_Traduz(mSql, True) Then
                        ' After translation, each run of six apostrophes in the generated text
                        ' becomes a quoted single space when HSIS.BDClasse is 1, and an empty
                        ' quoted string otherwise.
                        mSql = Replace(.CR_SQLGerado, "''''''", If(HSIS.BDClasse = 1, "' '", "''"))
                        rsCarga = mCnx.Execute(mSql, , 0)
                    Else
                        Err.Raise(1019, ctObj & "BuscaParamatros", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                    End If
                End With
                With rsCarga
                    Do While Not .EOF
                        ' A new parameter object starts whenever the key differs from the previous
                        ' group. Rows sorted as (A,1,1), (A,1,1), (A,1,2) give two objects,
                        ' holding two persons and one person. The Else skips a row equal to the
                        ' last key; with the starting values, that is a row with empty Edicao and
                        ' zero CodNivel and Periodo.
                        If vLastEdicao <> .Fields("Edicao").Value Or vLastNivel <> .Fields("CodNivel").Value Or vLastPeriodo <> .Fields("Periodo").Value Then
                            vLastEdicao = .Fields("Edicao").Value
                            vLastNivel = .Fields("CodNivel").Value
                            vLastPeriodo = .Fields("Periodo").Value

                            obj = New o77WebAvdParametros

                            With obj
                                .Edicao = "" & rsCarga.Fields("Edicao").Value
                                .CodNivel = 0 & rsCarga.Fields("CodNivel").Value
                                .NomeDoNivel = "" & rsCarga.Fields("Denominacao").Value
                                .Periodo = 0 & rsCarga.Fields("Periodo").Value
                                .Prazo = 0 & rsCarga.Fields("Prazo").Value
                                .DataInicio = "" & rsCarga.Fields("DataInicio").Value
                                .Status = 0 & rsCarga.Fields("Status").Value
                                .DataFim = "" & rsCarga.Fields("DataFim").Value

                                .DataAntecedencia = "" & rsCarga.Fields("DataAntecedencia").Value
                                If parExisteColuna Then
                                    .TempoIndeterminado = rsCarga.Fields("TempoIndeterminado").Value
                                End If
                            End With

                            vCol = New Collection

                            ' Consumes every row of the current key and adds one
                            ' o77FichaPessoaEmail for each. The outer loop then sees the first row
                            ' of the next key without moving.
                            Do While vLastEdicao = .Fields("Edicao").Value And vLastNivel = .Fields("CodNivel").Value And vLastPeriodo = .Fields("Periodo").Value
                                objFicha = New o77FichaPessoaEmail

                                objFicha.DataInicio = "" & rsCarga.Fields("DataInicio").Value
                                objFicha.DataFim = "" & rsCarga.Fields("DataFim").Value
                                objFicha.Edicao = "" & rsCarga.Fields("Edicao").Value
                                objFicha.CodNivel = 0 & rsCarga.Fields("CodNivel").Value
                                objFicha.NomNivel = "" & rsCarga.Fields("Denominacao").Value
                                objFicha.Periodo = 0 & rsCarga.Fields("Periodo").Value
                                objFicha.FimAvalAuto = 0 & rsCarga.Fields("FimAvalAuto").Value
                                objFicha.FimAvalGestor = 0 & rsCarga.Fields("FimAvalGestor").Value
                                objFicha.FimAvalFinal = 0 & rsCarga.Fields("FimAvalFinal").Value

                                ' Supervisor fields come from the P2 alias. They are Null, and so
                                ' become 0 or empty, when the person has no supervisor.
                                objFicha.CodPessoaSuperv = 0 & rsCarga.Fields("pesCodPessoa").Value
                                objFicha.MatriculaSuperv = 0 & rsCarga.Fields("pesMatrExterna").Value
                                objFicha.NomeSuperv = "" & rsCarga.Fields("pesNomeExtenso").Value
                                objFicha.EmailSuperv = "" & rsCarga.Fields("EmailSuperv").Value

                                objFicha.CodPessoa = 0 & rsCarga.Fields("mteCodPessoa").Value
                                objFicha.Matricula = 0 & rsCarga.Fields("mteNroMatrExterno").Value
                                objFicha.Nome = "" & rsCarga.Fields("mteNomeExtenso").Value
                                objFicha.Email = "" & rsCarga.Fields("Email").Value

                                objFicha.CodEmpresa = "" & rsCarga.Fields("empCodEmpresa").Value
                                objFicha.DenEmpresa = "" & rsCarga.Fields("empRazaoSocial").Value
                                objFicha.NroFilial = 0 & rsCarga.Fields("filNroFilial").Value
                                objFicha.DenFilial = "" & rsCarga.Fields("filNomeFilial").Value
                                objFicha.P_EmpLotac = "" & rsCarga.Fields("lotCodEmpresa").Value
                                objFicha.CodLotacao = "" & rsCarga.Fields("lotCodlotacao").Value
                                objFicha.DenLotacao = "" & rsCarga.Fields("lotDenominacao").Value
                                objFicha.P_EmpCargo = "" & rsCarga.Fields("CodEmpresa").Value
                                objFicha.CodCargo = "" & rsCarga.Fields("CodCargo").Value
                                objFicha.DenCargo = "" & rsCarga.Fields("DenCargo").Value

                                vCol.Add(objFicha)
                                objFicha = Nothing

                                ' Reassigned on each pass to the same collection, so obj ends up
                                ' holding every person of the group; clearing vCol afterwards
                                ' leaves obj's reference intact.
                                obj.PessoasFichaEmail = vCol

                                .MoveNext()
                                ' The loop condition reads fields, which cannot be done past the
                                ' last row, so EOF has to end the loop here.
                                If .EOF Then
                                    Exit Do
                                End If
                            Loop
                            vCol = Nothing

                            coParam.Add(obj)

                            obj = Nothing
                        Else
                            .MoveNext()
                        End If
                    Loop

                    .Close()

                    rsCarga = Nothing
                End With
                BuscaPessoasConformeParametros = coParam
            End If
        End If

    End Function

    ''' <summary>
    ''' Deletes the parameter row matching all three key parts. Unlike the searches, none of them is
    ''' optional, so an empty pEdicao or a zero level still goes into the WHERE clause as given.
    ''' </summary>
    Public Sub Exclui(ByVal pEdicao As String, ByVal pNivel As Short, ByVal pPeriodo As Short)
        Dim mSql As String
        mSql = ""
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Exclui", , ctErr)

        mSql = "DELETE FROM WEB_AVALDESEMP_PARAMETRO"
        ' In these templates, $[...] wraps text values, % precedes numbers and @ precedes dates;
        ' CR_Traduz turns them into the SQL it returns.
        mSql = mSql & " WHERE Edicao = $[" & pEdicao & "]"
        mSql = mSql & " AND CodNivel = %" & CStr(pNivel)
        mSql = mSql & " AND Periodo = %" & CStr(pPeriodo)

        With oSQL
            If .CR_Traduz(mSql) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes one parameter row. A SELECT on Edicao, CodNivel and Periodo decides between an INSERT
    ''' of the full row and an UPDATE of the non-key columns. DataAntecedencia is written only when
    ''' it is not blank, so an update with a blank value keeps the stored date. TempoIndeterminado
    ''' is written only when the table has that column. The key itself is never updated, so saving a
    ''' different key adds a new row.
    ''' </summary>
    Public Sub Salva(ByVal pWebPar As o77WebAvdParametros)
        Dim rs As ADODB.Recordset
        Dim vDataAtentecencia As String = ""
        Dim mSql As String
        mSql = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Salva", , ctErr)
        End If
        If mTipoBanco = -1 Then Err.Raise(1020, ctObj & "Salva", , ctErr)

        'Verifica se registro já existe
        'Se não insere, se sim faz update
        mSql = "SELECT * FROM WEB_AVALDESEMP_PARAMETRO P"
        mSql = mSql & " WHERE P.Edicao = $[" & pWebPar.Edicao & "]"
        mSql = mSql & " AND P.CodNivel = %" & CStr(pWebPar.CodNivel)
        mSql = mSql & " AND P.Periodo = %" & CStr(pWebPar.Periodo)

        With oSQL
            If .CR_Traduz(mSql) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Salva", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        With pWebPar
            ' A Nothing DataAntecedencia counts as blank, and Trim below also treats a value of
            ' only spaces as blank.
            vDataAtentecencia = If(.DataAntecedencia Is Nothing, "", .DataAntecedencia)
            Dim parExisteColuna As Boolean = False
            parExisteColuna = CR77Lib.f77ExisteColunaTabela("WEB_AVALDESEMP_PARAMETRO", "TempoIndeterminado")

            ' EOF right after the lookup means no row has this key yet.
            If rs.EOF Then
                mSql = "INSERT INTO WEB_AVALDESEMP_PARAMETRO "
                mSql = mSql & "("
                mSql = mSql & "Edicao"
                mSql = mSql & ",CodNivel"
                mSql = mSql & ",Periodo"
                mSql = mSql & ",DataInicio"
                mSql = mSql & ",Status"
                mSql = mSql & ",DataFim"
                If Trim(vDataAtentecencia) <> "" Then
                    mSql = mSql & ",DataAntecedencia"
                End If
                If parExisteColuna Then
                    mSql = mSql & ", TempoIndeterminado"
                End If
                mSql = mSql & ")"
                mSql = mSql & " VALUES "
                mSql = mSql & "("
                mSql = mSql & "$[" & .Edicao & "]"
                mSql = mSql & ",%" & CStr(.CodNivel)
                mSql = mSql & ",%" & CStr(.Periodo)
                mSql = mSql & ",@" & .DataInicio
                mSql = mSql & ",%" & CStr(.Status)
                mSql = mSql & ",@" & .DataFim
                If Trim(vDataAtentecencia) <> "" Then
                    mSql = mSql & ",@" & vDataAtentecencia
                End If
                If parExisteColuna Then
                    mSql = mSql & ",%" & .TempoIndeterminado
                End If
                mSql = mSql & ")"
            Else
                mSql = "UPDATE WEB_AVALDESEMP_PARAMETRO SET "
                mSql = mSql & "DataInicio=@" & .DataInicio
                mSql = mSql & ",Status=%" & CStr(.Status)
                mSql = mSql & ",DataFim=@" & .DataFim
                If Trim(vDataAtentecencia) <> "" Then
                    mSql = mSql & ",DataAntecedencia=@" & .DataAntecedencia
                End If
                If parExisteColuna Then
                    mSql = mSql & ", TempoIndeterminado=%" & .TempoIndeterminado
                End If
                mSql = mSql & " WHERE Edicao=$[" & .Edicao & "]"
                mSql = mSql & " AND CodNivel=%" & CStr(.CodNivel)
                mSql = mSql & " AND Periodo=%" & CStr(.Periodo)
            End If
        End With
        ' The lookup recordset is closed before the write runs on the same connection.
        rs.Close()
        With oSQL
            If .CR_Traduz(mSql) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Salva", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

End Class
