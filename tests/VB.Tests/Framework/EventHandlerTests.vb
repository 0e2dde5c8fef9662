Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.Editor
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geodatabase
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap
Imports Esri.Dorvito.ArcGIS.Framework

Public Class EventHandlerTests
    <Fact>
    Public Sub DocumentAndMapEventsReachTheHandlersEvents()
        Dim app As New MxApplicationClass
        Dim ipDoc As IMxDocument = CType(app.Document, IMxDocument)
        Dim seen As New List(Of String)
        ' The handler wraps the application's document and map events as .NET events, and the test
        ' records each one it hears in the seen list.
        Dim handler As New MxdEventHandler(app)
        ' The " elsewhere" suffix would mark an added item reported for some view other than the
        ' document's active view; the expected list contains none.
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
        ' Opening a document is expected to give "close" before "open".
        app.OpenDocument("parcels.mxd")
        ' The map of the opened document is heard, so this gives "added Parcels".
        ipDoc.FocusMap.AddLayer(New FeatureLayerClass With {.Name = "Parcels"})
        ' A reference to the map is kept so a layer can still be added to it after it stops being
        ' the focus map.
        Dim ipLeft As IMap = ipDoc.FocusMap
        ipDoc.FocusMap = New MapClass
        ' The map left behind is no longer heard.
        ipLeft.AddLayer(New FeatureLayerClass With {.Name = "Roads"})
        ' The handler has followed the focus map to the new one, so only "added Wells" follows
        ' "view".
        ipDoc.FocusMap.AddLayer(New FeatureLayerClass With {.Name = "Wells"})
        Assert.Equal({"added Roads", "deleted Roads", "close", "open", "added Parcels", "view", "added Wells"}, seen)
    End Sub

    <Fact>
    Public Sub TheApplicationsEditorsEventsReachTheHandlersEvents()
        Dim app As New MxApplicationClass
        Dim editor As New EditorClass
        ' The editor is registered as an application extension, and AppHelper must find that same
        ' instance.
        app.Extensions.Add(editor)
        Assert.Same(editor, New AppHelper(app).Editor)
        Dim seen As New List(Of String)
        Dim handler As New EditorEventHandler(app)
        AddHandler handler.EditEvents_StartEditing, Sub(s, e) seen.Add("start" & If(e.Editor Is editor, "", " elsewhere"))
        AddHandler handler.EditEvents2_SaveEdits, Sub(s, e) seen.Add("save")
        AddHandler handler.EditEvents_StopEditing, Sub(s, e) seen.Add("stop " & e.SaveEdits)
        ' A temp file holding a small XML document is opened as the workspace to edit.
        Dim sData As String = Path.GetTempFileName()
        Call <Data><Wells/></Data>.Save(sData)
        Dim ipWorkspace As IWorkspace = New FileGDBWorkspaceFactoryClass().OpenFromFile(sData, 0)
        editor.StartEditing(ipWorkspace)
        ' Stopping without saving gives "stop False" and no "save"; the later StopEditing(True)
        ' gives "save" before "stop True".
        editor.StopEditing(False)
        editor.StartEditing(ipWorkspace)
        editor.StopEditing(True)
        Assert.Equal({"start", "stop False", "start", "save", "stop True"}, seen)
    End Sub

    <Fact>
    Public Sub CommandsOnTheHostsCommandBarsAreFoundByGuidOrProgIDAndRun()
        Dim app As New MxApplicationClass
        Dim ipDoc As IMxDocument = CType(app.Document, IMxDocument)
        ' Executing this command with "List By Source,Source" is expected to make "Source" the
        ' current contents view.
        Dim cmd As New ActivateContentsViewCMD
        cmd.OnCreate(app)
        cmd.SetParameters("List By Source,Source")
        ' The command is put on the document's command bars, which is where ManipulateCommandItems
        ' looks items up.
        CType(ipDoc.CommandBars, CommandBarsClass).Items.Add(New CommandItemClass(cmd))
        Dim pCommands As New ManipulateCommandItems(app)
        ' Lookup by the GUID string must return the item that wraps cmd.
        Dim ipItem As ICommandItem = pCommands.GetCommandItem("0b5bb735-1913-4829-8516-aa345d68923d")
        Assert.Same(cmd, ipItem.Command)
        ' The type's full name works as a ProgID and returns the same item.
        Assert.Same(ipItem, pCommands.GetCommandItem(GetType(ActivateContentsViewCMD).FullName))
        Assert.True(pCommands.ExecuteCommandItem(ipItem, "", "", ""))
        Assert.Equal("Source", ipDoc.CurrentContentsView.Name)
        ' A command that is no tool does not become the current one; one the host lacks is not run.
        Assert.False(pCommands.SetActiveTool(app, "0b5bb735-1913-4829-8516-aa345d68923d"))
        ' "esriArcMapUI.ZoomInTool" was never put on the command bars, so it is not found and not
        ' run.
        Assert.False(pCommands.ExecuteCommandItem("esriArcMapUI.ZoomInTool", "", "", ""))
    End Sub
End Class
