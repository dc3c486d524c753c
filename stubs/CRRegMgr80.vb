' Stand-in for CRRegMgr80, the maker's registry library, which can't be had here. Values are kept
' in a text file (registro.txt) in the user's application-data folder, one "key=value" a line.
Namespace CRRegMgr80

    Public Module CRRegGlobais
        Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
        Public oRegistry As New CRRegistro
    End Module

    Public Class CRRegistro
        Public CR_HKEY As Integer
        Public CR_PermanentKey As String = ""
        Public CR_SubKey As String = ""

        Public Sub CR_GravaValor(ByVal pSecao As String, ByVal pChave As String, ByVal pValor As String)
            Dim sPasta As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "AvlDsp")
            Dim sArquivo As String = IO.Path.Combine(sPasta, "registro.txt")
            Dim sNome As String = String.Join("\", CR_HKEY.ToString("X"), CR_PermanentKey, CR_SubKey, pSecao, pChave) & "="
            IO.Directory.CreateDirectory(sPasta)
            Dim vLinhas As List(Of String) = If(IO.File.Exists(sArquivo), IO.File.ReadAllLines(sArquivo).ToList(), New List(Of String))
            vLinhas.RemoveAll(Function(l) l.StartsWith(sNome, StringComparison.OrdinalIgnoreCase))
            vLinhas.Add(sNome & pValor)
            IO.File.WriteAllLines(sArquivo, vLinhas)
        End Sub
    End Class

End Namespace
