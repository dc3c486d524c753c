' Stand-in for CRRelMgr80, the maker's report manager over a report renderer, which can't be had
' here and is not rebuilt. It takes the program's request (report file, logon, selection formula,
' formulas) and on Action(1) writes it plainly to a text file in the session's temporary folder
' and shows it in a window. The data the program prepares for a report stays in the database.

Namespace CRRelMgr80

    Public Class CRGerenciadorRelatorios
        Public Property ReportFileName As String = ""
        Public Property SelectionFormula As String = ""
        Public Property SubreportToChange As String = ""
        Public Property TituloJanela As String = ""
        Private ReadOnly mFormulas As New SortedDictionary(Of Integer, String)
        Private mFonteDados As String = ""
        Private mCodErro As Integer
        Private mMsgErro As String = ""

        Public ReadOnly Property CodErro As Integer
            Get
                Return mCodErro
            End Get
        End Property

        Public ReadOnly Property MsgErro As String
            Get
                Return mMsgErro
            End Get
        End Property

        Public Sub LogOnServer(ByVal pFonteDados As String, ByVal pUsuario As String, ByVal pSenha As String)
            mFonteDados = pFonteDados
        End Sub

        Public Sub SetFormula(ByVal pFormula As String, ByVal pIndice As Integer)
            mFormulas(pIndice) = pFormula
        End Sub

        Public Sub ClearSubRelatorios()
            SubreportToChange = ""
        End Sub

        ''' <summary>Action 1 (preview): writes and shows the request; True when it was written,
        ''' False with CodErro/MsgErro when it could not be.</summary>
        Public Function Action(ByVal pAcao As Integer) As Boolean
            mCodErro = 0
            mMsgErro = ""
            If Trim(ReportFileName) = "" Then
                mCodErro = 20504
                mMsgErro = "Nome do relatório não informado."
                Return False
            End If
            Dim oTexto As New Text.StringBuilder
            oTexto.AppendLine("Relatório: " & Path.GetFileName(ReportFileName.Replace("\"c, "/"c)))
            If TituloJanela <> "" Then oTexto.AppendLine("Título: " & TituloJanela)
            If mFonteDados <> "" Then oTexto.AppendLine("Fonte de dados: " & mFonteDados)
            oTexto.AppendLine("Seleção: " & SelectionFormula)
            For Each oFormula As KeyValuePair(Of Integer, String) In mFormulas
                oTexto.AppendLine("Fórmula " & oFormula.Key & ": " & oFormula.Value)
            Next
            Try
                Dim sPasta As String = If(CRSessao.DiretorioTemp <> "", CRSessao.DiretorioTemp, Path.GetTempPath())
                Directory.CreateDirectory(sPasta)
                File.WriteAllText(Path.Combine(sPasta, Path.GetFileNameWithoutExtension(ReportFileName.Replace("\"c, "/"c)) & ".txt"), oTexto.ToString())
            Catch ex As Exception
                mCodErro = 20500
                mMsgErro = ex.Message
                Return False
            End Try
            Dim oJanela As New Form With {.Text = If(TituloJanela <> "", TituloJanela, "Relatório"), .Width = 640, .Height = 420}
            oJanela.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both, .Text = oTexto.ToString()})
            oJanela.Show()
            Return True
        End Function
    End Class

    ''' <summary>The report helpers, called bare or through the object CR77LibRelats.</summary>
    Public Module CRRelats
        Public ReadOnly CR77LibRelats As New CRLibRelats

        ''' <summary>Sets the title of the report's preview window.</summary>
        Public Sub CR_s77SetRPreviewDim(ByVal pRelatorio As CRGerenciadorRelatorios, ByVal pTitulo As String)
            pRelatorio.TituloJanela = pTitulo
        End Sub
    End Module

    Public Class CRLibRelats
        Public Sub CR_s77SetRPreviewDim(ByVal pRelatorio As CRGerenciadorRelatorios, ByVal pTitulo As String)
            CRRelats.CR_s77SetRPreviewDim(pRelatorio, pTitulo)
        End Sub
    End Class

End Namespace
