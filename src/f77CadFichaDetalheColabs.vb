' Modal dialog that lets the user pick employees. Filters for branch, person type, contract type,
' admission and termination dates, lotação and job title build a query on MATRICULA_EXTERNA joined
' to the person tables. The matching rows fill Grid1, where a click toggles a check picture in
' column 0. The embedded selector CRMATR1 can narrow the query to one person through its Resposta
' event, and the picklist PL1 fills the contract type. When the toolbar's SELECT button is
' pressed, the hidden person codes of the checked rows are appended to mCodPessoas, which is
' passed with the Selecao event before the form unloads; the caller sets the CR_ properties and
' then calls Exibe.
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VB6.Support

Imports VisualBasic6_Support
Imports VisualBasic6_Support.PrinterHelper

Partial Friend Class f77CadFichaDetalheColabs
    Inherits VB6Form
    ''' <summary>
    ''' Raised only from CRTBAR1_Clicado on the SELECT button, carrying the same collection that
    ''' CR_CodPessoas exposes, just before the form unloads.
    ''' </summary>
    Public Event Selecao(ByVal mCodPessoas As Microsoft.VisualBasic.Collection)

    ''' <summary>
    ''' Holds the query start and end times as "start - end" text; ExecSelec fills it together with
    ''' dDataIniCons and dDataFimCons.
    ''' </summary>
    Dim sTexto As String = ""
    Dim dDataFimCons As String = ""
    Dim dDataIniCons As String = ""

    ''' <summary>
    ''' Receives the shared connection and database class in Form_Load.
    ''' </summary>
    Dim oMte As New oMatrExterna
    Dim dset, dsetaux As ADODB.Recordset

    Dim lsCodAgrupMat As String = ""
    ''' <summary>
    ''' Mirrors the admission comparison index, but ExecSelec reads cbCond.ListIndex directly rather
    ''' than this field.
    ''' </summary>
    Dim iCondicao As Short
    Dim ArqMsg As Short
    Dim FlagErro As Boolean
    Dim lNroMatric As Integer
    Dim sNomeColab As String = ""
    Dim sMens As String = ""
    Dim lCodPessoa As Integer
    Dim vrCodEmpresa As String = ""
    Dim vrMovOrigem As String = ""
    Dim vrMovDestino As String = ""
    Dim vrNroRegistroAnt As Integer
    Dim lsUsrPrivInd As String = ""

    Dim CgcFormat As String = "", CgcMask As String = ""
    Dim CEIFormat As String = "", CeiMask As String = ""

    ''' <summary>
    ''' Both arrays are filled from index 1 by fSelCargo and fSelLotacao, so index 0 always stays
    ''' empty.
    ''' </summary>
    Dim vCargo() As String
    Dim vLotacao() As String

    ''' <summary>
    ''' ExecSelec sets 1 when the selector holds no person code and 2 otherwise; CRMATR1_Resposta
    ''' sets 2 before running the query.
    ''' </summary>
    Dim iTipoTransferencia As Short

    Dim NvCodEspAgrupMatr As String = ""
    Dim sLotVincGPS As String = ""

    Dim goCnx As ADODB.Connection
    Dim mBDClasse As Short
    Dim mCodPessoa As Integer
    Dim mStrConexao As String = ""
    Dim mTmpPath As String = ""

    Public mCodErro As Integer
    Dim mMsgErro As String = ""
    Public mTipoErro As CRLib80.crEnumTipoErro

    Dim mDrive As String = ""

    Dim mInicializado As Boolean

    ''' <summary>
    ''' The F_ fields hold the current filter state; ExecSelec reads F_NroFilial and F_CodAgrupMatr,
    ''' and the combo handlers or CRMATR1_Resposta write them.
    ''' </summary>
    Dim F_NroFilial As Short
    Dim F_TipoPessoa As String = ""
    Dim F_CodAgrupMatr As String = ""
    Dim F_PesFisCadastro As Short
    Dim F_CodPessoa As Integer
    Dim F_Matricula As Integer
    Dim F_NomePessoa As String = ""
    Dim F_PesFisJur As Short
    ''' <summary>
    ''' Output of the dialog: sSelecionaPessoas appends one Integer person code per checked grid
    ''' row, and nothing in this form removes items from it.
    ''' </summary>
    Dim mCodPessoas As New Microsoft.VisualBasic.Collection

    Dim mFP As o77Param
    Dim mNroFilial As Short
    Dim mCodLotacao As String = ""
    Dim mCodGrupoCargos As String = ""
    Dim mCodCargo As String = ""

    Public opOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    ''' <summary>
    ''' When set, its Abrangencia decides in CRMATR1_Resposta whether the selector's branch replaces
    ''' F_NroFilial; with Nothing, the branch is always taken.
    ''' </summary>
    Public Property CR_FP() As o77Param
        Get
            Return mFP
        End Get
        Set(ByVal Value As o77Param)
            mFP = Value
        End Set
    End Property
    ''' <summary>
    ''' A value above zero makes Form_Load choose the matching cbFilial entry by ItemData and
    ''' disable the combo.
    ''' </summary>
    Public Property CR_NroFilial() As Short
        Get
            Return mNroFilial
        End Get
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property
    ''' <summary>
    ''' When not empty, sListaLotacao selects the list entry whose code equals it exactly and
    ''' disables lstLotac, so the filter cannot be changed.
    ''' </summary>
    Public Property CR_CodLotacao() As String
        Get
            Return mCodLotacao
        End Get
        Set(ByVal Value As String)
            mCodLotacao = Value
        End Set
    End Property
    Public Property CR_CodGrupoCargos() As String
        Get
            Return mCodGrupoCargos
        End Get
        Set(ByVal Value As String)
            mCodGrupoCargos = Value
        End Set
    End Property
    ''' <summary>
    ''' When not empty, sListaCargo selects the matching job title entry and disables lstCargo.
    ''' </summary>
    Public Property CR_CodCargo() As String
        Get
            Return mCodCargo
        End Get
        Set(ByVal Value As String)
            mCodCargo = Value
        End Set
    End Property
    ''' <summary>
    ''' Read by the caller after Selecao; the same collection instance is returned each time.
    ''' </summary>
    Public ReadOnly Property CR_CodPessoas() As Microsoft.VisualBasic.Collection
        Get
            Return mCodPessoas
        End Get
    End Property
    Public WriteOnly Property CR_iCodPessoa() As Integer
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property

    Public WriteOnly Property CR_iDirTemp() As String
        Set(ByVal Value As String)
            mTmpPath = Value
        End Set
    End Property

    Public WriteOnly Property CR_iBDClasse() As Short
        Set(ByVal Value As Short)
            mBDClasse = Value
        End Set
    End Property
    Public WriteOnly Property CR_iStrConexao() As String
        Set(ByVal Value As String)
            mStrConexao = Value
        End Set
    End Property

    Public ReadOnly Property CR_oCodErro() As Integer
        Get
            CR_oCodErro = mCodErro
        End Get
    End Property
    Public ReadOnly Property CR_oMsgErro() As String
        Get
            CR_oMsgErro = mMsgErro
        End Get
    End Property
    Public ReadOnly Property CR_oTipoErro() As CRLib80.crEnumTipoErro
        Get
            CR_oTipoErro = mTipoErro
        End Get
    End Property

    ''' <summary>
    ''' Copies the codes of the selected lotações into vLotacao from index 1. Each item looks like
    ''' the code padded to 17 characters, then " - " and the name, so the text before the first
    ''' dash, trimmed, is the code. Example: code "A1" gives a dash at position 19, Mid(1, 18) gives
    ''' "A1" plus 16 spaces, and Trim gives "A1". With nothing selected, vLotacao ends with only
    ''' element 0.
    ''' </summary>
    Private Function fSelLotacao()
        Dim i As Short, iQtd As Short
        ReDim Preserve vLotacao(iQtd)

        If lstLotac.SelCount > 0 Then
            For i = 0 To lstLotac.ListCount - 1
                If lstLotac.Selected(i) = True Then
                    iQtd = iQtd + 1
                    ReDim Preserve vLotacao(iQtd)

                    vLotacao(iQtd) = VB.Trim(VB.Mid(lstLotac.List(i), 1, InStr(lstLotac.List(i), "-") - 1))
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Same as fSelLotacao for job titles, but with an 8-character padded code and no Trim. Code
    ''' "12" keeps its 7 trailing spaces in vCargo.
    ''' </summary>
    Private Function fSelCargo()
        Dim i As Short, iQtd As Short

        ReDim Preserve vCargo(iQtd)

        If lstCargo.SelCount > 0 Then
            For i = 0 To lstCargo.ListCount - 1
                If lstCargo.Selected(i) = True Then
                    iQtd = iQtd + 1
                    ReDim Preserve vCargo(iQtd)

                    vCargo(iQtd) = VB.Mid(lstCargo.List(i), 1, InStr(lstCargo.List(i), "-") - 1)
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Fills lstLotac with every lotação of the company in CR77Lib.P_EmpLotac, ordered by code. The
    ''' company code has its quotes doubled before it goes into the SQL text.
    ''' </summary>
    Private Sub sListaLotacao()
        On Error GoTo PROC_ERR

        Dim sSql As String
        Dim rsLotacao As ADODB.Recordset

        sSql = "SELECT lotCodlotacao, lotDenominacao FROM LOTACAO"
        lstLotac.Clear()
        sSql = sSql & " WHERE lotCodEmpresa = '" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "'"
        sSql = sSql & " ORDER BY lotCodLotacao ASC"

        rsLotacao = CR77LibLogin.HSIS.BDConexao.Execute(sSql, , 0)
        Do While Not rsLotacao.EOF
            ' The code is padded to 17 characters so the " - " separator lines up; ExecSelec and
            ' fSelLotacao later recover the code from the text before the dash.
            lstLotac.AddItem(VB.Left(VB.Trim(rsLotacao.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & rsLotacao.Fields("lotDenominacao").Value, -1)
            If mCodLotacao <> "" Then
                If mCodLotacao = rsLotacao.Fields("lotCodlotacao").Value Then
                    lstLotac.Selected(lstLotac.ListCount - 1) = True
                    lstLotac.Enabled = False
                End If
            End If
            rsLotacao.MoveNext()
        Loop
Proc_Bye:
        ' Reached after the loop or from the error handler, so the recordset is closed on both
        ' paths.
        If rsLotacao Is Nothing = False Then
            rsLotacao.Close()
        End If
        rsLotacao = Nothing
        Exit Sub
PROC_ERR:
        Dim iRet As Short
        iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Lotações")
        ' When the error handler returns 5, execution continues with the statement after the
        ' failing one; any other result goes to cleanup.
        If iRet = 5 Then Resume Next
        Resume Proc_Bye
    End Sub

    ''' <summary>
    ''' Fills lstCargo with the job titles of CR77Lib.P_EmpCargo where Habilitado=0, ordered by
    ''' code, and preselects and locks the entry equal to CR_CodCargo.
    ''' </summary>
    Private Sub sListaCargo()
        On Error GoTo PROC_ERR

        Dim sSql As String
        Dim rsCargo As ADODB.Recordset

        sSql = "Select CodCargo, Denominacao From CES_CARGO"
        lstCargo.Clear()

        sSql = sSql & " Where CodEmpresa = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "' AND Habilitado=0"
        sSql = sSql & " Order by CodCargo ASC"

        rsCargo = CR77LibLogin.HSIS.BDConexao.Execute(sSql, , 0)
        Do While Not rsCargo.EOF
            ' Pads the code to 8 characters, the width fSelCargo and ExecSelec rely on when they
            ' cut at the dash.
            lstCargo.AddItem(VB.Left(VB.Trim(rsCargo.Fields("CodCargo").Value) & Space(8), 8) & " - " & rsCargo.Fields("Denominacao").Value, -1)
            If mCodCargo <> "" Then
                If mCodCargo = rsCargo.Fields("CodCargo").Value Then
                    lstCargo.Selected(lstCargo.ListCount - 1) = True
                    lstCargo.Enabled = False
                End If
            End If
            rsCargo.MoveNext()
        Loop
Proc_Bye:
        If rsCargo Is Nothing = False Then
            rsCargo.Close()
        End If
        rsCargo = Nothing
        Exit Sub
PROC_ERR:
        Dim iRet As Short
        iRet = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Cargos")
        If iRet = 5 Then Resume Next
        Resume Proc_Bye

    End Sub

    Private Sub cbCond_Click() Handles cbCond.Click
        iCondicao = cbCond.ListIndex
    End Sub

    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' ItemData carries the branch number set by CR_sCarregaFiliais, so this needs a selected
        ' item (ListIndex of -1 is not handled).
        F_NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
    End Sub

    ''' <summary>
    ''' Takes the person type code as the text before the first dash of the combo item, then derives
    ''' from it the matrícula grouping passed as F_CodAgrupMatr and the registration kind in
    ''' F_PesFisCadastro.
    ''' </summary>
    Private Sub cbTpPes_Click() Handles cbTpPes.Click
        Dim iPos As Short, lsTpPessA As String

        lsTpPessA = cbTpPes.Text
        iPos = InStr(lsTpPessA, "-")
        lsTpPessA = VB.Left(lsTpPessA, iPos - 1)

        F_TipoPessoa = lsTpPessA
        iPos = CR77Lib.oFAD.CR_fGetAgrupMatricula(F_TipoPessoa, F_CodAgrupMatr)

        F_PesFisCadastro = CR77Lib.oModObj.CR_fGetCadNorRed(F_TipoPessoa)

    End Sub

    ''' <summary>
    ''' Unchecks every grid row that has colaborador text by loading an empty picture into column 0;
    ''' header row 0 is skipped.
    ''' </summary>
    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click
        Dim i As Short
        With Grid1
            For i = 1 To .Rows - 1
                .Row = i
                .Col = 1
                If VB.Trim(.Text) <> "" Then
                    .Col = 0
                    .CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If
            Next i
        End With
    End Sub

    Private Sub cmdDesmCrgTodos_Click() Handles cmdDesmCrgTodos.Click
        Dim i As Short
        For i = 0 To lstCargo.ListCount - 1
            lstCargo.Selected(i) = False
        Next i
    End Sub

    Private Sub cmdDesmLotacTodos_Click() Handles cmdDesmLotacTodos.Click
        Dim i As Short
        For i = 0 To lstLotac.ListCount - 1
            lstLotac.Selected(i) = False
        Next i
    End Sub

    ''' <summary>
    ''' Validates the two date fields and builds the query text with markers such as $[...] for
    ''' strings, % for numbers, @ for dates and IN LIST. It passes the text to CR_Traduz and runs
    ''' the SQL it generates. It then rebuilds Grid1 with one row per record: column 0 for the
    ''' check, column 1 for the padded matrícula, name and situation label, and column 2 for the
    ''' person code.
    ''' </summary>
    Private Sub ExecSelec()
        Dim i As Short, j As Short
        Dim lsSql As String = ""
        Dim sSql1 As String = ""

        On Error GoTo PROC_ERR

        Dim sTextoS As String = ""

        ' Validation happens before any query, and focus goes back to the bad field so the user
        ' can correct it.
        If txeDataAdmissao.Text <> "" Then
            If VBLibrary.VB6Methods.IsDate6(Me.txeDataAdmissao.FormattedText) = False Then
                i = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                txeDataAdmissao.SetFocus()
                Exit Sub
            End If
        End If

        If txeDataRescisao.Text <> "" Then
            If VBLibrary.VB6Methods.IsDate6(Me.txeDataRescisao.FormattedText) = False Then
                i = CR77Lib.oErr.CR_Msg(22, 64, "Crítica")
                txeDataRescisao.SetFocus()
                Exit Sub
            End If
        End If

        ' O grid é baseado em uma sql incremental.
        lsSql = " FROM "
        lsSql = lsSql & "("
        lsSql = lsSql & "("
        lsSql = lsSql & "MATRICULA_EXTERNA INNER JOIN PESSOA_FIS_FUNC ON "
        lsSql = lsSql & "MATRICULA_EXTERNA.mteCodPessoa = PESSOA_FIS_FUNC.pffCodPessoa"
        lsSql = lsSql & ") "
        lsSql = lsSql & "INNER JOIN PESSOA_FUNC ON "
        lsSql = lsSql & "PESSOA_FIS_FUNC.pffCodPessoa = PESSOA_FUNC.pfuCodPessoa"
        lsSql = lsSql & ") "
        lsSql = lsSql & " WHERE "
        ' Company, branch and matrícula grouping are always applied; F_NroFilial and
        ' F_CodAgrupMatr come from the combos or from CRMATR1_Resposta.
        lsSql = lsSql & "mteCodEmpresa = $[" & CR77LibLogin.HSIS.CodEmpresa & "]"
        lsSql = lsSql & " AND "
        lsSql = lsSql & "mteNroFilial = %" & F_NroFilial
        lsSql = lsSql & " AND "
        lsSql = lsSql & "mteCodAgrupMatr = $[" & F_CodAgrupMatr & "]"
        'Tipo de Contrato'
        If VB.Trim(txTpContr.Text) <> "" Then
            lsSql = lsSql & " AND pfuTipoContrato = $[" & txTpContr.Text & "]"
        End If
        'Data de Admissao'
        If txeDataAdmissao.Text <> "" Then
            lsSql = lsSql & " AND pfuDtInicioContrato "
            'Condicionais de comparação
            Select Case cbCond.ListIndex
                Case 0
                    lsSql = lsSql & " = "
                Case 1
                    lsSql = lsSql & " > "
                Case 2
                    lsSql = lsSql & " < "
                Case 3
                    lsSql = lsSql & " >= "
                Case 4
                    lsSql = lsSql & " <= "
                Case 5
                    lsSql = lsSql & " <> "
            End Select
            lsSql = lsSql & "@" & Me.txeDataAdmissao.FormattedText
        End If

        If Me.txeDataRescisao.Text <> "" Then
            lsSql = lsSql & " AND pffDtRescisao "
            Select Case cbCondRS.ListIndex
                Case 0
                    lsSql = lsSql & " = "
                Case 1
                    lsSql = lsSql & " > "
                Case 2
                    lsSql = lsSql & " < "
                Case 3
                    lsSql = lsSql & " >= "
                Case 4
                    lsSql = lsSql & " <= "
                Case 5
                    lsSql = lsSql & " <> "
            End Select
            lsSql = lsSql & "@" & Me.txeDataRescisao.FormattedText

        End If

        'Lotação'
        If lstLotac.SelCount > 0 And lstLotac.ListCount <> lstLotac.SelCount Then
            lsSql = lsSql & " AND "
            lsSql = lsSql & "PESSOA_FUNC.pfuCodLotacao IN LIST "
            lsSql = lsSql & "("
            For j = 0 To lstLotac.ListCount - 1
                If lstLotac.Selected(j) = True Then
                    lsSql = lsSql & "$[" & VB.Trim(VB.Mid(lstLotac.List(j), 1, InStr(lstLotac.List(j), "-") - 1)) & "],"
                End If
            Next j
            lsSql = VB.Left(lsSql, VB6Methods.Len6(lsSql) - 1)
            lsSql = lsSql & ")"
        End If
        'Cargo'
        If lstCargo.SelCount > 0 And lstCargo.ListCount <> lstCargo.SelCount Then
            lsSql = lsSql & " AND "
            lsSql = lsSql & "PESSOA_FIS_FUNC.pffCodCargo IN LIST "
            lsSql = lsSql & "("
            For j = 0 To lstCargo.ListCount - 1
                If lstCargo.Selected(j) = True Then
                    lsSql = lsSql & "$[" & VB.Trim(VB.Mid(lstCargo.List(j), 1, InStr(lstCargo.List(j), "-") - 1)) & "],"
                End If
            Next j
            lsSql = VB.Left(lsSql, VB6Methods.Len6(lsSql) - 1)
            lsSql = lsSql & ")"
        End If

        'Inclui Desligados
        If txeDataRescisao.Text = "" Then
            If chkDesligados.Value = 0 Then lsSql = lsSql & " AND mteUltSituacao <> $[3]"
        End If

        lsSql = lsSql & " AND mteCandidato = %0"
        'Codigo da Pessoa'
        If lCodPessoa > 0 Then
            lsSql = lsSql & " AND mteCodPessoa = %" & lCodPessoa
        End If

        sSql1 = "SELECT mteCodPessoa, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao "
        sSql1 = sSql1 & lsSql

        ' opOrdem(0) is the opOrdem_001 control, the first element given in InitializeComponents;
        ' it selects ordering by name, and any other state orders by matrícula.
        If opOrdem(0).Value = True Then
            sSql1 = sSql1 & " ORDER BY mteNomeExtenso ASC"
        Else
            sSql1 = sSql1 & " ORDER BY mteNroMatrExterno ASC"
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(sSql1, False) Then
                ' Replaces every run of six single quotes in the generated SQL with "' '" when
                ' BDClasse is 1 and with "''" otherwise, then runs the result on the shared
                ' connection.
                sSql1 = Replace(.CR_SQLGerado, "''''''", If(CR77LibLogin.HSIS.BDClasse = 1, "' '", "''"))
                dset = CR77LibLogin.HSIS.BDConexao.Execute(sSql1, , 0)
            Else
                ' On a translation failure, the message shows both the translator's error and the
                ' SQL it produced, then control goes to cleanup without touching the grid.
                i = CR77Lib.oErr.CR_ExibeErros(1013, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Sub: ExecSelec", 0)
                GoTo Proc_Bye
            End If
        End With
        ' Limpa os dados do grid.
        CR_sLimpaGrid(Grid1)
        j = 1
        'Grid
        Call MontaGrid()
        ' With no records the grid stays visible with only its headers and a message is shown;
        ' cleanup still closes the recordset.
        If dset.EOF Then
            Grid1.Visible = True
            i = CR77Lib.oErr.CR_Msg(289, 16, "Crítica")
            GoTo Proc_Bye
        End If

        Grid1.TextMatrix(0, 0) = "Seleciona"
        Grid1.TextMatrix(0, 1) = "Colaborador"

        sTexto = VB6Methods.Format6(TimeOfDay, "HH:MM:SS", 0, 0)
        dDataIniCons = TimeOfDay
        Do While Not dset.EOF()    'siga até o último registro
            Grid1.Row = j
            Grid1.Col = 2
            Grid1.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            ' Column 2 is 1 twip wide (set in MontaGrid), so the person code is kept out of view;
            ' sSelecionaPessoas reads it from there.
            Grid1.Text = dset.Fields("mteCodPessoa").Value

            Grid1.Col = 0
            Grid1.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            Grid1.Col = 1

            ' Situation codes 3 to 11 get a label after the name; any other value, including
            ' blank, is shown as Ativo.
            Select Case VB.Trim(dset.Fields("mteUltSituacao").Value)
                Case "3" : sTextoS = "  -  (Desligado)"
                Case "4" : sTextoS = "  -  (Serv.Militar)"
                Case "5" : sTextoS = "  -  (Aux.Doença)"
                Case "6" : sTextoS = "  -  (Acid.Trabalho)"
                Case "7" : sTextoS = "  -  (Aux.Maternidade)"
                Case "8" : sTextoS = "  -  (Lic.s/Remun.)"
                Case "9" : sTextoS = "  -  (Lic.c/Remun.)"
                Case "10" : sTextoS = "  -  (Atest.Médico Doença)"
                Case "11" : sTextoS = "  -  (Atest.Méd. Ac.Trab.)"
                Case Else : sTextoS = "  -  (Ativo)"
            End Select
            Grid1.Text = VB.Left((dset.Fields("mteNroMatrExterno").Value & Space(10)), 10) & " - " & dset.Fields("mteNomeExtenso").Value & sTextoS

            j = j + 1
            ' Keeps one spare row after the last filled one. Rows start at 33; after row 32 is
            ' filled, j becomes 33, which exceeds Rows - 1 = 32, so Rows grows to 34.
            If j > Grid1.Rows - 1 Then
                Grid1.Rows = j + 1
            End If
            dset.MoveNext()
        Loop

        Grid1.Row = j
        ' j still 1 means no row was written, so the placeholder text goes in row 1.
        If j = 1 Then
            Grid1.Row = 1
            Grid1.Col = 1
            Grid1.Text = "<tabela vazia>"
        End If

        If CRMATR1.CR_oCodPessoa = 0 Then
            iTipoTransferencia = 1
        Else
            iTipoTransferencia = 2
        End If

        sTexto = sTexto & " - " & VB6Methods.Format6(TimeOfDay, "HH:MM:SS", 0, 0)
        ' Elapsed time is the difference between the current time and the stored start, each
        ' converted to a Double day fraction, then formatted back as hh:mm:ss.
        dDataFimCons = VB6Methods.Format6(VBLibrary.VB6Support.DateToDouble6(TimeValue(TimeOfDay)) - VBLibrary.VB6Support.DateToDouble6(TimeValue(dDataIniCons)), "hh:mm:ss", 0, 0)
Proc_Bye:
        ' Shared exit for success, empty result, translation failure and handled errors. It closes
        ' and releases dset and restores the default mouse pointer.
        If dset Is Nothing = False Then
            dset.Close()
        End If
        dset = Nothing
        Me.Refresh()
        Screen6.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

PROC_ERR:
        i = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: ExecSelec")
        If i = 5 Then Resume Next
        Resume Proc_Bye
        Resume
    End Sub


    ''' <summary>
    ''' Restores every filter to its initial state and reloads the branch and person type combos. It
    ''' also resets the CRMATR1 selector. Form_Load calls it, so a lCodPessoa set through
    ''' CodPessoaFt before loading is reset to 0 here.
    ''' </summary>
    Private Sub cmdInicialFiltros_Click() Handles cmdInicialFiltros.Click
        txeDataAdmissao.Text = ""
        txeDataRescisao.Text = ""
        txTpContr.Text = ""
        lCodPessoa = 0
        cbFilial.Clear()
        cbTpPes.Clear()
        CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)
        CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPes, 4)
        ' Assumes CR_sCarregaFiliais left an item selected; ItemData is read at the current
        ' ListIndex.
        F_NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
        cbCond.ListIndex = 0
        cbCondRS.ListIndex = 0
        chkDesligados.Value = 0
        Dim i As Short
        For i = 0 To lstLotac.ListCount - 1
            lstLotac.Selected(i) = False
        Next i
        For i = 0 To lstCargo.ListCount - 1
            lstCargo.Selected(i) = False
        Next i
        CRMATR1.CR_Reset()
    End Sub

    ''' <summary>
    ''' Checks every row with colaborador text by putting picOk's picture in column 0. The toolbar
    ''' state is set only when at least one row was checked.
    ''' </summary>
    Private Sub cmdMarcaTodos_Click() Handles cmdMarcaTodos.Click
        Dim i As Short, FlagAssinalou As Boolean
        With Grid1
            For i = 1 To .Rows - 1
                .Row = i
                .Col = 1
                If VB.Trim(.Text) <> "" Then
                    .Col = 0
                    .CellPicture = picOk.Picture
                    FlagAssinalou = True
                End If
            Next i
        End With
        If FlagAssinalou Then
            CRTBAR1.CR_SetBarra("0000010")
        End If
    End Sub

    ''' <summary>
    ''' Configures the PL1 picklist for the index pressed; index 0 lists contract types. The
    ''' hourglass set here is cleared in PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.Logico
        PL1.Indice = Index

        Select Case Index
            Case 0
                PL1.Sql = "TIPCONTR"
                PL1.Titulo = "Tipos de Contrato"
        End Select
        PL1.Ativa()
    End Sub

    Private Sub cmdReprocessaSelec_Click() Handles cmdReprocessaSelec.Click

        ' Hiding the grid while ExecSelec fills it avoids repainting on every cell write.
        Grid1.Visible = False
        ExecSelec()
        Grid1.Visible = True
    End Sub

    Private Sub cmdSelCrgTodos_Click() Handles cmdSelCrgTodos.Click
        Dim i As Short
        ' Hidden during the loop so the list does not redraw after each selection.
        lstCargo.Visible = False
        For i = 0 To lstCargo.ListCount - 1
            lstCargo.Selected(i) = True
        Next i
        lstCargo.Visible = True
    End Sub

    Private Sub cmdSelLotacTodos_Click() Handles cmdSelLotacTodos.Click
        Dim i As Short
        lstLotac.Visible = False
        For i = 0 To lstLotac.ListCount - 1
            lstLotac.Selected(i) = True
        Next i

        lstLotac.Visible = True

    End Sub

    ''' <summary>
    ''' Shows the selector's error and resets CRMATR1 so the user starts a new search.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim i As Short
        i = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)

        CRMATR1.CR_Reset()
    End Sub


    ''' <summary>
    ''' With Status True, copies the chosen person's data into the F_ fields and reruns ExecSelec
    ''' restricted to that person, then checks the first row. With False, clears the person and
    ''' leaves an empty grid with headers.
    ''' </summary>
    Public Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        If Status = True Then
            F_CodPessoa = CRMATR1.CR_oCodPessoa
            F_Matricula = CRMATR1.CR_oMatricula
            F_NomePessoa = CRMATR1.CR_oNomePessoa

            If Not (mFP Is Nothing) Then
                ' With Abrangencia 5 or 7 the current F_NroFilial is kept; with 1, 4, 6 or 8 it
                ' takes the selector's branch; other values also keep it.
                Select Case mFP.Abrangencia
                    Case 5, 7
                        'nada
                    Case 1, 4, 6, 8
                        F_NroFilial = CRMATR1.CR_oNroFilial
                End Select
            Else
                F_NroFilial = CRMATR1.CR_oNroFilial
            End If

            F_CodAgrupMatr = CRMATR1.CR_oCodAgrupMatr

            F_TipoPessoa = CRMATR1.CR_oTpPessoaCodigo
            F_PesFisJur = CRMATR1.CR_oTpPessoaFisica
            F_PesFisCadastro = CRMATR1.CR_oTpPessoaCadastro
            ' A person marked 2 in F_PesFisJur forces the registration kind to 2, whatever the
            ' selector reported.
            If F_PesFisJur = 2 Then F_PesFisCadastro = 2
            Grid1.Clear()

            Grid1.Visible = False
            Grid1.Visible = True

            iTipoTransferencia = 2
            lCodPessoa = CRMATR1.CR_oCodPessoa
            ExecSelec()
            ' Row 1 holds the only match when a person code filters the query. Grid1_Click then
            ' toggles its check, which marks it because the grid was just rebuilt.
            If lCodPessoa > 0 Then
                Grid1.Row = 1
                Grid1.Col = 0
                Grid1.ColSel = Grid1.Cols - 1
                Grid1_Click()
            End If
        Else
            Grid1.Clear()
            Grid1.Visible = False
            Grid1.Visible = True
            ' -1 marks that no person is chosen; lCodPessoa goes back to 0 so the next ExecSelec
            ' is not restricted.
            F_CodPessoa = -1
            F_Matricula = -1
            lCodPessoa = 0
            Call MontaGrid()
            Grid1.Visible = False
            Grid1.Visible = True
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo PROC_ERR
        Dim LButton As String = Button.Key

        Select Case LButton
            Case "SELECT"
                ' The marked codes must be collected before the event is raised, since the handler
                ' receives mCodPessoas.
                Call sSelecionaPessoas()
                'Descarregando Form Selecao da memória, objetivando recarrega-lo para realizar uma nova seleção
                RaiseEvent Selecao(mCodPessoas)
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select
Proc_Bye:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
PROC_ERR:
        Dim iRet As Short
        iRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Proc_Bye
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Private Sub sSelecionaPessoas()
        Dim i As Short
        With Grid1
            For i = 1 To .Rows - 1
                .Row = i
                .Col = 0
                If .CellPicture Is picOk.Picture Then
                    .Col = 2
                    mCodPessoas.Add(CInt(.Text))
                End If
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Sets 3 columns and 33 rows, with column 0 for the check picture, column 1 for the
    ''' description and column 2 hidden at width 1. Column 1's width follows the grid width minus
    ''' 800.
    ''' </summary>
    Private Sub MontaGrid()

        With Grid1
            .Cols = 3
            .Rows = 33
            .FixedAlignment(0) = 4
            .FixedAlignment(1) = 4
            .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            .ColWidth(0) = 1200
            .ColWidth(1) = .Width - 800
            .ColWidth(2) = 1
            .Row = 0
            .Col = 0
            .Text = "Seleciona"
            .Col = 1
            .Text = "Colaborador"
        End With
    End Sub

    ''' <summary>
    ''' Builds GridR like MontaGrid, but sizes the row count from the grid height divided by 230;
    ''' for example, a height of 4600 gives 20 rows.
    ''' </summary>
    Private Sub MontaGridReserva()
        '
        With GridR
            .Cols = 3
            .Rows = .Height / 230
            .FixedAlignment(0) = 4
            .FixedAlignment(1) = 4
            .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            .ColWidth(0) = 800
            .ColWidth(1) = .Width - 1200
            .ColWidth(2) = 1
            .Row = 0
            .Col = 0
            .Text = "Seleciona"
            .Col = 1
            .Text = "Colaborador"
        End With
        '
    End Sub

    ''' <summary>
    ''' Shrinking to one row drops all data rows; growing back to 33 matches MontaGrid's row count.
    ''' Errors are ignored so a grid in any state can be reset.
    ''' </summary>
    Public Sub CR_sLimpaGrid(ByRef pGrid As VBLibrary.VB6MSFlexGrid)
        On Error Resume Next
        With pGrid
            .Rows = 1

            .Rows = 33
        End With
    End Sub
    '
    Sub Exibe(ByRef pModoSelecao As Boolean)
        '
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' Sets the toolbar state before showing. Show with 1 opens the form modally, so this call
        ' returns only after the form unloads.
        CRTBAR1.CR_SetBarra("0000010")
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = True
        '
        Me.Show(1, Nothing)
        '
    End Sub


    ''' <summary>
    ''' Fills the filters and the grid header, then starts the employee selector. A branch, lotação
    ''' or job title given by the caller is chosen and locked in its list.
    ''' </summary>
    Private Sub Form_Load()
        ' Form_Load runs from the Load handler added in the constructor, before the user can run
        ' ExecSelec.
        Dim i As Short

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        ' Gives oMte the same connection and database class as the rest of the application.
        With oMte
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        ' The comparisons in the order ExecSelec reads them.
        For Each sComp As String In New String() {"=", ">", "<", ">=", "<=", "<>"}
            cbCond.AddItem(sComp, -1)
            cbCondRS.AddItem(sComp, -1)
        Next

        ' Must run before the branch lock below, since it reloads cbFilial and would otherwise
        ' overwrite the chosen entry.
        Call cmdInicialFiltros_Click()
        If mNroFilial > 0 Then
            For i = 0 To cbFilial.ListCount - 1
                If cbFilial.ItemData(i) = mNroFilial Then cbFilial.ListIndex = i
            Next i
            cbFilial.Enabled = False
        End If
        Call sListaLotacao()
        Call sListaCargo()
        Call MontaGrid()

        ' Any kind of registration, person and situation; dismissed people are filtered on the grid.
        With CRLibMatric.MATRIC
            .Cadastro = 0
            .Pessoa = 0
            .Situacao = 0
            .PermiteSelecao = True
        End With
        ' Starts the selector only after the lists and grid exist, because its Resposta event runs
        ' ExecSelec against them.
        CRLibMatric.CR_fStartMATRIC(CRMATR1)
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Toggles the check in column 0 of the current row, but only for rows with colaborador text.
    ''' Marking also refreshes the toolbar state; unmarking loads an empty picture.
    ''' </summary>
    Private Sub Grid1_Click() Handles Grid1.Click
        CRTBAR1.CR_PermiteSelecao = True
        With Grid1
            .Col = 1
            If VB.Trim(.Text) <> "" Then
                .Col = 0
                If .CellPicture IsNot picOk.Picture Then
                    .CellPicture = picOk.Picture
                    CRTBAR1.CR_SetBarra("0000010")
                Else
                    .CellPicture = VB6Methods.LoadPicture6(Nothing, Nothing, Nothing, Nothing, Nothing)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Changing the sort order reruns the whole query, since ordering is part of the SQL.
    ''' </summary>
    Private Sub opOrdem_Click(ByRef Index As Short)

        Grid1.Visible = False
        ExecSelec()
        Grid1.Visible = True
    End Sub
    ''' <summary>
    ''' For index 0 the returned value goes into txTpContr whatever the status. Indices 1, 3 and 4
    ''' store into their fields only when Status is True. Indices 3 and 4 also pass the code to
    ''' CR_fGetCodLegalTransf, with results going only to local variables.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Dim auxLocal As String = "", auxLocalEnd As String = "", auxLocalBairro As String = "", auxLocalCidade As String = ""

        If Status = False Then
            Select Case Indice
                Case 0
                    txTpContr.Text = PL1.Retorno1
            End Select
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Else
            Select Case Indice
                Case 0
                    txTpContr.Text = PL1.Retorno1
                Case 1
                    vrCodEmpresa = PL1.Retorno1
                Case 3, 4
                    If Indice = 3 Then
                        vrMovOrigem = PL1.Retorno1
                        CR77Lib.oModObj.CR_fGetCodLegalTransf(vrMovOrigem, auxLocal, auxLocalEnd, auxLocalBairro, auxLocalCidade)
                    Else
                        vrMovDestino = PL1.Retorno1
                        CR77Lib.oModObj.CR_fGetCodLegalTransf(vrMovDestino, auxLocal, auxLocalEnd, auxLocalBairro, auxLocalCidade)
                    End If
            End Select
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Opens a separate ADO connection from CR_iStrConexao and returns True only if Open succeeds.
    ''' An empty string gives False with code 1005 and type MensagemInterna; an exception stores its
    ''' number and description with type Erro.
    ''' </summary>
    Public Function oCR_Inicializa() As Boolean
        On Error GoTo Erro_Inicializa

        mInicializado = False
        mMsgErro = ""
        mTipoErro = CRLib80.crEnumTipoErro.MensagemInterna

        If VB.Trim(mStrConexao) = "" Then
            mCodErro = 1005
        Else
            goCnx = New ADODB.Connection
            With goCnx
                ' Client-side cursors and a 300-second connect timeout are set before Open, since
                ' they must be in place before the connection opens.
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                .ConnectionTimeout = 300
                .Open(mStrConexao)
                mInicializado = True
            End With
        End If

Sair_Inicializa:
        oCR_Inicializa = mInicializado
        Exit Function

Erro_Inicializa:
        '
        mCodErro = Err.Number
        mMsgErro = Err.Description
        mTipoErro = CRLib80.crEnumTipoErro.Erro
        Resume Sair_Inicializa
        '
    End Function

    ''' <summary>
    ''' Sets lCodPessoa, which ExecSelec uses to restrict the query to one person;
    ''' cmdInicialFiltros_Click and CRMATR1_Resposta overwrite it.
    ''' </summary>
    Public WriteOnly Property CodPessoaFt() As Integer
        Set(ByVal Value As Integer)
            lCodPessoa = Value
        End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' Form_Load has no Handles clause, so it is attached to Load here.
        AddHandler MyBase.Load, AddressOf Form_Load
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opOrdem_001, opOrdem_000})
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000})
        MyBase.ObjectIsInitializing = False
    End Sub

End Class
