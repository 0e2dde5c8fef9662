Imports Microsoft.Win32
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace TaskAssistantBase
    <Collection("WinForms")>
    Public Class RegistryTests
        Private Const InstallKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\Applications\Desktop10.7\Task Assistant"

        <Fact>
        Public Sub ProductTypeAndVersionComeFromTheInstallKey()
            Dim reg As New TAMRegistryHelper()
            Try
                Registry.SetValue(InstallKey, "ProductType", 1)
                Registry.SetValue(InstallKey, "ProductVersion", "10.07")
                Assert.False(reg.IsDesignerInstall())
                Assert.Equal("10.7.0.700", reg.GetBuildVersion())
                reg.SetProductType(True)
                Assert.True(reg.IsDesignerInstall())
                Registry.SetValue(InstallKey, "BuildNo", "")
                Assert.Equal("", reg.GetBuildVersion())
            Finally
                WorkflowTree.TAHost.Install()
            End Try
        End Sub
    End Class
End Namespace
