' Prints a career development evaluation report, picking the report file from the evaluation type
' the user selects. A caller assigns the report's record selection formula through the write-only
' SelectionFormula property before printing. The toolbar's print button builds a report manager,
' logs on with the shared connection settings, applies that formula and the title formulas, then
' runs the report. Any runtime error goes to a shared message routine and then to the cleanup
' label.
Option Strict Off
Option Explicit On

Imports CRFatorMgr80
Imports CRRelMgr80
Imports CRCnxMgr80

Imports CRRelMgr80.CRGerenciadorRelatorios

Friend Class f77RelOpcaoSellevan
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' Holds the formula passed in through SelectionFormula; stays empty if the caller never sets
	''' it.
	''' </summary>
	Dim sSF As String = ""
	'default formula de selecão do relatório

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		optTipoAvaliacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTipoAvaliacao_001, optTipoAvaliacao_000, optTipoAvaliacao_002})
		MyBase.ObjectIsInitializing = False
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim iCont As Short
		Dim indiceTipoAvaliacao As Short
		Dim oRelFicha As CRGerenciadorRelatorios
		On Error GoTo Trata_Erro
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "IMPRIME"

				oRelFicha = New CRGerenciadorRelatorios
				CR_s77SetRPreviewDim(oRelFicha, "Fichas de Avaliação")

				oRelFicha.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

				oRelFicha.SelectionFormula = sSF
				oRelFicha.SetFormula("Titulo = 'Avaliação de Desenvolvimento de Carreira'", 1)
				oRelFicha.SetFormula("Emissao = 1", 2)

				'Pega o tipo de avaliação
				For iCont = 0 To optTipoAvaliacao.Count - 1
					If optTipoAvaliacao(iCont).Value Then
						' The first checked button wins; if none is checked the index stays 0,
						' which selects the consensus report.
						indiceTipoAvaliacao = iCont
						Exit For
					End If
				Next

				If indiceTipoAvaliacao = 0 Then
					oRelFicha.ReportFileName = CR_f76MontaNomeExterno("adcFichaConsenso.rpt", True, 0)
				Else
					' The button's position in the control array becomes the formula value, so the
					' array's second entry gives "TipoAvaliacao = 1".
					oRelFicha.SetFormula("TipoAvaliacao = " & indiceTipoAvaliacao, 2)
					oRelFicha.ReportFileName = CR_f76MontaNomeExterno("adcFichaPorFase.rpt", True, 0)
				End If

				' Action(1) returns False on failure, and the manager's own error code and message
				' are then shown.
				If Not oRelFicha.Action(1) Then '_30/06/03
					Call oErr.CR_ExibeErros(oRelFicha.CodErro, oRelFicha.MsgErro, 16, "Impressão", 0) '_30/06/03
				End If '_30/06/03

		End Select
Fim:
		'UPGRADE_NOTE: Object oRelFicha may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		oRelFicha = Nothing '_30/06/03
		Exit Sub
Trata_Erro:
		Call D_DES.J_sExibeMsg(Err(), "CRTBAR1_Clicado")
		' Resuming at Fim releases the report object even when an error occurred.
		Resume Fim
	End Sub


	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		Me.Icon = FMDI.Icon
		Me.CRTBAR1.CR_SetBarra("000000100")

		If HSIS.CustomID = "CST0148" Then
			Me.optTipoAvaliacao(0).Caption = "Final"
		End If
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
	End Sub


	Public WriteOnly Property SelectionFormula() As String
		Set(ByVal Value As String)
			sSF = Value
		End Set
	End Property
End Class
