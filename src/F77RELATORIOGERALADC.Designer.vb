Partial Friend Class f77RelatorioGeralAdc
	Inherits VBLibrary.VB6Form

	Private sUsrPrivInd As String = ""
	Private Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios()
	Private oFD As o77ParamDet = New o77ParamDet()
	Private oFP As o77Param = New o77Param()
	Private oCadFD As o77CadParamDet = New o77CadParamDet()
	Private oCadFP As o77CadParam = New o77CadParam()
	Private oCadFDAval As o77CadParamDetTpAval = New o77CadParamDetTpAval()
	Private oCadFichaTab As o77CadFichaTab = New o77CadFichaTab()
	Private oFichaTab As o77FichaTab = New o77FichaTab()
	Private oTipoFicha As o77TipoFicha = New o77TipoFicha()
	Private mEdicao As String = ""
	Private mCodPessoas As Collection = New Collection()

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        Me.InitializeComponent()
        Me.optQbr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optQbr_005, Me.optQbr_003, Me.optQbr_004, Me.optQbr_002, Me.optQbr_001, Me.optQbr_000})
        Me.cmdSelTodos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdSelTodos_005, Me.cmdSelTodos_006, Me.cmdSelTodos_007, Me.cmdSelTodos_008, Me.cmdSelTodos_004, Me.cmdSelTodos_003, Me.cmdSelTodos_002, Me.cmdSelTodos_000})
        Me.cmdDesTodos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdDesTodos_005, Me.cmdDesTodos_006, Me.cmdDesTodos_007, Me.cmdDesTodos_008, Me.cmdDesTodos_004, Me.cmdDesTodos_003, Me.cmdDesTodos_002, Me.cmdDesTodos_000})
        Me.optRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optRel_001, Me.optRel_000})
        MyBase.ObjectIsInitializing = False
    End Sub
  Public WithEvents optQbr_005 As VBLibrary.VB6OptionButton
  Public WithEvents optQbr_003 As VBLibrary.VB6OptionButton
  Public WithEvents optQbr_004 As VBLibrary.VB6OptionButton
  Public WithEvents optQbr_002 As VBLibrary.VB6OptionButton
  Public WithEvents optQbr_001 As VBLibrary.VB6OptionButton
  Public WithEvents optQbr_000 As VBLibrary.VB6OptionButton
  Public WithEvents optRel_001 As VBLibrary.VB6OptionButton
  Public WithEvents optRel_000 As VBLibrary.VB6OptionButton
  Public WithEvents cmdDesTodos_000 As VBLibrary.VB6CommandButton
  Public WithEvents cmdSelTodos_000 As VBLibrary.VB6CommandButton
  Public WithEvents cmdDesTodos_002 As VBLibrary.VB6CommandButton
  Public WithEvents cmdSelTodos_002 As VBLibrary.VB6CommandButton
  Public WithEvents cmdDesTodos_003 As VBLibrary.VB6CommandButton
  Public WithEvents cmdSelTodos_003 As VBLibrary.VB6CommandButton
  Public WithEvents cmdDesTodos_004 As VBLibrary.VB6CommandButton
  Public WithEvents cmdSelTodos_004 As VBLibrary.VB6CommandButton
  Public WithEvents cmdSelTodos_005 As VBLibrary.VB6CommandButton
  Public WithEvents cmdDesTodos_005 As VBLibrary.VB6CommandButton
  Public WithEvents cmdDesTodos_006 As VBLibrary.VB6CommandButton
  Public WithEvents cmdSelTodos_006 As VBLibrary.VB6CommandButton
  Public WithEvents cmdSelTodos_007 As VBLibrary.VB6CommandButton
  Public WithEvents cmdDesTodos_007 As VBLibrary.VB6CommandButton
  Public WithEvents cmdDesTodos_008 As VBLibrary.VB6CommandButton
  Public WithEvents cmdSelTodos_008 As VBLibrary.VB6CommandButton

  Public optQbr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
  Public cmdSelTodos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
  Public cmdDesTodos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
  Public optRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
#End Region
    End Class
