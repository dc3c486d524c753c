''' <summary>
''' Plain data holder for one evaluation's parameters: every property just reads or writes its
''' backing field, with no validation, conversion or database access. Flags and codes are Short, so
''' a caller that stores yes/no values here decides which numbers mean on and off.
''' </summary>
Friend Class o77SubParam
    ''' <summary>
    ''' Holds the class name as text.
    ''' </summary>
    Private Const ctObj As String = "o77SubParam"


    ''' <summary>
    ''' String fields start as "" so reading a property that was never set yields an empty string
    ''' rather than Nothing; the Short and Double fields start at 0.
    ''' </summary>
    Private mCodEmpresa As String = ""
    Private mEdicao As String = ""
    Private mNomeAvaliacao As String = ""
    Private mTipoAvaliacao As Short
    Private mTipoFicha As Short
    Private mNroEixo As Short
    Private mPermiteIndividual As Short
    Private mUsaConsensual As Short
    ''' <summary>
    ''' Double rather than Short, so the total weight can carry a fractional part such as 100.5.
    ''' </summary>
    Private mPesoTotal As Double
    Private mTipoPeso As Short
    ''' <summary>
    ''' The six period dates are kept as strings exactly as assigned: nothing here parses them,
    ''' checks their format or checks that a start comes before its end.
    ''' </summary>
    Private mDataIniInclusao As String = ""
    Private mDataFimInclusao As String = ""
    Private mDataIniRevisao As String = ""
    Private mDataFimRevisao As String = ""
    Private mDataIniTabulacao As String = ""
    Private mDataFimTabulacao As String = ""
    Private mPermiteAlterarResposta As Short
    Private mPermiteAvaliacaoExtra As Short
    Private mTextoAbertura As String = ""
    Private mTextoFim As String = ""
    Private mQ1 As Short
    Private mQ2 As Short
    Private mQ3 As Short
    Private mQ4 As Short
    Private mFinalizada As Short
    ''' <summary>
    ''' Nothing here keeps QtdMinMetas at or below QtdMaxMetas; any pair of Short values is
    ''' accepted.
    ''' </summary>
    Private mQtdMinMetas As Short
    Private mQtdMaxMetas As Short
    Private mCodGrupoTendencias As Short
    Private mTempoMinAdmissao As Short
    Private mUsaGrupoConceitos As Short
    Private mNotificaAvaliador As Short


    ''' <summary>
    ''' Each getter returns its value by assigning to the property name, the VB6-style form of
    ''' Return; the setter stores Value unchanged.
    ''' </summary>
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property


    Public Property Edicao() As String
        Get
            Edicao = mEdicao
        End Get
        Set(ByVal Value As String)
            mEdicao = Value
        End Set
    End Property


    ''' <summary>
    ''' Exposed as Nome but backed by mNomeAvaliacao; o77TipoFicha exposes the same kind of field as
    ''' NomeAvaliacao, so code copying between the two classes has to map these names by hand.
    ''' </summary>
    Public Property Nome() As String
        Get
            Nome = mNomeAvaliacao
        End Get
        Set(ByVal Value As String)
            mNomeAvaliacao = Value
        End Set
    End Property


    Public Property TipoAvaliacao() As Short
        Get
            TipoAvaliacao = mTipoAvaliacao
        End Get
        Set(ByVal Value As Short)
            mTipoAvaliacao = Value
        End Set
    End Property


    Public Property TipoFicha() As Short
        Get
            TipoFicha = mTipoFicha
        End Get
        Set(ByVal Value As Short)
            mTipoFicha = Value
        End Set
    End Property


    Public Property NroEixo() As Short
        Get
            NroEixo = mNroEixo
        End Get
        Set(ByVal Value As Short)
            mNroEixo = Value
        End Set
    End Property


    Public Property PermiteIndividual() As Short
        Get
            PermiteIndividual = mPermiteIndividual
        End Get
        Set(ByVal Value As Short)
            mPermiteIndividual = Value
        End Set
    End Property


    Public Property UsaConsensual() As Short
        Get
            UsaConsensual = mUsaConsensual
        End Get
        Set(ByVal Value As Short)
            mUsaConsensual = Value
        End Set
    End Property


    Public Property PesoTotal() As Double
        Get
            PesoTotal = mPesoTotal
        End Get
        Set(ByVal Value As Double)
            mPesoTotal = Value
        End Set
    End Property


    Public Property TipoPeso() As Short
        Get
            TipoPeso = mTipoPeso
        End Get
        Set(ByVal Value As Short)
            mTipoPeso = Value
        End Set
    End Property


    Public Property DataIniInclusao() As String
        Get
            DataIniInclusao = mDataIniInclusao
        End Get
        Set(ByVal Value As String)
            mDataIniInclusao = Value
        End Set
    End Property


    Public Property DataFimInclusao() As String
        Get
            DataFimInclusao = mDataFimInclusao
        End Get
        Set(ByVal Value As String)
            mDataFimInclusao = Value
        End Set
    End Property


    Public Property DataIniRevisao() As String
        Get
            DataIniRevisao = mDataIniRevisao
        End Get
        Set(ByVal Value As String)
            mDataIniRevisao = Value
        End Set
    End Property


    Public Property DataFimRevisao() As String
        Get
            DataFimRevisao = mDataFimRevisao
        End Get
        Set(ByVal Value As String)
            mDataFimRevisao = Value
        End Set
    End Property


    Public Property DataIniTabulacao() As String
        Get
            DataIniTabulacao = mDataIniTabulacao
        End Get
        Set(ByVal Value As String)
            mDataIniTabulacao = Value
        End Set
    End Property


    Public Property DataFimTabulacao() As String
        Get
            DataFimTabulacao = mDataFimTabulacao
        End Get
        Set(ByVal Value As String)
            mDataFimTabulacao = Value
        End Set
    End Property


    Public Property PermiteAlterarResposta() As Short
        Get
            PermiteAlterarResposta = mPermiteAlterarResposta
        End Get
        Set(ByVal Value As Short)
            mPermiteAlterarResposta = Value
        End Set
    End Property


    Public Property PermiteAvaliacaoExtra() As Short
        Get
            PermiteAvaliacaoExtra = mPermiteAvaliacaoExtra
        End Get
        Set(ByVal Value As Short)
            mPermiteAvaliacaoExtra = Value
        End Set
    End Property


    Public Property TextoAbertura() As String
        Get
            TextoAbertura = mTextoAbertura
        End Get
        Set(ByVal Value As String)
            mTextoAbertura = Value
        End Set
    End Property


    Public Property TextoFim() As String
        Get
            TextoFim = mTextoFim
        End Get
        Set(ByVal Value As String)
            mTextoFim = Value
        End Set
    End Property


    Public Property Q1() As Short
        Get
            Q1 = mQ1
        End Get
        Set(ByVal Value As Short)
            mQ1 = Value
        End Set
    End Property


    Public Property Q2() As Short
        Get
            Q2 = mQ2
        End Get
        Set(ByVal Value As Short)
            mQ2 = Value
        End Set
    End Property


    Public Property Q3() As Short
        Get
            Q3 = mQ3
        End Get
        Set(ByVal Value As Short)
            mQ3 = Value
        End Set
    End Property


    Public Property Q4() As Short
        Get
            Q4 = mQ4
        End Get
        Set(ByVal Value As Short)
            mQ4 = Value
        End Set
    End Property


    Public Property Finalizada() As Short
        Get
            Finalizada = mFinalizada
        End Get
        Set(ByVal Value As Short)
            mFinalizada = Value
        End Set
    End Property


    Public Property QtdMinMetas() As Short
        Get
            QtdMinMetas = mQtdMinMetas
        End Get
        Set(ByVal Value As Short)
            mQtdMinMetas = Value
        End Set
    End Property


    Public Property QtdMaxMetas() As Short
        Get
            QtdMaxMetas = mQtdMaxMetas
        End Get
        Set(ByVal Value As Short)
            mQtdMaxMetas = Value
        End Set
    End Property


    Public Property CodGrupoTendencias() As Short
        Get
            CodGrupoTendencias = mCodGrupoTendencias
        End Get
        Set(ByVal Value As Short)
            mCodGrupoTendencias = Value
        End Set
    End Property


    Public Property TempoMinAdmissao() As Short
        Get
            TempoMinAdmissao = mTempoMinAdmissao
        End Get
        Set(ByVal Value As Short)
            mTempoMinAdmissao = Value
        End Set
    End Property


    Public Property UsaGrupoConceitos() As Short
        Get
            UsaGrupoConceitos = mUsaGrupoConceitos
        End Get
        Set(ByVal Value As Short)
            mUsaGrupoConceitos = Value
        End Set
    End Property


    Public Property NotificaAvaliador() As Short
        Get
            NotificaAvaliador = mNotificaAvaliador
        End Get
        Set(ByVal Value As Short)
            mNotificaAvaliador = Value
        End Set
    End Property


End Class

''' <summary>
''' Carries most of the same evaluation fields as o77SubParam, without UsaGrupoConceitos and
''' NotificaAvaliador, plus a database connection and a database-type code used by
''' fbuscaUsaConsensualFichas. BDConexao must be assigned before that method is called. The plain
''' properties are not read by the query method, which takes company and edition as parameters.
''' </summary>
Friend Class o77TipoFicha

    Const ctObj As String = "o77TipoFicha"

    '=========================================================================================
    Private Const ctErr As String = "HUMANUS"
    ''' <summary>
    ''' Set only through BDConexao; fbuscaUsaConsensualFichas raises error 1002 while it is Nothing.
    ''' </summary>
    Private mCnx As ADODB.Connection
    Private mOrdemSet As Short
    ''' <summary>
    ''' Set through BDClasse. fbuscaUsaConsensualFichas refuses to run when it is -1. A Short
    ''' defaults to 0, so an instance whose BDClasse was never assigned passes that check.
    ''' </summary>
    Private mTipoBanco As Short
    '=========================================================================================

    Private mCodEmpresa As String = ""
    Private mEdicao As String = ""
    Private mTipoAvaliacao As Short
    Private mTipoFicha As Short
    Private mNroEixo As Short
    Private mNomeAvaliacao As String = ""
    Private mPermiteIndividual As Short
    Private mUsaConsensual As Short
    Private mPesoTotal As Double
    Private mTipoPeso As Short
    Private mDataIniInclusao As String = ""
    Private mDataFimInclusao As String = ""
    Private mDataIniRevisao As String = ""
    Private mDataFimRevisao As String = ""
    Private mDataIniTabulacao As String = ""
    Private mDataFimTabulacao As String = ""
    Private mPermiteAlterarResposta As Short
    Private mPermiteAvaliacaoExtra As Short
    Private mTextoAbertura As String = ""
    Private mTextoFim As String = ""
    Private mQ1 As Short
    Private mQ2 As Short
    Private mQ3 As Short
    Private mQ4 As Short
    Private mFinalizada As Short
    Private mQtdMinMetas As Short
    Private mQtdMaxMetas As Short
    Private mCodGrupoTendencias As Short
    Private mTempoMinAdmissao As Short

    ''' <summary>
    ''' Write-only: the connection can be given to the object but not read back.
    ''' </summary>
    Public WriteOnly Property BDConexao() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            ' After these two assignments mCnx refers to the caller's own connection object, not a
            ' copy. Commands run here therefore use the caller's connection and its open state,
            ' and nothing in this class closes it.
            mCnx = New ADODB.Connection
            mCnx = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only; the stored value is not read by the method shown in this class.
    ''' </summary>
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only. fbuscaUsaConsensualFichas filters by its pCodEmpresa argument, not by this
    ''' value.
    ''' </summary>
    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property


    Public Property Edicao() As String
        Get
            Edicao = mEdicao
        End Get
        Set(ByVal Value As String)
            mEdicao = Value
        End Set
    End Property


    Public Property TipoAvaliacao() As Short
        Get
            TipoAvaliacao = mTipoAvaliacao
        End Get
        Set(ByVal Value As Short)
            mTipoAvaliacao = Value
        End Set
    End Property


    Public Property TipoFicha() As Short
        Get
            TipoFicha = mTipoFicha
        End Get
        Set(ByVal Value As Short)
            mTipoFicha = Value
        End Set
    End Property


    Public Property NroEixo() As Short
        Get
            NroEixo = mNroEixo
        End Get
        Set(ByVal Value As Short)
            mNroEixo = Value
        End Set
    End Property


    ''' <summary>
    ''' Same data that o77SubParam exposes as Nome.
    ''' </summary>
    Public Property NomeAvaliacao() As String
        Get
            NomeAvaliacao = mNomeAvaliacao
        End Get
        Set(ByVal Value As String)
            mNomeAvaliacao = Value
        End Set
    End Property


    Public Property PermiteIndividual() As Short
        Get
            PermiteIndividual = mPermiteIndividual
        End Get
        Set(ByVal Value As Short)
            mPermiteIndividual = Value
        End Set
    End Property


    Public Property UsaConsensual() As Short
        Get
            UsaConsensual = mUsaConsensual
        End Get
        Set(ByVal Value As Short)
            mUsaConsensual = Value
        End Set
    End Property


    Public Property PesoTotal() As Double
        Get
            PesoTotal = mPesoTotal
        End Get
        Set(ByVal Value As Double)
            mPesoTotal = Value
        End Set
    End Property


    Public Property TipoPeso() As Short
        Get
            TipoPeso = mTipoPeso
        End Get
        Set(ByVal Value As Short)
            mTipoPeso = Value
        End Set
    End Property


    Public Property DataIniInclusao() As String
        Get
            DataIniInclusao = mDataIniInclusao
        End Get
        Set(ByVal Value As String)
            mDataIniInclusao = Value
        End Set
    End Property


    Public Property DataFimInclusao() As String
        Get
            DataFimInclusao = mDataFimInclusao
        End Get
        Set(ByVal Value As String)
            mDataFimInclusao = Value
        End Set
    End Property


    Public Property DataIniRevisao() As String
        Get
            DataIniRevisao = mDataIniRevisao
        End Get
        Set(ByVal Value As String)
            mDataIniRevisao = Value
        End Set
    End Property


    Public Property DataFimRevisao() As String
        Get
            DataFimRevisao = mDataFimRevisao
        End Get
        Set(ByVal Value As String)
            mDataFimRevisao = Value
        End Set
    End Property


    Public Property DataIniTabulacao() As String
        Get
            DataIniTabulacao = mDataIniTabulacao
        End Get
        Set(ByVal Value As String)
            mDataIniTabulacao = Value
        End Set
    End Property


    Public Property DataFimTabulacao() As String
        Get
            DataFimTabulacao = mDataFimTabulacao
        End Get
        Set(ByVal Value As String)
            mDataFimTabulacao = Value
        End Set
    End Property


    Public Property PermiteAlterarResposta() As Short
        Get
            PermiteAlterarResposta = mPermiteAlterarResposta
        End Get
        Set(ByVal Value As Short)
            mPermiteAlterarResposta = Value
        End Set
    End Property


    Public Property PermiteAvaliacaoExtra() As Short
        Get
            PermiteAvaliacaoExtra = mPermiteAvaliacaoExtra
        End Get
        Set(ByVal Value As Short)
            mPermiteAvaliacaoExtra = Value
        End Set
    End Property


    Public Property TextoAbertura() As String
        Get
            TextoAbertura = mTextoAbertura
        End Get
        Set(ByVal Value As String)
            mTextoAbertura = Value
        End Set
    End Property


    Public Property TextoFim() As String
        Get
            TextoFim = mTextoFim
        End Get
        Set(ByVal Value As String)
            mTextoFim = Value
        End Set
    End Property


    Public Property Q1() As Short
        Get
            Q1 = mQ1
        End Get
        Set(ByVal Value As Short)
            mQ1 = Value
        End Set
    End Property


    Public Property Q2() As Short
        Get
            Q2 = mQ2
        End Get
        Set(ByVal Value As Short)
            mQ2 = Value
        End Set
    End Property


    Public Property Q3() As Short
        Get
            Q3 = mQ3
        End Get
        Set(ByVal Value As Short)
            mQ3 = Value
        End Set
    End Property


    Public Property Q4() As Short
        Get
            Q4 = mQ4
        End Get
        Set(ByVal Value As Short)
            mQ4 = Value
        End Set
    End Property


    Public Property Finalizada() As Short
        Get
            Finalizada = mFinalizada
        End Get
        Set(ByVal Value As Short)
            mFinalizada = Value
        End Set
    End Property


    Public Property QtdMinMetas() As Short
        Get
            QtdMinMetas = mQtdMinMetas
        End Get
        Set(ByVal Value As Short)
            mQtdMinMetas = Value
        End Set
    End Property


    Public Property QtdMaxMetas() As Short
        Get
            QtdMaxMetas = mQtdMaxMetas
        End Get
        Set(ByVal Value As Short)
            mQtdMaxMetas = Value
        End Set
    End Property


    Public Property CodGrupoTendencias() As Short
        Get
            CodGrupoTendencias = mCodGrupoTendencias
        End Get
        Set(ByVal Value As Short)
            mCodGrupoTendencias = Value
        End Set
    End Property


    Public Property TempoMinAdmissao() As Short
        Get
            TempoMinAdmissao = mTempoMinAdmissao
        End Get
        Set(ByVal Value As Short)
            mTempoMinAdmissao = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads every ADC_TIPO_FICHAS row for the given company and edition and copies each row's
    ''' UsaConsensual into one of three ByRef outputs, chosen by TipoFicha: 1 to
    ''' pUsaConsensualCompet, 2 to pUsaConsensualMetas, 3 to pUsaConsensualPotencial. Other
    ''' TipoFicha values are skipped. An output whose type has no row is never assigned, so the
    ''' caller must set defaults before the call. Errors do not propagate: they are reported through
    ''' oErr and the sub returns normally, possibly with only some outputs filled.
    ''' </summary>
    Public Sub fbuscaUsaConsensualFichas(ByVal pCodEmpresa As String, ByVal pEdicao As String, ByRef pUsaConsensualCompet As Short, ByRef pUsaConsensualMetas As Short, ByRef pUsaConsensualPotencial As Short)
        Dim rs As ADODB.Recordset
        Dim vSQL As String
        ' This local shadows the field of the same name, so the loop below never changes the
        ' object's TipoFicha property. Being Object, it receives the raw field value and is
        ' compared late-bound with 1, 2 and 3.
        Dim mTipoFicha As Object


        ' From here on any run-time error, including the ones raised deliberately below, jumps to
        ' fbuscaUsaConsensualFichas_Err instead of reaching the caller.
        On Error GoTo fbuscaUsaConsensualFichas_Err

        vSQL = ""

        ' Guard: a missing connection becomes error 1002, which the handler reports before
        ' returning without touching the outputs.
        If mCnx Is Nothing Then
            Call Err.Raise(1002, "o77TipoFichafbuscaUsaConsensualFichas", ctErr)
        End If

        ' Guard for a database type of -1, reported as error 1020 in the same way.
        If mTipoBanco = -1 Then
            Call Err.Raise(1020, "o77TipoFichafbuscaUsaConsensualFichas", ctErr)
        End If

        ' Clears any error state left over from before the guards, so the handler later sees only
        ' errors raised by this query.
        Err.Clear()

        vSQL = "SELECT * FROM ADC_TIPO_FICHAS "

        ' The $[ ] delimiters are part of the text handed to oSQL.CR_Traduz. The statement
        ' actually executed is the one that call produces in CR_SQLGerado, not vSQL itself.
        vSQL = vSQL & " WHERE CodEmpresa=$[" & pCodEmpresa & "]"
        vSQL = vSQL & " AND Edicao =$[" & pEdicao & "]"
        ' Ascending TipoFicha means that if several rows share a type, the last one read
        ' overwrites the earlier values for that output.
        vSQL = vSQL & " ORDER BY TipoFicha ASC"

        ' oSQL is a shared object defined elsewhere. CR_Traduz returning True means CR_SQLGerado
        ' holds a statement ready to run on mCnx.
        With oSQL
            If .CR_Traduz(vSQL) = True Then
                rs = mCnx.Execute(.CR_SQLGerado)
            Else
                ' On a failed translation, the description carries both the translator's message
                ' and the generated SQL, separated by CR LF, so the handler's report shows what
                ' was attempted.
                Call Err.Raise(1019, "o77TipoFichafbuscaUsaConsensualFichas", .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, ctErr)
            End If
        End With

        ' For example, rows (TipoFicha 1, UsaConsensual 1) and (2, 0) with no type 3 row give
        ' Compet = 1 and Metas = 0, and leave Potencial at whatever the caller passed in.
        While Not rs.EOF
            mTipoFicha = rs.Fields("TipoFicha").Value
            If mTipoFicha = 1 Then
                ' The field value is converted implicitly to Short. A null or non-numeric
                ' UsaConsensual fails that conversion, and the handler ends the loop early.
                pUsaConsensualCompet = rs.Fields("UsaConsensual").Value
            ElseIf mTipoFicha = 2 Then
                pUsaConsensualMetas = rs.Fields("UsaConsensual").Value
            ElseIf mTipoFicha = 3 Then
                pUsaConsensualPotencial = rs.Fields("UsaConsensual").Value
            End If
            rs.MoveNext()
            ' Lets the UI process pending messages once per row. Other event code can therefore
            ' run while this loop is still in progress.
            System.Windows.Forms.Application.DoEvents()
        End While

        ' The recordset is closed before the reference is dropped.
        rs.Close()
        ' Closing first ends the cursor on the caller's connection; setting the reference to
        ' Nothing then lets the handler's check see no open recordset.
        rs = Nothing
        '
fbuscaUsaConsensualFichas_Sai:
        ' Stops normal completion from falling through into the error handler below.
        Exit Sub

fbuscaUsaConsensualFichas_Err:
        ' Hands the error number and description to the shared oErr reporter, labelled with this
        ' method's name.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: o77TipoFichafbuscaUsaConsensualFichas")
        ' AndAlso short-circuits, so an error raised before Execute, while rs is still Nothing,
        ' never reads State. Only a recordset that is still open is closed.
        If Not rs Is Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        ' Resume clears the error and continues at the exit label, so the caller sees an ordinary
        ' return rather than an exception.
        Resume fbuscaUsaConsensualFichas_Sai
    End Sub

End Class

''' <summary>
''' Property holder for one evaluation-type detail: the number of evaluators of a given evaluator
''' type, identified by company, edition, ChvIdentificacao and TipoAvaliacao. No validation; strings
''' default to "" and the Short values to 0.
''' </summary>
Friend Class o77ParamDetTpAval
    Const ctObj As String = "o77ParamDetTpAval"


    Private mCodEmpresa As String = ""
    Private mEdicao As String = ""
    ''' <summary>
    ''' Kept as free text; nothing here checks its content or length.
    ''' </summary>
    Private mChvIdentificacao As String = ""
    Private mTipoAvaliacao As Short
    Private mTipoAvaliador As Short
    Private mQtdAvaliadores As Short


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property


    Public Property Edicao() As String
        Get
            Edicao = mEdicao
        End Get
        Set(ByVal Value As String)
            mEdicao = Value
        End Set
    End Property


    Public Property ChvIdentificacao() As String
        Get
            ChvIdentificacao = mChvIdentificacao
        End Get
        Set(ByVal Value As String)
            mChvIdentificacao = Value
        End Set
    End Property


    Public Property TipoAvaliacao() As Short
        Get
            TipoAvaliacao = mTipoAvaliacao
        End Get
        Set(ByVal Value As Short)
            mTipoAvaliacao = Value
        End Set
    End Property


    Public Property TipoAvaliador() As Short
        Get
            TipoAvaliador = mTipoAvaliador
        End Get
        Set(ByVal Value As Short)
            mTipoAvaliador = Value
        End Set
    End Property


    ''' <summary>
    ''' Any Short is accepted, including 0 or negative counts.
    ''' </summary>
    Public Property QtdAvaliadores() As Short
        Get
            QtdAvaliadores = mQtdAvaliadores
        End Get
        Set(ByVal Value As Short)
            mQtdAvaliadores = Value
        End Set
    End Property


End Class

''' <summary>
''' Property holder pairing a Short code and group code with a description and a recommendation
''' text; values are stored exactly as assigned.
''' </summary>
Friend Class o77TendenciaAval
    Private Const ctObj As String = "o77TendenciaAval"


    Private mCodigo As Short
    ''' <summary>
    ''' Nothing here ties this group code to any other object; the link is made by whoever fills the
    ''' instance.
    ''' </summary>
    Private mCodGrupo As Short
    Private mDescricao As String = ""
    Private mRecomendacao As String = ""


    Public Property Codigo() As Short
        Get
            Codigo = mCodigo
        End Get
        Set(ByVal Value As Short)
            mCodigo = Value
        End Set
    End Property


    Public Property CodGrupo() As Short
        Get
            CodGrupo = mCodGrupo
        End Get
        Set(ByVal Value As Short)
            mCodGrupo = Value
        End Set
    End Property


    Public Property Descricao() As String
        Get
            Descricao = mDescricao
        End Get
        Set(ByVal Value As String)
            mDescricao = Value
        End Set
    End Property


    Public Property Recomendacao() As String
        Get
            Recomendacao = mRecomendacao
        End Get
        Set(ByVal Value As String)
            mRecomendacao = Value
        End Set
    End Property


End Class
''' <summary>
''' Property holder linking an evaluator code to a company code and that company's display name.
''' </summary>
Friend Class o77AvalEmpAv
    Private Const ctObj As String = "o77AvalEmpAv"


    ''' <summary>
    ''' Integer rather than Short, so evaluator codes above 32767 fit; o77AvaliadorAv uses the same
    ''' type for its code.
    ''' </summary>
    Private mCodAvaliador As Integer
    Private mCodEmpresa As String = ""
    Private mNomeEmp As String = ""


    Public Property CodAvaliador() As Integer
        Get
            CodAvaliador = mCodAvaliador
        End Get
        Set(ByVal Value As Integer)
            mCodAvaliador = Value
        End Set
    End Property


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property


    Public Property NomeEmp() As String
        Get
            NomeEmp = mNomeEmp
        End Get
        Set(ByVal Value As String)
            mNomeEmp = Value
        End Set
    End Property


End Class

''' <summary>
''' Property holder for one evaluator's account: code, name, person code, login, contact and two
''' Short status flags. Every value is returned exactly as it was assigned, with no transformation
''' or checks.
''' </summary>
Friend Class o77AvaliadorAv
    Private Const ctObj As String = "o77AvaliadorAv"


    Private mCodAvaliador As Integer
    Private mNomeAvaliador As String = ""
    Private mCodPessoa As Integer
    Private mUsuario As String = ""
    ''' <summary>
    ''' Pwd and PwdTemp are held as the strings the caller assigns; this class neither derives nor
    ''' compares them.
    ''' </summary>
    Private mPwd As String = ""
    Private mPwdTemp As String = ""
    Private mEmail As String = ""
    ''' <summary>
    ''' Short flag set by the caller; nothing in this class reads it to change behaviour.
    ''' </summary>
    Private mTrocaSenhaProxAc As Short
    ''' <summary>
    ''' Short flag; no state change follows from setting it here, and any meaning given to its
    ''' values lives in the code that reads it.
    ''' </summary>
    Private mDesativado As Short


    Public Property CodAvaliador() As Integer
        Get
            CodAvaliador = mCodAvaliador
        End Get
        Set(ByVal Value As Integer)
            mCodAvaliador = Value
        End Set
    End Property


    Public Property NomeAvaliador() As String
        Get
            NomeAvaliador = mNomeAvaliador
        End Get
        Set(ByVal Value As String)
            mNomeAvaliador = Value
        End Set
    End Property


    ''' <summary>
    ''' Integer like CodAvaliador, so person codes are not limited to the Short range used by the
    ''' flags.
    ''' </summary>
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property


    Public Property Usuario() As String
        Get
            Usuario = mUsuario
        End Get
        Set(ByVal Value As String)
            mUsuario = Value
        End Set
    End Property


    Public Property Pwd() As String
        Get
            Pwd = mPwd
        End Get
        Set(ByVal Value As String)
            mPwd = Value
        End Set
    End Property


    Public Property PwdTemp() As String
        Get
            PwdTemp = mPwdTemp
        End Get
        Set(ByVal Value As String)
            mPwdTemp = Value
        End Set
    End Property


    Public Property Email() As String
        Get
            Email = mEmail
        End Get
        Set(ByVal Value As String)
            mEmail = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting this only stores the value; nothing in this class reacts to it.
    ''' </summary>
    Public Property Desativado() As Short
        Get
            Desativado = mDesativado
        End Get
        Set(ByVal Value As Short)
            mDesativado = Value
        End Set
    End Property


    Public Property TrocaSenhaProxAc() As Short
        Get
            TrocaSenhaProxAc = mTrocaSenhaProxAc
        End Get
        Set(ByVal Value As Short)
            mTrocaSenhaProxAc = Value
        End Set
    End Property


End Class
