Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

''' <summary>
''' Wraps the AVD_META table: Carrega reads rows into o77Meta objects kept in mMetas, and Inclui,
''' Edita and Exclui each build one SQL statement from an o77Meta. Before calling any of these or
''' ProximoCodMeta, set BDConexao and BDClasse, or the method raises error 1002 or 1020.
''' </summary>
Friend Class o77CadMeta
	Implements System.IDisposable
	
	'----------------------------------------------------------------------------------------------------
	Private Const ctObj As String = "o77CadMeta:"
	''' <summary>
	''' Error code, description and type fields are not read or written by any method here; errors
	''' are raised straight through Err.Raise.
	''' </summary>
	Private mCodErro As Integer
    Private mDescErro As String = ""
    ''' <summary>
    ''' Passed as the fourth argument of every Err.Raise in the class, after the number, the source
    ''' (ctObj plus the method name) and the description.
    ''' </summary>
    Private Const ctErr As String = "HUMANUS"
	Private mTipoErro As Short
    '----------------------------------------------------------------------------------------------------
    Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Stays Nothing until Carrega finds at least one row, and Carrega resets it to Nothing before
	''' each query.
	''' </summary>
	Private mMetas As Collection
    Private mOrdemSet As Short
	''' <summary>
	''' -1 means no database type has been set; each data method raises 1020 while it still holds
	''' -1.
	''' </summary>
	Private mTipoBanco As Short = -1

#Region "Definicoes Internas"
    ''' <summary>
    ''' The reference kept is the caller's own connection object, so closing or reusing it outside
    ''' this class affects every later query here.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            Return Me.mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = Value
        End Set
    End Property
	
	''' <summary>
	''' Only checked against -1 in this class; any other value lets the data methods run.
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
	''' Returns Nothing, not an empty collection, when the last Carrega matched no rows or Carrega
	''' was never called.
	''' </summary>
	Public ReadOnly Property Metas() As Collection
		Get
			Metas = mMetas
        End Get
    End Property

    ''' <summary>
    ''' Indexes the VB Collection directly, so pIndice runs from 1 to Contador; calling this while
    ''' mMetas is Nothing raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77Meta
        Get
            Item = mMetas.Item(pIndice)
        End Get
    End Property

    ''' <summary>
    ''' Leaves the default Short value 0 when mMetas is Nothing, so a loop from 1 to Contador runs
    ''' zero times after an empty load.
    ''' </summary>
    Public ReadOnly Property Contador() As Short
        Get
            If Not mMetas Is Nothing Then Contador = mMetas.Count
        End Get
    End Property
#End Region

#Region "CRUD"
    ''' <summary>
    ''' Carrega objetos o77Meta
    ''' </summary>
    ''' <param name="pCodEmpresa">Empresa para filtro</param>
    ''' <param name="pNroFilial">Filial para filtro</param>
    ''' <param name="pP_EmpLotac">Prefixo da Empresa</param>
    ''' <param name="pCodLotacao">Código da Lotação</param>
    ''' <param name="pCodMeta">Código da Meta para filtro</param>
    Public Sub Carrega(ByVal pCodEmpresa As String, ByVal pNroFilial As Short, ByVal pP_EmpLotac As String, ByVal pCodLotacao As String, ByVal pCodMeta As Short)
        Dim rs As ADODB.Recordset
        Dim criterio As String = ""
        Dim oMeta As o77Meta

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Carrega", , ctErr)
        End If
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Carrega", , ctErr)
        End If

        ' Clears the previous result first, so a query with no rows leaves Metas empty instead of
        ' keeping the old list.
        mMetas = Nothing

        criterio = "SELECT * FROM AVD_META"
        criterio = criterio & " WHERE "
        ' Text values are wrapped in $[ ] and numbers are prefixed with %; oSQL.CR_Traduz turns
        ' these markers into the SQL that is actually executed.
        criterio = criterio & "CodEmpresa = $[" & pCodEmpresa & "]"
        criterio = criterio & " AND NroFilial = %" & CStr(pNroFilial)
        criterio = criterio & " AND P_EmpLotac = $[" & pP_EmpLotac & "]"
        criterio = criterio & " AND CodLotacao = $[" & pCodLotacao & "]"

        ' A positive pCodMeta narrows the query to one goal and adds no ORDER BY; zero or a
        ' negative value loads every goal of the lotação sorted by CodMeta.
        If pCodMeta > 0 Then
            criterio = criterio & " AND CodMeta = %" & CStr(pCodMeta)
        Else
            criterio = criterio & " ORDER BY CodMeta ASC"
        End If

        With oSQL
            ' On a failed translation, error 1019 carries both CR_MsgErro and the generated SQL
            ' text, so the bad statement appears in the message.
            If .CR_Traduz(criterio, False) Then
                rs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        'Carrega o Recordset em Objs o77Meta
        If Not rs.EOF Then
            ' The collection is created only when there is a first row, which is why an empty
            ' result leaves mMetas as Nothing.
            mMetas = New Collection

            While Not rs.EOF
                oMeta = New o77Meta
                ' Prefixing "" makes a null text column come out as an empty string instead of
                ' failing the assignment.
                oMeta.CodEmpresa = "" & rs.Fields("CodEmpresa").Value
                ' 0 & value builds a string that Option Strict Off converts back to a number: a
                ' stored 5 gives "05", which becomes 5, and a null gives "0", which becomes 0.
                oMeta.NroFilial = 0 & rs.Fields("NroFilial").Value
                oMeta.P_EmpLotac = "" & rs.Fields("P_EmpLotac").Value
                oMeta.CodLotacao = "" & rs.Fields("CodLotacao").Value
                oMeta.CodMeta = 0 & rs.Fields("CodMeta").Value
                oMeta.Denominacao = "" & rs.Fields("Denominacao").Value
                oMeta.Descricao01 = "" & rs.Fields("Descricao01").Value
                oMeta.Descricao02 = "" & rs.Fields("Descricao02").Value
                oMeta.Descricao03 = "" & rs.Fields("Descricao03").Value
                oMeta.Descricao04 = "" & rs.Fields("Descricao04").Value
                oMeta.Descricao05 = "" & rs.Fields("Descricao05").Value

                ' Items are added without keys, so they keep the recordset order and are reached
                ' only by position.
                mMetas.Add(oMeta)
                rs.MoveNext()
                DoEvents6()
            End While
        End If

        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' Inclui objeto o77Meta
    ''' </summary>
    ''' <param name="pObjeto">Objeto com dados para inclusão</param>
    Public Sub Inclui(ByVal pObjeto As o77Meta)
        ' pObjeto must already hold its CodMeta; ProximoCodMeta can give the next free value for
        ' the same empresa, filial and lotação.
        Dim criterio As String = ""
        Dim oMeta As o77Meta

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If

        oMeta = pObjeto

        criterio = "INSERT INTO AVD_META"
        criterio = criterio & "("
        criterio = criterio & "CodEmpresa"
        criterio = criterio & ",NroFilial"
        criterio = criterio & ",P_EmpLotac"
        criterio = criterio & ",CodLotacao"
        criterio = criterio & ",CodMeta"
        criterio = criterio & ",Denominacao"
        criterio = criterio & ",Descricao01"
        criterio = criterio & ",Descricao02"
        criterio = criterio & ",Descricao03"
        criterio = criterio & ",Descricao04"
        criterio = criterio & ",Descricao05"
        criterio = criterio & ")"
        criterio = criterio & " VALUES "
        criterio = criterio & "("
        ' Values follow the column list above in the same order; all five key fields and the six
        ' text fields go into the new row.
        criterio = criterio & "$[" & oMeta.CodEmpresa & "]"
        criterio = criterio & ",%" & CStr(oMeta.NroFilial)
        criterio = criterio & ",$[" & oMeta.P_EmpLotac & "]"
        criterio = criterio & ",$[" & oMeta.CodLotacao & "]"
        criterio = criterio & ",%" & CStr(oMeta.CodMeta)
        criterio = criterio & ",$[" & oMeta.Denominacao & "]"
        criterio = criterio & ",$[" & oMeta.Descricao01 & "]"
        criterio = criterio & ",$[" & oMeta.Descricao02 & "]"
        criterio = criterio & ",$[" & oMeta.Descricao03 & "]"
        criterio = criterio & ",$[" & oMeta.Descricao04 & "]"
        criterio = criterio & ",$[" & oMeta.Descricao05 & "]"
        criterio = criterio & ")"

        With oSQL
            If .CR_Traduz(criterio, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        oMeta = Nothing
    End Sub

    ''' <summary>
    ''' Edita objeto o77Meta
    ''' </summary>
    ''' <param name="pObjeto">Objeto com dados para edição</param>
    Public Sub Edita(ByVal pObjeto As o77Meta)
        ' Only Denominacao and Descricao01 to Descricao05 are changed; the five key fields in
        ' pObjeto just pick the row and cannot be updated here.
        Dim criterio As String = ""
        Dim oMeta As o77Meta

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Edita", , ctErr)
        End If
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Edita", , ctErr)
        End If

        oMeta = pObjeto

        criterio = "UPDATE AVD_META SET "
        criterio = criterio & "Denominacao =$[" & oMeta.Denominacao & "],"
        criterio = criterio & "Descricao01 =$[" & oMeta.Descricao01 & "],"
        criterio = criterio & "Descricao02 =$[" & oMeta.Descricao02 & "],"
        criterio = criterio & "Descricao03 =$[" & oMeta.Descricao03 & "],"
        criterio = criterio & "Descricao04 =$[" & oMeta.Descricao04 & "],"
        criterio = criterio & "Descricao05 =$[" & oMeta.Descricao05 & "]"

        ' The WHERE uses the same five key columns as Exclui, so Edita and Exclui act on exactly
        ' the row that Carrega built the object from.
        criterio = criterio & " WHERE "
        criterio = criterio & "CodEmpresa = $[" & oMeta.CodEmpresa & "]"
        criterio = criterio & " AND "
        criterio = criterio & "NroFilial = %" & CStr(oMeta.NroFilial)
        criterio = criterio & " AND "
        criterio = criterio & "P_EmpLotac = $[" & oMeta.P_EmpLotac & "]"
        criterio = criterio & " AND "
        criterio = criterio & "CodLotacao = $[" & oMeta.CodLotacao & "]"
        criterio = criterio & " AND "
        criterio = criterio & "CodMeta = %" & CStr(oMeta.CodMeta)

        With oSQL
            If .CR_Traduz(criterio, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        oMeta = Nothing
    End Sub

    ''' <summary>
    ''' Exclui objeto o77Meta
    ''' </summary>
    ''' <param name="pObjeto">Objeto com dados para exclusão</param>
    Public Sub Exclui(ByVal pObjeto As o77Meta)
        ' Only the key fields of pObjeto are read; its text fields have no effect on the delete.
        Dim criterio As String = ""
        Dim oMeta As o77Meta

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If
        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Exclui", , ctErr)
        End If

        oMeta = pObjeto

        ' The command runs without a check of how many rows it affected, so a key that matches
        ' nothing returns without error.
        criterio = "DELETE FROM AVD_META"
        criterio = criterio & " WHERE "
        criterio = criterio & "CodEmpresa = $[" & oMeta.CodEmpresa & "]"
        criterio = criterio & " AND "
        criterio = criterio & "NroFilial = %" & CStr(oMeta.NroFilial)
        criterio = criterio & " AND "
        criterio = criterio & "P_EmpLotac = $[" & oMeta.P_EmpLotac & "]"
        criterio = criterio & " AND "
        criterio = criterio & "CodLotacao = $[" & oMeta.CodLotacao & "]"
        criterio = criterio & " AND "
        criterio = criterio & "CodMeta = %" & CStr(oMeta.CodMeta)

        With oSQL
            If .CR_Traduz(criterio, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        oMeta = Nothing
    End Sub
#End Region

#Region "Controle do Proximo"
    ''' <summary>
    ''' Retorna o próximo código a ser utilizado na inclusão
    ''' </summary>
    ''' <param name="pObjeto">Objeto (o77Meta) para referencia da inclusão</param>
    Public Function ProximoCodMeta(ByVal pObjeto As o77Meta) As Short
        Dim rs As ADODB.Recordset
		Dim criterio As String = ""
		Dim oMeta As o77Meta
		
		If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Proximo", , ctErr)
        End If
		If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Proximo", , ctErr)
        End If
		
		' -1 is returned only when the aggregate query gives back no row at all.
		ProximoCodMeta = - 1
		
		oMeta = pObjeto
		
        'Cria o Filtro
        criterio = "SELECT MAX(CodMeta) as ProxCodMeta FROM AVD_META"
        criterio = criterio & " WHERE "
        criterio = criterio & "CodEmpresa = $[" & oMeta.CodEmpresa & "]"
        criterio = criterio & " AND "
        criterio = criterio & "NroFilial = %" & CStr(oMeta.NroFilial)
        criterio = criterio & " AND "
        criterio = criterio & "P_EmpLotac = $[" & oMeta.P_EmpLotac & "]"
        criterio = criterio & " AND "
        criterio = criterio & "CodLotacao = $[" & oMeta.CodLotacao & "]"
		
		With oSQL
			If .CR_Traduz(criterio, False) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
                Err.Raise(1019, ctObj & "Proximo", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
			End If
		End With
		
		oMeta = Nothing

        If Not rs.EOF Then
            ' MAX over no matching rows gives NULL, so the first goal of a lotação gets 1; if the
            ' largest existing CodMeta is 7, the result is 8.
            If IsDBNull(rs.Fields("ProxCodMeta").Value) Then
                ProximoCodMeta = 1
            Else
                ' The sum is converted to the Short return type, so it must stay within Short's
                ' range.
                ProximoCodMeta = rs.Fields("ProxCodMeta").Value + 1
            End If
		End If
		
		rs.Close()
		rs = Nothing
	End Function
#End Region

#Region "Construtor e Destrutor"
    Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' On Error Resume Next keeps cleanup from raising; only the connection reference is dropped,
	''' and Close is never called, so the caller still owns the connection.
	''' </summary>
	Private Sub Class_Terminate_VB6()
        On Error Resume Next
		mCnx = Nothing
	End Sub
	
    ''' <summary>
    ''' Construction opens nothing; the connection and database type must be set through the
    ''' properties afterward.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' No finalizer is declared in this class, and the cleanup runs no matter what the disposing
    ''' flag is.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
