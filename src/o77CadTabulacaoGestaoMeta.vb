	
''' <summary>
''' Reads and writes the tabulation rows (evaluator and semester and annual notes) kept for each
''' goal of a management form, through an ADODB connection the caller supplies. BDConexao and
''' BDClasse must be set before any of Carrega, Inclui, Edita or Exclui runs; otherwise each raises
''' error 1002 or 1020. Every method builds SQL text with placeholders such as %, $[...] and #,
''' passes it to oSQL.CR_Traduz, and executes CR_SQLGerado only when that call returns True;
''' otherwise it raises 1019 with CR_MsgErro and the generated text. Carrega rebuilds the
''' FichaGestaoMetaTabuladas collection of o77TabulacaoGestaoMeta objects, and Contador reports its
''' size.
''' </summary>
Friend Class o77CadTabulacaoGestaoMeta
	Implements IDisposable
	
	' *** PROPRIEDADES DO OBJETO ***
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			' The Connection created on the line above is replaced at once, so mCnx refers to the
			' caller's own connection object and both share it; Class_Terminate_VB6 only drops
			' this reference.
			mCnx = Value
		End Set
	End Property
	Public WriteOnly Property BDClasse() As Short
		Set(Value As Short)
			' Any value other than the initial -1 lets the four data methods proceed; no other
			' value is checked here.
			mTipoBanco = Value
		End Set
	End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(value As Short)
            mOrdemSet = value
        End Set
    End Property
	
	Public ReadOnly Property FichaGestaoMetaTabuladas() As Collection
		Get
			' Gives Nothing before the first Carrega, and also after a Carrega whose query
			' returned no rows.
			FichaGestaoMetaTabuladas = mFichaGestaoMetaTabuladas
		End Get
	End Property
	Public ReadOnly Property Contador() As Short
		Get
			' Gives 0 instead of failing when no collection exists; Count is narrowed to Short, so
			' more than 32767 items would overflow.
			If mFichaGestaoMetaTabuladas Is Nothing Then
				Contador = 0
			Else
				Contador = mFichaGestaoMetaTabuladas.Count
			End If
		End Get
	End Property
	' *** CONSTANTES DESTA CLASSE ***
	Private Const ctObj As String = "o77CadTabulacaoGestaoMeta:"
	' *** CONSTANTES DE TRATAMENTO DE ERRO ***
	Private Const ctErr As String = "HUMANUS"
	'Criando Variaveis de Erro
	Private mCodErro As Integer
	Private mDescErro As String = ""
	Private mTipoErro As Short
	' *** VARIAVEIS LOCAIS PARA PROPRIEDADES ***
	Private mCnx As ADODB.Connection = Nothing
    Private mFichaGestaoMetaTabuladas As Collection
    Private mOrdemSet As Short
	''' <summary>
	''' -1 marks "not yet set" and is the value every data method tests before building SQL.
	''' </summary>
	Private mTipoBanco As Short = -1

    ''' <summary>
    ''' Clears the collection, then fills it with one object per goal of the form selected by
    ''' edition, company, branch, P_EmpLotac and lotação, in ascending CodMeta order; pCodPessoa
    ''' only decides which person's tabulation is joined in.
    ''' </summary>
    Public Sub Carrega(ByVal pCodPessoa As Integer, ByVal pEdicao As String, ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pP_EmpLotac As String, ByVal pCodLotacao As String, ByVal pCodMeta As Short)
        ' **********************************************************************************
        ' Carrega : Retorna todas as metas pertencentes a uma ficha GestaoMeta
        ' **********************************************************************************
        Dim vVetor As ADODB.Recordset = Nothing
        Dim wSQL As String = ""
        Dim cTabulacaosGestaoMeta As o77TabulacaoGestaoMeta
        '
        ' Verifica conexão com o banco de dados
        If mCnx Is Nothing Then
            ' Raising here leaves the method, so no SQL is built without a connection.
            Err.Raise(1002, ctObj & "Carrega", , ctErr)
        End If
        '
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Carrega", , ctErr)
        End If
        '
        ' *** INICIA FICHAGestaoMetaS ***
        mFichaGestaoMetaTabuladas = Nothing
        '
        wSQL = "SELECT AVD_FICHA_GESTAO_CORPO_META.*"
        wSQL = wSQL & ", AVD_FICHA_GESTAO_TAB_META.CodPessoa, AVD_FICHA_GESTAO_TAB_META.CodAvaliador, AVD_FICHA_GESTAO_TAB_META.NotaSemestral, AVD_FICHA_GESTAO_TAB_META.NotaAnual, AVD_META.Denominacao"
        wSQL = wSQL & ", AVD_AVALIADOR.CodAvaliador, AVD_AVALIADOR.NomeAvaliador"
        wSQL = wSQL & " FROM "
        wSQL = wSQL & "("
        wSQL = wSQL & "("
        wSQL = wSQL & "("
        ' The inner join keeps only form goals that also exist in AVD_META, matched on all five
        ' key columns, which also supplies Denominacao.
        wSQL = wSQL & "AVD_META INNER JOIN AVD_FICHA_GESTAO_CORPO_META ON "
        wSQL = wSQL & "AVD_META.CodEmpresa = AVD_FICHA_GESTAO_CORPO_META.CodEmpresa"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_META.NroFilial = AVD_FICHA_GESTAO_CORPO_META.NroFilial"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_META.P_EmpLotac = AVD_FICHA_GESTAO_CORPO_META.P_EmpLotac"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_META.Codlotacao = AVD_FICHA_GESTAO_CORPO_META.CodLotacao"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_META.CodMeta = AVD_FICHA_GESTAO_CORPO_META.CodMeta"
        wSQL = wSQL & ") "
        ' A LEFT JOIN keeps each goal even when this person has no tabulation row yet; those rows
        ' come back with null tabulation and evaluator fields.
        wSQL = wSQL & "LEFT JOIN AVD_FICHA_GESTAO_TAB_META ON "
        wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_META.Edicao = AVD_FICHA_GESTAO_TAB_META.Edicao"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_META.CodEmpresa = AVD_FICHA_GESTAO_TAB_META.CodEmpresa"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_META.NroFilial = AVD_FICHA_GESTAO_TAB_META.NroFilial"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_META.P_EmpLotac = AVD_FICHA_GESTAO_TAB_META.P_EmpLotac"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_META.CodLotacao = AVD_FICHA_GESTAO_TAB_META.CodLotacao"
        wSQL = wSQL & " AND "
        wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_META.CodMeta = AVD_FICHA_GESTAO_TAB_META.CodMeta"
        ' The person filter sits in the ON clause rather than WHERE, so goals without a tabulation
        ' for pCodPessoa are not dropped from the result.
        wSQL = wSQL & " AND AVD_FICHA_GESTAO_TAB_META.CodPessoa = %" & pCodPessoa
        wSQL = wSQL & ") "
        ' Also a LEFT JOIN, so a tabulation without a matching evaluator still appears with a null
        ' name.
        wSQL = wSQL & "LEFT JOIN AVD_AVALIADOR ON AVD_FICHA_GESTAO_TAB_META.CODAVALIADOR = AVD_AVALIADOR.CodAvaliador"
        wSQL = wSQL & ") "
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & "AVD_FICHA_GESTAO_CORPO_META.Edicao = $[" & pEdicao & "]"
        wSQL = wSQL & " AND AVD_FICHA_GESTAO_CORPO_META.CodEmpresa = $[" & pCodEmpresa & "]"
        wSQL = wSQL & " AND AVD_FICHA_GESTAO_CORPO_META.NroFilial = %" & pNroFilial
        wSQL = wSQL & " AND AVD_FICHA_GESTAO_CORPO_META.P_EmpLotac = $[" & pP_EmpLotac & "]"
        wSQL = wSQL & " AND AVD_FICHA_GESTAO_CORPO_META.CodLotacao = $[" & pCodLotacao & "]"
        '
        If pCodMeta > 0 Then
            ' A pCodMeta of 0 or less leaves out this filter and loads every goal of the form.
            wSQL = wSQL & " AND AVD_FICHA_GESTAO_CORPO_META.CodMeta = %" & pCodMeta
        End If
        '
        wSQL = wSQL & " ORDER BY AVD_FICHA_GESTAO_CORPO_META.CodMeta ASC"
        '
        With oSQL
            If .CR_Traduz(wSQL, False) Then
                ' The zero options argument leaves ADO to work out the command type.
                vVetor = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With
        '
        If Not vVetor.EOF Then
            mFichaGestaoMetaTabuladas = New Collection
            '
            Do While Not vVetor.EOF
                cTabulacaosGestaoMeta = New o77TabulacaoGestaoMeta
                '
                cTabulacaosGestaoMeta.CodPessoa = 0 & vVetor.Fields("CodPessoa").Value
                cTabulacaosGestaoMeta.Edicao = "" & vVetor.Fields("Edicao").Value
                cTabulacaosGestaoMeta.CodEmpresa = "" & vVetor.Fields("CodEmpresa").Value
                cTabulacaosGestaoMeta.NroFilial = 0 & vVetor.Fields("NroFilial").Value
                cTabulacaosGestaoMeta.P_EmpLotac = "" & vVetor.Fields("P_EmpLotac").Value
                cTabulacaosGestaoMeta.CodLotacao = "" & vVetor.Fields("CodLotacao").Value
                cTabulacaosGestaoMeta.CodMeta = 0 & vVetor.Fields("CodMeta").Value
                cTabulacaosGestaoMeta.DenMeta = "" & vVetor.Fields("Denominacao").Value
                cTabulacaosGestaoMeta.CodAvaliador = 0 & vVetor.Fields("CodAvaliador").Value
                cTabulacaosGestaoMeta.NomAvaliador = "" & vVetor.Fields("NomeAvaliador").Value
                With cTabulacaosGestaoMeta
                    ' A null note becomes -1, so callers can tell an ungraded goal from a note of
                    ' 0.
                    .NotaSemestral = IIf(IsDBNull(vVetor.Fields("NotaSemestral").Value), -1, vVetor.Fields("NotaSemestral").Value)
                    .NotaAnual = IIf(IsDBNull(vVetor.Fields("NotaAnual").Value), -1, vVetor.Fields("NotaAnual").Value)
                End With
                '
                mFichaGestaoMetaTabuladas.Add(cTabulacaosGestaoMeta)
                ' Without moving forward the loop would never reach EOF.
                vVetor.MoveNext()
            Loop
        End If
        '
        vVetor.Close()
        ' The recordset is closed and released on the normal path only; a raise earlier in the
        ' method skips this.
        vVetor = Nothing
        '
        ' *** TERMINA FICHAGestaoMetaS ***
    End Sub
	
	''' <summary>
	''' Inserts one tabulation row using every key and value field of pObjeto as it stands, so notes
	''' still at -1 from Carrega are written as -1.
	''' </summary>
	Public Sub Inclui(ByVal pObjeto As o77TabulacaoGestaoMeta)
		'**Inclui uma nova ficha GestaoMeta no Banco de Dados **
		Dim wSQL As String = ""
		Dim cTabulacaosGestaoMeta As o77TabulacaoGestaoMeta
		'
		' Verifica conexão com o banco de dados
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Inclui",  , ctErr)
		End If
		'
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Inclui",  , ctErr)
		End If
		'
		'Para facilitar a vida
		cTabulacaosGestaoMeta = pObjeto
		'
		wSQL = "INSERT INTO AVD_FICHA_GESTAO_TAB_META "
		wSQL = wSQL & "("
		wSQL = wSQL & "CodPessoa"
		wSQL = wSQL & ",Edicao"
		wSQL = wSQL & ",CodEmpresa"
		wSQL = wSQL & ",NroFilial"
		wSQL = wSQL & ",P_EmpLotac"
		wSQL = wSQL & ",CodLotacao"
		wSQL = wSQL & ",CodMeta"
		wSQL = wSQL & ",CodAvaliador"
		wSQL = wSQL & ",NotaSemestral"
		wSQL = wSQL & ",NotaAnual"
		wSQL = wSQL & ")"
		wSQL = wSQL & " VALUES "
		wSQL = wSQL & "("
		' Each value is concatenated straight into the text, and CR_Traduz turns the marked
		' placeholders into the final SQL.
		wSQL = wSQL & "%" & cTabulacaosGestaoMeta.CodPessoa
		wSQL = wSQL & ",$[" & cTabulacaosGestaoMeta.Edicao & "]"
		wSQL = wSQL & ",$[" & cTabulacaosGestaoMeta.CodEmpresa & "]"
		wSQL = wSQL & ",%" & cTabulacaosGestaoMeta.NroFilial
		wSQL = wSQL & ",$[" & cTabulacaosGestaoMeta.P_EmpLotac & "]"
		wSQL = wSQL & ",$[" & cTabulacaosGestaoMeta.CodLotacao & "]"
		wSQL = wSQL & ",%" & cTabulacaosGestaoMeta.CodMeta
		wSQL = wSQL & ",%" & cTabulacaosGestaoMeta.CodAvaliador
		wSQL = wSQL & ",#" & cTabulacaosGestaoMeta.NotaSemestral
		wSQL = wSQL & ",#" & cTabulacaosGestaoMeta.NotaAnual
		wSQL = wSQL & ")"
		'
		With oSQL
			If .CR_Traduz(wSQL, False) Then
				' No recordset is requested because an insert returns no rows.
				mCnx.Execute(.CR_SQLGerado,  , ADODB.CommandTypeEnum.adCmdUnspecified)
			Else
				Err.Raise(1019, ctObj & "Inclui",  .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		'
		'Destroi o objeto local
		'UPGRADE_NOTE: Object cTabulacaosGestaoMeta may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		cTabulacaosGestaoMeta = Nothing
	End Sub

	''' <summary>
	''' Updates only evaluator and both notes of the row matching all seven key fields of pObjeto;
	''' when no row matches, nothing changes and no error is raised here.
	''' </summary>
	Public Sub Edita(ByVal pObjeto As o77TabulacaoGestaoMeta)
		'**Grava Valores Editados no Banco de Dados **
		Dim wSQL As String = ""
		Dim cTabulacaosGestaoMeta As o77TabulacaoGestaoMeta
		'
		' Verifica conexão com o banco de dados
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Edita",  , ctErr)
		End If
		'
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Edita",  , ctErr)
		End If
		'
		'Para facilitar a vida
		cTabulacaosGestaoMeta = pObjeto
		'
		wSQL = "UPDATE AVD_FICHA_GESTAO_TAB_META SET "
		' The key fields are not in the SET list, so this method cannot move a tabulation to
		' another goal or person.
		wSQL = wSQL & "CodAvaliador = %" & cTabulacaosGestaoMeta.CodAvaliador
		wSQL = wSQL & ",NotaSemestral = #" & cTabulacaosGestaoMeta.NotaSemestral
		wSQL = wSQL & ",NotaAnual = #" & cTabulacaosGestaoMeta.NotaAnual
		wSQL = wSQL & " WHERE "
		wSQL = wSQL & "CodPessoa = %" & cTabulacaosGestaoMeta.CodPessoa
		wSQL = wSQL & " AND "
		wSQL = wSQL & "Edicao = $[" & cTabulacaosGestaoMeta.Edicao & "]"
		wSQL = wSQL & " AND "
		wSQL = wSQL & "CodEmpresa = $[" & cTabulacaosGestaoMeta.CodEmpresa & "]"
		wSQL = wSQL & " AND "
		wSQL = wSQL & "NroFilial = %" & cTabulacaosGestaoMeta.NroFilial
		wSQL = wSQL & " AND "
		wSQL = wSQL & "P_EmpLotac = $[" & cTabulacaosGestaoMeta.P_EmpLotac & "]"
		wSQL = wSQL & " AND "
		wSQL = wSQL & "CodLotacao = $[" & cTabulacaosGestaoMeta.CodLotacao & "]"
		wSQL = wSQL & " AND "
		wSQL = wSQL & "CodMeta = %" & cTabulacaosGestaoMeta.CodMeta
		'
		With oSQL
			If .CR_Traduz(wSQL, False) Then
				mCnx.Execute(.CR_SQLGerado,  , ADODB.CommandTypeEnum.adCmdUnspecified)
			Else
				Err.Raise(1019, ctObj & "Edita",  .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		'
		'Destroi o objeto local
		'UPGRADE_NOTE: Object cTabulacaosGestaoMeta may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		cTabulacaosGestaoMeta = Nothing
	End Sub
	
	''' <summary>
	''' Deletes tabulation rows for the person, edition, company, branch, P_EmpLotac and lotação
	''' given in pObjeto.
	''' </summary>
	Public Sub Exclui(ByVal pObjeto As o77TabulacaoGestaoMeta)
		Dim wSQL As String = ""
		Dim cTabulacaosGestaoMeta As o77TabulacaoGestaoMeta

		' Verifica conexão com o banco de dados
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Exclui",  , ctErr)
		End If
		'
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Exclui",  , ctErr)
		End If
		'
		'Para facilitar a vida
		cTabulacaosGestaoMeta = pObjeto
		'
		wSQL = "DELETE FROM AVD_FICHA_GESTAO_TAB_META"
		'
		wSQL = wSQL & " WHERE "
		wSQL = wSQL & "CodPessoa = %" & cTabulacaosGestaoMeta.CodPessoa
		wSQL = wSQL & " AND "
		wSQL = wSQL & "Edicao = $[" & cTabulacaosGestaoMeta.Edicao & "]"
		wSQL = wSQL & " AND "
		wSQL = wSQL & "CodEmpresa = $[" & cTabulacaosGestaoMeta.CodEmpresa & "]"
		wSQL = wSQL & " AND "
		wSQL = wSQL & "NroFilial = %" & cTabulacaosGestaoMeta.NroFilial
		wSQL = wSQL & " AND "
		wSQL = wSQL & "P_EmpLotac = $[" & cTabulacaosGestaoMeta.P_EmpLotac & "]"
		wSQL = wSQL & " AND "
		wSQL = wSQL & "CodLotacao = $[" & cTabulacaosGestaoMeta.CodLotacao & "]"
		'
		If cTabulacaosGestaoMeta.CodMeta > 0 Then
			wSQL = wSQL & " AND "
			' Only added when CodMeta is above 0; with 0 or less, every goal's row for that person
			' on the form is deleted.
			wSQL = wSQL & "CodMeta = %" & cTabulacaosGestaoMeta.CodMeta
		End If
		'
		With oSQL
			If .CR_Traduz(wSQL, False) Then
				' Same translate-then-execute step as Inclui and Edita, with the method name in
				' the error source.
				mCnx.Execute(.CR_SQLGerado,  , ADODB.CommandTypeEnum.adCmdUnspecified)
			Else
				Err.Raise(1019, ctObj & "Exclui",  .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		'
		'Destroi o objeto local
		'UPGRADE_NOTE: Object cTabulacaosGestaoMeta may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		cTabulacaosGestaoMeta = Nothing
	End Sub
	
	
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' The constructor only calls the empty initialize routine, so the connection and database type
    ''' still have to be set by the caller.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
	
	
    ''' <summary>
    ''' Errors are ignored here because this runs from both Finalize and Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        '
        'UPGRADE_NOTE: Object mCnx may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mCnx = Nothing
        '
    End Sub
    ''' <summary>
    ''' Runs when the object is collected without Dispose having been called.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#Region "IDisposable Support"
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean).
        Dispose(True)
        ' After Dispose the finalizer is skipped, so the cleanup routine runs only once on that
        ' path.
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not tested: explicit Dispose and finalization do the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
