' Writes the six levels of a general evaluation summary into the ADC_RESUMO_* tables, and sets up
' the report form's screen and selection lists. The levels are a header per person and edition,
' sub-headers per form type, complements of a sub-header, competency details, competency items,
' and one row per evaluator for each item. Each grava* method builds one INSERT by string
' concatenation, runs it on the shared HSIS.BDConexao connection and returns True only when the
' insert is accepted. Form_Load points the helper objects at that same connection and class. The
' list click handlers set change flags or limit how many branches can be selected.
Option Strict Off
Option Explicit On

Imports CR77Lib
Imports CR77Bd
Imports VB = Microsoft.VisualBasic
Imports ADODB

Partial Friend Class f77RelatorioGeralAdc
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Inserts one ADC_RESUMO_HEADER row from pRegHeader. It returns True once Execute completes.
    ''' If the error handler sends it to SAIDA, the return value stays at its Boolean default of
    ''' False. The column list and the value list are built in the same order, so a new column must
    ''' go into both lists at the same position.
    ''' </summary>
    Private Function gravaHeader(ByRef pRegHeader As tHeader) As Boolean
        On Error GoTo PROBLEMA
        Dim sSQL As String
        sSQL = "INSERT INTO ADC_RESUMO_HEADER "
        sSQL = sSQL & "( "
        sSQL = sSQL & " NroEstacao "
        sSQL = sSQL & " ,Edicao"
        sSQL = sSQL & " ,ChvAgrup"
        sSQL = sSQL & " ,CodPessoa"
        sSQL = sSQL & " ,Abrangencia"
        sSQL = sSQL & " ,QtdTipoFichas"
        sSQL = sSQL & " ,NomeEdicao"
        sSQL = sSQL & " ,PesoEdicao"
        sSQL = sSQL & " ,TendenciaFinal"
        sSQL = sSQL & " ,RecomendacaoFinal01"
        sSQL = sSQL & " ,RecomendacaoFinal02"
        sSQL = sSQL & " ,RecomendacaoFinal03"
        sSQL = sSQL & " ,RecomendacaoFinal04"
        sSQL = sSQL & " ,RecomendacaoFinal05"
        sSQL = sSQL & " ,RecomendacaoFinal06"
        sSQL = sSQL & " ,StatusAvaliacao"
        sSQL = sSQL & " ,Observacao"
        sSQL = sSQL & " ,Finalizada"
        sSQL = sSQL & " ) Values ( "
        ' Numeric members such as NroEstacao, CodPessoa, Abrangencia and PesoEdicao are
        ' concatenated as they are, with no quotes and no formatting, so their string form must
        ' already be valid SQL.
        sSQL = sSQL & pRegHeader.NroEstacao
        ' Key text fields double each apostrophe, so the stored value keeps the apostrophe. For
        ' example, "A'B" is written as 'A''B'.
        sSQL = sSQL & ",'" & Replace(pRegHeader.Edicao, "'", "''")
        sSQL = sSQL & "','" & Replace(pRegHeader.ChvAgrup, "'", "''")
        sSQL = sSQL & "'," & pRegHeader.CodPessoa
        sSQL = sSQL & "," & pRegHeader.Abrangencia
        sSQL = sSQL & "," & pRegHeader.QtdTipoFichas
        ' Free text fields swap each apostrophe for a backtick, so "d'água" is stored as "d`água".
        ' These .Replace calls need the member to be non-Nothing, or an error is raised and goes
        ' to PROBLEMA.
        sSQL = sSQL & ",'" & pRegHeader.NomeEdicao.Replace("'", "`")
        sSQL = sSQL & "'," & pRegHeader.PesoEdicao
        sSQL = sSQL & ",'" & pRegHeader.TendenciaFinal.Replace("'", "`")
        sSQL = sSQL & "','" & pRegHeader.RecomendacaoFinal01.Replace("'", "`")
        sSQL = sSQL & "','" & pRegHeader.RecomendacaoFinal02.Replace("'", "`")
        sSQL = sSQL & "','" & pRegHeader.RecomendacaoFinal03.Replace("'", "`")
        sSQL = sSQL & "','" & pRegHeader.RecomendacaoFinal04.Replace("'", "`")
        sSQL = sSQL & "','" & pRegHeader.RecomendacaoFinal05.Replace("'", "`")
        sSQL = sSQL & "','" & pRegHeader.RecomendacaoFinal06.Replace("'", "`")
        sSQL = sSQL & "'," & pRegHeader.StatusAvaliacao
        sSQL = sSQL & ",'" & pRegHeader.Observacao.Replace("'", "`")
        sSQL = sSQL & "'," & pRegHeader.Finalizada
        sSQL = sSQL & ")"
        HSIS.BDConexao.Execute(sSQL)
        gravaHeader = True
SAIDA:
        Exit Function
PROBLEMA:
        ' When CR_TrataErros returns 5, execution resumes at the line after the one that failed.
        ' If Execute was that line, the next line still sets the result to True. Any other return
        ' value jumps to SAIDA and leaves the result False.
        If oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "gravaHeader") = 5 Then Resume Next
        Resume SAIDA
    End Function
    ''' <summary>
    ''' Inserts one ADC_RESUMO_SUBHEADER row for a form type and axis. It uses the same quoting
    ''' rules and error path as gravaHeader.
    ''' </summary>
    Private Function gravaSubHeader(ByRef pRegSubHeader As tSubHeader) As Boolean
        On Error GoTo PROBLEMA
        Dim sSQL As String
        sSQL = "INSERT INTO ADC_RESUMO_SUBHEADER "
        sSQL = sSQL & "( "
        sSQL = sSQL & " NroEstacao "
        sSQL = sSQL & " ,Edicao"
        sSQL = sSQL & " ,ChvAgrup"
        sSQL = sSQL & " ,CodPessoa"
        sSQL = sSQL & " ,TipoFicha"
        sSQL = sSQL & " ,NroEixo"
        sSQL = sSQL & " ,PesoFicha"
        sSQL = sSQL & " ,NotaFinal"
        sSQL = sSQL & " ,TendenciaFinal"
        sSQL = sSQL & " ,RecomendacaoFinal01"
        sSQL = sSQL & " ,RecomendacaoFinal02"
        sSQL = sSQL & " ,RecomendacaoFinal03"
        sSQL = sSQL & " ,RecomendacaoFinal04"
        sSQL = sSQL & " ,RecomendacaoFinal05"
        sSQL = sSQL & " ,RecomendacaoFinal06"
        sSQL = sSQL & " ,StatusFicha"
        sSQL = sSQL & " ,DataInicioTabulacao"
        sSQL = sSQL & " ,DataFimTabulacao"
        sSQL = sSQL & " ,Observacao"
        sSQL = sSQL & " ) Values ( "
        sSQL = sSQL & pRegSubHeader.NroEstacao
        sSQL = sSQL & ",'" & Replace(pRegSubHeader.Edicao, "'", "''")
        sSQL = sSQL & "','" & Replace(pRegSubHeader.ChvAgrup, "'", "''")
        sSQL = sSQL & "'," & pRegSubHeader.CodPessoa
        sSQL = sSQL & "," & pRegSubHeader.TipoFicha
        sSQL = sSQL & "," & pRegSubHeader.NroEixo
        ' Unlike the header's weight, the decimal weight and grade pass through
        ' oLib.CR_DesformatVlr before they are concatenated.
        sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegSubHeader.PesoFicha)
        sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegSubHeader.NotaFinal)
        sSQL = sSQL & ",'" & pRegSubHeader.TendenciaFinal.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeader.RecomendacaoFinal01.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeader.RecomendacaoFinal02.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeader.RecomendacaoFinal03.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeader.RecomendacaoFinal04.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeader.RecomendacaoFinal05.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeader.RecomendacaoFinal06.Replace("'", "`")
        sSQL = sSQL & "'," & pRegSubHeader.StatusFicha
        ' The tabulation dates are converted by oLib.CR_fFormatData for the current HSIS.BDClasse.
        ' No quotes are added here, so any date delimiters must come from that function's output.
        sSQL = sSQL & "," & oLib.CR_fFormatData(pRegSubHeader.DataInicioTabulacao, HSIS.BDClasse)
        sSQL = sSQL & "," & oLib.CR_fFormatData(pRegSubHeader.DataFimTabulacao, HSIS.BDClasse)
        sSQL = sSQL & ",'" & pRegSubHeader.Observacao.Replace("'", "`")
        sSQL = sSQL & "')"
        HSIS.BDConexao.Execute(sSQL)
        gravaSubHeader = True
SAIDA:
        Exit Function
PROBLEMA:
        If oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "gravaSubHeader") = 5 Then Resume Next
        Resume SAIDA
        Resume
    End Function
    ''' <summary>
    ''' Inserts one ADC_RESUMO_SUBHEADER_COMPLEM row. NroSequencial and TipoComplemento, together
    ''' with the person and form keys, identify the complement entry.
    ''' </summary>
    Private Function gravaSubHeaderComplem(ByRef pRegSubHeaderComplem As tSubHeaderComplem) As Boolean
        On Error GoTo PROBLEMA
        Dim sSQL As String
        sSQL = "INSERT INTO ADC_RESUMO_SUBHEADER_COMPLEM "
        sSQL = sSQL & "( "
        sSQL = sSQL & " NroEstacao "
        sSQL = sSQL & " ,Edicao"
        sSQL = sSQL & " ,ChvAgrup"
        sSQL = sSQL & " ,CodPessoa"
        sSQL = sSQL & " ,TipoFicha"
        sSQL = sSQL & " ,TipoComplemento"
        sSQL = sSQL & " ,NroSequencial"
        sSQL = sSQL & " ,Conteudo01"
        sSQL = sSQL & " ,Conteudo02"
        sSQL = sSQL & " ,Conteudo03"
        sSQL = sSQL & " ,Conteudo04"
        sSQL = sSQL & " ,DataInclusao"
        sSQL = sSQL & " ,PrazoConclusao"
        sSQL = sSQL & " ,DataConclusao"
        sSQL = sSQL & " ,Status"
        sSQL = sSQL & " ) Values ( "
        sSQL = sSQL & pRegSubHeaderComplem.NroEstacao
        sSQL = sSQL & ",'" & Replace(pRegSubHeaderComplem.Edicao, "'", "''")
        sSQL = sSQL & "','" & Replace(pRegSubHeaderComplem.ChvAgrup, "'", "''")
        sSQL = sSQL & "'," & pRegSubHeaderComplem.CodPessoa
        sSQL = sSQL & "," & pRegSubHeaderComplem.TipoFicha
        sSQL = sSQL & "," & pRegSubHeaderComplem.TipoComplemento
        sSQL = sSQL & "," & pRegSubHeaderComplem.NroSequencial
        sSQL = sSQL & ",'" & pRegSubHeaderComplem.Conteudo01.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeaderComplem.Conteudo02.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeaderComplem.Conteudo03.Replace("'", "`")
        sSQL = sSQL & "','" & pRegSubHeaderComplem.Conteudo04.Replace("'", "`")
        ' DataInclusao, PrazoConclusao and DataConclusao are concatenated raw, without
        ' CR_fFormatData, so each must already be in a form the database accepts as a literal.
        sSQL = sSQL & "'," & pRegSubHeaderComplem.DataInclusao
        sSQL = sSQL & "," & pRegSubHeaderComplem.PrazoConclusao
        sSQL = sSQL & "," & pRegSubHeaderComplem.DataConclusao
        sSQL = sSQL & "," & pRegSubHeaderComplem.Status
        sSQL = sSQL & ")"
        HSIS.BDConexao.Execute(sSQL)
        gravaSubHeaderComplem = True
SAIDA:
        Exit Function
PROBLEMA:
        If oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "gravaSubHeaderComplem") = 5 Then Resume Next
        Resume SAIDA
    End Function
    ''' <summary>
    ''' Inserts one competency row into ADC_RESUMO_DETALHE, keyed by the person and form keys plus
    ''' CodCompetencia. Its three decimal values go through CR_DesformatVlr.
    ''' </summary>
    Private Function gravaDetalhe(ByRef pRegDetalhe As tDetalhe) As Boolean
        On Error GoTo PROBLEMA
        Dim sSQL As String
        sSQL = "INSERT INTO ADC_RESUMO_DETALHE "
        sSQL = sSQL & "( "
        sSQL = sSQL & " NroEstacao "
        sSQL = sSQL & " ,Edicao"
        sSQL = sSQL & " ,ChvAgrup"
        sSQL = sSQL & " ,CodPessoa"
        sSQL = sSQL & " ,TipoFicha"
        sSQL = sSQL & " ,CodCompetencia"
        sSQL = sSQL & " ,DenominacaoCompetencia"
        sSQL = sSQL & " ,Descricao01"
        sSQL = sSQL & " ,Descricao02"
        sSQL = sSQL & " ,Descricao03"
        sSQL = sSQL & " ,Descricao04"
        sSQL = sSQL & " ,Descricao05"
        sSQL = sSQL & " ,Descricao06"
        sSQL = sSQL & " ,PesoCompetencia"
        sSQL = sSQL & " ,NotaFinalCompet"
        sSQL = sSQL & " ,NotaPercentFinalCompet"
        sSQL = sSQL & " ) Values ( "
        sSQL = sSQL & pRegDetalhe.NroEstacao
        sSQL = sSQL & ",'" & Replace(pRegDetalhe.Edicao, "'", "''")
        sSQL = sSQL & "','" & Replace(pRegDetalhe.ChvAgrup, "'", "''")
        sSQL = sSQL & "'," & pRegDetalhe.CodPessoa
        sSQL = sSQL & "," & pRegDetalhe.TipoFicha
        ' CodCompetencia is a key, so its apostrophes are doubled rather than turned into
        ' backticks. This keeps it identical to the value the item rows below it store.
        sSQL = sSQL & ",'" & Replace(pRegDetalhe.CodCompetencia, "'", "''")
        sSQL = sSQL & "','" & pRegDetalhe.DenominacaoCompetencia.Replace("'", "`")
        sSQL = sSQL & "','" & pRegDetalhe.Descricao01.Replace("'", "`")
        sSQL = sSQL & "','" & pRegDetalhe.Descricao02.Replace("'", "`")
        sSQL = sSQL & "','" & pRegDetalhe.Descricao03.Replace("'", "`")
        sSQL = sSQL & "','" & pRegDetalhe.Descricao04.Replace("'", "`")
        sSQL = sSQL & "','" & pRegDetalhe.Descricao05.Replace("'", "`")
        sSQL = sSQL & "','" & pRegDetalhe.Descricao06.Replace("'", "`")
        sSQL = sSQL & "'," & oLib.CR_DesformatVlr(pRegDetalhe.PesoCompetencia)
        sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegDetalhe.NotaFinalCompet)
        sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegDetalhe.NotaPercentFinalCompet)
        sSQL = sSQL & ")"
        HSIS.BDConexao.Execute(sSQL)
        gravaDetalhe = True
SAIDA:
        Exit Function
PROBLEMA:
        If oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "gravaDetalhe") = 5 Then Resume Next
        Resume SAIDA
    End Function
    ''' <summary>
    ''' Inserts one item row under a competency. It uses structured Try/Catch: any exception is
    ''' passed to CR_TrataErros, and that handler's return value is ignored. The function then
    ''' returns False, because the assignment to True is never reached.
    ''' </summary>
    Private Function gravaDetalheItem(ByRef pRegDetalheItem As tDetalheItem) As Boolean
        Try
            Dim sSQL As String
            sSQL = "INSERT INTO ADC_RESUMO_DETALHE_ITEM "
            sSQL = sSQL & "( "
            sSQL = sSQL & " NroEstacao "
            sSQL = sSQL & " ,Edicao"
            sSQL = sSQL & " ,ChvAgrup"
            sSQL = sSQL & " ,CodPessoa"
            sSQL = sSQL & " ,TipoFicha"
            sSQL = sSQL & " ,CodCompetencia"
            sSQL = sSQL & " ,CodItemCompet"
            sSQL = sSQL & " ,DenominacaoItemCompet"
            sSQL = sSQL & " ,Descricao01"
            sSQL = sSQL & " ,Descricao02"
            sSQL = sSQL & " ,Descricao03"
            sSQL = sSQL & " ,Descricao04"
            sSQL = sSQL & " ,Descricao05"
            sSQL = sSQL & " ,Descricao06"
            sSQL = sSQL & " ,PesoItem"
            sSQL = sSQL & " ,NotaFinalItem"
            sSQL = sSQL & " ,NotaPercentFinalItem"
            sSQL = sSQL & " ) Values ( "
            sSQL = sSQL & pRegDetalheItem.NroEstacao
            sSQL = sSQL & ",'" & Replace(pRegDetalheItem.Edicao, "'", "''")
            sSQL = sSQL & "','" & Replace(pRegDetalheItem.ChvAgrup, "'", "''")
            sSQL = sSQL & "'," & pRegDetalheItem.CodPessoa
            sSQL = sSQL & "," & pRegDetalheItem.TipoFicha
            sSQL = sSQL & ",'" & Replace(pRegDetalheItem.CodCompetencia, "'", "''")
            sSQL = sSQL & "','" & Replace(pRegDetalheItem.CodItemCompet, "'", "''")
            sSQL = sSQL & "','" & pRegDetalheItem.DenominacaoItemCompet.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItem.Descricao01.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItem.Descricao02.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItem.Descricao03.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItem.Descricao04.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItem.Descricao05.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItem.Descricao06.Replace("'", "`")
            sSQL = sSQL & "'," & oLib.CR_DesformatVlr(pRegDetalheItem.PesoItem)
            sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegDetalheItem.NotaFinalItem)
            sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegDetalheItem.NotaPercentFinalItem)
            sSQL = sSQL & ")"
            HSIS.BDConexao.Execute(sSQL)
            gravaDetalheItem = True
        Catch ex As Exception
            ' The error message passed on includes the stack trace after a blank line, so the
            ' handler receives both.
            oErr.CR_TrataErros(Err.Number, ex.Message & vbCrLf & vbCrLf & ex.StackTrace, 0, "gravaDetalheItem")
        End Try
    End Function
    ''' <summary>
    ''' Inserts one evaluator's answer for a competency item, together with the evaluator's grades
    ''' and their "Cons" counterparts, plus four evidence, four comment and four action plan texts.
    ''' </summary>
    Private Function gravaDetalheItemAval(ByRef pRegDetalheItemAval As tDetalheItemAval) As Boolean
        Try
            Dim sSQL As String
            sSQL = "INSERT INTO ADC_RESUMO_DETALHE_ITEM_AVAL "
            sSQL = sSQL & "( "
            sSQL = sSQL & " NroEstacao "
            sSQL = sSQL & " ,Edicao"
            sSQL = sSQL & " ,ChvAgrup"
            sSQL = sSQL & " ,CodPessoa"
            sSQL = sSQL & " ,TipoFicha"
            sSQL = sSQL & " ,CodCompetencia"
            sSQL = sSQL & " ,CodItemCompet"
            sSQL = sSQL & " ,CodAvaliador"
            sSQL = sSQL & " ,TipoAvaliador"
            sSQL = sSQL & " ,Resposta"
            sSQL = sSQL & " ,RespostaCons"
            sSQL = sSQL & " ,NotaAvaliador"
            sSQL = sSQL & " ,NotaAvaliadorCons"
            sSQL = sSQL & " ,NotaPercentAvaliador"
            sSQL = sSQL & " ,NotaPercentAvaliadorCons"
            sSQL = sSQL & " ,Evidencia01"
            sSQL = sSQL & " ,Evidencia02"
            sSQL = sSQL & " ,Evidencia03"
            sSQL = sSQL & " ,Evidencia04"
            sSQL = sSQL & " ,Comentario01"
            sSQL = sSQL & " ,Comentario02"
            sSQL = sSQL & " ,Comentario03"
            sSQL = sSQL & " ,Comentario04"
            sSQL = sSQL & " ,PlanoAcao01"
            sSQL = sSQL & " ,PlanoAcao02"
            sSQL = sSQL & " ,PlanoAcao03"
            sSQL = sSQL & " ,PlanoAcao04"
            sSQL = sSQL & " ) Values ( "
            sSQL = sSQL & pRegDetalheItemAval.NroEstacao
            sSQL = sSQL & ",'" & Replace(pRegDetalheItemAval.Edicao, "'", "''")
            sSQL = sSQL & "','" & Replace(pRegDetalheItemAval.ChvAgrup, "'", "''")
            sSQL = sSQL & "'," & pRegDetalheItemAval.CodPessoa
            sSQL = sSQL & "," & pRegDetalheItemAval.TipoFicha
            sSQL = sSQL & ",'" & Replace(pRegDetalheItemAval.CodCompetencia, "'", "''")
            sSQL = sSQL & "','" & Replace(pRegDetalheItemAval.CodItemCompet, "'", "''")
            sSQL = sSQL & "'," & pRegDetalheItemAval.CodAvaliador
            sSQL = sSQL & "," & pRegDetalheItemAval.TipoAvaliador
            ' Resposta and RespostaCons have their apostrophes doubled, not turned into backticks,
            ' so the answer text is stored unchanged.
            sSQL = sSQL & ",'" & Replace(pRegDetalheItemAval.Resposta, "'", "''")
            sSQL = sSQL & "','" & Replace(pRegDetalheItemAval.RespostaCons, "'", "''")
            sSQL = sSQL & "'," & oLib.CR_DesformatVlr(pRegDetalheItemAval.NotaAvaliador)
            sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegDetalheItemAval.NotaAvaliadorCons)
            sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegDetalheItemAval.NotaPercentAvaliador)
            sSQL = sSQL & "," & oLib.CR_DesformatVlr(pRegDetalheItemAval.NotaPercentAvaliadorCons)
            sSQL = sSQL & ",'" & pRegDetalheItemAval.Evidencia01.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.Evidencia02.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.Evidencia03.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.Evidencia04.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.Comentario01.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.Comentario02.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.Comentario03.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.Comentario04.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.PlanoAcao01.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.PlanoAcao02.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.PlanoAcao03.Replace("'", "`")
            sSQL = sSQL & "','" & pRegDetalheItemAval.PlanoAcao04.Replace("'", "`")
            sSQL = sSQL & "')"
            HSIS.BDConexao.Execute(sSQL)
            gravaDetalheItemAval = True
        Catch ex As Exception
            ' This single error code is treated as success and the function returns True. Any
            ' other error shows a message box titled with the method name and returns False.
            If Err.Number = -2147217900 Then
                gravaDetalheItemAval = True
            Else
                MessageBox.Show(ex.Message, "gravaDetalheItemAval", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Moves every element of pCodPessoas to the end of pPessoas, in order, and leaves pCodPessoas
    ''' empty. Each call takes the current first item, finds it at index 1, adds it, removes it and
    ''' recurses. For example, {7,3,7} yields pPessoas {7,3,7} after three calls, and a fourth call
    ''' stops at Count = 0. The recursion depth equals the starting count.
    ''' </summary>
    Sub sPessoasComMetas(ByRef pCodPessoas As Collection, ByRef pPessoas As Collection)
        If pCodPessoas.Count > 0 Then
            Dim iCodPessoa As Integer, iCont As Short
            iCodPessoa = pCodPessoas.Item(1)
            For iCont = 1 To pCodPessoas.Count
                ' The comparison is late-bound because Option Strict is Off. It always matches on
                ' the first pass, since iCodPessoa was read from index 1.
                If pCodPessoas.Item(iCont) = iCodPessoa Then
                    pPessoas.Add(pCodPessoas.Item(iCont))
                    pCodPessoas.Remove(iCont)
                    Exit For
                End If
            Next
            sPessoasComMetas(pCodPessoas, pPessoas)
        End If
    End Sub
    ''' <summary>
    ''' Prepares the form. It hides tabs 1, 7 and 8, places the window at 45,45 and selects the
    ''' first tab. It binds the data helper objects to the shared connection, resets the MATRIC
    ''' selection filter, and fills the edition, branch, location, person type and position group
    ''' lists. Finally it records the RELGERAL privilege and hides optRel(1) and the graphic mode
    ''' checkbox.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        SSTab1.TabVisible(1) = False
        SSTab1.TabVisible(7) = False
        SSTab1.TabVisible(8) = False
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.Top = 45
        Me.Left = 45
        Me.Icon = FMDI.Icon
        SSTab1.Tab = 0
        ' oCadFD, oCadFP, oCadFDAval, oCadFichaTab and oTipoFicha all receive the same connection
        ' and database class as HSIS. This means their queries run on the same connection that the
        ' grava* methods use.
        With oCadFD
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oCadFP
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oCadFDAval
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oCadFichaTab
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        With oTipoFicha
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        CRTBAR1.CR_SetBarra("0000001")
        ' All MATRIC filters start at zero and selection is allowed before CR_fStartMATRIC
        ' initialises CRMATR1 with them.
        With MATRIC
            .Candidato = 0
            .Cadastro = 0
            .Pessoa = 0
            .Situacao = 0
            .PermiteSelecao = True
        End With
        Dim bOk As Boolean
        bOk = CR_fStartMATRIC(CRMATR1)
        mAbrangencia = 0
        sCarregaCBEdicoes(cbSelEdicao)
        sCarregaFiliais(lstFilial)
        sCarregaLotacoes(lstLotacao)
        sCarregaTiposPessoa(lstTipoPessoa)
        sCarregaGrupoAtividades(lstGrupoCargos)
        sUsrPrivInd = D_DES.D_Priv.RELGERAL
        optRel(1).Visible = False
        chkModoGrafico.Visible = False
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
    End Sub
    ''' <summary>
    ''' Sets the flag on every click, even when the click leaves the set of selected competencies
    ''' unchanged.
    ''' </summary>
    Private Sub lstCompetencia_Click() Handles lstCompetencia.Click
        bAlterouGrupoFatores = True
    End Sub
    ''' <summary>
    ''' Applies only when optRel(1) is the chosen report. Under abrangência 3, 5 or 7 at most one
    ''' branch may be selected: if branch A is selected and B is then clicked, SelCount becomes 2,
    ''' so B (the clicked ListIndex) is deselected and a warning is shown.
    ''' </summary>
    Private Sub lstFilial_Click() Handles lstFilial.Click
        If optRel(1).Value Then
            Select Case oFP.Abrangencia
                Case 3, 5, 7
                    If lstFilial.SelCount > 1 Then
                        lstFilial.Selected(lstFilial.ListIndex) = False
                        VBLibrary.VB6Methods.MsgBox6("Para relatórios de competências somente é possível selecionar uma filial nesta abrangência!", MsgBoxStyle.Critical, "Aviso")
                    End If
                ' Abrangência 4 and 6, and any value not listed, put no limit on the number of
                ' branches.
                Case 4, 6
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Marks the position group selection as changed on every click, with the same behaviour as the
    ''' competency list flag.
    ''' </summary>
    Private Sub lstGrupoCargos_Click() Handles lstGrupoCargos.Click
        bAlterouGrupoCargos = True
    End Sub
    Private Sub optQbr_Click(ByRef Index As Short)
    End Sub
End Class
