Friend Class o77CadConceitoAvaliacao
	Implements System.IDisposable
	'---------------------------------------------------------------------------------------
	' Const
	Const ctObj As String = "o77CadConceitoAvaliacao:" ' Objeto Const
	Const ctErr As String = "HUMANUS"
	
	Private mCodErro As Integer
	Private mDescErro As String = ""
	Private mTipoErro As Short
	
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	
	'Estrutura da coleção secundária de objetos metadados
	Private mConceitoAvaliacoes As Collection
	
	Private mOrdemSet As Short
	Private mTipoBanco As Short
	
	'BDConexao(WR)
	'Atribui a conexao a um banco de dados a propriedade
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			' Only the reference is kept. Dispose clears it without closing, so the caller still
			' owns the connection and must close it.
			mCnx = Value
		End Set
	End Property
	
	'BDClasse(W)
	'Atribui o tipo do banco acessado
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	'OrdemSet(W)
	'Propriedade que altera a ordem dos metadados
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	
	
	'Conceitoavaliacoes(R)
	'Retorna os metadados do objeto
	Public ReadOnly Property ConceitoAvaliacoes() As Collection
		Get
			ConceitoAvaliacoes = mConceitoAvaliacoes
		End Get
	End Property
	
	'Define o array com propriedades da classe conceitoavaliacao
	Default Public ReadOnly Property Conceitoavaliacao(ByVal pIndice As Short) As o77ConceitoAvaliacao
		Get
			Dim Resultado As o77ConceitoAvaliacao

            ' Collection indexes start at 1, so valid values run from 1 to Contador.
            Resultado = mConceitoAvaliacoes.Item(pIndice)

            Conceitoavaliacao = Resultado
		End Get
	End Property
	
	'Contador(R)
	Public ReadOnly Property Contador() As Short
		Get
			If Not mConceitoAvaliacoes Is Nothing Then Contador = mConceitoAvaliacoes.Count
		End Get
	End Property
	
	
	'Carrega
	'Carrega conjunto de dados do conceitoavaliacao
	Public Sub Carrega(ByVal pCodConceito As Short)
		'-----------------------------------------------------------------------------------
		' Busca um conjunto de dados na tabela conceitoavaliacao para carregar os
		' parametros nessa classe ou carrega diretamente uma coleção com os conceitos
		' de avaliações disponíveis caso o código passado não seja maior que zero.
		'-----------------------------------------------------------------------------------
		Dim lObjeto As o77ConceitoAvaliacao
		Dim lSQL As String
		
		lSQL = ""
		' Every method checks the connection first (error 1002) and then the database type (error
		' 1020). The error source is the class prefix plus the method name.
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Carrega", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Carrega", Nothing, ctErr, Nothing)
		End If
		
		' If the query returns no rows, this stays Nothing, so callers must test
		' ConceitoAvaliacoes before reading the indexer; Contador then reads 0.
		mConceitoAvaliacoes = Nothing
		mDset = Nothing
		
		mDset = New ADODB.Recordset
		
		Err.Clear()
		
		lSQL = "SELECT * FROM AVD_CONCEITO_AVALIACAO"
		' A code above zero loads that one concept. Zero or a negative code loads every concept in
		' ascending code order.
		If pCodConceito > 0 Then
			' The % and $[ ] markers are left for CR_Traduz, and only CR_SQLGerado is executed, so
			' new statements must keep the same form.
			lSQL = lSQL & " WHERE CodConceito = %" & CStr(pCodConceito)
		Else
			lSQL = lSQL & " ORDER BY CodConceito"
		End If
		
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                ' Error 1019 carries the translator message and the generated statement, so the
                ' failing SQL can be seen.
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr, Nothing)
            End If
        End With

        If Not mDset.EOF Then
            mConceitoAvaliacoes = New Collection
            Do While Not mDset.EOF
                lObjeto = New o77ConceitoAvaliacao
                ' Prefixing with 0 and "" turns a NULL column into 0 or an empty string. A stored
                ' 7 becomes "07" and converts back to 7.
                lObjeto.CodConceito = 0 & mDset.Fields("CodConceito").Value : lObjeto.Descricao = "" & mDset.Fields("Descricao").Value
                mConceitoAvaliacoes.Add(lObjeto)
                mDset.MoveNext()
                ' Yields to the message loop on every row, so other events can run while the
                ' collection is still being filled.
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End If

        mDset.Close()
        mDset = Nothing
	End Sub
	
	'inclui
	'Inclui um conjunto de parâmetros no banco de dados
	Public Sub Inclui(ByVal pObjeto As o77ConceitoAvaliacao)
		'-----------------------------------------------------------------------------------
		' Insere parâmetros na tabela de banco de dados (conceitoavaliacao) com base no objeto
		' passado de entrada de conceito de avaliações
		'-----------------------------------------------------------------------------------
		Dim lSQL As String
		lSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Inclui", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Inclui", Nothing, ctErr, Nothing)
		End If
		' The existence test and the INSERT are separate statements, so a duplicate code is
		' reported as error 15 here before any write.
		If BuscaChave(pObjeto.CodConceito) Then
			mCodErro = 15
			Err.Raise(mCodErro, ctObj & "Inclui", Nothing, ctErr, Nothing)
		End If
		
		With pObjeto
			lSQL = "INSERT INTO AVD_CONCEITO_AVALIACAO"
			lSQL = lSQL & "("
			lSQL = lSQL & "CodConceito,"
			lSQL = lSQL & "Descricao"
			lSQL = lSQL & ")"
			
			lSQL = lSQL & " VALUES "
			lSQL = lSQL & "("
			lSQL = lSQL & "%" & CStr(.CodConceito) & ","
			lSQL = lSQL & "$[" & .Descricao & "]"
			lSQL = lSQL & ")"
		End With
		
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, ,  - 1)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr, Nothing)
            End If
        End With
	End Sub
	
	'Edita
	'Edita um conjunto de parâmetros no banco de dados
	Public Sub Edita(ByVal pObjeto As o77ConceitoAvaliacao)
		'-----------------------------------------------------------------------------------
		' Atualiza parâmetros na tabela de banco de dados conceitoavaliacao com base no objeto
		' passado, de conceito de avaliações.
		'-----------------------------------------------------------------------------------
		Dim lSQL As String
		lSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Edita", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Edita", Nothing, ctErr, Nothing)
		End If
		' Edita only updates an existing code. A missing one is reported as error 45 and no UPDATE
		' is sent.
		If Not BuscaChave(pObjeto.CodConceito) Then
			mCodErro = 45
			Err.Raise(mCodErro, ctObj & "Edita", Nothing, ctErr, Nothing)
		End If
		
		With pObjeto
			lSQL = "UPDATE AVD_CONCEITO_AVALIACAO SET "
			lSQL = lSQL & "Descricao =$[" & .Descricao & "]"
			lSQL = lSQL & " WHERE CodConceito = %" & CStr(.CodConceito)
		End With
		
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, ,  - 1)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr, Nothing)
            End If
        End With
	End Sub
	
	'BuscaChave
	'Pesquisa a existencia de um conjunto de parametros que respeite a chave passada
	Private Function BuscaChave(ByVal pCodConceito As Short) As Boolean
		'-----------------------------------------------------------------------------------
		' Procurar na tabela conceitoavaliacao por um conceito relacionado com o codigo
		' passado de entrada.
		'-----------------------------------------------------------------------------------
		Dim lSet As ADODB.Recordset
		Dim lSQL As String
		
		lSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "BuscaChave", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "BuscaChave", Nothing, ctErr, Nothing)
		End If
		
		lSQL = "SELECT * FROM AVD_CONCEITO_AVALIACAO WHERE CodConceito = %" & CStr(pCodConceito)
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr, Nothing)
            End If
        End With
        ' Any returned row counts as a match, because only EOF is tested.
        If lSet.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If

		lSet.Close()
		lSet = Nothing
	End Function
	
	
	'Exclui
	'Exclui conjunto de conceito de avaliação
	Public Sub Exclui(ByVal pObjeto As o77ConceitoAvaliacao)
		'-----------------------------------------------------------------------------------
		' Esse procedimento faz a exclusão do conceito de avaliações passado na tabela
		' conceitoavaliacao do banco de dados
		'-----------------------------------------------------------------------------------
		Dim lSQL As String
		lSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Exclui", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Exclui", Nothing, ctErr, Nothing)
		End If
		' Unlike Edita, there is no existence check here, so a code with no row goes straight to
		' the DELETE.
		With pObjeto
			lSQL = "DELETE FROM AVD_CONCEITO_AVALIACAO WHERE CodConceito = %" & CStr(.CodConceito)
		End With

        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                mCnx.Execute(.CR_SQLGerado, ,  - 1)
            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr, Nothing)
            End If
        End With
    End Sub
	
	
	'Maximo
	'Funçaõ que retorna o máximo identificador de um conceito de avaliação
	Public Function Maximo() As Short
		'-----------------------------------------------------------------------------------
		' Busca o valor máximo de identificação do conceito de avaliação
		'-----------------------------------------------------------------------------------
		Dim lSet As ADODB.Recordset
		Dim lSQL As String
		lSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Maximo", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Maximo", Nothing, ctErr, Nothing)
		End If
		
		' Stays 0 when the table is empty, because MAX returns NULL and the assignment below is
		' skipped.
		Maximo = CShort(0)
		lSQL = "SELECT MAX(CodConceito) as M FROM AVD_CONCEITO_AVALIACAO"
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Maximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr, Nothing)
            End If
        End With
        If Not lSet.EOF Then
            ' ADO looks up field names without regard to case, so "m" finds the alias M.
            If Not IsDBNull(lSet.Fields("m").Value) Then
                ' The field value is narrowed to Short, so codes outside the Short range cannot be
                ' returned.
                Maximo = lSet.Fields("m").Value
            End If
        End If

        lSet.Close()
        lSet = Nothing
    End Function
	
	'Minimo
	'Função que retorna o mínimo identificador de um conceito de avaliação
	Public Function Minimo() As Short
		'-----------------------------------------------------------------------------------
		' Busca o valor mínimo de identificação do conceito de avaliação
		'-----------------------------------------------------------------------------------
		Dim lSet As ADODB.Recordset
		Dim lSQL As String
		lSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Minimo", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Minimo", Nothing, ctErr, Nothing)
		End If
		' Stays 0 when the table is empty, because MIN returns NULL.
		Minimo = CShort(0)
		lSQL = "SELECT MIN(CodConceito) as M FROM AVD_CONCEITO_AVALIACAO"
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Minimo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr, Nothing)
            End If
        End With
        If Not lSet.EOF Then
            If Not IsDBNull(lSet.Fields("m").Value) Then
                Minimo = lSet.Fields("m").Value
            End If
        End If

        lSet.Close()
        lSet = Nothing
    End Function
	
	'Proximo
	'Função que retorna um valor de identificação disponível para inserção de um conceito de avaliação
	Public Function Proximo() As Short
		'-----------------------------------------------------------------------------------
		' Buscará o valor máximo +1 para disponibilizar um número
		' para inserção de um conceito
		'-----------------------------------------------------------------------------------
		Dim lSet As ADODB.Recordset
		Dim lSQL As String
		lSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Proximo", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Err.Raise(1020, ctObj & "Proximo", Nothing, ctErr, Nothing)
		End If
		Proximo = CShort(0)
		lSQL = "SELECT MAX(CodConceito) as M FROM AVD_CONCEITO_AVALIACAO"
        With CR77Lib.oSQL
            If .CR_Traduz(lSQL, False) Then
                lSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr, Nothing)
            End If
        End With
        If Not lSet.EOF Then
            If Not IsDBNull(lSet.Fields("m").Value) Then
                ' A stored maximum of 12 gives 13, and an empty table (MAX is NULL) gives 1. A
                ' maximum of 32767 cannot be raised within Short, so this assignment overflows.
                Proximo = lSet.Fields("m").Value + 1
            Else
                Proximo = 1
            End If
        End If

        lSet.Close()
        lSet = Nothing
    End Function
	
	Private Sub Class_Initialize_VB6()
    End Sub
	
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
    End Sub
	
	Public Sub New()
		MyBase.New()
		mCnx = Nothing
		mDset = Nothing
		' -1 means BDClasse has not been set, and every public method raises error 1020 until it
		' is.
		mTipoBanco = -1
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' The Disposing flag is ignored, and both overloads run the same cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal Disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		System.GC.SuppressFinalize(Me)
    End Sub
End Class
