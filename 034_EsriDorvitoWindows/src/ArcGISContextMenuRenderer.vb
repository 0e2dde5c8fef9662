''' <summary>The look of the ArcGIS tool bars, for context menus.</summary>
Public Class ArcGISContextMenuRenderer
    Inherits ArcGISToolstripRenderer
End Class
