Option Strict Off
Option Explicit On

''' <summary>
''' Holds an ADO connection, a database-type code and the list last loaded from
''' AVD_FICHA_GESTAO_PDI_COM, whose rows are keyed by CodPessoa and Edicao. BDConexao and BDClasse
''' must be set before any data method, or it raises 1002 or 1020.
''' </summary>
Friend Class o77CadFichaGestaoPDICom
	Implements System.IDisposable
	'=========================================================================
	' Nome da Classe.: O77CADFICHAGESTAOPDICOM
	' Projeto........: Mitadex ( Desempenho Superior / Módulo RH )
	' Nr. Projeto....: 00000000000000
	'
	' Função do Programa: Manipula Tabela de Plano de Desenvolvimento Individual (PDI)
	' (AVD_FICHA_GESTAO_PDI_COM)
	'=========================================================================

	Const ctObj As String = "o77CadFichaGestaoPDICom:"
	''' <summary>
	''' Used as the HelpFile argument of every Err.Raise, with ctObj plus the method name as the
	''' Source.
	''' </summary>
	Const ctErr As String = "MITADEX"

	Private mCodErro As Integer
	Private mDescErro As String
	Private mTipoErro As Short

	Private mCnx As ADODB.Connection
	Private mCodEmpresa As String

	' Membros para Carregar Listas
	Private mFichaGestaoPDIComs As Collection
	Private mOrdemSet As Short

	' Armazena o tipo do Banco de Dados Referenciado
	Private mTipoBanco As Short

	' Armazena a identificação do Banco de Dados referenciado
	' no caso
	' 1 - SQL7
	' 0 - Access
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property

	' funcões públicas relativas à coneccao com o banco de dados
	' coneccao com o banco de dados
	' adodb.connection get atributo
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Value replaces the new Connection straight away, so queries run on the caller's
			' connection object itself.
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
			' Reports 0 when the last Carrega found no rows or has not run, because the list is
			' then Nothing.
			If mFichaGestaoPDIComs Is Nothing Then
				Contador = 0
			Else
				Contador = mFichaGestaoPDIComs.Count()
			End If
		End Get
	End Property

	''' <summary>
	''' Nothing until a Carrega returns at least one row, so read Contador first.
	''' </summary>
	Public ReadOnly Property FichaGestaoPDIComs() As Collection
		Get
			FichaGestaoPDIComs = mFichaGestaoPDIComs
		End Get
	End Property

	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property

	Public Sub Carrega(ByVal pCodPessoa As Integer, ByVal pEdicao As String)

		Dim xSQL As String
		Dim xRs As ADODB.Recordset
		Dim xObjTmp As o77FichaGestaoPDICom

		xSQL = ""

		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Carrega", , ctErr)
		End If
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Carrega", , ctErr)
		End If

		' Clearing first means a failed translation or an empty result never leaves rows from an
		' earlier load in place.
		mFichaGestaoPDIComs = Nothing


		xSQL = "SELECT AVD_FICHA_GESTAO_PDI_COM.*"
		xSQL = xSQL & " FROM "
		xSQL = xSQL & "AVD_FICHA_GESTAO_PDI_COM"
		xSQL = xSQL & " WHERE "
		' Both filters are always added, so unlike the parameters loader a blank pEdicao is not
		' read as "all editions". For example, pCodPessoa 37 and pEdicao "2" give WHERE
		' AVD_FICHA_GESTAO_PDI_COM.CodPessoa = %37 AND AVD_FICHA_GESTAO_PDI_COM.Edicao = $[2].
		xSQL = xSQL & "AVD_FICHA_GESTAO_PDI_COM.CodPessoa = %" & pCodPessoa
		xSQL = xSQL & " AND "
		xSQL = xSQL & "AVD_FICHA_GESTAO_PDI_COM.Edicao = $[" & pEdicao & "]"

		With CR77Lib.oSQL
			' Only CR_SQLGerado, the translated text, reaches the connection. The query has no
			' ORDER BY, so the list follows whatever order the database returns.
			If .CR_Traduz(xSQL, False) = True Then
				xRs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With

		If Not xRs.EOF Then
			' The collection exists only when the recordset has rows.
			mFichaGestaoPDIComs = New Collection

			Do While Not xRs.EOF
				xObjTmp = New o77FichaGestaoPDICom
				' Prefixing 0 turns Null into "0" and a stored 37 into "037" before the assignment
				' to CodPessoa.
				xObjTmp.CodPessoa = 0 & xRs.Fields("CodPessoa").Value
				xObjTmp.Edicao = "" & xRs.Fields("Edicao").Value
				' Concatenating with "" turns a Null column into an empty string, and the same
				' applies to each text column below.
				xObjTmp.SemComAvaliado = "" & xRs.Fields("SemComAvaliado").Value
				xObjTmp.SemComAvaliador = "" & xRs.Fields("SemComAvaliador").Value
				xObjTmp.SemComComite = "" & xRs.Fields("SemComComite").Value
				xObjTmp.AnoComAvaliado = "" & xRs.Fields("AnoComAvaliado").Value
				xObjTmp.AnoComAvaliador = "" & xRs.Fields("AnoComAvaliador").Value
				xObjTmp.AnoComComite = "" & xRs.Fields("AnoComComite").Value

				mFichaGestaoPDIComs.Add(xObjTmp)

				xRs.MoveNext()
			Loop
		End If
		xRs.Close()
		xRs = Nothing
	End Sub

	Public Sub Edita(ByVal pObjeto As o77FichaGestaoPDICom)

		Dim xSQL As String
		Dim xObjTmp As o77FichaGestaoPDICom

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
		xSQL = "UPDATE AVD_FICHA_GESTAO_PDI_COM SET "
		' All six Sem/Ano text columns are overwritten with the object's current values, each
		' wrapped in $[ ].
		xSQL = xSQL & "SemComAvaliado = $[" & xObjTmp.SemComAvaliado & "],"
		xSQL = xSQL & "SemComAvaliador = $[" & xObjTmp.SemComAvaliador & "],"
		xSQL = xSQL & "SemComComite = $[" & xObjTmp.SemComComite & "],"
		xSQL = xSQL & "AnoComAvaliado = $[" & xObjTmp.AnoComAvaliado & "],"
		xSQL = xSQL & "AnoComAvaliador = $[" & xObjTmp.AnoComAvaliador & "],"
		xSQL = xSQL & "AnoComComite = $[" & xObjTmp.AnoComComite & "]"

		xSQL = xSQL & " WHERE "
		' The WHERE clause uses the same CodPessoa and Edicao pair as Carrega and Exclui, so these
		' keys cannot be changed here. If no row matches, nothing is updated and no error is
		' raised.
		xSQL = xSQL & "CodPessoa = %" & xObjTmp.CodPessoa
		xSQL = xSQL & " AND "
		xSQL = xSQL & "Edicao = $[" & xObjTmp.Edicao & "]"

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

	Public Sub Exclui(ByVal pObjeto As o77FichaGestaoPDICom)

		Dim xSQL As String
		Dim xObjTmp As o77FichaGestaoPDICom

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
		xSQL = "DELETE FROM AVD_FICHA_GESTAO_PDI_COM"
		xSQL = xSQL & " WHERE "
		' Only CodPessoa and Edicao of pObjeto are read, and every row with that pair is removed.
		xSQL = xSQL & "CodPessoa = %" & xObjTmp.CodPessoa
		xSQL = xSQL & " AND "
		xSQL = xSQL & "Edicao = $[" & xObjTmp.Edicao & "]"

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

	Public Sub Inclui(ByVal pObjeto As o77FichaGestaoPDICom)

		Dim xSQL As String
		Dim xObjTmp As o77FichaGestaoPDICom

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
		xSQL = "INSERT INTO AVD_FICHA_GESTAO_PDI_COM "
		xSQL = xSQL & "("
		' The column order must match the VALUES list below: CodPessoa, Edicao, then the three Sem
		' columns and the three Ano columns.
		xSQL = xSQL & "CodPessoa, "

		xSQL = xSQL & "Edicao, "
		'Medição do PDI Anterior
		xSQL = xSQL & "SemComAvaliado,"
		xSQL = xSQL & "SemComAvaliador,"
		xSQL = xSQL & "SemComComite,"
		'Medição do PDI 

		xSQL = xSQL & "AnoComAvaliado,"
		xSQL = xSQL & "AnoComAvaliador,"
		xSQL = xSQL & "AnoComComite"
		xSQL = xSQL & ")"
		xSQL = xSQL & " VALUES "
		xSQL = xSQL & "("

		' CodPessoa is the only value written with %. Edicao and the six text columns go inside $[
		' ].
		xSQL = xSQL & "%" & xObjTmp.CodPessoa & ", "
		xSQL = xSQL & "$[" & xObjTmp.Edicao & "], "
		'Medição do PDI Anterior
		xSQL = xSQL & "$[" & xObjTmp.SemComAvaliado & "],"
		xSQL = xSQL & "$[" & xObjTmp.SemComAvaliador & "],"
		xSQL = xSQL & "$[" & xObjTmp.SemComComite & "],"
		'Medição do PDI 
		xSQL = xSQL & "$[" & xObjTmp.AnoComAvaliado & "],"
		xSQL = xSQL & "$[" & xObjTmp.AnoComAvaliador & "],"
		xSQL = xSQL & "$[" & xObjTmp.AnoComComite & "]"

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

	' inicializa a classe
	Private Sub Class_Initialize_VB6()
	End Sub

	Private Sub Class_Terminate_VB6()
		' Errors are ignored so that Dispose cannot raise. The caller's connection is released by
		' reference only and stays open.
		On Error Resume Next

		' destroi o objeto de conecao
		mCnx = Nothing
	End Sub

	Public Sub New()
		MyBase.New()
		mDescErro = ""
		mCnx = Nothing
		mCodEmpresa = ""
		' -1 means "not set", so each data method raises 1020 until BDClasse is assigned.
		mTipoBanco = -1
		Class_Initialize_VB6()
	End Sub

	' Dispose method
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub

	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		' Both Dispose paths run the same cleanup whatever the value of disposing.
		Class_Terminate_VB6()
	End Sub
End Class
