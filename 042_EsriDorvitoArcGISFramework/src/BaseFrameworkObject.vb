Imports Esri.Dorvito.Common.Logging

''' <summary>
''' Base of the objects that the host creates by their registered class (commands, dockable windows): the
''' images that ship in the derived class's assembly, and logging.
''' </summary>
Public MustInherit Class BaseFrameworkObject

    ''' <summary>
    ''' An image embedded in the assembly of the derived class, by its file name, e.g. "Help16.png";
    ''' Nothing when the assembly holds no such image.
    ''' </summary>
    Protected Function GetBitmap(ByVal sImageName As String) As System.Drawing.Bitmap
        Dim asm As System.Reflection.Assembly = Me.GetType().Assembly
        For Each sResource As String In asm.GetManifestResourceNames()
            If sResource.Equals(sImageName, StringComparison.OrdinalIgnoreCase) OrElse sResource.EndsWith("." & sImageName, StringComparison.OrdinalIgnoreCase) Then
                Return New System.Drawing.Bitmap(asm.GetManifestResourceStream(sResource))
            End If
        Next
        Return Nothing
    End Function

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class
