' Stand-in for CRResMgr80, the maker's summary ("resumo") manager, which can't be had here: the
' lines a process writes go to a text file in CR_DirTemp, and CR_ExibeResumo shows that file.

Namespace CRResMgr80

    ''' <summary>How the file is named after CR_NomeArquivo.</summary>
    Public Enum crEnumRESNomeArquivo
        crResNomeNumerico = 0           ' name and the workstation number in four digits
        crResNArqCodigoData = 1         ' name, date and time
        CR_RES_Retorna_Codigo_Ent = 2   ' name and the company code
    End Enum

    Public Class CRGerenciadorResumos
        Public Property CR_DirTemp As String = ""
        Public Property CR_NroEstacao As Short
        Public Property CR_Titulo As String = ""
        Public Property CR_NomeArquivo As String = ""
        Public Property CR_Formato As crEnumRESNomeArquivo
        ' The summary file, named when the first line is written.
        Private mArquivo As String = ""

        Public Sub CR_GravaTexto(ByVal pLinha As String)
            If mArquivo = "" Then
                Dim sNome As String = CR_NomeArquivo
                Select Case CR_Formato
                    Case crEnumRESNomeArquivo.crResNArqCodigoData : sNome &= "_" & Now.ToString("yyyyMMdd_HHmmss")
                    Case crEnumRESNomeArquivo.CR_RES_Retorna_Codigo_Ent : sNome &= "_" & CRLgnMgr80.CRSessao.CodEmpresa
                    Case Else : sNome &= CR_NroEstacao.ToString("0000")
                End Select
                Dim sPasta As String = If(CR_DirTemp <> "", CR_DirTemp, Path.GetTempPath())
                Directory.CreateDirectory(sPasta)
                mArquivo = Path.Combine(sPasta, sNome & ".TXT")
                File.WriteAllText(mArquivo, If(CR_Titulo <> "", CR_Titulo & vbCrLf & vbCrLf, ""))
            End If
            File.AppendAllText(mArquivo, pLinha & vbCrLf)
        End Sub

        ''' <summary>Shows the summary written so far in a window.</summary>
        Public Sub CR_ExibeResumo(ByVal pExibe As Boolean)
            If Not pExibe Or mArquivo = "" Then Return
            Dim oJanela As New Form With {.Text = If(CR_Titulo <> "", CR_Titulo, "Resumo"), .Width = 640, .Height = 420}
            oJanela.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both, .Text = File.ReadAllText(mArquivo)})
            oJanela.Show()
        End Sub
    End Class

End Namespace
