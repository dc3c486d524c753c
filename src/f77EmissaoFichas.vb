' Generates and prints evaluation sheets for an edition, hierarchical level, competence month
' (yyyymm) and evaluation period. Form_Load must run first: it connects the shared o77Tabulacao
' object to the database, starts the matriculation control CRMATR1 and fills cbPeriodo with period
' codes in ItemData. cmdGera_Click validates the inputs, loads them into that object, derives date
' windows for the chosen period and calls GeraTodasFichas; for the "Inicial" entry it also writes
' a summary listing of the people returned. The toolbar prints only sheets without an evaluation
' date, using the same edition, level and period code. The person code delivered by
' CRMATR1_Resposta limits both generation and printing to one person whenever it is positive.
Option Strict Off
Option Explicit On

Imports CRResMgr80

Imports VBLibrary
Imports _Collection = Microsoft.VisualBasic.Collection


Partial Friend Class f77EmissaoFichas
	Inherits VB6Form
	
	
    ''' <summary>
    ''' Declared WithEvents so the picker's Selecao event reaches fCadNvl_Selecao; cmdCodNivel_Click
    ''' replaces the instance created in Form_Load with a new one on each click.
    ''' </summary>
    Private WithEvents fCadNvl As f77CadNivelHierarquico
    '
    Dim oResumo As CRGerenciadorResumos
    '
    Dim oTab As New o77Tabulacao
    '
    Dim vPeriodo(4) As String
	'
	Dim lCodPessoa As Integer
	'
	Dim sUsrPrivInd As String = ""
	'
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub

	Private Sub cbPeriodo_Click() Handles cbPeriodo.Click
		' Every branch empties both date masks. Only index 2 (Anual) enables Frame2, and Anual is
		' the one branch of cmdGera_Click that reads mskDatIni and mskDatFim.
		Select Case cbPeriodo.ListIndex
			Case 0
            ' The mask is removed before the text is emptied and then restored, so the empty value
            ' does not have to match the "##/##/####" pattern.
            mskDatIni.Mask = ""
            mskDatIni.Text = ""
            mskDatIni.Mask = "##/##/####"
            mskDatFim.Mask = ""
            mskDatFim.Text = ""
            mskDatFim.Mask = "##/##/####"
			Frame2.Enabled = False
			Case 1
            mskDatIni.Mask = ""
            mskDatIni.Text = ""
            mskDatIni.Mask = "##/##/####"
            mskDatFim.Mask = ""
            mskDatFim.Text = ""
            mskDatFim.Mask = "##/##/####"
			Frame2.Enabled = False
			Case 2
            mskDatIni.Mask = ""
            mskDatIni.Text = ""
            mskDatIni.Mask = "##/##/####"
            mskDatFim.Mask = ""
            mskDatFim.Text = ""
            mskDatFim.Mask = "##/##/####"
			Frame2.Enabled = True
			Case 3
            mskDatIni.Mask = ""
            mskDatIni.Text = ""
            mskDatIni.Mask = "##/##/####"
            mskDatFim.Mask = ""
            mskDatFim.Text = ""
            mskDatFim.Mask = "##/##/####"
			Frame2.Enabled = False
		End Select
	End Sub
	
	Private Sub cmdGera_Click() Handles cmdGera.Click
		On Error GoTo Form_err
		
		Dim [nExt] As Short
		Dim objFichasHdr As New _Collection
		Dim oFichaHdr As New o77FichaPessoaHeader
        Dim oMatr As New oMatrExterna
        '
        Dim DataIni As Object = Nothing
        Dim DataFim As Object = Nothing
        '
        Dim Ano As Short
        Dim Mes As Short
        Dim i As Short
        '
        Dim sCodEmpresa As String = ""
        Dim sLotacaoAnt As String = ""
        Dim sCodLotacao As String = ""
        Dim sNomeLotacao As String = ""
        '
        Dim iNroFilial As Short
		
		
        ' GetTextBoxValue returns the competence as six characters, year first and month last.
        ' Anything shorter, such as a half-typed "20245", is rejected before any date is built
        ' from it.
        If VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia)) <> 6 Then
            Call CR77Lib.oErr.CR_Msg(130, 16, "Crítica")
            mskCompetencia.SetFocus()
            GoTo Fim
        End If
        '
        If Val(Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4)) < 1900 Or _
           Val(Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4)) > 9999 Then
            Call CR77Lib.oErr.CR_Msg(130, 16, "Crítica")
            mskCompetencia.SetFocus()
            GoTo Fim
        End If
        '
        If Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2) < "01" Or _
           Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2) > "12" Then
            Call CR77Lib.oErr.CR_Msg(21, 16, "Crítica")
            mskCompetencia.SetFocus()
            GoTo Fim
        End If
		
		If Trim(txEdicao.Text) = "" Then
			VB6Methods.MsgBox6("Informe a Edição da Avaliação!", MsgBoxStyle.Critical, "Crítica")
			GoTo Fim
		End If
		'
		If Val(txCodNivel.Text) = 0 Then
			VB6Methods.MsgBox6("Informe o Nível Hierárquico!", MsgBoxStyle.Critical, "Crítica")
			GoTo Fim
		End If
		'
		With oTab
			' oTab is a form-level object, so these values persist between clicks. CodPessoa is
			' only ever assigned, never cleared, so a person filter set by an earlier click stays
			' in place.
			.CodEmpresa = HSIS.CodEmpresa
			.Edicao = txEdicao.Text
			.CodNivel = CShort(txCodNivel.Text)
            ' Period 3 ("Inicial") is added in Form_Load with ItemData 2, so both Anual and
            ' Inicial send code 2 here and in the print formula.
            .Periodo = cbPeriodo.ItemData(cbPeriodo.ListIndex)
            .LimpaDemitidosNaoAvaliados()
            '
            Select Case cbPeriodo.ListIndex
                Case 0 ' Experiência
                    .Inicial = False
                    ' The window covers the whole competence month. For 202403 it starts on
                    ' 01/03/2024 and ends on the day CR_fUltimoDiaMes gives for month 03 of 2024.
                    DataIni = VB6Methods.Format6("01/" & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2) & _
                                       "/" & Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4), "dd/mm/yyyy", 0, 0)
                    DataFim = VB6Methods.Format6(CR77Lib.oLib.CR_fUltimoDiaMes(Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2), _
                                                                               Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4)) & _
                                       "/" & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2) & _
                                       "/" & Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4), "dd/mm/yyyy", 0, 0)
                    '
                    .DataIni = VB6Methods.Format6(DataIni, "dd/mm/yyyy", 0, 0)
                    .DataFim = VB6Methods.Format6(DataFim, "dd/mm/yyyy", 0, 0)
                    If lCodPessoa > 0 Then
                        .CodPessoa = lCodPessoa
                    End If
                    .GeraTodasFichas(0)
                Case 1 ' Semestral
                    .Inicial = False
                    Ano = Val(Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4))
                    Mes = Val(Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2))
                    ' Mes and Ano are numbers, so the string is built as "01/7/2024" and Format6
                    ' turns it into the padded dd/mm/yyyy form before DateAdd6 uses it.
                    DataIni = VB6Methods.Format6("01/" & Mes & "/" & Ano, "dd/mm/yyyy", 0, 0)
                    ' Both ends move back six months. For 202407 the window becomes 01/01/2024 to
                    ' 31/01/2024. DateAdd keeps the day number where it can, so for 202409 the end
                    ' becomes 30/03/2024.
                    DataIni = VB6VariantMethods.DateAdd6("m", -6, DataIni)
                    DataFim = VB6Methods.Format6(CR77Lib.oLib.CR_fUltimoDiaMes(Mes, Ano) & "/" & Mes & "/" & Ano, "dd/mm/yyyy", 0, 0)
                    DataFim = VB6VariantMethods.DateAdd6("m", -6, DataFim)
                    '
                    .DataIni = VB6Methods.Format6(DataIni, "dd/mm/yyyy", 0, 0)
                    .DataFim = VB6Methods.Format6(DataFim, "dd/mm/yyyy", 0, 0)
                    '
                    Select Case HSIS.CustomID
                        ' For this customer, a second window runs from the shifted start to the
                        ' end of the month before the competence. January wraps to December of the
                        ' previous year, so 202401 gives an end of 31/12/2023.
                        Case "CST0013"
                            .DataIniAfast = DataIni
                            Mes = Mes - 1
                            If Val(Mes) = 0 Then
                                Mes = 12
                                Ano = Ano - 1
                            End If
                            '
                            DataFim = VB6Methods.Format6(CR77Lib.oLib.CR_fUltimoDiaMes(Mes, Ano) & "/" & Mes & "/" & Ano, "dd/mm/yyyy", 0, 0)
                            .DataFimAfast = DataFim
                    End Select
                    '
                    If lCodPessoa > 0 Then
                        .CodPessoa = lCodPessoa
                    End If
                    .GeraTodasFichas(0)

				Case 2 ' Anual                
                    .Inicial = False
                    Select Case HSIS.CustomID
                        Case "CST0013"
                            ' Customer-specific window: from the first day of the competence month
                            ' one year earlier to the end of the previous month. For 202406 this
                            ' is 01/06/2023 to the last day of 05/2024.
                            Ano = Val(Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4))
                            Mes = Val(Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2))
                            DataIni = VB6Methods.Format6("01/" & Mes & "/" & Ano, "dd/mm/yyyy", 0, 0)
                            DataIni = VB6VariantMethods.DateAdd6("yyyy", -1, VB6Methods.Format6(DataIni, "dd/mm/yyyy", 0, 0))
                            .DataIniAfast = DataIni
                            Mes = Mes - 1
                            If Val(Mes) = 0 Then
                                Mes = 12
                                Ano = Ano - 1
                            End If
                            '
                            DataFim = VB6Methods.Format6(CR77Lib.oLib.CR_fUltimoDiaMes(Mes, Ano) & "/" & Mes & "/" & Ano, "dd/mm/yyyy", 0, 0)
                            .DataFimAfast = DataFim
                    End Select
                    '
                    If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDatIni)) = "" Or _
                       VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(mskDatIni)) <> 8 Or _
                       Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDatFim)) = "" Or _
                       VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(mskDatFim)) <> 8 Then
                        '
                        Call CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskDatIni)) = "" Or _
                           VB6Methods.Len6(CRLib80.CRBiblioteca.GetTextBoxValue(mskDatIni)) <> 8 Then
                            '
                            mskDatIni.SetFocus()
                        Else
                            mskDatFim.SetFocus()
                        End If
                        GoTo Fim
                    End If
                    '
                    If Not VB6Methods.IsDate6(mskDatIni.Text) Then
                        Call CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDatIni.SetFocus()
                        GoTo Fim
                    End If
                    If Not VB6Methods.IsDate6(mskDatFim.Text) Then
                        Call CR77Lib.oErr.CR_Msg(22, 16, "Crítica")
                        mskDatFim.SetFocus()
                        GoTo Fim
                    End If
                    '
                    'Decrementa 1 ano ao imprimir o último ano de competência
                    DataIni = VB6VariantMethods.DateAdd6("yyyy", -1, VB6Methods.Format6(mskDatIni.Text, "dd/mm/yyyy", 0, 0))
                    DataFim = VB6VariantMethods.DateAdd6("yyyy", -1, VB6Methods.Format6(mskDatFim.Text, "dd/mm/yyyy", 0, 0))
                    ' The dates are compared as yyyy/mm/dd strings so that text order matches
                    ' calendar order. A dd/mm/yyyy comparison would rank 02/01 above 01/12.
                    If VB6Methods.Format6(DataIni, "yyyy/mm/dd", 0, 0) > VB6Methods.Format6(DataFim, "yyyy/mm/dd", 0, 0) Then
                        Call CR77Lib.oErr.CR_Msg(238, 16, "Crítica")
                        mskDatFim.SetFocus()
                        GoTo Fim
                    End If
                    '
                    .DataIni = VB6Methods.Format6(DataIni, "dd/mm/yyyy", 0, 0)
                    .DataFim = VB6Methods.Format6(DataFim, "dd/mm/yyyy", 0, 0)
                    If lCodPessoa > 0 Then
                        .CodPessoa = lCodPessoa
                    End If
                    ' The first of two generations on the same object. The typed range, shifted
                    ' back one year, runs with argument 1. The properties are then overwritten for
                    ' the second call, so this order matters.
                    .GeraTodasFichas(1)
                    '
                    'Agora gera para a competência posterior
                    DataIni = VB6Methods.Format6("01/" & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2) & _
                                       "/" & Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4), "dd/mm/yyyy", 0, 0)
                    DataFim = VB6Methods.Format6(CR77Lib.oLib.CR_fUltimoDiaMes(Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2), _
                                                                               Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4)) & _
                                       "/" & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2) & _
                                       "/" & Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4), "dd/mm/yyyy", 0, 0)
                    '
                    DataIni = VB6VariantMethods.DateAdd6("yyyy", -1, VB6Methods.Format6(DataIni, "dd/mm/yyyy", 0, 0))
                    DataFim = VB6VariantMethods.DateAdd6("yyyy", -1, VB6Methods.Format6(DataFim, "dd/mm/yyyy", 0, 0))
                    '
                    .DataIni = VB6Methods.Format6(DataIni, "dd/mm/yyyy", 0, 0)
                    .DataFim = VB6Methods.Format6(DataFim, "dd/mm/yyyy", 0, 0)
                    '
                    If lCodPessoa > 0 Then
                        .CodPessoa = lCodPessoa
                    End If
                    .GeraTodasFichas(0)
            Case 3 ' Inicial
                .Inicial = True
                '
                Ano = Val(Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4)) - 1
                Mes = Val(Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2)) - 1
                '
                If Val(Mes) = 0 Then
                    Mes = 12
                End If
                DataIni = VB6Methods.Format6("01/" & Strings.Right(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 2) & _
                                   "/" & Strings.Left(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompetencia), 4), "dd/mm/yyyy", 0, 0)
                DataFim = VB6Methods.Format6(CR77Lib.oLib.CR_fUltimoDiaMes(Mes, Ano) & "/" & Mes & "/" & Ano, "dd/mm/yyyy", 0, 0)
                '
                .DataIni = VB6Methods.Format6(DataIni, "dd/mm/yyyy", 0, 0)
                .DataFim = VB6Methods.Format6(DataFim, "dd/mm/yyyy", 0, 0)
                '
                .GeraTodasFichas(0)
                '
                'Gera Resumo para conferência
                oResumo = New CRGerenciadorResumos
                With oResumo
                    .CR_DirTemp = HSIS.DiretorioTemp
                    .CR_Formato = CType(0, CRResMgr80.crEnumRESNomeArquivo)
                    .CR_NomeArquivo = "AvlDsp_Inicial_N" & txCodNivel.Text & "_E" & txEdicao.Text & "_"
                    .CR_NroEstacao = HSIS.NroEstacao
                    .CR_Titulo = "Colaboradores gerados pelo método INICIAL"
                End With
                '
                oResumo.CR_GravaTexto("Competência Inicial: " & mskCompetencia.Text)
                oResumo.CR_GravaTexto("")
                oResumo.CR_GravaTexto("Nível:" & vbTab & txCodNivel.Text & " - " & lblNivel.Caption)
                oResumo.CR_GravaTexto("Edição: " & txEdicao.Text)
                oResumo.CR_GravaTexto("Perído: 2 - " & cbPeriodo.Text)
                oResumo.CR_GravaTexto("")
                ' Column header. Each label is padded with spaces and cut to its column width (10,
                ' 70 and 10) so the rows below line up under it.
                oResumo.CR_GravaTexto(Strings.Left("Matrícula" & Space(10), 10) & " - " & Strings.Left("Nome" & Space(70), 70) & " - " & Strings.Left("Admissão" & Space(10), 10))
                '
                objFichasHdr = .RetornaColecao()
                oMatr.BD = HSIS.BDConexao
                oMatr.TipoBanco = HSIS.BDClasse
                '
                'Lista os colaboradores
                For i = 1 To objFichasHdr.Count()
                    oFichaHdr = objFichasHdr(i)
                    '
                    oMatr.CodPessoa = oFichaHdr.CodPessoa
                    Call oMatr.BuscaPessoa()
                    '
                    If oMatr.CodEmpresa <> sCodEmpresa Then
                        oResumo.CR_GravaTexto("")
                        oResumo.CR_GravaTexto("")
                        oResumo.CR_GravaTexto("Empresa: " & oMatr.CodEmpresa & " - " & _
                                                CR77Lib.oModObj.CR_fBuscaEmpNome(oMatr.CodEmpresa))
                        sCodEmpresa = oMatr.CodEmpresa
                    End If
                    '
                    If oMatr.NroFilial <> iNroFilial Then
                        oResumo.CR_GravaTexto("")
                        oResumo.CR_GravaTexto("")
                        oResumo.CR_GravaTexto("Filial: " & oMatr.NroFilial & " - " & _
                                               CR77Lib.oModObj.CR_fGetNomeFilial(oMatr.CodPessoa))
                        iNroFilial = oMatr.NroFilial
                    End If
                    '
                    If CR77Lib.P_EmpLotac = "000" Then
                        CR77Lib.oModObj.CR_fGetLotacaoPessoa(oMatr.CodPessoa, "000", sCodLotacao, sNomeLotacao)
                    Else
                        CR77Lib.oModObj.CR_fGetLotacaoPessoa(oMatr.CodPessoa, oMatr.CodEmpresa, sCodLotacao, sNomeLotacao)
                    End If
                    If sCodLotacao <> sLotacaoAnt Then
                        oResumo.CR_GravaTexto("")
                        oResumo.CR_GravaTexto("")
                        oResumo.CR_GravaTexto("Lotação: " & sCodLotacao & " - " & sNomeLotacao)
                        sLotacaoAnt = sCodLotacao
                    End If
                    '
                    oResumo.CR_GravaTexto(CR77Lib.oLib.CR_fAjustaDireita(oMatr.NroMatrExterno, 10, "") & " - " & _
                                           Strings.Left(CR77Lib.oLib.CR_fEliminaAcentos(oMatr.NomeExtenso & "", True) & Space(70), 70) & " - " & _
                                           VB6Methods.Format6(CR77Lib.oModObj.CR_fGetDtAdm(oFichaHdr.CodPessoa), "dd/mm/yyyy", 0, 0))
                Next
                oResumo.CR_ExibeResumo(True)
			End Select
		End With
		
Fim:
		' [nExt] is never assigned in this method, so it keeps its default of 0.
		If [nExt] Then
			VB6FileMethods.FileClose6([nExt])
		End If
		Exit Sub
		'
Form_err:
		' Any runtime error in the generation is shown with this method's name and then goes to
		' Fim, so the method always leaves through the same exit path.
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "cmdGera_Click", 0)
		Resume Fim
	End Sub
	
	Private Sub cmdCodNivel_Click() Handles cmdCodNivel.Click
		fCadNvl = New f77CadNivelHierarquico
		' The picker is loaded before Exibe is called. Whatever it selects comes back through
		' fCadNvl_Selecao.
		VB6Methods.Load6(fCadNvl)
		fCadNvl.Exibe(True, 0)
	End Sub
	
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
	End Sub
	
	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
		If Status = True Then
			lCodPessoa = CRMATR1.CR_oCodPessoa
		Else
			' -1 marks a failed or cancelled selection. Every later check tests for a value above
			' 0, so -1 means no person filter.
			lCodPessoa = -1
		End If
	End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        '
        Dim oRpt As CRRelMgr80.CRGerenciadorRelatorios
        Dim sFormula As String = ""
        '
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                GoTo Imprimir_Ficha
        End Select
        GoTo Fim
        '
Imprimir_Ficha:
        ' Printing requires privilege 4 against the privilege string that Form_Load took from
        ' D_DES.D_Priv.TABULA.
        If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CType(4, CRSegMgr80.crEnumPrivilegios), 0) Then
            Exit Sub
        End If
        '
        If Trim(txEdicao.Text) = "" Then
            VB6Methods.MsgBox6("Informe a Edição da Avaliação!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        '
        If Val(txCodNivel.Text) = 0 Then
            VB6Methods.MsgBox6("Informe o Nível Hierárquico!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        '
        'Formulas do RPT
        sFormula = "{AVD_FICHA_HEADER.Edicao} = '" & Replace(txEdicao.Text, "'", "''") & "'"
        sFormula = sFormula & " AND "
        sFormula = sFormula & "{AVD_FICHA_HEADER.CodNivel} = " & txCodNivel.Text
        sFormula = sFormula & " AND "
        ' This uses ItemData, the period code that generation stores for each entry.
        sFormula = sFormula & "{AVD_FICHA_HEADER.Periodo} = " & cbPeriodo.ItemData(cbPeriodo.ListIndex)
        sFormula = sFormula & " AND "
        ' Restricts the report to sheets whose DataAvaliacao is still null. When a person was
        ' chosen through CRMATR1, the report is further limited to that person's code.
        sFormula = sFormula & "ISNULL({AVD_FICHA_PESSOA_HEADER.DataAvaliacao})" 'Imprimir somente os não tabulados
        If lCodPessoa > 0 Then
            sFormula = sFormula & " AND "
            sFormula = sFormula & "{AVD_FICHA_PESSOA.CodPessoa} = " & lCodPessoa
        End If
        '
        oRpt = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(oRpt, "Fichas de Avaliação")
        oRpt.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        oRpt.SelectionFormula = sFormula 'Selecao
        oRpt.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("adcFichas_o.rpt", True, 0)
        ' Action returns False on failure; the report manager's own error code and message are
        ' then shown.
        If Not oRpt.Action(1) Then
            Call CR77Lib.oErr.CR_ExibeErros(oRpt.CodErro, oRpt.MsgErro, 16, "Impressão", 0)
        End If
Fim:
        oRpt = Nothing
        Exit Sub
        '
Trata_Erro:
        ' Errors in the toolbar handler are routed to D_DES rather than CR77Lib.oErr, and then
        ' resume at Fim, where the report object is released.
        Call D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")
        Resume Fim
	End Sub
	
	Private Sub fCadNvl_Selecao(ByVal oNvl As o77NivelHierarquico) Handles fCadNvl.Selecao
		' The chosen level's code fills the text box that cmdGera_Click and the print formula
		' read. Its name goes to lblNivel, which the Inicial summary prints.
		txCodNivel.Text = CStr(oNvl.CodNivel)
		lblNivel.Caption = oNvl.Denominacao
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		Dim Disponivel As Boolean
		Call CR77Lib.setaHelpContextID(Me)
		Me.Icon = CType(CR77LibView.FMDI, VB6Form).Icon
		' Argument 0 here and 1 in Form_Unload pair the two calls on load and unload.
		CR77Lib.CR_s77SetLeftPos(Me, 0)
		'
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_ModeloNovo = True
		CRTBAR1.CR_PermiteSelecao = False
		CRTBAR1.CR_SetBarra("0000001")
        ' The edition defaults to the current year as text, for example "2024".
        txEdicao.Text = CStr(Year(Today))
        '
Passo1: 'Matriculando
        '
        'Montagem dos previliégio do usuário visualizar e Imprimir
        sUsrPrivInd = D_DES.D_Priv.TABULA
        '
        fCadNvl = New f77CadNivelHierarquico
        '
passo3: 'tabulação
        'atribui os objetos
        With oTab
            ' The connection must be set before Inicializado is called. Its result decides below
            ' whether the "Inicial" period is offered.
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
            Disponivel = .Inicializado()
        End With
		'
Passo4: 'Matrículas
		' The matriculation settings must be filled in before CR_fStartMATRIC starts CRMATR1 with
		' them. If the start fails, the form unloads before the period list is built.
		With CRLibMatric.MATRIC
			.Cadastro = 0
			.Pessoa = 1
			.Situacao = 0
			.PermiteSelecao = True
		End With
		
		If Not CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
			VB6Methods.Unload6(Me)
			Exit Sub
		End If
		'
		lblNivel.Caption = ""
		vPeriodo(0) = "Experiência"
		vPeriodo(1) = "Semestral"
		vPeriodo(2) = "Anual"
		'
		cbPeriodo.AddItem(vPeriodo(0), -1)
		cbPeriodo.ItemData(cbPeriodo.NewIndex) = 0
		cbPeriodo.AddItem(vPeriodo(1), -1)
		cbPeriodo.ItemData(cbPeriodo.NewIndex) = 1
		cbPeriodo.AddItem(vPeriodo(2), -1)
		cbPeriodo.ItemData(cbPeriodo.NewIndex) = 2
		' "Inicial" is listed only when Inicializado returned False, and it gets ItemData 2 like
		' Anual.
		If Disponivel = False Then
			vPeriodo(3) = "Inicial"
			cbPeriodo.AddItem(vPeriodo(3), -1)
			cbPeriodo.ItemData(cbPeriodo.NewIndex) = 2
		End If
		' Anual is the default selection, which matches Frame2 being the date frame that only that
		' entry enables.
		cbPeriodo.ListIndex = 2
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Errors are ignored here so each release step still runs during unload.
		On Error Resume Next
		CR77Lib.CR_s77SetLeftPos(Me, 1)
        fCadNvl = Nothing
		oTab = Nothing
		oResumo = Nothing
	End Sub

    Private Sub mskCompetencia_GotFocus() Handles mskCompetencia.GotFocus
        ' The escaped slash is a literal separator shown between year and month. The value
        ' cmdGera_Click validates is the six characters typed around it.
        mskCompetencia.Mask = "####\/##"
    End Sub
End Class
