' Wraps the document's table-of-contents view whose name matches a new TOCDisplayViewClass's name.
Imports Esri.Dorvito.Common.Logging
Imports ESRI.ArcGIS.ArcMapUI

Public Class TableOfContents
    Inherits DorvitoContentsView
    Public Sub New(ByVal ipMxd As IMxDocument)
        ' The new view only supplies the name; the base constructor throws if none matches.
        MyBase.New(ipMxd, CType(New TOCDisplayViewClass(), IContentsView).Name)
    End Sub

End Class
