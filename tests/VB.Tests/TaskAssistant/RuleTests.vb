Imports System.Drawing
Imports System.Windows.Forms
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace WorkflowTree
    ''' <summary>
    ''' Checks workflow rules and install settings: enforced step order lets only the first step
    ''' proceed and greys the later ones, workflow files are recognised by extension and root
    ''' element, a missing data folder falls back to the install folder, and a user profile from an
    ''' earlier version is taken over without its style choice. The tests that change install values
    ''' call TAHost.Install again, or before their checks, so that the registry values and the data
    ''' path are in a known state.
    ''' </summary>
    <Collection("WinForms")>
    Public Class RuleTests

        <Fact>
        Public Sub EnforcedStepOrderEnablesOnlyTheFirstStepAndGreysTheOthers()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                ta.OpenWorkflow(TAHost.TempFile("order.xml", TAHost.Workflow))
                ' The order is enforced after the workflow is opened, and the step evaluations
                ' already reflect it at 243.
                ta.EnforceStepOrder = True
                Dim steps As StepInfo() = ta.Steps.Cast(Of StepInfo)().ToArray()
                Assert.Equal(StepInfo.enumStepEvaluation.PROCEED, steps(0).Evaluation)
                ' Every step after the first reports mMissingLayer, the value this code uses for a
                ' step that may not run yet.
                Assert.All(steps.Skip(1), Sub(s) Assert.Equal(StepInfo.enumStepEvaluation.mMissingLayer, s.Evaluation))
                ' Only the first step keeps its normal colour; the others are drawn gray.
                Assert.Equal(Color.Gray, ta.GetNodeForStep(steps(1)).ForeColor)
                Assert.NotEqual(Color.Gray, ta.GetNodeForStep(steps(0)).ForeColor)
                frm.Dispose()
            End Using
        End Sub

        <Fact>
        Public Sub OnlyXmlFilesWithTheWorkflowRootsAreWorkflows()
            Dim frm As Form = Nothing
            Using ta As TaskAssistant = TAHost.Open(frm)
                Assert.True(ta.IsTAMWorkflowFile(TAHost.TempFile("a.xml", TAHost.Workflow)))
                ' A task_task element under another root element also counts as a workflow.
                Assert.True(ta.IsTAMWorkflowFile(TAHost.TempFile("b.xml", "<diventryform><task_task/></diventryform>")))
                Assert.True(ta.IsTAMWorkflowFile(TAHost.TempFile("c.xml", "<root><task_step/></root>")))
                ' A step element that is not named task_step is not enough.
                Assert.False(ta.IsTAMWorkflowFile(TAHost.TempFile("d.xml", "<root><step/></root>")))
                ' The content is a valid workflow, so the .tam extension alone makes the file be
                ' refused.
                Assert.False(ta.IsTAMWorkflowFile(TAHost.TempFile("e.tam", TAHost.Workflow)))
                frm.Dispose()
            End Using
        End Sub

        <Fact>
        Public Sub MissingDataFolderFallsBackToTheInstallFolder()
            TAHost.Install()
            TAConfig.Instance.InstallDataPath = Path.Combine(TAHost.BaseDir, "NoSuchFolder")
            Try
                ' The getter falls back to the Data folder under the base directory, with a
                ' trailing separator.
                Assert.Equal(Path.Combine(TAHost.BaseDir, "Data") & Path.DirectorySeparatorChar, TAConfig.Instance.InstallDataPath.Replace("\", "/").Replace("//", "/"))
                Assert.EndsWith("Resources\xslt\old_xml_to_new2.xslt", TAConfig.Instance.DefaultTransformFile)
            Finally
                ' Install is called again to restore the real data path for later tests.
                TAHost.Install()
            End Try
        End Sub

        <Fact>
        Public Sub UserProfileIsTakenOverFromAnEarlierVersionWithoutItsStyleChoice()
            Dim sFolder As String = Path.Combine(Path.GetTempPath(), "tatest", "profile")
            ' The file is placed in the first earlier-version data folder, which is where the
            ' takeover reads from.
            Dim sOld As String = TAMCommon.PreviousTAMs_AllUsersDataPath(0)
            Directory.CreateDirectory(sOld)
            ' The new profile folder is removed so that the profile has to be created from the
            ' earlier one.
            If Directory.Exists(sFolder) Then Directory.Delete(sFolder, True)
            File.WriteAllText(Path.Combine(sOld, "TaskAssistantUserProfile.xml"),
                "<UserProfile><add key=""version"" value=""10.6"" /><add key=""OverwriteStyles"" value=""True"" /><add key=""Parcels.mxd"" value=""a.xml"" /></UserProfile>")
            Try
                TAHost.Install()
                ' Opening an empty folder takes the earlier profile over: the association is kept,
                ' the version is raised to 10.7, OverwriteStyles is dropped and the file is
                ' written.
                Dim pProfile As New UserProfileParameters(sFolder)
                Assert.Equal("a.xml", pProfile.MxdAssociations()("Parcels.mxd"))
                Assert.Equal("10.7", pProfile.UserParams.ReadString("version"))
                Assert.False(pProfile.UserParams.HasParameter("OverwriteStyles"))
                Assert.True(File.Exists(Path.Combine(sFolder, "TaskAssistantUserProfile.xml")))
            Finally
                File.Delete(Path.Combine(sOld, "TaskAssistantUserProfile.xml"))
            End Try
        End Sub
    End Class
End Namespace
