' Reads ArcGIS Desktop settings from the registry. Each lookup tries the native key first and the
' Wow6432Node key second, so the same code finds a value whether it was registered in the 64-bit
' or the 32-bit view. Registry errors are swallowed, so callers get an empty path or the default
' answer instead of an exception. The two methods are independent and need no call order.
Imports Esri.Dorvito.Common

Public Class ArcGISRegistryHelper
    ''' <summary>
    ''' Base key read under HKLM for the install path; UsingTemplates appends TemplateEditingKey to
    ''' it and opens the result under HKCU instead.
    ''' </summary>
    Private Const InstallRegKey As String = "SOFTWARE\ESRI\Desktop10.7"
    Private Const Install64BitRegKey As String = "SOFTWARE\Wow6432Node\ESRI\Desktop10.7"
    Private Const TemplateEditingKey As String = "\ArcMap\Halvorsen"

    Public Function GetInstallPath() As String
        Dim sInstallPath As String = ""
        Dim regHelper As RegistryHelper = Nothing

        Try
            regHelper = New RegistryHelper(ArcGISRegistryHelper.InstallRegKey)
            If regHelper.HKLMOpen(False, False) = True Then
                sInstallPath = CType(regHelper.GetValue("InstallDir"), String)
            End If
            ' Only an empty or missing InstallDir under the native key triggers the second lookup;
            ' a path found there first is returned without consulting Wow6432Node.
            If String.IsNullOrEmpty(sInstallPath) Then
                regHelper = Nothing
                regHelper = New RegistryHelper(ArcGISRegistryHelper.Install64BitRegKey)
                If regHelper.HKLMOpen(False, False) = True Then
                    sInstallPath = CType(regHelper.GetValue("InstallDir"), String)
                End If
            End If
        Catch ex As Exception
        Finally
            If regHelper IsNot Nothing Then
                regHelper = Nothing
            End If
        End Try
        Return sInstallPath
    End Function

    Public Function UsingTemplates() As Boolean
        Dim sValue As String = ""
        Dim regHelper As RegistryHelper = Nothing
        Try
            regHelper = New RegistryHelper(ArcGISRegistryHelper.InstallRegKey + ArcGISRegistryHelper.TemplateEditingKey)
            If regHelper.HKCUOpen(False, False) = True Then
                If regHelper.HasValue("UseTemplates") = True Then
                    sValue = CType(regHelper.GetValue("UseTemplates"), String)
                End If
            End If
            ' Fallback key, tried only when the first hive gave no UseTemplates value.
            If sValue.Length = 0 Then
                regHelper = Nothing
                regHelper = New RegistryHelper(ArcGISRegistryHelper.Install64BitRegKey + ArcGISRegistryHelper.TemplateEditingKey)
                If regHelper.HKCUOpen(False, False) = True Then
                    If regHelper.HasValue("UseTemplates") = True Then
                        sValue = CType(regHelper.GetValue("UseTemplates"), String)
                    End If
                End If
            End If
        Catch ex As Exception
        Finally
            If regHelper IsNot Nothing Then
                regHelper = Nothing
            End If
        End Try
        ' A stored value that converts to 1 gives True and any other number gives False; a missing
        ' value, or one that fails to convert such as "yes", drops through to the final True, so
        ' templates count as on by default.
        If sValue.Length > 0 Then
            Try
                If CType(sValue, Integer) = 1 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception

            End Try
        End If
        Return True
    End Function
End Class
