Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace StepDesigner
    <Collection("WinForms")>
    Public Class StepDesignerTests

        ''' <summary>
        ''' Menu looks up the inner grid named "PropertyGrid1" and returns the first context-menu
        ''' item whose text matches exactly; First throws if there is none.
        ''' </summary>
        Private Shared Function Menu(ByVal grid As StepPropertyGrid, ByVal sText As String) As MenuItem
            Dim pg As PropertyGrid = CType(grid.Controls.Find("PropertyGrid1", True)(0), PropertyGrid)
            Return pg.ContextMenu.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = sText)
        End Function

        <Fact>
        Public Sub StepEditedInTheGridIsUndoneAndRedone()
            WorkflowTree.TAHost.Install()
            Using frm As New Form, grid As New StepPropertyGrid With {.Dock = DockStyle.Fill}
                frm.Controls.Add(grid)
                frm.Show()
                Dim pStep As New StepInfo("Capture")
                grid.SelectedStep = pStep
                ' The grid writes an edited value through the property's descriptor.
                TypeDescriptor.GetProperties(pStep)("Name").SetValue(pStep, "Capture points")
                TypeDescriptor.GetProperties(pStep)("Name").SetValue(pStep, "Capture lines")
                Menu(grid, "Undo").PerformClick()
                Assert.Equal("Capture points", pStep.Name)
                Menu(grid, "Undo").PerformClick()
                Assert.Equal("Capture", pStep.Name)
                Menu(grid, "Undo").PerformClick()
                Assert.Equal("Capture", pStep.Name)
                Menu(grid, "Redo").PerformClick()
                Assert.Equal("Capture points", pStep.Name)
                Menu(grid, "Redo").PerformClick()
                Menu(grid, "Redo").PerformClick()
                Assert.Equal("Capture lines", pStep.Name)
            End Using
        End Sub

        <Fact>
        Public Sub ConfigFileIsSavedOpenedAndAppendedForItsVersionOnly()
            WorkflowTree.TAHost.Install()
            Dim cfg As StepConfiguration = StepConfiguration.Instance
            Using frm As New Form, grid As New StepPropertyGrid
                frm.Controls.Add(grid)
                frm.Show()
                ' sFile is saved with Zoom.Tool and the Roads layer, and sOther is saved after a
                ' clear with Pan.Tool alone.
                cfg.ClearAllContent()
                cfg.AddArcCommandItem("", New ArcCommandItemConfig("Zoom.Tool", "Tools", "Zoom In", "{1}", "Zoom", "", "", Nothing))
                cfg.AddLayerItem("Main map", New LayerItemConfig("Roads", "FeatureLayer", "Polyline"))
                Dim sFile As String = WorkflowTree.TAHost.TempFile("designer.xml"), sOther As String = WorkflowTree.TAHost.TempFile("other.xml")
                grid.SaveConfigFile(sFile)
                cfg.ClearAllContent()
                cfg.AddArcCommandItem("", New ArcCommandItemConfig("Pan.Tool", "Tools", "Pan", "{2}", "Pan", "", "", Nothing))
                grid.SaveConfigFile(sOther)
                ' The version is written as a CDATA element.
                Assert.Contains("<version><![CDATA[10.7.0.700]]></version>", File.ReadAllText(sFile))

                ' With False as the second argument, opening replaces the content, so only
                ' Zoom.Tool and Roads remain; with True, opening sOther adds Pan.Tool to them.
                Assert.True(grid.OpenConfigFile(sFile, False, False))
                Assert.Equal("Zoom.Tool", String.Join(",", cfg.GetAllCommandItems().Cast(Of ArcCommandItemConfig)().Select(Function(c) c.msProgId)))
                Assert.Equal("Roads", CType(cfg.GetLayerItems("Main map")(0), LayerItemConfig).LayerName)
                Assert.True(grid.OpenConfigFile(sOther, True, False))
                Assert.Equal("Pan.Tool,Zoom.Tool", String.Join(",", cfg.GetAllCommandItems().Cast(Of ArcCommandItemConfig)().Select(Function(c) c.msProgId).OrderBy(Function(s) s)))

                ' A file written for another build is refused and leaves the configuration as it was.
                Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\Applications\Desktop10.7\Task Assistant", "BuildNo", "701")
                ' Install runs again in Finally, so it follows the BuildNo change even when an
                ' assertion fails.
                Try
                    Assert.False(grid.OpenConfigFile(sFile, False, False))
                    ' The count stays 2, the Pan.Tool and Zoom.Tool left by the append.
                    Assert.Equal(2, cfg.GetAllCommandItems().Count)
                Finally
                    WorkflowTree.TAHost.Install()
                End Try
            End Using
        End Sub
    End Class
End Namespace
