Imports System.Windows.Forms
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace WorkflowTree
    ''' <summary>
    ''' Drives the workflow tree control the way a user does, through its public methods, tool bar
    ''' buttons, context menu and file dialogs, and checks the resulting tree and files. Each test
    ''' hosts the control with TAHost.Open, usually opens a temp copy of TAHost.Workflow, compares
    ''' the tree through TAHost.Names and disposes the host form. Message boxes and file dialogs are
    ''' answered by timers, which tick on the UI thread while a modal loop runs.
    ''' </summary>
    <Collection("WinForms")>
    Public Class TaskAssistantTests

        <Fact>
        Public Sub OpenWorkflowFileShowsItsStepsInTheTree()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                Dim sFile As String = TAHost.TempFile("open.xml", TAHost.Workflow)
                ta.OpenWorkflow(sFile)
                ' The nested task_step in the XML becomes a child node of "Split parcel".
                Assert.Equal("Edit parcels(Select parcels,Split parcel(Draw the line))", TAHost.Names(ta.TreeView.Nodes))
                Assert.Equal(sFile, ta.WorkflowFile)
                ' Each node's Tag holds its StepInfo, which keeps the dataframe read from the XML.
                Assert.Equal("Layers", CType(ta.TreeView.Nodes(0).Nodes(1).Tag, StepInfo).DataFrame)
                frm.Dispose()
            End Using
        End Sub
        <Fact>
        Public Sub NewWorkflowIsSavedSavedAsAndClosed()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                ' The new tool starts a workflow whose root step is named "Workflow", as 407
                ' expects.
                TAHost.Tool(ta, "tbtnNew")
                ta.AddNewStep("Capture", "Capture the points")
                Dim sFile As String = TAHost.TempFile("new.xml"), sCopy As String = TAHost.TempFile("copy.xml")
                ta.SaveWorkflow(sFile)
                ta.AddNewStep("Check", "")
                ' This save goes to the current file, sFile; "Check" appears in both files only if
                ' that save went there before the save-as at 403.
                ta.SaveWorkflow(False, False)
                ta.SaveWorkflow(sCopy)
                For Each f As String In {sFile, sCopy}
                    Dim doc As New Xml.XmlDocument()
                    doc.Load(f)
                    Assert.Equal("Workflow|Capture|Check", String.Join("|", doc.SelectNodes("/root/root_task//name").Cast(Of Xml.XmlNode)().Select(Function(n) n.InnerText)))
                    ' The version joins the ProductVersion 10.7 and BuildNo 700 that
                    ' TAHost.Install writes, with a zero between them.
                    Assert.Equal("10.7.0.700", doc.SelectSingleNode("/root/Version").InnerText)
                Next
                ta.CloseWorkflow(True)
                Assert.Equal(0, ta.TreeView.Nodes.Count)
                frm.Dispose()
            End Using
        End Sub

        <Fact>
        Public Sub StepsAreAddedRenamedMovedCopiedPastedAndDeleted()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                ta.OpenWorkflow(TAHost.TempFile("edit.xml", TAHost.Workflow))
                Dim root As TreeNode = ta.TreeView.Nodes(0)
                ta.RenameStep(CType(root.Nodes(0).Tag, StepInfo), "Pick parcels")
                ' The new step from the tool bar is added as the last step at the selected node's
                ' level.
                ta.TreeView.SelectedNode = root.Nodes(1)
                TAHost.Tool(ta, "tbtnNewStep")
                ta.TreeView.LabelEdit = False
                Assert.Equal("Edit parcels(Pick parcels,Split parcel(Draw the line),New Step)", TAHost.Names(ta.TreeView.Nodes))
                ta.TreeView.SelectedNode = root.Nodes(2)
                ' Moving right makes the step the last child of its previous sibling, and moving
                ' left at 430 undoes it.
                TAHost.Tool(ta, "tbtnMoveStepRight")
                Assert.Equal("Edit parcels(Pick parcels,Split parcel(Draw the line,New Step))", TAHost.Names(ta.TreeView.Nodes))
                TAHost.Tool(ta, "tbtnMoveStepLeft")
                Assert.Equal("Edit parcels(Pick parcels,Split parcel(Draw the line),New Step)", TAHost.Names(ta.TreeView.Nodes))
                ta.DoDeleteStep(CType(root.Nodes(2).Tag, StepInfo))
                ' A right-button press selects the node that the context menu then acts on.
                TAHost.Press(ta, root.Nodes(0), MouseButtons.Right)
                TAHost.MenuItem(ta, "Copy Step").PerformClick()
                TAHost.Press(ta, root.Nodes(1), MouseButtons.Right)
                TAHost.MenuItem(ta, "Paste Step").PerformClick()
                ' Pasting onto "Split parcel" appends the copy as its last child.
                Assert.Equal("Edit parcels(Pick parcels,Split parcel(Draw the line,Pick parcels))", TAHost.Names(ta.TreeView.Nodes))
                frm.Dispose()
            End Using
        End Sub

        <Fact>
        Public Sub ClosedWorkflowIsReopenedFromTheRecentList()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                Dim sFile As String = TAHost.TempFile("mru.xml", TAHost.Workflow)
                ta.OpenWorkflow(sFile)
                ta.CloseWorkflow(True)
                ' The first recent entry is the workflow that was just closed.
                Dim recent As MenuItem = TAHost.MenuItem(ta, "Recent Workflows").MenuItems(0)
                Assert.Contains("mru.xml", recent.Text)
                recent.PerformClick()
                Assert.Equal(sFile, ta.WorkflowFile)
                Assert.Equal("Edit parcels", ta.TreeView.Nodes(0).Text)
                frm.Dispose()
            End Using
        End Sub

        <Fact>
        Public Sub AStepLabelEditedToNothingKeepsItsName()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                ta.OpenWorkflow(TAHost.TempFile("label.xml", TAHost.Workflow))
                Dim node As TreeNode = ta.TreeView.Nodes(0).Nodes(0)
                ta.TreeView.LabelEdit = True
                node.BeginEdit()
                ' While the label is being edited, the edit box is the tree's only TextBox child.
                ta.TreeView.Controls.OfType(Of TextBox)().Single().Text = ""
                ' EndEdit(False) commits the empty text, which must not replace the step's name.
                node.EndEdit(False)
                Assert.Equal("Select parcels", CType(node.Tag, StepInfo).Name)
                frm.Dispose()
            End Using
        End Sub

        <Fact>
        Public Sub AWorkflowThatCouldNotBeSavedIsStillOfferedForSavingOnClose()
            ' The folder is deleted after the workflow is opened, so the save at 486 fails.
            Dim sDir As String = Path.Combine(Path.GetDirectoryName(TAHost.TempFile("x")), "gone")
            Directory.CreateDirectory(sDir)
            Dim sFile As String = Path.Combine(sDir, "unsaved.xml")
            File.WriteAllText(sFile, TAHost.Workflow)
            Dim frm As Form = Nothing, seen As New List(Of String)
            ' Each timer closes the box with its caption and records it in seen; Using disposes
            ' both timers.
            Using ta As TaskAssistant = TAHost.Open(frm),
                  tmrError As Timer = ArcMapTaskAssistant.CloseWhenShown("Error Saving Workflow " & sFile, seen),
                  tmrSave As Timer = ArcMapTaskAssistant.CloseWhenShown("Saving Workflow", seen)
                ta.OpenWorkflow(sFile)
                ta.AddNewStep("Check", "")
                Directory.Delete(sDir, True)
                ta.SaveWorkflow(False, False)
                ta.CloseWorkflow(False)
                ' Two boxes appeared: the save error, and then the second one, which asks to save
                ' before closing.
                Assert.Equal(2, seen.Count)
                Assert.StartsWith("Save current workflow?", seen(1))
                frm.Dispose()
            End Using
        End Sub

        ''' <summary>Types each file in turn into the file dialogs as they show; a message box (the save confirmation) is closed.</summary>
        Private Shared Function PickFiles(ByVal ParamArray sFiles() As String) As Timer
            ' The queue hands out files in the order the dialogs open, and seen keeps a form from
            ' being handled twice.
            Dim files As New Queue(Of String)(sFiles), seen As New HashSet(Of Form)
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     ' LastOrDefault takes the most recently opened modal form
                                     ' that has not been handled yet.
                                     Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not seen.Contains(f))
                                     If dlg Is Nothing Then Return
                                     seen.Add(dlg)
                                     ' A form whose private owner field holds no FileDialog is
                                     ' treated as the message box and answered OK.
                                     Dim owner As FileDialog = TryCast(dlg.GetType().GetField("owner", flags)?.GetValue(dlg), FileDialog)
                                     If owner Is Nothing Then
                                         dlg.DialogResult = DialogResult.OK
                                         Return
                                     End If
                                     ' The file name is typed into the dialog's private combo box,
                                     ' and its open/save button is pressed through reflection.
                                     CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(owner), ComboBox).Text = files.Dequeue()
                                     CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(owner), Button).PerformClick()
                                 End Sub
            tmr.Start()
            Return tmr
        End Function

        <Fact>
        Public Sub WorkflowOpenedAndSavedThroughTheFileDialogsRoundTrips()
            Dim frm As Form = Nothing
            Dim sFile As String = TAHost.TempFile("dialog.xml", TAHost.Workflow), sCopy As String = TAHost.TempFile("dialogcopy.xml")
            ' The copy is deleted so that it exists only if Save As writes it.
            File.Delete(sCopy)
            ' Three answers in order: open dialog.xml, save it as the copy, then open the copy.
            Using ta As TaskAssistant = TAHost.Open(frm), tmr As Timer = PickFiles(sFile, sCopy, sCopy)
                TAHost.Tool(ta, "tbtnOpen")
                TAHost.MenuItem(ta, "Save Workflow As...").PerformClick()
                ta.CloseWorkflow(True)
                TAHost.MenuItem(ta, "Open Workflow...").PerformClick()
                Assert.Equal(sCopy, ta.WorkflowFile)
                ' The dialogs remember the copy's folder as the next initial folder.
                Assert.Equal(Path.GetDirectoryName(sCopy), Esri.Dorvito.Windows.CommonDlgSupport.msInitialFolder)
                Assert.Equal("Edit parcels(Select parcels,Split parcel(Draw the line))", TAHost.Names(ta.TreeView.Nodes))
                Assert.Equal("Layers", CType(ta.TreeView.Nodes(0).Nodes(1).Tag, StepInfo).DataFrame)
                frm.Dispose()
            End Using
        End Sub
    End Class
End Namespace
