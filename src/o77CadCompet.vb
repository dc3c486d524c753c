' Maintains the ADC_COMPETENCIA table. It loads filtered rows into a Collection of o77Compet
' objects, and it inserts, updates and deletes single rows by CodCompetencia. Two lookups at the
' end use the login library's connection instead of the class's own. A caller must assign
' BDConexao and BDClasse before calling Carrega, Inclui, Edita, Exclui or BuscaChave, because each
' raises an error while the connection is Nothing or the database type is still -1. Those methods
' build statements as text with $[...] and % markers and pass them to CR77Lib.oSQL.CR_Traduz. Only
' the CR_SQLGerado it produces is executed, and a failed translation raises error 1019 carrying
' CR_MsgErro and the generated SQL.
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class o77CadCompet
    Implements IDisposable

    '*-----------------------------------------------------------------------------*
    '* Objetivo: Definir as Propriedades e Métodos da Classe o77Compet
    '*        de Controle de Compet                        *
    '*-----------------------------------------------------------------------------*
    '*                   Histórico das Alterações                        *
    '*-----------------------------------------------------------------------------*
    '* INC000002034 - Ordenação ao exibir as competências
    '*-----------------------------------------------------------------------------*

    ' *********************************************************************************
    '      Constantes desta classe de erro
    ' *********************************************************************************

    Private Const ctObj As String = "o77CadCompet:"
    ''' <summary>
    ''' Passed as the fourth argument of every Err.Raise in the class, which is the help-file
    ''' argument, so callers find it in Err.HelpFile.
    ''' </summary>
    Private Const ctErr As String = "HUMANUS"

    ' *********************************************************************************
    '      Variaveis locais para armazenar valores das propriedades
    ' *********************************************************************************

    Private mCodErro As Integer
    Private mDescErro As String 'exemplo de uso: Private mDescErro as String * 255
    Private mTipoErro As Short
    Private mCnx As Connection
    Private mDset As Recordset
    ''' <summary>
    ''' Stays Nothing until Carrega first runs. Each Carrega replaces it with a new Collection, so
    ''' objects from an earlier load are not kept.
    ''' </summary>
    Private mCompetencias As Collection
    Private mOrdemSet As Short
    ''' <summary>
    ''' Set to -1 by New. Every method with a database guard raises error 1020 while it stays -1, so
    ''' BDClasse must be given another value first.
    ''' </summary>
    Private mTipoBanco As Short 'Banco de Dados a Conectar

    ' *********************************************************************************
    '      Properties / Methods desta classe
    ' *********************************************************************************

    Public Property BDConexao() As Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As Connection)
            ' The Connection created here is replaced at once by Value, so the field ends up
            ' referencing the caller's connection, which all guarded methods execute on.
            mCnx = New Connection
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

    Public ReadOnly Property Competencias() As Collection
        Get
            ' Returns Nothing until Carrega has run.
            Competencias = mCompetencias
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal pIndice As Short) As o77Compet
        Get
            ' VB Collection indexes start at 1, so valid values of pIndice run from 1 to Contador.
            ' The stored item is cast back to o77Compet.
            Item = CType(mCompetencias.Item(pIndice), o77Compet)
        End Get
    End Property

    Public ReadOnly Property Contador() As Short
        Get
            ' Fails before Carrega has run, because mCompetencias is still Nothing.
            Contador = mCompetencias.Count()
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the collection from ADC_COMPETENCIA. A non-empty pCodCompetencia narrows it to that
    ''' code. pTipoFicha 2 keeps rows whose CodPessoaVinculada differs from %0, 1 keeps rows where
    ''' it is null or equal to %0, and 0 adds no filter of its own.
    ''' </summary>
    Public Sub Carrega(ByVal pCodCompetencia As String, ByVal pTipoFicha As Short)
        '+----------------------------------------------------------------------------+
        '¦   Metodo: Carrega()                                                        ¦
        '¦   Objetivo: Carrega uma Competencia                                ¦
        '¦   Parametros:                                                    ¦
        '¦          Entrada: IdCodCompetencia ==> Codigo de Compentencia    ¦
        '¦          Saida  : Ojeto o77Compet carregado com os dados di    ¦
        '¦                  Competencia indicado                ¦
        '+----------------------------------------------------------------------------+
        Dim oObj As o77Compet
        Dim vQuery As String
        Dim oSet As Recordset

        Dim bTemEdicao As Boolean

        vQuery = ""

        ' Both guards run before any state changes, so a rejected call leaves the previous
        ' collection in place.
        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadCompet:Carrega", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadCompet:Carrega", , ctErr)
        End If

        oSet = Nothing
        oSet = New Recordset

        ' The old collection is dropped before the query runs. If translation or execution fails
        ' afterwards, the object is left holding an empty collection.
        If Not mCompetencias Is Nothing Then
            mCompetencias = Nothing
        End If

        mCompetencias = New Collection

        Err.Clear()

        ' Checked once per load, so the loop reads Edicao only when the table has that column;
        ' otherwise every object gets an empty Edicao.
        If CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_COMPETENCIA", "Edicao") Then
            bTemEdicao = True
        End If

        vQuery = "SELECT * FROM ADC_COMPETENCIA"

        ' A pTipoFicha outside 0 to 2 matches no branch and no WHERE is added. For example, ("A",
        ' 3) returns every row and ignores the code.
        If pCodCompetencia <> "" And pTipoFicha = 2 Then
            vQuery = vQuery & " WHERE CodCompetencia = $[" & pCodCompetencia & "]"
            vQuery = vQuery & " AND CodPessoaVinculada <> %0"
        ElseIf pCodCompetencia <> "" And pTipoFicha = 1 Then
            vQuery = vQuery & " WHERE CodCompetencia = $[" & pCodCompetencia & "]"
            vQuery = vQuery & " AND (CodPessoaVinculada is null or CodPessoaVinculada=%0)"
        ElseIf pCodCompetencia <> "" And pTipoFicha = 0 Then
            vQuery = vQuery & " WHERE CodCompetencia = $[" & pCodCompetencia & "]"
        ElseIf pCodCompetencia = "" And pTipoFicha = 2 Then
            vQuery = vQuery & " WHERE CodPessoaVinculada <> %0"
        ElseIf pCodCompetencia = "" And pTipoFicha = 1 Then
            ' Nothing else is joined to this condition, so the OR needs no parentheses here,
            ' unlike the code-filtered branch above.
            vQuery = vQuery & " WHERE CodPessoaVinculada is null or CodPessoaVinculada=%0"
        End If
        ' Sorting fixes the order in which items enter the collection, and therefore the index
        ' that Item uses.
        vQuery = vQuery & " Order By CodCompetencia ASC"

        With CR77Lib.oSQL
            If .CR_Traduz(vQuery, False) Then
                oSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, "o77CadCompet:Carrega", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        Do Until oSet.EOF
            oObj = New o77Compet
            With oObj
                ' Concatenating with "" turns a DBNull field into an empty string instead of
                ' raising a conversion error.
                .CodCompetencia = "" & oSet.Fields("CodCompetencia").Value
                .Denominacao = "" & oSet.Fields("Denominacao").Value
                .Descricao01 = "" & oSet.Fields("Descricao01").Value
                .Descricao02 = "" & oSet.Fields("Descricao02").Value
                .Descricao03 = "" & oSet.Fields("Descricao03").Value
                .Descricao04 = "" & oSet.Fields("Descricao04").Value
                .Descricao05 = "" & oSet.Fields("Descricao05").Value
                .Descricao06 = "" & oSet.Fields("Descricao06").Value
                .CodGrupoEscalas = "" & oSet.Fields("CodGrupoEscala").Value
                ' A null or non-numeric value becomes 0 through Val. For example, null gives
                ' Val("") = 0.
                .CodPessoaVinculada = CInt(Val("" & oSet.Fields("CodPessoaVinculada").Value))
                ' Here the prefix is the digit 0, so a null field gives "0" and a stored 1 gives
                ' "01". That text is then converted to the property's type on assignment under
                ' Option Strict Off.
                .ExibePortal = 0 & oSet.Fields("ExibePortal").Value
                .Edicao = ""
                If (bTemEdicao) Then .Edicao = "" & oSet.Fields("Edicao").Value
            End With
            ' Items are appended in query order, so index 1 holds the lowest CodCompetencia as the
            ' database sorts it.
            mCompetencias.Add(oObj)
            oSet.MoveNext()
            ' Lets pending UI messages run between rows, so a long load does not freeze the
            ' interface.
            VBLibrary.VB6Methods.DoEvents6()
        Loop

        oSet.Close()
        oSet = Nothing

    End Sub

    ''' <summary>
    ''' Inserts one row only after BuscaChave confirms the code is absent. A duplicate code raises
    ''' error 15 and nothing is written.
    ''' </summary>
    Public Sub Inclui(ByVal pObjeto As o77Compet)
        '+----------------------------------------------------------------------------+
        '¦   Metodo: Inclui()                                                         ¦
        '¦   Objetivo: Incluir uma Competencia                                ¦
        '¦   Parametros:                                                    ¦
        '¦           Entrada: pObjeto ==> Objeto o77Compet a ser incl    ¦
        '¦           Saida  : Competencia Gravada do no BD de Compet    ¦
        '+----------------------------------------------------------------------------+
        Dim vQuery As String

        vQuery = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadCompet:Inclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadCompet:Inclui", , ctErr)
        End If

        If BuscaChave(pObjeto.CodCompetencia) Then
            'chave ja existe
            mCodErro = 15
            Err.Raise(mCodErro, "o77CadCompet:Inclui", , ctErr)
        End If

        vQuery = "INSERT INTO ADC_COMPETENCIA("
        vQuery = vQuery & "CodCompetencia,"
        vQuery = vQuery & "Denominacao,"
        vQuery = vQuery & "Descricao01,"
        vQuery = vQuery & "Descricao02,"
        vQuery = vQuery & "Descricao03,"
        vQuery = vQuery & "Descricao04,"
        vQuery = vQuery & "Descricao05,"
        vQuery = vQuery & "Descricao06,"
        vQuery = vQuery & "CodGrupoEscala,"
        vQuery = vQuery & "CodPessoaVinculada,"
        vQuery = vQuery & "ExibePortal"

        ' This column check is repeated while the values are built. Both checks must give the same
        ' answer so the column list and the VALUES list have the same count.
        If CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_COMPETENCIA", "Edicao") Then
            vQuery = vQuery & ", Edicao"
        End If

        vQuery = vQuery & ") VALUES ("
        With pObjeto
            vQuery = vQuery & "$[" & .CodCompetencia & "],"
            vQuery = vQuery & "$[" & .Denominacao & "],"
            vQuery = vQuery & "$[" & .Descricao01 & "],"
            vQuery = vQuery & "$[" & .Descricao02 & "],"
            vQuery = vQuery & "$[" & .Descricao03 & "],"
            vQuery = vQuery & "$[" & .Descricao04 & "],"
            vQuery = vQuery & "$[" & .Descricao05 & "],"
            vQuery = vQuery & "$[" & .Descricao06 & "],"
            vQuery = vQuery & "$[" & .CodGrupoEscalas & "],"
            ' Numeric fields use the % marker without brackets, unlike the $[...] text fields.
            vQuery = vQuery & "%" & .CodPessoaVinculada & ","
            vQuery = vQuery & "%" & .ExibePortal
            If CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_COMPETENCIA", "Edicao") Then
                vQuery = vQuery & ", $[" & .Edicao & "]"
            End If
        End With
        vQuery = vQuery & ")"

        With CR77Lib.oSQL
            If .CR_Traduz(vQuery, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, "o77CadCompet:Inclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Updates every column except the key for an existing code, and an unknown code raises error
    ''' 45. CodCompetencia appears only in the WHERE clause, so Edita cannot rename a record.
    ''' </summary>
    Public Sub Edita(ByVal pObjeto As o77Compet)
        '+----------------------------------------------------------------------------+
        '¦   Metodo: Edita()                                                          ¦
        '¦   Objetivo: Editar uma Competencia                                ¦
        '¦   Parametros:                                                    ¦
        '¦           Entrada: pObjeto ==> Objeto o77Compet a ser incl    ¦
        '¦           Saida  : Competencia Gravada do no BD de Compet    ¦
        '+----------------------------------------------------------------------------+
        Dim vQuery As String

        vQuery = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadCompet:Edita", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadCompet:Edita", , ctErr)
        End If

        If Not BuscaChave(pObjeto.CodCompetencia) Then
            'chave nao existe
            mCodErro = 45
            Err.Raise(mCodErro, "o77CadCompet:Edita", , ctErr)
        End If

        With pObjeto
            vQuery = "UPDATE ADC_COMPETENCIA SET "
            vQuery = vQuery & "Denominacao =$[" & .Denominacao & "],"
            vQuery = vQuery & "Descricao01 =$[" & .Descricao01 & "],"
            vQuery = vQuery & "Descricao02 =$[" & .Descricao02 & "],"
            vQuery = vQuery & "Descricao03 =$[" & .Descricao03 & "],"
            vQuery = vQuery & "Descricao04 =$[" & .Descricao04 & "],"
            vQuery = vQuery & "Descricao05 =$[" & .Descricao05 & "],"
            vQuery = vQuery & "Descricao06 =$[" & .Descricao06 & "],"
            vQuery = vQuery & "CodGrupoEscala =$[" & .CodGrupoEscalas & "],"
            vQuery = vQuery & "CodPessoaVinculada =%" & .CodPessoaVinculada & ","
            vQuery = vQuery & "ExibePortal =%" & .ExibePortal


            ' Edicao is written only when the table has that column, matching what Carrega reads.
            If CR77Lib.oModObj.CR_f77ExisteColunaTabela("ADC_COMPETENCIA", "Edicao") Then
                vQuery = vQuery & ", Edicao = $[" & .Edicao & "]"
            End If

            vQuery = vQuery & " WHERE CodCompetencia = $[" & .CodCompetencia & "]"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(vQuery, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, "o77CadCompet:Edita", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns True when at least one row has the code. Inclui and Edita use it as an existence
    ''' check before building their statements.
    ''' </summary>
    Private Function BuscaChave( _
    ByVal pCodCompetencia As String) As Boolean
        '+----------------------------------------------------------------------------+
        '¦   Metodo: BuscaChave()                                                     ¦
        '¦   Objetivo: Buscar uma Competencia no BD de Compet                 ¦
        '¦   Parametros:                                                    ¦
        '¦          Entrada: idCodCompetencia ==> Codigo da Competencia    ¦
        '¦          Saida  :                                        ¦
        '+----------------------------------------------------------------------------+
        Dim vQuery As String
        Dim oSet As Recordset

        vQuery = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadCompet:BuscaChave", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadCompet:BuscaChave", , ctErr)
        End If

        vQuery = "SELECT * FROM ADC_COMPETENCIA"
        vQuery = vQuery & " WHERE CodCompetencia = $[" & pCodCompetencia & "]"

        With CR77Lib.oSQL
            If .CR_Traduz(vQuery, False) Then
                oSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, "o77CadCompet:BuscaChave", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

        ' EOF on the fresh recordset means no row matched.
        If oSet.EOF Then
            BuscaChave = False
        Else
            BuscaChave = True
        End If
        oSet.Close()
        oSet = Nothing

    End Function

    ''' <summary>
    ''' Deletes by code without an existence check, so for a code with no row the DELETE still runs
    ''' and this method raises nothing. Only CodCompetencia of pObjeto is read.
    ''' </summary>
    Public Sub Exclui(ByVal pObjeto As o77Compet)
        '+----------------------------------------------------------------------------+
        '¦   Metodo: Exclui()                                                         ¦
        '¦   Objetivo: Excluir uma Competencia                                ¦
        '¦   Parametros:                                                    ¦
        '¦           Entrada: pObjeto ==> Objeto o77Compet                ¦
        '¦           Saida  : Excluir uma Competencia                    ¦
        '+----------------------------------------------------------------------------+
        Dim vQuery As String

        vQuery = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, "o77CadCompet:Exclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, "o77CadCompet:Exclui", , ctErr)
        End If

        With pObjeto
            vQuery = "DELETE FROM ADC_COMPETENCIA"
            vQuery = vQuery & " WHERE CodCompetencia = $[" & .CodCompetencia & "]"
        End With

        With CR77Lib.oSQL
            If .CR_Traduz(vQuery, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, "o77CadCompet:Exclui", .CR_MsgErro & vbNewLine & .CR_SQLGerado, ctErr)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Looks up a group description on the login library's connection rather than mCnx, so it needs
    ''' neither BDConexao nor BDClasse. A missing group or any error yields an empty string.
    ''' </summary>
    Public Function GrupoEscalasDescricao(ByVal pCodGrupo As String) As String
        On Error GoTo L1

        Dim vSQL As String = "SELECT Descricao FROM ADC_GRUPO_ESCALAS"
        ' Doubling each single quote keeps a code such as O'B inside the literal as 'O''B'.
        vSQL = vSQL & " WHERE CodGrupo = '" & Replace(pCodGrupo, "'", "''") & "'"
        Dim oSet As ADODB.Recordset = CR77LibLogin.HSIS.BDConexao.Execute(vSQL, , 0)
        GrupoEscalasDescricao = ""
        If Not oSet.EOF Then
            GrupoEscalasDescricao = "" & oSet.Fields("Descricao").Value
        End If

' Reached both on the normal path and through Resume after an error. The checks cover a recordset
' that was never opened or is already closed.
L0:     If Not oSet Is Nothing AndAlso oSet.State = ObjectStateEnum.adStateOpen Then oSet.Close()
        oSet = Nothing
        Exit Function
L1:     GrupoEscalasDescricao = ""
        Resume L0
    End Function

    ''' <summary>
    ''' Proposes the next code as one more than the highest numeric code. It returns an empty string
    ''' when any code is null or non-numeric, or on any error.
    ''' </summary>
    Public Function fCodCompetNumerica() As String
        On Error GoTo L3

        Dim vSQL As String = "SELECT CodCompetencia FROM ADC_COMPETENCIA"
        Dim oSet As ADODB.Recordset = CR77LibLogin.HSIS.BDConexao.Execute(vSQL, , 0)
        Dim vMax As Double = 0
        fCodCompetNumerica = ""
        While Not oSet.EOF
            If Not IsDBNull(oSet.Fields("CodCompetencia").Value) Then
                If Not VBLibrary.VB6Methods.IsNumeric6(oSet.Fields("CodCompetencia").Value) Then
                    ' One non-numeric code is enough to give up. The jump skips the MAX query and
                    ' goes straight to cleanup.
                    fCodCompetNumerica = ""
                    GoTo L2
                End If
                ' vMax tracks the largest numeric value. For example, codes "3", "10" and "7"
                ' leave vMax at 10.
                If Val(oSet.Fields("CodCompetencia").Value) > vMax Then vMax = Val(oSet.Fields("CodCompetencia").Value)
            Else
                fCodCompetNumerica = ""
                GoTo L2
            End If
            oSet.MoveNext()
        End While

        ' A second query takes MAX over the column as the database compares it, and the larger of
        ' the two answers is used.
        vSQL = "SELECT MAX(CodCompetencia) as M FROM ADC_COMPETENCIA"
        oSet.Close()
        oSet = CR77LibLogin.HSIS.BDConexao.Execute(vSQL, , 0)

        If Not oSet.EOF Then
            ' Continuing the example, if MAX returns "7", the result is Math.Max(10, 7) + 1 = 11,
            ' returned as "11".
            fCodCompetNumerica = "" & (Math.Max(vMax, Val(oSet.Fields("m").Value)) + 1)
        End If

L2:     If Not oSet Is Nothing AndAlso oSet.State = ObjectStateEnum.adStateOpen Then oSet.Close()
        oSet = Nothing
        Exit Function
' Any runtime error returns an empty string, and Resume still goes through the cleanup at L2.
L3:     fCodCompetNumerica = ""
        Resume L2
    End Function


    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Only drops this object's references to the recordset and connection; nothing is closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        ' Makes the release never raise, including when it runs from Finalize.
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub
    ''' <summary>
    ''' Sets mTipoBanco to -1, so the guarded methods reject calls until BDClasse is assigned.
    ''' mCompetencias stays Nothing until Carrega runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mDescErro = ""
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = -1
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the same release as Dispose when the object is collected without having been disposed.
    ''' </summary>
    Protected Overloads Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub

#Region "IDisposable Support - Generated by the VB Class to Interface utility"
    ' IDisposable
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        ' Suppressing finalization after Dispose stops Class_Terminate_VB6 from running again from
        ' Finalize.
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is not read, so both paths perform the same release.
        Class_Terminate_VB6()
    End Sub
#End Region

End Class
