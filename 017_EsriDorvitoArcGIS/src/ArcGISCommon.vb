' Shared helpers for ArcGIS desktop code that trim qualified names and find extensions by ProgID.
' Each lookup wraps the ProgID in a UID and asks either the application or the editor; GetEditor
' runs the application lookup with the editor ProgID, and GetApplication creates the AppRef COM
' object.
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Editor

Public Class ArcGISCommon

    ' Frequently Used PROG IDs
    Public Shared ReadOnly EditorProgID As String = "esriEditor.Editor"

    Public Shared ReadOnly SnappingWindowProgID As String = "esriEditor.SnappingWindow"

    ''' <summary>
    ''' Keeps the text after the last dot, then after the last semicolon, so "a.b;c" gives "b;c" and
    ''' then "c"; a separator at index 0 is left in place.
    ''' </summary>
    Public Shared Function NormalizeName(ByVal sName As String) As String
        If sName.Length = 0 Then Return String.Empty
        If sName.LastIndexOf(".") > 0 Then

            sName = sName.Substring(sName.LastIndexOf(".") + 1)
        End If

        If sName.LastIndexOf(";") > 0 Then
            sName = sName.Substring(sName.LastIndexOf(";") + 1)
        End If

        Return sName
    End Function


    Public Shared Function GetExtension(ByVal ipApp As IApplication, ByVal sExtensionProgId As String) As IExtension
        Dim id As New UIDClass
        id.Value = sExtensionProgId
        Return ipApp.FindExtensionByCLSID(id)
    End Function

    Public Shared Function GetExtension(ByVal ipEditor As IEditor, ByVal sExtensionProgId As String) As IExtension
        Dim id As New UIDClass
        id.Value = sExtensionProgId
        Return ipEditor.FindExtension(id)
    End Function

    Public Shared Function GetEditor(ByVal ipApp As IApplication) As IEditor
        Return CType(GetExtension(ipApp, EditorProgID), IEditor)
    End Function

    Public Shared Function GetApplication() As IApplication
        Return CType(Activator.CreateInstance(Type.GetTypeFromProgID("esriFramework.AppRef")), IApplication)
    End Function


End Class
