Namespace IO

    ''' <summary>Reads and writes whole text files, and tells a file's dates.</summary>
    Public NotInheritable Class TextFileIO

        Public Shared Function GetFileAsString(ByVal sFile As String) As String
            Return System.IO.File.ReadAllText(sFile)
        End Function

        ''' <summary>Writes the text to the file, replacing what it held.</summary>
        Public Shared Sub PutFileAsString(ByVal sFile As String, ByVal sContent As String)
            System.IO.File.WriteAllText(sFile, sContent)
        End Sub

        ''' <summary>Gives the file's creation and last-write times as text.</summary>
        Public Shared Sub GetFileInfo(ByVal sFile As String, ByRef sCreated As String, ByRef sModified As String)
            sCreated = System.IO.File.GetCreationTime(sFile).ToString()
            sModified = System.IO.File.GetLastWriteTime(sFile).ToString()
        End Sub
    End Class

End Namespace
