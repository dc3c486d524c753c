' Loads, inserts, updates, deletes and numbers rows of the AVD_TENDENCIA table through an ADODB
' connection that the caller supplies. Every data method first checks that both the connection and
' the database type were set. It then builds a SQL string with the marker prefixes %, # and $[...]
' and passes it to oSQL.CR_Traduz. It executes the translated CR_SQLGerado, or raises error 1019
' with the translator's message and text if translation fails. Carrega fills the collection read
' through Tendencias, Item and Contador, while Inclui and Edita call BuscaChave to test the key
' before writing. BDConexao and BDClasse must be set before any of these calls.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic 'Autoupgrade
Friend Class o77CadTendencia
  Implements IDisposable
	
  Private Const ctObj As String = "o77CadTendencia:"
  Private Const ctErr As String = "HUMANUS"
	
  Private mCodErro As Integer
  Private mDescErro As String = ""
	
  Private mTipoErro As Short
	
  Private mCnx As ADODB.Connection = Nothing
  Private mDset As ADODB.Recordset = Nothing
  Private mTendencias As Collection
	
  Private mOrdemSet As Short
  ''' <summary>
  ''' -1 means the database type was never set; every data method raises 1020 while it stays -1.
  ''' </summary>
  Private mTipoBanco As Short = -1
	
  Public Property BDConexao() As ADODB.Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal Value As ADODB.Connection)
      ' mCnx ends up referring to the caller's connection object, so this class and the caller
      ' share one connection.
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
	
  Public ReadOnly Property Tendencias() As Collection
    Get
      Tendencias = mTendencias
    End Get
  End Property
  ''' <summary>
  ''' Collection indexing is 1-based, so valid indexes run from 1 to Contador.
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77Tendencia
    Get
      Item = mTendencias.Item(pIndice)
    End Get
  End Property
  ''' <summary>
  ''' Needs Carrega to have run first, because mTendencias is Nothing until then.
  ''' </summary>
  Public ReadOnly Property Contador() As Short
    Get
      Contador = mTendencias.Count
    End Get
  End Property
	
	
  ''' <summary>
  ''' A code above zero loads only that row. Zero or a negative code loads every row ordered by
  ''' CodTendencia. For example, Carrega(3) builds "SELECT * FROM AVD_TENDENCIA WHERE CodTendencia =
  ''' %3" before translation.
  ''' </summary>
  Public Sub Carrega(ByVal pCodTendencia As Short)
		
    Dim wTendencia As o77Tendencia
    Dim wSQL As String = ""
		
    If mCnx Is Nothing Then
      Err.Raise(1002, "o77CadTendencia:Carrega", Nothing, ctErr)
    End If
		
    If mTipoBanco = -1 Then
      Err.Raise(1020, "o77CadTendencia:Carrega", Nothing, ctErr)
    End If
		
    mDset = Nothing
    mDset = New ADODB.Recordset
		
    If Not mTendencias Is Nothing Then
			
      mTendencias = Nothing
			
    End If
    ' A fresh collection on each call means earlier results are replaced, not appended to.
    mTendencias = New Collection
		
    Err.Clear()
		
    wSQL = "SELECT * FROM AVD_TENDENCIA"
    If pCodTendencia > 0 Then
      wSQL = wSQL & " WHERE CodTendencia = %" & CStr(pCodTendencia)
    Else
      wSQL = wSQL & " Order By CodTendencia "
    End If
	
    With oSQL
      If .CR_Traduz(wSQL, False) Then
        mDset = mCnx.Execute(.CR_SQLGerado, Options:=0)
      Else
        Err.Raise(1019, "o77CadTendencia:Carrega", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
      End If
    End With
	
    Do Until mDset.EOF
      wTendencia = New o77Tendencia
			
      ' Prefixing 0 turns a DBNull into the string "0" and otherwise only adds a leading zero: a
      ' value of 7 becomes "07", which converts back to 7 on assignment under Option Strict Off.
      wTendencia.CodTendencia = 0 & mDset.Fields("CodTendencia").Value
      ' Concatenating with "" turns a DBNull text column into an empty string.
      wTendencia.Denominacao = "" & mDset.Fields("Denominacao").Value
      wTendencia.Descricao01 = "" & mDset.Fields("Descricao01").Value
      wTendencia.Descricao02 = "" & mDset.Fields("Descricao02").Value
      wTendencia.Descricao03 = "" & mDset.Fields("Descricao03").Value
      wTendencia.Descricao04 = "" & mDset.Fields("Descricao04").Value
      wTendencia.Descricao05 = "" & mDset.Fields("Descricao05").Value
      wTendencia.Descricao06 = "" & mDset.Fields("Descricao06").Value
      wTendencia.Quadrante = 0 & mDset.Fields("Quadrante").Value
      wTendencia.NotaMinima = 0 & mDset.Fields("NotaMinima").Value
      wTendencia.NotaMaxima = 0 & mDset.Fields("NotaMaxima").Value
      mTendencias.Add(wTendencia)
      mDset.MoveNext()
      VBLibrary.VB6Methods.DoEvents6()
				
    Loop 
		
    ' The recordset is closed and released once all rows are copied, so only the collection keeps
    ' the data.
    mDset.Close()
    mDset = Nothing
		
  End Sub
  Public Sub Inclui(ByVal pObjeto As o77Tendencia)
		
    Dim wSQL As String = ""
		
    If mCnx Is Nothing Then
      Err.Raise(1002, "o77CadTendencia:Inclui", Nothing, ctErr)
    End If
		
    If mTipoBanco = -1 Then
      Err.Raise(1020, "o77CadTendencia:Inclui", Nothing, ctErr)
    End If
		
    ' An existing code stops the insert with error 15 before any SQL is sent, and mCodErro keeps
    ' that code.
    If BuscaChave(pObjeto.CodTendencia) Then
      mCodErro = 15
      Err.Raise(mCodErro, "o77CadTendencia:Inclui", Nothing, ctErr)
    End If
		
    wSQL = "INSERT INTO AVD_TENDENCIA("
    wSQL = wSQL & "CodTendencia,"
    wSQL = wSQL & "Denominacao,"
    wSQL = wSQL & "Descricao01,"
    wSQL = wSQL & "Descricao02,"
    wSQL = wSQL & "Descricao03,"
    wSQL = wSQL & "Descricao04,"
    wSQL = wSQL & "Descricao05,"
    wSQL = wSQL & "Descricao06,"
    wSQL = wSQL & "Quadrante,"
    wSQL = wSQL & "NotaMinima,"
    wSQL = wSQL & "NotaMaxima)"
    wSQL = wSQL & " VALUES ("
    With pObjeto
      ' Values follow the column list order exactly, with each field wrapped in the same marker
      ' the other commands use for its column.
      wSQL = wSQL & "%" & CStr(.CodTendencia) & ","
      wSQL = wSQL & "$[" & .Denominacao & "],"
      wSQL = wSQL & "$[" & .Descricao01 & "],"
      wSQL = wSQL & "$[" & .Descricao02 & "],"
      wSQL = wSQL & "$[" & .Descricao03 & "],"
      wSQL = wSQL & "$[" & .Descricao04 & "],"
      wSQL = wSQL & "$[" & .Descricao05 & "],"
      wSQL = wSQL & "$[" & .Descricao06 & "],"
      wSQL = wSQL & "%" & CStr(.Quadrante) & ","
      wSQL = wSQL & "#" & CStr(.NotaMinima) & ","
      wSQL = wSQL & "#" & CStr(.NotaMaxima) & ")"
    End With
		 
    With oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado, Options:=-1)
      Else
        Err.Raise(1019, "o77CadTendencia:Inclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
      End If
    End With
  End Sub
  Public Sub Edita(ByVal pObjeto As o77Tendencia)
		
    Dim wSQL As String = ""
		
    If mCnx Is Nothing Then
      Err.Raise(1002, "o77CadTendencia:Edita", Nothing, ctErr)
    End If
		
    If mTipoBanco = -1 Then
      Err.Raise(1020, "o77CadTendencia:Edita", Nothing, ctErr)
    End If
		
    ' Updating requires the row to exist, otherwise error 45 is raised and nothing is written.
    If Not BuscaChave(pObjeto.CodTendencia) Then
      mCodErro = 45
      Err.Raise(mCodErro, "o77CadTendencia:Edita", Nothing, ctErr)
    End If
		
    With pObjeto
      wSQL = "UPDATE AVD_TENDENCIA SET "
      wSQL = wSQL & "Denominacao =$[" & .Denominacao & "],"
      wSQL = wSQL & "Descricao01 = $[" & .Descricao01 & "],"
      wSQL = wSQL & "Descricao02 = $[" & .Descricao02 & "],"
      wSQL = wSQL & "Descricao03 = $[" & .Descricao03 & "],"
      wSQL = wSQL & "Descricao04 = $[" & .Descricao04 & "],"
      wSQL = wSQL & "Descricao05 = $[" & .Descricao05 & "],"
      wSQL = wSQL & "Descricao06 = $[" & .Descricao06 & "],"
      wSQL = wSQL & "Quadrante = %" & CStr(.Quadrante) & ","
      wSQL = wSQL & "NotaMinima = #" & CStr(.NotaMinima) & ","
      wSQL = wSQL & "NotaMaxima = #" & CStr(.NotaMaxima)
      ' CodTendencia appears only in the WHERE clause, so an edit can never change a row's key.
      wSQL = wSQL & " WHERE CodTendencia = %" & CStr(.CodTendencia)
    End With
	 
    With oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado, Options:=-1)
      Else
        Err.Raise(1019, "o77CadTendencia:Edita", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
      End If
    End With
  End Sub
  ''' <summary>
  ''' Returns True when at least one row carries the given code; Inclui and Edita depend on it to
  ''' guard against duplicates and missing rows.
  ''' </summary>
  Private Function BuscaChave(ByVal pCodTendencia As Short) As Boolean
		
    Dim wSQL As String = ""
		
    If mCnx Is Nothing Then
      Err.Raise(1002, "o77CadTendencia:BuscaChave", Nothing, ctErr)
    End If
		
    If mTipoBanco = -1 Then
      Err.Raise(1020, "o77CadTendencia:BuscaChave", Nothing, ctErr)
    End If
		
    wSQL = "SELECT * FROM AVD_TENDENCIA"
    wSQL = wSQL & " WHERE CodTendencia = %" & CStr(pCodTendencia)
    Dim wDset As ADODB.Recordset = Nothing
		 
    With oSQL
      If .CR_Traduz(wSQL, False) Then
        wDset = mCnx.Execute(.CR_SQLGerado, Options:=0)
      Else
        Err.Raise(1019, "o77CadTendencia:BuscaChave", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
      End If
    End With
		
    ' An empty result means the code is free.
    If wDset.EOF Then
      BuscaChave = False
    Else
      BuscaChave = True
    End If
		
    wDset.Close()
    wDset = Nothing
		
  End Function
  ''' <summary>
  ''' No existence check is made, so a code that matches no row produces a DELETE that removes
  ''' nothing.
  ''' </summary>
  Public Sub Exclui(ByVal pObjeto As o77Tendencia)
		
    Dim wSQL As String = ""
		
    If mCnx Is Nothing Then
      Err.Raise(1002, "o77CadTendencia:Exclui", Nothing, ctErr)
    End If
		
    If mTipoBanco = -1 Then
      Err.Raise(1020, "o77CadTendencia:Exclui", Nothing, ctErr)
    End If
		
    With pObjeto
      wSQL = "DELETE FROM AVD_TENDENCIA"
      wSQL = wSQL & " WHERE CodTendencia = %" & CStr(.CodTendencia)
    End With
		 
    With oSQL
      If .CR_Traduz(wSQL, False) Then
        mCnx.Execute(.CR_SQLGerado, Options:=-1)
      Else
        Err.Raise(1019, "o77CadTendencia:Exclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
      End If
    End With
  End Sub
  ''' <summary>
  ''' Suggests the next code as the current maximum plus one, e.g. a maximum of 12 gives 13. If
  ''' another insert takes that code before Inclui runs, Inclui rejects it with error 15.
  ''' </summary>
  Public Function Proximo() As Short
		
    Dim wSQL As String = ""
		
    If mCnx Is Nothing Then
      Err.Raise(1002, "o77CadTendencia:Proximo", Nothing, ctErr)
    End If
		
    If mTipoBanco = -1 Then
      Err.Raise(1020, "o77CadTendencia:Proximo", Nothing, ctErr)
    End If
		
    ' Stays -1 only if the query returns no row at all.
    Proximo = -1
		
    wSQL = "SELECT MAX(CodTendencia) as M FROM AVD_TENDENCIA"
    Dim wDset As ADODB.Recordset = Nothing
	 
    With oSQL
      If .CR_Traduz(wSQL, False) Then
        wDset = mCnx.Execute(.CR_SQLGerado, Options:=0)
      Else
        Err.Raise(1019, "o77CadTendencia:Proximo", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
      End If
    End With
		
    If Not wDset.EOF Then
      ' MAX over an empty table yields NULL, so numbering starts at 1.
      If IsDBNull(wDset.Fields("M").Value) Then
        Proximo = 1
      Else
        Proximo = wDset.Fields("M").Value + 1
      End If
    End If
		
    wDset.Close()
    wDset = Nothing
		
  End Function
	
	
  Private Sub Class_Initialize_VB6()
  End Sub
  Public Sub New()
    MyBase.New()
    Class_Initialize_VB6()
  End Sub
	
  ''' <summary>
  ''' Errors while dropping the references are ignored so that teardown always runs to its end.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next
    mDset = Nothing
    mCnx = Nothing
  End Sub
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  ''' <summary>
  ''' The teardown runs whatever the value of disposing, dropping the recordset and connection
  ''' references.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
End Class
