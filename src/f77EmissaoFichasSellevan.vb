' Windows form that generates evaluation forms for one edition and hierarchy level and prints
' those still pending. Form_Load connects the o77Tabulacao object to the database, starts the
' person selector CRMATR1 and fills the period combo. The level picker raises Selecao to fill the
' level fields, and CRMATR1_Resposta stores the chosen person in lCodPessoa. cmdGera_Click copies
' edition, level, period and person into oTab, computes a date window for the period and calls
' GeraTodasFichas; for Inicial it also writes a summary of the people generated. The IMPRIME
' button builds a report selection formula over the same edition, level and period, then either
' passes it to f77RelOpcaoSellevan or runs the report directly.
Partial Friend Class f77EmissaoFichasSellevan
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Declared WithEvents so its Selecao event reaches fCadNvl_Selecao; a new instance is created
    ''' on load and again on each click of the level button.
    ''' </summary>
    Private WithEvents fCadNvl As f77CadNivelHierarquico
    ''' <summary>
    ''' Created only by the Inicial branch of cmdGera_Click and released on unload.
    ''' </summary>
    Private oResumo As CRResMgr80.CRGerenciadorResumos
    ''' <summary>
    ''' Carries edition, level, period, dates and person into each generation run; one instance
    ''' serves every click, so properties a branch does not assign keep their earlier values.
    ''' </summary>
    Private oTab As New o77Tabulacao
    ''' <summary>
    ''' Period labels: indexes 0 to 2 are always filled, and index 3 only when Inicial is offered.
    ''' </summary>
    Private vPeriodo(4) As String
    ''' <summary>
    ''' Person chosen in CRMATR1: 0 before any choice, the selected code on success, -1 after a
    ''' failed selection; only values above zero narrow generation and printing to one person.
    ''' </summary>
    Private lCodPessoa As Integer
    ''' <summary>
    ''' Privilege index assigned in Form_Load and checked before printing.
    ''' </summary>
    Private sUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Validates edition and level, then generates forms for the selected period; for Inicial it
    ''' also writes and shows a summary of the people generated, grouped by company, branch and
    ''' placement.
    ''' </summary>
    Private Sub cmdGera_Click() Handles cmdGera.Click
        On Error GoTo Rotina_Erro
        Dim arq As Short
        Dim avalList As New Collection, avalItem As New o77FichaPessoaHeader
        Dim oMatr As New oMatrExterna
        Dim FimSemestre, IniSemestre As Object
        Dim ano, mes, i As Short
        Dim sEmpresa, sLotAnterior, sCodLot, sDesLot As String
        Dim iNroFilial As Short
        sEmpresa = ""
        sLotAnterior = ""
        sCodLot = ""
        sDesLot = ""

        ' Both checks only show a message; nothing is generated until the edition is non-blank and
        ' the level evaluates to a non-zero number.
        If Trim(txEdicao.Text) = "" Then
            VBLibrary.VB6Methods.MsgBox6("Informe a Edição da Avaliação!", MsgBoxStyle.Critical, "Crítica")
        ElseIf Val(txCodNivel.Text) = 0 Then
            VBLibrary.VB6Methods.MsgBox6("Informe o Nível Hierárquico!", MsgBoxStyle.Critical, "Crítica")
        Else

            With oTab

                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .Edicao = txEdicao.Text
                ' CShort raises on text that Val accepted but is not a whole number, such as "5a",
                ' and that error goes to Rotina_Erro.
                .CodNivel = CShort(txCodNivel.Text)

                ' The period code comes from ItemData, while the Select below branches on
                ' ListIndex; the Inicial entry carries code 2, the same as Anual.
                .Periodo = cbPeriodo.ItemData(cbPeriodo.ListIndex)

                ' The cleanup calls run after edition, level and period are set on oTab and before
                ' any generation.
                .LimpaDemitidosNaoAvaliados()
                ' Extra cleanup that runs only for the CST0099 customisation.
                If CR77LibLogin.HSIS.CustomID = "CST0099" Then .LimpaFichaNaoTabulada()


                Select Case cbPeriodo.ListIndex

                    Case 0 'Experiência
                        .Inicial = False
                        ' Experiência: start and end are both today minus 90 days, so the window
                        ' is a single day; a run on 31/03/2024 gives 01/01/2024 for both.
                        IniSemestre = VBLibrary.VB6VariantMethods.DateAdd6("d", -90, Today)
                        FimSemestre = IniSemestre

                        .DataIni = VBLibrary.VB6Methods.Format6(IniSemestre, "dd/mm/yyyy", 0, 0)
                        .DataFim = VBLibrary.VB6Methods.Format6(FimSemestre, "dd/mm/yyyy", 0, 0)
                        If lCodPessoa > 0 Then .CodPessoa = lCodPessoa Else .CodPessoa = 0

                        .GeraTodasFichas(0)

                    Case 1 'Semestral
                        .Inicial = False
                        ' Semestral: the window is the current calendar month moved back six
                        ' months.
                        ano = VBLibrary.VB6Methods.Format6(Today, "yyyy", 0, 0)
                        mes = VBLibrary.VB6Methods.Format6(Today, "mm", 0, 0)

                        ' The month is padded to two digits by prefixing "00" and keeping the
                        ' right two characters, so 3 becomes "003" and then "03"; in March 2024
                        ' the start is 01/03/2024, moved back to 01/09/2023.
                        IniSemestre = VBLibrary.VB6Methods.Format6("01/" & Strings.Right(VBLibrary.VB6Methods.String6(2, "0") & mes, 2) & "/" & ano, "dd/mm/yyyy", 0, 0)
                        IniSemestre = VBLibrary.VB6VariantMethods.DateAdd6("m", -6, IniSemestre)

                        ' The end day comes from CR_fUltimoDiaMes for the current month and year,
                        ' and that date is moved back six months like the start.
                        FimSemestre = VBLibrary.VB6Methods.Format6(CR77Lib.oLib.CR_fUltimoDiaMes(mes, ano) & "/" & Strings.Right(VBLibrary.VB6Methods.String6(2, "0") & mes, 2) & "/" & ano, "dd/mm/yyyy", 0, 0)
                        FimSemestre = VBLibrary.VB6VariantMethods.DateAdd6("m", -6, FimSemestre)

                        .DataIni = VBLibrary.VB6Methods.Format6(IniSemestre, "dd/mm/yyyy", 0, 0)
                        .DataFim = VBLibrary.VB6Methods.Format6(FimSemestre, "dd/mm/yyyy", 0, 0)
                        If lCodPessoa > 0 Then .CodPessoa = lCodPessoa Else .CodPessoa = 0

                        .GeraTodasFichas(0)

                    Case 2 'Anual
                        '*** Encontra as datas do Semestre
                        ano = VBLibrary.VB6Methods.Format6(Today, "yyyy", 0, 0)
                        mes = VBLibrary.VB6Methods.Format6(Today, "mm", 0, 0)

                        IniSemestre = VBLibrary.VB6Methods.Format6("01/" & mes & "/" & ano, "dd/mm/yyyy", 0, 0)
                        IniSemestre = VBLibrary.VB6VariantMethods.DateAdd6("yyyy", -1, VBLibrary.VB6Methods.Format6(IniSemestre, "dd/mm/yyyy", 0, 0))
                        ' These dates also go to DataIniAfast and DataFimAfast, which only this
                        ' branch sets.
                        .DataIniAfast = IniSemestre

                        '*** para o mês anterior
                        mes = mes - 1
                        ' Going back from January gives month 0, which wraps to December of the
                        ' previous year, so a run in January 2024 ends in 12/2023.
                        If Val(mes) = 0 Then
                            mes = 12
                            ano = ano - 1
                        End If
                        FimSemestre = VBLibrary.VB6Methods.Format6(CR77Lib.oLib.CR_fUltimoDiaMes(mes, ano) & "/" & mes & "/" & ano, "dd/mm/yyyy", 0, 0)
                        .DataFimAfast = FimSemestre

                        .DataIni = VBLibrary.VB6Methods.Format6(IniSemestre, "dd/mm/yyyy", 0, 0)
                        .DataFim = VBLibrary.VB6Methods.Format6(FimSemestre, "dd/mm/yyyy", 0, 0)
                        .Inicial = False
                        If lCodPessoa > 0 Then .CodPessoa = lCodPessoa Else .CodPessoa = 0
                        .GeraTodasFichas(0)

                    Case 3 'inicial

                        ' This branch sets only the flag; dates and CodPessoa are not assigned, so
                        ' oTab keeps the values from any earlier run.
                        .Inicial = True
                        .GeraTodasFichas(0)

                        oResumo = New CRResMgr80.CRGerenciadorResumos
                        With oResumo
                            .CR_DirTemp = CR77LibLogin.HSIS.DiretorioTemp
                            .CR_Formato = 0
                            ' The file name includes the level and the edition.
                            .CR_NomeArquivo = "AvlDsp_Inicial_N" & txCodNivel.Text & "_E" & txEdicao.Text & "_"
                            .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
                            .CR_Titulo = "Colaboradores gerados pelo método INICIAL"
                        End With

                        oResumo.CR_GravaTexto("Nível:" & vbTab & txCodNivel.Text & " - " & lblNivel.Caption)
                        oResumo.CR_GravaTexto("Edição: " & txEdicao.Text)
                        oResumo.CR_GravaTexto("Perído: 2 - " & cbPeriodo.Text)
                        oResumo.CR_GravaTexto("")
                        ' The column headers are padded to widths of 10, 70 and 10 to line up with
                        ' the detail rows.
                        oResumo.CR_GravaTexto(Strings.Left("Matrícula" & Space(10), 10) & " - " & Strings.Left("Nome" & Space(70), 70) & " - " & Strings.Left("Admissão" & Space(10), 10))

                        ' Each item is an o77FichaPessoaHeader whose CodPessoa is loaded into
                        ' oMatr to get its company, branch, registration and name.
                        avalList = .RetornaColecao()

                        oMatr.BD = CR77LibLogin.HSIS.BDConexao
                        oMatr.TipoBanco = CR77LibLogin.HSIS.BDClasse

                        For i = 1 To avalList.Count
                            avalItem = avalList(i)

                            oMatr.CodPessoa = avalItem.CodPessoa
                            oMatr.BuscaPessoa()

                            ' A heading is written only when the company, branch or placement
                            ' differs from the previous person's, so the grouping follows the
                            ' order of the collection. sEmpresa starts empty, so the first person
                            ' opens a company heading.
                            If oMatr.CodEmpresa <> sEmpresa Then
                                oResumo.CR_GravaTexto("")
                                oResumo.CR_GravaTexto("")
                                oResumo.CR_GravaTexto("Empresa: " & oMatr.CodEmpresa & " - " & CR77Lib.oModObj.CR_fBuscaEmpNome(oMatr.CodEmpresa))
                                sEmpresa = oMatr.CodEmpresa
                            End If

                            ' iNroFilial starts at 0, so the first branch heading is skipped only
                            ' when that person's branch is 0.
                            If oMatr.NroFilial <> iNroFilial Then
                                oResumo.CR_GravaTexto("")
                                oResumo.CR_GravaTexto("")
                                oResumo.CR_GravaTexto("Filial: " & oMatr.NroFilial & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(oMatr.CodPessoa))
                                iNroFilial = oMatr.NroFilial
                            End If

                            ' When P_EmpLotac is "000", placement is looked up under company "000"
                            ' instead of the person's company; sCodLot and sDesLot are filled by
                            ' reference.
                            If CR77Lib.P_EmpLotac = "000" Then
                                CR77Lib.oModObj.CR_fGetLotacaoPessoa(oMatr.CodPessoa, "000", sCodLot, sDesLot)
                            Else
                                CR77Lib.oModObj.CR_fGetLotacaoPessoa(oMatr.CodPessoa, oMatr.CodEmpresa, sCodLot, sDesLot)
                            End If

                            If sCodLot <> sLotAnterior Then
                                oResumo.CR_GravaTexto("")
                                oResumo.CR_GravaTexto("")
                                oResumo.CR_GravaTexto("Lotação: " & sCodLot & " - " & sDesLot)
                                sLotAnterior = sCodLot
                            End If

                            ' Detail row: external registration right-aligned to 10 characters,
                            ' name without accents padded or cut to 70, and admission date as
                            ' dd/mm/yyyy; appending "" turns a null name into empty text.
                            oResumo.CR_GravaTexto(CR77Lib.oLib.CR_fAjustaDireita(CStr(oMatr.NroMatrExterno), 10, "") & " - " & Strings.Left(CR77Lib.oLib.CR_fEliminaAcentos(oMatr.NomeExtenso & "", True) & Space(70), 70) & " - " & VBLibrary.VB6Methods.Format6(CR77Lib.oModObj.CR_fGetDtAdm(avalItem.CodPessoa), "dd/mm/yyyy", 0, 0))
                        Next

                        ' Shown only after every row has been written.
                        oResumo.CR_ExibeResumo(True)

                End Select

            End With

        End If

' Common exit for success and for errors, which reach it after Rotina_Erro reports them.
Resume_Next:

        If arq Then VBLibrary.VB6FileMethods.FileClose6(arq)

        Exit Sub

Rotina_Erro:

        ' After the error is shown, execution resumes at Resume_Next, so any failure stops the
        ' rest of the generation or summary.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "cmdGera_Click", 0)

        Resume Resume_Next

    End Sub

    ''' <summary>
    ''' Opens the level picker, whose Selecao event fills txCodNivel and lblNivel.
    ''' </summary>
    Private Sub cmdCodNivel_Click() Handles cmdCodNivel.Click

        fCadNvl = New f77CadNivelHierarquico
        VBLibrary.VB6Methods.Load6(fCadNvl)
        fCadNvl.Exibe(True, 0)

    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro

        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)

    End Sub

    ''' <summary>
    ''' Raised by the person selector; a failed selection sets -1, which generation and printing
    ''' treat the same as no person.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        If Status Then
            lCodPessoa = CRMATR1.CR_oCodPessoa
        Else
            lCodPessoa = -1
        End If

    End Sub

    ''' <summary>
    ''' SAI closes the form; IMPRIME prints pending forms after the privilege and input checks.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Rotina_Erro
        Dim sSql As String = ""
        Dim oRelatorio As CRRelMgr80.CRGerenciadorRelatorios

        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "IMPRIME"

                ' Uses the privilege index set in Form_Load; if the check fails, nothing is
                ' printed.
                If Not CR77Lib.CR_f76ChecaUsrPriv(sUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprime, 0) Then
                    Exit Sub
                End If

                If Trim(txEdicao.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Informe a Edição da Avaliação!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If

                If Val(txCodNivel.Text) = 0 Then
                    VBLibrary.VB6Methods.MsgBox6("Informe o Nível Hierárquico!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If

                ' Single quotes in the edition are doubled so the value stays inside its quoted
                ' literal; the level is inserted as typed.
                sSql = "{AVD_FICHA_HEADER.Edicao} = '" & Replace(txEdicao.Text, "'", "''") & "'"
                sSql = sSql & " AND "

                sSql = sSql & "{AVD_FICHA_HEADER.CodNivel} = " & txCodNivel.Text
                sSql = sSql & " AND "

                ' The filter uses ItemData, the period code the forms were generated with.
                sSql = sSql & "{AVD_FICHA_HEADER.Periodo} = " & CStr(cbPeriodo.ItemData(cbPeriodo.ListIndex))
                sSql = sSql & " AND "

                ' Limits the report to forms whose evaluation date is still null.
                sSql = sSql & "ISNULL({AVD_FICHA_PESSOA_HEADER.DataAvaliacao})"

                ' The person filter is added only when a person above zero has been chosen.
                If lCodPessoa > 0 Then sSql = sSql & " AND {AVD_FICHA_PESSOA.CodPessoa} = " & lCodPessoa

                ' Outside CST0015 the formula goes to the options form; for CST0015 the report
                ' runs here with adcFichas_o.rpt after logging on with the stored connection data.
                If CR77LibLogin.HSIS.CustomID <> "CST0015" Then
                    f77RelOpcaoSellevan.SelectionFormula = sSql
                    f77RelOpcaoSellevan.Show(0, Nothing)
                Else

                    oRelatorio = New CRRelMgr80.CRGerenciadorRelatorios

                    CR77LibRelats.CR_s77SetRPreviewDim(oRelatorio, "Fichas de Avaliação")

                    oRelatorio.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

                    oRelatorio.SelectionFormula = sSql

                    oRelatorio.SetFormula("Titulo = 'Avaliação de Desenvolvimento de Carreira'", 1)
                    oRelatorio.SetFormula("Emissao = 1", 2)

                    If CR77LibLogin.HSIS.CustomID = "CST0015" Then oRelatorio.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("adcFichas_o.rpt", True, 0)
                    ' When Action(1) returns False, the report manager's own error code and
                    ' message are shown.
                    If Not oRelatorio.Action(1) Then
                        CR77Lib.oErr.CR_ExibeErros(oRelatorio.CodErro, oRelatorio.MsgErro, 16, "Impressão", 0)
                    End If

                End If

        End Select

Resume_Next:

        Exit Sub

Rotina_Erro:

        ' Unexpected errors are shown through D_DES, and the handler then exits through
        ' Resume_Next.
        D_DES.J_sExibeMsg(Err, "CRTBAR1_Clicado")

        Resume Resume_Next

    End Sub

    Private Sub fCadNvl_Selecao(ByVal oNvl As AvlDsp.o77NivelHierarquico) Handles fCadNvl.Selecao

        txCodNivel.Text = CStr(oNvl.CodNivel)
        lblNivel.Caption = oNvl.Denominacao

    End Sub

    ''' <summary>
    ''' Sets up the toolbar, the default edition, the oTab connection and the person selector, then
    ''' fills the period combo; the form unloads if the selector cannot start.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Dim lObjetivoTabulacao As Boolean

        Call CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon
        Call CR77Lib.CR_s77SetLeftPos(Me, 0)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = False
        CRTBAR1.CR_SetBarra("000000100")

        ' The edition defaults to the current year.
        txEdicao.Text = Year(Today)

        sUsrPrivInd = D_DES.D_Priv.TABULA

        fCadNvl = New f77CadNivelHierarquico

        With oTab
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            ' The result decides below whether the Inicial period is offered.
            lObjetivoTabulacao = .Inicializado()

            With CRLibMatric.MATRIC
                ' Limits the selector to active records of natural persons, in any last situation.
                .Cadastro = CRSelMat80.crEnumTipoCadastro.crAtivo
                .Pessoa = CRSelMat80.crEnumTipoPessoa.crFisica
                .Situacao = CRSelMat80.crEnumUltimaSituacao.crQualquer
                .PermiteSelecao = True
            End With

            If Not CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            End If

        End With

        lblNivel.Caption = ""
        vPeriodo(0) = "Experiência"
        vPeriodo(1) = "Semestral"
        vPeriodo(2) = "Anual"

        cbPeriodo.AddItem(vPeriodo(0), -1)
        ' ItemData holds the period code that goes to oTab.Periodo and into the print filter.
        cbPeriodo.ItemData(cbPeriodo.NewIndex) = 0
        cbPeriodo.AddItem(vPeriodo(1), -1)
        cbPeriodo.ItemData(cbPeriodo.NewIndex) = 1
        cbPeriodo.AddItem(vPeriodo(2), -1)
        cbPeriodo.ItemData(cbPeriodo.NewIndex) = 2

        ' Inicial is added only when Inicializado returned False, and its ItemData is 2.
        If lObjetivoTabulacao = False Then
            vPeriodo(3) = "Inicial"
            cbPeriodo.AddItem(vPeriodo(3), -1)
            cbPeriodo.ItemData(cbPeriodo.NewIndex) = 2
        End If


        ' The default selection is index 2, Anual.
        cbPeriodo.ListIndex = 2

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors are ignored so that saving the position and releasing every object still run
        ' during unload.
        On Error Resume Next
        CR77Lib.CR_s77SetLeftPos(Me, 1)

        fCadNvl = Nothing
        oTab = Nothing
        oResumo = Nothing
        f77EmissaoFichas = Nothing

    End Sub

End Class
