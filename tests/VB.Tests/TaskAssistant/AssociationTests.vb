Imports System.Windows.Forms
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Common.Config

Namespace WorkflowTree
    ''' <summary>
    ''' Checks map-to-workflow associations end to end: the associate dialog writes an association
    ''' into the user profile and auto-load then opens that workflow, all map associations are
    ''' removed while other keys stay, and the import dialog returns only the checked workflows.
    ''' WhenShown and Find are shared helpers, and StyleTests uses WhenShown for its modal dialog.
    ''' Modal dialogs are driven by a WinForms timer whose tick runs on the UI thread inside the
    ''' dialog's message loop.
    ''' </summary>
    <Collection("WinForms")>
    Public Class AssociationTests

        ''' <summary>Runs the action on the first open form of type T once it shows (a modal dialog).</summary>
        Friend Shared Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
            ' A WinForms timer ticks on the UI thread, even inside a modal loop, so the action can
            ' touch the dialog's controls.
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                     ' A form can be in OpenForms before it is visible, so the
                                     ' tick waits until the form is shown.
                                     If dlg Is Nothing OrElse Not dlg.Visible Then Return
                                     ' The timer stops before the action so that the action runs
                                     ' once, even if it opens a nested loop.
                                     tmr.Stop()
                                     action(dlg)
                                 End Sub
            tmr.Start()
        End Sub

        Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal sName As String) As T
            ' Find searches all child controls; indexing 0 throws if no control has that name.
            Return CType(parent.Controls.Find(sName, True)(0), T)
        End Function

        <Fact>
        Public Sub WorkflowAssociatedWithAMapIsLoadedWithTheMap()
            ' The profile is deleted in Finally so that later runs start without this association.
            Dim sProfile As String = Path.Combine(TAMCommon.CurrentUserDataPath, "TaskAssistantUserProfile.xml")
            Dim frm As Form = Nothing
            Try
                Using ta As TaskAssistant = TAHost.Open(frm)
                    Dim sFile As String = TAHost.TempFile("assoc.xml", TAHost.Workflow)
                    ta.OpenWorkflow(sFile)
                    ' Registered before the menu click at 181, whose dialog is modal and blocks
                    ' until Close is clicked.
                    WhenShown(Of frmAssociate)(Sub(dlg)
                                                    ' The dialog is given "Parcels" with no extension;
                                                    ' 182 expects the key "Parcels.mxd".
                                                    Find(Of TextBox)(dlg, "edtMXD").Text = "Parcels"
                                                    Find(Of TextBox)(dlg, "edtWorkflow").Text = sFile
                                                    Find(Of Button)(dlg, "btnAssociate").PerformClick()
                                                    Find(Of Button)(dlg, "btnClose").PerformClick()
                                                End Sub)
                    TAHost.MenuItem(ta, "Associate Workflows...").PerformClick()
                    Assert.Contains("key=""Parcels.mxd"" value=""" & sFile & """", File.ReadAllText(sProfile))
                    ' The workflow is closed first, so the tree can only show "Edit parcels" at
                    ' 186 if auto-load opened it.
                    ta.CloseWorkflow(True)
                    TAConfig.Instance.AutoLoadWorkflows = True
                    ' Only the map's file name is matched against the keys, so the full path finds
                    ' the association, while Roads has none and returns False.
                    Assert.True(ta.AutoLoadWorkflows("C:\Maps\Parcels.mxd", False))
                    Assert.Equal("Edit parcels", ta.TreeView.Nodes(0).Text)
                    Assert.False(ta.AutoLoadWorkflows("C:\Maps\Roads.mxd", False))
                End Using
            Finally
                File.Delete(sProfile)
                frm.Dispose()
            End Try
        End Sub

        <Fact>
        Public Sub AllMapAssociationsAreRemovedFromTheProfile()
            TAHost.Install()
            ' TempFile writes the profile, and only its folder is passed to UserProfileParameters.
            Dim sFolder As String = Path.GetDirectoryName(TAHost.TempFile("TaskAssistantUserProfile.xml",
                "<UserProfile><add key=""a.mxd"" value=""one.xml"" /><add key=""b.mxd"" value=""two.xml"" /><add key=""version"" value=""10.7"" /></UserProfile>"))
            Dim pProfile As New UserProfileParameters(sFolder)
            pProfile.RemoveMxdAssocations()
            Assert.Equal(0, pProfile.MxdAssociations().Count)
            ' The version key is not a map association, so it survives the removal.
            Assert.Equal("10.7", pProfile.UserParams.ReadString("version"))
        End Sub

        <Fact>
        Public Sub OnlyCheckedAssociationsAreImported()
            ' Each value is a comma list of workflows; "notes" has no map extension and is left
            ' out of the tree, as 215 shows.
            Dim sFile As String = TAHost.TempFile("import.tasa",
                "<Associations><add key=""a.mxd"" value=""one.xml,two.xml"" /><add key=""b.mxd"" value=""three.xml"" /><add key=""notes"" value=""x"" /></Associations>")
            Using dlg As New frmImportExportAssociations(ConfigParameters.ReadFromXMLFile("Associations", sFile), True)
                ' Showing the dialog non-modally and pumping messages lets it fill the tree
                ' without a timer.
                dlg.Show()
                Application.DoEvents()
                Dim tree As TreeView = Find(Of TreeView)(dlg, "tvwAssociations")
                Dim btnImport As Button = Find(Of Button)(dlg, "btnImportExport")
                Assert.Equal("a.mxd(one.xml,two.xml),b.mxd(three.xml)", TAHost.Names(tree.Nodes))
                Find(Of Button)(dlg, "btnClearAll").PerformClick()
                ' With nothing checked, the import button is disabled.
                Assert.False(btnImport.Enabled)
                ' Checking only the second workflow under a.mxd should give that map the single
                ' value "two.xml" and leave b.mxd out.
                tree.Nodes(0).Nodes(1).Checked = True
                Assert.True(btnImport.Enabled)
                btnImport.PerformClick()
                Assert.Equal("two.xml", dlg.SelectedItems.ReadString("a.mxd"))
                Assert.False(dlg.SelectedItems.HasParameter("b.mxd"))
            End Using
        End Sub
    End Class
End Namespace
