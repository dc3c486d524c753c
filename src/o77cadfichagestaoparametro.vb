Option Strict Off
Option Explicit On

''' <summary>
''' Holds an ADO connection, a database-type code and the list last loaded from
''' AVD_FICHA_GESTAO_PARAMETROS. Set BDConexao and BDClasse before calling Carrega, Inclui, Edita or
''' Exclui; otherwise they raise 1002 or 1020.
''' </summary>
Friend Class o77CadFichaGestaoParametro
	Implements System.IDisposable
	'=========================================================================
	' Nome da Classe.: O77CADFICHAGESTAOPARAMETRO
	' Projeto........: Mitadex ( Desempenho Superior / Módulo RH )
	' Nr. Projeto....: 00000000000000
	'
	' Função do Programa: Manipula Tabela de Poraramentros (Limite Metas)
	' (AVD_FICHA_GESTAO_PARAMETROS)
	'=========================================================================

	Const ctObj As String = "o77CadFichaGestaoParametro:"
	''' <summary>
	''' Passed as the fourth Err.Raise argument, the HelpFile, of every error raised here. The
	''' Source is ctObj followed by the method name, for example
	''' "o77CadFichaGestaoParametro:Carrega".
	''' </summary>
	Const ctErr As String = "MITADEX"

	Private mCodErro As Integer
	Private mDescErro As String
	Private mTipoErro As Short

	Private mCnx As ADODB.Connection

	' Membros para Carregar Listas
	Private mFichaGestaoParametros As Collection
	Private mOrdemSet As Short

	' Armazena o tipo do Banco de Dados Referenciado
	Private mTipoBanco As Short

	' funcões públicas relativas à coneccao com o banco de dados
	' coneccao com o banco de dados
	' adodb.connection get atributo

	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' The new Connection is replaced at once by Value, so the class works on the caller's
			' own connection object rather than a copy.
			mCnx = New ADODB.Connection
			mCnx = Value
		End Set
	End Property

	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property

	' Armazena a identificação do Banco de Dados referenciado
	' no caso
	' 1 - SQL7
	' 0 - Access
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property

	''' <summary>
	''' Nothing before the first Carrega and after any Carrega that finds no rows, so check Contador
	''' before using it.
	''' </summary>
	Public ReadOnly Property FichaGestaoParametros() As Collection
		Get
			FichaGestaoParametros = mFichaGestaoParametros
		End Get
	End Property


	' Retorna um objeto
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77FichaGestaoParametro
		Get
			' VB Collection indexes start at 1, so valid values of pIndice run from 1 to Contador.
			Item = mFichaGestaoParametros.Item(pIndice)
		End Get
	End Property

	Public ReadOnly Property Contador() As Short
		Get
			' Returns 0 for the Nothing list left by an empty Carrega or one not yet run.
			If mFichaGestaoParametros Is Nothing Then
				Contador = 0
			Else
				Contador = mFichaGestaoParametros.Count()
			End If
		End Get
	End Property

	Public Sub Carrega(ByVal pCodEmpresa As String, ByVal pEdicao As String)

		Dim xSQL As String
		Dim xRs As ADODB.Recordset
		Dim xObjTmp As o77FichaGestaoParametro

		xSQL = ""

		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Carrega", , ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Carrega", , ctErr)
		End If

		' The old list is dropped before querying, so a failed or empty load leaves Nothing rather
		' than the previous rows.
		mFichaGestaoParametros = Nothing

		xSQL = "SELECT * FROM AVD_FICHA_GESTAO_PARAMETROS"
		xSQL = xSQL & " WHERE "
		xSQL = xSQL & "CodEmpresa = $[" & pCodEmpresa & "]"

		' A blank pEdicao loads every edition of the company. For example, pCodEmpresa "01" with
		' pEdicao "" builds SELECT * FROM AVD_FICHA_GESTAO_PARAMETROS WHERE CodEmpresa = $[01]
		' ORDER BY CodEmpresa ASC, Edicao ASC.
		If Trim(pEdicao) <> "" Then
			xSQL = xSQL & " AND Edicao = $[" & pEdicao & "]"
		End If

		xSQL = xSQL & " ORDER BY CodEmpresa ASC, Edicao ASC"

		With CR77Lib.oSQL
			' The statement is written in the $[ ], @ and % notation that CR_Traduz turns into
			' CR_SQLGerado, and only that generated text is executed. If translation fails, error
			' 1019 carries CR_MsgErro and the generated text.
			If .CR_Traduz(xSQL, False) = True Then
				xRs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With

		If Not xRs.EOF Then
			' The collection is created only when at least one row came back, which is why the
			' list can stay Nothing.
			mFichaGestaoParametros = New Collection

			Do While Not xRs.EOF
				xObjTmp = New o77FichaGestaoParametro
				' Concatenating with "" turns a Null column into an empty string instead of
				' failing the assignment.
				xObjTmp.CodEmpresa = "" & xRs.Fields("CodEmpresa").Value
				xObjTmp.Edicao = "" & xRs.Fields("Edicao").Value

				xObjTmp.DataIniInclusao = "" & xRs.Fields("DataIniInclusao").Value

				xObjTmp.DataFimInclusao = "" & xRs.Fields("DataFimInclusao").Value
				xObjTmp.DataIniRevisao = "" & xRs.Fields("DataIniRevisao").Value
				xObjTmp.DataFimRevisao = "" & xRs.Fields("DataFimRevisao").Value
				' Prefixing 0 turns Null into "0" and a stored 12 into "012", and that string is
				' what LimiteMetas receives.
				xObjTmp.LimiteMetas = 0 & xRs.Fields("LimiteMetas").Value

				mFichaGestaoParametros.Add(xObjTmp)

				xRs.MoveNext()
				VBLibrary.VB6Methods.DoEvents6()
			Loop
		End If
		xRs.Close()
		xRs = Nothing
	End Sub


	Public Sub Inclui(ByVal pObjeto As o77FichaGestaoParametro)

		Dim xSQL As String
		Dim xObjTmp As o77FichaGestaoParametro

		xSQL = ""

		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Inclui", , ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Inclui", , ctErr)
		End If

		' define o objeto temporario
		xObjTmp = pObjeto

		' select para inclusao
		xSQL = "INSERT INTO AVD_FICHA_GESTAO_PARAMETROS"
		xSQL = xSQL & "("
		xSQL = xSQL & "CodEmpresa,"
		xSQL = xSQL & "Edicao,"
		xSQL = xSQL & "DataIniInclusao,"
		xSQL = xSQL & "DataFimInclusao,"
		xSQL = xSQL & "DataIniRevisao,"
		xSQL = xSQL & "DataFimRevisao,"
		xSQL = xSQL & "LimiteMetas"
		xSQL = xSQL & ")"
		xSQL = xSQL & " VALUES "
		xSQL = xSQL & "("
		' Key text values go inside $[ ], the four dates follow @ and LimiteMetas follows %. The
		' values must stay in the same order as the column list above.
		xSQL = xSQL & "$[" & xObjTmp.CodEmpresa & "]"
		xSQL = xSQL & ",$[" & xObjTmp.Edicao & "]"
		xSQL = xSQL & ",@" & xObjTmp.DataIniInclusao
		xSQL = xSQL & ",@" & xObjTmp.DataFimInclusao
		xSQL = xSQL & ",@" & xObjTmp.DataIniRevisao
		xSQL = xSQL & ",@" & xObjTmp.DataFimRevisao
		xSQL = xSQL & ",%" & xObjTmp.LimiteMetas
		xSQL = xSQL & ")"

		With CR77Lib.oSQL
			If .CR_Traduz(xSQL, False) = True Then
				'executa o select
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With

		xObjTmp = Nothing
	End Sub

	Public Sub Edita(ByVal pObjeto As o77FichaGestaoParametro)

		Dim xSQL As String
		Dim xObjTmp As o77FichaGestaoParametro

		xSQL = ""

		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Edita", , ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Edita", , ctErr)
		End If

		' define o objeto temporario
		xObjTmp = pObjeto

		' select para edicao
		xSQL = "UPDATE AVD_FICHA_GESTAO_PARAMETROS SET "
		' Only the four dates and LimiteMetas are rewritten. CodEmpresa and Edicao pick the row
		' and cannot be changed through this method.
		xSQL = xSQL & "DataIniInclusao = @" & xObjTmp.DataIniInclusao
		xSQL = xSQL & ",DataFimInclusao = @" & xObjTmp.DataFimInclusao
		xSQL = xSQL & ",DataIniRevisao = @" & xObjTmp.DataIniRevisao
		xSQL = xSQL & ",DataFimRevisao = @" & xObjTmp.DataFimRevisao
		xSQL = xSQL & ",LimiteMetas = %" & xObjTmp.LimiteMetas
		xSQL = xSQL & " WHERE "
		' If no row has this CodEmpresa and Edicao pair, the UPDATE changes nothing and this
		' method raises no error.
		xSQL = xSQL & "CodEmpresa = $[" & xObjTmp.CodEmpresa & "] AND Edicao = $[" & xObjTmp.Edicao & "]"

		With CR77Lib.oSQL
			If .CR_Traduz(xSQL, False) = True Then
				' executa o select
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With

		xObjTmp = Nothing
	End Sub

	Public Sub Exclui(ByVal pObjeto As o77FichaGestaoParametro)

		Dim xSQL As String
		Dim xObjTmp As o77FichaGestaoParametro

		xSQL = ""

		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Exclui", , ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Exclui", , ctErr)
		End If

		' define o objeto temporario
		xObjTmp = pObjeto

		' select para exclusao
		xSQL = "DELETE FROM AVD_FICHA_GESTAO_PARAMETROS WHERE CodEmpresa = $[" & xObjTmp.CodEmpresa & "] AND Edicao = $[" & xObjTmp.Edicao & "]"

		' Only CodEmpresa and Edicao are read from pObjeto, and every row with that pair is
		' deleted.
		With CR77Lib.oSQL
			If .CR_Traduz(xSQL, False) = True Then
				' executa o select
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With

		xObjTmp = Nothing
	End Sub

	' inicializa a classe
	Private Sub Class_Initialize_VB6()
	End Sub

	Private Sub Class_Terminate_VB6()
		' Errors are ignored so that Dispose never raises. Only the reference is dropped; the
		' caller's connection is not closed.
		On Error Resume Next

		' destroi o objeto de conecao
		mCnx = Nothing
	End Sub

	Public Sub New()
		MyBase.New()
		mDescErro = ""
		mCnx = Nothing
		' -1 means "not set": every data method raises 1020 until BDClasse assigns a value.
		mTipoBanco = -1
		Class_Initialize_VB6()
	End Sub

	' Dispose method
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub

	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		' The cleanup is the same whatever the value of disposing.
		Class_Terminate_VB6()
	End Sub
End Class
