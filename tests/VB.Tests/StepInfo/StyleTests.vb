Imports System.Drawing
Imports System.Windows.Forms
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace StepModel
    ''' <summary>
    ''' Checks the style and step configuration code through its file and XML round trips: styles
    ''' are exported and then imported by selection, a style file must not create types that are not
    ''' styles, a style is saved to a file that does not exist yet, escaped ampersands in step
    ''' commands, target layers and config entries survive a write and reread, and a chosen
    ''' composite template passes validation. The WinForms collection makes xUnit run these tests
    ''' one at a time with the other test classes in that collection. Dialog steps use
    ''' AssociationTests.WhenShown, whose timer acts on the form while ShowDialog blocks.
    ''' </summary>
    <Collection("WinForms")>
    Public Class StyleTests

        <Fact>
        Public Sub StylesExportedToAFileAreImportedBySelection()
            ' Both styles get the same dark red font colour, so the import check can show that the
            ' colour came back from the file.
            Dim pStyles As New StepInfoStyleList()
            For Each sName As String In {"Review", "Survey"}
                Dim pStyle As StepInfoStyle = ReadWriteStepInfoStyle.MakeStyle(sName, True)
                pStyle.FontColor = Color.DarkRed
                pStyles.Add(pStyle)
            Next
            ' TempFile without content only builds a path in the shared temp folder; the export is
            ' what writes the file.
            Dim sFile As String = WorkflowTree.TAHost.TempFile("export.TMStyle")
            Assert.True(ReadWriteStepInfoStyle.ExportStylesToFile(pStyles, sFile))

            ' The dialog is filled from what the reader returns, so the listed names show what
            ' came back from the file.
            Dim dlg As New frmImportExportStyles(ReadWriteStepInfoStyle.ReadStylesFromFile(sFile))
            Dim sListed As String = Nothing
            ' The handler must be registered before ShowDialog, because ShowDialog does not return
            ' until the dialog closes; the timer tick runs inside the dialog's message loop.
            WorkflowTree.AssociationTests.WhenShown(Of frmImportExportStyles)(
                Sub(frm)
                    Dim tree As TreeView = CType(frm.Controls.Find("tvwStyles", True)(0), TreeView)
                    ' Names joins the node texts with commas, so two top-level styles give
                    ' "Review,Survey".
                    sListed = WorkflowTree.TAHost.Names(tree.Nodes)
                    ' Clear All comes first so that only the checked second node, Survey, is
                    ' selected; ShowDialog at 31 returns only once the import click closes the
                    ' dialog.
                    CType(frm.Controls.Find("btnClearAll", True)(0), Button).PerformClick()
                    tree.Nodes(1).Checked = True
                    CType(frm.Controls.Find("btnImportExport", True)(0), Button).PerformClick()
                End Sub)
            dlg.ShowDialog()
            Assert.Equal("Review,Survey", sListed)
            ' Single throws unless exactly one style was selected.
            Dim pImported As StepInfoStyle = dlg.SelectedStyles().Cast(Of StepInfoStyle)().Single()
            Assert.Equal("Survey", pImported.Name)
            ' ToArgb is compared because Color equality also compares the known-colour name, which
            ' a colour read back from a file need not carry.
            Assert.Equal(Color.DarkRed.ToArgb(), pImported.FontColor.ToArgb())
            dlg.Dispose()

            Dim mgr As New StyleManager()
            mgr.Initialize(True)
            ' The manager reads the same exported file, which shows that the export format is also
            ' what StyleManager reads.
            Assert.True(mgr.ReadStyleFile(sFile, True, False))
            Assert.True(mgr.StyleExists("Review"))
            Assert.NotNull(mgr.TaskStyle)
        End Sub

        ' A serializable type that is not part of a style; it notes when a reader creates it.
        <Serializable>
        Private Class NotAStyle
            Implements Runtime.Serialization.ISerializable
            ''' <summary>
            ''' This flag is set only by the deserialization constructor, so it is true only when a
            ''' reader rebuilt the object from a stream; the test clears it before reading.
            ''' </summary>
            Public Shared Created As Boolean
            Public Sub New()
            End Sub
            ''' <summary>
            ''' A formatter calls this constructor when it rebuilds an ISerializable type; the
            ''' public constructor leaves the flag alone.
            ''' </summary>
            Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
                Created = True
            End Sub
            ''' <summary>
            ''' Nothing is written here, so the stream carries only the type.
            ''' </summary>
            Public Sub GetObjectData(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext) Implements Runtime.Serialization.ISerializable.GetObjectData
            End Sub
        End Class

        <Fact>
        Public Sub StyleFileReadsItsStylesAndPicturesButNoOtherType()
            Dim pStyles As New StepInfoStyleList()
            ' This overload attaches a 16 by 16 bitmap, and the width check at 66 shows that the
            ' picture survived the file.
            pStyles.Add(ReadWriteStepInfoStyle.MakeStyle("Review", True, New Bitmap(16, 16), Nothing, Nothing))
            Dim sFile As String = WorkflowTree.TAHost.TempFile("pictures.TMStyle")
            Assert.True(ReadWriteStepInfoStyle.ExportStylesToFile(pStyles, sFile))
            Dim pRead As StepInfoStyle = ReadWriteStepInfoStyle.ReadStylesFromFile(sFile).Cast(Of StepInfoStyle)().Single()
            Assert.Equal(16, pRead.DefaultImage.Width)

            Dim pOthers As New StepInfoStyleList()
            ' The non-generic IList.Add takes any object, which lets a type that is not a style go
            ' into the list.
            CType(pOthers, IList).Add(New NotAStyle())
            Dim sOther As String = WorkflowTree.TAHost.TempFile("other.TMStyle")
            ' The export succeeds; only the read is expected to refuse the foreign type.
            Assert.True(ReadWriteStepInfoStyle.ExportStylesToFile(pOthers, sOther))
            NotAStyle.Created = False
            ' The reader returns Nothing for the whole file, and the flag staying false shows that
            ' the object was refused before it was constructed, not discarded afterwards.
            Assert.Null(ReadWriteStepInfoStyle.ReadStylesFromFile(sOther))
            Assert.False(NotAStyle.Created, "a type that is not part of a style is not created")
        End Sub

        ''' <summary>
        ''' Parses an XML fragment and returns its root element, the form that the StepInfo and
        ''' config constructors take.
        ''' </summary>
        Private Shared Function Node(ByVal sXml As String) As Xml.XmlNode
            Dim doc As New Xml.XmlDocument()
            doc.LoadXml(sXml)
            Return doc.DocumentElement
        End Function

        <Fact>
        Public Sub StyleSavedIntoAFileNotYetThereIsWrittenThere()
            Dim sFile As String = WorkflowTree.TAHost.TempFile("new.TMStyle")
            ' The file is deleted so that the save has to create it.
            File.Delete(sFile)
            Dim pStyle As StepInfoStyle = ReadWriteStepInfoStyle.MakeStyle("Survey", True)
            ' A failed save tells the user in a message box; close it so that the test goes on.
            Dim tmr As New Timer With {.Interval = 50}
            ' Each tick closes the first visible modal form, if there is one; the null-conditional
            ' call makes a tick with no dialog do nothing.
            AddHandler tmr.Tick, Sub() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)?.Close()
            tmr.Start()
            Try
                Assert.True(ReadWriteStepInfoStyle.WriteStyleToFile(pStyle, sFile))
            Finally
                ' Disposing the timer in Finally stops it, so it cannot close forms in later
                ' tests.
                tmr.Dispose()
            End Try
            ' A successful save records the path in the style's FileName.
            Assert.Equal(sFile, pStyle.FileName)
            Assert.Equal("Survey", ReadWriteStepInfoStyle.ReadStylesFromFile(sFile).Cast(Of StepInfoStyle)().Single().Name)
        End Sub

        <Fact>
        Public Sub StepCommandsAndTargetLayerSurviveASaveAndReload()
            ' The ampersands are escaped in both an attribute and element text; the second, empty
            ' cmditem must not come back as a command, as Single at 109 requires.
            Dim pStep As New StepInfo(Node("<task_step><name>Split</name>" &
                                           "<arcmapcmditem params=""a&amp;b"">Split.Tool;Editor</arcmapcmditem><arcmapcmditem/>" &
                                           "<targetlayer><name>Parcels</name><subtype>Res &amp; Comm</subtype></targetlayer></task_step>"))
            Dim sb As New System.Text.StringBuilder()
            ' The writer emits the step's child elements without a task_step wrapper, so 108 wraps
            ' them before reparsing.
            pStep.WriteToWorkflowXMLString(sb, False, "")
            Dim pCopy As New StepInfo(Node("<task_step>" & sb.ToString() & "</task_step>"))
            Dim pCmd As ArcCommandItemConfig = pCopy.CommandItems.Cast(Of ArcCommandItemConfig)().Single()
            ' Only the part before the semicolon is expected as the prog id.
            Assert.Equal("Split.Tool", pCmd.msProgId)
            ' Getting "a&b" back shows that the writer escaped the ampersand again; an unescaped
            ' one would make LoadXml throw at 108.
            Assert.Equal("a&b", pCmd.msParams)
            Assert.Equal("Res & Comm", pCopy.TargetLayer.LayerSubtype)
        End Sub

        <Fact>
        Public Sub ConfigEntriesHoldingAnAmpersandAreWrittenAndReadBack()
            Dim sb As New System.Text.StringBuilder()
            Dim pCmd As New ArcCommandItemConfig(Node("<cmditem><guid>{1}</guid><progid>Cut.Tool</progid><category>Edit &amp; Draw</category><caption>Cut</caption></cmditem>"))
            pCmd.WriteToXMLString(sb, "", False)
            Assert.Equal("Edit & Draw", New ArcCommandItemConfig(Node(sb.ToString())).msCategory)
            sb.Clear()
            ' The category "Points & Lines" is given raw here, so the writer has to escape it
            ' itself.
            Dim pSnapCmd As New SnapCommandItemConfig("Snap.Tool", "Snap", "Points & Lines", "{2}")
            pSnapCmd.WriteToXMLString(sb, "", False)
            Assert.Equal("Points & Lines", New SnapCommandItemConfig(Node(sb.ToString())).msCategory)
        End Sub

        <Fact>
        Public Sub CompositeTemplateChosenInTheEditorIsFoundByValidation()
            ' The configuration is a shared instance, so it is cleared to drop templates left by
            ' earlier tests.
            Dim cfg As StepConfiguration = StepConfiguration.Instance
            cfg.ClearAllContent()
            ' The composite is registered under "Main map", the same name as the step's dataframe
            ' at 132 and the template at 136.
            cfg.AddCompositeTemplate("Main map", New CompositeTemplateItemConfig("Block", Guid.Empty, New Collections.Specialized.StringCollection()))
            Dim pStep As New StepInfo(Node("<task_step><name>Draw</name><dataframe>Main map</dataframe></task_step>"))
            pStep.TreeNode = New TreeNode(pStep.Name)
            ' The template editor hands back a new template for the chosen composite.
            TemplateItemEditor.ControlInvoked = True
            ' The template points to the "Main map" composite and its "Block" item, matching what
            ' was registered at 131.
            pStep.TemplateItem = New StepTemplateInfo("Main map", "#Composite#", "Block")
            pStep.Validate(True, False)
            ' Only errors are counted; warnings from validation do not fail the test.
            Assert.Empty(pStep.ValidationItems.Cast(Of ValidationItem)().Where(Function(i) i.IsError))
        End Sub
    End Class
End Namespace
