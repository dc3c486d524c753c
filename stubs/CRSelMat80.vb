' Stand-in for CRSelMat80, the maker's person ("matrícula") selector, which can't be had here. The
' user types a registration number (or picks one from the list of the "..." button); the selector
' finds the person in MATRICULA_EXTERNA of the current company under the settings MATRIC gave
' CR_fStartMATRIC, shows the name and raises Resposta(True) with the person's data in CR_o*,
' Resposta(False) when none is found or the number is cleared, Erro when the query fails.

Namespace CRSelMat80

    ''' <summary>The register (TIPO_PESSOA.tppPesFisCadastro) the people are taken from: 0 any
    ''' (crAutonomo too: the company's employees and the self-employed), 1 the normal register, 2
    ''' the reduced one.</summary>
    Public Enum crEnumTipoCadastro
        crTipoCADNenhum = 0
        crCadaNenhum = 0
        datEnumNenhuma = 0
        CR_TodosOsTiposCadastros = 0
        crTabela = 0
        crAtivo = 1
        crEnumTpCadastroColaborador = 1
        crAutonomo = 0
    End Enum

    ''' <summary>The kind of person: 0 any, 1 natural persons. Every registration of
    ''' MATRICULA_EXTERNA is a natural person's, so neither leaves anyone out.</summary>
    Public Enum crEnumTipoPessoa
        crTipoPessoaNenhum = 0
        datEnumNenhuma = 0
        crEnumTpPessoaNaoDefinido = 0
        crTodos = 0
        crPesoTodas = 0
        CR_ColaboradoresSiseduc = 0
        crFisica = 1
    End Enum

    ''' <summary>The last situation (mteUltSituacao): 0 any, 1 active ones (1 and 2).</summary>
    Public Enum crEnumUltimaSituacao
        crNroNenhum = 0
        crTodos = 0
        crTodas = 0
        crSituTodas = 0
        crQualquer = 0
        CR_SituacaoQualquerUltimaSituacao = 0
        crEnumTodosAtivos = 1
        crec_datAtivos = 1
    End Enum

    ''' <summary>The settings CR_fStartMATRIC gives a selector; Candidato 0 leaves candidates out.</summary>
    Public Class CRConfigMatric
        Public Cadastro As crEnumTipoCadastro
        Public Pessoa As crEnumTipoPessoa
        Public Situacao As crEnumUltimaSituacao
        Public PermiteSelecao As Boolean = True
        Public Candidato As Short
    End Class

    Public Module CRLibMatric
        Public Const CR_TPCAD_TODOS As crEnumTipoCadastro = crEnumTipoCadastro.CR_TodosOsTiposCadastros
        Public Const CR_TPPESSOA_TODOS As crEnumTipoPessoa = crEnumTipoPessoa.crTodos
        Public Const CR_ULTSIT_TODAS As crEnumUltimaSituacao = crEnumUltimaSituacao.crTodas
        Public MATRIC As New CRConfigMatric

        ''' <summary>Gives the selector the settings in MATRIC; False when there is no selector.</summary>
        Public Function CR_fStartMATRIC(ByVal pSelecao As CRMATR) As Boolean
            If pSelecao Is Nothing Then Return False
            pSelecao.Configura(MATRIC)
            Return True
        End Function
    End Module

    Public Class CRMATR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Resposta(ByVal Status As Boolean)
        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)
        Public Event ValidaAntes(ByRef Cancela As Boolean)

        ' The person found.
        Public CR_oCodPessoa As Integer
        Public CR_oNomePessoa As String = ""
        Public CR_oMatricula As Integer
        Public CR_oNroFilial As Short
        Public CR_oCodLotacao As String = ""
        Public CR_oCodAgrupMatr As String = ""
        Public CR_oTpPessoaCodigo As String = ""
        Public CR_oTpPessoaCadastro As Short
        Public CR_oTpPessoaFisica As Short

        Public Property AutoRedraw As Boolean
        Public Property BackStyle As VBLibrary.VB6BackStyleConstants
        Public Property ScaleMode As VBLibrary.VBRUN.ScaleModeConstants

        Private ReadOnly mMatricula As New TextBox With {.Name = "txMatricula", .Left = 0, .Top = 2, .Width = 70}
        Private ReadOnly mLista As New Button With {.Text = "...", .Left = 72, .Top = 1, .Width = 24, .Height = 22}
        Private ReadOnly mNome As New Label With {.Left = 100, .Top = 5, .AutoSize = True}
        Private mConfig As New CRConfigMatric
        Private mBloqueado As Boolean
        ' The number whose person is shown, so that leaving the box unchanged looks nothing up.
        Private mBuscado As String = ""

        ' The person's columns and the joins they come from.
        Private Const SqlPessoa As String = "SELECT mteCodPessoa, mteNomeExtenso, mteNroMatrExterno, mteNroFilial, mteCodAgrupMatr, pfuCodLotacao, pesTipoPessoa, tppPesFisCadastro FROM MATRICULA_EXTERNA LEFT JOIN PESSOA_FUNC ON pfuCodPessoa = mteCodPessoa LEFT JOIN PESSOA_PESS ON pesCodPessoa = mteCodPessoa LEFT JOIN TIPO_PESSOA ON tppCodTipoPessoa = pesTipoPessoa WHERE "
        ' The settings' filters, the company first.
        Private Const SqlFiltros As String = "mteCodEmpresa = ? AND (? = 0 OR tppPesFisCadastro = ?) AND (? = 0 OR mteUltSituacao IN ('1', '01', '2', '02')) AND (? <> 0 OR mteCandidato = 0)"

        Public Sub New()
            Controls.AddRange({mMatricula, mLista, mNome})
            AddHandler mMatricula.Leave, Sub() Busca()
            AddHandler mMatricula.KeyDown, Sub(s As Object, e As KeyEventArgs) If e.KeyCode = Keys.Enter Then Busca()
            AddHandler mLista.Click, Sub() Escolhe()
        End Sub

        Friend Sub Configura(ByVal pConfig As CRConfigMatric)
            mConfig = New CRConfigMatric With {.Cadastro = pConfig.Cadastro, .Pessoa = pConfig.Pessoa, .Situacao = pConfig.Situacao, .PermiteSelecao = pConfig.PermiteSelecao, .Candidato = pConfig.Candidato}
            mLista.Visible = mConfig.PermiteSelecao
        End Sub

        ''' <summary>Locks the selector: the number can't be typed or picked.</summary>
        Public Property CR_iBloqueado As Boolean
            Get
                Return mBloqueado
            End Get
            Set(ByVal Value As Boolean)
                mBloqueado = Value
                mMatricula.ReadOnly = Value
                mLista.Enabled = Not Value
            End Set
        End Property

        ' Top in twips, as the program sets it.
        Public Shadows Property Top As Integer
            Get
                Return MyBase.Top * 15
            End Get
            Set(ByVal Value As Integer)
                MyBase.Top = Value \ 15
            End Set
        End Property

        ''' <summary>Clears the person and answers Resposta(False), as a cleared number does.</summary>
        Public Sub CR_Reset()
            mMatricula.Text = ""
            Mostra(Nothing)
            RaiseEvent Resposta(False)
        End Sub

        ''' <summary>Shows the person of that code and answers Resposta as a lookup does.</summary>
        Public Sub CR_SetPessoa(ByVal pCodPessoa As Integer)
            Responde(SqlPessoa & "mteCodPessoa = ?", pCodPessoa)
        End Sub

        Private Sub Busca()
            Dim sMatricula As String = Trim(mMatricula.Text)
            If mBloqueado Or sMatricula = mBuscado Then Return
            Dim bCancela As Boolean
            RaiseEvent ValidaAntes(bCancela)
            If bCancela Then Return
            If sMatricula = "" Then
                CR_Reset()
                Return
            End If
            Responde(SqlPessoa & "mteNroMatrExterno = ? AND " & SqlFiltros & " ORDER BY mteNroFilial", Val(sMatricula), CRSessao.CodEmpresa, CInt(mConfig.Cadastro), CInt(mConfig.Cadastro), CInt(mConfig.Situacao), CInt(mConfig.Candidato))
        End Sub

        ''' <summary>Lists the people the settings allow, for the user to pick one.</summary>
        Private Sub Escolhe()
            Dim oLista As New CRPLst80.CRLista("Colaboradores", "Matrícula", "Nome")
            Dim sSql As String = "SELECT mteNroMatrExterno, mteNomeExtenso FROM MATRICULA_EXTERNA LEFT JOIN PESSOA_PESS ON pesCodPessoa = mteCodPessoa LEFT JOIN TIPO_PESSOA ON tppCodTipoPessoa = pesTipoPessoa WHERE " & SqlFiltros & " ORDER BY "
            oLista.Recarrega = Function(pAlfa) CRLib80.CR77Lib.Consulta(sSql & If(pAlfa, "mteNomeExtenso", "mteNroMatrExterno"), CRSessao.CodEmpresa, CInt(mConfig.Cadastro), CInt(mConfig.Cadastro), CInt(mConfig.Situacao), CInt(mConfig.Candidato))
            Try
                oLista.Preenche(oLista.Recarrega(False))
            Catch ex As Exception
                RaiseEvent Erro(Err.Number, ex.Message, "CRMATR.Lista", 0)
                Return
            End Try
            Dim sMatricula As String = "", sNome As String = ""
            If Not oLista.Escolhe(sMatricula, sNome) Then Return
            mMatricula.Text = sMatricula
            Busca()
        End Sub

        ''' <summary>Runs the look-up, shows its person and raises Resposta (Erro when it fails).</summary>
        Private Sub Responde(ByVal pSql As String, ByVal ParamArray pValores() As Object)
            Dim oRs As ADODB.Recordset
            Try
                oRs = CRLib80.CR77Lib.Consulta(pSql, pValores)
            Catch ex As Exception
                RaiseEvent Erro(Err.Number, ex.Message, "CRMATR", 0)
                Return
            End Try
            Mostra(If(oRs.EOF, Nothing, oRs))
            mMatricula.Text = If(oRs.EOF, mMatricula.Text, CStr(CR_oMatricula))
            mBuscado = Trim(mMatricula.Text)
            RaiseEvent Resposta(Not oRs.EOF)
        End Sub

        Private Sub Mostra(ByVal pRs As ADODB.Recordset)
            Dim bTem As Boolean = pRs IsNot Nothing
            CR_oCodPessoa = If(bTem, CInt(pRs.Fields("mteCodPessoa").Value), 0)
            CR_oNomePessoa = If(bTem, "" & pRs.Fields("mteNomeExtenso").Value, "")
            CR_oMatricula = If(bTem, CInt(Val("" & pRs.Fields("mteNroMatrExterno").Value)), 0)
            CR_oNroFilial = If(bTem, CShort(Val("" & pRs.Fields("mteNroFilial").Value)), 0S)
            CR_oCodLotacao = If(bTem, "" & pRs.Fields("pfuCodLotacao").Value, "")
            CR_oCodAgrupMatr = If(bTem, "" & pRs.Fields("mteCodAgrupMatr").Value, "")
            CR_oTpPessoaCodigo = If(bTem, "" & pRs.Fields("pesTipoPessoa").Value, "")
            CR_oTpPessoaCadastro = If(bTem, CShort(Val("" & pRs.Fields("tppPesFisCadastro").Value)), 0S)
            CR_oTpPessoaFisica = If(bTem, 1S, 0S)
            mNome.Text = CR_oNomePessoa
            mBuscado = ""
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
