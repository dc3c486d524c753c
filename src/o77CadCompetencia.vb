Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class o77CadCompetencia
	Implements System.IDisposable
	
	'--------------------------------------------------------------------
	' Variaveis Privadas
	'--------------------------------------------------------------------
'-> Constantes que terminam com o nome do objeto
	Private Const ctObj As String = "o77CadCompetencia:"
	Private Const ctErr As String = "HUMANUS"
	
	'-> Codigo e Descrição do Erro
	Private mCodErro As Integer
	Private mDescErro As String
	Private mTipoErro As Short
	
	'-> Varaveis para tratamento de DataBase
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	
	'-> Collection com objetos da classe
	Private mCompetencias As Microsoft.VisualBasic.Collection
	
	'-> Variavel para ordenar o recordset
	Private mOrdemSet As Short
	
	'-> Variável que define o tipo de Banco
	Private mTipoBanco As Short
	
	'--------------------------------------------------------------------
	' Objeto ADODB.Connection
	'--------------------------------------------------------------------
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
		End Set
	End Property
	
	'--------------------------------------------------------------------
	' Tipo do Banco de dados
	'--------------------------------------------------------------------
	Public WriteOnly Property BDClasse() As Short
		Set(Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	'--------------------------------------------------------------------
	' Numero do campo da chave primaria
	'--------------------------------------------------------------------
	Public WriteOnly Property OrdemSet() As Short
		Set(Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	'--------------------------------------------------------------------
	' Retorna a Colecao com as competencias
	'--------------------------------------------------------------------
	Public ReadOnly Property Competencias() As Microsoft.VisualBasic.Collection
		Get
			Competencias = mCompetencias
		End Get
	End Property
	
	'--------------------------------------------------------------------
	' Retorna o Objeto o77Competencia de posição pIndice
	'--------------------------------------------------------------------
	Default Public ReadOnly Property Item(pIndice As Short) As o77Competencia
		Get
			'-> Retorna um Objeto o77Competencia da Colecao
			Item = CType(mCompetencias.Item(pIndice), o77Competencia)
		End Get
	End Property
	
	'--------------------------------------------------------------------
	' Retorna a qtd de Competencias da Colecao
	'--------------------------------------------------------------------
	Public ReadOnly Property Contador() As Short
		Get
			Contador = mCompetencias.Count
		End Get
	End Property
	
	'--------------------------------------------------------------------
	'
	'    ROTINAS DE INFRA-ESTRUTURA
	'
	'--------------------------------------------------------------------
	
	'--------------------------------------------------------------------
	' Carrega colecao com os Objetos o77Competencia
	'--------------------------------------------------------------------
	Public Sub Carrega(pCodCompetencia As Short)
		
		Dim lSQL As String
		'-> o77Competencia do Objeto
		Dim lobjCompetencia As o77Competencia
		
		'-> Inicializa Variavel
		lSQL = ""
		
		'-> Valida objeto de conexao
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Carrega", vbNullString, ctErr)
		End If
		
		'-> Variável de Banco é nulo
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Carrega", vbNullString, ctErr)
		End If
		
		'-> Cria um novo objeto recordset
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		If Not mCompetencias Is Nothing Then
			mCompetencias = Nothing
		End If
		mCompetencias = New Microsoft.VisualBasic.Collection
		
		Err.Clear()
		
		'-> Define o comando SQL para pesquisa
		lSQL = "SELECT * FROM AVD_COMPETENCIA"
		
		'-> Verifica se pega chave para filtrar
		If pCodCompetencia > 0 Then
			lSQL = lSQL & " WHERE CodCompetencia = %" & pCodCompetencia
		Else
			lSQL = lSQL & " Order By CodCompetencia "
		End If
		
		Dim lcConsulta As CRSql80.CRSql
		
        lcConsulta = CR77Lib.oSQL
		If lcConsulta.CR_Traduz(lSQL, False) = True Then
			mDset = mCnx.Execute(lcConsulta.CR_SQLGerado,  , 0)
		Else
			Err.Raise(1019, ctObj & "Carrega", lcConsulta.CR_MsgErro & vbNewLine & lcConsulta.CR_SQLGerado, ctErr)
		End If
		lcConsulta = Nothing
		
		'-> Efetua a colocacao dos dados dentro do o77Competencia
		Do While Not mDset.EOF
			
			'-> Cria Objeto o77Competencia
			lobjCompetencia = New o77Competencia
			
			'-> Move os dados para o Objeto o77Competencia
			lobjCompetencia.CodCompetencia = CType(0 & mDset.Fields("CodCompetencia").Value, String)
			lobjCompetencia.Denominacao = CType("" & mDset.Fields("Denominacao").Value, String)
			lobjCompetencia.Descricao01 = CType("" & mDset.Fields("Descricao01").Value, String)
			lobjCompetencia.Descricao02 = CType("" & mDset.Fields("Descricao02").Value, String)
			lobjCompetencia.Descricao03 = CType("" & mDset.Fields("Descricao03").Value, String)
			lobjCompetencia.Descricao04 = CType("" & mDset.Fields("Descricao04").Value, String)
			lobjCompetencia.Descricao05 = CType("" & mDset.Fields("Descricao05").Value, String)
			lobjCompetencia.Descricao06 = CType("" & mDset.Fields("Descricao06").Value, String)
			lobjCompetencia.CodTipo = CType(0 & mDset.Fields("CodTipo").Value, Short)
			mCompetencias.Add(lobjCompetencia)
			
			'-> Proximo registro
			mDset.MoveNext()
			
			VBLibrary.VB6Methods.DoEvents6()
		Loop 
		
		mDset.Close()
		mDset = Nothing
		
	End Sub
	
	'--------------------------------------------------------------------
	' Inclui objeto o77Competencia
	'--------------------------------------------------------------------
	Public Sub Inclui(pObjeto As o77Competencia)
		Dim lSQL As String
		
		'-> Inicializa Variavel
		lSQL = ""
		
		'-> Valida objeto de conexao
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Inclui", vbNullString, ctErr)
		End If
		
		'-> Variável de Banco é nulo
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Inclui", vbNullString, ctErr)
		End If
		
		'-> Verifica se já existe chave
		If BuscaChave(pObjeto.CodCompetencia) = True Then
			mCodErro = 15
			Err.Raise(mCodErro, ctObj & "Inclui", vbNullString, ctErr)
		End If
		
		'-> Define o comando SQL para um insert
		lSQL = "INSERT INTO AVD_COMPETENCIA("
		lSQL = lSQL & "CodCompetencia,"
		lSQL = lSQL & "Denominacao,"
		lSQL = lSQL & "Descricao01,"
		lSQL = lSQL & "Descricao02,"
		lSQL = lSQL & "Descricao03,"
		lSQL = lSQL & "Descricao04,"
		lSQL = lSQL & "Descricao05,"
		lSQL = lSQL & "Descricao06,"
		lSQL = lSQL & "CodTipo)"
		lSQL = lSQL & " VALUES ("
		
		With pObjeto
			lSQL = lSQL & "%" & .CodCompetencia & ","
			lSQL = lSQL & "$[" & .Denominacao & "],"
			lSQL = lSQL & "$[" & .Descricao01 & "],"
			lSQL = lSQL & "$[" & .Descricao02 & "],"
			lSQL = lSQL & "$[" & .Descricao03 & "],"
			lSQL = lSQL & "$[" & .Descricao04 & "],"
			lSQL = lSQL & "$[" & .Descricao05 & "],"
			lSQL = lSQL & "$[" & .Descricao06 & "],"
			lSQL = lSQL & "%" & .CodTipo & ")"
			
		End With 
		
		Dim lcConsulta As CRSql80.CRSql
		
        lcConsulta = CR77Lib.oSQL
		If lcConsulta.CR_Traduz(lSQL, False) = True Then
			mCnx.Execute(lcConsulta.CR_SQLGerado,  , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			Err.Raise(1019, ctObj & "Inclui", lcConsulta.CR_MsgErro & vbNewLine & lcConsulta.CR_SQLGerado, ctErr)
		End If
		lcConsulta = Nothing
		
	End Sub
	
	'--------------------------------------------------------------------
	' Edita objeto o77Competencia
	'--------------------------------------------------------------------
	Public Sub Edita(pObjeto As o77Competencia)
		
		Dim lSQL As String
		
		'-> Inicializa Variavel
		lSQL = ""
		
		'-> Valida objeto de conexao
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Edita", vbNullString, ctErr)
		End If
		
		'-> Variável de Banco é nulo
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Edita", vbNullString, ctErr)
		End If
		
		'-> Verifica se já existe chave
		If BuscaChave(pObjeto.CodCompetencia) = False Then
			mCodErro = 45
			Err.Raise(mCodErro, ctObj & "Edita", vbNullString, ctErr)
		End If
		
		With pObjeto
			'-> Define o comando SQL para um update
			lSQL = "UPDATE AVD_COMPETENCIA SET "
			lSQL = lSQL & "Denominacao =$[" & .Denominacao & "],"
			lSQL = lSQL & "Descricao01 =$[" & .Descricao01 & "],"
			lSQL = lSQL & "Descricao02 =$[" & .Descricao02 & "],"
			lSQL = lSQL & "Descricao03 =$[" & .Descricao03 & "],"
			lSQL = lSQL & "Descricao04 =$[" & .Descricao04 & "],"
			lSQL = lSQL & "Descricao05 =$[" & .Descricao05 & "],"
			lSQL = lSQL & "Descricao06 =$[" & .Descricao06 & "],"
			lSQL = lSQL & "CodTipo = %" & .CodTipo
			lSQL = lSQL & " WHERE CodCompetencia = %" & .CodCompetencia
		End With 
		
		Dim lcConsulta As CRSql80.CRSql
		
        lcConsulta = CR77Lib.oSQL
		If lcConsulta.CR_Traduz(lSQL, False) = True Then
			mCnx.Execute(lcConsulta.CR_SQLGerado,  , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			Err.Raise(1019, ctObj & "Edita", lcConsulta.CR_MsgErro & vbNewLine & lcConsulta.CR_SQLGerado, ctErr)
		End If
		lcConsulta = Nothing
		
	End Sub
	
	'--------------------------------------------------------------------
	' Buscar objeto o77Competencia pela chave primaria
	'--------------------------------------------------------------------
	Private Function BuscaChave(pCodCompetencia As Short) As Boolean
		
		Dim lSQL As String
		Dim lDset As ADODB.Recordset
		
		'-> Inicializa Variavel
		lSQL = ""
		
		'-> Valida objeto de conexao
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "BuscaChave", vbNullString, ctErr)
		End If
		
		'-> Variável de Banco é nulo
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "BuscaChave", vbNullString, ctErr)
		End If
		
		'-> Define o comando SQL para pesquisa
		lSQL = "SELECT * FROM AVD_COMPETENCIA"
		'-> Verifica se pega apenas uma chave
		lSQL = lSQL & " WHERE CodCompetencia = %" & pCodCompetencia
		
		Dim lcConsulta As CRSql80.CRSql
		
        lcConsulta = CR77Lib.oSQL
		If lcConsulta.CR_Traduz(lSQL, False) = True Then
			lDset = mCnx.Execute(lcConsulta.CR_SQLGerado,  , 0)
		Else
			Err.Raise(1019, ctObj & "BuscaChave", lcConsulta.CR_MsgErro & vbNewLine & lcConsulta.CR_SQLGerado, ctErr)
		End If
		lcConsulta = Nothing
		
		'-> Retorna verdadeiro se achar o objeto
		If lDset.EOF = True Then
			BuscaChave = False
		Else
			BuscaChave = True
		End If
		lDset.Close()
		
		lDset = Nothing
		
	End Function
	
	'--------------------------------------------------------------------
	' Excluir objeto o77Competencia
	'--------------------------------------------------------------------
	Public Sub Exclui(pObjeto As o77Competencia)
		
		Dim lSQL As String
		
		'-> Inicializa Variavel
		lSQL = ""
		
		'-> Valida objeto de conexao
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Exclui", vbNullString, ctErr)
		End If
		
		'-> Variável de Banco é nulo
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Exclui", vbNullString, ctErr)
		End If
		
		With pObjeto
			'-> Define o comando SQL para um delete
			lSQL = "DELETE FROM AVD_COMPETENCIA"
			lSQL = lSQL & " WHERE CodCompetencia = %" & .CodCompetencia
		End With 
		
		Dim lcConsulta As CRSql80.CRSql
		
        lcConsulta = CR77Lib.oSQL
		If lcConsulta.CR_Traduz(lSQL, False) = True Then
			mCnx.Execute(lcConsulta.CR_SQLGerado,  , ADODB.ExecuteOptionEnum.adOptionUnspecified)
		Else
			Err.Raise(1019, ctObj & "Exclui", lcConsulta.CR_MsgErro & vbNewLine & lcConsulta.CR_SQLGerado, ctErr)
		End If
		lcConsulta = Nothing
		
	End Sub
	
	'--------------------------------------------------------------------
	' Sugere un numero para inclusão com a Linha
	'--------------------------------------------------------------------
	Public Function Proximo() As Short
		Dim lSQL As String
		Dim lDset As ADODB.Recordset
		
		'-> Inicializa Variavel
		lSQL = ""
		
		'-> Valida objeto de conexao
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Proximo", vbNullString, ctErr)
		End If
		
		'-> Variável de Banco é nulo
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Proximo", vbNullString, ctErr)
		End If
		
		Proximo = - 1
		
		'-> Define o comando SQL para pesquisa
		lSQL = "SELECT MAX(CodCompetencia) as M FROM AVD_COMPETENCIA"
		
		Dim lcConsulta As CRSql80.CRSql
		
        lcConsulta = CR77Lib.oSQL
		If lcConsulta.CR_Traduz(lSQL, False) = True Then
			lDset = mCnx.Execute(lcConsulta.CR_SQLGerado,  , 0)
		Else
			Err.Raise(1019, ctObj & "Proximo", lcConsulta.CR_MsgErro & vbNewLine & lcConsulta.CR_SQLGerado, ctErr)
		End If
		lcConsulta = Nothing
		
		If Not lDset.EOF Then
			If IsDBNull(lDset.Fields("M").Value) Then
				Proximo = 1
			Else
				Proximo = lDset.Fields("M").Value + 1
			End If
		End If
		lDset.Close()
		
		lDset = Nothing
		
	End Function
	
	' --------------------------------------------------------------------
	'
	'    ROTINAS PADRA O77
	'
	'--------------------------------------------------------------------
	
	'--------------------------------------------------------------------
	' Inicializa Class
	'--------------------------------------------------------------------
	Private Sub Class_Initialize_VB6()
	End Sub
	
	'--------------------------------------------------------------------
	' Termina Class
	'--------------------------------------------------------------------
	Private Sub Class_Terminate_VB6()
		'-> Desativa o tratamento interno de erros
		On Error Resume Next 'Para garantir que todas as areas sejam limpas
		
		'-> Limpa o objeto de Conexao
		'-> Limpa e destroi objeto DataSet
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	Public Sub New()
		MyBase.New()
		'-> Inicializa as variaveis como nulas
		mDescErro = ""
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Sub Dispose(disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
