Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class o77AvalClimaControle
    Implements System.IDisposable
	'---------------------------------------------------------------------------------------
	' o77AvlClimaControle
	' Objetivo: Controlar as AvaliavaliacoesClima Oferecidas por Determinada Empresa
    '           Classe de alto nível
	'---------------------------------------------------------------------------------------
	
	Const ctObj As String = "o77AvlClimaControle"
	
	''' <summary>
	''' Set by BuscaChave: True when a row with the current CodEmpresa and CodPesquisa was found.
	''' Salva uses it to choose between INSERT and UPDATE.
	''' </summary>
	Dim mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave ran its query to the end. Salva refuses to write while this is
	''' False, so BuscaChave must be called before every Salva.
	''' </summary>
	Dim mBuscaChave As Boolean
	Dim mCnx As ADODB.Connection
	Dim mDset As ADODB.Recordset
	''' <summary>
	''' Outcome code of the last MontaSet, Salva, Exclui, LeProximo or row copy, read through
	''' Retorno. BuscaChave reports through its own return value and leaves this alone.
	''' </summary>
	Dim mRetorno As Short
	''' <summary>
	''' When True, MontaSet lists every evaluation of the company, newest first. When False, it
	''' fetches only the row matching CodPesquisa and CodFicha.
	''' </summary>
	Dim mTotalSet As Boolean
	Dim mOrdemSet As Short
	Dim mTipoBanco As Short
	'--- Propriedades da Classe
	
	'- Controle
	Dim mCodEmpresa As String
	Dim mCodPesquisa As String
	Dim mDenPesquisa As String
	Dim mCodFicha As String
	Dim mSituacao As Short
	Dim mHabilitado As Short
    ''' <summary>
    ''' Object rather than Date because sMoveDados stores an empty string here when the column is
    ''' NULL. Salva writes NULL for anything IsDate6 rejects.
    ''' </summary>
    Dim mDataRegistro As Object
    Dim mDenFicha As String
	
	''''''''''''''''''''''''''''''''''''
	' AVD_AVALCLIMA_CONTROLE
    ''''''''''''''''''''''''''''''''''''
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property
    Public Property CodPesquisa() As String
        Get
            CodPesquisa = mCodPesquisa
        End Get
        Set(ByVal Value As String)
            mCodPesquisa = Value
        End Set
    End Property
    Public Property DataRegistro() As Object
        Get
            DataRegistro = mDataRegistro
        End Get
        Set(ByVal Value As Object)
            mDataRegistro = Value
        End Set
    End Property
	Public Property DenPesquisa() As String
		Get
			DenPesquisa = mDenPesquisa
		End Get
		Set(ByVal Value As String)
			mDenPesquisa = Value
		End Set
	End Property
	
	''' <summary>
	''' Read-only because it comes from the joined header column efhDenominacao. Only a MontaSet or
	''' LeProximo row fills it.
	''' </summary>
	Public ReadOnly Property DenFicha() As String
		Get
			DenFicha = mDenFicha
		End Get
	End Property
	Public Property CodFicha() As String
		Get
			CodFicha = mCodFicha
		End Get
		Set(ByVal Value As String)
			mCodFicha = Value
		End Set
	End Property
	Public Property Situacao() As Short
		Get
			Situacao = mSituacao
		End Get
		Set(ByVal Value As Short)
			mSituacao = Value
		End Set
	End Property
	Public Property Habilitado() As Short
		Get
			Habilitado = mHabilitado
		End Get
		Set(ByVal Value As Short)
			mHabilitado = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting the connection also turns mTotalSet on. A caller who wants a single-row MontaSet
	''' must set TotalSet to False after setting this property, not before.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	''' <summary>
	''' The stored order value is not read by any query built in this class.
	''' </summary>
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Opens mDset on the control table joined to the form header table by CodFicha = efhCodFicha,
	''' then copies the first row into the properties. Retorno becomes NaoExiste when no row
	''' matches. On success the value comes from sMoveDados, and LeProximo walks the remaining rows.
	''' </summary>
	Public Sub MontaSet()
        On Error GoTo MontaSet_err

        Dim wSQLSt As String = ""
        Dim wret As Short
        '-------------------------------------------------------------------------------------------
        ' Verifica se a Conexão Foi Aberta
        '-------------------------------------------------------------------------------------------
        If mCnx Is Nothing Then
            wret = oErr.CR_ExibeErros(CR_ERRO_CDCLSSNCNX, "", 16, "Método: MontaSet", 1)
            mRetorno = RetFuncao.RetFalhou
            Exit Sub
        End If
        '-------------------------------------------------------------------------------------------
        ' Verifica se o Tipo de Banco está definido
        '-------------------------------------------------------------------------------------------
        If mTipoBanco = BANCO_NAO_INFORMADO Then
            wret = oErr.CR_ExibeErros(ERR_DB_NAO_INFORMADO, "", 16, "Método: MontaSet", 1)
            mRetorno = RetFuncao.RetFalhou
            Exit Sub
        End If
        '
        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset
        '
        '''Seleção de Avaliação de Clima
        wSQLSt = "SELECT * FROM AVD_AVALCLIMA_CONTROLE, AVD_AVALCLIMA_FICHAHDR"
        wSQLSt = wSQLSt & " WHERE "
        ' String values go in $[ ] markers and numbers after %. CR_Traduz rewrites them into the
        ' final statement, so the raw text here is never sent to the database as is.
        wSQLSt = wSQLSt & " CodEmpresa =$[" & mCodEmpresa & "]"
        wSQLSt = wSQLSt & " AND CodFicha = efhCodFicha"

        ' Filtered mode matches one evaluation by CodPesquisa and CodFicha. Listing mode has no
        ' such filter and is sorted by DataRegistro descending, so the first row is the most
        ' recent.
        If Not mTotalSet Then
            wSQLSt = wSQLSt & " AND CodPesquisa =$[" & mCodPesquisa & "]"
            wSQLSt = wSQLSt & " AND CodFicha =$[" & mCodFicha & "]"
        Else
            wSQLSt = wSQLSt & " Order By DataRegistro DESC"
        End If
        '
        With oSQL
            If .CR_Traduz(wSQLSt, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , CInt([Option].CmdExecuteOption.adCmdText))
            Else
                wret = oErr.CR_ExibeErros(ERR_DB_ERRO_ABRIR_SET, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", MB_OK)
                mRetorno = RetFuncao.RetFalhou
                Exit Sub
            End If
        End With
        '
        If mDset.EOF Then
            mRetorno = RetFuncao.NaoExiste
            Exit Sub
        End If
        '
        sMoveDados()

        Exit Sub
MontaSet_err:
            wret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", DB_ERROS)
            mRetorno = RetFuncao.RetFalhou
    End Sub
	    ''' <summary>
	    ''' Checks whether the company already has an evaluation with the current CodPesquisa,
	    ''' matching on CodEmpresa and CodPesquisa only. It returns the answer and records it for
	    ''' Salva. If the connection or database type is missing, it returns False with mBuscaChave
	    ''' still False, so a following Salva is rejected.
	    ''' </summary>
	    Public Function BuscaChave() As Boolean
	
        On Error GoTo BuscaChave_err
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Cria Rotina para Movimentar os Dados
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim wret As Short
        Dim wSQLSt As String = ""
        Dim wdset As ADODB.Recordset
        '-------------------------------------------------------------------------------------------
        ' Inicializa as Variaveis
        '-------------------------------------------------------------------------------------------
        mBuscaChave = False
        BuscaChave = False
        '------------------------------------------------------------------------------------------------------------
        ' Verifica se a Conexão Foi Aberta
        '------------------------------------------------------------------------------------------------------------
        If mCnx Is Nothing Then
            wret = oErr.CR_ExibeErros(CR_ERRO_CDCLSSNCNX, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        '------------------------------------------------------------------------------------------------------------
        ' Verifica se o Tipo de Banco está definido
        '------------------------------------------------------------------------------------------------------------
        If mTipoBanco = BANCO_NAO_INFORMADO Then
            wret = oErr.CR_ExibeErros(ERR_DB_NAO_INFORMADO, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        '''Busca a Pesquisa de Clima
        wSQLSt = "SELECT * FROM AVD_AVALCLIMA_CONTROLE"
        wSQLSt = wSQLSt & " WHERE "
        wSQLSt = wSQLSt & " CodEmpresa =$[" & mCodEmpresa & "]"
        wSQLSt = wSQLSt & " AND CodPesquisa =$[" & mCodPesquisa & "]"
        '
        With oSQL
            If .CR_Traduz(wSQLSt, False) Then
                wdset = mCnx.Execute(.CR_SQLGerado, , CInt([Option].CmdExecuteOption.adCmdText))
            Else
                wret = oErr.CR_ExibeErros(ERR_DB_ERRO_ABRIR_SET, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", MB_OK)
                ' Jumping to the exit label instead of leaving directly lets the shared cleanup
                ' run. The error handler also resumes there.
                GoTo BuscaChave_Exit
            End If
        End With
        '
        If wdset.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        '
        mBuscaChave = True
BuscaChave_Exit:
        ' The temporary recordset is always closed here. mDset, and any listing opened by
        ' MontaSet, is not touched.
        If Not wdset Is Nothing AndAlso wdset.State = ADODB.ObjectStateEnum.adStateOpen Then wdset.Close()
        wdset = Nothing
        Exit Function
BuscaChave_err:
            wret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", DB_ERROS)
            mBuscaChave = False
            BuscaChave = False
            Resume BuscaChave_Exit
    End Function
    ''' <summary>
    ''' Writes the current properties as an INSERT or UPDATE, depending on pModo and the BuscaChave
    ''' result. Key absent with insert mode inserts, and key present with any other mode updates.
    ''' The two mismatched cases report ERR_DB_REG_NAO_EXISTE or ERR_DB_CHAVE_JAEXISTE and fail
    ''' without writing.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        '---------------------------------------------
        ' Cria Rotina para Atualizar Dados
        '---------------------------------------------
        Dim wret As Short
        Dim wSQLSt As String = ""
        Dim wInsert As Short
        On Error GoTo Salva_Erro
        '-------------------------------------------------------------------------------------------
        ' Verifica se a Função de Busca foi Executada
        '-------------------------------------------------------------------------------------------
        If Not mBuscaChave Then
            wret = oErr.CR_ExibeErros(ERR_CLS_SEM_BUSCACHAVE, "", 16, "Método: Salva Pesquisa de Clima", 1)
            mRetorno = RetFuncao.RetFalhou
            Exit Sub
        End If
        '-------------------------------------------------------------------------------------------
        ' Verifica Tipo de Save
        '-------------------------------------------------------------------------------------------
        If Not mChaveExiste Then
            If pModo = SQLGRV_MODO_INSERT Then
                wInsert = 1
            Else
                wret = oErr.CR_ExibeErros(ERR_DB_REG_NAO_EXISTE, "", 16, "Método: Salva Pesquisa de Clima", 1)
                mRetorno = RetFuncao.RetFalhou
                Exit Sub
            End If
        Else
            If pModo <> SQLGRV_MODO_INSERT Then
                wInsert = 0
            Else
                wret = oErr.CR_ExibeErros(ERR_DB_CHAVE_JAEXISTE, "", 16, "Método: Salva Pesquisa de Clima", 1)
                mRetorno = RetFuncao.RetFalhou
                Exit Sub
            End If
        End If
        '
Salva_Grava:
        If wInsert = 1 Then
            '''''''''''''''''''''''''''''''''''''''''''
            ' INSERT
            '''''''''''''''''''''''''''''''''''''''''''
            wSQLSt = "INSERT INTO AVD_AVALCLIMA_CONTROLE("
            wSQLSt = wSQLSt & "CodEmpresa,"
            wSQLSt = wSQLSt & "CodPesquisa,"
            wSQLSt = wSQLSt & "DenPesquisa,"
            wSQLSt = wSQLSt & "CodFicha,"
            wSQLSt = wSQLSt & "Situacao,"
            wSQLSt = wSQLSt & "Habilitado, DataRegistro)"
            wSQLSt = wSQLSt & " VALUES ("
            wSQLSt = wSQLSt & "$[" & mCodEmpresa & "],"
            wSQLSt = wSQLSt & "$[" & mCodPesquisa & "],"
            wSQLSt = wSQLSt & "$[" & mDenPesquisa & "],"
            wSQLSt = wSQLSt & "$[" & mCodFicha & "],"
            wSQLSt = wSQLSt & "%" & CStr(mSituacao) & ","
            wSQLSt = wSQLSt & "%" & CStr(mHabilitado) & ","

            ' A DataRegistro that is empty, including the empty string sMoveDados sets for a NULL
            ' column, is written back as NULL rather than as a date literal.
            If Not IsDate6(mDataRegistro) Then
                wSQLSt = wSQLSt & "NULL)"
            Else
                wSQLSt = wSQLSt & "@" & mDataRegistro & ")"
            End If

        Else
            '''''''''''''''''''''''''''''''''''''''''''
            ' UPDATE
            '''''''''''''''''''''''''''''''''''''''''''
            wSQLSt = "UPDATE AVD_AVALCLIMA_CONTROLE SET "
            wSQLSt = wSQLSt & "DenPesquisa =$[" & mDenPesquisa & "],"
            wSQLSt = wSQLSt & "Situacao = %" & CStr(mSituacao) & ","
            wSQLSt = wSQLSt & "Habilitado = %" & CStr(mHabilitado) & ","

            If Not IsDate6(mDataRegistro) Then
                wSQLSt = wSQLSt & "DataRegistro = NULL"
            Else
                wSQLSt = wSQLSt & "DataRegistro =@" & mDataRegistro
            End If

            wSQLSt = wSQLSt & " WHERE "
            wSQLSt = wSQLSt & " CodEmpresa =$[" & mCodEmpresa & "]"
            wSQLSt = wSQLSt & " AND CodPesquisa =$[" & mCodPesquisa & "]"
            ' The UPDATE matches on CodFicha as well, so it changes nothing if CodFicha differs
            ' from the stored row, even though BuscaChave found the key.
            wSQLSt = wSQLSt & " AND CodFicha =$[" & mCodFicha & "]"
        End If
        '
        With oSQL
            If .CR_Traduz(wSQLSt, False) Then
                mCnx.Execute(.CR_SQLGerado)
                ' Cleared after a successful write so that a retry of a later failure rebuilds an
                ' UPDATE. Re-running the INSERT would duplicate the row.
                wInsert = 0
            Else
                wret = oErr.CR_ExibeErros(ERR_DB_ERRO_ABRIR_SET, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva Pesquisa de Clima", DB_ERROS)
                mRetorno = RetFuncao.RetFalhou
                Exit Sub
            End If
        End With

        '--------------------------------------------
        ' Atualiza Campos da Empresa: Situação e Habilitado
        '--------------------------------------------
        If mHabilitado = 0 Then
            wSQLSt = "UPDATE AVD_AVALCLIMA_CONTROLE SET "
            wSQLSt = wSQLSt & "Situacao = %2,"
            wSQLSt = wSQLSt & "Habilitado = %1"
            wSQLSt = wSQLSt & " WHERE "
            wSQLSt = wSQLSt & " CodEmpresa =$[" & mCodEmpresa & "]"
            wSQLSt = wSQLSt & " AND CodPesquisa <>$[" & mCodPesquisa & "]"
            '
            With oSQL
                If .CR_Traduz(wSQLSt, False) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    wret = oErr.CR_ExibeErros(ERR_DB_ERRO_ABRIR_SET, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva Pesquisa de Clima", DB_ERROS)
                    mRetorno = RetFuncao.RetFalhou
                    Exit Sub
                End If
            End With
        End If
        '
        mRetorno = RetFuncao.OK
Salva_Exit:
        Exit Sub
Salva_Erro:
        ' If the user picks Retry in the error dialog, control goes back to Salva_Grava and the
        ' write is attempted again. Any other answer marks the save as failed.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva Pesquisa de Clima", DB_ERROS) = vbRetry Then Resume Salva_Grava
        mRetorno = RetFuncao.RetFalhou
        Resume Salva_Exit
    End Sub
	
    ''' <summary>
    ''' Copies the current mDset row into the fields, mapping NULL text columns to an empty string
    ''' and NULL numeric columns to 0. It relies on the efhDenominacao column, which only MontaSet's
    ''' joined query returns. A missing column ends in the error handler with Retorno failed.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo sMoveDados_err

        Dim wret As Short
        '-----------------------------------------------------
        ' Rotina que Joga Recordset Para as Propriedade
        '----------------------------------------------------
        If mDset Is Nothing Then
            mRetorno = RetFuncao.NaoExiste
            Exit Sub
        End If
        '
        If mDset.EOF Then
            mRetorno = RetFuncao.NaoExiste
            Exit Sub
        End If
        '
        If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mDset.Fields("CodEmpresa").Value
        End If
        If IsDBNull(mDset.Fields("CodPesquisa").Value) Then
            mCodPesquisa = ""
        Else
            mCodPesquisa = mDset.Fields("CodPesquisa").Value
        End If
        If IsDBNull(mDset.Fields("DenPesquisa").Value) Then
            mDenPesquisa = ""
        Else
            mDenPesquisa = mDset.Fields("DenPesquisa").Value
        End If
        If IsDBNull(mDset.Fields("CodFicha").Value) Then
            mCodFicha = ""
        Else
            mCodFicha = mDset.Fields("CodFicha").Value
        End If
        If IsDBNull(mDset.Fields("Situacao").Value) Then
            mSituacao = 0
        Else
            mSituacao = mDset.Fields("Situacao").Value
        End If
        If IsDBNull(mDset.Fields("Habilitado").Value) Then
            mHabilitado = 0
        Else
            mHabilitado = mDset.Fields("Habilitado").Value
        End If
        If IsDBNull(mDset.Fields("DataRegistro").Value) Then
            mDataRegistro = ""
        Else
            mDataRegistro = mDset.Fields("DataRegistro").Value
        End If

        If IsDBNull(mDset.Fields("efhDenominacao").Value) Then
            mDenFicha = ""
        Else
            mDenFicha = mDset.Fields("efhDenominacao").Value
        End If

        mRetorno = RetFuncao.OK
        Exit Sub
sMoveDados_err:
            wret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", DB_ERROS)
            mRetorno = RetFuncao.RetFalhou
    End Sub
	''' <summary>
	''' Deletes the row matching CodEmpresa, CodPesquisa and CodFicha. There is no connection check
	''' and no BuscaChave requirement here. If no connection was set, the failure surfaces through
	''' the error handler as a failed Retorno. Deleting a key that does not exist still reports OK.
	''' </summary>
	Public Sub Exclui()
        On Error GoTo Exclui_err

        Dim wret As Short
        Dim wSQLSt As String = ""
        '''--------------------------------------------------------------------------------------------
        '''Deleção da Pesquisa de Clima
        '''-------------------------------------------------------------------------------------------
        wSQLSt = "DELETE FROM AVD_AVALCLIMA_CONTROLE"
        wSQLSt = wSQLSt & " WHERE "
        wSQLSt = wSQLSt & " CodEmpresa =$[" & mCodEmpresa & "]"
        wSQLSt = wSQLSt & " AND CodPesquisa =$[" & mCodPesquisa & "]"
        wSQLSt = wSQLSt & " AND CodFicha =$[" & mCodFicha & "]"
        '
        With oSQL
            If .CR_Traduz(wSQLSt, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                wret = oErr.CR_ExibeErros(ERR_DB_ERRO_ABRIR_SET, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", DB_ERROS)
                mRetorno = RetFuncao.RetFalhou
                Exit Sub
            End If
        End With
        '
        mRetorno = RetFuncao.OK
        Exit Sub
Exclui_err:
        wret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", DB_ERROS)
        mRetorno = RetFuncao.RetFalhou
	End Sub
	Public Sub LeProximo()
		' Errors are ignored here, so callers learn the outcome only from Retorno. sMoveDados
		' still sets it to OK or failed for each row it copies.
		On Error Resume Next
		If mDset Is Nothing Then
			mRetorno = NaoExiste
			Exit Sub
		End If
		'
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = NaoExiste
			Exit Sub
		End If
        '
        sMoveDados()
        '
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the recordset this object opened but only drops the reference to the connection. The
    ''' connection was supplied by the caller through BDConexao and stays open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' Starts with no database type, so MontaSet and BuscaChave refuse to run until BDClasse is
        ' set.
        mTipoBanco = BANCO_NAO_INFORMADO
        mCodEmpresa = ""
        mCodPesquisa = ""
        mDenPesquisa = ""
        mCodFicha = ""
        mDenFicha = ""
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Cleanup runs the same way whether disposing is True or False.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
