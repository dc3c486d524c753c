' Stand-in for CRPLst80, the maker's pick-list control, which can't be had here. Ativa runs the
' caller's query (Campo1, Campo2 FROM Sql, ordered by SqlOrdCod; by SqlOrdAlfa when the user
' clicks the second column) and shows its rows in a modal list; the row picked comes back in
' Retorno1/Retorno2 with Change(Indice, True), a cancel with Change(Indice, False).

Namespace CRPLst80

    ''' <summary>The list kinds: Logico lists the first two columns of the table named in Sql;
    ''' every other spelling lists Campo1 and Campo2 of the FROM/WHERE fragment in Sql.</summary>
    Public Enum crEnumTipoPickList
        crPLTVariavel = 0
        PLstCodigo = 0
        plBasedeDados = 0
        vbPLTStrings = 0
        crListaSimples = 0
        Logico = 1
    End Enum

    Public Class PL
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Change(ByVal Indice As Short, ByVal Status As Boolean)
        Public Event TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String)

        Public Property AutoRedraw As Boolean
        Public Property KeyPreview As Boolean
        Public Property DBConexao As ADODB.Connection
        Public Property DBClasse As Short
        Public Property Indice As Short
        Public Property Tipo As crEnumTipoPickList
        Public Property Titulo As String = ""
        Public Property TituloCol1 As String = ""
        Public Property TituloCol2 As String = ""
        Public Property Campo1 As String = ""
        Public Property Campo2 As String = ""
        Public Property Sql As String = ""
        Public Property SqlOrdCod As String = ""
        Public Property SqlOrdAlfa As String = ""
        Public Property Retorno1 As String = ""
        Public Property Retorno2 As String = ""

        Public Property InvisibleAtRuntime As Boolean
            Get
                Return Not Visible
            End Get
            Set(ByVal Value As Boolean)
                Visible = Not Value
            End Set
        End Property

        Public Sub Ativa()
            Dim oLista As New CRLista(If(Titulo = "", "Seleção", Titulo), If(TituloCol1 = "", "Código", TituloCol1), If(TituloCol2 = "", "Descrição", TituloCol2))
            oLista.Recarrega = AddressOf Consulta
            Try
                oLista.Preenche(Consulta(False))
            Catch ex As Exception
                RaiseEvent TrapError(Tipo, Err.Number, ex.Message, "PL.Ativa")
                Return
            End Try
            Dim bEscolheu As Boolean = oLista.Escolhe(Retorno1, Retorno2)
            If Not bEscolheu Then
                Retorno1 = ""
                Retorno2 = ""
            End If
            RaiseEvent Change(Indice, bEscolheu)
        End Sub

        Private Function Consulta(ByVal pAlfa As Boolean) As ADODB.Recordset
            Dim sSql As String
            If Tipo = crEnumTipoPickList.Logico Then
                sSql = "SELECT * FROM " & Sql & " ORDER BY " & If(pAlfa, 2, 1)
            Else
                Dim sOrdem As String = Trim(If(pAlfa, SqlOrdAlfa, SqlOrdCod))
                If sOrdem <> "" And Not sOrdem.StartsWith("ORDER BY", StringComparison.OrdinalIgnoreCase) Then sOrdem = "ORDER BY " & sOrdem
                sSql = "SELECT " & Campo1 & ", " & Campo2 & " FROM " & Sql & " " & sOrdem
            End If
            Return If(DBConexao, CRSessao.BDConexao).Execute(sSql)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The modal list of the pick list and of the person selector: two columns, OK
    ''' (or a double click) picks the row chosen, Cancel picks none.</summary>
    Friend Class CRLista
        Inherits Form

        Private ReadOnly mLista As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
        ' Reads the rows again in the order of a column (True: the second).
        Friend Recarrega As Func(Of Boolean, ADODB.Recordset)

        Friend Sub New(ByVal pTitulo As String, ByVal pColuna1 As String, ByVal pColuna2 As String)
            Name = "CRLista"
            Text = pTitulo
            Size = New Size(460, 380)
            StartPosition = FormStartPosition.CenterScreen
            MinimizeBox = False
            ShowInTaskbar = False
            mLista.Columns.Add(pColuna1, 100)
            mLista.Columns.Add(pColuna2, 320)
            Dim oOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
            Dim oCancela As New Button With {.Text = "Cancela", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
            Dim oRodape As New Panel With {.Dock = DockStyle.Bottom, .Height = 28}
            oRodape.Controls.AddRange({oOk, oCancela})
            Controls.AddRange({mLista, oRodape})
            AcceptButton = oOk
            CancelButton = oCancela
            AddHandler mLista.DoubleClick, Sub() If mLista.SelectedItems.Count > 0 Then DialogResult = DialogResult.OK
            AddHandler mLista.ColumnClick, Sub(s As Object, e As ColumnClickEventArgs) Preenche(Recarrega(e.Column = 1))
        End Sub

        Friend Sub Preenche(ByVal pRs As ADODB.Recordset)
            mLista.Items.Clear()
            Do Until pRs.EOF
                mLista.Items.Add(New ListViewItem({"" & pRs.Fields(0).Value, "" & pRs.Fields(1).Value}))
                pRs.MoveNext()
            Loop
            If mLista.Items.Count > 0 Then mLista.Items(0).Selected = True
        End Sub

        ''' <summary>Shows the list; True with the row's two columns when the user picked one.</summary>
        Friend Function Escolhe(ByRef pCodigo As String, ByRef pDescricao As String) As Boolean
            Dim bEscolheu As Boolean = ShowDialog() = DialogResult.OK AndAlso mLista.SelectedItems.Count > 0
            If bEscolheu Then
                pCodigo = mLista.SelectedItems(0).Text
                pDescricao = mLista.SelectedItems(0).SubItems(1).Text
            End If
            Dispose()
            Return bEscolheu
        End Function
    End Class

End Namespace
