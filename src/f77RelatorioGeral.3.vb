' Fills the filter controls of a general report form and keeps dependent lists in step with the
' user's choices. On load it fills the two edition combos, a fixed period combo and several
' checked lists from HSIS.BDConexao, then applies per-customer layout changes keyed on
' HSIS.CustomID. When tabs are entered, the positions, evaluation items and averages lists are
' rebuilt from the codes checked in the hierarchical level, competence and tendency lists, each
' code recovered from the text before the first hyphen of a list entry. Every loader builds a SQL
' string, formats each row as fixed-width "code - text", and closes its recordset at a shared
' TrataSaida label, with errors routed through oErr.CR_TrataErros.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77RelatorioGeral
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Holds the four names stored in vPeriodo, added in index order so a combo index equals a
    ''' vPeriodo index.
    ''' </summary>
    Public WithEvents cmbPeriodo As VBLibrary.VB6ComboBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    ''' <summary>
    ''' Entering a tab runs SSTab1_Click, which rebuilds the list that depends on selections made on
    ''' other tabs; tab 11 is hidden and disabled at load.
    ''' </summary>
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    ''' <summary>
    ''' Hidden at load for customers CST0013 and CST0015; for the others optRel_Click enables it
    ''' only while option 7 is chosen.
    ''' </summary>
    Public WithEvents fraTipoAvaliacao As VBLibrary.VB6Frame
    ''' <summary>
    ''' Starts at height 1560 and grows to 2400, together with fraOptRelGraf, for customers CST0013
    ''' and CST0015.
    ''' </summary>
    Public WithEvents fraQuebra As VBLibrary.VB6Frame
    ''' <summary>
    ''' Disabled at load, as is fraGerador.
    ''' </summary>
    Public WithEvents fraOptVerif As VBLibrary.VB6Frame
    Public WithEvents fraOptRelGraf As VBLibrary.VB6Frame
    Public WithEvents fraGerador As VBLibrary.VB6Frame

    ''' <summary>
    ''' Order matters: the level and competence lists are filled here so the later tab reloads have
    ''' selections to read.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call CR77Lib.setaHelpContextID(Me)

        CRTBAR1.CR_ModeloNovo = True
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        Top = 45
        Left = 45
        Icon = FMDI.Icon

        ' Opens on the first tab so no dependent reload runs before the user picks anything.
        SSTab1.Tab = 0

        ' Both combos run the same query and each ends with its newest edition selected when any
        ' exist.
        Call sCarregaEdicoes(CmbEdicao(0))
        Call sCarregaEdicoes(CmbEdicao(1))

        vPeriodo(0) = "Experiência"
        vPeriodo(1) = "Semestral"
        vPeriodo(2) = "Anual"
        vPeriodo(3) = "Todos"

        cmbPeriodo.AddItem(vPeriodo(0))
        cmbPeriodo.AddItem(vPeriodo(1))
        cmbPeriodo.AddItem(vPeriodo(2))
        cmbPeriodo.AddItem(vPeriodo(3))
        ' Index 2 selects "Anual" as the default period.
        cmbPeriodo.ListIndex = 2

        Call sCarregaSituacoes(lstSituacao)
        Call sCarregaEmpresas(lstEmpresa)
        Call sCarregaFiliais(lstFilial)
        Call sCarregaLotacoes(lstLotacao)
        Call sCarregaTiposPessoa(lstTipoPessoa)
        Call sCarregaNiveisHierarquicos(lstNivelHierarquico)
        Call sCarregaCompetencias(lstCompetencia)
        ' Runs before sCarregaTendencias, so it reads lstTendencia's checked entries as they stand
        ' before that list is refilled.
        Call sCarregaMedias(lstMedia)
        Call sCarregaTendencias(lstTendencia)

        sUsrPrivInd = D_DES.D_Priv.RELGERAL

        fraGerador.Enabled = False
        fraOptVerif.Enabled = False

        SSTab1.TabEnabled(11) = False
        SSTab1.TabVisible(11) = False

        CRTBAR1.CR_SetBarra("0000001")

        ' MATRIC is filled before CR_fStartMATRIC reads it; if the start call returns False the
        ' form is unloaded.
        With MATRIC
            .Candidato = 0
            .Cadastro = 0
            .Pessoa = 0
            .Situacao = 2
            .PermiteSelecao = True
        End With

        If Not CR_fStartMATRIC(CRMATR1) Then VB6Methods.Unload6(Me)

        ' Default heights, replaced below only for the two customers that hide the evaluation-type
        ' frame.
        fraOptRelGraf.Height = 1560
        fraQuebra.Height = 1560

        Select Case HSIS.CustomID
            Case "CST0013", "CST0015"
                fraOptRelGraf.Height = 2400
                fraQuebra.Height = 2400
                fraTipoAvaliacao.Visible = False
            ' This customer keeps the frame but relabels its first option.
            Case "CST0148"
                optTipoAvaliacao(0).Caption = "Final"
        End Select

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

    End Sub

    ''' <summary>
    ''' Splits the options into two groups, indices 1 to 7 and 8 to optRel.Count; choosing one
    ''' clears every option of the other group, e.g. clicking 3 clears 8 onward, and optRel(0) is
    ''' never cleared here.
    ''' </summary>
    Private Sub optRel_Click(ByRef Index As Short)
        Dim i As Short

        If Index < 8 Then
            For i = 8 To optRel.Count
                optRel(i).Value = False
            Next i
        Else
            For i = 1 To 7
                optRel(i).Value = False
            Next i
        End If

        ' For CST0013 and CST0015 the frame is hidden at load, so its enabled state is left alone;
        ' elsewhere it is disabled and then re-enabled only for Index 7.
        Select Case HSIS.CustomID
            Case "CST0013", "CST0015"
            Case Else
                fraTipoAvaliacao.Enabled = False

                Select Case Index
                    Case 7
                        fraTipoAvaliacao.Enabled = True
                    Case Else
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Reloads run on every entry into a tab so the lists reflect the current checks; tabs 8, 10
    ''' and the rest load nothing.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        Select Case SSTab1.Tab
            Case 7
                Call sCarregaCargos(lstCargo)
            Case 9
                Call sCarregaItensAvaliacao(lstItemAvaliacao)
            Case 8, 10
            Case 11
                Call sCarregaMedias(lstMedia)
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Lists enabled positions for the hierarchical levels checked in lstNivelHierarquico; with
    ''' none checked it clears the list and returns before any query.
    ''' </summary>
    Private Sub sCarregaCargos(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim CodNiveis As Short
        Dim CodNiv As String
        Dim cSQL As String

        CodNiv = ""
        cSQL = ""

        pLst.Clear()

        For CodNiveis = 0 To lstNivelHierarquico.ListCount - 1
            If lstNivelHierarquico.Selected(CodNiveis) Then
                ' Takes the text before the first hyphen and converts it with Val, so "   2 -
                ' Direção" gives "2"; two checked levels 2 and 15 build "2,15,".
                CodNiv = CodNiv & CStr(Val(Trim(Mid(lstNivelHierarquico.List(CodNiveis), 1, InStr(1, lstNivelHierarquico.List(CodNiveis), "-") - 1)))) & ","
            End If
        Next CodNiveis

        If Trim(CodNiv) = "" Then
            Exit Sub
        Else
            ' Drops the trailing comma, turning "2,15," into "2,15".
            CodNiv = VB.Left(CodNiv, VB6Methods.Len6(CodNiv) - 1)
        End If

        ' Joins level to activity group, group to position class by company and group, and class
        ' to position by company and position code.
        cSQL = "SELECT AVD_NIVEL_HIERARQUICO.CodNivel, CES_CARGO.CodCargo AS CCCodCargo, CES_CARGO.Denominacao AS CCDenom"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "AVD_NIVEL_HIERARQUICO, CES_GRUPO_ATIVIDADE, CES_CLASSE_CARGO, CES_CARGO"
        cSQL = cSQL & " WHERE "
        cSQL = cSQL & "AVD_NIVEL_HIERARQUICO.CodGrupo = CES_GRUPO_ATIVIDADE.CodGrupo"
        cSQL = cSQL & " AND "
        cSQL = cSQL & "CES_GRUPO_ATIVIDADE.CodEmpresa = CES_CLASSE_CARGO.CodEmpresa"
        cSQL = cSQL & " AND "
        cSQL = cSQL & "CES_GRUPO_ATIVIDADE.CodGrupo = CES_CLASSE_CARGO.CodGrupo"
        cSQL = cSQL & " AND "
        cSQL = cSQL & "CES_CLASSE_CARGO.CodEmpresa = CES_CARGO.CodEmpresa"
        cSQL = cSQL & " AND "
        cSQL = cSQL & "CES_CLASSE_CARGO.CodCargo = CES_CARGO.CodCargo"
        cSQL = cSQL & " AND "
        ' Doubling single quotes keeps the company code inside the SQL string literal.
        cSQL = cSQL & "CES_GRUPO_ATIVIDADE.CodEmpresa = '" & Replace(P_EmpCargo, "'", "''") & "'"
        cSQL = cSQL & " AND "
        ' A comma means several codes and uses IN; a single code uses equality, which returns the
        ' same rows.
        If InStr(1, CodNiv, ",") > 0 Then
            cSQL = cSQL & "AVD_NIVEL_HIERARQUICO.CodNivel IN (" & CodNiv & ")"
        Else
            cSQL = cSQL & "AVD_NIVEL_HIERARQUICO.CodNivel = " & CodNiv
        End If
        cSQL = cSQL & " AND "
        ' Only positions whose Habilitado is 0 are listed.
        cSQL = cSQL & "CES_CARGO.Habilitado = 0"
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "CodNivel, CES_CARGO.CodCargo ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)

        Do While Not rdoRec.EOF
            ' Each entry is level, position code padded or cut to exactly 8 characters, and a
            ' 70-character title, e.g. "A12" becomes "A12" plus five spaces.
            pLst.AddItem(oLib.CR_fAjustaDireita(rdoRec.Fields("CodNivel").Value, 4, "") & " - " & VB.Left(Trim(rdoRec.Fields("CCCodCargo").Value) & Space(8), 8) & " - " & VB.Left(Trim(rdoRec.Fields("CCDenom").Value) & Space(70), 70))
            rdoRec.MoveNext()
        Loop

' Reached both by falling through and by Resume from the handler; the Nothing check skips Close
' when the failure came before Execute assigned the recordset.
TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        ' vbIgnore resumes at the statement after the failing one; any other answer leaves through
        ' TrataSaida so the recordset is still closed.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaCargos")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Loads every competence, unfiltered, as a 4-wide code and a 70-character name;
    ''' sCarregaItensAvaliacao later parses these codes back out.
    ''' </summary>
    Private Sub sCarregaCompetencias(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim cSQL As String

        cSQL = "SELECT CodCompetencia, Denominacao"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "AVD_COMPETENCIA"
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "CodCompetencia ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)
        pLst.Clear()

        Do While Not rdoRec.EOF
            pLst.AddItem(oLib.CR_fAjustaDireita(rdoRec.Fields("CodCompetencia").Value, 4, "") & " - " & VB.Left(Trim(rdoRec.Fields("Denominacao").Value) & Space(70), 70))
            rdoRec.MoveNext()
        Loop

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaCompetencias")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Lists distinct editions newest first, trimmed.
    ''' </summary>
    Private Sub sCarregaEdicoes(ByRef pCmb As VB6ComboBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim cSQL As String

        cSQL = "SELECT DISTINCT Edicao"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "AVD_FICHA_HEADER"
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "Edicao DESC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)
        pCmb.Clear()

        If Not rdoRec.EOF Then

            Do While Not rdoRec.EOF
                pCmb.AddItem(Trim(rdoRec.Fields("Edicao").Value))
                rdoRec.MoveNext()
            Loop

            ' Set only when rows exist, so an empty table leaves the combo cleared and with no
            ' selection.
            pCmb.ListIndex = 0
        End If

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaEdicoes")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Company codes are padded or cut to 3 characters so the hyphen always sits at the same
    ''' column.
    ''' </summary>
    Private Sub sCarregaEmpresas(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim cSQL As String

        cSQL = "SELECT empCodEmpresa, empRazaoSocial"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "EMPRESA"
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "empCodEmpresa ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)
        pLst.Clear()

        Do While Not rdoRec.EOF
            pLst.AddItem(VB.Left(Trim(rdoRec.Fields("EmpCodEmpresa").Value) & Space(3), 3) & " - " & VB.Left(Trim(rdoRec.Fields("empRazaoSocial").Value) & Space(70), 70))
            rdoRec.MoveNext()
        Loop

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaEmpresas")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Filters by the session company HSIS.CodEmpresa and counts a null filHabilitado as enabled,
    ''' unlike the location and position queries.
    ''' </summary>
    Private Sub sCarregaFiliais(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim cSQL As String

        cSQL = "SELECT filNroFilial, filNomeFilial"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "FILIAL"
        cSQL = cSQL & " WHERE "
        cSQL = cSQL & "filCodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        cSQL = cSQL & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "filNroFilial ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)
        pLst.Clear()

        Do While Not rdoRec.EOF
            pLst.AddItem(oLib.CR_fAjustaDireita(rdoRec.Fields("FilNroFilial").Value, 4, "") & " - " & VB.Left(Trim(rdoRec.Fields("filNomeFilial").Value) & Space(40), 40))
            rdoRec.MoveNext()
        Loop

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaFiliais")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Lists evaluation items of the competencies checked in lstCompetencia, using the same hyphen
    ''' parsing and empty-selection exit as sCarregaCargos.
    ''' </summary>
    Private Sub sCarregaItensAvaliacao(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim CodCompet As Short
        Dim CodComp As String
        Dim cSQL As String

        CodComp = ""
        cSQL = ""
        pLst.Clear()

        For CodCompet = 0 To lstCompetencia.ListCount - 1
            If lstCompetencia.Selected(CodCompet) Then
                CodComp = CodComp & CStr(Val(Trim(Mid(lstCompetencia.List(CodCompet), 1, InStr(1, lstCompetencia.List(CodCompet), "-") - 1)))) & ","
            End If
        Next CodCompet

        If Trim(CodComp) = "" Then
            Exit Sub
        Else
            CodComp = VB.Left(CodComp, VB6Methods.Len6(CodComp) - 1)
        End If

        cSQL = "SELECT CodCompetencia, CodItem, Descricao01"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "AVD_COMPETENCIA_ITEM"
        cSQL = cSQL & " WHERE "
        If InStr(1, CodComp, ",") > 0 Then
            cSQL = cSQL & "AVD_COMPETENCIA_ITEM.CodCompetencia IN (" & CodComp & ")"
        Else
            cSQL = cSQL & "AVD_COMPETENCIA_ITEM.CodCompetencia = " & CodComp
        End If
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "CodCompetencia, CodItem ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)

        Do While Not rdoRec.EOF
            ' Each entry is competence code, item code, then the first description cut or padded
            ' to 40 characters.
            pLst.AddItem(oLib.CR_fAjustaDireita(rdoRec.Fields("CodCompetencia").Value, 4, "") & " - " & oLib.CR_fAjustaDireita(rdoRec.Fields("CodItem").Value, 4, "") & " - " & VB.Left(Trim(rdoRec.Fields("Descricao01").Value) & Space(40), 40))
            rdoRec.MoveNext()
        Loop

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaItensAvaliacao")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Filters by P_EmpLotac with quotes doubled and keeps only locations with lotHabilitado 0;
    ''' codes are padded or cut to 17 characters.
    ''' </summary>
    Private Sub sCarregaLotacoes(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim cSQL As String

        cSQL = "SELECT lotCodLotacao, lotDenominacao"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "LOTACAO"
        cSQL = cSQL & " WHERE "
        cSQL = cSQL & "lotCodEmpresa = '" & Replace(P_EmpLotac, "'", "''") & "'"
        cSQL = cSQL & " AND "
        cSQL = cSQL & "lotHabilitado = 0"
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "lotCodLotacao ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)

        pLst.Clear()

        Do While Not rdoRec.EOF
            pLst.AddItem(VB.Left(Trim(rdoRec.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & VB.Left(Trim(rdoRec.Fields("lotDenominacao").Value) & Space(70), 70))
            rdoRec.MoveNext()
        Loop

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaLotacoes")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Builds grade ranges from the tendencies checked in lstTendencia; with none checked the list
    ''' stays empty.
    ''' </summary>
    Private Sub sCarregaMedias(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim CodTend As Short
        Dim CodTendencia As String
        Dim cSQL As String

        CodTendencia = ""
        cSQL = ""
        pLst.Clear()

        For CodTend = 0 To lstTendencia.ListCount - 1
            If lstTendencia.Selected(CodTend) Then
                CodTendencia = CodTendencia & CStr(Val(Trim(Mid(lstTendencia.List(CodTend), 1, InStr(1, lstTendencia.List(CodTend), "-") - 1)))) & ","
            End If
        Next CodTend

        If Trim(CodTendencia) = "" Then
            Exit Sub
        Else
            CodTendencia = VB.Left(CodTendencia, VB6Methods.Len6(CodTendencia) - 1)
        End If

        cSQL = "SELECT NotaMinima, NotaMaxima"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "AVD_TENDENCIA"
        cSQL = cSQL & " WHERE "
        ' Always uses IN, which also accepts a single code such as "3".
        cSQL = cSQL & "AVD_TENDENCIA.CodTendencia IN (" & CodTendencia & ")"
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "CodTendencia ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)

        Do While Not rdoRec.EOF
            ' Each range is shown as minimum "a" maximum, e.g. 7 and 10 give "7 a 10".
            pLst.AddItem(rdoRec.Fields("NotaMinima").Value & " a " & rdoRec.Fields("NotaMaxima").Value)
            rdoRec.MoveNext()
        Loop

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaMedias")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Loads all hierarchical levels ordered by code; sCarregaCargos reads the codes back from
    ''' these entries.
    ''' </summary>
    Private Sub sCarregaNiveisHierarquicos(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim cSQL As String

        cSQL = "SELECT CodNivel, Denominacao"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "AVD_NIVEL_HIERARQUICO"
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "CodNivel ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)
        pLst.Clear()

        Do While Not rdoRec.EOF
            pLst.AddItem(oLib.CR_fAjustaDireita(rdoRec.Fields("CodNivel").Value, 4, "") & " - " & VB.Left(Trim(rdoRec.Fields("Denominacao").Value) & Space(70), 70))
            rdoRec.MoveNext()
        Loop

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaNiveisHierarquicos")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

    ''' <summary>
    ''' Situation codes are padded or cut to 2 characters and names to 50.
    ''' </summary>
    Private Sub sCarregaSituacoes(ByRef pLst As VB6CheckedListBox)
        On Error GoTo TrataErro

        Dim rdoRec As Recordset
        Dim cSQL As String

        cSQL = "SELECT cadCodDetAssunto, cadDenominacao"
        cSQL = cSQL & " FROM "
        cSQL = cSQL & "SITUACAO"
        cSQL = cSQL & " ORDER BY "
        cSQL = cSQL & "cadCodDetAssunto ASC"

        rdoRec = HSIS.BDConexao.Execute(cSQL)
        pLst.Clear()

        Do While Not rdoRec.EOF
            pLst.AddItem(VB.Left(Trim(rdoRec.Fields("cadCodDetAssunto").Value) & Space(2), 2) & " - " & VB.Left(Trim(rdoRec.Fields("cadDenominacao").Value) & Space(50), 50))
            rdoRec.MoveNext()
        Loop

TrataSaida:
        If Not rdoRec Is Nothing Then
            rdoRec.Close()
        End If
        rdoRec = Nothing

        Exit Sub

        '*** Trata erros inesperados ****************************************
TrataErro:

        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "sCarregaSituacoes")
            Case vbIgnore
                Resume Next
            Case Else
                Resume TrataSaida
        End Select

    End Sub

End Class
