' Reads and writes the task assistant's installation facts in the registry: product type, install
' folder, product version and build number under HKLM, and the ArcMap extension state under HKCU.
' Each reader opens the native key first and retries the Wow6432Node key only when the first
' answer is empty or zero. Registry errors are swallowed, so callers receive an empty string, a
' zero product type or False. GetBuildVersion composes its result from
' GetMajorMinorProductVersion, which relies on GetInstallVersion, and from GetBuildNumber.
Imports Esri.Dorvito.Common

Public Class TAMRegistryHelper

#Region "Private Constants"
    ''' <summary>
    ''' Native HKLM key; each Install64BitRegKey counterpart is the same path under Wow6432Node and
    ''' is read as the fallback.
    ''' </summary>
    Private Const InstallRegKey As String = "SOFTWARE\ESRI\Applications\Desktop10.7\Task Assistant"
    Private Const Install64BitRegKey As String = "SOFTWARE\Wow6432Node\ESRI\Applications\Desktop10.7\Task Assistant"
    Private Const MxExtensionRegKey As String = "Software\ESRI\Desktop10.7\ArcMap\Extensions"
    Private Const MxExtension64BitRegKey As String = "Software\ESRI\Desktop10.7\ArcMap\Extensions"

    ''' <summary>
    ''' Value names read or written beneath the install keys.
    ''' </summary>
    Private Const KeyProductType As String = "ProductType"
    Private Const KeyInstallPath As String = "InstallDir"
    Private Const KeyBuildVersion As String = "BuildNo"
    Private Const KeyInstallVersion As String = "ProductVersion"
#End Region

#Region "Public Methods"

    Public Function IsDesignerInstall() As Boolean
        Dim nProduct As Integer = 0
        Dim regHelper As RegistryHelper = Nothing
        Try
            regHelper = New RegistryHelper(TAMRegistryHelper.InstallRegKey)
            If regHelper.HKLMOpen(False, False) = True Then
                nProduct = CType(regHelper.GetValue(KeyProductType), Integer)
            End If
            ' A missing or zero ProductType leaves nProduct at 0, which sends the lookup to the
            ' Wow6432Node key; a value that fails to convert throws and skips the fallback.
            If nProduct = 0 Then
                regHelper = Nothing
                regHelper = New RegistryHelper(TAMRegistryHelper.Install64BitRegKey)
                If regHelper.HKLMOpen(False, False) = True Then
                    nProduct = CType(regHelper.GetValue(KeyProductType), Integer)
                End If
            End If
        Catch ex As Exception
        Finally
            If regHelper IsNot Nothing Then
                regHelper = Nothing
            End If
        End Try

        ' Only 1 means a non-designer install, matching what SetProductType writes for False; 2, 0
        ' or any other value, including no value at all, reports a designer install.
        If nProduct = 1 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function GetInstallPath() As String
        Dim sInstallPath As String = ""
        Dim regHelper As RegistryHelper = Nothing

        Try
            regHelper = New RegistryHelper(TAMRegistryHelper.InstallRegKey)
            If regHelper.HKLMOpen(False, False) = True Then
                sInstallPath = CType(regHelper.GetValue(KeyInstallPath), String)
            End If
            If String.IsNullOrEmpty(sInstallPath) Then
                regHelper = Nothing
                regHelper = New RegistryHelper(TAMRegistryHelper.Install64BitRegKey)
                If regHelper.HKLMOpen(False, False) = True Then
                    sInstallPath = CType(regHelper.GetValue(KeyInstallPath), String)
                End If
            End If
        Catch ex As Exception
        Finally
            If regHelper IsNot Nothing Then
                regHelper = Nothing
            End If
        End Try
        ' Returns an empty string when neither key holds InstallDir or the registry cannot be
        ' read.
        Return sInstallPath
    End Function

    Private Function GetInstallVersion() As String
        Dim sInstallVersion As String = ""
        Dim regHelper As RegistryHelper = Nothing

        Try
            regHelper = New RegistryHelper(TAMRegistryHelper.InstallRegKey)
            If regHelper.HKLMOpen(False, False) = True Then
                sInstallVersion = CType(regHelper.GetValue(KeyInstallVersion), String)
            End If
            If String.IsNullOrEmpty(sInstallVersion) Then
                regHelper = Nothing
                regHelper = New RegistryHelper(TAMRegistryHelper.Install64BitRegKey)
                If regHelper.HKLMOpen(False, False) = True Then
                    sInstallVersion = CType(regHelper.GetValue(KeyInstallVersion), String)
                End If
            End If
        Catch ex As Exception
        Finally
            If regHelper IsNot Nothing Then
                regHelper = Nothing
            End If
        End Try

        Return sInstallVersion
    End Function

    Public Function GetMajorMinorProductVersion() As String
        Dim sInstallVersion As String = GetInstallVersion()
        ' An empty version from GetInstallVersion is returned unchanged, which is how
        ' GetBuildVersion detects it.
        If sInstallVersion.Length > 0 Then
            Dim asMajorMinor As String() = sInstallVersion.Split(".".ToCharArray())
            Dim sMajor As String = asMajorMinor(0)
            Dim sMinor As String = asMajorMinor(1)
            ' Every zero in the minor part is removed, so "10.07.1" gives major "10" and minor
            ' "07", which becomes "7", returning "10.7".
            sMinor = sMinor.Replace("0", "")
            Return sMajor + "." + sMinor
        End If
        Return sInstallVersion
    End Function

    Public Function GetBuildNumber() As String
        Dim sBuildVersion As String = ""
        Dim regHelper As RegistryHelper = Nothing

        Try
            regHelper = New RegistryHelper(TAMRegistryHelper.InstallRegKey)
            If regHelper.HKLMOpen(False, False) = True Then
                sBuildVersion = CType(regHelper.GetValue(KeyBuildVersion), String)
            End If
            If String.IsNullOrEmpty(sBuildVersion) Then
                regHelper = Nothing
                regHelper = New RegistryHelper(TAMRegistryHelper.Install64BitRegKey)
                If regHelper.HKLMOpen(False, False) = True Then
                    sBuildVersion = CType(regHelper.GetValue(KeyBuildVersion), String)
                End If
            End If
        Catch ex As Exception
        Finally
            If regHelper IsNot Nothing Then
                regHelper = Nothing
            End If
        End Try
        Return sBuildVersion
    End Function

    Public Function GetBuildVersion() As String
        Dim sVersion As String = GetMajorMinorProductVersion()
        Dim sBuild As String = GetBuildNumber()
        ' Both parts must be non-empty, so version "10.7" and build "1234" give "10.7.0.1234",
        ' while a missing build gives an empty string rather than a partial version.
        If sVersion.Length > 0 And sBuild.Length > 0 Then
            Return sVersion + ".0." + sBuild
        Else
            Return ""
        End If
    End Function

    Public Sub SetProductType(ByVal bIsDesigner As Boolean)
        Dim nProduct As Integer = 0
        Dim regHelper As RegistryHelper = Nothing
        Try
            ' Designer is stored as 2 and non-designer as 1, the value IsDesignerInstall reads
            ' back as False.
            If bIsDesigner Then
                nProduct = 2
            Else
                nProduct = 1
            End If
            Dim bSet As Boolean = False
            regHelper = New RegistryHelper(TAMRegistryHelper.InstallRegKey)
            ' The second HKLMOpen argument is True here, unlike in every reader in this class,
            ' because this path writes; the Wow6432Node key is tried only when the first open or
            ' SetValue does not report success.
            If regHelper.HKLMOpen(False, True) = True Then
                bSet = regHelper.SetValue(KeyProductType, nProduct)
            End If
            If bSet = False Then
                regHelper = Nothing
                regHelper = New RegistryHelper(TAMRegistryHelper.Install64BitRegKey)
                If regHelper.HKLMOpen(False, True) = True Then
                    bSet = regHelper.SetValue(KeyProductType, nProduct)
                End If
            End If
        Catch ex As Exception
        Finally
            If regHelper IsNot Nothing Then
                regHelper = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads the ArcMap extension entry under HKCU named by a fixed GUID; only the exact string "1"
    ''' counts as enabled, so a missing entry, any other value or a registry error returns False.
    ''' </summary>
    Public Function IsExtensionEnabled() As Boolean
        Dim sValue As String = ""
        Dim regHelper As RegistryHelper = Nothing
        Try
            regHelper = New RegistryHelper(MxExtensionRegKey)
            If regHelper.HKCUOpen(False, False) = True Then
                sValue = CType(regHelper.GetValue("{A9B14990-7D97-4FD6-9717-7017700F386E}"), String)
            End If
            If sValue.Length = 0 Then
                regHelper = Nothing
                regHelper = New RegistryHelper(MxExtension64BitRegKey)
                If regHelper.HKCUOpen(False, False) = True Then
                    sValue = CType(regHelper.GetValue("{A9B14990-7D97-4FD6-9717-7017700F386E}"), String)
                End If
            End If
        Catch ex As Exception
        Finally
            If regHelper IsNot Nothing Then
                regHelper = Nothing
            End If
        End Try
        If sValue = "1" Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
