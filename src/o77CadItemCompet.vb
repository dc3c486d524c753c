' Reads and writes competence items in ADC_COMPETENCIA_ITEM over an ADO connection that the caller
' supplies. The caller must set BDConexao and BDClasse before using any of the five data methods,
' because each of them raises 1002 or 1020 otherwise. Carrega fills Itens with o77ItemCompet
' objects, and Item and Contador then read from that collection. Inclui, Edita and Exclui each
' write one row keyed by competence code plus item code, and Inclui and Edita first ask BuscaChave
' whether that key exists. Their SQL uses $[...] and % markers and is passed through
' CR77Lib.oSQL.CR_Traduz, whose generated text is what actually runs. The constructor probes once
' for the Desativada column, and Carrega, Inclui and Edita include or omit that column based on
' the result.
Option Strict Off
Option Explicit On

Friend Class o77CadItemCompet
	Implements System.IDisposable
	
	Private Const ctObj As String = "o77CadItemCompet:"
	''' <summary>
	''' ctErr goes in the HelpFile position of every Err.Raise here; the description is left Nothing
	''' except for error 1019.
	''' </summary>
	Private Const ctErr As String = "HUMANUS"
	
	''' <summary>
	''' Holds the last business error code raised: 15 from Inclui when the key already exists, 45
	''' from Edita when it does not.
	''' </summary>
	Private mCodErro As Integer
	Private mDescErro As String = ""
	Private mTipoErro As Short
	
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	Private mItens As Collection
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means BDClasse has not been set, and every data method except the two f-prefixed helpers
	''' raises error 1020 while it stays -1.
	''' </summary>
	Private mTipoBanco As Short = - 1
	
	''' <summary>
	''' Set by the constructor from a schema probe. When False, Carrega, Inclui and Edita leave
	''' Desativada out of their SQL, and loaded items keep Desativada = 0.
	''' </summary>
	Private bExisteDesativada As Boolean
	
	
	''' <summary>
	''' After the setter, mCnx refers to the caller's connection object, on which Carrega, Inclui,
	''' Edita, Exclui and BuscaChave execute their SQL.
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
	''' Only whether the value differs from -1 is checked in this class; fCodItemNumerico reads its
	''' database class from CR77LibLogin.HSIS instead.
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
	''' Nothing until the first Carrega. Each Carrega assigns a new collection, so a reference taken
	''' earlier keeps the older items.
	''' </summary>
	Public ReadOnly Property Itens() As Collection
		Get
			Itens = mItens
		End Get
	End Property
	
	''' <summary>
	''' Indexes the loaded collection from 1, as a Visual Basic Collection does. With three items
	''' loaded, Item(1) is the first row read and Item(4) raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77ItemCompet
		Get
			item = CType(mItens.Item(pIndice), o77ItemCompet)
		End Get
	End Property
	
	''' <summary>
	''' Requires Carrega to have run first, because mItens starts as Nothing.
	''' </summary>
	Public ReadOnly Property Contador() As Short
		Get
			Contador = mItens.Count
		End Get
	End Property
	
	''' <summary>
	''' Loads the items of one competence, each joined with ADC_COMPETENCIA to get the competence
	''' name. An empty pCodItem reads every item of the competence; otherwise only rows with that
	''' code are read. Every error, including the 1002, 1020 and 1019 raised here, goes to
	''' Trata_erro, which shows a message box and does not pass the error to the caller.
	''' </summary>
	Public Sub Carrega(ByVal pCodCompetencia As String, ByVal pCodItem As String, Optional ByVal pSomenteAtivas As Boolean = False)
		
		On Error GoTo Trata_erro
		
		Dim sSQL As String
		Dim dSet As ADODB.Recordset
		Dim oCompetItem As o77ItemCompet
		
		sSQL = ""
		
		If mCnx Is Nothing Then
			Call Err.Raise(1002, "o77CadItemCompet:Carrega", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Call Err.Raise(1020, "o77CadItemCompet:Carrega", Nothing, ctErr, Nothing)
		End If
		
		' The collection is replaced before querying, so after a failed load Itens holds only the
		' rows added before the failure, not the previous result.
		If Not mItens Is Nothing Then
			mItens = Nothing
		End If
		mItens = New Collection
		
		Err.Clear()
		sSQL = "SELECT ADC_COMPETENCIA_ITEM.CodCompetencia, CodItem, ADC_COMPETENCIA_ITEM.Denominacao as DenominacaoItem,"
		sSQL = sSQL & " ADC_COMPETENCIA.Denominacao as DenominacaoCompet, CodGrupoConceitos, "
		sSQL = sSQL & " ADC_COMPETENCIA_ITEM.Descricao01, ADC_COMPETENCIA_ITEM.Descricao02, ADC_COMPETENCIA_ITEM.Descricao03, "
		sSQL = sSQL & " ADC_COMPETENCIA_ITEM.Descricao04, ADC_COMPETENCIA_ITEM.Descricao05, ADC_COMPETENCIA_ITEM.Descricao06"
		If bExisteDesativada Then
			sSQL = sSQL & ",ADC_COMPETENCIA_ITEM.Desativada "
		End If
		sSQL = sSQL & " FROM ADC_COMPETENCIA_ITEM, ADC_COMPETENCIA"
		
		sSQL = sSQL & " WHERE ADC_COMPETENCIA_ITEM.CodCompetencia = $[" & pCodCompetencia & "]"
		
		sSQL = sSQL & " AND ADC_COMPETENCIA_ITEM.CodCompetencia = ADC_COMPETENCIA.CodCompetencia"
		
		' The active-only filter needs the column to exist; on a schema without Desativada,
		' pSomenteAtivas has no effect and all items come back.
		If bExisteDesativada And pSomenteAtivas Then sSQL = sSQL & " AND ADC_COMPETENCIA_ITEM.Desativada <> %1"
		
		' ORDER BY must follow every WHERE condition, so it is appended last and only when the
		' whole competence is listed.
		If pCodItem <> "" Then
			sSQL = sSQL & " AND CodItem = $[" & pCodItem & "]"
		Else
			sSQL = sSQL & " Order By CodItem ASC"
		End If
		
		With CR77Lib.oSQL
			' On success CR_SQLGerado holds the SQL that runs; on failure error 1019 carries
			' CR_MsgErro plus the generated text.
			If .CR_Traduz(sSQL, False) Then
				dSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call Err.Raise(1019, "o77CadItemCompet:Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		' Each field is read as "" & value so that a Null column becomes an empty string instead
		' of raising.
		Do While Not dSet.EOF
			oCompetItem = New o77ItemCompet
			oCompetItem.CodCompetencia = "" & dSet.Fields("CodCompetencia").Value
			oCompetItem.CodItem = "" & dSet.Fields("CodItem").Value
			oCompetItem.Denominacao = "" & dSet.Fields("DenominacaoItem").Value
			oCompetItem.Descricao01 = "" & dSet.Fields("Descricao01").Value
			oCompetItem.Descricao02 = "" & dSet.Fields("Descricao02").Value
			oCompetItem.Descricao03 = "" & dSet.Fields("Descricao03").Value
			oCompetItem.Descricao04 = "" & dSet.Fields("Descricao04").Value
			oCompetItem.Descricao05 = "" & dSet.Fields("Descricao05").Value
			oCompetItem.Descricao06 = "" & dSet.Fields("Descricao06").Value
			oCompetItem.CodGrupoConceitos = "" & dSet.Fields("CodGrupoConceitos").Value
			' 0 & value builds a string that is then converted to Short: a stored 1 gives "01",
			' which becomes 1, and Null gives "0", which becomes 0.
			If bExisteDesativada Then oCompetItem.Desativada = 0 & dSet.Fields("Desativada").Value
			oCompetItem.CompetenciaDenominacao = "" & dSet.Fields("DenominacaoCompet").Value
			mItens.Add(oCompetItem)
			dSet.MoveNext()
			' Lets the user interface process pending messages while a long list loads.
			VBLibrary.VB6Methods.DoEvents6()
		Loop 
		
Trata_Saida: 
		' dSet is still Nothing when the failure came before Execute, hence the guard before
		' Close.
		If Not dSet Is Nothing AndAlso dSet.State = ADODB.ObjectStateEnum.adStateOpen Then dSet.Close()
		dSet = Nothing
		Exit Sub
Trata_erro: 
		VBLibrary.VB6Methods.MsgBox6(Err.Number & " - " & Err.Description, MsgBoxStyle.Critical, "Aviso")
		Resume Trata_Saida
	End Sub
	
	''' <summary>
	''' Inserts one item row. With no error handler, error 15 for an existing key and the 1002, 1020
	''' and 1019 errors reach the caller, and nothing is written in those cases.
	''' </summary>
	Public Sub Inclui(ByVal pObjeto As o77ItemCompet)
		' ---------------------------------------------------------------------
		' VERSAO: VB-6.0
		' OBJETIVOS: Inclui a Competencia aqui detalhada
		' ---------------------------------------------------------------------
		
		Dim sSQL As String
		sSQL = ""
		
		If mCnx Is Nothing Then
			Call Err.Raise(1002, "o77CadItemCompet:Inclui", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Call Err.Raise(1020, "o77CadItemCompet:Inclui", Nothing, ctErr, Nothing)
		End If
		
		If BuscaChave(pObjeto.CodCompetencia, pObjeto.CodItem) Then
			mCodErro = 15
			Call Err.Raise(mCodErro, "o77CadItemCompet:Inclui", Nothing, ctErr, Nothing)
		End If
		
		' The column list here and the value list below must keep the same order and count;
		' Desativada joins both lists under the same flag.
		sSQL = "INSERT INTO ADC_COMPETENCIA_ITEM("
		sSQL = sSQL & "CodCompetencia,"
		sSQL = sSQL & "CodItem,"
		sSQL = sSQL & "Denominacao,"
		sSQL = sSQL & "Descricao01,"
		sSQL = sSQL & "Descricao02,"
		sSQL = sSQL & "Descricao03,"
		sSQL = sSQL & "Descricao04,"
		sSQL = sSQL & "Descricao05,"
		sSQL = sSQL & "Descricao06,"
		sSQL = sSQL & "CodGrupoConceitos"
		If bExisteDesativada Then sSQL = sSQL & ",Desativada"
		sSQL = sSQL & ") VALUES ("
		
		With pObjeto
			sSQL = sSQL & "$[" & .CodCompetencia & "],"
			sSQL = sSQL & "$[" & .CodItem & "],"
			sSQL = sSQL & "$[" & .Denominacao & "],"
			sSQL = sSQL & "$[" & .Descricao01 & "],"
			sSQL = sSQL & "$[" & .Descricao02 & "],"
			sSQL = sSQL & "$[" & .Descricao03 & "],"
			sSQL = sSQL & "$[" & .Descricao04 & "],"
			sSQL = sSQL & "$[" & .Descricao05 & "],"
			sSQL = sSQL & "$[" & .Descricao06 & "],"
			sSQL = sSQL & "$[" & .CodGrupoConceitos & "]"
			' Desativada is written with the % marker, the same one Carrega uses for its
			' comparison, instead of inside $[...].
			If bExisteDesativada Then sSQL = sSQL & ",%" & CStr(.Desativada)
		End With
		
		sSQL = sSQL & ")"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call Err.Raise(1019, "o77CadItemCompet:Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Rewrites every non-key column of an existing item; CodCompetencia and CodItem appear only in
	''' the WHERE clause, so this method cannot change an item's key. Raises error 45 to the caller
	''' when BuscaChave finds no row.
	''' </summary>
	Public Sub Edita(ByVal pObjeto As o77ItemCompet)
		' ---------------------------------------------------------------------
		' VERSAO: VB-6.0
		' OBJETIVOS: Edita a Competencia aqui detalhada
		' ---------------------------------------------------------------------
		
		Dim sSQL As String
		sSQL = ""
		
		If mCnx Is Nothing Then
			Call Err.Raise(1002, "o77CadItemCompet:Edita", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Call Err.Raise(1020, "o77CadItemCompet:Edita", Nothing, ctErr, Nothing)
		End If
		
		If BuscaChave(pObjeto.CodCompetencia, pObjeto.CodItem) = False Then
			mCodErro = 45 'Registro nao cadastrado
			Call Err.Raise(mCodErro, "o77CadItemCompet:Edita", Nothing, ctErr, Nothing)
		End If
		
		With pObjeto
			
			sSQL = "UPDATE ADC_COMPETENCIA_ITEM SET "
			sSQL = sSQL & "Denominacao =$[" & .Denominacao & "],"
			sSQL = sSQL & "Descricao01 =$[" & .Descricao01 & "],"
			sSQL = sSQL & "Descricao02 =$[" & .Descricao02 & "],"
			sSQL = sSQL & "Descricao03 =$[" & .Descricao03 & "],"
			sSQL = sSQL & "Descricao04 =$[" & .Descricao04 & "],"
			sSQL = sSQL & "Descricao05 =$[" & .Descricao05 & "],"
			sSQL = sSQL & "Descricao06 =$[" & .Descricao06 & "],"
			sSQL = sSQL & "CodGrupoConceitos = $[" & .CodGrupoConceitos & "]"
			If bExisteDesativada Then sSQL = sSQL & ",Desativada = %" & CStr(.Desativada)
			sSQL = sSQL & " WHERE CodCompetencia = $[" & .CodCompetencia & "]"
			sSQL = sSQL & " AND CodItem = $[" & pObjeto.CodItem & "]"
			
		End With 
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call Err.Raise(1019, "o77CadItemCompet:Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Returns True when at least one row matches both codes. It has no handler, so setup errors,
	''' connection errors and CR_Traduz errors pass up to Inclui or Edita.
	''' </summary>
	Private Function BuscaChave(ByVal pCodCompetencia As String, ByVal pCodItem As String) As Boolean
		' ---------------------------------------------------------------------
		' VERSAO: VB-6.0
		' OBJETIVOS : Recupera uma determinada Competencia a partir de um ID
		'             Caso nao ache, retorna FALSE
		' OBSERVAÇÃO: Nao deve setar mCodErro caso nao ache o Expert
		' ---------------------------------------------------------------------
		
		Dim dSet As ADODB.Recordset
		Dim sSQL As String
		sSQL = ""
		
		If mCnx Is Nothing Then
			Call Err.Raise(1002, "o77CadItemCompet:BuscaChave", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Call Err.Raise(1020, "o77CadItemCompet:BuscaChave", Nothing, ctErr, Nothing)
		End If
		
		sSQL = "SELECT * FROM ADC_COMPETENCIA_ITEM"
		sSQL = sSQL & " WHERE CodCompetencia = $[" & pCodCompetencia & "]"
		sSQL = sSQL & " AND CodItem = $[" & pCodItem & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				dSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call Err.Raise(1019, "o77CadItemCompet:BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		' Only the presence of a row matters; none of the selected columns is read.
		If dSet.EOF Then
			BuscaChave = False
		Else
			BuscaChave = True
		End If
		dSet.Close()
		
		dSet = Nothing
	End Function
	
	''' <summary>
	''' Deletes by explicit codes by passing Nothing as the object to the three-argument overload.
	''' </summary>
	Public Sub Exclui(ByVal pCompet As String, ByVal pItemCompet As String)
		' ---------------------------------------------------------------------
		' VERSAO: VB-6.0
		' OBJETIVOS : Antes de ser implementada, eu nao conseguia usar a rotina Exclui
		'             pois강 existe uma abaixo com PR롅etro pobjeto.
		'             Entao, edita a rotina, porem mantendo a anterior.
		' ---------------------------------------------------------------------
		Exclui(Nothing, pCompet, pItemCompet)
	End Sub
	
	''' <summary>
	''' Uses the object's own codes; the empty strings are ignored because the object is not
	''' Nothing.
	''' </summary>
	Public Sub Exclui(ByVal pObjeto As o77ItemCompet)
		Exclui(pObjeto, "", "")
	End Sub
	
	''' <summary>
	''' Takes the codes from pObjeto when it is given, and from pCompet and pItemCompet only when it
	''' is Nothing. No existence check is made, so a key with no row deletes nothing and raises
	''' nothing, while setup and CR_Traduz errors reach the caller.
	''' </summary>
	Public Sub Exclui(ByVal pObjeto As o77ItemCompet, ByVal pCompet As String, ByVal pItemCompet As String)
		' ---------------------------------------------------------------------
		' OBJETIVOS: Exclui uma Competencia
		' OBSERVAÇÃO: Como<compet itens> 狎 chave composta, pode vir nulo pobjeto.
		'             Nesse caso, considera nosKeyDown qualificadores.
		' ---------------------------------------------------------------------
		
		Dim sSQL As String
		sSQL = ""
		
		If mCnx Is Nothing Then
			Call Err.Raise(1002, "o77CadItemCompet:Exclui", Nothing, ctErr, Nothing)
		End If
		If mTipoBanco = - 1 Then
			Call Err.Raise(1020, "o77CadItemCompet:Exclui", Nothing, ctErr, Nothing)
		End If
		
		If Not IsNothing(pObjeto) Then
			With pObjeto
				sSQL = "DELETE FROM ADC_COMPETENCIA_ITEM"
				sSQL = sSQL & " WHERE CodCompetencia = $[" & .CodCompetencia & "]"
				sSQL = sSQL & " AND CodItem = $[" & .CodItem & "]"
				
			End With 
		Else
			sSQL = "DELETE FROM ADC_COMPETENCIA_ITEM"
			sSQL = sSQL & " WHERE CodCompetencia = $[" & pCompet & "]"
			sSQL = sSQL & " AND CodItem = $[" & pItemCompet & "]"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call Err.Raise(1019, "o77CadItemCompet:Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Proposes the next numeric item code for a competence as text, running on the login
	''' connection in CR77LibLogin.HSIS rather than BDConexao. Returns "" when any existing code is
	''' Null or not numeric, or when any error occurs. For example, existing codes "2", "9" and "10"
	''' give a scan maximum of 10 and a result of "11".
	''' </summary>
	Public Function fCodItemNumerico(ByVal pCodCompetencia As String) As String
		
		On Error GoTo Trata_erro
		
		Dim dSetGenerico As ADODB.Recordset
		Dim sSQL As String
		Dim xCont As Double
		
		sSQL = "SELECT CodItem FROM ADC_COMPETENCIA_ITEM"
		sSQL = sSQL & " WHERE CodCompetencia = '" & Replace(pCodCompetencia, "'", "''") & "'"
		
		dSetGenerico = CR77LibLogin.HSIS.BDConexao.Execute(sSQL, , 0)
		
		fCodItemNumerico = ""
		' The scan keeps the largest numeric code in xCont, starting from 0, and leaves at the
		' first Null or non-numeric code.
		Do While Not dSetGenerico.EOF
			If Not IsDBNull(dSetGenerico.Fields("CodItem").Value) Then
				If Not VBLibrary.VB6Methods.IsNumeric6(dSetGenerico.Fields("CodItem").Value) Then
					fCodItemNumerico = ""
					GoTo Trata_Saida
				End If
				If Val("" & dSetGenerico.Fields("CodItem").Value) > xCont Then xCont = Val("" & dSetGenerico.Fields("CodItem").Value)
			Else
				fCodItemNumerico = ""
				GoTo Trata_Saida
			End If
			dSetGenerico.MoveNext()
		Loop 
		
		
		With CR77LibLogin.HSIS
			' With no items, the BDClasse 2 query returns no rows and the result stays "". The MAX
			' query returns one Null row, so the result is "1".
			If .BDClasse = 2 Then
				
				sSQL = "SELECT CodItem as M FROM ADC_COMPETENCIA_ITEM"
				sSQL = sSQL & " WHERE CodCompetencia = '" & Replace(pCodCompetencia, "'", "''") & "'"
				sSQL = sSQL & " ORDER BY CAST(CodItem as int) "
				sSQL = sSQL & " DESC"
				
			Else
				
				sSQL = "SELECT MAX(CodItem) as M FROM ADC_COMPETENCIA_ITEM"
				sSQL = sSQL & " WHERE CodCompetencia = '" & Replace(pCodCompetencia, "'", "''") & "'"
				
			End If
		End With 
		
		dSetGenerico.Close()
		dSetGenerico = CR77LibLogin.HSIS.BDConexao.Execute(sSQL, , 0)
		
		If Not dSetGenerico.EOF Then
			' For class 2 the first row of the numerically sorted query gives the maximum.
			' Otherwise the MAX row only shows that a row came back, and the scanned maximum in
			' xCont is what gets incremented.
			If CR77LibLogin.HSIS.BDClasse = 2 Then xCont = Val("" & dSetGenerico.Fields("m").Value) + 1 Else xCont = xCont + 1
			fCodItemNumerico = CStr(xCont) & ""
		End If
		
Trata_Saida: 
		If Not dSetGenerico Is Nothing AndAlso dSetGenerico.State = ADODB.ObjectStateEnum.adStateOpen Then dSetGenerico.Close()
		dSetGenerico = Nothing
		Exit Function
Trata_erro: 
		fCodItemNumerico = ""
		Resume Trata_Saida
	End Function
	
	''' <summary>
	''' Returns Descricao from the first ADC_GRUPO_CONCEITOS row with the given CodGrupo, using the
	''' login connection. The result is "" when no row matches, the field is Null, or any error
	''' occurs.
	''' </summary>
	Public Function fBuscaDescrGrupoConceito(ByVal pCodGrupoConceito As String) As String
		
		On Error GoTo Trata_erro
		
		Dim dSetGenerico As ADODB.Recordset
		Dim sSQL As String
		
		sSQL = "SELECT Descricao FROM ADC_GRUPO_CONCEITOS"
		sSQL = sSQL & " WHERE CodGrupo = '" & Replace(pCodGrupoConceito, "'", "''") & "'"
		
		dSetGenerico = CR77LibLogin.HSIS.BDConexao.Execute(sSQL, , 0)
		
		fBuscaDescrGrupoConceito = ""
		If Not dSetGenerico.EOF Then
			fBuscaDescrGrupoConceito = "" & dSetGenerico.Fields("Descricao").Value
		End If
		
Trata_Saida: 
		If Not dSetGenerico Is Nothing AndAlso dSetGenerico.State = ADODB.ObjectStateEnum.adStateOpen Then dSetGenerico.Close()
		dSetGenerico = Nothing
		Exit Function
Trata_erro: 
		fBuscaDescrGrupoConceito = ""
		Resume Trata_Saida
	End Function
	
	''' <summary>
	''' Runs from the constructor, so the Desativada probe happens once per instance and the flag
	''' does not follow later schema changes.
	''' </summary>
	Private Sub Class_Initialize_VB6()
		' -----------------------------------------------------------------
		' VERSAO: VB-4.0
		' OBJETIVO: Inicializa as propriedades da classe
		' -----------------------------------------------------------------
		If CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_COMPETENCIA_ITEM", "Desativada") Then
			bExisteDesativada = True
		Else
			bExisteDesativada = False
		End If
	End Sub
	
	''' <summary>
	''' Only drops this object's references to the connection and recordset; the caller's connection
	''' is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		' -----------------------------------------------------------------
		' VERSAO: VB-4.0
		' OBJETIVO: Ao terminar finaliza instancias abertas
		' -----------------------------------------------------------------
		On Error Resume Next '2014.05.26 - Try-Catch nÒo pode ser aplicado dentro de um Finalize (destroy).
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Runs the cleanup and tells the garbage collector to skip finalization for this object.
	''' </summary>
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	''' <summary>
	''' The disposing flag is not consulted; both paths run the same reference cleanup.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
