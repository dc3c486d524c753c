' Maps rows of AVD_AVALCLIMA_FICHAHDR, one per form with its name and enabled flag, onto
' properties, and checks, inserts, updates or deletes them by form code. MontaSet loads either one
' form or all forms, sMoveDados copies the current row into the fields, and LeProximo moves to the
' next row; each reports through Retorno with 0 for a loaded row, 1 for no row, and 2 for an error
' or missing setup. Salva relies on an earlier BuscaChave to choose INSERT or UPDATE. Exclui
' cascades to the form's questions and its answers, and TemFichaAssociada checks whether any
' answers exist.
Imports VBLibrary.VB6Methods

Friend Class o77AvalClimaFichaHeader
    Implements IDisposable
    ''' <summary>
    ''' Holds the result of the last BuscaChave; a successful insert in Salva also sets it True.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Gate for Salva, set by a successful BuscaChave and cleared only when a BuscaChave fails.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status of the last call: 0 success, 1 no row, 2 error or missing setup; Salva also sets 45
    ''' and 15.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' True lists every form; False filters on CodFicha. Assigning BD sets it True.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' With TotalSet True, 0 orders the list by code and any other value orders it by name.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not set, and MontaSet and BuscaChave refuse to run while it holds that value.
    ''' </summary>
    Private mvarTipoBanco As Short

    Private mefhCodFicha As String
    Private mefhDenominacao As String
    Private mefhHabilitado As Short

    Public Property CodFicha() As String
        Get
            CodFicha = mefhCodFicha
        End Get
        Set(Value As String)
            mefhCodFicha = Value
        End Set
    End Property

    Public Property Habilitado() As Short
        Get
            Habilitado = mefhHabilitado
        End Get
        Set(Value As Short)
            mefhHabilitado = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mefhDenominacao
        End Get
        Set(Value As String)
            mefhDenominacao = Value
        End Set
    End Property

    ''' <summary>
    ''' Because the setter forces TotalSet to True, set TotalSet = False only after assigning BD if
    ''' a single form is wanted.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get

            Retorno = mvarRetorno

        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(Value As Boolean)

            mvarTotalSet = Value

        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(Value As Short)

            mvarTipoBanco = Value

        End Set
    End Property


    Public WriteOnly Property OrdemSet() As Short
        Set(Value As Short)

            mvarOrdemSet = Value

        End Set

    End Property

    Public Sub MontaSet()

        Dim sSQL As String

        sSQL = ""

        If mvarCn Is Nothing Then
            MsgBox6("o76EDFchHdr:Banco de Dados não informado!",
                    MsgBoxStyle.Critical,
                    "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("o76EDFchHdr:Tipo do Banco de Dados não informado!",
                    MsgBoxStyle.Critical,
                    "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Rtn
        ' Closes a previous cursor so a rerun of MontaSet starts a fresh row set.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing

        End If

        sSQL = "SELECT * FROM AVD_AVALCLIMA_FICHAHDR "

        ' For example, TotalSet False with CodFicha "F1" gives "... WHERE efhCodFicha ='F1'";
        ' TotalSet True with OrdemSet 0 gives "... ORDER BY efhCodFicha Asc". The trailing space
        ' after the table name separates it from ORDER BY.
        If Not mvarTotalSet Then
            sSQL = sSQL & " WHERE "
            sSQL = sSQL + " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"
        Else
            If mvarOrdemSet = 0 Then
                sSQL = sSQL & "ORDER BY efhCodFicha Asc"
            Else
                sSQL = sSQL & "ORDER BY efhDenominacao Asc"
            End If
        End If

        mvarDset = mvarCn.Execute(sSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados()

        Exit Sub

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: MontaSet")
        mvarRetorno = 2

    End Sub

    Public Function BuscaChave() As Boolean

        Dim rss As ADODB.Recordset
        Dim sSQL As String

        sSQL = ""

        ' Stops with False and leaves the flags unchanged, so Salva keeps refusing if BuscaChave
        ' has never succeeded.
        If mvarTipoBanco = -1 Then
            MsgBox6("o76EDFchHdr:Tipo do Banco de Dados não informado!",
                    MsgBoxStyle.Critical,
                    "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Err_Rtn

        sSQL = "SELECT * FROM AVD_AVALCLIMA_FICHAHDR"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL + " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        rss = mvarCn.Execute(sSQL, , 0)

        ' Only whether a row exists is recorded; the current fields are not reloaded.
        If rss.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True

        End If

        mvarBuscaChave = True

Err_Exit:

        If Not rss Is Nothing Then rss.Close()

        rss = Nothing

        Exit Function

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Err_Exit

    End Function

    Public Sub Salva(pModo As Short)

        Dim sSQL As String
        Dim bInclui As Short

        sSQL = ""

        If Not mvarBuscaChave Then
            MsgBox6("o76EDFchHdr:Método BuscaChave não executado!",
                    MsgBoxStyle.Critical,
                    "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_Rtn

        ' Same decision as in the detail class: absent key in inclusion mode inserts, absent key
        ' in any other mode gives 45, present key in inclusion mode gives 15, and present key in
        ' any other mode updates.
        If Not mvarChaveExiste Then
            If pModo <> gCR77EnumModoBD.Salva_Auto_Modo_Inclusao Then
                mvarRetorno = 45
                Exit Sub
            Else
                bInclui = 1
            End If
        Else
            If pModo = gCR77EnumModoBD.Salva_Auto_Modo_Inclusao Then
                mvarRetorno = 15
                Exit Sub
            Else
                bInclui = 0
            End If
        End If

        If bInclui = 1 Then

            sSQL = "INSERT INTO AVD_AVALCLIMA_FICHAHDR("
            sSQL = sSQL + "efhCodFicha,"

            sSQL = sSQL + "efhDenominacao, efhHabilitado)"
            sSQL = sSQL + " VALUES ("
            sSQL = sSQL + "'" & Replace(mefhCodFicha, "'", "''") & "',"
            ' The name passes through CR77Lib.oLib.CR_fCheckTexto before it is quoted, while the
            ' code has its quotes doubled with Replace.
            sSQL = sSQL + "'" & CR77Lib.oLib.CR_fCheckTexto(mefhDenominacao) & "',"
            sSQL = sSQL + CStr(mefhHabilitado) & ")"

        Else

            ' Name and enabled flag are rewritten; the form code only selects the row.
            sSQL = "UPDATE AVD_AVALCLIMA_FICHAHDR SET "
            sSQL = sSQL + "efhDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mefhDenominacao) & "',"
            sSQL = sSQL + "efhHabilitado =" & CStr(mefhHabilitado)


            sSQL = sSQL + " WHERE "
            sSQL = sSQL + " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        End If

        mvarCn.Execute(sSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        ' After an insert the key counts as present, so a second Salva in inclusion mode returns
        ' 15 instead of inserting again.
        If bInclui = 1 Then mvarChaveExiste = True

        mvarRetorno = 0

Err_Exit:

        Exit Sub

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: Salva")
        mvarRetorno = 2
        Resume Err_Exit

    End Sub

    Private Sub sMoveDados()

        On Error GoTo Err_Rtn

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Each null column becomes "" or 0 so the row can still load.
        If IsDBNull(mvarDset.Fields("efhCodFicha").Value) Then
            mefhCodFicha = ""
        Else
            mefhCodFicha = mvarDset.Fields("efhCodFicha").Value
        End If

        If IsDBNull(mvarDset.Fields("efhDenominacao").Value) Then
            mefhDenominacao = ""
        Else
            mefhDenominacao = mvarDset.Fields("efhDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("efhHabilitado").Value) Then
            mefhHabilitado = 0
        Else
            mefhHabilitado = mvarDset.Fields("efhHabilitado").Value
        End If

        mvarRetorno = 0

        Exit Sub

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: MoveDados")
        mvarRetorno = 2

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns 1 if at least one answer row exists for the form, 0 if none exist, and -1 on error.
    ''' </summary>
    Public Function TemFichaAssociada() As Short
        'Verifica se a ficha está sendo utilizada em Individuos

        Dim rss As ADODB.Recordset
        Dim sSQL As String

        sSQL = ""


        On Error GoTo Err_Rtn

        sSQL = "SELECT einCodFicha FROM AVD_AVALCLIMA_INDIV"
        sSQL = sSQL & " where einCodFicha='" & Replace(mefhCodFicha, "'", "''") & "'"

        rss = mvarCn.Execute(sSQL, , 0)

        If rss.EOF Then
            TemFichaAssociada = 0
        Else

            TemFichaAssociada = 1
        End If

Err_Exit:

        ' rss is still Nothing if Execute failed, so the cleanup works on the error path too.
        If Not rss Is Nothing Then rss.Close()

        rss = Nothing

        Exit Function

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: TemFichaAssociada")
        TemFichaAssociada = -1
        Resume Err_Exit

    End Function

    ''' <summary>
    ''' Removes the header, then the form's question rows, then every answer row for that form code
    ''' across all companies. Each delete is a separate statement, so an error partway leaves the
    ''' earlier deletes done.
    ''' </summary>
    Public Sub Exclui()
        Dim sSQL As String

        sSQL = ""
        On Error GoTo Err_Rtn

        sSQL = "DELETE FROM AVD_AVALCLIMA_FICHAHDR"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL + " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        mvarCn.Execute(sSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        'Apaga Ficha Detalhe
        sSQL = "DELETE FROM AVD_AVALCLIMA_FICHADET"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL + " efdCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        mvarCn.Execute(sSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        'Apaga Indivíduos cuja ficha foi apagada
        sSQL = "DELETE FROM AVD_AVALCLIMA_INDIV"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL + " einCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        mvarCn.Execute(sSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

Err_Exit:

        Exit Sub

Err_Rtn:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, ,
                   "Método: Exclui")
        mvarRetorno = 2
        GoTo Err_Exit

    End Sub

    Public Sub LeProximo()

        ' Errors are skipped rather than handled, so Retorno reflects only the EOF check and
        ' sMoveDados.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' The recordset is closed here; the connection stays with the caller that assigned it to
        ' BD.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        ' TipoBanco starts at -1 so queries are blocked until the caller sets it.
        mvarTipoBanco = -1
        mefhCodFicha = ""
        mefhDenominacao = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Dispose only closes the recordset, whatever the value of disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
