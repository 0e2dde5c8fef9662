Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports Esri.Dorvito.ArcGIS.Framework

Public Class EventHandlerTests
    <Fact>
    Public Sub DocumentAndMapEventsReachTheHandlersEvents()
        Dim app As New MxApplicationClass
        Dim ipDoc As IMxDocument = CType(app.Document, IMxDocument)
        Dim seen As New List(Of String)
        Dim handler As New MxdEventHandler(app)
        AddHandler handler.ActiveViewEvents_ItemAdded, Sub(s, e) seen.Add("added " & CType(e.Item, ILayer).Name & If(e.ActiveView Is ipDoc.ActiveView, "", " elsewhere"))
        AddHandler handler.ActiveViewEvents_ItemDeleted, Sub(s, e) seen.Add("deleted " & CType(e.Item, ILayer).Name)
        AddHandler handler.DocumentEvents_ActiveViewChanged, Sub(s, e) seen.Add("view")
        AddHandler handler.DocumentEvents_CloseDocument, Sub(s, e) seen.Add("close")
        AddHandler handler.DocumentEvents_OpenDocument, Sub(s, e) seen.Add("open")

        Dim ipLayer As New FeatureLayerClass With {.Name = "Roads"}
        ipDoc.FocusMap.AddLayer(ipLayer)
        ipDoc.FocusMap.DeleteLayer(ipLayer)
        ' A change of view counts only once a document has been opened or made.
        ipDoc.FocusMap = New MapClass
        app.OpenDocument("parcels.mxd")
        ipDoc.FocusMap.AddLayer(New FeatureLayerClass With {.Name = "Parcels"})
        ipDoc.FocusMap = New MapClass
        ipDoc.FocusMap.AddLayer(New FeatureLayerClass With {.Name = "Wells"})
        Assert.Equal({"added Roads", "deleted Roads", "close", "open", "added Parcels", "view", "added Wells"}, seen)
    End Sub

    <Fact>
    Public Sub EditorEventsStopAtTheComClassThatFindsTheEditor()
        Assert.Throws(Of DllNotFoundException)(Function() New EditorEventHandler(New MxApplicationClass))
    End Sub
End Class
