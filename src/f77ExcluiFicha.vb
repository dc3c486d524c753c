' Deletes a selected person's evaluation records for one chosen edition. Form_Load sets up the
' person-selection control and fills the edition combo. The control's Resposta event stores the
' chosen person's code in lCodPessoa, and cmdExcluir_Click reads that code together with the combo
' text. The delete goes ahead only if ADC_FICHA_TAB or ADC_PARAM_DET holds a row for that edition
' and person. It then removes the ADC_FICHA_TAB rows and, unless the only-evaluations checkbox is
' ticked, the ADC_PARAM_DET_TPAVAL rows keyed by the person's ChvIdentificacao and the
' ADC_PARAM_DET rows.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CRSelMat80
Imports VB = Microsoft.VisualBasic
Friend Class f77ExcluiFicha
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Person code from the selection control: 0 before any selection and -1 after a failed one, so
    ''' cmdExcluir_Click rejects every value &lt;= 0.
    ''' </summary>
    Dim lCodPessoa As Integer
    ''' <summary>
    ''' Privilege indicator, set in Form_Load and checked before any deletion.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    Private Sub cmdExcluir_Click() Handles cmdExcluir.Click
        On Error GoTo Erro_Cmd
        Dim RsExclui As ADODB.Recordset
        Dim rc As Short
        Dim commandLine As String = ""
        Dim sEdicao As String = ""

        ' Stops before any validation or database access when the privilege check fails.
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, 3, 0) Then Exit Sub

        If cbSelEdicao.ListCount = 0 Then
            VBLibrary.VB6Methods.MsgBox6("Nenhuma edição selecionada!", 16, "Aviso")
            Exit Sub
        End If

        If lCodPessoa <= 0 Then
            VBLibrary.VB6Methods.MsgBox6("Nenhum colaborador selecionado!", 16, "Aviso")
            Exit Sub
        End If

        sEdicao = cbSelEdicao.Text
        ' Strips the suffix that sCarregaCBEdicoes adds, so "ED1 (Finalizada)" becomes "ED1".
        If InStr(cbSelEdicao.Text, "(") > 0 Then sEdicao = Trim(Microsoft.VisualBasic.Left(cbSelEdicao.Text, InStr(cbSelEdicao.Text, "(") - 1))
        ' Doubles single quotes because the edition is concatenated into SQL string literals.
        sEdicao = Replace(sEdicao, "'", "''")

        commandLine = "SELECT * FROM "
        commandLine = commandLine & " ADC_FICHA_TAB"
        commandLine = commandLine & " WHERE "
        commandLine = commandLine & " Edicao = '" & sEdicao & "'"
        commandLine = commandLine & " AND "
        commandLine = commandLine & " CodAvaliado = " & lCodPessoa
        RsExclui = HSIS.BDConexao.Execute(commandLine, , 0)
        ' With no ficha rows it falls back to ADC_PARAM_DET. Only when both are empty does it warn
        ' and skip every delete by jumping to cleanup.
        If RsExclui.EOF Then
            commandLine = "SELECT ChvIdentificacao FROM "
            commandLine = commandLine & " ADC_PARAM_DET"
            commandLine = commandLine & " WHERE "
            commandLine = commandLine & " Edicao = '" & sEdicao & "'"
            commandLine = commandLine & " AND "
            commandLine = commandLine & " CodPessoaAvaliado = " & lCodPessoa
            ' Closes the first recordset before the variable is reused.
            If Not RsExclui Is Nothing Then RsExclui.Close()
            RsExclui = Nothing
            RsExclui = HSIS.BDConexao.Execute(commandLine, , 0)
            If RsExclui.EOF Then
                VBLibrary.VB6Methods.MsgBox6("Nenhuma ficha encontrada para este colaborador!", 16, "Aviso")
                GoTo Sai_Cmd
            End If
        End If

        'Remove os dados inseridos
        commandLine = "DELETE FROM "
        commandLine = commandLine & " ADC_FICHA_TAB"
        commandLine = commandLine & " WHERE "
        commandLine = commandLine & " Edicao = '" & sEdicao & "'"
        commandLine = commandLine & " AND "
        commandLine = commandLine & " CodAvaliado = " & lCodPessoa
        HSIS.BDConexao.Execute(commandLine)

        'Caso opção seja a exclusão completa (todas tabelas)
        If chkExcluiSomenteAvaliacoes.Value = 0 Then

            'Captura o CHVID
            commandLine = "SELECT ChvIdentificacao FROM "
            commandLine = commandLine & " ADC_PARAM_DET"
            commandLine = commandLine & " WHERE "
            commandLine = commandLine & " Edicao = '" & sEdicao & "'"
            commandLine = commandLine & " AND "
            commandLine = commandLine & " CodPessoaAvaliado = " & lCodPessoa
            If Not RsExclui Is Nothing Then RsExclui.Close()
            RsExclui = Nothing
            RsExclui = HSIS.BDConexao.Execute(commandLine, , 0)
            ' Without an ADC_PARAM_DET row nothing more is deleted. Only the first row's
            ' ChvIdentificacao is used.
            If Not RsExclui.EOF Then

                'Remove os dados inseridos
                commandLine = "DELETE FROM "
                ' These rows are deleted before ADC_PARAM_DET, while the key read from it is still
                ' in hand.
                commandLine = commandLine & " ADC_PARAM_DET_TPAVAL"
                commandLine = commandLine & " WHERE "
                commandLine = commandLine & " Edicao = '" & sEdicao & "'"
                commandLine = commandLine & " AND "
                commandLine = commandLine & " ChvIdentificacao = '" & Replace(RsExclui.Fields("ChvIdentificacao").Value & "", "'", "''") & "'"
                HSIS.BDConexao.Execute(commandLine)

                'Remove os dados inseridos
                commandLine = "DELETE FROM "
                commandLine = commandLine & "ADC_PARAM_DET"
                commandLine = commandLine & " WHERE "
                commandLine = commandLine & " Edicao = '" & sEdicao & "'"
                commandLine = commandLine & " AND "
                commandLine = commandLine & " CodPessoaAvaliado = " & lCodPessoa
                HSIS.BDConexao.Execute(commandLine)

            End If

        End If

        VBLibrary.VB6Methods.MsgBox6("Operação concluída com sucesso!", 64, "Aviso")

' Reached on normal completion, from the not-found jump, and through Resume Sai_Cmd in the
' handler.
Sai_Cmd:

        If Not RsExclui Is Nothing Then
            RsExclui.Close()
        End If
        RsExclui = Nothing

        Exit Sub
Erro_Cmd:
        rc = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "sCarregaLotacoes")
        ' When the handler returns 5, execution continues after the failing statement. Any other
        ' result goes straight to cleanup.
        If rc = 5 Then Resume Next
        Resume Sai_Cmd
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
        End Select
    End Sub

    Private Sub Form_Load() Handles Me.Load


        setaHelpContextID(Me)
        Icon = FMDI.Icon
        Top = 15
        Left = 15

        lsUsrPrivInd = D_DES.D_Priv.AVEXCFICHA

        ' Configures MATRIC before the selection control is started. If the control fails to
        ' start, the form closes.
        With MATRIC
            .Cadastro = crEnumTipoCadastro.datEnumNenhuma
            .Pessoa = crEnumTipoPessoa.datEnumNenhuma
            .Situacao = crEnumUltimaSituacao.crec_datAtivos
            .PermiteSelecao = True
        End With
        If Not CR_fStartMATRIC(Me.CRMATR1) Then
            VBLibrary.VB6Methods.Unload6(Me)
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("00000000")

        sCarregaCBEdicoes(cbSelEdicao)
    End Sub

    Private Sub sCarregaCBEdicoes(ByRef pCombo As VBLibrary.VB6ComboBox)

        Dim lo77Param As New o77Param
        Dim lFich As New o77CadParam

        lFich.BDClasse = HSIS.BDClasse
        lFich.BDConexao = HSIS.BDConexao
        pCombo.Clear()
        lFich.Carrega("", HSIS.CodEmpresa, True)
        For Each lo77Param In lFich.FichasParam
            ' Finalized editions get " (Finalizada)" appended, which cmdExcluir_Click strips again
            ' before querying.
            pCombo.AddItem(lo77Param.Edicao & IIf(lo77Param.Finalizada = 1, " (Finalizada)", ""), -1)
        Next
        ' Selects the first edition so the combo shows a value without any user action.
        If pCombo.ListCount > 0 Then pCombo.ListIndex = 0
    End Sub

    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        If Status Then
            ' On success the control's person code becomes the target of the delete. A failed
            ' selection leaves -1, which blocks deletion.
            lCodPessoa = CRMATR1.CR_oCodPessoa
        Else
            lCodPessoa = -1
        End If
    End Sub
End Class
