' Windows form whose partial class declares the report-option controls, fills checked lists from
' two database tables and disposes the designer components. Its constructor runs the designer
' setup and then groups the numbered controls into control arrays. Each list loader runs a query
' and clears the list it is given. It then adds one fixed-width line per row, so entries line up
' in columns. Errors from both loaders go through the shared handler oErr.CR_TrataErros.
Partial Friend Class f77RelatorioGeral
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' The VB array bound of 4 gives five slots, indexed 0 to 4.
    ''' </summary>
    Dim vPeriodo(4) As String
    Dim sUsrPrivInd As String = ""

    'Exigido pelo Windows Form Designer

    Public WithEvents CmbEdicao_001 As VBLibrary.VB6ComboBox
    Public WithEvents CmbEdicao_000 As VBLibrary.VB6ComboBox
    Public WithEvents optTipoAvaliacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents optTipoAvaliacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents optTipoAvaliacao_002 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_004 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_002 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_003 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_005 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_006 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_001 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_007 As VBLibrary.VB6OptionButton
    Public WithEvents OptQbr_001 As VBLibrary.VB6OptionButton
    Public WithEvents OptQbr_002 As VBLibrary.VB6OptionButton
    Public WithEvents OptQbr_003 As VBLibrary.VB6OptionButton
    Public WithEvents optVerif_002 As VBLibrary.VB6OptionButton
    Public WithEvents optVerif_001 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_008 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_009 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_010 As VBLibrary.VB6OptionButton
    Public WithEvents optRel_011 As VBLibrary.VB6OptionButton
    Public WithEvents optGerModo_001 As VBLibrary.VB6OptionButton
    Public WithEvents optGerModo_002 As VBLibrary.VB6OptionButton
    Public WithEvents optGerTipo_001 As VBLibrary.VB6OptionButton
    Public WithEvents optGerTipo_002 As VBLibrary.VB6OptionButton
    Public WithEvents cmdDesTodos_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesTodos_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesTodos_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesTodos_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesTodos_004 As VBLibrary.VB6CommandButton

    ''' <summary>
    ''' Fills the list with one entry per AVD_TENDENCIA row, in ascending code order; the code goes
    ''' through oLib.CR_fAjustaDireita with width 4, and the denomination is trimmed, space-padded
    ''' and cut to exactly 70 characters.
    ''' </summary>
    Private Sub sCarregaTendencias(ByRef pLst As VBLibrary.VB6CheckedListBox)
        Dim mRs As ADODB.Recordset
        Dim mRet As Short
        Dim mSQL As String

        On Error GoTo Trata_Erro
        mSQL = "SELECT CodTendencia, Denominacao"
        mSQL = mSQL & " FROM AVD_TENDENCIA"
        mSQL = mSQL & " ORDER BY CodTendencia ASC"
        mRs = HSIS.BDConexao.Execute(mSQL)
        ' The list is cleared only after the query has run, just before the rows are added.
        pLst.Clear()
        While Not mRs.EOF
            pLst.AddItem(oLib.CR_fAjustaDireita(CStr(mRs.Fields("CodTendencia").Value), 4, "") & " - " & Strings.Left(Trim(CStr(mRs.Fields("Denominacao").Value)) & Space(70), 70), True)
            mRs.MoveNext()
        End While
Trata_Saida:
        ' The Nothing check covers an error raised before Execute assigned the recordset; both the
        ' normal and the error path close it here.
        If Not mRs Is Nothing Then mRs.Close()
        mRs = Nothing
        Exit Sub
Trata_Erro:
        ' A result of 5 resumes at the statement after the failing one; any other result leaves
        ' through Trata_Saida so the recordset is released.
        mRet = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaTendencias")
        If mRet = 5 Then
            Resume Next
        End If
        Resume Trata_Saida
    End Sub

    ''' <summary>
    ''' Same pattern as sCarregaTendencias, for person types, with the code cut to 2 characters and
    ''' the name cut to 30.
    ''' </summary>
    Private Sub sCarregaTiposPessoa(ByRef pLst As VBLibrary.VB6CheckedListBox)
        Dim mRs As ADODB.Recordset
        Dim mRet As Short
        Dim mSQL As String

        On Error GoTo Trata_Erro
        mSQL = "SELECT tppCodTipoPessoa, tppDenominacao"
        mSQL = mSQL & " FROM TIPO_PESSOA"
        ' Only person types with tppPesFisCadastro equal to 1 are listed.
        mSQL = mSQL & " WHERE tppPesFisCadastro = 1"
        mSQL = mSQL & " ORDER BY tppCodTipoPessoa ASC"
        mRs = HSIS.BDConexao.Execute(mSQL)
        pLst.Clear()
        While Not mRs.EOF
            ' Worked example: code "3" becomes "3 " and code "123" becomes "12", so longer codes
            ' are truncated rather than widening the column.
            pLst.AddItem(Strings.Left(Trim(CStr(mRs.Fields("tppCodTipoPessoa").Value)) & Space(2), 2) & " - " & Strings.Left(Trim(CStr(mRs.Fields("tppDenominacao").Value)) & Space(30), 30), True)
            mRs.MoveNext()
        End While
Trata_Saida:
        If Not mRs Is Nothing Then mRs.Close()
        mRs = Nothing
        Exit Sub
Trata_Erro:
        mRet = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaTiposPessoa")
        If mRet = 5 Then
            Resume Next
        End If
        Resume Trata_Saida
    End Sub

    ''' <summary>
    ''' Construction sets ObjectIsInitializing while the controls are grouped. Each control array's
    ''' index follows the listed order, not the name suffix: optRel index 0 is optRel_004.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        CmbEdicao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6ComboBox)(New VBLibrary.VB6ComboBox() {CmbEdicao_001, CmbEdicao_000})
        optTipoAvaliacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTipoAvaliacao_001, optTipoAvaliacao_000, optTipoAvaliacao_002})
        optRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optRel_004, optRel_002, optRel_003, optRel_005, optRel_006, optRel_001, optRel_007, optRel_008, optRel_009, optRel_010, optRel_011})
        OptQbr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OptQbr_001, OptQbr_002, OptQbr_003})
        optVerif = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optVerif_002, optVerif_001})
        optGerModo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optGerModo_001, optGerModo_002})
        optGerTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optGerTipo_001, optGerTipo_002})
        cmdSelTodos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdSelTodos_009, cmdSelTodos_010, cmdSelTodos_008, cmdSelTodos_005, cmdSelTodos_000, cmdSelTodos_004, cmdSelTodos_003, cmdSelTodos_002, cmdSelTodos_001, cmdSelTodos_007, cmdSelTodos_006})
        cmdDesTodos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdDesTodos_009, cmdDesTodos_010, cmdDesTodos_008, cmdDesTodos_005, cmdDesTodos_000, cmdDesTodos_004, cmdDesTodos_003, cmdDesTodos_002, cmdDesTodos_001, cmdDesTodos_007, cmdDesTodos_006})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit dispose, when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
