Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Editor
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.GeoprocessingUI
Imports Esri.Dorvito.ArcGIS
Imports Esri.Dorvito.ArcGIS.Editing

''' <summary>
''' The constructor adds mEditor to mApp's extensions; the tests expect BaseEditor and Snapping
''' built from mApp to act on it, so they check mEditor directly.
''' </summary>
Public Class EditingTests
    ' The stand-in host with its editor, and a map of several layers.
    Private ReadOnly mApp As New MxApplicationClass
    Private ReadOnly mEditor As New EditorClass
    ''' <summary>
    ''' Layer 0 of the map that MapTests.WithLayers fills; the tests rely on its feature class
    ''' having a subtype named Local and a default subtype named Highway.
    ''' </summary>
    Private ReadOnly mipRoads As IFeatureLayer = CType(MapTests.WithLayers(CType(mApp.Document, IMxDocument).FocusMap).Layer(0), IFeatureLayer)

    Public Sub New()
        mApp.Extensions.Add(mEditor)
    End Sub

    ''' <summary>An edit task and a snap agent that an add-in registers in their component categories.</summary>
    <Guid("273dcb9b-e440-4f0a-8029-be9031036f30")>
    Public Class ReshapeTask
        Implements IEditTask
        Public ReadOnly Property Name As String Implements IEditTask.Name
            Get
                Return "Reshape Feature"
            End Get
        End Property
    End Class

    <Guid("c3d3772d-ff83-4056-ad87-2f4cbd27f94c")>
    Public Class SketchSnap
        Implements ISnapAgent
        Public ReadOnly Property Name As String Implements ISnapAgent.Name
            Get
                Return "Sketch Vertices"
            End Get
        End Property
    End Class

    ''' <summary>Registers the class in the component category (the registry key its installer writes) while the action runs.</summary>
    Private Shared Sub WhileRegistered(ByVal t As Type, ByVal sCATID As String, ByVal action As Action)
        ' The key comes from the class's GUID attribute in brace form; COM records a class's
        ' category as an Implemented Categories subkey named by the CATID.
        Dim sKey As String = "CLSID\" & t.GUID.ToString("B")
        ' SetValue creates each missing key on the way, and the empty value name writes the key's
        ' default value.
        Registry.SetValue("HKEY_CLASSES_ROOT\" & sKey & "\Implemented Categories\" & sCATID, "", "")
        Try
            action()
        Finally
            ' Runs even when the action throws, removing the whole CLSID key so the registration
            ' does not reach the other tests.
            Registry.ClassesRoot.DeleteSubKeyTree(sKey)
        End Try
    End Sub

    <Fact>
    Public Sub TheApplicationsEditorTakesARegisteredEditTaskAndATargetLayerWithItsSubtype()
        ' EditTasks creates its objects only while the class is registered, so the tasks are
        ' copied into the editor inside the action.
        WhileRegistered(GetType(ReshapeTask), MakeEditTask.EditTasksCATID, Sub() mEditor.Tasks.AddRange(New MakeEditTask().EditTasks().Values.Cast(Of IEditTask)()))
        Dim pEditor As New BaseEditor(mApp)
        ' SetEditTask compares names ignoring case, so the lower-case name selects the task named
        ' Reshape Feature.
        Assert.True(pEditor.SetEditTask("reshape feature"))
        Assert.Equal("Reshape Feature", mEditor.CurrentTask.Name)
        Assert.False(pEditor.SetEditTask("Mirror Features"))
        Assert.True(pEditor.SetTargetLayer(mipRoads, "Local"))
        Assert.Same(mipRoads, pEditor.TargetLayer)
        Assert.Equal("Local", pEditor.TargetLayerSubtype)
        ' An unknown subtype gives the class's default one.
        pEditor.SetTargetLayer(mipRoads, "Ramp")
        ' Ramp is not in LayerSubtypes, so SetTargetLayer keeps the number from
        ' FindDefaultSubTypeNumber, whose name is Highway.
        Assert.Equal("Highway", pEditor.TargetLayerSubtype)
        Assert.False(pEditor.IsEditing)
        mEditor.StartEditing(CType(mipRoads.FeatureClass, IDataset).Workspace)
        Assert.True(pEditor.IsEditing)
    End Sub

    <Fact>
    Public Sub RegisteredAndFeatureSnapAgentsAreAddedToTheEditorByName()
        Dim pSnapping As New Snapping(mApp)
        WhileRegistered(GetType(SketchSnap), MakeSnapAgent.SnapAgentsCATID, Sub()
                                                                                   ' The second call finds the agent through IndexOf
                                                                                   ' and returns; Midpoints is not a registered agent,
                                                                                   ' so only one is added.
                                                                                   pSnapping.AddSnapAgent("Sketch Vertices")
                                                                                   pSnapping.AddSnapAgent("Sketch Vertices")
                                                                                   pSnapping.AddSnapAgent("Midpoints")
                                                                               End Sub)
        Assert.Equal(1, mEditor.SnapAgentCount)
        Assert.Same(mEditor.SnapAgent(0), pSnapping.SnapAgent("SKETCH VERTICES"))
        ' The hit type is a bit set: vertex and endpoint are on, boundary is off, which
        ' FeatureSnapAgentProperties reads back as True, False, True.
        pSnapping.AddFeatureSnapAgent(mipRoads, esriGeometryHitPartType.esriGeometryPartVertex Or esriGeometryHitPartType.esriGeometryPartEndpoint)
        Dim bVertex, bEdge, bEnd As Boolean
        Assert.True(pSnapping.FeatureSnapAgentProperties(mipRoads, bVertex, bEdge, bEnd))
        Assert.Equal({True, False, True}, {bVertex, bEdge, bEnd})
        pSnapping.RemoveSnapAgent("sketch vertices")
        Assert.Null(pSnapping.SnapAgent("Sketch Vertices"))
        ' The feature snap agent added for the roads stays, so the count goes from two back to
        ' one.
        Assert.Equal(1, mEditor.SnapAgentCount)
    End Sub

    ''' <summary>
    ''' The ArcToolbox extension that ArcMap holds finds the tools of the system toolboxes (the sample one beside the
    ''' tests) and lists those toolboxes; a tool that it lacks is looked up in the folders given, by name and alias.
    ''' </summary>
    <Fact>
    Public Sub GeoprocessingToolsAreFoundThroughTheApplicationsArcToolboxExtensionAndInTheFoldersGiven()
        mApp.Extensions.Add(New ArcToolboxExtensionClass)
        Dim pItems As New ManipulateGPItems(mApp)
        ' A GUID in N format makes the folder name unique per run; the Finally block deletes it
        ' with its contents.
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "P040_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        Try
            File.WriteAllText(Path.Combine(sFolder, "Mine.tbx"), "<Toolbox alias=""mine""><Tool name=""Tidy""/></Toolbox>")
            Assert.Equal("ClearReplicationInfo", pItems.GetGPItem("ClearReplicationInfo", sFolder).Name)
            Assert.Equal("Tidy", pItems.GetGPItem("Tidy_mine", sFolder).Name)
            Assert.False(pItems.ExecuteGPItem("Buffer", sFolder))
            Dim names = pItems.GetArcToolboxToolboxes(sFolder).Values.Cast(Of ESRI.ArcGIS.Geoprocessing.IGPToolbox2).Select(Function(t) t.DisplayName)
            ' The names are sorted so the assertion does not rest on the dictionary's order.
            Assert.Equal({"Mine", "Workflow Manager Tools"}, names.OrderBy(Function(n) n))
        Finally
            Directory.Delete(sFolder, True)
        End Try
    End Sub
End Class
