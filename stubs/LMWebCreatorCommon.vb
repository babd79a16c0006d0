' Stand-in for the host's LMWebCreatorCommon library: path helpers. basePath ends with a separator.
Namespace LMWebCreatorCommon

    Public Class PathUtilities
        ' An absolute path or a web address stays as it is; a relative one is joined to basePath.
        Public Shared Function FileToAbsolutePath(ByVal basePath As String, ByVal path As String) As String
            If path.Contains(":") OrElse path.StartsWith("\") OrElse path.StartsWith("/") Then Return path
            Return basePath & path
        End Function

        ' The rest of a path under basePath; any other path unchanged.
        Public Shared Function FileToRelatifPath(ByVal basePath As String, ByVal path As String) As String
            If path.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then Return path.Substring(basePath.Length)
            Return path
        End Function
    End Class

End Namespace
