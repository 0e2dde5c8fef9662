Namespace IO

    ''' <summary>Helpers for splitting and building file paths.</summary>
    Public NotInheritable Class FileName

        ''' <summary>True when the name holds a folder part.</summary>
        Public Shared Function HasPath(ByVal sFile As String) As Boolean
            Return Not String.IsNullOrEmpty(sFile) AndAlso Not String.IsNullOrEmpty(System.IO.Path.GetDirectoryName(sFile))
        End Function

        ''' <summary>The folder part of a file name, with or without a trailing separator.</summary>
        Public Shared Function GetPathFromFile(ByVal sFile As String, ByVal bTrailingSeparator As Boolean) As String
            Dim sPath As String = System.IO.Path.GetDirectoryName(sFile)
            Return If(bTrailingSeparator, EnsureHasTrailingSeparator(sPath), sPath)
        End Function

        ''' <summary>The name of the file without its folder.</summary>
        Public Shared Function GetFileNameFromPath(ByVal sFile As String) As String
            Return System.IO.Path.GetFileName(sFile)
        End Function

        ''' <summary>A new, empty temporary file; its full name.</summary>
        Public Shared Function GetTempFileName() As String
            Return System.IO.Path.GetTempFileName()
        End Function

        Public Shared Function GetTempPath() As String
            Return System.IO.Path.GetTempPath()
        End Function

        Public Shared Function EnsureHasTrailingSeparator(ByVal sPath As String) As String
            If sPath.EndsWith(System.IO.Path.DirectorySeparatorChar) OrElse sPath.EndsWith("\") Then Return sPath
            Return sPath & System.IO.Path.DirectorySeparatorChar
        End Function
    End Class

End Namespace
