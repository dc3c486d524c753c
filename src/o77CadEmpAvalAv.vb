Option Strict Off
Option Explicit On

Imports ADODB
Imports CRSql80
''' <summary>
''' Keeps the links between evaluators and companies in ADC_AVALIADOR_EMPRESA through an ADO
''' connection supplied by the caller. It uses the same guards as the concept class: error 1002
''' without a connection, 1020 while BDClasse is unset, and 1019 when CR_Traduz cannot translate the
''' SQL marked with % and $[...]. BuscaVincEmpresa fills the collection that AvaliadoresEmp, Item
''' and Contador read.
''' </summary>
Friend Class o77CadEmpAvalAv
	Implements IDisposable
	
	'Padrões para Tratamento de Erro
	'--------------------------------------------
	Private Const ctObj As String = "o77CadEmpAvalAv:"
	Private Const ctErr As String = "HUMANUS" 
	'--------------------------------------------
	
	Private mCodErro As Integer
	Private mDescErro As String
	Private mTipoErro As Short
	
	'Variável de conexão com o banco de dados
	Private mCnx As ADODB.Connection
	
	'Conjunto de registros
	Private mDset As ADODB.Recordset
	
	'Vínculo Empresas com Avaliadores
	Private mAvaliadoresEmp As Collection
	
	Private mOrdemSet As Short
	
	'Tipo de Banco de Dados
	Private mTipoBanco As Short
	
	''' <summary>
	''' The stored reference is the caller's connection, so ownership stays with the caller.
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
	
	Public ReadOnly Property AvaliadoresEmp() As Collection
		Get
			'Carrega os Avaliadores X Empresa
			AvaliadoresEmp = mAvaliadoresEmp
		End Get
	End Property
	
	''' <summary>
	''' Uses Collection indexing starting at 1 over the result of the last BuscaVincEmpresa call.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77AvalEmpAv
		Get
			'Carrega os Avaliadores X Empresa
			Item = mAvaliadoresEmp.Item(pIndice)
		End Get
	End Property
	
	''' <summary>
	''' Reads Count directly, so BuscaVincEmpresa must have run first; before that call the
	''' collection is Nothing.
	''' </summary>
	Public ReadOnly Property Contador() As Short
		Get
			Contador = mAvaliadoresEmp.Count
		End Get
	End Property
	
	'------------------------------------------------------
	Public Sub BuscaVincEmpresa(ByVal pCodAvaliador As Integer)
		Dim sSQL As String
		
		Dim oAvaliador As New o77AvalEmpAv
		
		' Recreating the collection before the query means a search with no rows leaves it empty,
		' and Contador then returns 0.
		mAvaliadoresEmp = New Collection
		
		sSQL = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "BuscaVincEmpresa", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, "BuscaVincEmpresa", , ctErr)
		End If
		
		' Lists companies through a LEFT JOIN with the link table, places pCodAvaliador in the
		' join condition and orders by company code; the text passes through CR_Traduz before it
		' is executed.
		sSQL = "SELECT DISTINCT E.empCodEmpresa, E.empRazaoSocial,AE.CodAvaliador "
		sSQL = sSQL & " FROM (EMPRESA E LEFT JOIN ADC_AVALIADOR_EMPRESA AE "
		sSQL = sSQL & " ON  (E.empCodEmpresa=AE.CodEmpresa NULL"
		sSQL = sSQL & " AND AE.CodAvaliador NULL=%" & UCase(CStr(pCodAvaliador)) & "))"
		sSQL = sSQL & " ORDER BY E.empCodEmpresa ASC"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQL) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "BuscaVincEmpresa", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If mDset.EOF Then
			mDset.Close()
			mDset = Nothing
			Exit Sub
		End If
		
		While Not mDset.EOF
			
			oAvaliador = New o77AvalEmpAv
			
			' A company with no matching link gives a Null CodAvaliador, which the "0" prefix
			' turns into 0.
			oAvaliador.CodEmpresa = CStr(mDset.Fields("EmpCodEmpresa").Value)
			oAvaliador.NomeEmp = CStr("" & mDset.Fields("empRazaoSocial").Value)
			oAvaliador.CodAvaliador = CInt(0 & mDset.Fields("CodAvaliador").Value)
			
			mAvaliadoresEmp.Add(oAvaliador)
			
			mDset.MoveNext()
		End While
		' mDset holds the recordset only while loading, and both the empty path and the filled
		' path close and release it.
		mDset.Close()
		
		mDset = Nothing
		
	End Sub
	
	
	Public Sub Inclui(ByVal pCodAval As Integer, ByVal pCodEmpresa As String)
		Dim sSQL As String
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Inclui", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Inclui", , ctErr)
		End If
		
		' An existing link for the same evaluator and company raises error 15 instead of inserting
		' a second row.
		If BuscaChave(pCodAval, pCodEmpresa) Then
			mCodErro = 15
			Err.Raise(mCodErro, ctObj & "Inclui", , ctErr)
		End If
		
		sSQL = "INSERT INTO ADC_AVALIADOR_EMPRESA("
		sSQL = sSQL & "CodAvaliador"
		sSQL = sSQL & ",CodEmpresa"
		sSQL = sSQL & ") VALUES ("
		sSQL = sSQL & "%" & CStr(pCodAval)
		sSQL = sSQL & ",$[" & pCodEmpresa & "]"
		sSQL = sSQL & ")"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Returns True when a row with this evaluator and company exists; Inclui relies on it to
	''' reject duplicates.
	''' </summary>
	Private Function BuscaChave(ByVal pCodAvaliador As Integer, ByVal pCodEmpresa As String) As Boolean
		
		Dim sSQL As String
		Dim recSet As ADODB.Recordset
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "BuscaChave", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "BuscaChave", , ctErr)
		End If
		
		sSQL = "SELECT * FROM ADC_AVALIADOR_EMPRESA"
		sSQL = sSQL & " WHERE CodAvaliador = %" & CStr(pCodAvaliador)
		sSQL = sSQL & " AND CodEmpresa = $[" & pCodEmpresa & "]"
		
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
	''' Deletes without checking first, so an absent link still executes and changes nothing.
	''' </summary>
	Public Sub Exclui(ByVal pCodAval As Integer, ByVal pCodEmpresa As String)
		Dim sSQL As String
		
		sSQL = ""
		If mCnx Is Nothing Then
			Err.Raise(1002, ctObj & "Exclui", , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, ctObj & "Exclui", , ctErr)
		End If
		
		sSQL = "DELETE FROM ADC_AVALIADOR_EMPRESA"
		sSQL = sSQL & " WHERE CodAvaliador = %" & CStr(pCodAval)
		sSQL = sSQL & " AND CodEmpresa = $[" & pCodEmpresa & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Drops the references and ignores any error; the connection itself is not closed here.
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

    ''' <summary>
    ''' Runs the finalizer's cleanup once and then suppresses finalization, so the cleanup is not
    ''' repeated.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
