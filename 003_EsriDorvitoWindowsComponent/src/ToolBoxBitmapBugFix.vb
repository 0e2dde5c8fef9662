''' <summary>
''' Declares an empty, assembly-internal class with no members or behavior.
''' </summary>
Friend Class ToolBoxBitmapBugFix
End Class
