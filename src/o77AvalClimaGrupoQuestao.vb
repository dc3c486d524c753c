'US_ID;NumeroTask;Motivo;Chamado;Versao
'47545;51143;M;97955;5.00A
'--------------------------------------------
Option Strict Off
Option Explicit On
Friend Class o77AvalClimaGrupoQuestao
	
	Implements System.IDisposable
	Private mvarChaveExiste As Boolean = False 'local copy
	Private mvarBuscaChave As Boolean = False 'local copy
	Private mvarCn As ADODB.Connection = Nothing 'local copy
	Private mvarDset As ADODB.Recordset = Nothing 'local copy
	Private mvarRetorno As Short ' local copy
	Private mvarTotalSet As Boolean 'local copy
	Private mvarOrdemSet As Short 'local copy Se imprimir o conteúdo em ordem alfabética
	Private mvarTipoBanco As Short = -1 'local copy
	''' <summary>
	''' Prefixed to the table name in every statement; it starts empty and no member of this class
	''' assigns it, so the bare table name is used.
	''' </summary>
	Private mvarBDEsquema As String = ""
	'-----------------------------------------------------------------------------------
	'Dados do Grupo
	'-----------------------------------------------------------------------------------
	Private megrCodGrupo As String = ""
	''' <summary>
	''' Text key of a group; every statement quotes it with each ' doubled, so A'B becomes 'A''B'.
	''' </summary>
	Public Property CodGrupo() As String
		Get
			CodGrupo = megrCodGrupo
		End Get
		Set(ByVal Value As String)
			megrCodGrupo = Value
		End Set
	End Property
	Private megrDenominacao As String = ""
	''' <summary>
	''' Unlike in the question class, the denomination is writable here, and it is what Salva
	''' stores.
	''' </summary>
	Public Property Denominacao() As String
		Get
			Denominacao = megrDenominacao
		End Get
		Set(ByVal Value As String)
			megrDenominacao = Value
		End Set
	End Property
	'----------------------------------------------------------------------------------
	'Propriedades de acesso ao controle
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Assigning a connection also sets list mode, so TotalSet = False must follow BD to
			' load a single group.
			mvarCn = Value
			mvarTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			'--
			'-- Seta mvarTotalSet com o parâmetro passado
			'--
			mvarTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			'--
			'-- Seta mvarTipoBanco com o parâmetro passado
			'--
			mvarTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			'--
			'-- Seta mvarOrdemSet
			'--
			mvarOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' With TotalSet False it loads the group matching CodGrupo, and otherwise every group ordered
	''' by code; OrdemSet is stored but this query does not use it. A missing connection or
	''' TipoBanco shows a message and sets Retorno 2.
	''' </summary>
	Public Sub MontaSet()
		Dim sSQL As String
		sSQL = ""
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oEDGrupoQuestao:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oEDGrupoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo ErrorHandler

		'----------------------------------------------------------
		'-- fecha o recordset, caso esteja aberto
		'----------------------------------------------------------
		If Not (mvarDset Is Nothing) Then
			' Closing before reopening keeps only one recordset alive for LeProximo.
			mvarDset.Close()
			mvarDset = Nothing
		End If

        sSQL = "SELECT * FROM " & mvarBDEsquema & "AVD_QUESTAOAVAL_GRUPO"

		If mvarTotalSet = False Then
            sSQL = sSQL & " WHERE egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
        Else
			sSQL = sSQL & " ORDER BY egrCodGrupo ASC"
        End If
        mvarDset = mvarCn.Execute(sSQL, , 0)

        ' No match gives Retorno 1 and leaves the properties unchanged.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If

		Exit Sub

ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Looks up CodGrupo and stores whether it exists for Salva; with TipoBanco unset it returns
    ''' False and the check is not marked done, so Salva still refuses to run.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim sSQL As String
        Dim rs As ADODB.Recordset

        sSQL = ""

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oEDGrupoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ErrorHandler

		'----------------------------------------------------------
		'-- monta o SQL de consulta ao banco de dados
		'----------------------------------------------------------
        sSQL = "SELECT * FROM " & mvarBDEsquema & "AVD_QUESTAOAVAL_GRUPO"

        sSQL = sSQL & " WHERE "


		'----------------------------------------------------------
		'-- define a chave da tabela para pesquisa
		'----------------------------------------------------------
        sSQL = sSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"

        rs = mvarCn.Execute(sSQL, , 0)

        If rs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

Fim:
        If Not (rs Is Nothing) Then
            rs.Close()
        End If
        rs = Nothing
        Exit Function

ErrorHandler: 
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed lookup clears the flag, blocking Salva until a lookup succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Fim

    End Function

    ''' <summary>
    ''' pModo 1 inserts and any other value updates. The choice must agree with the last BuscaChave or insert:
    ''' an insert on an existing code gives 15 and an update on a missing code gives 45, with
    ''' nothing written. Rerun BuscaChave after changing CodGrupo, since its stored answer is
    ''' reused.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim sSQL As String
        sSQL = ""

        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("oEDGrupoQuestao:Método BuscaChave não executado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        Dim lExecModo As Short
        If mvarChaveExiste = False Then
            If pModo = 1 Then
                lExecModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                lExecModo = 0
            End If
        End If

        ' The insert writes both columns, with the denomination going through CR_fCheckTexto and
        ' the code through quote doubling.
        If lExecModo = 1 Then
            sSQL = "INSERT INTO " & mvarBDEsquema & "AVD_QUESTAOAVAL_GRUPO("
            sSQL = sSQL & "egrCodGrupo,"
            sSQL = sSQL & "egrDenominacao)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & Replace(megrCodGrupo, "'", "''") & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(megrDenominacao) & "')"
        Else
            ' Only the denomination changes on update, since the code is the WHERE key.
            sSQL = "UPDATE " & mvarBDEsquema & "AVD_QUESTAOAVAL_GRUPO" & " SET "
            sSQL = sSQL & "egrDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(megrDenominacao) & "'"

            sSQL = sSQL & " WHERE "

            sSQL = sSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
        End If
		'----------------------------------------------------------
		'-- executa a instrução SQL
		'----------------------------------------------------------
		mvarCn.Execute(sSQL, , -1)
		' For example, BuscaChave on a new code followed by Salva(1) inserts it; a second Salva(1)
		' now gets 15, and Salva(2) updates the new row without another lookup.
		If lExecModo = 1 Then mvarChaveExiste = True
		
		mvarRetorno = 0
		
Fim:
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Fim
	End Sub
	
	''' <summary>
	''' Copies the current row into the two fields, turning NULL into empty strings, and sets
	''' Retorno 0; any read error gives 2.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo ErrorHandler
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDBNull(mvarDset.Fields("egrCodGrupo").Value) Then
			megrCodGrupo = ""
		Else
			megrCodGrupo = mvarDset.Fields("egrCodGrupo").Value
		End If
		
		If IsDBNull(mvarDset.Fields("egrDenominacao").Value) Then
			megrDenominacao = ""
		Else
			megrDenominacao = mvarDset.Fields("egrDenominacao").Value
		End If
		
		mvarRetorno = 0
		
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the group keyed by CodGrupo without checking for it first; Retorno is 0 whenever the
	''' statement executes. Rows in AVD_AVALCLIMA_QUESTAO that name this group are not touched by
	''' this statement.
	''' </summary>
	Public Sub Exclui()
		Dim sSQL As String

		sSQL = ""

		On Error GoTo ErrorHandler

		'----------------------------------------------------------
		'-- monta o SQL de exclusao
		'----------------------------------------------------------
        sSQL = "DELETE FROM " & mvarBDEsquema & "AVD_QUESTAOAVAL_GRUPO"

		'----------------------------------------------------------
		'-- define a chave da tabela para pesquisa
		'----------------------------------------------------------
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
		
		mvarCn.Execute(sSQL, , -1)
		mvarRetorno = 0
		
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Steps the MontaSet recordset forward; errors are ignored by On Error Resume Next, end of
	''' data gives Retorno 1, and otherwise sMoveDados sets the status.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		mvarDset.MoveNext()
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		Else
            sMoveDados()
		End If
		
		
	End Sub
	
	
    Private Sub Class_Initialize_VB6()
		
	End Sub
	
    ''' <summary>
    ''' Closes the shared recordset on Dispose, ignoring any error from Close.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
		
	Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
	
	#Region "IDisposable Support"
		' Do not change or add overridable/virtual key words as this is not intended to be overridden.
        Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
            ' Dispose(Boolean) ignores its argument and always releases the recordset.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ' IDisposable
        Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
            Class_Terminate_VB6()
        End Sub
	#End Region
End Class
