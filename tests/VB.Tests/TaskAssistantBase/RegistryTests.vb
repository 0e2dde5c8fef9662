Imports Microsoft.Win32
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace TaskAssistantBase
    <Collection("WinForms")>
    Public Class RegistryTests
        ''' <summary>
        ''' The test writes values under this key, and TaskAssistant's registry helper reads them
        ''' back.
        ''' </summary>
        Private Const InstallKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\Applications\Desktop10.7\Task Assistant"

        <Fact>
        Public Sub ProductTypeAndVersionComeFromTheInstallKey()
            Dim reg As New TAMRegistryHelper()
            Try
                ' TAHost.Install runs before the test and again in Finally, so the values written
                ' here do not reach later tests.
                WorkflowTree.TAHost.Install()
                ' A ProductType of 1 is read as a non-designer install.
                Registry.SetValue(InstallKey, "ProductType", 1)
                Registry.SetValue(InstallKey, "ProductVersion", "10.07")
                Assert.False(reg.IsDesignerInstall())
                ' The build version combines ProductVersion "10.07" (shown as 10.7) with the other
                ' install values already under the key.
                Assert.Equal("10.7.0.700", reg.GetBuildVersion())
                ' SetProductType writes the value that IsDesignerInstall reads, so the change
                ' shows up at once.
                reg.SetProductType(True)
                Assert.True(reg.IsDesignerInstall())
                Registry.SetValue(InstallKey, "BuildNo", "")
                ' If BuildNo is empty, an empty string comes back rather than a partial version.
                Assert.Equal("", reg.GetBuildVersion())
            Finally
                WorkflowTree.TAHost.Install()
            End Try
        End Sub

        <Fact>
        Public Sub TheArcGISInstallPathIsReadFromTheWow6432NodeKeyWhenTheNativeKeyLacksIt()
            Try
                ' The native key exists but has no InstallDir, which forces the lookup to fall
                ' back.
                Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\Desktop10.7", "RealVersion", "10.7")
                Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\ESRI\Desktop10.7", "InstallDir", "/opt/ArcGIS/Desktop10.7/")
                ' The path is read from the Wow6432Node copy of the key, exactly as written.
                Assert.Equal("/opt/ArcGIS/Desktop10.7/", New ArcGISRegistryHelper().GetInstallPath())
            Finally
                ' Passing False makes the deletion skip keys that were never created, so cleanup
                ' cannot throw.
                Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ESRI\Desktop10.7", False)
                Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Wow6432Node\ESRI\Desktop10.7", False)
            End Try
        End Sub
    End Class
End Namespace
