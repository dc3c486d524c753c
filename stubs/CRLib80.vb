' Stand-in for CRLib80, the maker's shared library, which can't be had here. Module CR77Lib holds
' the session's service objects: the SQL translator (oSQL), messages and errors (oErr), company
' and person look-ups on the database (oModObj), text and value formatting (oLib) and progress.

Namespace CRLib80

    Public Enum crEnumTipoErro
        Erro = 0
        MensagemInterna = 1
    End Enum

    Partial Public Module CR77Lib
        Public oSQL As New CRSql80.CRSql
        Public oErr As New CRErros
        Public oModObj As New CRModObj
        Public oLib As New CRLib
        Public oProgresso As New CRProg80.CRProgresso
        Public oAudit As New CRAuditoria
        Public oFAD As New CRFAD
        Public CR_oRegConexao As New CRCfgMgr80.CRRegConfig

        ' Company parameters, set when a company starts: the companies that hold its LOTACAO and
        ' CES_* tables, and whether employee numbers are typed in.
        Public P_EmpLotac As String = ""
        Public P_EmpCargo As String = ""
        Public P_InsNumMatr As Integer
        ' Long processes running now; the inactivity lock waits for them.
        Public I_ProcGeracaoAtivo As Integer

        ''' <summary>A value read from the database as a number: NULL and empty text are 0.</summary>
        Public Function IsDBNullToDouble(ByVal pValor As Object) As Double
            If pValor Is Nothing OrElse IsDBNull(pValor) OrElse Trim(CStr(pValor)) = "" Then Return 0
            Return Val(Replace(CStr(pValor), ",", "."))
        End Function

        ''' <summary>True when the privilege string grants the right (every right for crPrivAcessoTotal),
        ''' or the user's level is 0 (no restriction). When it does not and pSilencio is 0, says so.</summary>
        Public Function CR_f76ChecaUsrPriv(ByVal pPrivilegio As String, ByVal pDireito As CRSegMgr80.crEnumPrivilegios, ByVal pSilencio As Short) As Boolean
            Dim sPriv As String = "" & pPrivilegio
            Dim bPode As Boolean = CRSessao.UsrNivel = 0
            If Not bPode And pDireito = CRSegMgr80.crEnumPrivilegios.crPrivAcessoTotal Then bPode = sPriv.StartsWith("1111")
            If Not bPode And pDireito > 0 Then bPode = Mid(sPriv, pDireito, 1) = "1"
            If Not bPode And pSilencio = 0 Then MsgBox("Usuário sem privilégio para esta operação.", MsgBoxStyle.Exclamation, "Privilégio")
            Return bPode
        End Function

        ''' <summary>The full path of an outside file of the module: reports (pRelatorio True) sit in
        ''' the folder Relatorios beside the program.</summary>
        Public Function CR_f76MontaNomeExterno(ByVal pNome As String, ByVal pRelatorio As Boolean, ByVal pTipo As Integer) As String
            Dim sPasta As String = AppDomain.CurrentDomain.BaseDirectory
            Return IO.Path.Combine(If(pRelatorio, IO.Path.Combine(sPasta, "Relatorios"), sPasta), pNome)
        End Function

        ' Where each child form was when it last closed, by form name.
        Private ReadOnly mPosicoes As New Dictionary(Of String, Point)

        ''' <summary>Puts a child form where it was when it last closed (pModo 0, on Load);
        ''' pModo 1 (on Unload) keeps its place.</summary>
        Public Sub CR_s77SetLeftPos(ByVal pForm As VBLibrary.VB6Form, ByVal pModo As Short)
            If pModo = 1 Then
                mPosicoes(pForm.Name) = New Point(CInt(pForm.Left), pForm.Top)
            ElseIf mPosicoes.ContainsKey(pForm.Name) Then
                pForm.Left = mPosicoes(pForm.Name).X
                pForm.Top = mPosicoes(pForm.Name).Y
            End If
        End Sub

        ''' <summary>The help viewer is not rebuilt: forms get no help context.</summary>
        Public Sub setaHelpContextID(ByVal pForm As Object)
        End Sub

        ''' <summary>Closes the progress window of the session.</summary>
        Public Sub CR_sResetProgresso()
            oProgresso.CR_Termina()
        End Sub

        Public Function f77ExisteColunaTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
            Return oModObj.CR_f77ExisteColunaTabela(pTabela, pColuna)
        End Function

        ''' <summary>Runs a query with ? parameters on the session's connection.</summary>
        Friend Function Consulta(ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
            Dim oCmd As New ADODB.Command With {.ActiveConnection = CRSessao.BDConexao, .CommandText = pSql}
            For Each vValor As Object In pValores
                oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 0, vValor))
            Next
            Return oCmd.Execute()
        End Function

        ''' <summary>The first column of the first row of a query, or "" when it finds none.</summary>
        Friend Function Valor(ByVal pSql As String, ByVal ParamArray pValores() As Object) As String
            Dim oRs As ADODB.Recordset = Consulta(pSql, pValores)
            If oRs.EOF Then Return ""
            Return "" & oRs.Fields(0).Value
        End Function
    End Module

    ''' <summary>Messages of the maker's catalogue and the program's errors, shown to the user.</summary>
    Public Class CRErros
        Private Shared ReadOnly mCatalogo As New Dictionary(Of Integer, String) From {
            {12, "Confirma a exclusão do registro?"},
            {15, "Registro já existe."},
            {21, "Mês inválido."},
            {22, "Data inválida."},
            {45, "Registro não encontrado."},
            {24, "Campo de preenchimento obrigatório."},
            {130, "Ano inválido."},
            {134, "Informe a filial."},
            {168, "Valor numérico inválido."},
            {190, "Colaborador não informado."},
            {238, "A data inicial não pode ser maior que a data final."},
            {264, "Selecione ao menos um tipo de pessoa."},
            {289, "Nenhum registro encontrado."},
            {493, "Nenhuma ficha encontrada para tabular."},
            {553, "Confirma a operação?"},
            {577, "Informe a filial."},
            {698, "Informe a lotação."},
            {725, "Feche as janelas abertas antes de trocar de empresa."},
            {1002, "Conexão com o banco de dados não informada."},
            {1019, "Erro na tradução do comando SQL."},
            {1020, "Classe do banco de dados não informada."},
            {1021, "Método BuscaChave não executado."}}

        ''' <summary>Shows an error (pTipo 0: the text given; 5: a database error the user may retry)
        ''' or a catalogue message (pTipo 1) in a message box of the given style and returns the
        ''' button chosen.</summary>
        Public Function CR_ExibeErros(ByVal pCodErro As Integer, ByVal pDescricao As String, ByVal pEstilo As Integer, ByVal pTitulo As String, ByVal pTipo As Integer) As MsgBoxResult
            Dim sTexto As String = pDescricao
            If sTexto = "" AndAlso mCatalogo.ContainsKey(pCodErro) Then sTexto = mCatalogo(pCodErro)
            If pTipo <> 1 OrElse Not mCatalogo.ContainsKey(pCodErro) Then sTexto = "Erro " & pCodErro & ": " & sTexto
            If pTipo = 5 Then pEstilo = pEstilo Or MsgBoxStyle.RetryCancel
            Return MsgBox(sTexto, CType(pEstilo, MsgBoxStyle), pTitulo)
        End Function

        Public Function CR_Msg(ByVal pCodMsg As Integer, ByVal pEstilo As Integer, ByVal pTitulo As String) As MsgBoxResult
            Return CR_ExibeErros(pCodMsg, "", pEstilo, pTitulo, 1)
        End Function

        ''' <summary>Hides the static "please wait" message; the program shows none, so there is
        ''' none to hide.</summary>
        Public Sub CR_HideStaticMsg(ByVal pTexto As String)
        End Sub

        ''' <summary>Shows a run-time error and lets the user abort, retry or ignore it; returns
        ''' the button chosen (vbAbort, vbRetry, vbIgnore).</summary>
        Public Function CR_TrataErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 0, Optional ByVal pOnde As String = "") As Integer
            Return MsgBox("Erro " & pCodErro & ": " & pDescricao & vbNewLine & pOnde, CType(pEstilo, MsgBoxStyle) Or MsgBoxStyle.AbortRetryIgnore, "Erro")
        End Function
    End Class

    ''' <summary>Look-ups of the company, its people and the database's catalogue.</summary>
    Partial Public Class CRModObj
        Public CR_NroWSAtual As Short
        Public CR_CodEmpresa As String = ""
        Public CR_TipoRestricao As Integer

        Public Function GetTextBoxValue(ByVal pCaixa As Object) As String
            Return CRBiblioteca.GetTextBoxValue(pCaixa)
        End Function

        ''' <summary>True when the table exists ("*") or has the column, in any case.</summary>
        Public Function CR_f77ExisteColunaTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
            If pColuna = "*" Then
                Return Valor("SELECT COUNT(*) FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND UPPER(TABLE_NAME) = UPPER(?)", pTabela) <> "0"
            End If
            Return Valor("SELECT COUNT(*) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND UPPER(TABLE_NAME) = UPPER(?) AND UPPER(COLUMN_NAME) = UPPER(?)", pTabela, pColuna) <> "0"
        End Function

        ''' <summary>Runs the program's check query (with its ? values); when it finds rows, tells the user that the
        ''' record is used by pDescricao and returns True, so the delete stops.</summary>
        Public Function CR_fNaoPodeExcluir(ByVal pSql As String, ByVal pDescricao As String, ByVal ParamArray pValores() As Object) As Boolean
            If Consulta(pSql, pValores).EOF Then Return False
            MsgBox("O registro não pode ser excluído: está sendo utilizado em " & pDescricao & ".", MsgBoxStyle.Critical, "Exclusão")
            Return True
        End Function

        ''' <summary>The person's last situation code in two digits ("01" and "02" are active; the
        ''' column holds the plain code), "" when there is none.</summary>
        Public Function CR_fGetUltSitPessoa(ByVal pCodPessoa As Integer) As String
            Dim sSituacao As String = Trim(Valor("SELECT mteUltSituacao FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa))
            Return If(sSituacao = "", "", sSituacao.PadLeft(2, "0"c))
        End Function

        Public Function CR_fGetNomePessoa(ByVal pCodPessoa As Integer) As String
            Return Valor("SELECT mteNomeExtenso FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
        End Function

        Public Function CR_fGetMatrExterna(ByVal pCodPessoa As Integer) As String
            Return Valor("SELECT mteNroMatrExterno FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
        End Function

        Public Function CR_fGetFilialPessoa(ByVal pCodPessoa As Integer) As Short
            Return CShort(Val(Valor("SELECT mteNroFilial FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)))
        End Function

        Public Function CR_fGetCodLotPessoa(ByVal pCodPessoa As Integer) As String
            Return Valor("SELECT pfuCodLotacao FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", pCodPessoa)
        End Function

        Public Function CR_f76GetCodCargo(ByVal pCodPessoa As Integer) As String
            Return Valor("SELECT pffCodCargo FROM PESSOA_FIS_FUNC WHERE pffCodPessoa = ?", pCodPessoa)
        End Function

        ''' <summary>The admission date as dd/mm/yyyy, "" when unknown.</summary>
        Public Function CR_fGetDtAdm(ByVal pCodPessoa As Integer) As String
            Return Valor("SELECT DATE_FORMAT(pfuDtInicioContrato, '%d/%m/%Y') FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", pCodPessoa)
        End Function

        Public Sub CR_fGetDadosPessoa(ByVal pCodPessoa As Integer, ByRef pCodEmpresa As Object, ByRef pNome As String)
            Dim oRs As ADODB.Recordset = Consulta("SELECT mteCodEmpresa, mteNomeExtenso FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
            If oRs.EOF Then Return
            pCodEmpresa = "" & oRs.Fields("mteCodEmpresa").Value
            pNome = "" & oRs.Fields("mteNomeExtenso").Value
        End Sub

        ''' <summary>The person's lotação (code and name) in the LOTACAO of the company that holds the
        ''' lotações of pCodEmpresa ("000": the current company).</summary>
        Public Sub CR_fGetLotacaoPessoa(ByVal pCodPessoa As Integer, ByVal pCodEmpresa As String, ByRef pCodLotacao As String, ByRef pNomeLotacao As String)
            If pCodEmpresa = "000" Then pCodEmpresa = CRSessao.CodEmpresa
            Dim oRs As ADODB.Recordset = Consulta("SELECT pfuCodLotacao, lotDenominacao FROM PESSOA_FUNC LEFT JOIN EMPRESA_DESCRITOR ON dcrCodEmpresa = ? LEFT JOIN LOTACAO ON lotCodEmpresa = dcrCodEmpLotac AND lotCodLotacao = pfuCodLotacao WHERE pfuCodPessoa = ?", pCodEmpresa, pCodPessoa)
            pCodLotacao = If(oRs.EOF, "", "" & oRs.Fields("pfuCodLotacao").Value)
            pNomeLotacao = If(oRs.EOF, "", "" & oRs.Fields("lotDenominacao").Value)
        End Sub

        Public Function CR_fGetNomeFilial(ByVal pCodPessoa As Integer) As String
            Return Valor("SELECT filNomeFilial FROM MATRICULA_EXTERNA JOIN FILIAL ON filCodEmpresa = mteCodEmpresa AND filNroFilial = mteNroFilial WHERE mteCodPessoa = ?", pCodPessoa)
        End Function

        Public Function CR_fBuscaEmpNome(ByVal pCodEmpresa As String) As String
            Return Valor("SELECT empRazaoSocial FROM EMPRESA WHERE empCodEmpresa = ?", pCodEmpresa)
        End Function

        Public Function CR_fGetNomeGrupoAtividade(ByVal pCodGrupo As String) As String
            Return Valor("SELECT Denominacao FROM CES_GRUPO_ATIVIDADE WHERE CodEmpresa = ? AND CodGrupo = ?", P_EmpCargo, pCodGrupo)
        End Function

        Public Function CR_f76GetNomeCargo(ByVal pEmpCargo As String, ByVal pCodCargo As String) As String
            Return Valor("SELECT Denominacao FROM CES_CARGO WHERE CodEmpresa = ? AND CodCargo = ?", pEmpCargo, pCodCargo)
        End Function

        Public Function CR_f77BuscaEmail(ByVal pCodPessoa As Integer) As String
            Return Valor("SELECT pesEmail FROM PESSOA_PESS WHERE pesCodPessoa = ?", pCodPessoa)
        End Function

        ''' <summary>The register a person type is kept in (TIPO_PESSOA.tppPesFisCadastro).</summary>
        Public Function CR_fGetCadNorRed(ByVal pTipoPessoa As String) As Short
            Return CShort(Val(Valor("SELECT tppPesFisCadastro FROM TIPO_PESSOA WHERE tppCodTipoPessoa = ?", pTipoPessoa)))
        End Function

        ''' <summary>The registration grouping of a person type.</summary>
        Public Function CR_f77GetAgrupMatr(ByVal pTipoPessoa As String) As String
            Return Valor("SELECT tppCodAgrupMatr FROM TIPO_PESSOA WHERE tppCodTipoPessoa = ?", pTipoPessoa)
        End Function

        ''' <summary>The person with this registration number in the company's grouping (any branch
        ''' when pNroFilial is 0); 0 when there is none.</summary>
        Public Function CR_fGetMatrOuPessoa(ByVal pCodEmpresa As String, ByVal pNroFilial As Integer, ByVal pCodAgrupMatr As String, ByVal pCodPessoa As Integer, ByVal pMatricula As Integer, ByVal pTipo1 As Integer, ByVal pTipo2 As Integer) As Integer
            Return CInt(Val(Valor("SELECT mteCodPessoa FROM MATRICULA_EXTERNA WHERE mteCodEmpresa = ? AND (? = 0 OR mteNroFilial = ?) AND mteCodAgrupMatr = ? AND mteNroMatrExterno = ?", pCodEmpresa, pNroFilial, pNroFilial, pCodAgrupMatr, pMatricula)))
        End Function

        ''' <summary>The place of a legal transfer movement. This system keeps no movement register, so
        ''' none is found and the place stays empty.</summary>
        Public Function CR_fGetCodLegalTransf(ByVal pCodMov As String, ByRef pLocal As String, ByRef pEndereco As String, ByRef pBairro As String, ByRef pCidade As String) As Boolean
            pLocal = "" : pEndereco = "" : pBairro = "" : pCidade = ""
            Return False
        End Function

        ''' <summary>Fills a combo with the current company's branches: mode 0 their numbers, mode 1
        ''' "Todas" then their numbers, mode 2 "number - name" with the number as ItemData; in modes 1
        ''' and 2 the first entry is chosen.</summary>
        Public Sub CR_sCarregaFiliais(ByVal pCombo As Object, ByVal pModo As Short)
            Dim oRs As ADODB.Recordset = Consulta("SELECT filNroFilial, filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? ORDER BY filNroFilial", CRSessao.CodEmpresa)
            pCombo.Clear()
            If pModo = 1 Then pCombo.AddItem("Todas")
            Do Until oRs.EOF
                If pModo = 2 Then
                    pCombo.AddItem(oRs.Fields("filNroFilial").Value & " - " & oRs.Fields("filNomeFilial").Value)
                    pCombo.ItemData(pCombo.NewIndex) = CInt(oRs.Fields("filNroFilial").Value)
                Else
                    pCombo.AddItem(CStr(oRs.Fields("filNroFilial").Value))
                End If
                oRs.MoveNext()
            Loop
            If pModo > 0 And pCombo.ListCount > 0 Then pCombo.ListIndex = 0
        End Sub

        ''' <summary>Fills a combo with the person types as "code-name", the first one chosen.</summary>
        Public Sub CR_sCarregaTpPess(ByVal pCombo As Object, ByVal pModo As Short)
            Dim oRs As ADODB.Recordset = Consulta("SELECT tppCodTipoPessoa, tppDenominacao FROM TIPO_PESSOA ORDER BY tppCodTipoPessoa")
            pCombo.Clear()
            Do Until oRs.EOF
                pCombo.AddItem(oRs.Fields("tppCodTipoPessoa").Value & "-" & oRs.Fields("tppDenominacao").Value)
                oRs.MoveNext()
            Loop
            If pCombo.ListCount > 0 Then pCombo.ListIndex = 0
        End Sub
    End Class

    Public Module CRBiblioteca
        ''' <summary>The characters typed in a masked box, without its literals and blanks.</summary>
        Public Function GetTextBoxValue(ByVal pCaixa As Object) As String
            Dim oCaixa As MaskedTextBox = TryCast(pCaixa, MaskedTextBox)
            If oCaixa Is Nothing OrElse oCaixa.Mask = "" Then Return Trim("" & pCaixa.Text)
            Return Trim(oCaixa.MaskedTextProvider.ToString(False, False))
        End Function
    End Module

    Public Module CRObsoletas
        ''' <summary>Empties a grid's rows below its fixed ones, keeping their number.</summary>
        Public Sub CR_sLimpaGrid(ByVal pGrade As VBLibrary.VB6MSFlexGrid)
            Dim iLinhas As Integer = pGrade.Rows
            pGrade.Rows = pGrade.FixedRows
            pGrade.Rows = iLinhas
        End Sub

        Public Sub CR_sLimpaMaskEdit(ByVal pCaixa As MaskedTextBox)
            pCaixa.Text = ""
        End Sub
    End Module

    ''' <summary>The audit trail: one row in AUD_REGISTRO per action registered.</summary>
    Public Class CRAuditoria
        Public CR_iConexao As ADODB.Connection
        Public CR_iClasseBD As Short
        Public CR_aUserID As String = ""
        Public CR_aCodEmpresa As String = ""
        Public CR_aNroModulo As Short

        Public Sub CR_Registra(ByVal pTexto As String)
            Consulta("INSERT INTO AUD_REGISTRO (DataHora, CodUsuario, CodEmpresa, NroModulo, Texto) VALUES (NOW(), ?, ?, ?, ?)",
                     If(CR_aUserID = "", CRSessao.UsrNome, CR_aUserID), If(CR_aCodEmpresa = "", CRSessao.CodEmpresa, CR_aCodEmpresa),
                     If(CR_aNroModulo = 0, CRSessao.NroModulo, CR_aNroModulo), pTexto)
        End Sub
    End Class

    ''' <summary>Module options (SIS_OPCAO_MODULO) and registration groupings.</summary>
    Public Class CRFAD
        ''' <summary>Reads option pOpcao of module pModulo into pValor ("" when not set); returns 0
        ''' when the option is set, 1 when not.</summary>
        Public Function CR_fGetOpcaoModulo(ByVal pModulo As Short, ByVal pOpcao As Short, ByRef pValor As String) As Short
            Dim oRs As ADODB.Recordset = Consulta("SELECT Conteudo FROM SIS_OPCAO_MODULO WHERE NroModulo = ? AND NroOpcao = ?", pModulo, pOpcao)
            pValor = If(oRs.EOF, "", "" & oRs.Fields("Conteudo").Value)
            Return If(oRs.EOF, 1S, 0S)
        End Function

        ''' <summary>The registration grouping of a person type into pCodAgrupMatr; returns its length.</summary>
        Public Function CR_fGetAgrupMatricula(ByVal pTipoPessoa As String, ByRef pCodAgrupMatr As String) As Short
            pCodAgrupMatr = oModObj.CR_f77GetAgrupMatr(pTipoPessoa)
            Return CShort(Len(pCodAgrupMatr))
        End Function
    End Class

    ''' <summary>Text, value and date formatting.</summary>
    Public Class CRLib
        Private Shared ReadOnly mBR As New CultureInfo("pt-BR")

        ''' <summary>Text made safe inside a quoted SQL literal.</summary>
        Public Function CR_fCheckTexto(ByVal pTexto As String) As String
            Return Replace("" & pTexto, "'", "''")
        End Function

        ''' <summary>A date (or dd/mm/yyyy text) as a date literal of the database; NULL when empty.</summary>
        Public Function CR_fFormatData(ByVal pData As Object, ByVal pClasse As Short) As String
            Dim dData As Date
            If TypeOf pData Is Date Then
                dData = CDate(pData)
            ElseIf Not Date.TryParse("" & pData, mBR, DateTimeStyles.None, dData) Then
                Return "NULL"
            End If
            Return "'" & dData.ToString("yyyy-MM-dd") & "'"
        End Function

        ''' <summary>A value typed with a decimal comma, as SQL number text with a point.</summary>
        Public Function CR_DesformatVlr(ByVal pValor As Object) As String
            Dim sValor As String = Trim("" & pValor)
            If sValor = "" Then Return "0"
            Return Replace(Replace(sValor, ".", ""), ",", ".")
        End Function

        Public Function CR_fFormataValor(ByVal pValor As Object) As Double
            Dim dValor As Double
            Double.TryParse(Replace("" & pValor, ".", ","), NumberStyles.Any, mBR, dValor)
            Return dValor
        End Function

        Public Function CR_fIsDate(ByVal pTexto As String) As Boolean
            Dim dData As Date
            Return Date.TryParseExact(Trim("" & pTexto), {"d/M/yyyy", "dd/MM/yyyy"}, mBR, DateTimeStyles.None, dData)
        End Function

        Public Function CR_fAjustaDireita(ByVal pValor As Object, ByVal pTamanho As Integer, ByVal pPreenche As String) As String
            Dim sValor As String = "" & pValor
            If pPreenche = "" Then pPreenche = " "
            Return sValor.PadLeft(pTamanho, pPreenche(0))
        End Function

        Public Function CR_fEliminaAcentos(ByVal pTexto As String, ByVal pTodos As Boolean) As String
            Dim oSb As New StringBuilder
            For Each c As Char In ("" & pTexto).Normalize(NormalizationForm.FormD)
                If CharUnicodeInfo.GetUnicodeCategory(c) <> UnicodeCategory.NonSpacingMark Then oSb.Append(c)
            Next
            Return oSb.ToString()
        End Function

        Public Function CR_fUltimoDiaMes(ByVal pMes As Integer, ByVal pAno As Integer) As Integer
            Return Date.DaysInMonth(pAno, pMes)
        End Function
    End Class

End Namespace
