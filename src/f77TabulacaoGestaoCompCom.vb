' Edits four comment fields of a competency-tabulation record held in
' o77TabulacaoGestaoCompetencia, and saves or deletes that record through
' o77CadTabulacaoGestaoCompet. The caller sets FichaGestaoCompetencia and FichaGestaoParametro,
' then calls BloqueiaFormulario, which disables the calling form, copies the record into the text
' boxes and shows this form. Toolbar clicks copy the boxes back into the record before deleting or
' replacing it. Unloading re-enables the form that was disabled.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VB6Methods
Imports CRToolBar80

Friend Class f77TabulacaoGestaoCompCom
	Inherits VBLibrary.VB6Form
	
	Private o77FichaGestaoParametro As o77FichaGestaoParametro
	Private o77CadTabulacaoGestaoCompet As o77CadTabulacaoGestaoCompet
	Private o77TabulacaoGestaoCompetencia As o77TabulacaoGestaoCompetencia
	
	Private frmBloqueado As VB6Form
	
	Private fInclusao As Boolean
	
	Public fraComentarios As VB6ControlArray(Of VB6Frame)
	Public txtComentario As VB6ControlArray(Of VB6TextBox)
	Public lblComentario As VB6ControlArray(Of VB6Label)
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		fraComentarios = New VB6ControlArray(Of VB6Frame)(New VB6Frame() {fraComentarios_001, fraComentarios_000})
		txtComentario = New VB6ControlArray(Of VB6TextBox)(New VB6TextBox() {txtComentario_002, txtComentario_003, txtComentario_001, txtComentario_000})
		lblComentario = New VB6ControlArray(Of VB6Label)(New VB6Label() {lblComentario_003, lblComentario_002, lblComentario_001, lblComentario_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	
	''' <summary>
	''' SELECT, EDITA and INCLUI do nothing here. bTransacao is set only while a transaction is
	''' open, so the error handler knows whether to roll back.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim i As Short
		Dim bAltera As Boolean
		Dim bRevisao As Boolean
		Dim bTransacao As Boolean
		On Error GoTo Trata_Erro

        Select Case button.Key
			Case "SAI"
                Unload6(Me)
            Case "SELECT"
            Case "EDITA"
            Case "INCLUI"
            Case "EXCLUI"
                With o77FichaGestaoParametro
                    ' Both sides are formatted as yyyymmdd strings, so string comparison gives
                    ' chronological order. bAltera becomes True when today falls outside the
                    ' inclusion window, and bRevisao when it falls outside the revision window.
                    If Format6(Today, "yyyymmdd", 0, 0) < Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or Format6(Today, "yyyymmdd", 0, 0) > Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        bAltera = True
                    End If
                    If Format6(Today, "yyyymmdd", 0, 0) < Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or Format6(Today, "yyyymmdd", 0, 0) > Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        bRevisao = True
                    End If
                End With
                ' The message appears only when today is outside both windows. It does not stop
                ' the operation, which goes on to the confirmation prompt.
                If bAltera And bRevisao Then
                    MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                End If
                ' If the user answers No, nothing is deleted. The toolbar receives the same
                ' ExcluirNo click that ends a successful delete or save.
                If CR77Lib.oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = vbNo Then
                    CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBotExcluirNo)
                    Exit Sub
                End If
                With o77TabulacaoGestaoCompetencia
                    .SemComAvaliado = txtComentario(0).Text
                    .AnoComAvaliado = txtComentario(1).Text
                    .SemComAvaliador = txtComentario(2).Text
                    .AnoComAvaliador = txtComentario(3).Text
                End With
                o77CadTabulacaoGestaoCompet.Exclui(o77TabulacaoGestaoCompetencia)
                ' After the delete, all four boxes are emptied so the form no longer shows the
                ' removed comments.
                For i = 0 To txtComentario.Count - 1
                    txtComentario(i).Text = ""
                Next i
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBotExcluirNo)
            Case "SALVA"
                With o77FichaGestaoParametro
                    If Format6(Today, "yyyymmdd", 0, 0) < Format6(.DataIniInclusao, "yyyymmdd", 0, 0) Or Format6(Today, "yyyymmdd", 0, 0) > Format6(.DataFimInclusao, "yyyymmdd", 0, 0) Then
                        bAltera = True
                    End If
                    If Format6(Today, "yyyymmdd", 0, 0) < Format6(.DataIniRevisao, "yyyymmdd", 0, 0) Or Format6(Today, "yyyymmdd", 0, 0) > Format6(.DataFimRevisao, "yyyymmdd", 0, 0) Then
                        bRevisao = True
                    End If
                End With
                If bAltera And bRevisao Then
                    MsgBox6("O período de Inclusões e Revisões está fora do intervalo parametrizado para esta Edição", MsgBoxStyle.Critical, "Crítica")
                End If
                With o77TabulacaoGestaoCompetencia
                    .SemComAvaliado = txtComentario(0).Text
                    .AnoComAvaliado = txtComentario(1).Text
                    .SemComAvaliador = txtComentario(2).Text
                    .AnoComAvaliador = txtComentario(3).Text
                    ' A note of -1 is stored as 0 before saving, and the same 0 is written into
                    ' the default instance of f77TabulacaoGestaoCompetencia so both forms show one
                    ' value.
                    If .NotaSemestral = -1 Then
                        .NotaSemestral = 0
                        My.Forms.f77TabulacaoGestaoCompetencia.txtNotaSemestral.Text = "0"
                    End If
                    If .NotaAnual = -1 Then
                        .NotaAnual = 0
                        My.Forms.f77TabulacaoGestaoCompetencia.txtNotaAnual.Text = "0"
                    End If
                End With
                ' Saving deletes and then inserts, so it works whether or not a row already
                ' exists. Both run in one transaction: if Inclui raises an error, the handler
                ' undoes Exclui.
                With o77CadTabulacaoGestaoCompet
                    CR77LibLogin.HSIS.BDConexao.BeginTrans()
                    bTransacao = True
                    .Exclui(o77TabulacaoGestaoCompetencia)
                    .Inclui(o77TabulacaoGestaoCompetencia)
                    CR77LibLogin.HSIS.BDConexao.CommitTrans()
                    bTransacao = False
                End With
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBBotExcluirNo)
            ' Cancel only resets the toolbar to the layout set in BloqueiaFormulario. It does not
            ' reload the text boxes from the record.
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("001220000")
        End Select
		
Trata_Fim: 
		Exit Sub
		
Trata_Erro: 
		' The handler rolls back only when a save transaction is open. It then shows the error and
		' leaves through Trata_Fim.
		If bTransacao Then CR77LibLogin.HSIS.BDConexao.RollbackTrans()
		D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
		Resume Trata_Fim
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Me.Icon = CR77LibView.FMDI.Icon
		' The data-access object must have its database class and connection before any delete or
		' save.
		o77CadTabulacaoGestaoCompet = New o77CadTabulacaoGestaoCompet
		With o77CadTabulacaoGestaoCompet
			.BDClasse = CR77LibLogin.HSIS.BDClasse
			.BDConexao = CR77LibLogin.HSIS.BDConexao
		End With
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		' Re-enabling and raising the disabled form returns focus to it. Clearing the reference
		' lets a later BloqueiaFormulario disable a form again.
		If CBool(Not frmBloqueado Is Nothing) Then
			
			frmBloqueado.Enabled = True
			frmBloqueado.ZOrder(0)
			
		End If
		
		frmBloqueado = Nothing
		
	End Sub
	
	Private Sub txtComentario_Change(ByRef Index As Short)
		
		' Any edit enables the Cancel and ExcluirNo buttons.
		CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBotCancelar, crEnumTBBotaoStatus.crBotHabilitado)
		CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBBotExcluirNo, crEnumTBBotaoStatus.crBotHabilitado)
		
	End Sub
	
	Public Sub BloqueiaFormulario(ByRef pFrm As VB6Form)
		
		' Only one form is disabled at a time. If a form is already held, pFrm stays enabled and
		' is not remembered.
		If CBool(frmBloqueado Is Nothing) Then
			
			pFrm.Enabled = False
			frmBloqueado = pFrm
			
		End If
		
		' The record must be set through FichaGestaoCompetencia before this call, because it is
		' read here with no check for Nothing.
		With o77TabulacaoGestaoCompetencia
			txtComentario(0).Text = .SemComAvaliado
			txtComentario(1).Text = .AnoComAvaliado
			txtComentario(2).Text = .SemComAvaliador
			txtComentario(3).Text = .AnoComAvaliador
		End With
		
		CRTBAR1.CR_SetBarra("001220000")
		
        Me.Show(0, Nothing)
        Me.ZOrder(0)
		
	End Sub
	
	
	''' <summary>
	''' Both write-only properties must be set before BloqueiaFormulario and before any toolbar
	''' action, since those paths read the stored objects directly.
	''' </summary>
	Public WriteOnly Property FichaGestaoCompetencia() As o77TabulacaoGestaoCompetencia
		Set(ByVal Value As o77TabulacaoGestaoCompetencia)
			
			o77TabulacaoGestaoCompetencia = Value
			
		End Set
	End Property
	
	Public WriteOnly Property FichaGestaoParametro() As o77FichaGestaoParametro
		Set(ByVal Value As o77FichaGestaoParametro)
			
			o77FichaGestaoParametro = Value
			
		End Set
	End Property
End Class
