Option Explicit On

Friend Class o77CadTabulacaoGestaoCompet
    Implements IDisposable
    ''' <summary>
    ''' Prefix for every error source raised here: the class name plus the method name, e.g. the
    ''' source text ends in "Carrega" when loading fails.
    ''' </summary>
    Const ctObj As String = "o77CadTabulacaoGestaoCompet:"
    Const ctErr As String = "HUMANUS"

    Private mCodErro As Integer
    Private mDescErro As String = ""
    Private mTipoErro As Short

    Private mCnx As ADODB.Connection = Nothing

    ' Propriedades de Objeto
    Private mFichaGestaoCompetTabuladas As Collection

    ' Propriedades de Ordenacao 
    Private mOrdemSet As Short

    ''' <summary>
    ''' A value of -1 means BDClasse was never set, and every data method raises error 1020 while it
    ''' stays -1.
    ''' </summary>
    Private mTipoBanco As Short = -1

    ''' <summary>
    ''' Must be set before Carrega, Edita, Exclui or Inclui, together with BDConexao.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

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
    ''' Reports 0 both before any load and after a load that returned no rows, because the
    ''' collection is left as Nothing in both cases.
    ''' </summary>
    Public ReadOnly Property Contador() As Short
        Get
            If mFichaGestaoCompetTabuladas Is Nothing Then
                Contador = 0
            Else
                Contador = mFichaGestaoCompetTabuladas.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the collection filled by the last Carrega, or Nothing when that load found no rows,
    ''' so callers should check Contador first.
    ''' </summary>
    Public ReadOnly Property FichaGestaoCompetTabuladas() As Collection
        Get
            FichaGestaoCompetTabuladas = mFichaGestaoCompetTabuladas
        End Get
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the collection from a query for one edition. A pCodCompetencia of zero or less
    ''' loads every competency of the edition, while a positive value such as 5 loads only that one.
    ''' </summary>
    Public Sub Carrega(ByVal pCodPessoa As Integer,
                       ByVal pEdicao As String,
                       ByVal pCodCompetencia As Short)

        Dim xRs As ADODB.Recordset
        Dim xObj As o77TabulacaoGestaoCompetencia
        Dim xSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Carrega", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Carrega", , ctErr)
        End If

        ' The previous result is discarded first, so a failed or empty load never leaves stale
        ' items behind.
        mFichaGestaoCompetTabuladas = Nothing

        xSQL = "SELECT AVD_FICHA_GESTAO_CORPO_COMP.* "
        xSQL = xSQL & ", AVD_FICHA_GESTAO_TAB_COMP.CodPessoa, AVD_FICHA_GESTAO_TAB_COMP.CodAvaliador"
        xSQL = xSQL & ", AVD_FICHA_GESTAO_TAB_COMP.SemComAvaliado, AVD_FICHA_GESTAO_TAB_COMP.AnoComAvaliado"
        xSQL = xSQL & ", AVD_FICHA_GESTAO_TAB_COMP.SemComAvaliador, AVD_FICHA_GESTAO_TAB_COMP.AnoComAvaliador"
        xSQL = xSQL & ", AVD_FICHA_GESTAO_TAB_COMP.NotaSemestral, AVD_FICHA_GESTAO_TAB_COMP.NotaAnual"
        xSQL = xSQL & ", AVD_COMPETENCIA.Denominacao"
        xSQL = xSQL & ", AVD_AVALIADOR.CodAvaliador, AVD_AVALIADOR.NomeAvaliador"

        xSQL = xSQL & ""
        xSQL = xSQL & " FROM "
        xSQL = xSQL & "("
        xSQL = xSQL & "("
        xSQL = xSQL & "("
        ' The person filter sits inside the LEFT JOIN condition and not in the WHERE clause. Every
        ' body row of the edition is therefore returned, even when the person has no tabulated row
        ' for it, and the tabulation columns then come back as Null.
        xSQL = xSQL & "AVD_FICHA_GESTAO_CORPO_COMP LEFT JOIN AVD_FICHA_GESTAO_TAB_COMP ON "
        xSQL = xSQL & "AVD_FICHA_GESTAO_CORPO_COMP.Edicao = AVD_FICHA_GESTAO_TAB_COMP.Edicao"
        xSQL = xSQL & " AND "
        xSQL = xSQL & "AVD_FICHA_GESTAO_CORPO_COMP.CodEmpresa = AVD_FICHA_GESTAO_TAB_COMP.CodEmpresa"
        xSQL = xSQL & " AND "
        xSQL = xSQL & "AVD_FICHA_GESTAO_CORPO_COMP.NroFilial = AVD_FICHA_GESTAO_TAB_COMP.NroFilial"
        xSQL = xSQL & " AND "
        xSQL = xSQL & "AVD_FICHA_GESTAO_CORPO_COMP.P_EmpLotac = AVD_FICHA_GESTAO_TAB_COMP.P_EmpLotac"
        xSQL = xSQL & " AND "
        xSQL = xSQL & "AVD_FICHA_GESTAO_CORPO_COMP.CodLotacao = AVD_FICHA_GESTAO_TAB_COMP.Codlotacao"
        xSQL = xSQL & " AND "
        xSQL = xSQL & "AVD_FICHA_GESTAO_CORPO_COMP.CodCompetencia = AVD_FICHA_GESTAO_TAB_COMP.CodCompetencia"
        xSQL = xSQL & " AND AVD_FICHA_GESTAO_TAB_COMP.CodPessoa = %" & pCodPessoa
        xSQL = xSQL & ") "
        xSQL = xSQL & "INNER JOIN AVD_COMPETENCIA ON AVD_FICHA_GESTAO_CORPO_COMP.CodCompetencia = AVD_COMPETENCIA.CodCompetencia"
        xSQL = xSQL & ") "
        ' This join is also a LEFT JOIN, so a row with no evaluator still appears, with a Null
        ' evaluator name.
        xSQL = xSQL & "LEFT JOIN AVD_AVALIADOR ON AVD_FICHA_GESTAO_TAB_COMP.CODAVALIADOR = AVD_AVALIADOR.CodAvaliador"
        xSQL = xSQL & ") "

        xSQL = xSQL & " WHERE "
        ' In this code, $[ ] wraps text values and % precedes numeric ones. oSQL.CR_Traduz turns
        ' these markers into the final statement that is executed.
        xSQL = xSQL & "AVD_FICHA_GESTAO_CORPO_COMP.Edicao = $[" & pEdicao & "]"

        If pCodCompetencia > 0 Then
            xSQL = xSQL & " AND AVD_FICHA_GESTAO_CORPO_COMP.CodCompetencia = %" & pCodCompetencia
        End If

        ' Sorting by competency code fixes the order of the items added to the collection.
        xSQL = xSQL & " ORDER BY AVD_FICHA_GESTAO_CORPO_COMP.CodCompetencia ASC"

        ' When the translation fails, error 1019 is raised with the translator's message and the
        ' generated text, and nothing is executed.
        With oSQL
            If .CR_Traduz(xSQL, False) Then
                xRs = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Err.Raise(1019, ctObj & "Carrega",
                          .CR_MsgErro & vbNewLine &
                          .CR_SQLGerado, ctErr)
            End If
        End With

        ' With no rows the collection stays Nothing. Contador then reports 0.
        If xRs.EOF Then
        Else
            mFichaGestaoCompetTabuladas = New Collection

            While Not xRs.EOF
                xObj = New o77TabulacaoGestaoCompetencia
                ' Concatenating with "0" or "" turns a Null column from the LEFT JOINs into "0" or
                ' an empty string instead of an error. For example, a missing CodPessoa becomes
                ' "0", and a CodPessoa of 12 becomes "012", which is read as 12.
                xObj.CodPessoa = 0 & xRs.Fields("CodPessoa").Value
                xObj.Edicao = "" & xRs.Fields("Edicao").Value
                xObj.CodEmpresa = "" & xRs.Fields("CodEmpresa").Value
                xObj.NroFilial = 0 & xRs.Fields("NroFilial").Value
                xObj.P_EmpLotac = "" & xRs.Fields("P_EmpLotac").Value
                xObj.CodLotacao = "" & xRs.Fields("CodLotacao").Value
                xObj.CodCompetencia = 0 & xRs.Fields("CodCompetencia").Value
                xObj.DenCompetencia = "" & xRs.Fields("Denominacao").Value

                ' CodAvaliador is selected from both joined tables, so this reads whichever column
                ' the recordset exposes under that name.
                xObj.CodAvaliador = 0 & xRs.Fields("CodAvaliador").Value
                xObj.NomAvaliador = "" & xRs.Fields("NomeAvaliador").Value

                xObj.SemComAvaliado = "" & xRs.Fields("SemComAvaliado").Value
                xObj.AnoComAvaliado = "" & xRs.Fields("AnoComAvaliado").Value
                xObj.SemComAvaliador = "" & xRs.Fields("SemComAvaliador").Value
                xObj.AnoComAvaliador = "" & xRs.Fields("AnoComAvaliador").Value

                ' A Null grade is stored as -1, which separates a grade that was never entered
                ' from a real grade of zero.
                With xObj
                    .NotaSemestral = If(IsDBNull(xRs.Fields("NotaSemestral").Value),
                                        -1,
                                        xRs.Fields("NotaSemestral").Value)
                    .NotaAnual = If(IsDBNull(xRs.Fields("NotaAnual").Value),
                                    -1,
                                    xRs.Fields("NotaAnual").Value)
                End With

                ' Items are added without keys, so they can only be reached by position or by
                ' enumeration, in competency order.
                mFichaGestaoCompetTabuladas.Add(xObj)

                xRs.MoveNext()
            End While
        End If

        ' The recordset is closed here, but the connection stays open for later calls.
        xRs.Close()
        xRs = Nothing
    End Sub

    ''' <summary>
    ''' Overwrites the evaluator, the four comment fields and both grades of one tabulated row. The
    ''' row is found by the same seven key columns that Inclui writes.
    ''' </summary>
    Public Sub Edita(ByVal pObjeto As o77TabulacaoGestaoCompetencia)
        Dim xSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Edita", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Edita", , ctErr)
        End If

        ' CodCompetencia is always part of the key here, so exactly one competency row is
        ' targeted, unlike in Exclui.
        With pObjeto
            xSQL = "UPDATE AVD_FICHA_GESTAO_TAB_COMP SET "
            xSQL = xSQL & "CodAvaliador = %" & .CodAvaliador
            xSQL = xSQL & ",SemComAvaliado = $[" & .SemComAvaliado & "]"
            xSQL = xSQL & ",AnoComAvaliado = $[" & .AnoComAvaliado & "]"
            xSQL = xSQL & ",SemComAvaliador = $[" & .SemComAvaliador & "]"
            xSQL = xSQL & ",AnoComAvaliador = $[" & .AnoComAvaliador & "]"
            ' Grades are written with the # marker. A -1 loaded by Carrega for a Null grade is
            ' written back as -1, not as Null.
            xSQL = xSQL & ",NotaSemestral = #" & .NotaSemestral
            xSQL = xSQL & ",NotaAnual = #" & .NotaAnual
            ' If no row matches the key, the update changes nothing and no error is raised here.
            ' Inclui is the path for a row that doesn't exist yet.
            xSQL = xSQL & " WHERE "
            xSQL = xSQL & "CodPessoa = %" & .CodPessoa
            xSQL = xSQL & " AND "
            xSQL = xSQL & "Edicao = $[" & .Edicao & "]"
            xSQL = xSQL & " AND "
            xSQL = xSQL & "CodEmpresa = $[" & .CodEmpresa & "]"
            xSQL = xSQL & " AND "
            xSQL = xSQL & "NroFilial = %" & .NroFilial
            xSQL = xSQL & " AND "
            xSQL = xSQL & "P_EmpLotac = $[" & .P_EmpLotac & "]"
            xSQL = xSQL & " AND "
            xSQL = xSQL & "CodLotacao = $[" & .CodLotacao & "]"
            xSQL = xSQL & " AND "
            xSQL = xSQL & "CodCompetencia = %" & .CodCompetencia
        End With

        With oSQL
            If .CR_Traduz(xSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Edita",
                          .CR_MsgErro & vbNewLine &
                          .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes tabulated rows for one person, edition, company, branch and lotação, either for one
    ''' competency or for all of them.
    ''' </summary>
    Public Sub Exclui(ByVal pObjeto As o77TabulacaoGestaoCompetencia)
        Dim xSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Exclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Exclui", , ctErr)
        End If

        With pObjeto
            xSQL = "DELETE FROM AVD_FICHA_GESTAO_TAB_COMP"
            xSQL = xSQL & " WHERE "
            xSQL = xSQL & "CodPessoa = %" & .CodPessoa
            xSQL = xSQL & " AND "
            xSQL = xSQL & "Edicao = $[" & .Edicao & "]"
            xSQL = xSQL & " AND "
            xSQL = xSQL & "CodEmpresa = $[" & .CodEmpresa & "]"
            xSQL = xSQL & " AND "
            xSQL = xSQL & "NroFilial = %" & .NroFilial
            xSQL = xSQL & " AND "
            xSQL = xSQL & "P_EmpLotac = $[" & .P_EmpLotac & "]"
            xSQL = xSQL & " AND "
            xSQL = xSQL & "CodLotacao = $[" & .CodLotacao & "]"
            ' With CodCompetencia zero or less, the condition is left out. Every competency row of
            ' that person and lotação in the edition is deleted, for example all five rows instead
            ' of only the row for competency 3.
            If .CodCompetencia > 0 Then
                xSQL = xSQL & " AND "
                xSQL = xSQL & "CodCompetencia = %" & .CodCompetencia
            End If
        End With

        With oSQL
            If .CR_Traduz(xSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Exclui",
                          .CR_MsgErro & vbNewLine &
                          .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Inserts one tabulated row from the object's properties, covering the same seven key columns
    ''' and the same data columns that Edita updates.
    ''' </summary>
    Public Sub Inclui(ByVal pObjeto As o77TabulacaoGestaoCompetencia)
        Dim xSQL As String = ""

        If mCnx Is Nothing Then
            Err.Raise(1002, ctObj & "Inclui", , ctErr)
        End If

        If mTipoBanco = -1 Then
            Err.Raise(1020, ctObj & "Inclui", , ctErr)
        End If

        With pObjeto
            xSQL = "INSERT INTO AVD_FICHA_GESTAO_TAB_COMP "
            xSQL = xSQL & "("
            xSQL = xSQL & "CodPessoa"
            xSQL = xSQL & ",Edicao"
            xSQL = xSQL & ",CodEmpresa"
            xSQL = xSQL & ",NroFilial"
            xSQL = xSQL & ",P_EmpLotac"
            ' The column is written as Codlotacao here, while the other statements use CodLotacao.
            xSQL = xSQL & ",Codlotacao"
            xSQL = xSQL & ",CodCompetencia"
            xSQL = xSQL & ",CodAvaliador"
            xSQL = xSQL & ",SemComAvaliado"
            xSQL = xSQL & ",AnoComAvaliado"
            xSQL = xSQL & ",SemComAvaliador"
            xSQL = xSQL & ",AnoComAvaliador"
            xSQL = xSQL & ",NotaSemestral"
            xSQL = xSQL & ",NotaAnual"
            xSQL = xSQL & ")"
            xSQL = xSQL & " VALUES "
            xSQL = xSQL & "("
            xSQL = xSQL & "%" & .CodPessoa
            xSQL = xSQL & ",$[" & .Edicao & "]"
            xSQL = xSQL & ",$[" & .CodEmpresa & "]"
            xSQL = xSQL & ",%" & .NroFilial
            xSQL = xSQL & ",$[" & .P_EmpLotac & "]"
            xSQL = xSQL & ",$[" & .CodLotacao & "]"
            xSQL = xSQL & ",%" & .CodCompetencia
            xSQL = xSQL & ",%" & .CodAvaliador
            xSQL = xSQL & ",$[" & .SemComAvaliado & "]"
            xSQL = xSQL & ",$[" & .AnoComAvaliado & "]"
            xSQL = xSQL & ",$[" & .SemComAvaliador & "]"
            xSQL = xSQL & ",$[" & .AnoComAvaliador & "]"
            ' The grades are inserted as they stand on the object, so -1 is stored for an object
            ' filled by Carrega from a Null grade.
            xSQL = xSQL & ",#" & .NotaSemestral
            xSQL = xSQL & ",#" & .NotaAnual
            xSQL = xSQL & ")"
        End With

        ' Any error from the database during execution is passed on unhandled to the caller, after
        ' the 1002 and 1020 checks above.
        With oSQL
            If .CR_Traduz(xSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Err.Raise(1019, ctObj & "Inclui",
                          .CR_MsgErro & vbNewLine &
                          .CR_SQLGerado, ctErr)
            End If
        End With
    End Sub


#Region "Disposable VB6"


    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Releases only this object's reference to the connection. The connection is not closed here,
    ''' so whoever supplied it through BDConexao still has to close it.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        mCnx = Nothing
    End Sub


    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Runs the cleanup once and tells the garbage collector that no finalization is needed.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    ''' <summary>
    ''' The disposing flag is ignored, and the same reference release runs in every case.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(
        disposing As Boolean)

        Class_Terminate_VB6()
    End Sub


#End Region

End Class
