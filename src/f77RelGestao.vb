' Collects filters for a management-form report and prints it. The user enters an edition, which
' defaults to the current year. A branch and a lotação can be added by picking them through the
' single picklist control PL1. cmdPL1_Click configures PL1 according to which button was pressed.
' PL1_Change then writes the chosen code and description into the matching text box and label, or
' clears them. The toolbar's print button turns these fields into a report selection formula and
' runs the report.
Option Strict Off
Option Explicit On


Partial Friend Class f77RelGestao
	Inherits VBLibrary.VB6Form
	
	Dim lCodPessoaSuperv As Integer
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPL1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPL1_001, cmdPL1_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' PL1 is shared by both lookups, so every property is reset on each call, and Indice records
	''' which lookup is open so PL1_Change knows which field to fill.
	''' </summary>
	Private Sub cmdPL1_Click(ByRef Index As Short)
		
		Dim Msg As String
		
        ' The hourglass stays on until PL1_Change or PL1_TrapError restores the default pointer.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		With PL1
			.DBClasse = CR77LibLogin.HSIS.BDClasse
			.DBConexao = CR77LibLogin.HSIS.BDConexao
			.Tipo = CRPLst80.crEnumTipoPickList.crListaSimples
			.Indice = Index
			
			Select Case Index
				Case 0
					
					With PL1
						.Titulo = "Filial"
						.TituloCol1 = "Código"
						.TituloCol2 = "Denominação"
						.Campo1 = "filNroFilial"
						.Campo2 = "filNomeFilial"
						' Sql holds only the table and WHERE part, and the sort clauses are
						' supplied separately. Doubling quotes turns a value such as O'X into
						' O''X, and appending "" turns Nothing into an empty string.
						Msg = "FILIAL WHERE FILIAL.filCodEmpresa = '" & Replace(CR77LibLogin.HSIS.CodEmpresa & "", "'", "''") & "'"
						.Sql = Msg
						.SqlOrdCod = " ORDER BY filNroFilial"
						.SqlOrdAlfa = " ORDER BY filNomeFilial"
					End With
					
				Case 1
					
					With PL1
						.Titulo = "Lotação"
						.TituloCol1 = "Código"
						.TituloCol2 = "Denominação"
						.Campo1 = "lotCodlotacao"
						.Campo2 = "lotDenominacao"
                        ' Lotações are filtered by CR77Lib.P_EmpLotac rather than by
                        ' HSIS.CodEmpresa as branches are.
                        Msg = "LOTACAO WHERE LOTACAO.lotCodEmpresa = '" & Replace(CR77Lib.P_EmpLotac & "", "'", "''") & "'"
						.Sql = Msg
						.SqlOrdCod = " ORDER BY lotCodlotacao"
						.SqlOrdAlfa = " ORDER BY lotDenominacao"
					End With
				
			End Select
			
			PL1.Ativa()
		End With
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo Cadastro_error

        Dim crForm As CRRelMgr80.CRGerenciadorRelatorios
        Dim obj As New AvlDsp.o77CadTabulacaoGestaoCompet

        Dim crFile As String = ""

        Select Case button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"

                obj.BDClasse = CR77LibLogin.HSIS.BDClasse
                obj.BDConexao = CR77LibLogin.HSIS.BDConexao


                ' Edition is mandatory; branch and lotação only narrow the filter. For example,
                ' edition 2024, branch 3 and lotação A1 give EDICAO = '2024' AND NROFILIAL = 3 AND
                ' CODLOTACAO = 'A1'.
                If Trim(txtEdicao.Text) <> "" Then
                    crFile = "{AVD_FICHA_GESTAO_CORPO_META.EDICAO} = '" & Replace(txtEdicao.Text & "", "'", "''") & "'"
                    ' Val yields 0 for a blank or non-numeric entry, so the branch condition is
                    ' then left out, and the number is appended without quotes.
                    If Val(txtNroFilial.Text & "") <> 0 Then
                        crFile = crFile & " AND {AVD_FICHA_GESTAO_CORPO_META.NROFILIAL} = " & txtNroFilial.Text
                    End If
                    If Trim(txtCodLotacao.Text) <> "" Then
                        crFile = crFile & " AND {AVD_FICHA_GESTAO_CORPO_META.CODLOTACAO} = '" & Replace(txtCodLotacao.Text & "", "'", "''") & "'"
                    End If
                    crForm = New CRRelMgr80.CRGerenciadorRelatorios
                    With CR77LibRelats

                        Call .CR_s77SetRPreviewDim(crForm, "Fichas Modelo de Gestão")

                        Call crForm.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

                        crForm.SelectionFormula = crFile

                        Call crForm.SetFormula("NotasImp = 1", 0)

                        crForm.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("adcFichaGestao.rpt", True, 0)

                        ' A False result from Action means the report failed, so the engine's own
                        ' error code and message are shown.
                        If crForm.Action(1) Then
                        Else
                            Call CR77Lib.oErr.CR_ExibeErros(crForm.CodErro, crForm.MsgErro, 16, "Impressão", 0)
                        End If


                    End With
                Else
                    VBLibrary.VB6Methods.MsgBox6("Informe a edição!", MsgBoxStyle.Information, "Atenção")
                End If

            Case Else

        End Select
		
Cadastro_exit:
		Exit Sub
		
		
' Any runtime error in the handler is reported here, and Resume jumps to the exit label so the sub
' ends normally.
Cadastro_error: 
		
		Call D_DES.J_sExibeMsg(Err, "Operação")
		
		Resume Cadastro_exit
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call CR77Lib.setaHelpContextID(Me)
		
		Me.CRTBAR1.CR_ModeloNovo = True 'modelo novo
        Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		
        Me.Icon = CR77LibView.FMDI.Icon

        Me.Top = 45 : Me.Left = 45

		' The year number becomes text through implicit conversion, which Option Strict Off
		' allows.
		txtEdicao.Text = Year(Today)
		lblNroFilial.Caption = ""
		lblCodLotacao.Caption = ""
		
		Me.CRTBAR1.CR_SetBarra("000000100")
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Errors are ignored so that saving the position can never block the form from closing.
		On Error Resume Next
		
        Call CR77Lib.CR_s77SetLeftPos(Me, 1)
		
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
        ' When a pick is cancelled, both code and description are cleared so a stale code cannot
        ' reach the print filter.
        If Status Then

            Select Case Indice
                Case 0
                    txtNroFilial.Text = PL1.Retorno1
                    lblNroFilial.Caption = PL1.Retorno2

                Case 1
                    txtCodLotacao.Text = PL1.Retorno1
                    lblCodLotacao.Caption = PL1.Retorno2

            End Select
        Else
            Select Case Indice
                Case 0
                    txtNroFilial.Text = ""
                    lblNroFilial.Caption = ""
                Case 1
                    txtCodLotacao.Text = ""
                    lblCodLotacao.Caption = ""
            End Select
        End If
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		
		Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
End Class
