' Reads and writes rows of the PARAMETRO_INSTALACAO table, each made of a sequence number, a
' parameter name and a content text. Salva inserts the values held in NroParam, NomeParam and
' Conteudo as a new row. Abre queries every row ordered by sequence number and copies the first
' into those same fields, and LeProximo moves the kept recordset forward one row at a time, so
' Abre must run before LeProximo. Each of the three reports its outcome only through Retorno,
' never by raising. Their SQL runs on CR77LibLogin.HSIS.BDConexao rather than on the connection
' held by BDConexao.
Option Strict Off
Option Explicit On
Friend Class o76ParametroInicializacao
	Implements IDisposable
	
	'=========================================================================
	' Descricao : Classe que manipula os parametros de instalacao de desktop
	'=========================================================================
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Recordset opened by Abre and stepped through by LeProximo; it stays open between calls until
	''' Abre runs again or the object is disposed.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	Private mvarBDClasse As Short
	
	'propried.PRIVADAS p/ guardar valores das propr.publicas
	Private mvarParNroSeq As Short
	Private mvarNomeParam As String
	Private mvarParConteudo As String
	''' <summary>
	''' Outcome of the last Salva, Abre or LeProximo: 0 success, 1 no row (empty table or end
	''' reached), 2 error in Salva or Abre, -1 error in LeProximo.
	''' </summary>
	Private mvarRetorno As Short
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mvarCn
		End Get
		Set(Value As ADODB.Connection)
			mvarCn = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(Value As Short)
			mvarBDClasse = Value
		End Set
	End Property
	
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public Property NomeParam() As String
		Get
			NomeParam = mvarNomeParam
		End Get
		Set(Value As String)
			mvarNomeParam = Value
		End Set
	End Property
	
	Public Property NroParam() As Short
		Get
			NroParam = mvarParNroSeq
		End Get
		Set(Value As Short)
			mvarParNroSeq = Value
		End Set
	End Property
	
	Public Property Conteudo() As String
		Get
			Conteudo = mvarParConteudo
		End Get
		Set(Value As String)
			mvarParConteudo = Value
		End Set
	End Property
	
	Public Sub Salva()
		'Atencao!!! Metodo de tratamento de erro diferenciado!!!
		On Error GoTo TrataErro
		
		Dim SQLstr As String
		
		SQLstr = "INSERT INTO PARAMETRO_INSTALACAO"
		SQLstr = SQLstr & "(parInsNroSequencial,parInsNomeParametro,parInsConteudoParam)"
		SQLstr = SQLstr & "VALUES("
		' The sequence number goes in as a bare number, while both texts are quoted with every
		' single quote doubled, so a name like d'agua is sent as 'd''agua'.
		SQLstr = SQLstr & mvarParNroSeq & ","
		SQLstr = SQLstr & "'" & Replace(mvarNomeParam, "'", "''") & "',"
		SQLstr = SQLstr & "'" & Replace(mvarParConteudo, "'", "''") & "')"
		
		CR77LibLogin.HSIS.BDConexao.Execute(SQLstr)
		
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		'Tratamento de erro
		Dim oErro As Short
		' The error is shown through CR77Lib.oErr.CR_ExibeErros before Retorno is set, so Salva
		' both displays the failure and reports 2.
		oErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)

		mvarRetorno = 2
	End Sub
	
	Public Sub Abre()
		'Atencao!!! Metodo de tratamento de erro diferenciado!!!
		On Error GoTo TrataErro
		Dim SQLstr As String
		SQLstr = "SELECT * FROM PARAMETRO_INSTALACAO "
		SQLstr = SQLstr & " ORDER BY parInsNroSequencial"
		
		' Closing a recordset left by an earlier Abre lets Abre be called again to restart reading
		' from the first row.
		If Not mvarDset Is Nothing AndAlso mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
		mvarDset = CR77LibLogin.HSIS.BDConexao.Execute(SQLstr, , 0)
		' On an empty table the fields keep whatever values they held before, so callers must
		' check Retorno before reading them.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		'Guarda valores da Classe
		mvarParNroSeq = mvarDset.Fields("parInsNroSequencial").Value
		mvarNomeParam = "" & mvarDset.Fields("parInsNomeParametro").Value
		' With the "" & prefix, a NULL here is read as an empty string, as LeProximo
		' accepts a NULL.
		mvarParConteudo = Trim("" & mvarDset.Fields("parInsConteudoParam").Value)
		mvarRetorno = 0
		
		Exit Sub
		
TrataErro: 
		'Tratamento de erro
		mvarRetorno = 2
	End Sub
	
	Public Sub LeProximo()
		'Atencao!!! Metodo de tratamento de erro diferenciado!!!
		On Error GoTo TrataErro
		
		' Without a prior Abre the recordset is Nothing, and the error path turns that into
		' Retorno -1 rather than 2.
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			'Guarda valores da Classe
			mvarParNroSeq = mvarDset.Fields("parInsNroSequencial").Value
			mvarNomeParam = "" & mvarDset.Fields("parInsNomeParametro").Value
			mvarParConteudo = Trim("" & mvarDset.Fields("parInsConteudoParam").Value)
			mvarRetorno = 0
		End If
		
		Exit Sub
		
TrataErro: 
		'Tratamento de erro
		mvarRetorno = - 1
	End Sub
	
	Private Sub LeTodos_Renamed()
	End Sub
	
	'INICIO ROTINAS AUTOMÁTICAS VB6
	Private Sub Class_Initialize_VB6()
		
		On Error Resume Next 
		mvarDset = Nothing
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next 
		' Runs from Dispose; errors are ignored so disposal still completes after the recordset
		' has been closed by other means.
		If Not mvarDset Is Nothing AndAlso mvarDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mvarDset.Close()
		mvarDset = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		mvarNomeParam = ""
		mvarParConteudo = ""
		Class_Initialize_VB6()
	End Sub
	
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		' Dispose(disposing) does not look at its flag, so passing False still closes any open
		' recordset.
		Dispose(False)
		System.GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Overloads Sub Dispose(disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	'FIM ROTINAS AUTOMÁTICAS VB6
End Class
