''' <summary>
''' Validates a semicolon-delimited file named AVLDSP_IMPNOTATECNICA.TXT and then imports each
''' line's technical score into AVD_FICHA_PESSOA_HEADER. Form_Load builds a grid describing the
''' expected fields and sets iQtdCol from the number of field rows. The user picks a directory into
''' txtCaminho (cmdBusca opens frmSelDir) and presses command 0, which runs sValida; it writes
''' per-line errors through oResumo and enables command 1 only when no check failed. Command 1 runs
''' sImporta, which reparses the file and updates rows for people who already have an evaluation
''' record. Any edit of txtCaminho disables command 1 again, so the path must be validated before it
''' can be imported.
''' </summary>
Friend Class f77ImportaNotaTecnica
    Inherits VBLibrary.VB6Form
#Region "Declarações de Variáveis"

    ''' <summary>
    ''' Summary writer for the error log; sValida and sImporta each replace it at the start of a
    ''' run, pointing it at the txtCaminho directory with a name built from
    ''' AVLDSP_IMPNOTATECNICA_LOG and the station number. Only sValida writes text to it or displays
    ''' it.
    ''' </summary>
    Private oResumo As CRResMgr80.CRGerenciadorResumos
    ''' <summary>
    ''' Expected number of fields per file line, set in Form_Load to the last layout row index (8
    ''' for the rows built there). Both routines accept a line only when the split array's upper
    ''' bound equals iQtdCol - 1, so a line like "001;1;123;E;ED1;5;2;7,50" (eight parts, upper
    ''' bound 7) passes and a line with seven or nine parts does not.
    ''' </summary>
    Private iQtdCol As Short

#End Region

#Region "Declarations Type"
    ''' <summary>
    ''' One parsed file line. Fields are filled from split positions 0 to 7 in declaration order, so
    ''' C010 takes position 7 and holds the score; every value is trimmed before it is checked or
    ''' used in SQL.
    ''' </summary>
    Private Structure T_ImpNotaTecnica
        Dim C001 As String '  Código da Empresa
        Dim C002 As String '  Código da Filial
        ''' <summary>
        ''' Checked in sValida as a value from 1 to 100000000000 and passed through Val as the
        ''' registration number to the person lookup.
        ''' </summary>
        Dim C003 As String '  Matrícula
        Dim C004 As String '  Tipo de Pessoa
        Dim C005 As String '  Edição
        Dim C006 As String '  Código do Nível
        ''' <summary>
        ''' Checked in sValida to be 0 to 2, matching the grid note that lists three period kinds.
        ''' </summary>
        Dim C007 As String '  Período
        ''' <summary>
        ''' Must pass IsNumeric6 in sValida; sImporta sends it through CR_DesformatVlr before it
        ''' goes into the UPDATE.
        ''' </summary>
        Dim C010 As String '  Nota Técnica
    End Structure
#End Region

#Region "Inicialização"
    ''' <summary>
    ''' Runs InitializeComponents, which wraps the designer setup in ObjectIsInitializing and then
    ''' groups the two command buttons into the cmdComando control array that cmdComando_Click
    ''' dispatches on by Index.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdComando = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdComando_001, cmdComando_000})
        Me.ObjectIsInitializing = False
    End Sub
#End Region

#Region "Principais Rotinas"

    ''' <summary>
    ''' Imports the validated file in two passes. The first pass only counts lines so that
    ''' PercentualInc can drive the progress bar: with 3 lines each step is 33.33, and CShort gives
    ''' 33, 67, then 100. The second pass splits each line on ";", skips lines whose field count is
    ''' not iQtdCol, and resolves the person code with CR_fGetMatrOuPessoa, passing 0 as the branch
    ''' when P_InsNumMatr is 1 and Val(C002) otherwise. For a positive code it queries
    ''' AVD_FICHA_PESSOA_HEADER by person, edition, level and period. When that returns a row, it
    ''' builds and runs an UPDATE of NotaMediaTecnica.
    ''' </summary>
    Public Sub sImporta()

10000:  On Error GoTo ErrHandler
10005:
10010:  '********************************************************************
10015:  'Declarações de Variáveis
10020:  '********************************************************************
10025:  Dim rs As ADODB.Recordset
10030:  Dim sBuffer() As String
10035:  Dim UFArquivo As Short
10040:  Dim TotLinha As Integer
10045:  Dim PercentualInc As Single
10050:  Dim TotReg As Integer
10055:  Dim udtLayoutAval As T_ImpNotaTecnica
10060:  Dim CodigoPessoa As Integer
10065:
10070:  Dim xLinha As String = ""
10075:  Dim tdfCriterio As String = ""
10080:  'Conta a quantidade de Linhas existentes no arquivo
10085:  UFArquivo = (VBLibrary.VB6FileMethods.FreeFile6())
10090:  VBLibrary.VB6FileMethods.FileOpen6(UFArquivo, txtCaminho.Text & "AVLDSP_IMPNOTATECNICA.TXT", OpenMode.Input)
10095:  Do While VBLibrary.VB6FileMethods.EOF6(UFArquivo) = False
10100:      TotLinha = TotLinha + 1
10105:      xLinha = VBLibrary.VB6FileMethods.FileLineInput6((UFArquivo))
10110:  Loop
10115:  VBLibrary.VB6FileMethods.FileClose6(UFArquivo)
10120:  'Montagem do Resumo
        '******************************************************************************
10125:  oResumo = New CRResMgr80.CRGerenciadorResumos
10130:  With oResumo
10135:      .CR_DirTemp = txtCaminho.Text
10140:      .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crResNomeNumerico
10145:      .CR_NomeArquivo = "AVLDSP_IMPNOTATECNICA_LOG"
10150:      .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
10155:      .CR_Titulo = "Log de erros "
10160:  End With
10165:  If TotLinha > 0 Then
10170:      PercentualInc = 100 / TotLinha
10175:      UFArquivo = (VBLibrary.VB6FileMethods.FreeFile6())
10180:      VBLibrary.VB6FileMethods.FileOpen6(UFArquivo, txtCaminho.Text & "AVLDSP_IMPNOTATECNICA.TXT", OpenMode.Input)
10185:      Do While VBLibrary.VB6FileMethods.EOF6(UFArquivo) = False
10190:          TotReg = TotReg + 1
10195:          CR77Lib.oProgresso.CR_iTituloProcesso = "Validando o arquivo de Histórico Salarial -> " & CStr(TotReg) & "/" & CStr(TotLinha)
10200:          CR77Lib.oProgresso.CR_SetProgresso("", CShort(TotReg * PercentualInc))
10205:          xLinha = VBLibrary.VB6FileMethods.FileLineInput6((UFArquivo))
10210:          sBuffer = VBLibrary.VB6Methods.Split6(xLinha, ";")
10215:          If VBLibrary.VB6ArrayMethods.UBound6(sBuffer) = (iQtdCol - 1) Then
                    'Carrega a Estrutura
                    '******************************************************************************
10220:              With udtLayoutAval
10225:                  .C001 = Trim(CStr(sBuffer(0))) & ""
10230:                  .C002 = Trim(CStr(sBuffer(1))) & ""
10235:                  .C003 = Trim(CStr(sBuffer(2))) & ""
10240:                  .C004 = Trim(CStr(sBuffer(3))) & ""
10245:                  .C005 = Trim(CStr(sBuffer(4))) & ""
10250:                  .C006 = Trim(CStr(sBuffer(5))) & ""
10255:                  .C007 = Trim(CStr(sBuffer(6))) & ""
10260:                  .C010 = Trim(CStr(sBuffer(7))) & ""
10265:                  CodigoPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(.C001, If(CR77Lib.P_InsNumMatr = 1, 0, Val(.C002)), CR77Lib.oModObj.CR_f77GetAgrupMatr(.C004), 0, Val(.C003), 1, 2)
10270:                  If CodigoPessoa > 0 Then
                            'Verifica se o Colaborador Possui Ficha de Avaliação Vinculada
                            '******************************************************************************
10275:                      tdfCriterio = "SELECT CodPessoa FROM AVD_FICHA_PESSOA_HEADER"
10280:                      tdfCriterio = tdfCriterio & " WHERE CodPessoa = " & CodigoPessoa
10285:                      tdfCriterio = tdfCriterio & " AND Edicao = '" & Replace(.C005, "'", "''") & "'"
10290:                      tdfCriterio = tdfCriterio & " AND CodNivel = " & Val(.C006).ToString(System.Globalization.CultureInfo.InvariantCulture)
10295:                      tdfCriterio = tdfCriterio & " AND Periodo = " & Val(.C007).ToString(System.Globalization.CultureInfo.InvariantCulture)
10297:                      If Not rs Is Nothing Then rs.Close() : rs = Nothing
10300:                      rs = CR77LibLogin.HSIS.BDConexao.Execute(tdfCriterio, , 0)
10305:                      If Not rs.EOF Then
                                'Atualiza a Nota Técnica
                                '******************************************************************************
10310:                          tdfCriterio = "UPDATE AVD_FICHA_PESSOA_HEADER SET "
10315:                          If Trim(.C010) <> "" Then tdfCriterio = tdfCriterio & "NotaMediaTecnica = " & CR77Lib.oLib.CR_DesformatVlr(.C010) & ","
10320:                          tdfCriterio = Strings.Left(tdfCriterio, VBLibrary.VB6Methods.Len6(tdfCriterio) - 1)
10325:                          tdfCriterio = tdfCriterio & " WHERE CodPessoa = " & CodigoPessoa
10330:                          tdfCriterio = tdfCriterio & " AND Edicao = '" & Replace(.C005, "'", "''") & "'"
10335:                          tdfCriterio = tdfCriterio & " AND CodNivel = " & Val(.C006).ToString(System.Globalization.CultureInfo.InvariantCulture)
10340:                          tdfCriterio = tdfCriterio & " AND Periodo = " & Val(.C007).ToString(System.Globalization.CultureInfo.InvariantCulture)
10345:                      End If
10350:                      CR77LibLogin.HSIS.BDConexao.Execute(tdfCriterio)
10355:                  End If
10360:              End With
10365:          End If
10370:
10375:      Loop
10380:      CR77Lib.oProgresso.CR_Termina()
10385:  End If
10390:
' Shared exit for normal completion and for errors not resumed. It closes the recordset, ends the
' progress display, and closes the file number still held in UFArquivo when it is non-zero.
Finaliza:
10395:  If Not rs Is Nothing Then rs.Close()
10400:  rs = Nothing
10405:  CR77Lib.oProgresso.CR_Termina()
10410:
10415:  If Not UFArquivo = Nothing Then VBLibrary.VB6FileMethods.FileClose6(UFArquivo)
10420:  Exit Sub
10425:
' CR_TrataErros receives the error number, its text and Erl, the numeric label of the failing
' statement, which is why every statement carries a label. A result of 5 resumes at the statement
' after the failure; any other result goes to Finaliza.
ErrHandler:
10430:  Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sImporta - Linha: " & Erl())
            ' Resume Next continues with the statement after the one that failed, so processing
            ' goes on from there instead of stopping.
            Case 5
10435:          Resume Next
        End Select
10440:  Resume Finaliza

    End Sub
    ''' <summary>
    ''' Checks every line of the file and writes a log instead of changing data. It makes the same
    ''' counting pass as sImporta. Each line with the wrong field count logs a structure error and
    ''' skips to Proximo. Otherwise the eight fields are checked against lengths and ranges, and
    ''' each failure is logged with Format6(Ocorrencia, "000"); for example, a score field failure
    ''' prints "Campo 010". The person lookup and both table lookups then run even if a field check
    ''' already failed. An empty file logs "Nenhum registro no arquivo" and counts as an error.
    ''' </summary>
    Public Sub sValida()

10000:  On Error GoTo ErrHandler
10005:
10010:  '********************************************************************
10015:  'Declarações de Variáveis
10020:  '********************************************************************
10025:  Dim rs As ADODB.Recordset
10030:  Dim sBuffer() As String
10035:  Dim UFArquivo As Short
10040:  Dim TotLinha As Integer
10045:  Dim PercentualInc As Single
10050:  Dim TotReg As Integer
10055:  Dim udtLayoutAval As T_ImpNotaTecnica
10060:  Dim CodigoPessoa As Integer
        ' Reset at the top of each line so that "Linha Processada: n" is written once, just before
        ' that line's first message. If it is still set at the end of the line, a blank separator
        ' line follows.
        Dim GrvTitulo As Boolean
        ' Set by any failed check anywhere in the file and never cleared during the run. At the
        ' end it decides between showing the log with import disabled and enabling import after
        ' deleting a stale log. In the log name, Right of "0000" plus the station number keeps
        ' four digits, so station 7 gives AVLDSP_IMPNOTATECNICA_LOG0007.TXT.
        Dim Flag_Erro As Boolean
10065:  Dim Ocorrencia As Short
10070:  Dim xLinha As String = ""
10075:  Dim tdfCriterio As String = ""
10080:  'Conta a quantidade de Linhas existentes no arquivo
10085:  UFArquivo = (VBLibrary.VB6FileMethods.FreeFile6())
10090:  VBLibrary.VB6FileMethods.FileOpen6(UFArquivo, txtCaminho.Text & "AVLDSP_IMPNOTATECNICA.TXT", OpenMode.Input)
10095:  Do While VBLibrary.VB6FileMethods.EOF6(UFArquivo) = False
10100:      TotLinha = TotLinha + 1
10105:      xLinha = VBLibrary.VB6FileMethods.FileLineInput6((UFArquivo))
10110:  Loop
10115:  VBLibrary.VB6FileMethods.FileClose6(UFArquivo)
10120:  'Montagem do Resumo
        '******************************************************************************
10125:  oResumo = New CRResMgr80.CRGerenciadorResumos
10130:  With oResumo
10135:      .CR_DirTemp = txtCaminho.Text
10140:      .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crResNomeNumerico
10145:      .CR_NomeArquivo = "AVLDSP_IMPNOTATECNICA_LOG"
10150:      .CR_NroEstacao = CR77LibLogin.HSIS.NroEstacao
10155:      .CR_Titulo = "Log de erros "
10160:  End With
10165:  If TotLinha > 0 Then
10170:      PercentualInc = 100 / TotLinha
10175:      UFArquivo = (VBLibrary.VB6FileMethods.FreeFile6())
10180:      VBLibrary.VB6FileMethods.FileOpen6(UFArquivo, txtCaminho.Text & "AVLDSP_IMPNOTATECNICA.TXT", OpenMode.Input)
10185:      Do While VBLibrary.VB6FileMethods.EOF6(UFArquivo) = False
10190:          GrvTitulo = False
10195:          TotReg = TotReg + 1
10200:          CR77Lib.oProgresso.CR_iTituloProcesso = "Validando o arquivo de Histórico Salarial -> " & CStr(TotReg) & "/" & CStr(TotLinha)
10205:          CR77Lib.oProgresso.CR_SetProgresso("", CShort(TotReg * PercentualInc))
10210:          xLinha = VBLibrary.VB6FileMethods.FileLineInput6((UFArquivo))
10215:          sBuffer = VBLibrary.VB6Methods.Split6(xLinha, ";")
10220:          If VBLibrary.VB6ArrayMethods.UBound6(sBuffer) <> (iQtdCol - 1) Then
10225:              If GrvTitulo = False Then
10230:                  oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10235:                  GrvTitulo = True
10240:              End If
10245:              oResumo.CR_GravaTexto("Erro: Estrutura do arquivo incorreta")
10250:              Flag_Erro = True
10255:              GoTo Proximo
10260:          End If
                '******************************************************************************
                'Carrega a Estrutura
                '******************************************************************************
10265:          With udtLayoutAval
10270:              .C001 = Trim(CStr(sBuffer(0))) & ""
10275:              .C002 = Trim(CStr(sBuffer(1))) & ""
10280:              .C003 = Trim(CStr(sBuffer(2))) & ""
10285:              .C004 = Trim(CStr(sBuffer(3))) & ""
10290:              .C005 = Trim(CStr(sBuffer(4))) & ""
10295:              .C006 = Trim(CStr(sBuffer(5))) & ""
10300:              .C007 = Trim(CStr(sBuffer(6))) & ""
10305:              .C010 = Trim(CStr(sBuffer(7))) & ""

                    'Código da Empresa
10310:              If Trim(.C001) = "" Or VBLibrary.VB6Methods.Len6(.C001) > 3 Then
10315:                  Ocorrencia = 1
10320:                  If GrvTitulo = False Then
10325:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10330:                      GrvTitulo = True
10335:                  End If
10340:                  oResumo.CR_GravaTexto("Campo " & VBLibrary.VB6Methods.Format6(Ocorrencia, "000") & ": É Obrigatório e deve ter o tamanho máximo de 3 caracteres!")
10345:                  Flag_Erro = True
10350:              End If

                    'Código da Filial
10355:              If Trim(.C002) = "" Or Val(.C002) < 1 Or Val(.C002) > 9999 Then
10360:                  Ocorrencia = 2
10365:                  If GrvTitulo = False Then
10370:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10375:                      GrvTitulo = True
10380:                  End If
10385:                  oResumo.CR_GravaTexto("Campo " & VBLibrary.VB6Methods.Format6(Ocorrencia, "000") & ": É Obrigatório e deve ser numérico de 1 a 9999!")
10390:                  Flag_Erro = True
10395:              End If

                    'Matrícula
10400:              If Trim(.C003) = "" Or Val(.C003) < 1 Or Val(.C003) > 100000000000 Then
10405:                  Ocorrencia = 3
10410:                  If GrvTitulo = False Then
10415:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10420:                      GrvTitulo = True
10425:                  End If
10430:                  oResumo.CR_GravaTexto("Campo " & VBLibrary.VB6Methods.Format6(Ocorrencia, "000") & ": É Obrigatório e deve ser numérico de 1 a 100.000.000.000!")
10435:                  Flag_Erro = True
10440:              End If

                    'Tipo de Pessoa
10445:              If Trim(.C004) = "" Or VBLibrary.VB6Methods.Len6(.C004) > 2 Then
10450:                  Ocorrencia = 4
10455:                  If GrvTitulo = False Then
10460:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10465:                      GrvTitulo = True
10470:                  End If
10475:                  oResumo.CR_GravaTexto("Campo " & VBLibrary.VB6Methods.Format6(Ocorrencia, "000") & ": É Obrigatório e deve ter o tamanho máximo de 2 caracteres!")
10480:                  Flag_Erro = True
10485:              End If

                    'Edição
10490:              If Trim(.C005) = "" Or VBLibrary.VB6Methods.Len6(.C005) > 10 Then
10495:                  Ocorrencia = 5
10500:                  If GrvTitulo = False Then
10505:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10510:                      GrvTitulo = True
10515:                  End If
10520:                  oResumo.CR_GravaTexto("Campo " & VBLibrary.VB6Methods.Format6(Ocorrencia, "000") & ": É Obrigatório e deve ter o tamanho máximo de 10 caracteres!")
10525:                  Flag_Erro = True
10530:              End If

                    'Código do Nível
10535:              If Trim(.C006) = "" Or Val(.C006) < 1 Or Val(.C006) > 9999 Then
10540:                  Ocorrencia = 6
10545:                  If GrvTitulo = False Then
10550:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10555:                      GrvTitulo = True
10560:                  End If
10565:                  oResumo.CR_GravaTexto("Campo " & VBLibrary.VB6Methods.Format6(Ocorrencia, "000") & ": É Obrigatório e deve ser numérico de 1 a 9999!")
10570:                  Flag_Erro = True
10575:              End If

                    'Periodo
10580:              If Trim(.C007) = "" Or Val(.C007) < 0 Or Val(.C007) > 2 Then
10585:                  Ocorrencia = 7
10590:                  If GrvTitulo = False Then
10595:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10600:                      GrvTitulo = True
10605:                  End If
10610:                  oResumo.CR_GravaTexto("Campo " & VBLibrary.VB6Methods.Format6(Ocorrencia, "000") & ": É Obrigatório e deve ser numérico de 0 a 2!")
10615:                  Flag_Erro = True
10620:              End If

                    'Nota Técnica
10625:              If Trim(.C010) = "" Or (Not VBLibrary.VB6Methods.IsNumeric6(.C010)) Then
10630:                  Ocorrencia = 10
10635:                  If GrvTitulo = False Then
10640:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10645:                      GrvTitulo = True
10650:                  End If
10655:                  oResumo.CR_GravaTexto("Campo " & VBLibrary.VB6Methods.Format6(Ocorrencia, "000") & ": É Obrigatório e deve ser numérico!")
10660:                  Flag_Erro = True
10665:              End If

                    'Recupera o Código da Pessoa
                    '******************************************************************************
10670:              CodigoPessoa = CR77Lib.oModObj.CR_fGetMatrOuPessoa(.C001, If(CR77Lib.P_InsNumMatr = 1, 0, Val(.C002)), CR77Lib.oModObj.CR_f77GetAgrupMatr(.C004), 0, Val(.C003), 1, 2)

10675:              If CodigoPessoa > 0 Then
                        'Verifica se a Ficha esta Cadastrada
                        '******************************************************************************
10680:                  tdfCriterio = "SELECT Edicao FROM AVD_FICHA_HEADER"
10685:                  tdfCriterio = tdfCriterio & " WHERE Edicao = '" & Replace(.C005, "'", "''") & "'"
10690:                  tdfCriterio = tdfCriterio & " AND CodNivel = " & Val(.C006).ToString(System.Globalization.CultureInfo.InvariantCulture)
10695:                  tdfCriterio = tdfCriterio & " AND Periodo = " & Val(.C007).ToString(System.Globalization.CultureInfo.InvariantCulture)
10697:                  If Not rs Is Nothing Then rs.Close() : rs = Nothing
10700:                  rs = CR77LibLogin.HSIS.BDConexao.Execute(tdfCriterio, , 0)

10705:                  If Not rs.EOF Then
                            'Verifica se o Colaborador Possui Ficha de Avaliação Vinculada
                            '******************************************************************************
10710:                      tdfCriterio = "SELECT CodPessoa FROM AVD_FICHA_PESSOA_HEADER"
10715:                      tdfCriterio = tdfCriterio & " WHERE CodPessoa = " & CodigoPessoa
10720:                      tdfCriterio = tdfCriterio & " AND Edicao = '" & Replace(.C005, "'", "''") & "'"
10725:                      tdfCriterio = tdfCriterio & " AND CodNivel = " & Val(.C006).ToString(System.Globalization.CultureInfo.InvariantCulture)
10730:                      tdfCriterio = tdfCriterio & " AND Periodo = " & Val(.C007).ToString(System.Globalization.CultureInfo.InvariantCulture)
10732:                      rs.Close() : rs = Nothing
10735:                      rs = CR77LibLogin.HSIS.BDConexao.Execute(tdfCriterio, , 0)

10740:                      If rs.EOF = True Then
10745:                          If GrvTitulo = False Then
10750:                              oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10755:                              GrvTitulo = True
10760:                          End If
10765:                          oResumo.CR_GravaTexto("Ficha de Avaliação não gerada!")
10770:                          Flag_Erro = True
10775:                      End If
10780:                  Else
10785:                      If GrvTitulo = False Then
10790:                          oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10795:                          GrvTitulo = True
10800:                      End If
10805:                      oResumo.CR_GravaTexto("Ficha de Avaliação Modelo não cadastrada!")
10810:                      Flag_Erro = True
10815:                  End If
10820:              Else
10825:                  If GrvTitulo = False Then
10830:                      oResumo.CR_GravaTexto("Linha Processada: " & CStr(TotReg))
10835:                      GrvTitulo = True
10840:                  End If
10845:                  oResumo.CR_GravaTexto("Colaborador não encontrado!")
10850:                  Flag_Erro = True
10855:              End If

                    'Pula uma linha entre candidatos
10860:              If GrvTitulo = True Then oResumo.CR_GravaTexto("")
10865:          End With
10870:
' Jump target for lines with the wrong field count. It bypasses the field checks and the blank
' separator line, so such a line's log entry is followed directly by the next line's entry.
Proximo:
10875:      Loop
10880:      CR77Lib.oProgresso.CR_Termina()
10885:  Else
10890:      oResumo.CR_GravaTexto("Nenhum registro no arquivo")
10895:      Flag_Erro = True
10900:  End If

10905:  If Flag_Erro = True Then
            'Avisa que naõ passou na validação e gerou o log de erros
10910:      VBLibrary.VB6Methods.MsgBox6("Ocorreram erros na validação do arquivo AVLDSP_IMPNOTATECNICA.TXT." & vbNewLine & _
                   "Foi criado o arquivo AVLDSP_IMPNOTATECNICA_LOG" & Strings.Right(VBLibrary.VB6Methods.String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT contendo log de erros da validação em:" & vbNewLine & _
                   UCase(Me.txtCaminho.Text) & " ", MsgBoxStyle.Critical, "Crítica")
10915:      cmdComando(1).Enabled = False
10920:      oResumo.CR_ExibeResumo(True)
10925:  Else
10930:      cmdComando(1).Enabled = True
            'apaga o arquivo de log de erros caso existe e a validação foi 100%
10935:      If VBLibrary.VB6Methods.Dir6(txtCaminho.Text & "AVLDSP_IMPNOTATECNICA_LOG" & Strings.Right(VBLibrary.VB6Methods.String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT") <> "" Then
10940:          Kill(txtCaminho.Text & "AVLDSP_IMPNOTATECNICA_LOG" & Strings.Right(VBLibrary.VB6Methods.String6(4, "0") & CR77LibLogin.HSIS.NroEstacao, 4) & ".TXT")
10945:      End If
10950:  End If
10955:
' Reached after the enable or disable decision on a normal run. An error that is not resumed jumps
' here directly and leaves cmdComando(1) in whatever state it had before.
Finaliza:
10960:  If Not rs Is Nothing Then rs.Close()
10965:  rs = Nothing
10970:  CR77Lib.oProgresso.CR_Termina()
10975:
10980:  If Not UFArquivo = Nothing Then VBLibrary.VB6FileMethods.FileClose6(UFArquivo)
10985:  Exit Sub
10990:
' Same handling as sImporta: result 5 from CR_TrataErros resumes at the next statement, and any
' other result exits through Finaliza.
ErrHandler:
10995:  Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sValida - Linha: " & Erl())
            ' Resume Next continues with the statement after the one that failed.
            Case 5
11000:          Resume Next
        End Select
11005:  Resume Finaliza

    End Sub
#End Region

#Region "Rotinas do Form"
    ''' <summary>
    ''' Opens frmSelDir without blocking (style 0), starting at the login's temporary directory and
    ''' passing this form as its owner. Form_QueryUnload keeps this form open while that window
    ''' exists.
    ''' </summary>
    Private Sub cmdBusca_Click() Handles cmdBusca.Click

        'Verifica o diretório de origem
10000:  On Error GoTo ErrHandler
10005:  'Seleciona o Diretório de Origem
10010:  frmSelDir.Diretorio = CR77LibLogin.HSIS.DiretorioTemp
10015:  frmSelDir.Form = Me
10020:  frmSelDir.Show(0, Nothing)
10025:
' Single exit point, also used by the handler when the directory choice is cancelled.
Terminate:
10030:  Exit Sub
10035:
' Error 32755, marked as cancel, leaves quietly; every other error goes to CR_TrataErros with the
' Erl label.
ErrHandler:
10040:  If Err.Number = 32755 Then Resume Terminate 'Cancela
10045:  Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "cmdBusca_Click - Linha: " & Erl())
            ' Resume Next continues with the statement after the one that failed; any other result
            ' exits through Terminate.
            Case 5
10050:          Resume Next
        End Select
10055:  Resume Terminate

    End Sub
    ''' <summary>
    ''' Dispatches the two command buttons with the hourglass cursor shown. It requires a non-blank
    ''' path and an existing AVLDSP_IMPNOTATECNICA.TXT. The file name is appended directly to
    ''' txtCaminho, so the path must already end with a directory separator; "C:\TEMP" would be
    ''' checked as "C:\TEMPAVLDSP_IMPNOTATECNICA.TXT".
    ''' </summary>
    Private Sub cmdComando_Click(ByRef Index As Short)

10000:  On Error GoTo ErrHandler
10005:  '**************************************************************************************************************
10010:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        '**************************************************************************************************************
        'Verifica se o diretório de origem foi Selecionado
10015:  If Trim(Me.txtCaminho.Text) = "" Then
10020:      VBLibrary.VB6Methods.MsgBox6("Selecione Diretório Origem !", MsgBoxStyle.Critical, "Crítica")
10025:      GoTo Terminate
10030:  End If

10035:  If VBLibrary.VB6Methods.Dir6(txtCaminho.Text & "AVLDSP_IMPNOTATECNICA.TXT") <> "" Then
10040:      Select Case Index
                ' Validation, which also sets whether the import button is enabled.
                Case 0
10045:              sValida()
                ' Import. The button is enabled by sValida after a run with no errors, and it is
                ' disabled again by a failed validation or any change to the path.
                Case 1
10050:              sImporta()
10055:      End Select
10060:  Else
10065:      VBLibrary.VB6Methods.MsgBox6("Arquivo não encontrado " & vbLf & vbLf & UCase(Me.txtCaminho.Text) & "AVLDSP_IMPNOTATECNICA.TXT", MsgBoxStyle.Critical, "Importação")
10070:  End If
10075:  '**************************************************************************************************************
' Restores the default cursor on every path that reaches here, including the early exit for a
' blank path.
Terminate:
10080:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10085:  Exit Sub
10090:  '**************************************************************************************************************
' Errors 3704 and 32755 restore the cursor and return at once without going to the central error
' handler.
ErrHandler:
10095:  If Err.Number = 3704 Then 'Operation is not allowed when the object is closed.
            ' Exit Sub here skips Terminate, so the cursor is reset on this line.
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault : Exit Sub
        ElseIf Err.Number = 32755 Then 'Cancela
10100:      Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault : Exit Sub
        End If
10105:  Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "cmdImporta_Click - Linha: " & Erl())
            ' A result of 5 resumes at the next statement; any other result ends at Terminate so
            ' the cursor is restored.
            Case 5
10110:          Resume Next
        End Select
10115:  Resume Terminate
        '**************************************************************************************************************

    End Sub
    ''' <summary>
    ''' Toolbar handler. Only the "SAI" key has an action, which unloads the form; the other listed
    ''' keys are matched and do nothing. Errors are shown through CR_ExibeErros, and a reply of 5
    ''' resumes at the next statement; otherwise the method returns.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Reply from CR_ExibeErros; only the value 5 is acted on.
        Dim iResposta As Short

10000:  On Error GoTo ErrHandler
10005:  '*******************************************************************************
10010:  Select Case button.Key
            Case "SAI"
10015:          VBLibrary.VB6Methods.Unload6(Me)
            ' These keys are matched so they do not fall through, but no action is attached to
            ' them.
            Case "INCLUI"
            Case "EXCLUI"
            Case "EDITA"
            Case "SALVA"
            Case "CANCELA"
            Case "IMPRIME"
10020:  End Select
10025:  '*******************************************************************************
' Normal exit; the handler below does not jump back here.
Terminate:
10030:  Exit Sub
10035:  '*******************************************************************************
' Resets the cursor after showing the error, because the handler may be reached while an hourglass
' is active.
ErrHandler:
10040:  iResposta = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "CRTBAR1_Clicado - Botão: " & button.Key & " - Linha: " & Erl(), 0)
10045:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10050:  If iResposta = 5 Then Resume Next
        '*******************************************************************************

    End Sub
    ''' <summary>
    ''' Positions the form, sets its icon and toolbar, and defaults the path to the upper-cased
    ''' temporary directory. It then fills msfLayout with a header row and one row per file field,
    ''' and sets iQtdCol from the last row index. Each column is sized to its widest cell, measured
    ''' through lblTexto plus 300. The last column takes the remaining width: with a 10000-wide grid
    ''' and 6000 used by the first five columns it gets 10000 - 6000 - 350 = 3650. Observation rows
    ''' then get k = Round(textWidth / colWidth) + 1 lines; a text 4000 wide in a 2500 column gives
    ''' 1.6, rounded to 2, so k = 3 and the row height is 765.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        ' Runs before On Error is set, so a failure here is not routed to this method's handler.
        Call CR77Lib.setaHelpContextID(Me)
10000:  On Error GoTo ErrHandler
10005:  '*******************************************************************************
10010:
10015:  '*****************************************************************************
10020:
10025:
10030:
10035:
10040:
10045:  Me.Top = 100
10050:  Me.Left = 100

10055:  Me.Icon = MDIAvalDesemp.Icon

        '****************************************************************************************************
        'Seta os Botões Configurados
        '****************************************************************************************************
10060:  CRTBAR1.CR_SetBarra("000000000")

        '*******************************************************************************
        'Carrega o diretório Temporário
        '*******************************************************************************
10065:  txtCaminho.Text = UCase(CR77LibLogin.HSIS.DiretorioTemp)

        '***************************************************************************************
        Dim iTamLayout As Integer
        ' Also reused as the fixed index 5 of the observation column when row heights are
        ' computed.
        Dim j As Integer      'Variável genérica para numeração de registros e Coluna do Layout
        ' Estimated number of text lines for a cell; only values above 1 change the row height, at
        ' 255 per line.
        Dim k As Integer
        Dim lWidth As Integer 'Variável que acumula o maior valor de width para cada coluna
        ' Row cursor while filling the grid; its value after the last field row becomes both
        ' iQtdCol and the row count minus one.
        Dim iLinha As Integer
        ' Holds the sum of all column widths, then the last column's width is subtracted, so it
        ' ends as the width of every column except the last.
        Dim lazy As Integer   'Acumula a largura de todos os grids-1
        ' Column index for the width sum; it runs from 0 to Cols - 1.
        Dim iwidth As Short   'Controlador da renderomização das colunas
        ' Reply from CR_ExibeErros in the handler; 5 resumes at the next statement.
        Dim iResposta As Short

        '*******************************************************************************
        'Montando o Layout
        '*******************************************************************************
10070:  With msfLayout
            'Configurando tamano e quantidade de colunas
            '***************************************************************************************
10075:      .Rows = 20
10080:      .Cols = 6

            'Armazena o tamanho total do flexgrid
            '***************************************************************************************
10085:      iTamLayout = CInt(.Width)

            'Configurando alinhamento de cada coluna
            '***************************************************************************************
10090:      .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
10095:      .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
10100:      .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
10105:      .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
10110:      .ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
10115:      .ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter

            '********************************************************************************************************************
            'Primeira linha do Grid
            '********************************************************************************************************************
10120:      iLinha = 0
10125:      .TextMatrix(iLinha, 0) = "Nro"
10130:      .TextMatrix(iLinha, 1) = "Obr"
10135:      .TextMatrix(iLinha, 2) = "Campo"
10140:      .TextMatrix(iLinha, 3) = "Tipo"
10145:      .TextMatrix(iLinha, 4) = "Tamanho"
10150:      .TextMatrix(iLinha, 5) = "Observação"

10155:      iLinha = iLinha + 1
10160:      .TextMatrix(iLinha, 0) = CStr(iLinha)
10165:      .TextMatrix(iLinha, 1) = "X"
10170:      .TextMatrix(iLinha, 2) = "Código da Empresa"
10175:      .TextMatrix(iLinha, 3) = "Caracter"
10180:      .TextMatrix(iLinha, 4) = "3"
10185:      .TextMatrix(iLinha, 5) = ""

10190:      iLinha = iLinha + 1
10195:      .TextMatrix(iLinha, 0) = CStr(iLinha)
10200:      .TextMatrix(iLinha, 1) = "X"
10205:      .TextMatrix(iLinha, 2) = "Código da Filial"
10210:      .TextMatrix(iLinha, 3) = "Numérico"
10215:      .TextMatrix(iLinha, 4) = "4"
10220:      .TextMatrix(iLinha, 5) = ""

10225:      iLinha = iLinha + 1
10230:      .TextMatrix(iLinha, 0) = CStr(iLinha)
10235:      .TextMatrix(iLinha, 1) = "X"
10240:      .TextMatrix(iLinha, 2) = "Matricula do Funcionário"
10245:      .TextMatrix(iLinha, 3) = "Numérico"
10250:      .TextMatrix(iLinha, 4) = "10"
10255:      .TextMatrix(iLinha, 5) = ""

10260:      iLinha = iLinha + 1
10265:      .TextMatrix(iLinha, 0) = CStr(iLinha)
10270:      .TextMatrix(iLinha, 1) = "X"
10275:      .TextMatrix(iLinha, 2) = "Tipo de Pessoa"
10280:      .TextMatrix(iLinha, 3) = "Caracter"
10285:      .TextMatrix(iLinha, 4) = "2"
10290:      .TextMatrix(iLinha, 5) = ""

10295:      iLinha = iLinha + 1
10300:      .TextMatrix(iLinha, 0) = CStr(iLinha)
10305:      .TextMatrix(iLinha, 1) = "X"
10310:      .TextMatrix(iLinha, 2) = "Edição"
10315:      .TextMatrix(iLinha, 3) = "Caracter"
10320:      .TextMatrix(iLinha, 4) = "10"
10325:      .TextMatrix(iLinha, 5) = ""

10330:      iLinha = iLinha + 1
10335:      .TextMatrix(iLinha, 0) = CStr(iLinha)
10340:      .TextMatrix(iLinha, 1) = "X"
10345:      .TextMatrix(iLinha, 2) = "Código do Nível"
10350:      .TextMatrix(iLinha, 3) = "Numérico"
10355:      .TextMatrix(iLinha, 4) = "4"
10360:      .TextMatrix(iLinha, 5) = ""

10365:      iLinha = iLinha + 1
10370:      .TextMatrix(iLinha, 0) = CStr(iLinha)
10375:      .TextMatrix(iLinha, 1) = "X"
10380:      .TextMatrix(iLinha, 2) = "Período"
10385:      .TextMatrix(iLinha, 3) = "Numérico"
10390:      .TextMatrix(iLinha, 4) = "1"
10395:      .TextMatrix(iLinha, 5) = "0 - Experiência / 1 - Semestral / 2 - Anual"

10400:      iLinha = iLinha + 1
10405:      .TextMatrix(iLinha, 0) = CStr(iLinha)
10410:      .TextMatrix(iLinha, 1) = "X"
10415:      .TextMatrix(iLinha, 2) = "Nota"
10420:      .TextMatrix(iLinha, 3) = "Numérico"
10425:      .TextMatrix(iLinha, 4) = "10,2"
10430:      .TextMatrix(iLinha, 5) = "Obrigatório informar as casas decimais. Exemplo: 1,00 / 10001,01"

10435:      iQtdCol = iLinha

            'Adicionando Linhas
            '***************************************************************************************
10440:      .Rows = iLinha + 1

            'Percorre todas as colunas
            '***************************************************************************************
10445:      For j = 0 To .Cols - 1
                'zera o acumulador de largura
                '***************************************************************************************
10450:          lblTexto.Caption = ""
10455:          lWidth = 0

                'Percorre as linhas da coluna de (j)
                '***************************************************************************************
10460:          For iLinha = 0 To .Rows - 1
                    'Verifica a largura de cada linha da coluna atual
                    '***************************************************************************************
10465:              lblTexto.Caption = .TextMatrix(iLinha, j)

                    '***************************************************************************************
10470:              If lWidth < lblTexto.Width + 300 Then
10475:                  lWidth = CInt(lblTexto.Width + 300)
10480:              End If
10485:          Next

                'Defini nova largura para os registros
10490:          .ColWidth(j) = lWidth
10495:      Next

            '***************************************************************************************
10500:      For iwidth = 0 To .Cols - 1
10505:          lazy = lazy + .ColWidth(iwidth)
10510:      Next

10515:      lazy = lazy - .ColWidth(.Cols - 1)
            '***************************************************************************************
10520:      .ColWidth(.Cols - 1) = CInt(iTamLayout - lazy - 350)

            '*******************************************************************************
            'Calcula a quantidade de Colunas que são multilinhas
            '*******************************************************************************
10525:      j = 5
10530:      lWidth = .ColWidth(j)
10535:      For iLinha = 0 To .Rows - 1
                'Verifica a largura de cada linha da coluna atual
                '***************************************************************************************
10540:          lblTexto.Caption = .TextMatrix(iLinha, j)
10545:          k = CInt(VBLibrary.VB6Methods.Round6(lblTexto.Width / lWidth, 0) + 1)

                'Ajusta a altura de linha
                '***************************************************************************************
10550:          If k > 1 Then
10555:              .RowHeight(iLinha) = k * 255
10560:          End If
10565:      Next

10570:  End With
10575:  '*******************************************************************************
' Normal exit after the grid is built.
Terminate:
10580:  Exit Sub
10585:  '*******************************************************************************
' Shows the error with its Erl label and resets the cursor. A reply of 5 resumes at the next
' statement, so a failure in one grid step does not have to stop the rest of the layout.
ErrHandler:
        'Trata o erro
        '*******************************************************************************
10590:  iResposta = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Form_Load - Linha: " & Erl(), 0)
10595:  Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
10600:  If iResposta = 5 Then Resume Next
        '*******************************************************************************

    End Sub

    ''' <summary>
    ''' Cancels closing while any open form is named frmSelDir, so the directory picker opened by
    ''' cmdBusca_Click cannot outlive the form it was given as owner.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Index into the application's open-forms collection, from 0 to Count - 1.
        Dim i As Short

        'Não fecha enquanto a seleção de diretório estiver aberta
        '********************************************************************************
        For i = 0 To VisualBasic6_Support.Forms6.Count - 1
            ' Matching is by form Name, so any open form with that name blocks the close.
            If VisualBasic6_Support.Forms6.Item(i).Name = "frmSelDir" Then
                ' Setting Cancel stops the unload, and the loop ends at the first match.
                Cancel = True : Exit Sub
            End If
        Next i

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub
    ''' <summary>
    ''' Any change to the path, by typing or by the directory picker, invalidates the last
    ''' validation, so import stays disabled until sValida passes again for the new location.
    ''' </summary>
    Private Sub txtCaminho_Change() Handles txtCaminho.Change
        ' cmdComando(1) is the button that cmdComando_Click routes to sImporta.
        cmdComando(1).Enabled = False
    End Sub
#End Region

End Class
