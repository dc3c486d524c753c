Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' Loads and edits the competencies of one appraisal form, which is keyed by edition, level and
''' period, together with each competency's items. Every public routine needs a connection and
''' BDClasse to be set first.
''' </summary>
Friend Class o77CadFichaCorpo
	Implements System.IDisposable
	
	'-----------------------------------------------------------------------
	' Nome..: o77CadFichaCorpo
	' Objeto: Classe de Acesso a Banco de Dados (Preparado para DT77)
	' Gerada: 22/07/2006   Gestão de Desempenho Humanus (versão 7.7)
	'-----------------------------------------------------------------------
	
	'-----------------------------------------------------------------------
	' Constantes
	'-----------------------------------------------------------------------
	Private Const ctObj As String = "o77CadFichaCorpo:"
	Private Const ctErr As String = "HUMANUS"         ' Mensagem de Erro Genérico
	
	'-----------------------------------------------------------------------
	' Variáveis de Controle
	'-----------------------------------------------------------------------
	Private mCodErro As Integer     ' Código do Erro corrente
	Private mDescErro As String = "" ' Descrição do Erro corrente (vazio=OK)
	Private mTipoErro As Short      ' Tipo do Erro (veja VB*_ERRO_*)
	
	'-----------------------------------------------------------------------
	' Objetos Utilizados
	'-----------------------------------------------------------------------
	Private mCnx As ADODB.Connection = Nothing ' Conexão com Banco de Dados
	
	'-----------------------------------------------------------------------
	' Variáveis de Trabalho
	'-----------------------------------------------------------------------
	Private mCompetencias As Collection
	Private mOrdemSet As Short    ' Tipo de Ordenação do Recordset
	
	''' <summary>
	''' -1 means BDClasse has not been set. Every routine raises 1020 while it holds this value.
	''' </summary>
	Private mTipoBanco As Short = -1
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			' Keeps the caller's connection object. Dispose only drops this reference and never
			' closes it, so the caller stays its owner.
			mCnx = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	Public ReadOnly Property Competencias() As Collection
		Get
			Competencias = mCompetencias
		End Get
	End Property
	
	''' <summary>
	''' Raises if Carrega has never run, because the collection is still Nothing. The value is read
	''' as Short, so more than 32767 entries would overflow.
	''' </summary>
	Public ReadOnly Property Contador() As Short
		Get
			Contador = mCompetencias.Count
		End Get
	End Property
	
	'-----------------------------------------------------------------------
	' Rotinas Baseadas na Chave Primária
	'-----------------------------------------------------------------------
	Public Sub Carrega(ByVal pEdicao As String, ByVal pCodNivel As Short, ByVal pPeriodo As Short, ByVal pCodCompet As Short)
		' objetivo: carregar o objeto com todos os dados
		'           da base de dados
		' pré-cond.: base de dados aberta
		'            constante de ORDEM confirmada
		' retorno.:  registro corrente no objeto
		
		' variáveis
		Dim sSQL As String = ""
		Dim rs As ADODB.Recordset
		Dim rsItens As ADODB.Recordset
		Dim oCompet As o77FichaCompetencia
		Dim colItens As Collection
		Dim oItemCompet As o77FichaItemCompetencia
		
		' verifica se a conexão está aberta
		If mCnx Is Nothing Then
			' This checks only that a reference is present. A closed connection gets past this
			' check and fails later, at Execute.
			Err.Raise(1002, "o77CadFichaCorpo:Carrega", Nothing, ctErr)
		End If
		
		' 23/10/06 - Verificação da Ordem do Recordset
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadFichaCorpo:Carrega", Nothing, ctErr)
		End If
		
		rs = Nothing
		rs = New ADODB.Recordset
		
		If Not (mCompetencias Is Nothing) Then
			' The collection is replaced before the query runs. If the query raises, the caller is
			' left with an empty collection, not the previous load.
			mCompetencias = Nothing
		End If
		mCompetencias = New Collection
		
		' carga dos competencias para uma faixa
		Err.Clear()
		sSQL = "SELECT F.*, C.* "
		sSQL = sSQL & " FROM AVD_FICHA_COMPETENCIA F,AVD_COMPETENCIA C"
		sSQL = sSQL & " WHERE F.CodCompetencia=C.CodCompetencia"
		sSQL = sSQL & " AND F.Edicao=$[" & pEdicao & "]"
		sSQL = sSQL & " AND F.CodNivel=%" & pCodNivel
		sSQL = sSQL & " AND F.Periodo=%" & pPeriodo
		' A code of zero or below loads every competency of the form. A positive code restricts
		' the load to that one competency.
		If pCodCompet > 0 Then
			sSQL = sSQL & " AND F.CodCompetencia=%" & pCodCompet
		End If
		sSQL = sSQL & " Order By F.CodCompetencia "
		
		' The text built above is not run as written. Only CR_SQLGerado, produced by CR_Traduz,
		' reaches the connection. When CR_Traduz fails, error 1019 carries its message and the
		' generated text.
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "o77CadFichaCorpo:Carrega", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		' Runs one further item query for each competency row. Loading a form with 10 competencies
		' therefore runs 11 queries.
		Do While Not rs.EOF()
			
			oCompet = New o77FichaCompetencia
			With oCompet
				.CodCompetencia = rs.Fields("CodCompetencia").Value
				' Concatenating with "" turns a database Null into an empty string. CodCompetencia
				' and CodTipo get no such guard.
				.Denominacao = "" & rs.Fields("Denominacao").Value
				.Descricao01 = "" & rs.Fields("Descricao01").Value
				.Descricao02 = "" & rs.Fields("Descricao02").Value
				.Descricao03 = "" & rs.Fields("Descricao03").Value
				.Descricao04 = "" & rs.Fields("Descricao04").Value
				.Descricao05 = "" & rs.Fields("Descricao05").Value
				.Descricao06 = "" & rs.Fields("Descricao06").Value
				.CodTipo = rs.Fields("CodTipo").Value
				
				' pega Itens da Competencia
				sSQL = "SELECT I.*,F.* "
				sSQL = sSQL & " FROM AVD_FICHA_COMP_ITEM F, AVD_COMPETENCIA_ITEM I"
				sSQL = sSQL & " WHERE F.CodCompetencia=I.CodCompetencia "
				sSQL = sSQL & " AND F.CodItem = I.CodItem"
				sSQL = sSQL & " AND F.Edicao=$[" & pEdicao & "]"
				sSQL = sSQL & " AND F.CodNivel=%" & pCodNivel
				sSQL = sSQL & " AND F.Periodo=%" & pPeriodo
				' Uses the code from the current row, not pCodCompet, so items follow every
				' competency that was loaded.
				sSQL = sSQL & " AND F.CodCompetencia=%" & rs.Fields("CodCompetencia").Value
				sSQL = sSQL & " Order By F.CodItem "
				
				With CR77Lib.oSQL
					If .CR_Traduz(sSQL) Then
						rsItens = mCnx.Execute(.CR_SQLGerado, , 0)
					Else
						Err.Raise(1019, "o77CadFichaCorpo:Carrega", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
					End If
				End With
				
				' A new collection for each competency. A competency with no items still gets an
				' empty collection, never Nothing.
				colItens = New Collection
				Do While Not rsItens.EOF()
					
					oItemCompet = New o77FichaItemCompetencia
					oItemCompet.CodCompetencia = rsItens.Fields("CodCompetencia").Value
					oItemCompet.CodItem = rsItens.Fields("CodItem").Value
					oItemCompet.Descricao01 = "" & rsItens.Fields("Descricao01").Value
					oItemCompet.Descricao02 = "" & rsItens.Fields("Descricao02").Value
					oItemCompet.Descricao03 = "" & rsItens.Fields("Descricao03").Value
					oItemCompet.Descricao04 = "" & rsItens.Fields("Descricao04").Value
					oItemCompet.Descricao05 = "" & rsItens.Fields("Descricao05").Value
					oItemCompet.Descricao06 = "" & rsItens.Fields("Descricao06").Value
					
					colItens.Add(oItemCompet)
					rsItens.MoveNext()
					VBLibrary.VB6Methods.DoEvents6()
				Loop 
				rsItens.Close()
				oCompet.ItensAvaliacao = colItens
				
				' adiciona a coleção
				mCompetencias.Add(oCompet)
				' próximo objeto
				rs.MoveNext()
				VBLibrary.VB6Methods.DoEvents6()
			End With
		Loop 
		rs.Close()
		' If no competency matched, rsItens was never assigned, and this still only clears the
		' reference.
		rsItens = Nothing
		rs = Nothing
	End Sub
	
	Public Sub IncluiCompetencia(ByVal pObjeto As o77FichaCorpo)
		' objetivo: incluir um novo objeto na base de dados
		' pré-cond.: objeto com os campos obrigatórios preenchidos
		'            base de dados aberta
		' retorno.:  nenhum
		
		' variáveis
		Dim sSQL As String = ""
		
		' verifica se a conexão está aberta
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadFichaCorpo:Inclui", Nothing, ctErr)
		End If
		
		' 23/10/06 - Verificação da Ordem do Recordset
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadFichaCorpo:Inclui", Nothing, ctErr)
		End If
		
		' verifica se objeto já existe
		If BuscaChave(pObjeto) Then
			' Error 15 marks a duplicate key. It is raised before any INSERT, so a repeat call
			' leaves the table unchanged.
			mCodErro = 15
			Err.Raise(mCodErro, "o77CadFichaCorpo:Inclui", Nothing, ctErr)
		End If
		
		' monta SQL de Inclusão
		sSQL = "INSERT INTO AVD_FICHA_COMPETENCIA ("
		' The column order here must match the value order below: Edicao, CodNivel, Periodo,
		' CodCompetencia.
		sSQL = sSQL & "Edicao,"
		sSQL = sSQL & "CodNivel,"
		sSQL = sSQL & "Periodo,"
		sSQL = sSQL & "CodCompetencia)"
		sSQL = sSQL & " VALUES ("
		With pObjeto
			sSQL = sSQL & "$[" & .Edicao & "]"
			sSQL = sSQL & ",%" & .CodNivel
			sSQL = sSQL & ",%" & .Periodo
			sSQL = sSQL & ",%" & .CodCompetencia & ")"
		End With
		
		' executa SQL de Inclusão
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019, "o77CadFichaCorpo:Inclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Returns True when at least one row has the same edition, level, period and competency. Only
	''' presence is checked, not the row's contents.
	''' </summary>
	Private Function BuscaChave(ByVal pObjeto As o77FichaCorpo) As Boolean
		' objetivo: verificar se os dados existem na base de dados
		' pré-cond.: objeto com os campos obrigatórios preenchidos
		'            base de dados aberta
		' retorno.:  VERDADEIRO ou FALSO
		
		' variáveis
		Dim sSQL As String = ""
		Dim rs As Recordset
		
		' verifica se a conexão está aberta
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadFichaCorpo:BuscaChave", Nothing, ctErr)
		End If
		
		' 23/10/06 - Verificação da Ordem do Recordset
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadFichaCorpo:BuscaChave", Nothing, ctErr)
		End If
		
		' monta SQL de BuscaChave
		sSQL = "SELECT * FROM AVD_FICHA_COMPETENCIA"
		With pObjeto
			sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
			sSQL = sSQL & " AND CodNivel=%" & .CodNivel
			sSQL = sSQL & " AND Periodo=%" & .Periodo
			sSQL = sSQL & " AND CodCompetencia=%" & .CodCompetencia
		End With
		
		' executa SQL de BuscaChave
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "o77CadFichaCorpo:BuscaChave", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		' resultado
		If rs.EOF Then
			' An empty result reaches EOF at once, which means the key is free.
			BuscaChave = False
		Else
			BuscaChave = True
		End If
		rs.Close()
		
		rs = Nothing
	End Function
	
	''' <summary>
	''' Removes the competency from the form and then all of its items. Deleting a key that does not
	''' exist raises nothing, because no lookup comes first.
	''' </summary>
	Public Sub ExcluiCompetencia(ByVal pObjeto As o77FichaCorpo)
		' objetivo: excluir um objeto da base de dados
		'           atenção: exclusão sem retorno (sem possibilidade
		'            de desfazer posteriormente).
		' pré-cond.: objeto com os campos obrigatórios preenchidos
		'            base de dados aberta
		' retorno.:  nenhum
		
		' variáveis
		Dim sSQL As String = ""
		
		' verifica se a conexão está aberta
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadFichaCorpo:Exclui", Nothing, ctErr)
		End If
		
		' 23/10/06 - Verificação da Ordem do Recordset
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadFichaCorpo:Exclui", Nothing, ctErr)
		End If
		
		' monta SQL de exclusão em familia
		sSQL = "DELETE FROM AVD_FICHA_COMPETENCIA"
		With pObjeto
			sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
			sSQL = sSQL & " AND CodNivel=%" & .CodNivel
			sSQL = sSQL & " AND Periodo=%" & .Periodo
			sSQL = sSQL & " AND CodCompetencia=%" & .CodCompetencia
		End With
		
		' executa SQL de exclusão
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019, "o77CadFichaCorpo:Exclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		' monta SQL de exclusão em familia
		sSQL = "DELETE FROM AVD_FICHA_COMP_ITEM"
		' Without CodItem, this matches every item of the competency in this form.
		With pObjeto
			sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
			sSQL = sSQL & " AND CodNivel=%" & .CodNivel
			sSQL = sSQL & " AND Periodo=%" & .Periodo
			sSQL = sSQL & " AND CodCompetencia=%" & .CodCompetencia
		End With
		
		' executa SQL de exclusão
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019, "o77CadFichaCorpo:Exclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Same rules as IncluiCompetencia, with CodItem added to the key. A duplicate item raises 15.
	''' </summary>
	Public Sub IncluiCompetenciaItem(ByVal pObjeto As o77FichaCorpo)
		' objetivo: incluir um novo objeto na base de dados
		' pré-cond.: objeto com os campos obrigatórios preenchidos
		'            base de dados aberta
		' retorno.:  nenhum
		
		' variáveis
		Dim sSQL As String = ""
		
		' verifica se a conexão está aberta
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadFichaCorpo:Inclui Item", Nothing, ctErr)
		End If
		
		' 23/10/06 - Verificação da Ordem do Recordset
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadFichaCorpo:Inclui Item", Nothing, ctErr)
		End If
		
		' verifica se objeto já existe
		If BuscaChaveItem(pObjeto) Then
			mCodErro = 15
			Err.Raise(mCodErro, "o77CadFichaCorpo:Inclui Item", Nothing, ctErr)
		End If
		
		' monta SQL de Inclusão
		sSQL = "INSERT INTO AVD_FICHA_COMP_ITEM ("
		sSQL = sSQL & "Edicao,"
		sSQL = sSQL & "CodNivel,"
		sSQL = sSQL & "Periodo,"
		sSQL = sSQL & "CodCompetencia,"
		sSQL = sSQL & "CodItem)"
		sSQL = sSQL & " VALUES ("
		With pObjeto
			sSQL = sSQL & "$[" & .Edicao & "]"
			sSQL = sSQL & ",%" & .CodNivel
			sSQL = sSQL & ",%" & .Periodo
			sSQL = sSQL & ",%" & .CodCompetencia
			sSQL = sSQL & ",%" & .CodItem & ")"
		End With
		
		' executa SQL de Inclusão
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019, "o77CadFichaCorpo:Inclui Item", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Checks the five-column item key: edition, level, period, competency and item.
	''' </summary>
	Private Function BuscaChaveItem(ByVal pObjeto As o77FichaCorpo) As Boolean
		' objetivo: verificar se os dados existem na base de dados
		' pré-cond.: objeto com os campos obrigatórios preenchidos
		'            base de dados aberta
		' retorno.:  VERDADEIRO ou FALSO
		
		' variáveis
		Dim sSQL As String = ""
		Dim rs As Recordset
		
		' verifica se a conexão está aberta
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadFichaCorpo:BuscaChaveItem", Nothing, ctErr)
		End If
		
		' 23/10/06 - Verificação da Ordem do Recordset
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadFichaCorpo:BuscaChaveItem", Nothing, ctErr)
		End If
		
		' monta SQL de BuscaChave
		sSQL = "SELECT * FROM AVD_FICHA_COMP_ITEM"
		With pObjeto
			sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
			sSQL = sSQL & " AND CodNivel=%" & .CodNivel
			sSQL = sSQL & " AND Periodo=%" & .Periodo
			sSQL = sSQL & " AND CodCompetencia=%" & .CodCompetencia
			sSQL = sSQL & " AND CodItem=%" & .CodItem
		End With
		
		' executa SQL de BuscaChave
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "o77CadFichaCorpo:BuscaChaveItem", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		' resultado
		If rs.EOF Then
			BuscaChaveItem = False
		Else
			BuscaChaveItem = True
		End If
		rs.Close()
		
		rs = Nothing
	End Function
	
	''' <summary>
	''' Removes a single item. The competency row in AVD_FICHA_COMPETENCIA is left in place.
	''' </summary>
	Public Sub ExcluiCompetenciaItem(ByVal pObjeto As o77FichaCorpo)
		' objetivo: excluir um objeto da base de dados
		'           atenção: exclusão sem retorno (sem possibilidade
		'            de desfazer posteriormente).
		' pré-cond.: objeto com os campos obrigatórios preenchidos
		'            base de dados aberta
		' retorno.:  nenhum
		
		' variáveis
		Dim sSQL As String = ""
		
		' verifica se a conexão está aberta
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadFichaCorpo:ExcluiItem", Nothing, ctErr)
		End If
		
		' 23/10/06 - Verificação da Ordem do Recordset
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadFichaCorpo:ExcluiItem", Nothing, ctErr)
		End If
		
		' monta SQL de exclusão em familia
		sSQL = "DELETE FROM AVD_FICHA_COMP_ITEM"
		With pObjeto
			sSQL = sSQL & " WHERE Edicao=$[" & .Edicao & "]"
			sSQL = sSQL & " AND CodNivel=%" & .CodNivel
			sSQL = sSQL & " AND Periodo=%" & .Periodo
			sSQL = sSQL & " AND CodCompetencia=%" & .CodCompetencia
			' CodItem limits the delete to one item, unlike the delete of all items in
			' ExcluiCompetencia.
			sSQL = sSQL & " AND CodItem=%" & .CodItem
		End With
		
		' executa SQL de exclusão
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Err.Raise(1019, "o77CadFichaCorpo:ExcluiItem", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	Private Sub Class_Initialize_VB6()
		' inicializações
	End Sub
	
	''' <summary>
	''' Only the reference is released. The connection's open state is left to whoever supplied it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		' finalizações
		On Error Resume Next
		' libera a conexão
		mCnx = Nothing
	End Sub
	
	'=========================================================
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Both Dispose paths end here. The disposing flag is not read, so the result is the same
	''' either way.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
