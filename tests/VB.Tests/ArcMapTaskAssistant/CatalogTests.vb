Imports ESRI.ArcGIS.Catalog
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace ArcMapTaskAssistant
    ''' <summary>
    ''' Shares the WinForms collection, so these window tests do not run alongside the other form
    ''' tests.
    ''' </summary>
    <Collection("WinForms")>
    Public Class CatalogTests
        ''' <summary>
        ''' Gives the views only a path through FullName; the other members stay Nothing, which is
        ''' all Applies needs.
        ''' </summary>
        Private Class GxFile
            Implements IGxObject
            Public Sub New(ByVal sPath As String)
                FullName = sPath
            End Sub
            Public ReadOnly Property FullName As Object Implements IGxObject.FullName
            Public ReadOnly Property Name As String Implements IGxObject.Name
            Public ReadOnly Property ClassID As Object Implements IGxObject.ClassID
            Public ReadOnly Property InternalObjectName As ESRI.ArcGIS.esriSystem.IName Implements IGxObject.InternalObjectName
            Public Sub Refresh() Implements IGxObject.Refresh
            End Sub
        End Class

        <Fact>
        Public Sub CatalogPreviewsShowAWorkflowAndItsSummary()
            WorkflowTree.TAHost.Install()
            Dim sWorkflow As String = WorkflowTree.TAHost.TempFile("ta020gx.xml", WorkflowTree.TAHost.Workflow)
            Dim sOther As String = WorkflowTree.TAHost.TempFile("ta020gx.txt", "not a workflow")
            Dim preview As New TaskAssistantGxView
            ' Each view is activated before Applies and hWnd are used, here with no application or
            ' catalog.
            preview.Activate(Nothing, Nothing)
            Assert.False(preview.Applies(New GxFile(sOther)))
            ' Applies on a workflow file also loads it into the preview, since the tree shows its
            ' steps afterwards without any other call.
            Assert.True(preview.Applies(New GxFile(sWorkflow)))
            ' The view's hWnd is the handle of its TaskAssistant control, which Control.FromHandle
            ' turns back into the control.
            Dim ta As Esri.Dorvito.Apps.TaskAssistantSDK.TaskAssistant = CType(Windows.Forms.Control.FromHandle(New IntPtr(preview.hWnd)), Esri.Dorvito.Apps.TaskAssistantSDK.TaskAssistant)
            ' Names writes each node followed by its children in parentheses, separated by commas,
            ' down to the last level.
            Assert.Equal("Edit parcels(Select parcels,Split parcel(Draw the line))", WorkflowTree.TAHost.Names(ta.TreeView.Nodes))
            preview.Deactivate()

            Dim summary As New TaskAssistantSummaryGxView
            summary.Activate(Nothing, Nothing)
            ' The summary goes to the viewer's web browser, which shows nothing under Mono (no browser engine).
            Assert.True(summary.Applies(New GxFile(sWorkflow)))
            Assert.False(summary.Applies(New GxFile(sOther)))
            ' The summary view's window is a viewer form rather than a tree control.
            Assert.IsType(Of Esri.Dorvito.Apps.TaskAssistantSDK.frmTaskAssistantViewer)(Windows.Forms.Control.FromHandle(New IntPtr(summary.hWnd)))
            summary.Deactivate()
        End Sub
    End Class
End Namespace
