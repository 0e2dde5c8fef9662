Imports System.Windows.Forms
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace WorkflowTree
    <Collection("WinForms")>
    Public Class WorkflowFileTests
        ''' <summary>
        ''' An older workflow format: a diventryform root, nested task_task elements, and a command
        ''' item with three semicolon-separated parts.
        ''' </summary>
        Private Const OldWorkflow As String =
            "<?xml version=""1.0""?><diventryform><task_task><name>Old workflow</name>" &
            "<task_task><name>Zoom</name><arcmapcmditem>Zoom.Tool;Tools;Zoom In</arcmapcmditem></task_task></task_task></diventryform>"

        <Fact>
        Public Sub OldWorkflowIsUpgradedThroughTheTransform()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                ta.OpenWorkflow(TAHost.TempFile("old.xml", OldWorkflow))
                ' The tree is built from the name elements, with "Old workflow" as the parent of
                ' "Zoom".
                Assert.Equal("Old workflow(Zoom)", TAHost.Names(ta.TreeView.Nodes))
                ' After the upgrade, the command item sits in CDATA and keeps only its first two
                ' parts, so "Zoom.Tool;Tools;Zoom In" becomes "Zoom.Tool;Tools".
                Assert.Contains("<arcmapcmditem><![CDATA[Zoom.Tool;Tools]]></arcmapcmditem>", ta.WorkflowXML)
                frm.Dispose()
            End Using
        End Sub

        <Fact>
        Public Sub CommandsNamedInATranslationFileAreRenamed()
            ' An extra translation file of an installed solution names an old ProgID prefix and its new one.
            Dim sDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ESRI", "Production10.7", "Transform")
            ' CreateDirectory does nothing if the folder already exists, so the test can run
            ' repeatedly.
            Directory.CreateDirectory(sDir)
            Dim sTranslation As String = Path.Combine(sDir, "tatest.xml")
            ' The first key is a prefix, so "Legacy.Edit.Split" keeps its "Split" ending. The
            ' second key gives a full value that replaces the whole "Legacy.Map;x;y" item.
            File.WriteAllText(sTranslation, "<translate><add key=""Legacy.Edit."" value=""Modern.Edit."" /><add key=""Legacy.Map"" value=""Modern.Map;Map;Map"" /></translate>")
            Dim frm As Form = Nothing
            Try
                Using ta As TaskAssistant = TAHost.Open(frm)
                    ta.OpenWorkflow(TAHost.TempFile("legacy.xml",
                        "<?xml version=""1.0""?><root><root_task><name>Legacy</name>" &
                        "<arcmapcmditem>Legacy.Edit.Split;Editor;Split</arcmapcmditem><arcmapcmditem>Legacy.Map;x;y</arcmapcmditem></root_task></root>"))
                    Dim sXml As String = ta.WorkflowXML
                    ' The renamed item keeps "Editor" as its second part and drops its third part,
                    ' just as the upgrade does without translation.
                    Assert.Contains("Modern.Edit.Split;Editor]]>", sXml)
                    ' Even the replacement value "Modern.Map;Map;Map" is cut back to two parts.
                    Assert.Contains("Modern.Map;Map]]>", sXml)
                    ' No item that starts with an old prefix is left anywhere in the upgraded XML.
                    Assert.DoesNotContain("Legacy.", sXml)
                End Using
            Finally
                ' The translation file is removed even when an assert fails, so later workflow
                ' tests don't pick it up.
                File.Delete(sTranslation)
                frm.Dispose()
            End Try
        End Sub

        <Fact>
        Public Sub WorkflowSummaryIsPrintedThroughTheStyleSheet()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                Dim sFile As String = TAHost.TempFile("print.xml", TAHost.Workflow)
                ' With False, the HTML shows the step name in bold along with its description text
                ' and has no checkboxes.
                Dim sHtml As String = ta.TransformWorkflow(sFile, False)
                Assert.Contains("<b>Split parcel</b>", sHtml)
                Assert.Contains("Pick the parcels", sHtml)
                Assert.DoesNotContain("checkbox", sHtml)
                ' With True, the same workflow is rendered with checkbox inputs.
                Assert.Contains("type=""checkbox""", ta.TransformWorkflow(sFile, True))
                frm.Dispose()
            End Using
        End Sub
    End Class
End Namespace
