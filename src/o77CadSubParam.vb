Option Strict Off
Option Explicit On

Imports ADODB
Imports CR77Dados.o77Fatores77Mathdll
''' <summary>
''' Loads, looks up, inserts, updates and deletes rows of ADC_TIPO_FICHAS through an ADODB
''' connection supplied by the caller, and maps each row to an o77SubParam. Every SQL text is built
''' with marked literals and passed to CR77Lib.oSQL.CR_Traduz, and only the generated CR_SQLGerado
''' is executed. A failed translation raises 1019 with the library message and the generated text.
''' BDConexao and BDClasse must be set before any data method, otherwise 1002 or 1020 is raised.
''' </summary>
Friend Class o77CadSubParam
    Implements System.IDisposable

	'integração com a tabela de fichas de avaliação
	
	Const ctObj As String = "o77CadSubParam:"
	''' <summary>
	''' Every Err.Raise in the class passes this as its fourth argument, which is the HelpFile slot.
	''' </summary>
	Const ctErr As String = "HUMANUS"
	'======================================
	'definicoes de variaveis locais
	'======================================
    Private mCodErro As Integer
	Private mDescErro As String
	Private mTipoErro As Short
	''' <summary>
	''' Shared by every query method; while it is Nothing, each of them raises 1002 before building
	''' any SQL.
	''' </summary>
	Private mCnx As Connection
	
	'definicoes de variaveis locais espec¡ficas
	'======================================
	Private mSubFichasParam As Microsoft.VisualBasic.Collection
	Private mOrdemSet As Short 'ascendente(0) ou descendente(1)
    ''' <summary>
    ''' Starts at -1 in New, and each data method raises 1020 while it still holds -1. Apart from
    ''' that test, its value is not read here.
    ''' </summary>
    Private mTipoBanco As Short
  
    ''' <summary>
    ''' The caller keeps ownership of the connection; Dispose only drops this reference and does not
    ''' close it.
    ''' </summary>
    Public WriteOnly Property BDConexao() As ADODB.Connection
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
	
	''' <summary>
	''' Returns the collection object built by the last Carrega itself, so changes the caller makes
	''' to it are seen here too.
	''' </summary>
	Public ReadOnly Property FichasParam() As Microsoft.VisualBasic.Collection
		Get
			FichasParam = mSubFichasParam
		End Get
	End Property
	
	''' <summary>
	''' Counts the objects loaded by the last Carrega; it reads through mSubFichasParam, so Carrega
	''' must have run first.
	''' </summary>
	Public ReadOnly Property Contador() As Short
		Get
            Contador = mSubFichasParam.Count()
		End Get
	End Property
	
    ''' <summary>
    ''' Rebuilds FichasParam from ADC_TIPO_FICHAS for one company. A blank pEdicao drops the edition
    ''' filter, and a pTipoFicha of 0 or less drops the type filter. When pSomenteAtivas is True,
    ''' only rows whose Finalizada differs from 1 are kept. Within a company, rows arrive with the
    ''' newest edition first.
    ''' </summary>
    Public Sub Carrega(ByVal pEdicao As String, ByVal pCodEmpresa As String, Optional ByVal pTipoFicha As Short = 0, Optional ByVal pSomenteAtivas As Boolean = False)
        Dim rs As ADODB.Recordset
        Dim mObjeto As New o77SubParam
        Dim sSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadSubParam:Carrega", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadSubParam:Carrega", , ctErr)
        End If

        If Not mSubFichasParam Is Nothing Then
            mSubFichasParam = Nothing
        End If
        ' The previous collection is discarded before the query runs, so if the query raises,
        ' FichasParam is left empty rather than holding the old rows.
        mSubFichasParam = New Microsoft.VisualBasic.Collection

        Err.Clear()

        sSQL = "SELECT * FROM ADC_TIPO_FICHAS "

		' Text values are wrapped in $[ ... ], and other values follow a %, # or @ mark; CR_Traduz
		' turns this marked text into CR_SQLGerado, the statement that is executed.
		sSQL = sSQL & " WHERE CodEmpresa=$[" & pCodEmpresa & "]"
        If Trim(pEdicao) <> "" Then
            sSQL = sSQL & " AND Edicao =$[" & pEdicao & "] "
        End If

        ' Finalizada is compared only with 1, so any other value, including 0, counts as active.
        If pSomenteAtivas Then sSQL = sSQL & " AND  Finalizada <> %1 "
		If pTipoFicha > 0 Then
			sSQL = sSQL & " AND TipoFicha = %" & CStr(pTipoFicha)
		End If

        ' Edicao is sorted descending here but ascending in BuscaFicha, so with a blank edition
        ' the two methods put different editions first.
        sSQL = sSQL & " ORDER BY CodEmpresa ASC, Edicao DESC, "
        sSQL = sSQL & " TipoAvaliacao ASC, NomeAvaliacao ASC "

		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "o77CadSubParam:Carrega", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		Do While Not rs.EOF
			' A new object is needed for each row because Collection.Add stores the reference;
			' reusing one instance would leave every entry pointing at the last row.
			mObjeto = New o77SubParam
	
    		' Prefixing "" turns a null field into an empty string before it reaches the property.
    		mObjeto.CodEmpresa = "" & rs.Fields.Item("CodEmpresa").Value
    		mObjeto.Edicao = "" & rs.Fields.Item("Edicao").Value
    		mObjeto.Nome = "" & rs.Fields.Item("NomeAvaliacao").Value
    		' Prefixing 0 builds a string that Option Strict Off converts to the numeric property
    		' type. A null field gives "0", hence 0, and a value of 7 gives "07", hence 7.
    		mObjeto.TipoAvaliacao = 0 & rs.Fields.Item("TipoAvaliacao").Value
    		' TipoFicha, NroEixo and Finalizada are assigned here without that prefix, so they
    		' take the raw field value.
    		mObjeto.TipoFicha = rs.Fields.Item("TipoFicha").Value
    		mObjeto.NroEixo = rs.Fields.Item("NroEixo").Value
    		mObjeto.PermiteIndividual = 0 & rs.Fields.Item("PermiteIndividual").Value
    		mObjeto.UsaConsensual = 0 & rs.Fields.Item("UsaConsensual").Value
    		mObjeto.PesoTotal = 0 & rs.Fields.Item("PesoTotal").Value
    		mObjeto.TipoPeso = 0 & rs.Fields.Item("TipoPeso").Value
            mObjeto.DataIniInclusao = "" & rs.Fields.Item("DataIniInclusao").Value
			mObjeto.DataFimInclusao = "" & rs.Fields.Item("DataFimInclusao").Value
			mObjeto.DataIniRevisao = "" & rs.Fields.Item("DataIniRevisao").Value
			mObjeto.DataFimRevisao = "" & rs.Fields.Item("DataFimRevisao").Value
			mObjeto.DataIniTabulacao = "" & rs.Fields.Item("DataIniTabulacao").Value
			mObjeto.DataFimTabulacao = "" & rs.Fields.Item("DataFimTabulacao").Value
			mObjeto.PermiteAlterarResposta = 0 & rs.Fields.Item("PermiteAlterarResposta").Value
			mObjeto.PermiteAvaliacaoExtra = 0 & rs.Fields.Item("PermiteAvaliacaoExtra").Value
			' Each long text is stored across two columns; concatenating 01 then 02 restores the
			' text that Inclui and Edita split at character 250.
			mObjeto.TextoAbertura = "" & rs.Fields.Item("TextoAbertura01").Value & rs.Fields.Item("TextoAbertura02").Value
			mObjeto.TextoFim = "" & rs.Fields.Item("TextoFim01").Value & rs.Fields.Item("TextoFim02").Value
			mObjeto.Q1 = 0 & rs.Fields.Item("Q1").Value
			mObjeto.Q2 = 0 & rs.Fields.Item("Q2").Value
			mObjeto.Q3 = 0 & rs.Fields.Item("Q3").Value
			mObjeto.Q4 = 0 & rs.Fields.Item("Q4").Value
			mObjeto.Finalizada = rs.Fields.Item("Finalizada").Value
            mObjeto.QtdMinMetas = 0 & rs.Fields.Item("QtdMinMetas").Value
            mObjeto.QtdMaxMetas = 0 & rs.Fields.Item("QtdMaxMetas").Value
            mObjeto.CodGrupoTendencias = 0 & rs.Fields.Item("CodGrupoTendencias").Value
            mObjeto.TempoMinAdmissao = 0 & rs.Fields.Item("TempoMinAdmissao").Value
            mObjeto.UsaGrupoConceitos = 0 & rs.Fields.Item("UsaGrupoConceitos").Value
            mObjeto.NotificaAvaliador = 0 & rs.Fields.Item("NotificaAvaliador").Value

			' Added with no key, so entries are reached by 1-based position, in the ORDER BY
			' order.
			mSubFichasParam.Add(mObjeto)
			
			rs.MoveNext()
			VBLibrary.VB6Methods.DoEvents6()
		Loop 
		
		rs.Close()
		rs = Nothing
	End Sub

    ''' <summary>
    ''' Reads one row by company and type, optionally narrowed by edition. With a blank pEdicao and
    ''' several editions, Edicao ASC makes the earliest edition the one returned. When nothing
    ''' matches, the result is a new o77SubParam holding whatever defaults its constructor gives.
    ''' </summary>
    Public Function BuscaFicha(ByVal pCodEmpresa As String, ByVal pEdicao As String, ByVal pTipoFicha As Short) As o77SubParam
        Dim rs As ADODB.Recordset
        Dim lObjeto As New o77SubParam
        Dim sSQL As String = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSubParam:BuscaFicha",  , ctErr)
		End If
		
        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadSubParam:BuscaFicha", , ctErr)
        End If

		Err.Clear()

        sSQL = "SELECT * FROM ADC_TIPO_FICHAS "

        sSQL = sSQL & " WHERE CodEmpresa=$[" & pCodEmpresa & "]"
        sSQL = sSQL & " AND TipoFicha = %" & CStr(pTipoFicha)
		If Trim(pEdicao) <> "" Then
            sSQL = sSQL & " AND Edicao =$[" & pEdicao & "]"
		End If

		sSQL = sSQL & " ORDER BY CodEmpresa ASC, Edicao ASC, "
		sSQL = sSQL & " TipoAvaliacao ASC, NomeAvaliacao ASC "

		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "o77CadSubParam:BuscaFicha", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If Not rs.EOF Then
			lObjeto = New o77SubParam
			
			lObjeto.CodEmpresa = "" & rs.Fields.Item("CodEmpresa").Value
			lObjeto.Edicao = "" & rs.Fields.Item("Edicao").Value
			lObjeto.Nome = "" & rs.Fields.Item("NomeAvaliacao").Value
			lObjeto.TipoAvaliacao = 0 & rs.Fields.Item("TipoAvaliacao").Value
			' Unlike Carrega, TipoFicha and NroEixo get the 0 prefix here, so nulls in those
			' columns become 0.
			lObjeto.TipoFicha = 0 & rs.Fields.Item("TipoFicha").Value
			lObjeto.NroEixo = 0 & rs.Fields.Item("NroEixo").Value
			lObjeto.PermiteIndividual = 0 & rs.Fields.Item("PermiteIndividual").Value
			lObjeto.UsaConsensual = 0 & rs.Fields.Item("UsaConsensual").Value
			lObjeto.PesoTotal = 0 & rs.Fields.Item("PesoTotal").Value
			lObjeto.TipoPeso = 0 & rs.Fields.Item("TipoPeso").Value
			lObjeto.DataIniInclusao = "" & rs.Fields.Item("DataIniInclusao").Value
			lObjeto.DataFimInclusao = "" & rs.Fields.Item("DataFimInclusao").Value
			lObjeto.DataIniRevisao = "" & rs.Fields.Item("DataIniRevisao").Value
			lObjeto.DataFimRevisao = "" & rs.Fields.Item("DataFimRevisao").Value
			lObjeto.DataIniTabulacao = "" & rs.Fields.Item("DataIniTabulacao").Value
			lObjeto.DataFimTabulacao = "" & rs.Fields.Item("DataFimTabulacao").Value
			lObjeto.PermiteAlterarResposta = 0 & rs.Fields.Item("PermiteAlterarResposta").Value
			lObjeto.PermiteAvaliacaoExtra = 0 & rs.Fields.Item("PermiteAvaliacaoExtra").Value
			lObjeto.TextoAbertura = "" & rs.Fields.Item("TextoAbertura01").Value & rs.Fields.Item("TextoAbertura02").Value
			lObjeto.TextoFim = "" & rs.Fields.Item("TextoFim01").Value & rs.Fields.Item("TextoFim02").Value
			lObjeto.Q1 = 0 & rs.Fields.Item("Q1").Value
			lObjeto.Q2 = 0 & rs.Fields.Item("Q2").Value
			lObjeto.Q3 = 0 & rs.Fields.Item("Q3").Value
			lObjeto.Q4 = 0 & rs.Fields.Item("Q4").Value
			lObjeto.Finalizada = rs.Fields.Item("Finalizada").Value
			lObjeto.QtdMinMetas = 0 & rs.Fields.Item("QtdMinMetas").Value
            lObjeto.QtdMaxMetas = 0 & rs.Fields.Item("QtdMaxMetas").Value
            lObjeto.CodGrupoTendencias = 0 & rs.Fields.Item("CodGrupoTendencias").Value
            lObjeto.TempoMinAdmissao = 0 & rs.Fields.Item("TempoMinAdmissao").Value
            lObjeto.UsaGrupoConceitos = 0 & rs.Fields.Item("UsaGrupoConceitos").Value
            lObjeto.NotificaAvaliador = 0 & rs.Fields.Item("NotificaAvaliador").Value

		End If
		
		' The result is assigned before the recordset is closed, and only the first row is read
		' even if the query returns more.
		BuscaFicha = lObjeto
        rs.Close()
        rs = Nothing

    End Function

    ''' <summary>
    ''' Returns the distinct TipoFicha values for one company and edition in ascending order. With
    ''' rows 1, 3 and 4 the array is {1, 3, 4}. With no rows it has a single element holding 0, left
    ''' from the initial ReDim.
    ''' </summary>
    Public Function BuscaTipoFichas(ByVal pCodEmpresa As String, ByVal pEdicao As String) As Short()
        Dim rs As ADODB.Recordset
        Dim sSQL As String = ""
        Dim iQtd As Short
        Dim iTipoAval() As Short
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSubParam:BuscaTipoFichas",  , ctErr)
		End If
		
        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadSubParam:BuscaTipoFichas", , ctErr)
        End If

		Err.Clear()

        sSQL = "SELECT Distinct TipoFicha FROM ADC_TIPO_FICHAS "

        ' Unlike Carrega, a blank pEdicao is not dropped from the filter here; it is sent as an
        ' edition value.
        sSQL = sSQL & " WHERE Edicao =$[" & pEdicao
        sSQL = sSQL & "] AND CodEmpresa=$[" & pCodEmpresa & "]"

        sSQL = sSQL & " ORDER BY TipoFicha ASC "

		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "o77CadSubParam:BuscaTipoFichas", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		'inicializa contador e array
		iQtd = 0
		ReDim iTipoAval(0)
		
		Do While Not rs.EOF
			' The array grows by one slot per row; iQtd is the index for the current row and ends
			' as the row count.
			ReDim Preserve iTipoAval(iQtd)
			iTipoAval(iQtd) = rs.Fields.Item("TipoFicha").Value
			
			iQtd = iQtd + 1
			rs.MoveNext()
		Loop 
		
		
		BuscaTipoFichas = VBLibrary.VB6Support.CloneArray6(iTipoAval, False)
		rs.Close()
		rs = Nothing
		
    End Function
	
    ''' <summary>
    ''' Inserts one row from pObjeto only after BuscaChave finds no row with the same Edicao,
    ''' CodEmpresa and TipoFicha; a match raises error 15 and nothing is written.
    ''' </summary>
    Public Sub Inclui(ByVal pObjeto As o77SubParam)
        Dim sSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadSubParam:Inclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadSubParam:Inclui", , ctErr)
        End If

        If BuscaChave(pObjeto) Then
            'Chave primaria duplicada.;15
            mCodErro = 15
            Err.Raise(mCodErro, "o77CadSubParam:Inclui", , ctErr)
        End If

        ' The column list must match the VALUES list below one to one. A new column has to be
        ' added in both places, as well as in Edita and in the readers in Carrega and BuscaFicha.
        sSQL = "INSERT INTO ADC_TIPO_FICHAS ("
        sSQL = sSQL & " CodEmpresa"
        sSQL = sSQL & ", Edicao"
        sSQL = sSQL & ", NomeAvaliacao"
        sSQL = sSQL & ", TipoAvaliacao"
        sSQL = sSQL & ", TipoFicha"
        sSQL = sSQL & ", NroEixo"
        sSQL = sSQL & ", PermiteIndividual"
        sSQL = sSQL & ", UsaConsensual"
        sSQL = sSQL & ", PesoTotal"
        sSQL = sSQL & ", TipoPeso"
        sSQL = sSQL & ", DataIniInclusao"
        sSQL = sSQL & ", DataFimInclusao"
        sSQL = sSQL & ", DataIniRevisao"
        sSQL = sSQL & ", DataFimRevisao"
        sSQL = sSQL & ", DataIniTabulacao"
        sSQL = sSQL & ", DataFimTabulacao"
        sSQL = sSQL & ", PermiteAlterarResposta"
        sSQL = sSQL & ", PermiteAvaliacaoExtra"
        sSQL = sSQL & ", TextoAbertura01"
        sSQL = sSQL & ", TextoAbertura02"
        sSQL = sSQL & ", TextoFim01"
        sSQL = sSQL & ", TextoFim02"
        sSQL = sSQL & ", Q1"
        sSQL = sSQL & ", Q2"
        sSQL = sSQL & ", Q3"
        sSQL = sSQL & ", Q4"
        sSQL = sSQL & ", Finalizada"
        sSQL = sSQL & ", QtdMinMetas"
        sSQL = sSQL & ", QtdMaxMetas"
        sSQL = sSQL & ", CodGrupoTendencias"
        sSQL = sSQL & ", TempoMinAdmissao"
        sSQL = sSQL & ", UsaGrupoConceitos"
        sSQL = sSQL & ", NotificaAvaliador"
        sSQL = sSQL & ") VALUES ("

        With pObjeto
            sSQL = sSQL & "$[" & .CodEmpresa
            sSQL = sSQL & "], $[" & .Edicao
            ' Nome and both long texts pass through CR_fCheckTexto before being placed in the SQL,
            ' while the key fields and dates are appended as they are.
            sSQL = sSQL & "], $[" & CR77Lib.oLib.CR_fCheckTexto(.Nome)
            sSQL = sSQL & "], %" & CStr(.TipoAvaliacao)
            sSQL = sSQL & ", %" & CStr(.TipoFicha)
            sSQL = sSQL & ", %" & CStr(.NroEixo)
            sSQL = sSQL & ", %" & CStr(.PermiteIndividual)
            sSQL = sSQL & ", %" & CStr(.UsaConsensual)
            ' PesoTotal is the only value marked with #; the other numbers use % and the dates use
            ' @.
            sSQL = sSQL & ", #" & CStr(.PesoTotal)
            sSQL = sSQL & ", %" & CStr(.TipoPeso)
            sSQL = sSQL & ", @" & .DataIniInclusao
            sSQL = sSQL & ", @" & .DataFimInclusao
            sSQL = sSQL & ", @" & .DataIniRevisao
            sSQL = sSQL & ", @" & .DataFimRevisao
            sSQL = sSQL & ", @" & .DataIniTabulacao
            sSQL = sSQL & ", @" & .DataFimTabulacao

            sSQL = sSQL & ", %" & CStr(.PermiteAlterarResposta)
            sSQL = sSQL & ", %" & CStr(.PermiteAvaliacaoExtra)
            ' Each long text is split into two columns of up to 250 characters. A 300-character
            ' text gives 250 characters in 01 and 50 in 02. Text under 251 characters leaves 02
            ' empty, and anything past character 500 is not stored.
            sSQL = sSQL & ", $[" & Left(CR77Lib.oLib.CR_fCheckTexto(.TextoAbertura), 250)
            sSQL = sSQL & "], $[" & Mid(CR77Lib.oLib.CR_fCheckTexto(.TextoAbertura), 251, 250)
            sSQL = sSQL & "], $[" & Left(CR77Lib.oLib.CR_fCheckTexto(.TextoFim), 250)
            sSQL = sSQL & "], $[" & Mid(CR77Lib.oLib.CR_fCheckTexto(.TextoFim), 251, 250)
            sSQL = sSQL & "], %" & CStr(.Q1)
            sSQL = sSQL & ", %" & CStr(.Q2)
            sSQL = sSQL & ", %" & CStr(.Q3)
            sSQL = sSQL & ", %" & CStr(.Q4)
            sSQL = sSQL & ", %" & CStr(.Finalizada)
            sSQL = sSQL & ", %" & CStr(.QtdMinMetas)
            sSQL = sSQL & ", %" & CStr(.QtdMaxMetas)
            sSQL = sSQL & ", %" & CStr(.CodGrupoTendencias)
            sSQL = sSQL & ", %" & CStr(.TempoMinAdmissao)
            sSQL = sSQL & ", %" & CStr(.UsaGrupoConceitos)
            sSQL = sSQL & ", %" & CStr(.NotificaAvaliador)
            sSQL = sSQL & ")"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, "o77CadSubParam:Inclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub
	
    ''' <summary>
    ''' Rewrites every non-key column of an existing row. Error 15 is raised when BuscaChave finds
    ''' no row with the object's Edicao, CodEmpresa and TipoFicha.
    ''' </summary>
    Public Sub Edita(ByVal pObjeto As o77SubParam)
        Dim sSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadSubParam:Edita", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadSubParam:Edita", , ctErr)
        End If

        If BuscaChave(pObjeto) = False Then
            mCodErro = 15
            Err.Raise(mCodErro, "o77CadSubParam:Edita", , ctErr)
        End If


        With pObjeto
            sSQL = "UPDATE ADC_TIPO_FICHAS SET "
            sSQL = sSQL & " NomeAvaliacao = $[" & CR77Lib.oLib.CR_fCheckTexto(.Nome)
            sSQL = sSQL & "], TipoAvaliacao = %" & CStr(.TipoAvaliacao)
            ' TipoFicha appears in both SET and WHERE with the same value, so Edita cannot change
            ' a row's type.
            sSQL = sSQL & ", TipoFicha = %" & CStr(.TipoFicha)
            sSQL = sSQL & ", NroEixo = %" & CStr(.NroEixo)
            sSQL = sSQL & ", PermiteIndividual = %" & CStr(.PermiteIndividual)
            sSQL = sSQL & ", UsaConsensual = %" & CStr(.UsaConsensual)
            sSQL = sSQL & ", PesoTotal = #" & CStr(.PesoTotal)
            sSQL = sSQL & ", TipoPeso = %" & CStr(.TipoPeso)

            sSQL = sSQL & ", DataIniInclusao = @" & .DataIniInclusao
            sSQL = sSQL & ", DataFimInclusao = @" & .DataFimInclusao
            sSQL = sSQL & ", DataIniRevisao = @" & .DataIniRevisao
            sSQL = sSQL & ", DataFimRevisao = @" & .DataFimRevisao
            sSQL = sSQL & ", DataIniTabulacao = @" & .DataIniTabulacao
            sSQL = sSQL & ", DataFimTabulacao = @" & .DataFimTabulacao

            sSQL = sSQL & ", PermiteAlterarResposta = %" & CStr(.PermiteAlterarResposta)
            sSQL = sSQL & ", PermiteAvaliacaoExtra = %" & CStr(.PermiteAvaliacaoExtra)
            sSQL = sSQL & ", TextoAbertura01 = $[" & Left(CR77Lib.oLib.CR_fCheckTexto(.TextoAbertura), 250)
            sSQL = sSQL & "], TextoAbertura02 = $[" & Mid(CR77Lib.oLib.CR_fCheckTexto(.TextoAbertura), 251, 250)
            sSQL = sSQL & "], TextoFim01 = $[" & Left(CR77Lib.oLib.CR_fCheckTexto(.TextoFim), 250)
            sSQL = sSQL & "], TextoFim02 = $[" & Mid(CR77Lib.oLib.CR_fCheckTexto(.TextoFim), 251, 250)
            sSQL = sSQL & "], Q1 = %" & CStr(.Q1)
            sSQL = sSQL & ", Q2 = %" & CStr(.Q2)
            sSQL = sSQL & ", Q3 = %" & CStr(.Q3)
            sSQL = sSQL & ", Q4 = %" & CStr(.Q4)
            sSQL = sSQL & ", Finalizada = %" & CStr(.Finalizada)
            sSQL = sSQL & ", QtdMinMetas = %" & CStr(.QtdMinMetas)
            sSQL = sSQL & ", QtdMaxMetas = %" & CStr(.QtdMaxMetas)
            sSQL = sSQL & ", CodGrupoTendencias = %" & CStr(.CodGrupoTendencias)
            sSQL = sSQL & ", TempoMinAdmissao = %" & CStr(.TempoMinAdmissao)
            sSQL = sSQL & ", UsaGrupoConceitos = %" & CStr(.UsaGrupoConceitos)
            sSQL = sSQL & ", NotificaAvaliador = %" & CStr(.NotificaAvaliador)

            ' The WHERE uses the same three columns as BuscaChave, so the update touches exactly
            ' the rows that check found.
            sSQL = sSQL & " WHERE Edicao = $[" & .Edicao & "]"
            sSQL = sSQL & " AND CodEmpresa = $[" & .CodEmpresa & "]"
            sSQL = sSQL & " AND TipoFicha = %" & CStr(.TipoFicha)
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, "o77CadSubParam:Edita", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns True when at least one row of ADC_TIPO_FICHAS has the object's Edicao, CodEmpresa
    ''' and TipoFicha. Inclui uses it to reject duplicates and Edita uses it to require an existing
    ''' row.
    ''' </summary>
    Private Function BuscaChave(ByVal pObjeto As o77SubParam) As Boolean
        Dim rs As ADODB.Recordset
        Dim sSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadSubParam:BuscaChave", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadSubParam:BuscaChave", , ctErr)
        End If

        sSQL = "SELECT * FROM ADC_TIPO_FICHAS"
        sSQL = sSQL & " WHERE Edicao=$[" & pObjeto.Edicao & "]"
        sSQL = sSQL & " AND CodEmpresa=$[" & pObjeto.CodEmpresa & "]"
        sSQL = sSQL & " AND TipoFicha=%" & CStr(pObjeto.TipoFicha)

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, "o77CadSubParam:BuscaChave", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
            End If
        End With

        ' Only EOF is inspected, so the number of matching rows makes no difference.
        If rs.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If
        rs.Close()

        rs = Nothing

    End Function

	''' <summary>
	''' Deletes one form type after two checks. It stops with a message if ADC_PARAM_DET has rows
	''' for that edition and company whose TipoAvaliacao equals pTipoFicha. Otherwise it deletes
	''' only when the user answers Yes. Both paths show dialog boxes, so the method needs an
	''' interactive session.
	''' </summary>
	Public Sub Exclui(ByVal pEdicao As String, ByVal pCodEmpresa As String, ByVal pTipoFicha As Short)
		Dim rs As ADODB.Recordset
		Dim sSQL As String = ""
		
		If mCnx Is Nothing Then
			Err.Raise(1002, "o77CadSubParam:Exclui",  , ctErr)
		End If
		
		If mTipoBanco = -1 Then
			Err.Raise(1020, "o77CadSubParam:Exclui",  , ctErr)
		End If
		
        sSQL = "SELECT * FROM ADC_PARAM_DET"
        sSQL = sSQL & " WHERE Edicao=$[" & pEdicao
		sSQL = sSQL & "] AND CodEmpresa=$[" & pCodEmpresa & "]"
        ' Dependents are matched on the TipoAvaliacao column of ADC_PARAM_DET against the
        ' TipoFicha value passed in.
        sSQL = sSQL & " AND TipoAvaliacao = %" & CStr(pTipoFicha)
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "o77CadSubParam:Exclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		If rs.EOF = False Then
			'nao pode excluir parametro que possui fichas dependentes
			rs.Close()
			VBLibrary.VB6Methods.MsgBox6("Existem fichas criadas a partir deste parâmetro!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aviso")
			' Returns without raising an error, and the row stays in place.
			Exit Sub
		End If
		rs.Close()
		
        ' Answering No also leaves the table untouched and returns without an error.
        If VBLibrary.VB6Methods.MsgBox6("Deseja mesmo remover este tipo de ficha?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
            sSQL = "DELETE FROM ADC_TIPO_FICHAS"
            sSQL = sSQL & " WHERE Edicao=$[" & pEdicao
            sSQL = sSQL & "] AND CodEmpresa=$[" & pCodEmpresa & "]"
            sSQL = sSQL & " AND TipoFicha = %" & CStr(pTipoFicha)

            With CR77Lib.oSQL
                If .CR_Traduz(sSQL) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    Err.Raise(1019, "o77CadSubParam:Exclui", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
                End If
            End With
        End If
		
	End Sub
	
    ''' <summary>
    ''' Compares the weight of the parameter record with the summed PesoTotal of the non-finalized
    ''' forms on each axis, and reports the first axis that disagrees. Axis X (NroEixo 1) is checked
    ''' first; if it fails, axis Y is never queried. An axis whose total is 0, including one with no
    ''' rows, passes.
    ''' </summary>
    Public Function ValidaFichas(ByVal pEdicao As String, ByVal pCodEmpresa As String) As hErroTotais
        'retorna se os pesos dos tipos de fichas
        Dim rs As ADODB.Recordset
        ' Every error from here on, including the 1002, 1019 and 1020 raises below, jumps to
        ' Trata_Erro and leaves through Sai with no result set. The caller then receives the
        ' default value of hErroTotais instead of an exception.
        On Error GoTo Trata_Erro
        Dim lParamCtrl As New o77CadParam
        Dim lParam As New o77Param
        Dim sSQL As String = ""
        Dim dPeso1 As Double, dPeso2 As Double

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadSubParam:ValidaFichas", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadSubParam:ValidaFichas", , ctErr)
        End If

        ' The helper takes its database class from CR77LibLogin.HSIS.BDClasse rather than from
        ' this object's mTipoBanco, and it shares this object's connection.
        With lParamCtrl 	'transfere a conexao e deixa executar as funções
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = mCnx
        End With

        Err.Clear()

		'primeiro busca o peso do parametro, 
		'para comparar com o peso dos eixos X&Y das fichas
        lParam = lParamCtrl.BuscaFicha(pCodEmpresa, pEdicao)
		' dPeso1 is the target that both axis totals are compared against.
		dPeso1 = lParam.PesoTotal
		
		'busca o peso total do eixo X das Fichas, 
		'e verifica se é 100, 0 ou <> 100%
		sSQL = "SELECT * FROM ADC_TIPO_FICHAS "
		sSQL = sSQL & " WHERE CodEmpresa=$[" & pCodEmpresa & "]"
        sSQL = sSQL & " AND Edicao =$[" & pEdicao & "]       "
		sSQL = sSQL & " AND  Finalizada <> %1 "
		sSQL = sSQL & " AND NroEixo = %1"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQL) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Err.Raise(1019, "o77CadSubParam:ValidaFichas", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
			End If
		End With
		
		dPeso2 = 0
		Do While Not rs.EOF
			dPeso2 = dPeso2 + rs.Fields.Item("PesoTotal").Value
			rs.MoveNext()
            VBLibrary.VB6Methods.DoEvents6()
		Loop 
		
		' Example: with dPeso1 = 100 and axis X rows of 60 and 30, dPeso2 is 90, so hEixoX is
		' returned. Rows of 60 and 40 give 100, and the check moves on to axis Y. The comparison
		' is an exact Double equality.
		If dPeso2 > 0 And dPeso2 <> dPeso1 Then
			ValidaFichas = hErroTotais.hEixoX
		Else
			'busca o peso total do eixo Y das Fichas, 
			'e verifica se é 100, 0 ou <> 100%
			sSQL = "SELECT * FROM ADC_TIPO_FICHAS "
			sSQL = sSQL & " WHERE CodEmpresa=$[" & pCodEmpresa & "]"
			sSQL = sSQL & " AND Edicao =$[" & pEdicao & "]       "
			sSQL = sSQL & " AND  Finalizada <> %1 "
			sSQL = sSQL & " AND NroEixo = %2"
			' The axis X recordset is closed before rs is reassigned to the axis Y query.
			rs.Close()
			
			With CR77Lib.oSQL
				If .CR_Traduz(sSQL) Then
					rs = mCnx.Execute(.CR_SQLGerado, , 0)
				Else
					Err.Raise(1019, "o77CadSubParam:ValidaFichas", .CR_MsgErro & vbCrLf & .CR_SQLGerado, ctErr)
				End If
			End With
			
			dPeso2 = 0
			Do While Not rs.EOF
				dPeso2 = dPeso2 + rs.Fields.Item("PesoTotal").Value
				rs.MoveNext()
				VBLibrary.VB6Methods.DoEvents6()
			Loop

			' Axis Y follows the same rule: a total of 0 passes, and any other total must equal
			' dPeso1.
			If dPeso2 > 0 And dPeso2 <> dPeso1 Then
				ValidaFichas = hErroTotais.hEixoY
			Else
				ValidaFichas = hErroTotais.hOk
			End If
		End If

' Both the normal and the error paths exit through here. The recordset is closed only if it exists
' and is still open, because an error can occur before it is opened or after it has been closed.
Sai:
        If Not rs Is Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        rs = Nothing
        lParamCtrl = Nothing
        Exit Function

Trata_Erro:
        Resume Sai
        Resume
    End Function
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Drops the reference to the caller's connection without closing it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		mCnx = Nothing
	End Sub
	
    ''' <summary>
    ''' mTipoBanco starts at -1 so that every data method refuses to run until BDClasse is set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mDescErro = ""
        mCnx = Nothing
        mTipoBanco = -1
        Class_Initialize_VB6()
    End Sub
	
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not used; every call runs Class_Terminate_VB6.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
