Option Strict Off
Option Explicit On
''' <summary>
''' Wraps the ADC_PARAM table for one shared connection. The caller sets BDConexao and BDClasse,
''' loads rows into FichasParam with Carrega, reads single rows with BuscaFicha, and writes through
''' Inclui, Edita and Exclui. Each query or statement is built as marked text, passed through
''' CR77Lib.oSQL.CR_Traduz, and the generated statement is run on mCnx.
''' </summary>
Friend Class o77CadParam
    Implements IDisposable
    '--------------------------------------------------------------------------------
    ' VB Class Module
    ' Implementa os acessos (Inclusão/alteração/exclusão) ao objeto PARAM
    Private Const ctObj As String = "o77CadParam:"
    ''' <summary>
    ''' Passed as the fourth argument of every Err.Raise in this class.
    ''' </summary>
    Private Const ctErr As String = "HUMANUS"
    ''' <summary>
    ''' Set to 15 just before Inclui or Edita raises that code.
    ''' </summary>
    Private mCodErro As Integer
    Private mDescErro As String
    Private mTipoErro As Short
    '--------------------------------------------------------------------------------
    ' Propriedades Locais ( Internas )

    Private mCnx As ADODB.Connection ' conexao com banco de dados
    ''' <summary>
    ''' Created only inside Carrega, so it stays Nothing until the first Carrega and is replaced by
    ''' a fresh collection on each later call.
    ''' </summary>
    Private mFichasParam As Collection ' Fichas nos objeto PARAM
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 is the unset marker written by New; each data method raises 1020 while it is still -1, so
    ''' BDClasse must be assigned before any query.
    ''' </summary>
    Private mTipoBanco As Short ' Tipo do Banco conectado AccessMDB/SQLOLEDB/ORACLE..

    '------------------------------------------------------------------------------
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            ' Any value other than -1 lets the data methods run; no other value is checked in this
            ' class.
            mTipoBanco = Value
        End Set
    End Property

    '-----------------------------------------------------------------------------
    Public Property BDConexao() As ADODB.Connection
        Get
            Return (mCnx)
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            ' The connection created on the line above is replaced here, so mCnx refers to the
            ' caller's own connection object, which this class never opens or closes.
            mCnx = Value
        End Set
    End Property

    '------------------------------------------------------------------------------
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    '------------------------------------------------------------------------------
    Public ReadOnly Property FichasParam() As Collection
        Get
            ' Returns the collection reference itself, so changes the caller makes to it are seen
            ' here until the next Carrega replaces it.
            Return (mFichasParam)
        End Get
    End Property

    '-----------------------------------------------------------------------------

    Public ReadOnly Property Contador() As Short
        Get
            ' Needs Carrega to have run first; before that mFichasParam is Nothing and reading
            ' Count raises an error.
            Return (mFichasParam.Count)
        End Get
    End Property

    '-----------------------------------------------------------------------------
    Public Sub Carrega(ByVal pEdicao As String, ByVal pCodEmpresa As String, Optional ByVal pSomenteAtivas As Boolean = False)
        Dim rsBusca As ADODB.Recordset
        Dim oParam As New o77Param
        Dim sSQL As String = ""
        '-----------------------------------------------------------------------------
        ' Verifica se há conexão aberta
        If mCnx Is Nothing Then
            ' Raises 1002 when no connection was assigned through BDConexao, which stops the
            ' method before any SQL is built.
            Err.Raise(1002, ctObj & "Carrega", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        ' Verifica se o tipo de banco foi definido
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Carrega", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        If Not mFichasParam Is Nothing Then
            mFichasParam = Nothing
        End If
        ' The old rows are dropped before the query runs, so if translation or execution fails
        ' FichasParam is left empty rather than holding the previous load.
        mFichasParam = New Collection
        '-----------------------------------------------------------------------------
        Err.Clear()
        ' Filters are appended one at a time, and each later filter looks for "WHERE" already in
        ' the text (case-sensitive, via CompareMethod.Binary) to choose " AND " or " WHERE ". With
        ' pCodEmpresa "01", pEdicao "E1" and pSomenteAtivas True the text becomes SELECT * FROM
        ' ADC_PARAM WHERE CodEmpresa=$[01] AND Edicao =$[E1] AND Finalizada <> %1 ORDER BY ...
        ' With both keys blank and pSomenteAtivas False there is no WHERE, and every row is
        ' loaded.
        sSQL = "SELECT * FROM ADC_PARAM "
        ' A blank or all-space code adds no filter, because the trimmed value is compared with "".
        If Trim(pCodEmpresa) <> "" Then
            sSQL = sSQL & " WHERE CodEmpresa=$[" & pCodEmpresa & "]"
        End If

        If Trim(pEdicao) <> "" Then
            sSQL = sSQL & If(InStr(sSQL, "WHERE", CompareMethod.Binary) > 0, " AND ", " WHERE ") & " Edicao =$[" & pEdicao & "] "
        End If

        If pSomenteAtivas Then
            ' With pSomenteAtivas set, only rows whose Finalizada differs from 1 are kept.
            sSQL = sSQL & If(InStr(sSQL, "WHERE", CompareMethod.Binary) > 0, " AND ", " WHERE ") & "  Finalizada <> %1 "
        End If

        ' Rows come grouped by company, with the highest Edicao first inside each company and then
        ' by name; BuscaFicha sorts Edicao ascending instead.
        sSQL = sSQL & " ORDER BY CodEmpresa ASC, Edicao DESC, "
        sSQL = sSQL & " NomeAvaliacao ASC "
        With CR77Lib.oSQL
            ' CR_Traduz receives the text with its $[ ], % and # markers. Only when it returns
            ' True is CR_SQLGerado executed; otherwise 1019 is raised, carrying CR_MsgErro and the
            ' generated text.
            If .CR_Traduz((sSQL)) Then
                ' The returned recordset is read forward once in the loop below and closed after
                ' it.
                rsBusca = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

        Do While Not rsBusca.EOF
            ' A new object is needed for each row; reusing one instance would add the same
            ' reference for every row, leaving every item equal to the last row.
            oParam = New o77Param
            With oParam
                ' Prefixing "" turns a Null field into an empty string instead of raising.
                .CodEmpresa = "" & rsBusca.Fields("CodEmpresa").Value
                .Edicao = "" & rsBusca.Fields("Edicao").Value
                .Nome = "" & rsBusca.Fields("NomeAvaliacao").Value
                ' With Option Strict Off, "0" & value builds a string that is converted back to
                ' the numeric property. A value of 5 becomes "05" and then 5, while Null becomes
                ' "0" and then 0.
                .Abrangencia = 0 & rsBusca.Fields("Abrangencia").Value
                .PesoTotal = 0 & rsBusca.Fields("PesoTotal").Value
                .PermiteCadastroPDI = 0 & rsBusca.Fields("PermiteCadastroPDI").Value
                .Finalizada = rsBusca.Fields("Finalizada").Value
                .UsaFichaMetas = 0 & rsBusca.Fields("UsaFichaMetas").Value
                .CodGrupoTendencias = 0 & rsBusca.Fields("CodGrupoTendencias").Value
                .TipoMetas = 0
                ' TipoMetas stays 0 unless CR_f77ExisteColunaTabela reports that ADC_PARAM has
                ' that column, so the field is read only when present; the check is repeated for
                ' each row.
                If CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_PARAM", "TipoMetas") Then
                    .TipoMetas = 0 & rsBusca.Fields("TipoMetas").Value
                End If
            End With
            '-----------------------------------------------------------------------------
            mFichasParam.Add(oParam)
            rsBusca.MoveNext()
            ' Called once per row, between MoveNext and the next EOF test.
            VBLibrary.VB6Methods.DoEvents6()
        Loop
        rsBusca.Close()
        rsBusca = Nothing
    End Sub

    '-----------------------------------------------------------------------------
    Public Function fPermiteAvaliacaoExtra(ByVal pCodEmpresa As String, ByVal pEdicao As String, ByVal pTipoFicha As Short) As Short
        ' Returns 1 only when the first matching row of ADC_TIPO_FICHAS has PermiteAvaliacaoExtra
        ' equal to 1, and 0 when nothing matches or the value is anything else.
        Dim rsBusca As ADODB.Recordset
        Dim oParam As New o77Param
        Dim sSQL As String = ""
        '-----------------------------------------------------------------------------
        ' Verifica se há conexão aberta
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "fPermiteAvaliacaoExtra", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        ' Verifica se o tipo de banco foi definido
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "fPermiteAvaliacaoExtra", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        Err.Clear()
        sSQL = "SELECT * FROM ADC_TIPO_FICHAS "
        If Trim(pEdicao) <> "" Then
            ' When pEdicao is given, the CodEmpresa filter is added even if pCodEmpresa is blank,
            ' unlike the branch below.
            sSQL = sSQL & " WHERE Edicao =$[" & pEdicao
            sSQL = sSQL & "] AND CodEmpresa=$[" & pCodEmpresa & "]"
            sSQL = sSQL & " AND TipoFicha =%" & CStr(pTipoFicha)
        Else
            ' Without an edition the search is by TipoFicha alone, narrowed by company only when a
            ' company code is given.
            sSQL = sSQL & " WHERE TipoFicha =%" & CStr(pTipoFicha)
            If Trim(pCodEmpresa) <> "" Then sSQL = sSQL & " AND CodEmpresa=$[" & pCodEmpresa & "]"
        End If

        With CR77Lib.oSQL
            If .CR_Traduz((sSQL)) Then
                rsBusca = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "fPermiteAvaliacaoExtra", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

        ' Starts at 0, so an empty result returns 0.
        fPermiteAvaliacaoExtra = 0
        If Not rsBusca.EOF Then
            ' Only the first row is inspected; the query has no ORDER BY, so with several matches
            ' the database decides which row comes first.
            If rsBusca.Fields("PermiteAvaliacaoExtra").Value = 1 Then fPermiteAvaliacaoExtra = 1
        End If

        rsBusca.Close()
        rsBusca = Nothing
    End Function

    '------------------------------------------------------------------------------
    Public Function BuscaFicha(ByVal pCodEmpresa As String, ByVal pEdicao As String) As o77Param
        Dim rsBusca As ADODB.Recordset
        ' Created here so the function never returns Nothing; when no row matches, this unfilled
        ' instance is returned, and the caller must tell it apart by its contents.
        Dim oParam As New o77Param
        Dim sSQL As String = ""
        '-----------------------------------------------------------------------------
        ' Verifica se há conexão aberta
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaFicha", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        ' Verifica se o tipo de banco foi definido
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "BuscaFicha", , ctErr)
        End If

        '-----------------------------------------------------------------------------
        Err.Clear()
        sSQL = "SELECT * FROM ADC_PARAM "
        ' With an edition, both key parts are used. With only a company, the first row for that
        ' company is returned, and with both blank, the first row of the whole table is returned.
        If Trim(pEdicao) <> "" Then
            sSQL = sSQL & " WHERE Edicao =$[" & pEdicao
            sSQL = sSQL & "] AND CodEmpresa=$[" & pCodEmpresa & "]"
        ElseIf Trim(pCodEmpresa) <> "" Then
            sSQL = sSQL & " WHERE CodEmpresa=$[" & pCodEmpresa & "]"
        End If
        ' Edicao ascending means that when pEdicao is blank the lowest edition for the company is
        ' the one returned.
        sSQL = sSQL & " ORDER BY CodEmpresa ASC, Edicao ASC, "
        sSQL = sSQL & " NomeAvaliacao ASC "
        With CR77Lib.oSQL
            If .CR_Traduz((sSQL)) Then
                rsBusca = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaFicha", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

        ' Only the first row is read; the field copies match Carrega's, including the TipoMetas
        ' column check.
        If Not rsBusca.EOF Then
            oParam = New o77Param
            With oParam
                .CodEmpresa = "" & rsBusca.Fields("CodEmpresa").Value
                .Edicao = "" & rsBusca.Fields("Edicao").Value
                .Nome = "" & rsBusca.Fields("NomeAvaliacao").Value
                .Abrangencia = 0 & rsBusca.Fields("Abrangencia").Value
                .PesoTotal = 0 & rsBusca.Fields("PesoTotal").Value
                .PermiteCadastroPDI = 0 & rsBusca.Fields("PermiteCadastroPDI").Value
                .Finalizada = rsBusca.Fields("Finalizada").Value
                .UsaFichaMetas = 0 & rsBusca.Fields("UsaFichaMetas").Value
                .CodGrupoTendencias = 0 & rsBusca.Fields("CodGrupoTendencias").Value
                .TipoMetas = 0
                If CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_PARAM", "TipoMetas") Then
                    .TipoMetas = 0 & rsBusca.Fields("TipoMetas").Value
                End If
            End With
        End If
        '-----------------------------------------------------------------------------
        BuscaFicha = oParam
        rsBusca.Close()
        rsBusca = Nothing
    End Function

    '------------------------------------------------------------------------------
    Public Sub Inclui(ByVal pObjeto As o77Param)

        ' Inclui um objeto Param na seção
        ' Gera um erro se a chave Edicao/CodEmpresa já existir no banco
        '-----------------------------------------------------------------------------
        Dim sSQL As String = ""

        '-----------------------------------------------------------------------------
        ' Verifica se há conexão aberta
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        ' Verifica se o tipo de banco foi definido
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        If BuscaChave((pObjeto)) Then ' se existir a ficha no banco
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        ' Monta SQL para inserir PARAM
        sSQL = "INSERT INTO ADC_PARAM ("
        ' The ten columns are listed in the same order as the values below; a column added to one
        ' list must be added at the same position in the other.
        sSQL = sSQL & " CodEmpresa"
        sSQL = sSQL & ", Edicao"
        sSQL = sSQL & ", NomeAvaliacao"
        sSQL = sSQL & ", Abrangencia"
        sSQL = sSQL & ", PesoTotal"
        sSQL = sSQL & ", PermiteCadastroPDI"
        sSQL = sSQL & ", Finalizada"
        sSQL = sSQL & ", UsaFichaMetas"
        sSQL = sSQL & ", CodGrupoTendencias"
        sSQL = sSQL & ", TipoMetas"
        sSQL = sSQL & ") VALUES ("
        With pObjeto
            ' Text values go inside $[ ] and numeric ones after % or #; PesoTotal is the only
            ' value given #.
            sSQL = sSQL & "$[" & .CodEmpresa
            sSQL = sSQL & "], $[" & .Edicao
            sSQL = sSQL & "], $[" & .Nome
            sSQL = sSQL & "], %" & .Abrangencia
            sSQL = sSQL & ", #" & .PesoTotal
            sSQL = sSQL & ", %" & .PermiteCadastroPDI
            sSQL = sSQL & ", %" & .Finalizada
            sSQL = sSQL & ", %" & .UsaFichaMetas
            sSQL = sSQL & ", %" & .CodGrupoTendencias
            sSQL = sSQL & ", %" & .TipoMetas
        End With
        sSQL = sSQL & ")"
        '-----------------------------------------------------------------------------
        With CR77Lib.oSQL
            If .CR_Traduz((sSQL)) Then
                ' Run without keeping a result, so the caller gets no count of affected rows.
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub
    '------------------------------------------------------------------------------
    Public Sub Edita(ByVal pObjeto As o77Param)

        Dim sSQL As String = ""

        '-----------------------------------------------------------------------------
        ' Verifica se há conexão aberta
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Edita", , ctErr)
        End If

        '-----------------------------------------------------------------------------
        ' Verifica se o tipo de banco foi definido
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Edita", , ctErr)
        End If

        '-----------------------------------------------------------------------------
        If Not BuscaChave((pObjeto)) Then ' se a ficha não existir no banco
            mCodErro = 15
            Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
        End If

        '-----------------------------------------------------------------------------
        With pObjeto

            ' Monta STR SQL para atualizar PARAM
            sSQL = "UPDATE ADC_PARAM SET "
            sSQL = sSQL & " NomeAvaliacao = $[" & .Nome & "]"
            sSQL = sSQL & ", Abrangencia = %" & .Abrangencia
            sSQL = sSQL & ", PesoTotal = #" & .PesoTotal
            sSQL = sSQL & ", PermiteCadastroPDI = %" & .PermiteCadastroPDI
            sSQL = sSQL & ", Finalizada = %" & .Finalizada
            sSQL = sSQL & ", UsaFichaMetas = %" & .UsaFichaMetas
            sSQL = sSQL & ", CodGrupoTendencias = %" & .CodGrupoTendencias
            sSQL = sSQL & ", TipoMetas = %" & .TipoMetas
            ' Edicao and CodEmpresa appear only in the WHERE clause, so Edita cannot change a
            ' row's key; a different key needs Exclui followed by Inclui.
            sSQL = sSQL & " WHERE Edicao = $[" & .Edicao & "]"
            sSQL = sSQL & " AND CodEmpresa = $[" & .CodEmpresa & "]"
        End With

        '-----------------------------------------------------------------------------
        With CR77Lib.oSQL
            If .CR_Traduz((sSQL)) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub
    '------------------------------------------------------------------------------
    Private Function BuscaChave(ByVal pObjeto As o77Param) As Boolean
        ' Busca se existe o registro no banco
        ' Retorna True se o registro existir
        ' Edicao e CodEmpresa devem ser obrigatoriamente informadas pois fazem parte da chave
        '-----------------------------------------------------------------------------
        Dim rsBusca As ADODB.Recordset
        Dim sSQL As String = ""

        '-----------------------------------------------------------------------------
        ' Verifica se há conexão aberta
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        ' Verifica se o tipo de banco foi definido
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        sSQL = "SELECT * FROM ADC_PARAM"
        ' Uses both key parts exactly as given, blank or not; Inclui and Edita rely on this for an
        ' exact key match.
        sSQL = sSQL & " WHERE Edicao=$[" & pObjeto.Edicao
        sSQL = sSQL & "] AND CodEmpresa=$[" & pObjeto.CodEmpresa & "]"
        With CR77Lib.oSQL
            If .CR_Traduz((sSQL)) Then
                rsBusca = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With
        ' True as soon as at least one row matches; the row contents are not read.
        If rsBusca.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If
        rsBusca.Close()
        rsBusca = Nothing
    End Function

    '------------------------------------------------------------------------------
    Public Function ExistemFichas(ByVal pEdicao As String, ByVal pCodEmpresa As String) As Boolean
        ' Verifica se já existem fichas ou tipos de fichas criados a partir do parâmetro
        '-----------------------------------------------------------------------------
        Dim rsBusca As ADODB.Recordset
        Dim sSQL As String = ""

        ' Retorno da função
        ExistemFichas = False
        '-----------------------------------------------------------------------------
        ' Verifica se há conexão aberta
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "ExistemFichas", , ctErr)
        End If
        '-----------------------------------------------------------------------------
        ' Verifica se o tipo de banco foi definido
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "ExistemFichas", , ctErr)
        End If

        '-----------------------------------------------------------------------------
        ' VERIFICA SE EXISTE PARÂMETRO CADASTRADO
        sSQL = "SELECT * FROM ADC_PARAM_DET"
        ' ADC_PARAM_DET is checked first, and ADC_TIPO_FICHAS is queried only when no detail row
        ' exists, so at most one warning is shown.
        sSQL = sSQL & " WHERE Edicao=$[" & pEdicao
        sSQL = sSQL & "] AND CodEmpresa=$[" & pCodEmpresa & "]"
        With CR77Lib.oSQL
            If .CR_Traduz((sSQL)) Then
                rsBusca = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "ExistemFichas", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With
        '  ----------------------------------------------------------------------
        '  Verifica se há fichas geradas, caso haja, não permite excluir o parâmetro
        If Not rsBusca.EOF Then
            ' The message box is shown from inside this data method, so any caller, including
            ' Exclui, waits on it before getting True.
            VBLibrary.VB6Methods.MsgBox6("Existem fichas criadas a partir deste parâmetro!", MsgBoxStyle.Critical, "Aviso")
            ExistemFichas = True
        Else
            ' Closed here because rsBusca is about to be replaced by the second query; the Close
            ' at the end then closes whichever recordset is current.
            rsBusca.Close()
            '-----------------------------------------------------------------------------
            ' VERIFICA SE EXISTE TIPOS DE FICHAS CADASTRADO
            sSQL = "SELECT * FROM ADC_TIPO_FICHAS"
            sSQL = sSQL & " WHERE Edicao=$[" & pEdicao
            sSQL = sSQL & "] AND CodEmpresa=$[" & pCodEmpresa & "]"
            With CR77Lib.oSQL
                If .CR_Traduz((sSQL)) Then
                    rsBusca = mCnx.Execute(.CR_SQLGerado, , 0)
                Else
                    Err.Raise(1019, ctObj & "ExistemFichas", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
                End If
            End With
            '  ----------------------------------------------------------------------
            '  Verifica se há tipos de fichas gerados, caso haja, não permite excluir o parâmetro
            If Not rsBusca.EOF Then
                VBLibrary.VB6Methods.MsgBox6("Existem tipos de fichas criadas a partir deste parâmetro!", MsgBoxStyle.Critical, "Aviso")
                ExistemFichas = True
            End If
        End If
        rsBusca.Close()

    End Function


    '------------------------------------------------------------------------------
    Public Sub Exclui(ByVal pEdicao As String, ByVal pCodEmpresa As String)

        ' Exclui o parâmetro com chave Edicao e CodEmpresa
        Dim sSQL As String = ""

        '-----------------------------------------------------------------------------
        ' Verifica se há conexão aberta
        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If

        '-----------------------------------------------------------------------------
        ' Verifica se o tipo de banco foi definido
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Exclui", , ctErr)
        End If

        ' Returns without deleting when dependent rows exist; ExistemFichas has already shown the
        ' warning, and the caller receives no result saying nothing was deleted.
        If ExistemFichas(pEdicao, pCodEmpresa) Then
            Exit Sub
        End If

        ' The delete runs only on a Yes answer; No also returns without any signal to the caller.
        If VBLibrary.VB6Methods.MsgBox6("Deseja mesmo remover este parâmetro (Edição)?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            '-----------------------------------------------------------------------------
            sSQL = "DELETE FROM ADC_PARAM"
            ' No BuscaChave check is made here, so a key with no ADC_PARAM row simply deletes
            ' nothing.
            sSQL = sSQL & " WHERE Edicao=$[" & pEdicao
            sSQL = sSQL & "] AND CodEmpresa=$[" & pCodEmpresa & "]"

            With CR77Lib.oSQL
                If .CR_Traduz((sSQL)) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
                End If
            End With
        End If
    End Sub

    '------------------------------------------------------------------------------
    Private Sub Class_Initialize_VB6()
    End Sub

    '------------------------------------------------------------------------------
    Private Sub Class_Terminate_VB6()
        ' Keeps the cleanup from raising during Dispose.
        On Error Resume Next
        ' Only this class's reference is released; the connection passed to BDConexao is not
        ' closed here.
        mCnx = Nothing
    End Sub

    '------------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()
        mDescErro = "" ' sem erro
        mCnx = Nothing
        ' Sets the unset marker that makes every data method raise 1020 until BDClasse is
        ' assigned.
        mTipoBanco = -1
        Class_Initialize_VB6()
    End Sub

    '------------------------------------------------------------------------------
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Cleanup is the same whichever path reaches Class_Terminate_VB6, since the disposing flag
        ' is not examined.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    '------------------------------------------------------------------------------
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        '------------------------------------------------------------------------------
        Class_Terminate_VB6()
    End Sub

    '----------------------------------------------------------------
End Class
