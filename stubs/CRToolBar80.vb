' Stand-in for CRToolBar80, the maker's record toolbar control, which can't be had here: a row of
' buttons (Inclui, Edita, Exclui, Salva, Cancela, Seleciona, Imprime, Sai) whose click raises
' Clicado with the button's Key. CR_SetBarra sets them all at once, one digit a place in that
' order: 0 hidden, 1 enabled, 2 disabled. Button ids are the place plus 2 (Inclui 3 ... Imprime 9);
' Sai, always there, is 1. Places 8 and 9 (ids 10 and 11) no form shows: they hold no button.
' Art is a blank placeholder.

Namespace CRToolBar80

    ''' <summary>Button ids, in each spelling of the program, with the button its code means.</summary>
    Public Enum crEnumTBBotoes
        T_SAI = 1
        ' Inclui
        Inclui = 3
        tbInsert = 3
        ' Edita; also where a loaded row is opened for editing (a grid double click, a chosen period)
        crEdita = 4
        crEdit = 4
        Edita = 4
        CR_EDITA = 4
        crTBEdita = 4
        vbXTBEdita = 4
        CR_TB_Edita = 4
        CR_TB_Editar = 4
        CR_botao_EDIT = 4
        crTBAltera = 4
        crTBALTERAR = 4
        TBAlterar = 4
        TBBAlterar = 4
        crbtnAlterar = 4
        crEnumTBBotaoAltera = 4
        crTBInformacao = 4
        EXCLUSAO = 4
        btTBDetalhes = 4
        tbSelect = 4
        ' Salva; also what a change of a field enables with Cancela
        crTBSalva = 6
        btTBSalva = 6
        vbTBSalva = 6
        tbbSALVA = 6
        vbXTBAtualiza = 6
        crTBBotCancelar = 6
        ' Cancela; also the reset after a save or a delete (crTBBOTAOSALVA in the survey control),
        ' a "No", a blank grid row clicked or leaving the edit tab (TBIncluir, crTBINCLUIR and
        ' crEnumTBBotaoNovo where the sibling forms name their cancel button)
        TBIncluir = 7
        crTBINCLUIR = 7
        crEnumTBBotaoNovo = 7
        crCancela = 7
        crTBCancela = 7
        crTBBOTAOSALVA = 7
        crCANCEL = 7
        Cancela = 7
        CR_CANCELA = 7
        crxbCancela = 7
        vbXTBCancela = 7
        CR_botao_CANCEL = 7
        CR_TB_Cancela = 7
        vbTBCancela = 7
        tbbCANCELA = 7
        crbtnCancelar = 7
        TBBCancel2 = 7
        btBot_cancela = 7
        crTBNao = 7
        btTBNovo = 7
        MONTA_CONSULTA = 7
        crTBBotExcluirNo = 7
        Movimentacao = 7
        tbRefresh = 7
        ' Seleciona
        crSeleciona = 8
        crxbSeleciona = 8
        crtbSeleciona = 8
        ' Imprime
        TBImprimir = 9
        ' Place 8, which no form shows
        CR_botao_ANT = 10
    End Enum

    ''' <summary>The state CR_SetBotao gives a button (the digits of CR_SetBarra).</summary>
    Public Enum crEnumTBBotaoStatus
        TBHabilitado = 1
        vbTBHabilitado = 1
        crSTATTBHabilitado = 1
        crTBAtiva = 1
        crBotHabilitado = 1
        TBDesabilitado = 2
    End Enum

    ''' <summary>Button ids the program names outside the enum.</summary>
    Public Module CRToolBarBotoes
        Public Const CR_Clicar As crEnumTBBotoes = crEnumTBBotoes.Cancela
        Public Const CR_Alterar As crEnumTBBotoes = crEnumTBBotoes.Edita
    End Module

    Public Class CRTBAR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Clicado(ByVal Button As VBLibrary.VB6Button)

        ' The keys of the places of CR_SetBarra, in order, then Sai.
        Private Shared ReadOnly mChaves() As String = {"INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "SELECT", "IMPRIME", "SAI"}
        Private Shared ReadOnly mTitulos() As String = {"Inclui", "Edita", "Exclui", "Salva", "Cancela", "Seleciona", "Imprime", "Sai"}
        ' No art: each button shows a blank frame.
        Private Shared ReadOnly mImagem As Bitmap = Moldura()
        Private ReadOnly mBarra As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
        Private mEstados As String = "0000000"
        Private mPermiteSelecao As Boolean
        ' Keys whose Clicado is running: a click that comes back to it from its own handler
        ' (Sai, whose Unload asks the form's QueryUnload to click Sai) does nothing.
        Private ReadOnly mEmCurso As New List(Of String)

        Public Property AutoRedraw As Boolean
        Public Property ScaleMode As VBLibrary.VBRUN.ScaleModeConstants
        Public Property CR_ModeloNovo As Boolean

        Public Sub New()
            For i As Integer = 0 To mChaves.Length - 1
                Dim sChave As String = mChaves(i)
                Dim oBotao As New ToolStripButton(mTitulos(i), mImagem) With {.Name = sChave, .ToolTipText = mTitulos(i), .DisplayStyle = ToolStripItemDisplayStyle.Image}
                AddHandler oBotao.Click, Sub() Clica(sChave)
                mBarra.Items.Add(oBotao)
            Next
            Controls.Add(mBarra)
            Aplica()
        End Sub

        Public Property Align As VBLibrary.VBRUN.AlignConstants
            Get
                Return If(Dock = DockStyle.Top, VBLibrary.VBRUN.AlignConstants.vbAlignTop, 0)
            End Get
            Set(ByVal Value As VBLibrary.VBRUN.AlignConstants)
                If Value = VBLibrary.VBRUN.AlignConstants.vbAlignTop Then Dock = DockStyle.Top
            End Set
        End Property

        ''' <summary>Shows Seleciona (as its digit says) only on a form opened to pick a record.</summary>
        Public Property CR_PermiteSelecao As Boolean
            Get
                Return mPermiteSelecao
            End Get
            Set(ByVal Value As Boolean)
                mPermiteSelecao = Value
                Aplica()
            End Set
        End Property

        ''' <summary>The state of every place, one digit each (0 hidden, 1 enabled, 2 disabled);
        ''' places left out are hidden, places past the seventh hold no button.</summary>
        Public Sub CR_SetBarra(ByVal pEstados As String)
            mEstados = Strings.Left(pEstados & "0000000", 7)
            Aplica()
        End Sub

        Public Sub CR_SetBotao(ByVal pBotao As crEnumTBBotoes, ByVal pStatus As crEnumTBBotaoStatus)
            Dim i As Integer = pBotao - 3
            If i < 0 Or i > 6 Then Return
            ' True (-1) enables too.
            Mid(mEstados, i + 1, 1) = If(pStatus = 0, "0", If(pStatus = 2, "2", "1"))
            Aplica()
        End Sub

        Public Function CR_BotaoAtivo(ByVal pBotao As crEnumTBBotoes) As Boolean
            Dim oBotao As ToolStripItem = Botao(pBotao)
            Return oBotao IsNot Nothing AndAlso oBotao.Available AndAlso oBotao.Enabled
        End Function

        ''' <summary>Clicks a button as the user does: a hidden or disabled one does nothing.</summary>
        ''' <summary>Clicks the button from code: it reaches Clicado even when hidden or disabled,
        ''' but SELECT only when the form allows selection.</summary>
        Public Sub CR_ClicaBotao(ByVal pBotao As crEnumTBBotoes)
            Dim oBotao As ToolStripItem = Botao(pBotao)
            If oBotao Is Nothing OrElse (oBotao.Name = "SELECT" And Not mPermiteSelecao) Then Return
            Clica(oBotao.Name, True)
        End Sub

        Public Sub CR_MostraTitulo(ByVal pMostra As Boolean)
            For Each oBotao As ToolStripItem In mBarra.Items
                oBotao.DisplayStyle = If(pMostra, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            Next
        End Sub

        Private Function Botao(ByVal pBotao As crEnumTBBotoes) As ToolStripItem
            If pBotao = crEnumTBBotoes.T_SAI Then Return mBarra.Items("SAI")
            If pBotao < 3 Or pBotao > 9 Then Return Nothing
            Return mBarra.Items(pBotao - 3)
        End Function

        Private Sub Aplica()
            For i As Integer = 0 To 6
                Dim oBotao As ToolStripItem = mBarra.Items(i)
                oBotao.Available = Mid(mEstados, i + 1, 1) <> "0" And (i <> 5 Or mPermiteSelecao)
                oBotao.Enabled = Mid(mEstados, i + 1, 1) = "1"
            Next
        End Sub

        Private Sub Clica(ByVal pChave As String, Optional ByVal pCodigo As Boolean = False)
            Dim oBotao As ToolStripItem = mBarra.Items(pChave)
            If (Not pCodigo And (Not oBotao.Available Or Not oBotao.Enabled)) Or mEmCurso.Contains(pChave) Then Return
            mEmCurso.Add(pChave)
            Try
                RaiseEvent Clicado(New VBLibrary.VB6Button With {.Key = pChave})
            Finally
                mEmCurso.Remove(pChave)
            End Try
        End Sub

        Private Shared Function Moldura() As Bitmap
            Dim oImagem As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(oImagem)
                g.DrawRectangle(Pens.Gray, 0, 0, 15, 15)
            End Using
            Return oImagem
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
