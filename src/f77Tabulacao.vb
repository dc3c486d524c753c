' A data-entry form for scoring a person's tabulation sheet. The person is picked through CRMATR1,
' and the level and evaluator through lookup forms that raise Selecao events; sBuscaFichaTabulada
' then loads the sheet's competencies into List1. Choosing a competency fills grItens through
' sCarregaItens, and sSetFocoGrade places the txNota box over the current row. Form_KeyDown moves
' between rows, and Enter calls fGrava, which checks the grade, saves it through the shared oTab
' and refreshes the totals. The flags fAlterou, fAltAval and fAltDatAval record edits so that only
' changed values are sent.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VB6Methods
#Region "Comentários Iniciais"
' Programa..............: F77Tabulacao.FRM
' Sistema...............: Avaliação de Desempenho
' SubSistema............: SubSistema Ficha de Treinamento
' Data de Criação.......: 18/02/2002
' Função................: Efetuar a Ficha de Tabulação
#End Region
Partial Friend Class f77Tabulacao
	Inherits VBLibrary.VB6Form
#Region "Option Explicit e Variáveis Formulário"
    ''' <summary>
    ''' Lives only inside Form_Load, where it supplies the grade bounds, and is released right
    ''' after.
    ''' </summary>
    Dim oCadConceitoAvaliacao As o77CadConceitoAvaliacao
    ''' <summary>
    ''' Shared by every load and save routine; each one sets CodPessoa, Edicao, CodNivel and Periodo
    ''' again before calling oTab, so it never relies on values left by an earlier call.
    ''' </summary>
    Dim oTab As New o77Tabulacao
	''' <summary>
	''' Only indexes 0 to 2 are filled; the combo's ListIndex, not the caption, is what reaches
	''' oTab.Periodo.
	''' </summary>
	Dim vPeriodo(4) As String
	''' <summary>
	''' Filled from a successful CRMATR1 response; lIUP is the person code sent to oTab.
	''' </summary>
	Dim lIUP, lMatricula As Integer
	Dim sNomePessoa As String = ""
	Dim sUsrPrivInd As String = ""
	''' <summary>
	''' Read once at load and used by fGrava's range check on the grade.
	''' </summary>
	Dim iNotaMin, iNotaMax As Short
	''' <summary>
	''' iCodComp holds the current competency's code from List1.ItemData, iInd is the F2 cycling
	''' cursor, and iRow is the current grid row, where row 0 is the header.
	''' </summary>
	Dim iCodComp, iInd, iRow As Short
	''' <summary>
	''' fAlterou is set by txNota edits and cleared each time sSetFocoGrade fills the box; fAltAval
	''' and fAltDatAval are set on change and cleared after saving or loading.
	''' </summary>
	Dim bLoad, fAlterou, fAltAval, fAltDatAval As Boolean
#End Region
#Region "Proriedades Objeto Pai "
	''' <summary>
	''' WithEvents lets the Selecao events of these lookup forms reach the handlers below.
	''' </summary>
	Private WithEvents fCadNvl As f77CadNivelHierarquico
	Private WithEvents fCodAvl As f77CadAvaliador

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

#Region "Procedimentos Nível Hierárquico "

	''' <summary>
	''' A fresh lookup form is created on each click; the chosen level comes back through
	''' fCadNvl_Selecao.
	''' </summary>
	Private Sub cmdCodNivel_Click() Handles cmdCodNivel.Click

        fCadNvl = New f77CadNivelHierarquico
        Load6(fCadNvl)

        fCadNvl.Exibe(True, 0)

	End Sub

	''' <summary>
	''' sBuscaFichaTabulada refuses to load while this code is zero or empty.
	''' </summary>
	Private Sub fCadNvl_Selecao(ByVal oNvl As o77NivelHierarquico) Handles fCadNvl.Selecao
		txCodNivel.Text = CStr(oNvl.CodNivel)
		lblNivel.Caption = oNvl.Denominacao
	End Sub

	''' <summary>
	''' Command1 is enabled only while sSetFocoGrade finds the sheet editable.
	''' </summary>
	Private Sub Command1_Click() Handles Command1.Click

        fCodAvl = New f77CadAvaliador
        Load6(fCodAvl)

        fCodAvl.Exibe(True, 0)

	End Sub
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub
    ''' <summary>
    ''' A false Status leaves the previous person and screen untouched; otherwise the sheet is
    ''' loaded for the chosen person.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        If Not Status Then Exit Sub
        lIUP = CRMATR1.CR_oCodPessoa
        lMatricula = CRMATR1.CR_oMatricula
        sNomePessoa = CRMATR1.CR_oNomePessoa
        Call sBuscaFichaTabulada()
    End Sub
    ''' <summary>
    ''' Clears the screen before a new person is looked up, and turns off KeyPreview so the form's
    ''' keys stay inactive until a sheet with competencies is loaded.
    ''' </summary>
    Private Sub CRMATR1_ValidaAntes(ByRef Cancela As Boolean) Handles CRMATR1.ValidaAntes
        Call sLimpaTela()
        Me.KeyPreview = False
        CRMATR1.SetFocus()
    End Sub

    ''' <summary>
    ''' Only the "SAI" key acts; any other key falls through to resetting the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Err_Renamed
Inicio:
        Select Case button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case Else
        End Select
FIM:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_Renamed:
        J_sExibeMsg(Err(), "CRTBAR1_Clicado")
        Resume FIM
    End Sub
    Private Sub fCodAvl_Selecao(ByVal oAvl As o77Avaliador) Handles fCodAvl.Selecao
        txtCodAvaliador.Text = CStr(oAvl.CodAvaliador)
        lblAvaliador.Caption = oAvl.NomeAvaliador
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        CR_s77SetLeftPos(Me, 0)

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_PermiteSelecao = False
        CRTBAR1.CR_SetBarra("0000000")

        ' The edition defaults to the current year, written as text.
        txEdicao.Text = CStr(VB.Year(VB.Today))

        ' Starting position only; sSetFocoGrade moves the box down row by row.
        txNota.Left = 8220
        txNota.Top = 5000

        sUsrPrivInd = D_Priv.TABULA

        fCadNvl = New f77CadNivelHierarquico
        fCodAvl = New f77CadAvaliador

        lblNivel.Caption = ""
        lblCompetencia.Caption = ""
        lblTendencia.Caption = ""
        lblAvaliador.Caption = ""

        vPeriodo(0) = "Experiência"
        vPeriodo(1) = "Semestral"
        vPeriodo(2) = "Anual"

        cbPeriodo.AddItem(vPeriodo(0), -1)
        cbPeriodo.AddItem(vPeriodo(1), -1)
        cbPeriodo.AddItem(vPeriodo(2), -1)

        ' Index 2 selects "Anual" as the default period.
        cbPeriodo.ListIndex = 2

        oCadConceitoAvaliacao = New o77CadConceitoAvaliacao
        With oCadConceitoAvaliacao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            iNotaMin = .Minimo
            iNotaMax = .Maximo
        End With
        oCadConceitoAvaliacao = Nothing

        With oTab
            .BDClasse = CR77LibLogin.HSIS.BDClasse
            .BDConexao = CR77LibLogin.HSIS.BDConexao
        End With

        With MATRIC
            .Cadastro = CRSelMat80.crEnumTipoCadastro.crTabela   ' 0 
            .Pessoa = CRSelMat80.crEnumTipoPessoa.crTodos        ' 0
            .Situacao = CRSelMat80.crEnumUltimaSituacao.crTodos  ' 0
            .PermiteSelecao = True
        End With

        Call CR_fStartMATRIC(CRMATR1)

        ' Rows is first sized to fill the grid height at about 230 twips per row, then cut to the
        ' single header row. The description column takes the width left over: for a width of 6000
        ' it is 6000 - 1595 = 4405, beside the 1250 used by the other three columns.
        With grItens
            .Rows = .Height / 230
            .Cols = 4
            .Rows = 1
            .Col = 0
            .ColWidth(0) = 200
            .Text = "#"
            .Col = 1
            .ColWidth(1) = 450
            .Text = "Item"
            .Col = 2
            .ColWidth(2) = grItens.Width - 1595
            .Text = "Descrição"
            .Col = 3
            .ColWidth(3) = 600
            .Text = "Nota"
        End With

    End Sub

    ''' <summary>
    ''' Resume Next lets the remaining references be released even if saving the position fails.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload


        On Error Resume Next

        CR_s77SetLeftPos(Me, 1)

        fCadNvl = Nothing
        fCodAvl = Nothing
        oTab = Nothing

    End Sub

    ''' <summary>
    ''' Clicking a row makes it the row being edited.
    ''' </summary>
    Private Sub grItens_Click() Handles grItens.Click

        iRow = grItens.RowSel
        Call sSetFocoGrade()

    End Sub

    ''' <summary>
    ''' Reads the competency code from ItemData, reloads its items and jumps to the first data row.
    ''' </summary>
    Private Sub List1_Click() Handles List1.Click

        If List1.ListCount = 0 Then Exit Sub

        iCodComp = List1.ItemData(List1.ListIndex)
        lblCompetencia.Caption = List1.Text

        Call sCarregaItens()
        iRow = 1
        Call sSetFocoGrade()

    End Sub

    ''' <summary>
    ''' Key presses reach this handler only while KeyPreview is on. F2 cycles through competencies:
    ''' with three items, iInd 2 becomes 3, which is past index 2, so it wraps to 0.
    ''' </summary>
    Private Sub Form_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles MyBase.KeyDown

        On Error Resume Next

        Select Case KeyCode
            Case Keys.F2
                iInd = iInd + 1
                If iInd > List1.ListCount - 1 Then iInd = 0
                List1.ListIndex = iInd
            Case Keys.F3
                CRMATR1.CR_Reset()
            Case Keys.F4 'encerrar a ficha
                ' After closing, sSetFocoGrade checks BuscaEditaFicha again, so the grade box,
                ' evaluator button and date field follow the sheet's new state.
                If MsgBox6("Deseja realmente encerrar esta ficha?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.Yes Then
                    oTab.EditaEditaFicha(0)
                    Call sSetFocoGrade()
                End If
            Case Keys.Enter
                ' KeyCode is zeroed so Enter goes no further; the row advances only when fGrava
                ' succeeds, so a failed check keeps the same row.
                KeyCode = 0
                If fGrava() Then
                    iRow = iRow + 1
                    Call sSetFocoGrade()
                End If
            Case Keys.Up
                iRow = iRow - 1
                ' Up stops at row 1 so the header row is never edited; Down is not clamped here
                ' because sSetFocoGrade clamps it and steps back from empty rows.
                If iRow <= 0 Then iRow = 1
                Call sSetFocoGrade()
            Case Keys.Down
                iRow = iRow + 1
                Call sSetFocoGrade()
        End Select

    End Sub

    Private Sub mskDataAvaliacao_Change() Handles mskDataAvaliacao.Change

        fAltDatAval = True

    End Sub

    Private Sub txNota_Change() Handles txNota.Change

        fAlterou = True

    End Sub

    Private Sub txNota_GotFocus() Handles txNota.GotFocus

        With txNota
            .SelStart = 0
            .SelLength = Len6(txNota.Text)
        End With

    End Sub

    ''' <summary>
    ''' Only backspace (8) and the digits 48 to 57 get through; any other key is dropped by setting
    ''' it to 0.
    ''' </summary>
    Private Sub txNota_KeyPress(ByRef KeyAscii As Short) Handles txNota.KeyPress

        Select Case KeyAscii
            Case 8, 48 To 57
            Case Else
                KeyAscii = 0
        End Select

    End Sub

    Private Sub txtCodAvaliador_Change() Handles txtCodAvaliador.Change

        fAltAval = True

    End Sub

    ''' <summary>
    ''' Returns True when there is nothing to save, either because the sheet is not editable or the
    ''' grade is unchanged, so Enter still moves on. Returns False when a check fails or an error
    ''' occurs.
    ''' </summary>
    Private Function fGrava() As Boolean

        On Error GoTo Err_Renamed
Inicio:
        fGrava = False

        If oTab.BuscaEditaFicha = False Then
            fGrava = True
            Exit Function
        End If


        If Not fAlterou Then
            fGrava = True
            Exit Function
        End If

        If Val(txtCodAvaliador.Text) = 0 Then
            MsgBox6("Informe o Código do Avaliador", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Crítica")
            txtCodAvaliador.SetFocus()
            Exit Function
        End If

        ' The date must parse, and its unmasked value must be exactly eight digits.
        If Not IsDate6(mskDataAvaliacao.Text) Or Len6(CRLib80.CRBiblioteca.GetTextBoxValue(mskDataAvaliacao)) <> 8 Then
            oErr.CR_Msg(22, 16, "Crítica")
            mskDataAvaliacao.SetFocus()
            Exit Function
        End If

        If Not IsNumeric6(txNota.Text) Then
            MsgBox6("Nota tem que ser um número inteiro entre 1 e 100", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Crítica")
            Exit Function
        Else
            ' For custom ID "CST0015" only the numeric check applies. Otherwise, with bounds 1 and
            ' 100, an entry of 150 shows the message and resets the box to 0.
            If CR77LibLogin.HSIS.CustomID <> "CST0015" Then
                If Val(txNota.Text) < iNotaMin Or Val(txNota.Text) > iNotaMax Then
                    MsgBox6("Nota tem que ser um número inteiro entre " & CStr(iNotaMin) & " e " & CStr(iNotaMax) & ".", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Crítica")
                    txNota.Text = CStr(0)
                    Exit Function
                End If
            End If
        End If

        ' The item code comes from column 1 of the current row, so "0012" becomes 12. The grid's
        ' grade cell is updated before oTab saves the grade.
        Dim nCodItem As Short
        Dim iMostraMsg As Short
        With grItens
            .Row = iRow
            .Col = 1
            nCodItem = CShort(.Text)
            .Col = 3
            .Text = txNota.Text
        End With

        With oTab
            .CodPessoa = lIUP
            .Edicao = txEdicao.Text
            .CodNivel = CShort(txCodNivel.Text)
            .Periodo = cbPeriodo.ListIndex

            ' The evaluator and the date are sent only when they were changed, and each flag is
            ' cleared once its value is sent.
            If fAltAval Then
                Call .EditaAvaliador(Val(txtCodAvaliador.Text))
                fAltAval = False
            End If

            If fAltDatAval Then
                Call .EditaDataAvalicao(Format6(mskDataAvaliacao.Text, "dd/mm/yyyy", 0, 0))
                fAltDatAval = False
            End If
            Call .EditaTabulacao(iCodComp, nCodItem, CShort(txNota.Text), iMostraMsg)
            ' CalculaNota(0, 0) gives the overall total and CalculaNota(iCodComp, 0) the current
            ' competency's total. The tendency is looked up from the overall total, read back from
            ' its formatted label.
            lblTotAval.Caption = Format6(.CalculaNota(0, 0), "#,##0.00", 0, 0)
            lblTotNota.Caption = Format6(.CalculaNota(iCodComp, 0), "#,##0.00", 0, 0)
            lblTendencia.Caption = .BuscaTendencia(CDbl(lblTotAval.Caption), 0)
        End With

        fGrava = True

FIM:
        Exit Function

Err_Renamed:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "fGrava", 0)

        Resume FIM

    End Function
    ''' <summary>
    ''' Needs an edition and a level. It clears the screen, loads the sheet for the current keys,
    ''' then fills in the evaluator, the date and the competency list.
    ''' </summary>
    Private Sub sBuscaFichaTabulada()

        On Error GoTo Err_Renamed

        Dim oFicCom As o77FichaCompetencia = Nothing
        Dim oAvl As o77Avaliador
        Dim data_aval As Object = Nothing

        If Trim(txEdicao.Text) = "" Then
            MsgBox6("Informe a Edição da Avaliação!", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Crítica")
            Exit Sub
        End If

        If Val(txCodNivel.Text) = 0 Then
            MsgBox6("Informe o Nível Hierárquico!", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Crítica")
            Exit Sub
        End If

        Call sLimpaTela()

        oAvl = New o77Avaliador

        With oTab
            .CodPessoa = lIUP
            .Edicao = txEdicao.Text
            .CodNivel = CShort(txCodNivel.Text)
            .Periodo = cbPeriodo.ListIndex
            Call .Carrega()
            oAvl = .BuscaAvaliador
            If Not oAvl Is Nothing Then
                txtCodAvaliador.Text = CStr(oAvl.CodAvaliador)
                lblAvaliador.Caption = oAvl.NomeAvaliador
            Else
                txtCodAvaliador.Text = ""
                lblAvaliador.Caption = ""
            End If

            ' A DBNull date leaves the date field empty, as sLimpaTela left it.
            data_aval = .BuscaDataAvaliacao

            If Not IsDBNull(data_aval) Then
                mskDataAvaliacao.Text = CStr(data_aval)
            End If


            For Each oFicCom In .Competencias
                List1.AddItem(UCase(oFicCom.Denominacao), -1)
                List1.ItemData(List1.NewIndex) = oFicCom.CodCompetencia
            Next

        End With

        ' Cleared after filling the fields because setting their text fires the Change handlers
        ' that set these flags.
        fAltAval = False
        fAltDatAval = False

        ' Setting ListIndex to 0 fires List1_Click, which loads the first competency's items.
        If List1.ListCount > 0 Then
            List1.ListIndex = 0
        End If

        ' After the loop, oFicCom holds the last competency, or Nothing if the sheet had none.
        ' With none, the keys stay off and the evaluator and date controls are locked.
        If oFicCom Is Nothing = False Then
            Me.KeyPreview = True
        Else
            Me.KeyPreview = False
            Command1.Enabled = False
            mskDataAvaliacao.Enabled = False
        End If

        frCorpo.Enabled = True

FIM:
        Exit Sub

Err_Renamed:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "sBuscaFichaTabulada", 0)

        Resume FIM

    End Sub
    ''' <summary>
    ''' Rebuilds the grid for iCodComp. Rows are numbered from 1, and one row is added whenever the
    ''' next one would be past the end. Codes are padded, so 7 shows as "0007", and descriptions are
    ''' cut to 45 characters plus "...".
    ''' </summary>
    Private Sub sCarregaItens()

        On Error GoTo Err_Renamed
        Dim oColl As New Collection
        Dim oFicItComp As o77FichaItemCompetencia
        Dim i As Short

        i = 1

        With grItens
            ' Cutting to one row and then restoring the height-based count clears the previous
            ' items.
            .Rows = 1
            .Rows = grItens.Height / 230
        End With

        With oTab
            .CodPessoa = lIUP
            .Edicao = txEdicao.Text
            .CodNivel = CShort(txCodNivel.Text)
            .Periodo = cbPeriodo.ListIndex
            lblTotAval.Caption = Format6(.CalculaNota(0, 0), "#,##0.00", 0, 0)
            lblTendencia.Caption = .BuscaTendencia(CDbl(lblTotAval.Caption), 0)
            For Each oFicItComp In .CarregaItens(iCodComp)
                With grItens
                    .Row = i
                    .Col = 0
                    .ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = CStr(i)
                    .Col = 1
                    .ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = Format6(oFicItComp.CodItem, "000#", 0, 0)
                    .Col = 2
                    .ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    .Text = VB.Left(oFicItComp.Descricao01, 45) & "..."
                    .Col = 3
                    .ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                    .Text = CStr(oFicItComp.Nota)
                    i = i + 1
                    If i > .Rows - 1 Then
                        .Rows = i + 1
                    End If
                End With
            Next
            lblTotNota.Caption = Format6(.CalculaNota(iCodComp, 0), "#,##0.00", 0, 0)
        End With

FIM:
        Exit Sub

Err_Renamed:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "sCarregaItens", 0)

        Resume FIM

    End Sub
	 ''' <summary>
	 ''' Empties the list, the grid, the evaluator, the date and the totals, and disables frCorpo
	 ''' until a sheet is loaded.
	 ''' </summary>
	 Private Sub sLimpaTela()

		List1.Clear()
		lblCompetencia.Caption = ""

		With grItens
			.Rows = 1
			.Rows = grItens.Height / 230
		End With

		txNota.Visible = False

		txtCodAvaliador.Text = ""
		lblAvaliador.Caption = ""

		' The mask is removed first so the text can be emptied, and is then put back.
		mskDataAvaliacao.Mask = ""
		mskDataAvaliacao.Text = ""
		mskDataAvaliacao.Mask = "##/##/####"

		lblTotAval.Caption = ""
		lblTotNota.Caption = ""
		lblTendencia.Caption = ""
		frCorpo.Enabled = False

	End Sub
	''' <summary>
	''' Points the grade box at row iRow. If iRow is past the last row it becomes the last row. When
	''' the row holds an item, the box moves to 4995 + iRow * 245, so row 3 gives 5730, but only
	''' while the row is visible.
	''' </summary>
	Private Sub sSetFocoGrade()

		On Error GoTo Err_Renamed
Inicio:

        Dim nNota As Short

        With grItens
            If iRow > .Rows - 1 Then iRow = .Rows - 1 'carrega a última nota
            .Row = iRow
            .Col = 1
            ' An empty code cell means there is no item on this row; stepping iRow back one means
            ' Down past the last item lands on that item again.
            If .Text = "" Then
                iRow = iRow - 1
            Else
                .Col = 3
                nNota = CShort(.Text)
                If .RowIsVisible(iRow) = True Then
                    txNota.Top = 4995 + (iRow * 245)
                End If
                txNota.Text = CStr(nNota)
                fAlterou = False
                ' When the sheet is editable the box is shown and focused; otherwise the box is
                ' hidden and the evaluator and date controls are locked.
                If oTab.BuscaEditaFicha = True Then
                    txNota.Visible = True
                    txNota.SelStart = 0
                    txNota.SelLength = 1
                    txNota.SetFocus()
                    Command1.Enabled = True
                    mskDataAvaliacao.Enabled = True
                Else
                    txNota.Visible = False
                    Command1.Enabled = False
                    mskDataAvaliacao.Enabled = False
                End If
            End If
        End With

FIM:
        Exit Sub

Err_Renamed:
        Call oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "sSetFocoGrade", 0)

        Resume FIM

    End Sub
#End Region

End Class
