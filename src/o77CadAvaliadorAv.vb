' Gives access to evaluator rows in ADC_AVALIADOR: listing them into a collection, inserting,
' updating, deleting, looking up a name and proposing the next code, plus a supervisor check
' against PESSOA_FUNC. Each statement is built with numbers prefixed by % and texts wrapped in $[
' ], handed to CR77Lib.oSQL.CR_Traduz, and executed from CR_SQLGerado; a failed translation raises
' error 1019. Most methods first require BDConexao to be set and BDClasse assigned, raising 1002
' or 1020 otherwise. Carrega fills the collection read through Avaliadores, Item and Contador,
' while Inclui and Edita call BuscaChave first to reject a duplicate or missing code.
Option Strict Off
Option Explicit On
Friend Class o77CadAvaliadorAv
	Implements IDisposable
	
	'------------------------------------------------------------------------------------
	'   objetivo : dar acesso aos dados dos avaliadores
	'       data : Agosto / 03
	'------------------------------------------------------------------------------------
	
	'--- constantes para geracao de erros
	
	Private Const ctObj As String = "o77CadAvaliadorAv:"
	Private Const ctErr As String = "HUMANUS" 'nome da dll que esta o help
	
	''' <summary>
	''' Holds the number raised for a key conflict: 15 by Inclui on a duplicate code, 45 by Edita on
	''' a missing one.
	''' </summary>
	Private mCodErro As Integer
	Private mDescErro As String
	
	Private mTipoErro As Short
	
	Private mCnx As ADODB.Connection
	
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Created by Carrega; until then Item and Contador read a Nothing collection and fail.
	''' </summary>
	Private mAvaliadores As Collection
	''' <summary>
	''' Any value above zero makes Carrega sort by name; zero or below sorts by code. It has no
	''' effect when Carrega filters by a single code.
	''' </summary>
	Private mOrdemSet As Short
	
	''' <summary>
	''' New sets -1, meaning no database type given yet; every guarded method raises 1020 until
	''' BDClasse stores another value.
	''' </summary>
	Private mTipoBanco As Short
	
	''' <summary>
	''' Returns True when a PESSOA_FUNC row names pCodAvaliador as the supervisor of pCodAvaliado.
	''' Only the presence of a row is tested, and this method runs on mCnx without the 1002 and 1020
	''' checks the others make.
	''' </summary>
	Public Function fAvaliadorSupervisor(pCodAvaliador As Integer, pCodAvaliado As Integer) As Boolean
		
		Dim Estr As String
		Dim DSsuperv As ADODB.Recordset
		
		'verifica se o avaliador eh o supervisor do avaliado
		
		Estr = "SELECT pfuCodPessoaSuperv"
		Estr = Estr & " FROM "
		Estr = Estr & " PESSOA_FUNC"
		Estr = Estr & " WHERE "
		Estr = Estr & " pfuCodPessoa = %" & pCodAvaliado
		Estr = Estr & " AND pfuCodPessoaSuperv = %" & pCodAvaliador
		
		With CR77Lib.oSQL
			' On True the final SQL is in CR_SQLGerado; on False the raised error carries
			' CR_MsgErro and the generated text on two lines.
			If .CR_Traduz(Estr, False) Then
				DSsuperv = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "fAvaliadorSupervisor", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		

		'retorna flag indicando resultado da pesquisa
		fAvaliadorSupervisor = False
		If Not DSsuperv.EOF Then
			fAvaliadorSupervisor = True
		End If
		DSsuperv.Close()
		DSsuperv = Nothing
		
		
	End Function
	
	Public Sub Carrega(pCodAvaliador As Integer)
		
		'------------------------------------------------------------------------------------
		'   objetivo : carrega recordset com todos os avaliadores ( ordem CodAvaliador )
		'              ou com um avaliador especifico (pCodAvaliador)
		'------------------------------------------------------------------------------------
		
		Dim SQLstr As String
		Dim oitem As o77AvaliadorAv
		
		SQLstr = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Carrega", ,ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Carrega", ,ctErr)
		End If
		
		' Both the recordset and the collection are replaced on each call, so the list holds only
		' the latest result.
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		If Not mAvaliadores Is Nothing Then
			mAvaliadores = Nothing
		End If
		mAvaliadores = New Collection
		
		Err.Clear()
		'o codigo de avaliador nao eh autoIncrement - tem que entrar manualmente
		'      *** tanto faz o tipo de banco
		SQLstr = "SELECT * FROM ADC_AVALIADOR"
		' A code above zero restricts the query to that one row and skips ordering: Carrega(7)
		' loads at most the evaluator with code 7, while Carrega(0) loads all of them.
		If pCodAvaliador > 0 Then
			SQLstr = SQLstr & " WHERE CodAvaliador = %" & pCodAvaliador
		ElseIf mOrdemSet > 0 Then 
			SQLstr = SQLstr & " ORDER BY NomeAvaliador "
		Else 
			SQLstr = SQLstr & " ORDER BY CodAvaliador "
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQLstr, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		
		Do While Not mDset.EOF
			
			oitem = New o77AvaliadorAv 
			
			' Prefixing "0" turns a NULL code into 0 and leaves a real code intact, since 12
			' becomes "012" and then 12; the name gets the same guard through "". The remaining
			' columns are converted as read, without this guard.
			oitem.CodAvaliador = CInt(0 & mDset.Fields("CodAvaliador").Value)
			oitem.NomeAvaliador = "" & mDset.Fields("NomeAvaliador").Value
			oitem.CodPessoa = CInt(mDset.Fields("CodPessoa").Value)
			oitem.Usuario = mDset.Fields("Usuario").Value
			oitem.Pwd = mDset.Fields("Pwd").Value
			oitem.Email = mDset.Fields("Email").Value
			oitem.Desativado = CShort(mDset.Fields("Desativado").Value)
			oitem.TrocaSenhaProxAc = CShort(mDset.Fields("TrocaSenhaProxAc").Value)
			
			mAvaliadores.Add(oitem)
			
			mDset.MoveNext()
			
			VBLibrary.VB6Methods.DoEvents6()
			
		Loop 
		
		' Every row has been copied into o77AvaliadorAv objects, so the recordset is released
		' right after the loop.
		mDset.Close()
		mDset = Nothing
		
	End Sub
	
	Public Sub Inclui(pObjeto As o77AvaliadorAv)
		Dim SQLstr As String
		
		SQLstr = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Inclui", ,ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Inclui", ,ctErr)
		End If
		
		' Codes are chosen by the caller, for instance from Proximo, so an existing code raises 15
		' before any INSERT is built.
		If BuscaChave(pObjeto.CodAvaliador) Then
			mCodErro = 15
			Err.Raise(mCodErro, ctObj & "Inclui", ,ctErr)
		End If
		
		
		'o codigo de avaliador e definido pela aplicacao - montado string manualmente
		SQLstr = "INSERT INTO ADC_AVALIADOR("
		SQLstr = SQLstr & "CodAvaliador"
		SQLstr = SQLstr & ",NomeAvaliador"
		SQLstr = SQLstr & ",CodPessoa"
		SQLstr = SQLstr & ",Usuario"
		SQLstr = SQLstr & ",Pwd"
		SQLstr = SQLstr & ",PwdTemp"
		SQLstr = SQLstr & ",Email"
		SQLstr = SQLstr & ",TrocaSenhaProxAc"
		SQLstr = SQLstr & ",Desativado"
		SQLstr = SQLstr & ") VALUES ("
		
		With pObjeto
			' Values must follow the nine-column list above in the same order; numeric fields use
			' % and text fields $[ ].
			SQLstr = SQLstr & "%" & .CodAvaliador
			SQLstr = SQLstr & ",$[" & .NomeAvaliador
			SQLstr = SQLstr & "],%" & .CodPessoa
			SQLstr = SQLstr & ",$[" & .Usuario
			SQLstr = SQLstr & "],$[" & .Pwd
			SQLstr = SQLstr & "],$[" & .PwdTemp
			SQLstr = SQLstr & "],$[" & .Email
			SQLstr = SQLstr & "],%" & .TrocaSenhaProxAc
			SQLstr = SQLstr & ",%" & .Desativado
		End With
		
		SQLstr = SQLstr & ")"
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQLstr, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	Public Sub Edita(pObjeto As o77AvaliadorAv)
		Dim SQLstr As String
		
		SQLstr = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Edita", ,ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Edita", ,ctErr)
		End If
		
		' A code with no row raises 45 and nothing is updated.
		If Not BuscaChave(pObjeto.CodAvaliador) Then
			mCodErro = 45
			Err.Raise(mCodErro, ctObj & "Edita", ,ctErr)
		End If
		
		With pObjeto
			
			SQLstr = "UPDATE ADC_AVALIADOR SET "
			SQLstr = SQLstr & "NomeAvaliador =$[" & .NomeAvaliador & "],"
			SQLstr = SQLstr & "CodPessoa = %" & .CodPessoa & ","
			SQLstr = SQLstr & "Usuario = $[" & .Usuario & "],"
			' An empty Pwd leaves both Pwd and PwdTemp as stored, so an edit without a new
			' password keeps the current one. Every SET element ends with a comma except
			' Desativado, which must stay last.
			If .Pwd <> "" Then
				SQLstr = SQLstr & "Pwd = $[" & .Pwd & "],"
				SQLstr = SQLstr & "PwdTemp = $[" & .PwdTemp & "],"
			End If
			SQLstr = SQLstr & "Email = $[" & .Email & "],"
			SQLstr = SQLstr & "TrocaSenhaProxAc = %" & .TrocaSenhaProxAc & ","
			SQLstr = SQLstr & "Desativado = %" & .Desativado
			
			' CodAvaliador only selects the row and is itself never changed by an edit.
			SQLstr = SQLstr & " WHERE CodAvaliador = %" & .CodAvaliador
			
		End With
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQLstr, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Returns whether any ADC_AVALIADOR row already carries the given code; Inclui and Edita
	''' depend on it.
	''' </summary>
	Private Function BuscaChave(pCodAvaliador As Integer) As Boolean
		
		'------------------------------------------------------------------------------------
		'   objetivo : verificar se um codigo de avaliador ja esta cadastrado
		'------------------------------------------------------------------------------------
		
		Dim SQLstr As String
		Dim RsBusca As ADODB.Recordset
		
		SQLstr = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "BuscaChave", ,ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "BuscaChave", ,ctErr)
		End If
		
		SQLstr = "SELECT * FROM ADC_AVALIADOR"
		SQLstr = SQLstr & " WHERE CodAvaliador = %" & pCodAvaliador
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQLstr, False) Then
				RsBusca = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If RsBusca.EOF Then
			BuscaChave = False
		Else
			BuscaChave = True
		End If
		
		RsBusca.Close()
		RsBusca = Nothing
		
	End Function
	
	Public Sub Exclui(pObjeto As o77AvaliadorAv)
		Dim SQLstr As String
		
		SQLstr = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Exclui", ,ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Exclui", ,ctErr)
		End If
		
		' Existence is not checked here, so a missing code runs a DELETE that affects no rows and
		' raises nothing.
		With pObjeto
			SQLstr = "DELETE FROM ADC_AVALIADOR"
			SQLstr = SQLstr & " WHERE CodAvaliador = %" & .CodAvaliador
		End With
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQLstr, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	Public Function Proximo() As Short
		
		'------------------------------------------------------------------------------------
		'   objetivo : pesquisar ultimo codigo de avaliador e retornar proximo numero
		'------------------------------------------------------------------------------------
		
		Dim SQLstr As String
		Dim DSnro As ADODB.Recordset
		
		SQLstr = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Proximo", ,ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Proximo", ,ctErr)
		End If
		
		' The -1 survives only if the query returns no row at all.
		Proximo = -1
		
		SQLstr = "SELECT MAX(CodAvaliador) as M FROM ADC_AVALIADOR"
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQLstr, False) Then
				DSnro = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If Not DSnro.EOF Then
			' MAX over an empty table yields NULL, giving 1; otherwise the largest code plus one,
			' so a highest code of 41 gives 42.
			If IsDBNull(DSnro.Fields("m").Value) Then
				Proximo = 1
			Else
				Proximo = DSnro.Fields("m").Value + 1
			End If
		End If
		
		DSnro.Close()
		DSnro = Nothing
		
	End Function
	
	Public Function GetNomeAval(pCodAvaliador As Integer) As Object
		
		Dim SQLstr As String
		Dim DSaval As ADODB.Recordset
		
		SQLstr = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "GetNomeAval", ,ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "GetNomeAval", ,ctErr)
		End If
		
		SQLstr = "SELECT NomeAvaliador FROM ADC_AVALIADOR"
		SQLstr = SQLstr & " WHERE CodAvaliador = %" & pCodAvaliador
		
		With CR77Lib.oSQL
			If .CR_Traduz(SQLstr, False) Then
				DSaval = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "GetNomeAval", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		' An unknown code returns "", and a NULL name also becomes "" through the concatenation.
		GetNomeAval = ""
		If Not DSaval.EOF Then
			GetNomeAval = "" & DSaval.Fields("NomeAvaliador").Value
		End If
		
		DSaval.Close()
		DSaval = Nothing
		
	End Function
	
	
	'INICIO ROTINAS AUTOMÁTICAS VB6
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next 
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		mDescErro = ""
		
		mCnx = Nothing
		mDset = Nothing
		
		mTipoBanco = -1
		
		Class_Initialize_VB6()
	End Sub
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(Value As ADODB.Connection)
			' The new Connection is replaced at once by Value, so the property ends up holding the
			' caller's own connection object.
			mCnx = New ADODB.Connection
			mCnx = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	
	Public WriteOnly Property OrdemSet() As Short
		Set(Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	Public ReadOnly Property Avaliadores() As Collection
		Get
			Avaliadores = mAvaliadores
		End Get
	End Property
	
	''' <summary>
	''' The index goes straight to Collection.Item, which counts from 1: Item(1) is the first
	''' evaluator loaded by Carrega.
	''' </summary>
	Default Public ReadOnly Property Item(pIndice As Short) As o77AvaliadorAv
		Get
			Item = mAvaliadores.Item(pIndice)
		End Get
	End Property
	
	Public ReadOnly Property Contador() As Short
		Get
			Contador = mAvaliadores.Count()
		End Get
	End Property
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' Class_Terminate_VB6 only drops the references to the recordset and connection; the caller's
	''' connection is not closed.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	'FIM ROTINAS AUTOMÁTICAS VB6
End Class
