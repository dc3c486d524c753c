''' <summary>
''' Turns a path on a mapped drive letter into its network form by asking mpr.dll's
''' WNetGetConnection for the drive's remote name and appending the rest of the full path; anything
''' else comes back unchanged.
''' </summary>
Module Pathing
    Declare Unicode Function WNetGetConnection Lib "mpr.dll" Alias _
        "WNetGetConnection" (ByVal localName As String, _
        ByVal remoteName As System.Text.StringBuilder, _
        ByRef length As Integer) As Integer

    Public Function GetUNCPath2(ByVal originalPath As String) As String
        ' Return result in string builder.
        Dim sb As New System.Text.StringBuilder(512)
        ' Passed by reference so the call knows the builder's capacity.
        Dim size As Integer = sb.Capacity
        Dim nl As String
        ' Look for the ":" in the path. 
        If originalPath.Length >= 2 AndAlso originalPath(1) = ":"c Then
            Dim firstChar As Char = originalPath(0)
            If (firstChar >= "a"c AndAlso firstChar <= "z"c) OrElse _
                (firstChar >= "A"c AndAlso firstChar <= "Z"c) Then
                Dim error1 As Integer = WNetGetConnection( _
                    originalPath.Substring(0, 2), sb, size)
                ' Nonzero means no remote name was obtained, so the original path is returned.
                If error1 = 0 Then
                    Dim di As New System.IO.DirectoryInfo(originalPath)
                    ' Substring(2) drops the drive prefix, so "Z:\docs\a.txt" becomes
                    ' "\docs\a.txt" after the remote name.
                    Dim dirName As String = System.IO.Path.GetFullPath(originalPath).Substring(2)
                    nl = sb.ToString().Trim() + dirName
                    Return nl
                End If
            End If
        End If
        ' Not a network drive
        nl = originalPath
        Return nl
    End Function
End Module
