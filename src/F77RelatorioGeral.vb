' A filter form built from checked lists, option-button groups and a person-selection component
' (CRMATR1). Two button arrays, cmdSelTodos and cmdDesTodos, share one index scheme, 0 to 10, to
' check or uncheck every item of one list. The component answers through two events: Resposta
' stores the chosen person code in lCodPessoa, and Erro passes failures to the shared error
' display in CR77Lib.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77RelatorioGeral
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' Person code from the latest CRMATR1 response. It starts at 0 and is set back to 0 whenever a
	''' response reports failure, so 0 means no valid person is selected.
	''' </summary>
	Private lCodPessoa As Integer
	Private components As System.ComponentModel.IContainer
	Public CmbEdicao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6ComboBox)
	Public optTipoAvaliacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public OptQbr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optVerif As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optGerModo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optGerTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	''' <summary>
	''' Both button arrays use the same index-to-list mapping that the Select Case blocks in their
	''' click handlers spell out.
	''' </summary>
	Public cmdSelTodos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public cmdDesTodos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public WithEvents CRMATR1 As CRSelMat80.CRMATR
	Public WithEvents lstSituacao As VBLibrary.VB6CheckedListBox
	Public WithEvents lstEmpresa As VBLibrary.VB6CheckedListBox
	Public WithEvents lstFilial As VBLibrary.VB6CheckedListBox
	Public WithEvents lstLotacao As VBLibrary.VB6CheckedListBox
	Public WithEvents lstTipoPessoa As VBLibrary.VB6CheckedListBox

	''' <summary>
	''' Unchecks every item in the list chosen by Index, where 0 is lstSituacao and 10 is lstMedia.
	''' An index outside 0 to 10 matches no Case, so nothing happens. The counter is a Short, so
	''' each list is assumed to hold no more than 32767 items.
	''' </summary>
	Private Sub cmdDesTodos_Click(ByRef Index As Short)
		Dim i As Short
		
		Select Case Index
			
			Case 0 'Situação (status)
				' With an empty list, ListCount - 1 is -1, so the loop runs zero times.
				For i = 0 To lstSituacao.ListCount - 1
					lstSituacao.Selected(i) = False
				Next i
				' Moves the current row back to the first item after clearing. The ListCount guard
				' skips this for an empty list, which has no row 0.
				If (lstSituacao.ListCount > 0) Then lstSituacao.ListIndex = 0
			Case 1 ' Empresa
				For i = 0 To lstEmpresa.ListCount - 1
					lstEmpresa.Selected(i) = False
				Next i
				If (lstEmpresa.ListCount > 0) Then lstEmpresa.ListIndex = 0
			Case 2 ' Filial
				For i = 0 To lstFilial.ListCount - 1
					lstFilial.Selected(i) = False
				Next i
				If (lstFilial.ListCount > 0) Then lstFilial.ListIndex = 0
			Case 3 ' Lotação
				For i = 0 To lstLotacao.ListCount - 1
					lstLotacao.Selected(i) = False
				Next i
				If (lstLotacao.ListCount > 0) Then lstLotacao.ListIndex = 0
			Case 4 ' TipoPessoa
				For i = 0 To lstTipoPessoa.ListCount - 1
					lstTipoPessoa.Selected(i) = False
				Next i
				If (lstTipoPessoa.ListCount > 0) Then lstTipoPessoa.ListIndex = 0
			Case 5 ' Nivel Hierarquico
				For i = 0 To lstNivelHierarquico.ListCount - 1
					lstNivelHierarquico.Selected(i) = False
				Next i
				If (lstNivelHierarquico.ListCount > 0) Then lstNivelHierarquico.ListIndex = 0
			Case 6 ' Cargo
				For i = 0 To lstCargo.ListCount - 1
					lstCargo.Selected(i) = False
				Next i
				If (lstCargo.ListCount > 0) Then lstCargo.ListIndex = 0
			Case 7 ' Competencia
				For i = 0 To lstCompetencia.ListCount - 1
					lstCompetencia.Selected(i) = False
				Next i
				If (lstCompetencia.ListCount > 0) Then lstCompetencia.ListIndex = 0
			Case 8 ' Item Avaliacao
				For i = 0 To lstItemAvaliacao.ListCount - 1
					lstItemAvaliacao.Selected(i) = False
				Next i
				If (lstItemAvaliacao.ListCount > 0) Then lstItemAvaliacao.ListIndex = 0
			Case 9 ' Tendencia
				For i = 0 To lstTendencia.ListCount - 1
					lstTendencia.Selected(i) = False
				Next i
				If (lstTendencia.ListCount > 0) Then lstTendencia.ListIndex = 0
			Case 10 ' Media
				For i = 0 To lstMedia.ListCount - 1
					lstMedia.Selected(i) = False
				Next i
				If (lstMedia.ListCount > 0) Then lstMedia.ListIndex = 0
		End Select
	End Sub
	
	''' <summary>
	''' Mirror of cmdDesTodos_Click with the same index mapping, but it checks every item instead of
	''' unchecking it. Each branch also returns the current row to the top when the list has items.
	''' </summary>
	Private Sub cmdSelTodos_Click(ByRef Index As Short)
		Dim i As Short
		
		Select Case Index
			
			Case 0 'Situação (status)
				For i = 0 To lstSituacao.ListCount - 1
					lstSituacao.Selected(i) = True
				Next i
				If (lstSituacao.ListCount > 0) Then lstSituacao.ListIndex = 0
			Case 1 ' Empresa
				For i = 0 To lstEmpresa.ListCount - 1
					lstEmpresa.Selected(i) = True
				Next i
				If (lstEmpresa.ListCount > 0) Then lstEmpresa.ListIndex = 0
			Case 2 ' Filial
				For i = 0 To lstFilial.ListCount - 1
					lstFilial.Selected(i) = True
				Next i
				If (lstFilial.ListCount > 0) Then lstFilial.ListIndex = 0
			Case 3 ' Lotação
				For i = 0 To lstLotacao.ListCount - 1
					lstLotacao.Selected(i) = True
				Next i
				If (lstLotacao.ListCount > 0) Then lstLotacao.ListIndex = 0
			Case 4 ' TipoPessoa
				For i = 0 To lstTipoPessoa.ListCount - 1
					lstTipoPessoa.Selected(i) = True
				Next i
				If (lstTipoPessoa.ListCount > 0) Then lstTipoPessoa.ListIndex = 0
			Case 5 ' Nivel Hierarquico
				For i = 0 To lstNivelHierarquico.ListCount - 1
					lstNivelHierarquico.Selected(i) = True
				Next i
				If (lstNivelHierarquico.ListCount > 0) Then lstNivelHierarquico.ListIndex = 0
			Case 6 ' Cargo
				For i = 0 To lstCargo.ListCount - 1
					lstCargo.Selected(i) = True
				Next i
				If (lstCargo.ListCount > 0) Then lstCargo.ListIndex = 0
			Case 7 ' Competencia
				For i = 0 To lstCompetencia.ListCount - 1
					lstCompetencia.Selected(i) = True
				Next i
				If (lstCompetencia.ListCount > 0) Then lstCompetencia.ListIndex = 0
			Case 8 ' Item Avaliacao
				For i = 0 To lstItemAvaliacao.ListCount - 1
					lstItemAvaliacao.Selected(i) = True
				Next i
				If (lstItemAvaliacao.ListCount > 0) Then lstItemAvaliacao.ListIndex = 0
			Case 9 ' Tendencia
				For i = 0 To lstTendencia.ListCount - 1
					lstTendencia.Selected(i) = True
				Next i
				If (lstTendencia.ListCount > 0) Then lstTendencia.ListIndex = 0
			Case 10 ' Media
				For i = 0 To lstMedia.ListCount - 1
					lstMedia.Selected(i) = True
				Next i
				If (lstMedia.ListCount > 0) Then lstMedia.ListIndex = 0
		End Select
	End Sub

	''' <summary>
	''' Shows every component error through CR_ExibeErros with a critical icon and the title
	''' "Seleção de Matrícula". The code, description and type come straight from the event.
	''' </summary>
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		Dim nResult As Short = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, MsgBoxStyle.Critical, "Seleção de Matrícula", Tipo)

	End Sub

	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
		' On success the code is read from the component's CR_oCodPessoa. On failure it is reset
		' to 0, so a failed selection never leaves the code of an earlier person behind.
		If Status = True Then
			lCodPessoa = CRMATR1.CR_oCodPessoa
		Else
			lCodPessoa = 0
		End If
		' Runs on both branches, so the pointer returns to the default whatever the outcome of the
		' selection.
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
End Class
