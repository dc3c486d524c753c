' Reads and writes rows of AVD_AVALCLIMA_QUESTAO over an ADODB connection, exposing one row at a
' time through properties together with the denomination of its group from AVD_QUESTAOAVAL_GRUPO.
' A caller sets BD and TipoBanco first. MontaSet then opens either one question or the whole list
' into a shared recordset, sMoveDados copies the current row into the fields, and LeProximo steps
' forward. BuscaChave records whether CodQuestao exists, and Salva refuses to run until it has,
' then inserts or updates from the properties. Results come back through Retorno: 0 success, 1 no
' row, 2 error, and 15 or 45 when the save mode contradicts the stored key check.
Option Strict Off
Option Explicit On
Friend Class o77AvalClimaQuestoes
	Implements System.IDisposable

	''' <summary>
	''' Both flags are written only by BuscaChave and read by Salva; mvarChaveExiste holds whether
	''' CodQuestao was found, and mvarBuscaChave holds whether a check has completed.
	''' </summary>
	Private mvarChaveExiste As Boolean = False 'local copy
	Private mvarBuscaChave As Boolean = False 'local copy
	Private mvarCn As ADODB.Connection = Nothing 'local copy
	''' <summary>
	''' Recordset shared by MontaSet, LeProximo and sMoveDados; MontaSet closes any earlier one
	''' before reopening, and Class_Terminate_VB6 closes it on Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing 'local copy
	''' <summary>
	''' Status of the last operation, read through Retorno; each method sets it only on the paths it
	''' takes, and ProximoRegistro and BuscaChave never set it, so a value can remain from an
	''' earlier call.
	''' </summary>
	Private mvarRetorno As Short ' local copy
	''' <summary>
	''' True makes MontaSet list every question and False makes it load only CodQuestao; setting BD
	''' forces True, so TotalSet = False must be assigned after BD.
	''' </summary>
	Private mvarTotalSet As Boolean 'local copy
	''' <summary>
	''' Used by MontaSet only in list mode: 0 orders by group then code, and any other value orders
	''' by group then text.
	''' </summary>
	Private mvarOrdemSet As Short 'local copy Se imprimir o conteúdo em ordem alfabética
	''' <summary>
	''' -1 means not set, and MontaSet, ProximoRegistro and BuscaChave stop at once while it is -1;
	''' no other value is examined here.
	''' </summary>
	Private mvarTipoBanco As Short = -1 'local copy
	Private meqsCodQuestao As Short
	Public Property CodQuestao() As Short
		Get
			CodQuestao = meqsCodQuestao
		End Get
		Set(ByVal Value As Short)
			meqsCodQuestao = Value
		End Set
	End Property
	Private meqsTipoQuestao As Short
	Public Property TipoQuestao() As Short
		Get
			TipoQuestao = meqsTipoQuestao
		End Get
		Set(ByVal Value As Short)
			meqsTipoQuestao = Value
		End Set
	End Property
	Private meqsTexto As String = ""
	Public Property texto() As String
		Get
			texto = meqsTexto
		End Get
		Set(ByVal Value As String)
			meqsTexto = Value
		End Set
	End Property
    Private meqsTexto1 As String = ""
    Public Property texto1() As String
        Get
            texto1 = meqsTexto1
        End Get
        Set(ByVal Value As String)
            meqsTexto1 = Value
        End Set
    End Property
	Private meqsCodGrupo As String = ""
	Public Property CodGrupo() As String
		Get
			CodGrupo = meqsCodGrupo
		End Get
		Set(ByVal Value As String)
			meqsCodGrupo = Value
		End Set
	End Property
	Private megrDenominacao As String = ""
	''' <summary>
	''' Filled only by sMoveDados from the joined group column, and Salva never writes it.
	''' </summary>
	Public ReadOnly Property DenomGrupo() As String
		Get
			DenomGrupo = megrDenominacao
		End Get
    End Property

    '----------------------------------------------------------------------------------
    'Propriedades de acesso ao controle
    Public Property BD() As ADODB.Connection
        Get
            Return mvarCn
        End Get
		Set(ByVal Value As ADODB.Connection)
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
	''' Loads the query result into mvarDset and copies its first row into the properties; with no
	''' connection or no TipoBanco it shows a message and sets Retorno 2 without querying.
	''' </summary>
	Public Sub MontaSet()
		Dim sSQL As String
		sSQL = ""
		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oEDQuestoes:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo ErrorHandler

		'----------------------------------------------------------
		'-- fecha o recordset, caso esteja aberto
		'----------------------------------------------------------
		If Not (mvarDset Is Nothing) Then
			mvarDset.Close()
			mvarDset = Nothing
		End If

		' The join on eqsCodGrupo = egrCodGrupo drops any question whose group code has no row in
		' AVD_QUESTAOAVAL_GRUPO, so such a question is not returned even when asked for by code.
		sSQL = "SELECT AVD_AVALCLIMA_QUESTAO.*, egrDenominacao "
		sSQL = sSQL & " FROM AVD_AVALCLIMA_QUESTAO,AVD_QUESTAOAVAL_GRUPO"
        sSQL = sSQL & " WHERE eqsCodGrupo=egrCodGrupo"

		If mvarTotalSet = False Then
			' Single-question mode needs no ORDER BY, and CodQuestao is concatenated as a bare
			' number.
			sSQL = sSQL & " AND eqsCodQuestao = " & meqsCodQuestao
		Else
			If mvarOrdemSet = 0 Then
				sSQL = sSQL & " ORDER BY eqsCodGrupo,eqsCodQuestao ASC"
			Else
				sSQL = sSQL & " ORDER BY eqsCodGrupo,eqsTexto ASC"
			End If
        End If
		mvarDset = mvarCn.Execute(sSQL, , 0)
		
		' An empty result sets Retorno 1 and leaves the properties holding their previous values.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
ErrorHandler: 
		' Errors are reported through CR_TrataErros and leave Retorno 2; a recordset opened before
		' the failure stays in mvarDset.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Returns one more than the highest eqsCodQuestao, or 1 when the table is empty and MAX yields
	''' NULL; for example, a maximum of 7 gives 8. It returns 0 when TipoBanco is unset and -1 after
	''' an error.
	''' </summary>
	Public Function ProximoRegistro() As Short
		Dim sSQL As String
		Dim rs As ADODB.Recordset
		
		sSQL = ""
		
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo ErrorHandler
		
		'----------------------------------------------------------
		'-- monta o SQL de consulta ao banco de dados
		'----------------------------------------------------------
		sSQL = "SELECT Max(eqsCodQuestao) as M " 
		sSQL = sSQL & " FROM AVD_AVALCLIMA_QUESTAO"
		
		rs = mvarCn.Execute(sSQL, , 0)
		
		If rs.EOF Then
			ProximoRegistro = 1
		Else
			If IsDBNull(rs.Fields("M").Value) Then
				ProximoRegistro = 1
			Else
				' A maximum of 32767 gives 32768, which does not fit a Short; the conversion error
				' goes to ErrorHandler and the function returns -1.
				ProximoRegistro = rs.Fields("M").Value + 1
			End If
		End If
		
Fim:
		' Reached both normally and through Resume Fim, so the recordset is closed on either path.
		If Not (rs Is Nothing) Then
			rs.Close()
		End If
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
		ProximoRegistro = - 1
		Resume Fim
		
	End Function
	''' <summary>
	''' Checks whether CodQuestao exists and stores the answer for Salva; if TipoBanco is unset it
	''' returns False without marking the check done.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim sSQL As String
		Dim rs As ADODB.Recordset
		
		sSQL = ""
		
		If mvarTipoBanco = -1 Then
			VBLibrary.VB6Methods.MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		
		On Error GoTo ErrorHandler
		
		'----------------------------------------------------------
		'-- monta o SQL de consulta ao banco de dados
		'----------------------------------------------------------
        sSQL = "SELECT * FROM AVD_AVALCLIMA_QUESTAO"

		sSQL = sSQL & " WHERE "
		
		
		'----------------------------------------------------------
		'-- define a chave da tabela para pesquisa
		'----------------------------------------------------------
        sSQL = sSQL & " eqsCodQuestao = " & meqsCodQuestao
		
		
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
		' Clearing the flag makes Salva refuse to run until a check succeeds.
		mvarBuscaChave = False
		BuscaChave = False
		Resume Fim
		
	End Function
	
	''' <summary>
	''' pModo 1 means insert and any other value means update, checked against the stored BuscaChave
	''' answer. A missing key with insert writes a new row, and an existing key with update rewrites
	''' it. An existing key with insert sets Retorno 15 and a missing key with update sets 45, and
	''' in both cases the table is not touched.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim sSQL As String
		sSQL = ""
		
		If Not mvarBuscaChave Then
			VBLibrary.VB6Methods.MsgBox6("oEDQuestoes:Método BuscaChave não executado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: Salva")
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
		
		If lExecModo = 1 Then
            sSQL = "INSERT INTO AVD_AVALCLIMA_QUESTAO("
            sSQL = sSQL & "eqsCodQuestao,"
            sSQL = sSQL & "eqsTipoQuestao,"
			sSQL = sSQL & "eqsTexto,"
            sSQL = sSQL & "eqsCodGrupo,eqsTexto1)"
			sSQL = sSQL & " VALUES ("
            sSQL = sSQL & meqsCodQuestao & ","
            sSQL = sSQL & meqsTipoQuestao & ","
			' Texts pass through CR_fCheckTexto and CodGrupo has each quote doubled, so a group
			' code of A'B is written as 'A''B'; numeric properties are concatenated unquoted.
			sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto) & "',"
            sSQL = sSQL & "'" & Replace(meqsCodGrupo, "'", "''") & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto1) & "')"
        Else
            ' eqsCodQuestao is the key in the WHERE clause and is not changed; every other column
            ' is overwritten from the properties, empty strings included.
            sSQL = "UPDATE AVD_AVALCLIMA_QUESTAO" & " SET "
            sSQL = sSQL & "eqsTipoQuestao=" & meqsTipoQuestao & ","
			sSQL = sSQL & "eqsTexto ='" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto) & "',"
            sSQL = sSQL & "eqsCodGrupo='" & Replace(meqsCodGrupo, "'", "''") & "',"
            sSQL = sSQL & "eqsTexto1 ='" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto1) & "'"

			sSQL = sSQL & " WHERE "

            sSQL = sSQL & " eqsCodQuestao = " & meqsCodQuestao
		End If
		'----------------------------------------------------------
		'-- executa a instrução SQL
		'----------------------------------------------------------
		mvarCn.Execute(sSQL, , -1)
		
		mvarRetorno = 0
		
Fim:
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Fim
	End Sub
	
	''' <summary>
	''' Copies the current mvarDset row into the fields, with NULL numbers becoming 0 and NULL texts
	''' becoming empty; it reads egrDenominacao, so it works only on the joined recordset that
	''' MontaSet opens.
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

		If IsDBNull(mvarDset.Fields("eqsCodQuestao").Value) Then
			meqsCodQuestao = 0
		Else
			meqsCodQuestao = mvarDset.Fields("eqsCodQuestao").Value
		End If

		If IsDBNull(mvarDset.Fields("eqsTipoQuestao").Value) Then
            meqsTipoQuestao = 0
        Else
			meqsTipoQuestao = mvarDset.Fields("eqsTipoQuestao").Value
		End If

		If IsDBNull(mvarDset.Fields("eqsTexto").Value) Then
            meqsTexto = ""
        Else
            meqsTexto = mvarDset.Fields("eqsTexto").Value
        End If

        If IsDBNull(mvarDset.Fields("eqsTexto1").Value) Then
            meqsTexto1 = ""
        Else
            meqsTexto1 = mvarDset.Fields("eqsTexto1").Value
        End If
        meqsCodGrupo = "" & mvarDset.Fields("eqsCodGrupo").Value
        megrDenominacao = "" & mvarDset.Fields("egrDenominacao").Value

		mvarRetorno = 0
		
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the row keyed by CodQuestao; Retorno is 0 whenever the statement runs, even if no
	''' row matched.
	''' </summary>
	Public Sub Exclui()
		Dim sSQL As String
		
		sSQL = ""
		
		On Error GoTo ErrorHandler
		
		'----------------------------------------------------------
		'-- monta o SQL de exclusao
		'----------------------------------------------------------
        sSQL = "DELETE FROM AVD_AVALCLIMA_QUESTAO"

		'----------------------------------------------------------
		'-- define a chave da tabela para pesquisa
		'----------------------------------------------------------
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " eqsCodQuestao = " & meqsCodQuestao
		
		
		mvarCn.Execute(sSQL, , -1)
		mvarRetorno = 0
		
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances the MontaSet recordset and copies the new row. Because of On Error Resume Next, a
	''' failing MoveNext is skipped rather than reported, and reaching the end gives Retorno 1.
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
			Call sMoveDados()
		End If
		
		
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' Closes the open recordset, ignoring any error from Close; Dispose calls it.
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
            ' Cleanup runs through Dispose(Boolean), which ignores its disposing argument.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ' IDisposable
        Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
            Class_Terminate_VB6()
        End Sub
	#End Region
End Class
