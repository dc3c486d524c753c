Option Strict Off
Option Explicit On

Imports ADODB
Imports CRSql80
''' <summary>
''' Reads and writes rows of ADC_CONCEITO_AVALIACAO, keyed by the pair CodConceito and CodGrupo,
''' through an ADO connection supplied by the caller. Each public operation first needs BDConexao
''' (error 1002) and BDClasse (error 1020). It then builds SQL text with % before numeric values and
''' $[...] around string values and passes it to CR77Lib.oSQL.CR_Traduz. CR_SQLGerado is executed
''' only when that succeeds; otherwise error 1019 carries CR_MsgErro and the generated text.
''' </summary>
Friend Class o77CadConceitoAv
	Implements IDisposable
	
	'Padrões para Tratamento de Erro
	'--------------------------------------------
	Private Const ctObj As String = "o77CadConceitoAv:"
	''' <summary>
	''' ctObj is joined to the method name to form each error source, and ctErr goes in the helpfile
	''' argument of every Err.Raise.
	''' </summary>
	Private Const ctErr As String = "HUMANUS" 
	'--------------------------------------------
	
	'Propriedades Funcionais da Classe
	'Campo 	Tipo		Tamanho
	'-------------------------------------------------------------
	'CodConceito - N 4 0
	'CodGrupo - A 2 0
	'Descricao - A 40 0
	'Pontos - N 10 2
	
	Private mCodErro As Integer
	Private mDescErro As String
	Private mTipoErro As Short
	
	'Variavel de conexao com o banco de dados
	Private mCnx As ADODB.Connection
	
	'Conjunto de registros
	Private mDset As ADODB.Recordset
	
	'Conceitos
	Private mConceitoAvaliacoes As Collection
	
	Private mOrdemSet As Short
	
	'Tipo de Banco de Dados
	Private mTipoBanco As Short
	
	''' <summary>
	''' The stored reference is the caller's own connection object, so opening it, closing it and
	''' owning it stay with the caller.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
		End Set
	End Property
	
	''' <summary>
	''' Until this is set to something other than -1, every database method raises error 1020.
	''' </summary>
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
	
	''' <summary>
	''' Stays Nothing until a Carrega call finds at least one row, and each Carrega call replaces
	''' it.
	''' </summary>
	Public ReadOnly Property ConceitoAvaliacoes() As Collection
		Get
			'Carrega os Conceitos
			ConceitoAvaliacoes = mConceitoAvaliacoes
		End Get
	End Property
	
	''' <summary>
	''' Follows Visual Basic Collection indexing, so the first concept is 1 and an index outside
	''' 1..Contador raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77ConceitoAv
		Get
			'Carrega os Conceitos
			Item = mConceitoAvaliacoes.Item(pIndice)
		End Get
	End Property
	
	''' <summary>
	''' Returns 0 both before any load and after a load that matched no rows, because Carrega leaves
	''' the collection Nothing in that case.
	''' </summary>
	Public ReadOnly Property Contador() As Short
		Get
			If mConceitoAvaliacoes Is Nothing Then
				Contador = 0
			Else
				Contador = mConceitoAvaliacoes.Count
			End If
		End Get
	End Property
	
	Public Sub Carrega(ByVal pCodConceito As Short, ByVal pCodGrupo As String)
		Dim oConceito As o77ConceitoAv
		Dim sSQL As String
		Dim recSet As ADODB.Recordset
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Carrega", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Carrega", , ctErr)
		End If
		
		' Clearing first means a query with no rows leaves Nothing rather than the previous
		' result.
		mConceitoAvaliacoes = Nothing
		recSet = New ADODB.Recordset
		
		Err.Clear()
		
		sSQL = "SELECT * FROM ADC_CONCEITO_AVALIACAO"
		' A positive code selects by the full key, so pCodGrupo is compared even when it is empty.
		' A zero or negative code lists every concept, or only those of pCodGrupo when it is
		' non-empty, ordered by code. For example, Carrega(0, "") returns the whole table in
		' ascending CodConceito order, while Carrega(3, "A") returns only rows with CodConceito 3
		' and CodGrupo A.
		If pCodConceito > 0 Then
			sSQL = sSQL & " WHERE CodConceito = %" & CStr(pCodConceito)
			sSQL = sSQL & " AND CodGrupo = $[" & pCodGrupo & "]"
		Else
			If pCodGrupo <> "" Then
				sSQL = sSQL & " WHERE CodGrupo = $[" & pCodGrupo & "]"
			End If
			sSQL = sSQL & " ORDER BY CodConceito ASC"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				recSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If Not recSet.EOF Then
			
			mConceitoAvaliacoes = New Collection
			
			While Not recSet.EOF
				
				oConceito = New o77ConceitoAv
				
				' Prefixing "0" turns a Null into "0" and leaves a number intact; for example, 12
				' becomes "012" and converts back to 12.
				oConceito.CodConceito = CShort(0 & recSet.Fields("CodConceito").Value)
				oConceito.CodGrupoConceito = CStr("" & recSet.Fields("CodGrupo").Value)
				oConceito.Descricao = CStr("" & recSet.Fields("Descricao").Value)
				' Val reads the leading number of the text and CShort rounds it to a whole value,
				' so a stored 7.5 becomes 8 and an empty or Null field becomes 0.
				oConceito.NroPontos = CShort(Val("" & recSet.Fields("NroPontos").Value))
				
				mConceitoAvaliacoes.Add(oConceito)
				recSet.MoveNext()
				VBLibrary.VB6Methods.DoEvents6()
			End While
		End If
		
		' The recordset is closed on both the empty path and the filled path.
		recSet.Close()
		recSet = Nothing
		
	End Sub
	
	
	Public Sub Inclui(ByVal pObjeto As o77ConceitoAv)
		Dim sSQL As String
		Dim oConceito As o77ConceitoAv
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Inclui", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Inclui", , ctErr)
		End If
		
		' A row with the same code and group makes the insert fail with error 15 before the INSERT
		' text is built.
		If BuscaChave(pObjeto.CodConceito, pObjeto.CodGrupoConceito) Then
			mCodErro = 15
			Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
		End If
		
		oConceito = pObjeto
		
		sSQL = "INSERT INTO ADC_CONCEITO_AVALIACAO"
		
		sSQL = sSQL & "("
		sSQL = sSQL & "CodConceito,"
		sSQL = sSQL & "CodGrupo,"
		sSQL = sSQL & "Descricao,"
		sSQL = sSQL & "NroPontos"
		sSQL = sSQL & ")"
		
		sSQL = sSQL & " VALUES "
		sSQL = sSQL & "("
		
		sSQL = sSQL & "%" & CStr(oConceito.CodConceito) & ","
		sSQL = sSQL & "$[" & oConceito.CodGrupoConceito & "],"
		sSQL = sSQL & "$[" & oConceito.Descricao & "],"
		sSQL = sSQL & "%" & CStr(oConceito.NroPontos)
		
		sSQL = sSQL & ")"
		
		oConceito = Nothing
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	
	Public Sub Edita(ByVal pObjeto As o77ConceitoAv)
		Dim sSQL As String
		Dim oConceito As o77ConceitoAv
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Edita", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Edita", , ctErr)
		End If
		
		' The update needs an existing row, and a missing key raises error 45.
		If Not BuscaChave(pObjeto.CodConceito, pObjeto.CodGrupoConceito) Then
			mCodErro = 45
			Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
		End If
		
		oConceito = pObjeto
		
		' Only Descricao and NroPontos change; the key fields serve only to locate the row, so
		' changing a code or group takes ExcluiConceito followed by Inclui.
		sSQL = "UPDATE ADC_CONCEITO_AVALIACAO SET "
		sSQL = sSQL & "Descricao =" & "$[" & oConceito.Descricao & "], "
		sSQL = sSQL & "NroPontos = %" & CStr(oConceito.NroPontos)
		
		sSQL = sSQL & " WHERE CodConceito = %" & CStr(oConceito.CodConceito)
		sSQL = sSQL & " AND CodGrupo = $[" & oConceito.CodGrupoConceito & "]"
		
		oConceito = Nothing
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	
	''' <summary>
	''' Returns True when at least one row matches the key. Inclui uses it to refuse duplicates and
	''' Edita uses it to require an existing row.
	''' </summary>
	Private Function BuscaChave(ByVal pCodConceito As Short, ByVal pCodGrupo As String) As Boolean
		
		Dim sSQL As String
		Dim recSet As ADODB.Recordset
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
		End If
		
		sSQL = "SELECT * FROM ADC_CONCEITO_AVALIACAO WHERE CodConceito = %" & CStr(pCodConceito)
		sSQL = sSQL & " AND CodGrupo = $[" & pCodGrupo & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				recSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If recSet.EOF Then
			BuscaChave = False
		Else
			BuscaChave = True
		End If
		
		recSet.Close()
		recSet = Nothing
	End Function
	
	''' <summary>
	''' No existence check is made, so deleting a key that is not present still executes and changes
	''' nothing. Errors raised here carry the source label Exclui.
	''' </summary>
	Public Sub ExcluiConceito(ByVal pObjeto As o77ConceitoAv)
		Dim sSQL As String
		Dim oConceito As o77ConceitoAv
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Exclui", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Exclui", , ctErr)
		End If
		
		oConceito = pObjeto
		
		sSQL = "DELETE FROM ADC_CONCEITO_AVALIACAO WHERE CodConceito = %" & CStr(oConceito.CodConceito)
		sSQL = sSQL & " AND CodGrupo = $[" & oConceito.CodGrupoConceito & "]"
		
		oConceito = Nothing
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Returns 0 when the group has no concepts, because MAX then yields a single Null row.
	''' </summary>
	Public Function Maximo(ByVal pCodGrupo As String) As Short
		Dim sSQL As String
		Dim recSet As ADODB.Recordset
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Maximo", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Maximo", , ctErr)
		End If
		
		Maximo = 0
		
		sSQL = "SELECT MAX(CodConceito) as M FROM ADC_CONCEITO_AVALIACAO"
		sSQL = sSQL & " WHERE CodGrupo = $[" & pCodGrupo & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				recSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Maximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If Not recSet.EOF Then
			If Not IsDBNull(recSet.Fields("m").Value) Then
				Maximo = CShort(recSet.Fields("m").Value)
			End If
		End If
		
		recSet.Close()
		recSet = Nothing
		
	End Function
	
	''' <summary>
	''' Follows the same pattern as Maximo but with MIN, so an empty group also gives 0.
	''' </summary>
	Public Function Minimo(ByVal pCodGrupo As String) As Short
		Dim sSQL As String
		Dim recSet As ADODB.Recordset
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Minimo", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Minimo", , ctErr)
		End If
		
		Minimo = 0
		
		sSQL = "SELECT MIN(CodConceito) as M FROM ADC_CONCEITO_AVALIACAO"
		sSQL = sSQL & " WHERE CodGrupo = $[" & pCodGrupo & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				recSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Minimo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If Not recSet.EOF Then
			If Not IsDBNull(recSet.Fields("m").Value) Then
				Minimo = CShort(recSet.Fields("m").Value)
			End If
		End If
		
		recSet.Close()
		recSet = Nothing
	End Function
	
	''' <summary>
	''' Returns the highest code in the group plus one, or 1 when the group is empty; for example,
	''' codes 1, 2 and 5 give 6. A maximum of 32767 does not fit in Short after the increment, so
	''' CShort raises an overflow.
	''' </summary>
	Public Function Proximo(ByVal pCodGrupo As String) As Short
		Dim sSQL As String
		Dim recSet As ADODB.Recordset
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Proximo", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Proximo", , ctErr)
		End If
		
		Proximo = 0
		
		sSQL = "SELECT MAX(CodConceito) as M FROM ADC_CONCEITO_AVALIACAO"
		sSQL = sSQL & " WHERE CodGrupo = $[" & pCodGrupo & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				recSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If Not recSet.EOF Then
			If Not IsDBNull(recSet.Fields("m").Value) Then
				Proximo = CShort(recSet.Fields("m").Value + 1)
			Else
				Proximo = 1
			End If
		End If
		
		recSet.Close()
		recSet = Nothing
	End Function
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Only drops the references and ignores any error; the connection is not closed here, so
	''' closing it stays with its owner.
	''' </summary>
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
		
		' -1 marks the database type as unset, and every query method checks for it.
		mTipoBanco = -1
		Class_Initialize_VB6()
	End Sub
	
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub

    ''' <summary>
    ''' Runs the same cleanup as the finalizer and then suppresses finalization, so the garbage
    ''' collector does not repeat it.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
