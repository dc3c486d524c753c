Option Strict Off
Option Explicit On
''' <summary>
''' Reads and writes rows of AVD_FICHA_GESTAO_CORPO_META, keyed by Edicao, CodEmpresa, NroFilial,
''' P_EmpLotac and CodLotacao plus CodMeta, and passes them to and from callers as
''' o77FichaGestaoCorpoMeta objects. Callers must set BDConexao and BDClasse first, because every
''' query method raises error 1002 or 1020 otherwise. Each method builds SQL text with $[ ] around
''' text values, % before numbers and @ before dates, and hands it to CR77Lib.oSQL.CR_Traduz. The
''' result in CR_SQLGerado runs on the shared connection only when that call succeeds; otherwise the
''' method raises 1019 with the message and the generated text. Carrega fills the collection read
''' through FichasGestaoCorpoMetas and Contador, while CalculaSoma and ContaMetas total the weights
''' and count the goals of one key.
''' </summary>
Friend Class o77CadFichaGestaoCorpoMeta
	Implements IDisposable
	
	''' <summary>
	''' Prefix for the Source of every raised error; each method appends its own name, so callers
	''' can tell which method failed.
	''' </summary>
	Const ctObj As String = "o77CadFichaGestaoCorpoMeta:"
	''' <summary>
	''' Passed as the fourth Err.Raise argument in every error this class raises.
	''' </summary>
	Const ctErr As String = "HUMANUS"
	
	Private mCodErro As Integer
	Private mDescErro As String = ""
	Private mTipoErro As Short
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Built only by Carrega; it is reset to Nothing at the start of each load and stays Nothing if
	''' that load finds no rows.
	''' </summary>
	Private mFichasGestaoCorpoMetas As Collection
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means BDClasse was never set; every data method refuses to run in that state with error
	''' 1020.
	''' </summary>
	Private mTipoBanco As Short = -1
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' The new Connection is replaced at once by the caller's object, so the class keeps
			' the caller's connection rather than one of its own.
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
	
	Public ReadOnly Property FichasGestaoCorpoMetas() As Collection
		Get
			FichasGestaoCorpoMetas = mFichasGestaoCorpoMetas
		End Get
	End Property
	
	Public ReadOnly Property Contador() As Short
		Get
			' When nothing is loaded the getter never assigns, so the Short default of 0 is
			' returned.
			If Not mFichasGestaoCorpoMetas Is Nothing Then Contador = mFichasGestaoCorpoMetas.Count
		End Get
	End Property
	
	''' <summary>
	''' Sums Peso over every goal sharing pObjeto's five-column key; CodMeta is not part of the
	''' filter.
	''' </summary>
	Public Function CalculaSoma(ByVal pObjeto As o77FichaGestaoCorpoMeta) As Double
		Dim sSQL As String = ""
		Dim rs As ADODB.Recordset
		
		If mCnx Is Nothing Then _
			Err.Raise(1002, ctObj & "CalculaSoma", , ctErr)
		
		If mTipoBanco = -1 Then _
			Err.Raise(1020, ctObj & "CalculaSoma", , ctErr)
		
		With pObjeto
			
			sSQL = "SELECT SUM(Peso) AS Soma"
			sSQL = sSQL & " FROM "
			sSQL = sSQL & "AVD_FICHA_GESTAO_CORPO_META"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & "Edicao = $[" & .Edicao & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodEmpresa = $[" & .CodEmpresa & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "NroFilial = %" & .NroFilial
			sSQL = sSQL & " AND "
			sSQL = sSQL & "P_EmpLotac = $[" & .P_EmpLotac & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodLotacao = $[" & .CodLotacao & "]"
			
			' Only when CR_Traduz accepts the text is CR_SQLGerado executed; otherwise error 1019
			' carries CR_MsgErro plus the generated text.
			If CR77Lib.oSQL.CR_Traduz(sSQL) Then
				rs = mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "CalculaSoma", CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, ctErr)
			End If
			
		End With
		
		
		If rs.EOF Then
			CalculaSoma = 0
		Else
			' Prefixing 0 turns a NULL sum from no matching rows into "0", giving 0; a sum of 30
			' becomes "030", which converts back to 30.
			CalculaSoma = 0 & rs("Soma").Value
		End If
		
		rs.Close()
		rs = Nothing
		
	End Function

	
	''' <summary>
	''' A pCodMeta above 0 narrows the load to that single goal; 0 or a negative value loads every
	''' goal of the key.
	''' </summary>
	Public Sub Carrega(ByVal pEdicao As String, ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pP_EmpLotac As String, ByVal pCodLotacao As String, ByVal pCodMeta As Short)
		
		Dim sSQL As String = ""
		Dim rs As ADODB.Recordset
		Dim oFichaGestaoCorpoMeta As o77FichaGestaoCorpoMeta
		
		If mCnx Is Nothing Then _
			Err.Raise(1002, ctObj & "Carrega", , ctErr)
		
		If mTipoBanco = -1 Then _
			Err.Raise(1020, ctObj & "Carrega", , ctErr)
		
		' Cleared first so that a load returning no rows leaves Nothing instead of the previous
		' result.
		mFichasGestaoCorpoMetas = Nothing
		sSQL = "SELECT AVD_FICHA_GESTAO_CORPO_META.*, AVD_META.Denominacao"
		sSQL = sSQL & " FROM "
		sSQL = sSQL & "("
		' The inner join on five matching columns drops any form row without a matching AVD_META
		' entry and supplies Denominacao for DenMeta.
		sSQL = sSQL & "AVD_FICHA_GESTAO_CORPO_META INNER JOIN AVD_META ON "
		sSQL = sSQL & "AVD_FICHA_GESTAO_CORPO_META.CodMeta = AVD_META.CodMeta"
		sSQL = sSQL & " AND "
		sSQL = sSQL & "AVD_FICHA_GESTAO_CORPO_META.CodLotacao = AVD_META.Codlotacao"
		sSQL = sSQL & " AND "
		sSQL = sSQL & "AVD_FICHA_GESTAO_CORPO_META.P_EmpLotac = AVD_META.P_EmpLotac"
		sSQL = sSQL & " AND "
		sSQL = sSQL & "AVD_FICHA_GESTAO_CORPO_META.NroFilial = AVD_META.NroFilial"
		sSQL = sSQL & " AND "
		sSQL = sSQL & "AVD_FICHA_GESTAO_CORPO_META.CodEmpresa = AVD_META.CodEmpresa"
		sSQL = sSQL & ") "
		sSQL = sSQL & " WHERE "
		' Edicao stays unqualified, while the other key columns are qualified with the form table
		' because AVD_META carries columns with the same names.
		sSQL = sSQL & "Edicao = $[" & pEdicao & "]"
		sSQL = sSQL & " AND AVD_FICHA_GESTAO_CORPO_META.CodEmpresa = $[" & pCodEmpresa & "]"
		sSQL = sSQL & " AND AVD_FICHA_GESTAO_CORPO_META.NroFilial = %" & pNroFilial
		sSQL = sSQL & " AND AVD_FICHA_GESTAO_CORPO_META.P_EmpLotac = $[" & pP_EmpLotac & "]"
		sSQL = sSQL & " AND AVD_FICHA_GESTAO_CORPO_META.CodLotacao = $[" & pCodLotacao & "]"
		
		If pCodMeta > 0 Then
			sSQL = sSQL & " AND AVD_FICHA_GESTAO_CORPO_META.CodMeta = %" & pCodMeta
		End If
		
		sSQL = sSQL & " ORDER BY AVD_FICHA_GESTAO_CORPO_META.CodMeta ASC"
		
		If CR77Lib.oSQL.CR_Traduz(sSQL) Then
			rs = mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado, , 0)
		Else
			Err.Raise(1019, ctObj & "Carrega", CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, ctErr)
		End If
		
		If Not rs.EOF Then
			
			mFichasGestaoCorpoMetas = New Collection
			
			Do While Not rs.EOF
				
				oFichaGestaoCorpoMeta = New o77FichaGestaoCorpoMeta
				
				' Concatenating with "" or 0 turns NULL fields into an empty string or 0 before
				' assignment.
				oFichaGestaoCorpoMeta.Edicao = "" & rs("Edicao").Value
				oFichaGestaoCorpoMeta.CodEmpresa = "" & rs("CodEmpresa").Value
				oFichaGestaoCorpoMeta.NroFilial = 0 & rs("NroFilial").Value
				oFichaGestaoCorpoMeta.P_EmpLotac = "" & rs("P_EmpLotac").Value
				oFichaGestaoCorpoMeta.CodLotacao = "" & rs("CodLotacao").Value
				
				oFichaGestaoCorpoMeta.CodMeta = 0 & rs("CodMeta").Value
				oFichaGestaoCorpoMeta.DenMeta = "" & rs("Denominacao").Value
				oFichaGestaoCorpoMeta.DataInicial = "" & rs("DataInicial").Value
				oFichaGestaoCorpoMeta.DataFinal = "" & rs("DataFinal").Value
				oFichaGestaoCorpoMeta.Peso = 0 & rs("Peso").Value
				
				oFichaGestaoCorpoMeta.Indicador = "" & rs("Indicador").Value
				oFichaGestaoCorpoMeta.Comentario = "" & rs("Comentario").Value
				
				' Items are added without keys, in CodMeta order from the ORDER BY.
				mFichasGestaoCorpoMetas.Add(oFichaGestaoCorpoMeta)
				
				rs.MoveNext()
				
			Loop 
			
		End If
		
		rs.Close()
		rs = Nothing
		
	End Sub
	
	''' <summary>
	''' Counts the goals stored under pObjeto's five-column key; a Nothing pObjeto returns the
	''' default 0 without querying.
	''' </summary>
	Public Function ContaMetas(ByVal pObjeto As o77FichaGestaoCorpoMeta) As Short
		
		Dim sSQL As String = ""
		Dim rs As ADODB.Recordset
		
		If mCnx Is Nothing Then _
			Err.Raise(1002, ctObj & "ContaMetas", , ctErr)
		
		If mTipoBanco = -1 Then _
			Err.Raise(1020, ctObj & "ContaMetas", , ctErr)
		
		If pObjeto Is Nothing Then Exit Function
		
		With pObjeto
			
			sSQL = "SELECT COUNT(*) AS TotReg"
			sSQL = sSQL & " FROM "
			sSQL = sSQL & "AVD_FICHA_GESTAO_CORPO_META"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & "Edicao = $[" & .Edicao & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodEmpresa = $[" & .CodEmpresa & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "NroFilial = %" & .NroFilial
			sSQL = sSQL & " AND "
			sSQL = sSQL & "P_EmpLotac = $[" & .P_EmpLotac & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodLotacao = $[" & .CodLotacao & "]"
			
			If CR77Lib.oSQL.CR_Traduz(sSQL) Then
				rs = mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, ctObj & "ContaMetas", CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, ctErr)
			End If
			
		End With
		
		If rs.EOF Then
			ContaMetas = 0
		Else
			' Uses the same 0 prefix as CalculaSoma; COUNT(*) without GROUP BY yields one row, so
			' the EOF branch is only a fallback.
			ContaMetas = 0 & rs("TotReg").Value
		End If
		
		rs.Close()
		rs = Nothing
		
	End Function
	
	''' <summary>
	''' Inserts one goal row with all six key columns; a date that IsDate6 rejects is written as
	''' NULL.
	''' </summary>
	Public Sub Inclui(ByVal pObjeto As o77FichaGestaoCorpoMeta)
		
		Dim sSQL As String = ""
		
		If mCnx Is Nothing Then _
			Err.Raise(1002, ctObj & "Inclui", , ctErr)
		
		If mTipoBanco = -1 Then _
			Err.Raise(1020, ctObj & "Inclui", , ctErr)
		
		With pObjeto
			
			sSQL = "INSERT INTO AVD_FICHA_GESTAO_CORPO_META "
			sSQL = sSQL & "("
			sSQL = sSQL & "Edicao"
			sSQL = sSQL & ",CodEmpresa"
			sSQL = sSQL & ",NroFilial"
			sSQL = sSQL & ",P_EmpLotac"
			sSQL = sSQL & ",CodLotacao"
			sSQL = sSQL & ",CodMeta"
			sSQL = sSQL & ",DataInicial"
			sSQL = sSQL & ",DataFinal"
			sSQL = sSQL & ",Peso"
			sSQL = sSQL & ",Indicador"
			sSQL = sSQL & ",Comentario"
			sSQL = sSQL & ")"
			
			sSQL = sSQL & " VALUES "
			
			sSQL = sSQL & "("
			sSQL = sSQL & "$[" & .Edicao & "]"
			sSQL = sSQL & ",$[" & .CodEmpresa & "]"
			sSQL = sSQL & ",%" & .NroFilial
			sSQL = sSQL & ",$[" & .P_EmpLotac & "]"
			sSQL = sSQL & ",$[" & .CodLotacao & "]"
			sSQL = sSQL & ",%" & .CodMeta
			If VBLibrary.VB6Methods.IsDate6(.DataInicial) Then
				sSQL = sSQL & ",@" & .DataInicial
			Else
				sSQL = sSQL & ",NULL"
			End If
			If VBLibrary.VB6Methods.IsDate6(.DataFinal) Then
				sSQL = sSQL & ",@" & .DataFinal
			Else
				sSQL = sSQL & ",NULL"
			End If
			sSQL = sSQL & ",%" & .Peso
			sSQL = sSQL & ",$[" & .Indicador & "]"
			sSQL = sSQL & ",$[" & .Comentario & "]"
			
			sSQL = sSQL & ")"
			
			If CR77Lib.oSQL.CR_Traduz(sSQL) Then
				Call mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado, , -1)
			Else
				Err.Raise(1019, ctObj & "Inclui", CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, ctErr)
			End If
			
		End With
		
	End Sub
	
	''' <summary>
	''' Updates the row matched by the full six-column key, always overwriting Peso, Indicador and
	''' Comentario.
	''' </summary>
	Public Sub Edita(ByVal pObjeto As o77FichaGestaoCorpoMeta)
		
		Dim sSQL As String = ""
		
		If mCnx Is Nothing Then _
			Err.Raise(1002, ctObj & "Edita", , ctErr)
		
		If mTipoBanco = -1 Then _
			Err.Raise(1020, ctObj & "Edita", , ctErr)
		
		With pObjeto
			
			sSQL = "UPDATE AVD_FICHA_GESTAO_CORPO_META SET "
			sSQL = sSQL & "Peso = %" & .Peso
			' A date that IsDate6 rejects is left out of the SET list, so the stored value is kept
			' instead of becoming NULL as it would in Inclui.
			If VBLibrary.VB6Methods.IsDate6(.DataInicial) Then sSQL = sSQL & ",DataInicial = @" & .DataInicial
			If VBLibrary.VB6Methods.IsDate6(.DataFinal) Then sSQL = sSQL & ",DataFinal = @" & .DataFinal
			sSQL = sSQL & ",Indicador = $[" & .Indicador & "]"
			sSQL = sSQL & ",Comentario = $[" & .Comentario & "]"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & "Edicao = $[" & .Edicao & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodEmpresa = $[" & .CodEmpresa & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "NroFilial = %" & .NroFilial
			sSQL = sSQL & " AND "
			sSQL = sSQL & "P_EmpLotac = $[" & .P_EmpLotac & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodLotacao = $[" & .CodLotacao & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodMeta = %" & .CodMeta
			
			If CR77Lib.oSQL.CR_Traduz(sSQL) Then
				Call mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado, , -1)
			Else
				Err.Raise(1019, ctObj & "Edita", CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, ctErr)
			End If
			
		End With
		
	End Sub
	
	''' <summary>
	''' Deletes the rows matching all six key columns taken from pObjeto.
	''' </summary>
	Public Sub Exclui(ByVal pObjeto As o77FichaGestaoCorpoMeta)
		
		Dim sSQL As String = ""
		
		If mCnx Is Nothing Then _
			Err.Raise(1002, ctObj & "Exclui", , ctErr)
		
		If mTipoBanco = -1 Then _
			Err.Raise(1020, ctObj & "Exclui", , ctErr)
		
		With pObjeto
			
			sSQL = "DELETE FROM AVD_FICHA_GESTAO_CORPO_META"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & "Edicao = $[" & .Edicao & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodEmpresa = $[" & .CodEmpresa & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "NroFilial = %" & .NroFilial
			sSQL = sSQL & " AND "
			sSQL = sSQL & "P_EmpLotac = $[" & .P_EmpLotac & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodLotacao = $[" & .CodLotacao & "]"
			sSQL = sSQL & " AND "
			sSQL = sSQL & "CodMeta = %" & .CodMeta
			
			If CR77Lib.oSQL.CR_Traduz(sSQL) Then
				Call mCnx.Execute(CR77Lib.oSQL.CR_SQLGerado, , -1)
			Else
				Err.Raise(1019, ctObj & "Exclui", CR77Lib.oSQL.CR_MsgErro & vbNewLine & CR77Lib.oSQL.CR_SQLGerado, ctErr)
			End If
			
		End With
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	''' <summary>
	''' Only drops this object's reference to the connection; Close is not called on it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		mCnx = Nothing
		
	End Sub
	
	''' <summary>
	''' Class_Initialize_VB6 is empty, so a new instance holds only the field initializers, with
	''' mTipoBanco at -1 until BDClasse is set.
	''' </summary>
	Public Sub New()
		Call Class_Initialize_VB6()
	End Sub
	
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' The disposing flag is ignored, so both Dispose paths run the same cleanup.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Call Class_Terminate_VB6()
	End Sub
	
End Class
