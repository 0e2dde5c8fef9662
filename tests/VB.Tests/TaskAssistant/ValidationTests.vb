Imports System.Reflection
Imports System.Windows.Forms
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace WorkflowTree
    ''' <summary>
    ''' The WinForms collection groups these tests with the others that open forms.
    ''' </summary>
    <Collection("WinForms")>
    Public Class ValidationTests

        <Fact>
        Public Sub MissingDataFrameIsReportedAndFixed()
            ' StepConfiguration.Instance is a shared singleton, so it is cleared first to keep
            ' data frames from earlier tests out. "Main map" then becomes the only data frame the
            ' fix dialog can offer.
            StepConfiguration.Instance.ClearAllContent()
            StepConfiguration.Instance.AddDataframe(New DataFrameConfig("Main map"))
            ' frm starts as Nothing and is handed to TAHost.Open. The later frm.Dispose call
            ' relies on Open having set it.
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                ta.OpenWorkflow(TAHost.TempFile("validate.xml", TAHost.Workflow))
                ' ValidateNodes opens a frmValidate, which the next line finds by type among the
                ' open forms.
                ta.ValidateNodes()
                Dim dlg As frmValidate = Application.OpenForms.OfType(Of frmValidate)().Single()
                Dim items As TreeView = CType(dlg.Controls.Find("tvwStepItems", True)(0), TreeView)
                Dim bar As ToolStrip = CType(dlg.Controls.Find("tbarValidate", True)(0), ToolStrip)
                ' ToolStrip.OnItemClicked is protected, so it is invoked through reflection. This
                ' raises ItemClicked for the named button as a user click would, without needing a
                ' mouse.
                Dim click As Action(Of String) = Sub(sName) GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(bar, {New ToolStripItemClickedEventArgs(bar.Items(sName))})
                ' Before any filter, the step lists both a warning (no description) and an error
                ' (data frame 'Layers' is not among the configured ones). Contains only checks
                ' that this text is part of the Names result.
                Assert.Contains("Split parcel(Step 'Split parcel' has no description.,Data frame 'Layers' does not exist.)", TAHost.Names(items.Nodes))
                click("tbtnWarnings")
                ' Once tbtnWarnings is clicked, only the missing data frame message stays under
                ' the step.
                Assert.Equal("Split parcel(Data frame 'Layers' does not exist.)", TAHost.Names(items.Nodes))
                ' The handler is set up before the click that opens frmFixDataframe, so it is
                ' already in place when that dialog appears.
                AssociationTests.WhenShown(Of frmFixDataframe)(Sub(fix)
                                                                   ' Index 0 selects "Main map", the one data frame
                                                                   ' added at the start.
                                                                   CType(fix.Controls.Find("cmbDataFrames", True)(0), ComboBox).SelectedIndex = 0
                                                                   CType(fix.Controls.Find("btnOk", True)(0), Button).PerformClick()
                                                               End Sub)
                click("tbtnFixItem")
                ' The fix is written back into the StepInfo of the workflow tree's step, the
                ' second child of its root node.
                Assert.Equal("Main map", CType(ta.TreeView.Nodes(0).Nodes(1).Tag, StepInfo).DataFrame)
                dlg.Dispose()
                frm.Dispose()
            End Using
        End Sub
        <Fact>
        Public Sub MissingTemplateIsReplacedByATemplateOfTheLayers()
            Dim pLayer As New LayerItemConfig("Roads", "FeatureLayer", "Polyline")
            ' The layer gets two templates, so the fix dialog has a choice other than the first
            ' one.
            pLayer.AddTemplate(New TemplateItemConfig("Main road", Guid.Empty))
            pLayer.AddTemplate(New TemplateItemConfig("Side road", Guid.Empty))
            ' The dialog is created here but not shown; GetNewTemplate is what brings it up, and
            ' WhenShown drives it at that moment.
            Using dlg As New frmFixTemplate()
                AssociationTests.WhenShown(Of frmFixTemplate)(Sub(fix)
                                                                  Dim tree As TreeView = fix.Controls.Find("ctrlTemplates", True)(0).Controls.OfType(Of TreeView)().Single()
                                                                  Assert.Equal("Roads(Main road,Side road)", TAHost.Names(tree.Nodes))
                                                                  ' This selects "Side road", the second template
                                                                  ' under the "Roads" layer node.
                                                                  tree.SelectedNode = tree.Nodes(0).Nodes(1)
                                                                  CType(fix.Controls.Find("btnOk", True)(0), Button).PerformClick()
                                                              End Sub)
                ' GetNewTemplate receives the error text, a list holding the one layer, an empty
                ' list, and the template that can no longer be found.
                Dim pNew As StepTemplateInfo = dlg.GetNewTemplate("Template 'Old road' does not exist.", New ArrayList({pLayer}), New ArrayList(), New StepTemplateInfo("Main map", "Roads", "Old road"))
                ' The data frame and layer names carry over from the old template and only the
                ' template name comes from the selection. Joining the three names lets one assert
                ' check them all.
                Assert.Equal("Main map;Roads;Side road", pNew.DataFrameName & ";" & pNew.LayerName & ";" & pNew.TemplateName)
            End Using
        End Sub
    End Class
End Namespace
