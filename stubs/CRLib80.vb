' Stand-in for CRLib80, the maker's shared library, which can't be had here. Module CR77Lib holds
' the session's service objects: the SQL translator (oSQL), messages and errors (oErr), company
' and person look-ups on the database (oModObj), text and value formatting (oLib) and progress.
Imports System.Globalization
Imports System.Text
Imports CRLgnMgr80

Namespace CRLib80

    Public Enum crEnumTipoErro
        Erro = 0
        MensagemInterna = 1
    End Enum

    Public Module CR77Lib
        Public oSQL As New CRSql80.CRSql
        Public oErr As New CRErros
        Public oModObj As New CRModObj
        Public oLib As New CRLib
        Public oProgresso As New CRProg80.CRProgresso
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

        ''' <summary>Shows a run-time error and lets the user abort, retry or ignore it; returns
        ''' the button chosen (vbAbort, vbRetry, vbIgnore).</summary>
        Public Function CR_TrataErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 0, Optional ByVal pOnde As String = "") As Integer
            Return MsgBox("Erro " & pCodErro & ": " & pDescricao & vbNewLine & pOnde, CType(pEstilo, MsgBoxStyle) Or MsgBoxStyle.AbortRetryIgnore, "Erro")
        End Function
    End Class

    ''' <summary>Look-ups of the company, its people and the database's catalogue.</summary>
    Public Class CRModObj
        Public CR_NroWSAtual As Short
        Public CR_CodEmpresa As String = ""
        Public CR_TipoRestricao As Integer

        ''' <summary>True when the table exists ("*") or has the column, in any case.</summary>
        Public Function CR_f77ExisteColunaTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
            If pColuna = "*" Then
                Return Valor("SELECT COUNT(*) FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND UPPER(TABLE_NAME) = UPPER(?)", pTabela) <> "0"
            End If
            Return Valor("SELECT COUNT(*) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND UPPER(TABLE_NAME) = UPPER(?) AND UPPER(COLUMN_NAME) = UPPER(?)", pTabela, pColuna) <> "0"
        End Function

        ''' <summary>Runs the program's check query; when it finds rows, tells the user that the
        ''' record is used by pDescricao and returns True, so the delete stops.</summary>
        Public Function CR_fNaoPodeExcluir(ByVal pSql As String, ByVal pDescricao As String) As Boolean
            If CRSessao.BDConexao.Execute(pSql).EOF Then Return False
            MsgBox("O registro não pode ser excluído: está sendo utilizado em " & pDescricao & ".", MsgBoxStyle.Critical, "Exclusão")
            Return True
        End Function

        ''' <summary>The person's last situation code ("01" and "02" are active).</summary>
        Public Function CR_fGetUltSitPessoa(ByVal pCodPessoa As Integer) As String
            Return Valor("SELECT mteUltSituacao FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", pCodPessoa)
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
