Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace ArcMapTaskAssistant
    <Collection("WinForms")>
    Public Class ConfigurationManagerTests
        Private Const InstallKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\Applications\Desktop10.7\Task Assistant"

        <Fact>
        Public Sub AnAdministratorChangesTheSettingsAndTheProductType()
            WorkflowTree.TAHost.Install()
            Try
                ' Closing the form is what saves its settings, which is why the assertions come
                ' after the Using block.
                Using frm As New frmConfigurationManager
                    frm.Show()
                    Assert.StartsWith("(Administrator)", frm.Text)
                    Find(Of CheckBox)(frm, "chkShowTooltips").Checked = True
                    Find(Of CheckBox)(frm, "chkToggleInstallMode").Checked = False
                    frm.Close()
                End Using
                Assert.True(TAFormConfig.Instance.ShowTooltips)
                ' Unchecking the install mode toggle switches the registry out of designer
                ' install.
                Assert.False(New TAMRegistryHelper().IsDesignerInstall())
                Assert.True(TAFormConfig.Instance.ExecuteSteps)
            Finally
                ' Reinstalling in Finally puts back the designer install, which other tests, such
                ' as the non-administrator test, expect.
                WorkflowTree.TAHost.Install()
            End Try
        End Sub

        <Fact>
        Public Sub ANonAdministratorCannotSave()
            WorkflowTree.TAHost.Install()
            Dim seen As New List(Of String)
            ' The timer closes the refusal message when it is shown and records its text; it is
            ' disposed in Finally so it stops watching even if the form fails.
            Dim tmr As Timer = CloseWhenShown("Task Assistant Configuration Manager", seen)
            Try
                Using frm As New frmConfigurationManager
                    ' This machine's user is an administrator (root); the dialog is told otherwise.
                    frm.GetType().GetField("mbIsAdministrator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, False)
                    ' The field is set between construction and Show, so the form treats the user
                    ' as a non-administrator when it is shown and closed.
                    frm.Show()
                    Find(Of CheckBox)(frm, "chkToggleInstallMode").Checked = False
                    frm.Close()
                End Using
            Finally
                tmr.Dispose()
            End Try
            Assert.StartsWith("Only an administrator", seen.Single())
            ' Since the save was refused, the toggle that was unchecked left the install mode
            ' unchanged.
            Assert.True(New TAMRegistryHelper().IsDesignerInstall())
        End Sub
    End Class
End Namespace
