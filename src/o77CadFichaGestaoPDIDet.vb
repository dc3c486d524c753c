''' <summary>
''' Loads, adds, updates and deletes the development plan detail lines for one person and one review
''' edition.
''' </summary>
Friend Class o77CadFichaGestaoPDIDet
    Implements System.IDisposable

    Const ctObj As String = "o77CadFichaGestaoPDIDet:"
    Const ctErr As String = "HUMANUS"

    Private mCodErro As Integer
    Private mDescErro As String
    Private mTipoErro As Short

    Private mCnx As ADODB.Connection
    Private mCodEmpresa As String
    Private mFichaGestaoPDIDets As Collection

    Private mOrdemSet As Short

    Private mTipoBanco As Short

    ''' <summary>
    ''' Must be set to something other than -1 before any load or write.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property
    ''' <summary>
    ''' Only the reference is kept; Dispose drops it without closing it, so the caller owns the
    ''' connection.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
        End Set
    End Property
    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property
    Public ReadOnly Property Contador() As Short
        Get
            If Not mFichaGestaoPDIDets Is Nothing Then Contador = mFichaGestaoPDIDets.Count()
        End Get
    End Property
    Public ReadOnly Property FichaGestaoPDIDets() As Collection
        Get
            FichaGestaoPDIDets = mFichaGestaoPDIDets
        End Get
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    Public Sub Carrega(ByVal pCodPessoa As Integer, ByVal pEdicao As String, ByVal pCodPDI As Integer)

        Dim lObjeto As o77FichaGestaoPDIDet
        Dim lSQL As String
        Dim lRs As ADODB.Recordset

        '-- Inicializa variaveis
        lSQL = ""

        '-- Consiste Conexão e Tabela
        If mCnx Is Nothing Then
            ' "Carrega: Conexão com o banco de dados não definido"
            Err.Raise(1002, ctObj & "Carrega", , ctErr)
        End If

        ' -1 is the value New leaves, so every method fails here until BDClasse is assigned.
        If mTipoBanco = -1 Then
            ' "Inclui: Classe de Banco de dados nao definido"
            Err.Raise(1020, ctObj & "Carrega", , ctErr)
        End If

        '-- Limpa a coleção se já tiver sido carregada
        'UPGRADE_NOTE: Object mFichaGestaoPDIDets may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mFichaGestaoPDIDets = Nothing

        '-- SQL para carregar
        lSQL = "SELECT AVD_FICHA_GESTAO_PDI_DET.*"
        lSQL = lSQL & " FROM "
        lSQL = lSQL & "AVD_FICHA_GESTAO_PDI_DET"
        lSQL = lSQL & " WHERE "
        lSQL = lSQL & "AVD_FICHA_GESTAO_PDI_DET.CodPessoa = %" & CStr(pCodPessoa)
        lSQL = lSQL & " AND "
        lSQL = lSQL & "AVD_FICHA_GESTAO_PDI_DET.Edicao = $[" & pEdicao & "]"

        ' A pCodPDI of zero or less loads every line of the person and edition.
        If pCodPDI > 0 Then
            lSQL = lSQL & " AND "
            lSQL = lSQL & "AVD_FICHA_GESTAO_PDI_DET.CodPDI = %" & CStr(pCodPDI)
        End If

        ' The ordering makes the collection follow CodPDI order.
        lSQL = lSQL & " ORDER BY AVD_FICHA_GESTAO_PDI_DET.CodPDI ASC"
        ' -- Traduz e executa a query
        With CR77Lib.oSQL
            ' The % and $[ ] markers are not SQL; CR_Traduz turns them into CR_SQLGerado, and a
            ' failed translation raises 1019 with the message and the generated text.
            If .CR_Traduz(lSQL, False) Then
                lRs = mCnx.Execute(.CR_SQLGerado, , ADODB.CursorTypeEnum.adOpenForwardOnly)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        ' The collection is created only when rows come back; after an empty result
        ' mFichaGestaoPDIDets stays Nothing, and so do FichaGestaoPDIDets and Contador.
        If Not lRs.EOF Then
            mFichaGestaoPDIDets = New Collection
            Do While Not lRs.EOF
                lObjeto = New o77FichaGestaoPDIDet
                ' Prefixing 0 or "" turns DBNull into text before assignment; a stored 5 becomes
                ' "05" and then 5, and NULL becomes "0" and then 0.
                lObjeto.CodPessoa = 0 & lRs.Fields("CodPessoa").Value
                lObjeto.Edicao = "" & lRs.Fields("Edicao").Value
                lObjeto.CodPDI = 0 & lRs.Fields("CodPDI").Value
                lObjeto.Prioridade = "" & lRs.Fields("Prioridade").Value
                lObjeto.Acao = "" & lRs.Fields("Acao").Value
                lObjeto.Responsavel = "" & lRs.Fields("Responsavel").Value
                lObjeto.Prazo = "" & lRs.Fields("Prazo").Value
                'Nome da coleção
                mFichaGestaoPDIDets.Add(lObjeto)
                lRs.MoveNext()
            Loop
        End If
        lRs.Close()
        'UPGRADE_NOTE: Object lRs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lRs = Nothing

    End Sub

    Public Sub Edita(ByVal pObjeto As o77FichaGestaoPDIDet)

        Dim lSQL As String

        '-- Inicializa variaveis
        lSQL = ""

        If mCnx Is Nothing Then
            ' "Edita: Conexão com o banco de dados não definido"
            Err.Raise(1002, ctObj & "Edita", , ctErr)
        End If

        If mTipoBanco = -1 Then
            ' "Inclui: Classe de Banco de dados nao definido"
            Err.Raise(1020, ctObj & "Edita", , ctErr)
        End If

        With pObjeto
            '-- SQL para update
            lSQL = "UPDATE AVD_FICHA_GESTAO_PDI_DET SET "
            lSQL = lSQL & "Prioridade = $[" & .Prioridade & "],"
            lSQL = lSQL & "Acao = $[" & .Acao & "],"
            lSQL = lSQL & "Responsavel = $[" & .Responsavel & "],"
            lSQL = lSQL & "Prazo = $[" & .Prazo & "]"
            lSQL = lSQL & " WHERE "
            ' A line is keyed by CodPessoa, Edicao and CodPDI; only the four text fields change,
            ' and no matching row means nothing is updated.
            lSQL = lSQL & "CodPessoa = %" & .CodPessoa
            lSQL = lSQL & " AND "
            lSQL = lSQL & "Edicao = $[" & .Edicao & "]"
            lSQL = lSQL & " AND "
            lSQL = lSQL & "CodPDI = %" & .CodPDI

            '-- traduz e executa comando sql
            With CR77Lib.oSQL
                If .CR_Traduz(lSQL, False) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                End If
            End With
        End With

    End Sub

    Public Sub Exclui(ByVal pObjeto As o77FichaGestaoPDIDet)

        Dim lSQL As String

        '-- Inicializa variaveis
        lSQL = ""

        '-- Consiste Conexão e Tabela
        If mCnx Is Nothing Then
            ' "Exclui: Conexão com o banco de dados não definido"
            Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            ' "Inclui: Classe de Banco de dados nao definido"
            Err.Raise(1020, ctObj & "Exclui", , ctErr)
        End If

        '-- SQL para Delete
        With pObjeto
            lSQL = "DELETE FROM AVD_FICHA_GESTAO_PDI_DET"
            lSQL = lSQL & " WHERE "
            ' Same three-part key as Edita; no matching row means nothing is deleted.
            lSQL = lSQL & "CodPessoa = %" & .CodPessoa
            lSQL = lSQL & " AND "
            lSQL = lSQL & "Edicao = $[" & .Edicao & "]"
            lSQL = lSQL & " AND "
            lSQL = lSQL & "CodPDI = %" & .CodPDI

            With CR77Lib.oSQL
                If .CR_Traduz(lSQL, False) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                End If
            End With
        End With

    End Sub

    Public Sub Inclui(ByVal pObjeto As o77FichaGestaoPDIDet)

        Dim lSQL As String

        '-- Inicializa variaveis
        lSQL = ""

        '-- Consiste Conexão e Tabela
        If mCnx Is Nothing Then
            ' "Inclui: Conexão com o banco de dados não definido"
            Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            ' "Inclui: Classe de Banco de dados nao definido"
            Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If

        With pObjeto
            lSQL = "INSERT INTO AVD_FICHA_GESTAO_PDI_DET "
            lSQL = lSQL & "("
            lSQL = lSQL & "CodPessoa, "
            lSQL = lSQL & "Edicao, "
            lSQL = lSQL & "CodPDI,"
            lSQL = lSQL & "Prioridade,"
            lSQL = lSQL & "Acao,"
            lSQL = lSQL & "Responsavel,"
            lSQL = lSQL & "Prazo"
            lSQL = lSQL & ")"
            lSQL = lSQL & " VALUES "
            lSQL = lSQL & "("
            lSQL = lSQL & "%" & CStr(.CodPessoa) & ", "
            lSQL = lSQL & "$[" & .Edicao & "], "
            ' The code is taken from the object as given; Inclui does not call ProximoCodPDI
            ' itself.
            lSQL = lSQL & "%" & CStr(.CodPDI) & ","
            lSQL = lSQL & "$[" & .Prioridade & "],"
            lSQL = lSQL & "$[" & .Acao & "],"
            lSQL = lSQL & "$[" & .Responsavel & "],"
            lSQL = lSQL & "$[" & .Prazo & "]"
            lSQL = lSQL & ")"

            With CR77Lib.oSQL
                If .CR_Traduz(lSQL, False) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
                End If
            End With
        End With

    End Sub


    Public Function ProximoCodPDI() As Short

        Dim lRs As ADODB.Recordset
        Dim lSQL As String

        '-- Inicializa variaveis
        lSQL = ""

        '-- Consiste Conexão e Tabela
        If mCnx Is Nothing Then
            ' "Proximo: Conexão com o banco de dados não definido"
            Err.Raise(1002, ctObj & "Proximo", , ctErr)
        End If

        If mTipoBanco = -1 Then
            ' "Inclui: Classe de Banco de dados nao definido"
            Err.Raise(1020, ctObj & "Proximo", , ctErr)
        End If

        '-- Inicializa resultado
        ProximoCodPDI = -1

        '-- Monta SQL para retornar o próximo código
        lSQL = "SELECT MAX(CodPDI) as ProxCodPDI FROM AVD_FICHA_GESTAO_PDI_DET"

        '-- Traduz e executa
        With CR77Lib.oSQL
            ' MAX covers the whole table, not one person or edition, so codes are unique across
            ' the table rather than per plan.
            If .CR_Traduz(lSQL, False) Then
                lRs = mCnx.Execute(.CR_SQLGerado, , ADODB.CursorTypeEnum.adOpenForwardOnly)
            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        '-- Soma 1
        If Not lRs.EOF Then
            ' MAX returns a single row holding NULL when the table is empty, so the first code is
            ' 1; with a highest code of 7 the result is 8.
            If IsDBNull(lRs.Fields("ProxCodPDI").Value) Then
                ProximoCodPDI = 1
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object lRs.Fields().Value. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                ProximoCodPDI = lRs.Fields("ProxCodPDI").Value + 1
            End If
        End If
        lRs.Close()
        'UPGRADE_NOTE: Object lRs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lRs = Nothing

    End Function

#Region "Dispose"
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Starts with no connection and mTipoBanco at -1, so BDConexao and BDClasse must both be set
    ''' before use.
    ''' </summary>
    Sub New()
        MyBase.New()
        mDescErro = ""
        mCnx = Nothing
        mCodEmpresa = ""
        mTipoBanco = -1
        Class_Initialize_VB6()
    End Sub


    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        'UPGRADE_NOTE: Object mCnx may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mCnx = Nothing
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
