' Maps rows of AVD_COMPETENCIA_ITEM to o77ItemCompetencia objects. Carrega reads rows into an
' in-memory collection exposed through Itens, Item and Contador. Inclui, Edita and Exclui each
' write a single row, and Proximo suggests the next item code for a competency. Every public
' operation first needs a connection set through BDConexao and a database kind set through
' BDClasse, raising 1002 or 1020 otherwise, so both must be assigned before any call. Each
' statement uses % and $[...] markers and goes through oSQL.CR_Traduz; only CR_SQLGerado is
' executed, and a failed translation raises 1019 with the message and generated text.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Friend Class o77CadItemCompetencia
	Implements IDisposable
	
	'--------------------------------------------------------------------------------
	' VB Wrapper para a tabela AVD_COMPETENCIA_ITEM
	'
	' Criado em 04/09/2017 09:27:30
	'--------------------------------------------------------------------------------
	
	Const ctObj As String = "o77CadItemCompetencia:"
	''' <summary>
	''' ctObj is joined with the method name to form the error source, and ctErr is passed as the
	''' help-file argument of every Err.Raise in the class.
	''' </summary>
	Const ctErr As String = "HUMANUS"
	
	'Copie o bloco abaixo para cada objeto que deseja tratar erro
	Private mCodErro As Integer 'Número do ERRO Retornado
	Private mDescErro As String 'Descrição do ERRO Retornado
	Private mTipoErro As Short 'Tipo do Erro Retornado (VBA ERROR/SQL ERROR)
	
	''' <summary>
	''' Shared by every database method; set through BDConexao from outside the class.
	''' </summary>
	Private mCnx As ADODB.Connection 'Conexão em uso
	''' <summary>
	''' Holds a recordset only while Carrega runs; it is replaced at the start of each load and set
	''' to Nothing at its end.
	''' </summary>
	Private mDset As ADODB.Recordset 'Guarda registros da tabela
	''' <summary>
	''' Rebuilt from scratch on every Carrega, so items from an earlier load are dropped.
	''' </summary>
	Private mItens As Collection 'Coleção com todos os Objetos
	Private mOrdemSet As Short 'Ordem de Classificação
	''' <summary>
	''' The constructor sets -1 as "not configured", which blocks every database method until
	''' BDClasse assigns a value.
	''' </summary>
	Private mTipoBanco As Short 'SQL ORA ou RDB
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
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
	
	Public ReadOnly Property Itens() As Collection
		Get
			Itens = mItens
		End Get
	End Property
	
	''' <summary>
	''' Collection indices are 1-based, so valid values run from 1 to Contador.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77ItemCompetencia
		Get
			Item = mItens.Item(pIndice)
		End Get
	End Property
	
	Public ReadOnly Property Contador() As Short
		Get
			Contador = mItens.Count()
		End Get
	End Property
	
	''' <summary>
	''' A pCodItem above zero loads at most that one item; zero or a negative value loads every item
	''' of the competency, sorted by CodItem.
	''' </summary>
	Public Sub Carrega(ByVal pCodCompetencia As Short, ByVal pCodItem As Short)
		Dim obj As o77ItemCompetencia
		Dim rs As ADODB.Recordset = Nothing
		Dim sSql As String = ""
		
		If (mCnx Is Nothing) Then
			Err.Raise(1002, ctObj & "Carrega", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Carrega", , ctErr)
		End If
		
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		If Not (mItens Is Nothing) Then
			mItens = Nothing
		End If
		
		mItens = New Collection
		
		Err.Clear()
		
		sSql = "SELECT * FROM AVD_COMPETENCIA_ITEM"
		sSql = sSql & " WHERE CodCompetencia = %" & CStr(pCodCompetencia)
		If pCodItem > 0 Then
			sSql = sSql & " AND CodItem = %" & CStr(pCodItem)
		Else
			sSql = sSql & " Order By CodItem"
		End If
		
		With oSQL
			If .CR_Traduz(sSql, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
				' rs keeps a reference to this call's own recordset, so the loop can tell whether
				' a reentrant Carrega has replaced mDset.
				rs = mDset
			Else
				Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		Do While Not mDset.EOF
			
			obj = New o77ItemCompetencia
			
			' Prefixing "0" turns a Null key into "0" and a value such as 7 into "07", and both
			' are converted to numbers on assignment. The descriptions use "" instead, so Null
			' becomes an empty string.
			obj.CodCompetencia = 0 & mDset.Fields("CodCompetencia").Value
			obj.CodItem = 0 & mDset.Fields("CodItem").Value
			obj.Descricao01 = "" & mDset.Fields("Descricao01").Value
			obj.Descricao02 = "" & mDset.Fields("Descricao02").Value
			obj.Descricao03 = "" & mDset.Fields("Descricao03").Value
			obj.Descricao04 = "" & mDset.Fields("Descricao04").Value
			obj.Descricao05 = "" & mDset.Fields("Descricao05").Value
			obj.Descricao06 = "" & mDset.Fields("Descricao06").Value
			
			mItens.Add(obj)
			
			mDset.MoveNext()
			
			VBLibrary.VB6Methods.DoEvents6()
			
			' A handler may have started another load meanwhile; that load owns mDset and mItens now.
			If Not (mDset Is rs) Then
				rs.Close()
				Exit Sub
			End If
		Loop 
		
		' On a normal finish the recordset is closed and released, leaving only the filled
		' collection.
		mDset.Close()
		mDset = Nothing
		
	End Sub
	
	''' <summary>
	''' Raises 15 when a row with the same CodCompetencia and CodItem already exists; this is
	''' checked by a separate query before the insert.
	''' </summary>
	Public Sub Inclui(ByVal pObjeto As o77ItemCompetencia)
		
		Dim sSql As String = ""
		
		If (mCnx Is Nothing) Then
			Err.Raise(1002, ctObj & "Inclui", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Inclui", , ctErr)
		End If
		
		If BuscaChave(pObjeto.CodCompetencia, pObjeto.CodItem) Then
			mCodErro = 15
			Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
		End If
		
		sSql = "INSERT INTO AVD_COMPETENCIA_ITEM("
		sSql = sSql & "CodCompetencia,"
		sSql = sSql & "CodItem,"
		sSql = sSql & "Descricao01,"
		sSql = sSql & "Descricao02,"
		sSql = sSql & "Descricao03,"
		sSql = sSql & "Descricao04,"
		sSql = sSql & "Descricao05,"
		sSql = sSql & "Descricao06)"
		sSql = sSql & " VALUES ("
		
		With pObjeto
			sSql = sSql & "%" & CStr(.CodCompetencia) & ","
			sSql = sSql & "%" & CStr(.CodItem) & ","
			sSql = sSql & "$[" & .Descricao01 & "],"
			sSql = sSql & "$[" & .Descricao02 & "],"
			sSql = sSql & "$[" & .Descricao03 & "],"
			sSql = sSql & "$[" & .Descricao04 & "],"
			sSql = sSql & "$[" & .Descricao05 & "],"
			sSql = sSql & "$[" & .Descricao06 & "])"
		End With
		
		With oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Only the six descriptions are updated; the two codes locate the row and cannot be changed
	''' here. Raises 45 when no row has that key.
	''' </summary>
	Public Sub Edita(ByVal pObjeto As o77ItemCompetencia)
		
		Dim sSql As String = ""
		
		If (mCnx Is Nothing) Then
			Err.Raise(1002, ctObj & "Edita", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Edita", , ctErr)
		End If
		
		If Not BuscaChave(pObjeto.CodCompetencia, pObjeto.CodItem) Then
			mCodErro = 45
			Err.Raise(mCodErro, ctObj & "Edita", , ctErr)
		End If
		
		With pObjeto
			
			sSql = "UPDATE AVD_COMPETENCIA_ITEM SET "
			sSql = sSql & "Descricao01 =$[" & .Descricao01 & "],"
			sSql = sSql & "Descricao02 =$[" & .Descricao02 & "],"
			sSql = sSql & "Descricao03 =$[" & .Descricao03 & "],"
			sSql = sSql & "Descricao04 =$[" & .Descricao04 & "],"
			sSql = sSql & "Descricao05 =$[" & .Descricao05 & "],"
			sSql = sSql & "Descricao06 =$[" & .Descricao06 & "]"
			sSql = sSql & " WHERE CodCompetencia = %" & CStr(.CodCompetencia)
			sSql = sSql & " AND CodItem = %" & CStr(.CodItem)
			
		End With
		
		With oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Returns True when at least one row matches both codes, and closes the recordset before
	''' returning.
	''' </summary>
	Private Function BuscaChave(ByVal pCodCompetencia As Short, ByVal pCodItem As Short) As Boolean
		
		Dim sSql As String = ""
		
		If (mCnx Is Nothing) Then
			Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
		End If
		
		sSql = "SELECT * FROM AVD_COMPETENCIA_ITEM"
		sSql = sSql & " WHERE CodCompetencia = %" & CStr(pCodCompetencia)
		sSql = sSql & " AND CodItem = %" & CStr(pCodItem)
		
		Dim drs As ADODB.Recordset
		
		With oSQL
			If .CR_Traduz(sSql, False) Then
				drs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "BuscaChave", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If drs.EOF Then
			BuscaChave = False
		Else
			BuscaChave = True
		End If
		
		drs.Close()
		drs = Nothing
		
	End Function
	
	''' <summary>
	''' Unlike Inclui and Edita, no BuscaChave check is made before the delete statement runs.
	''' </summary>
	Public Sub Exclui(ByVal pObjeto As o77ItemCompetencia)
		
		Dim sSql As String = ""
		
		If (mCnx Is Nothing) Then
			Err.Raise(1002, ctObj & "Exclui", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Exclui", , ctErr)
		End If
		
		With pObjeto
			sSql = "DELETE FROM AVD_COMPETENCIA_ITEM"
			sSql = sSql & " WHERE CodCompetencia = %" & CStr(.CodCompetencia)
			sSql = sSql & " AND CodItem = %" & CStr(.CodItem)
			
		End With
		
		With oSQL
			If .CR_Traduz(sSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	
	''' <summary>
	''' Returns 1 when the competency has no items, because MAX then yields Null. Otherwise it
	''' returns MAX(CodItem)+1; for example, items 1, 2 and 4 give 5. The value -1 remains only if
	''' the query returns no row at all.
	''' </summary>
	Public Function Proximo(ByVal pCodCompetencia As Short) As Short
		
		Dim sSql As String = ""
		
		If (mCnx Is Nothing) Then
			Err.Raise(1002, ctObj & "Proximo", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Proximo", , ctErr)
		End If
		
		Proximo = -1
		
		sSql = "SELECT MAX(CodItem) as M FROM AVD_COMPETENCIA_ITEM"
		sSql = sSql & " WHERE CodCompetencia = %" & CStr(pCodCompetencia)
		
		Dim r As ADODB.Recordset
		
		With oSQL
			If .CR_Traduz(sSql, False) Then
				r = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & VB.vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If Not r.EOF Then
			
			If VB.IsDBNull(r.Fields("M").Value) Then
				Proximo = 1
			Else
				Proximo = r.Fields("M").Value + 1
			End If
			
		End If
		
		r.Close()
		r = Nothing
		
	End Function
	
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Only drops references; the connection, which was supplied through BDConexao, is not closed
	''' here.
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
		mTipoBanco = -1
		Class_Initialize_VB6()
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_VB6()
		MyBase.Finalize()
	End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not consulted, so explicit disposal and finalization run the same
    ''' cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
