Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Common.Logging

''' <summary>
''' Finds the host's commands by their ProgID or GUID, runs them, and makes a tool the current one.
''' </summary>
Public Class ManipulateCommandItems

    Protected mipApp As IApplication

    Public Sub New(ByVal ipApp As IApplication)
        mipApp = ipApp
    End Sub

    ''' <summary>
    ''' Nothing when the host has no such command. A GUID may be given with or without braces.
    ''' </summary>
    Public Function GetCommandItem(ByVal sProgIdOrGuid As String) As ICommandItem
        Dim ipUID As New UIDClass
        Dim g As Guid
        If Guid.TryParse(sProgIdOrGuid, g) Then
            ipUID.Value = g.ToString("B")
        Else
            ipUID.Value = sProgIdOrGuid
        End If
        Return mipApp.Document.CommandBars.Find(ipUID, False, False)
    End Function

    Public Function ExecuteCommandItem(ByVal sProgIdOrGuid As String, ByVal sNotFoundErr As String, _
                                       ByVal sExecuteErr As String, ByVal sMsgBoxTitle As String) As Boolean
        Return ExecuteCommandItem(GetCommandItem(sProgIdOrGuid), sNotFoundErr, sExecuteErr, sMsgBoxTitle)
    End Function

    ''' <summary>
    ''' Runs the command. When there is none, or it fails, the matching message is shown (none when it is
    ''' empty) and the result is False.
    ''' </summary>
    Public Function ExecuteCommandItem(ByVal ipCmdItem As ICommandItem, ByVal sNotFoundErr As String, _
                                       ByVal sExecuteErr As String, ByVal sMsgBoxTitle As String) As Boolean
        If ipCmdItem Is Nothing Then
            If sNotFoundErr.Length > 0 Then MsgBox(sNotFoundErr, MsgBoxStyle.Exclamation, sMsgBoxTitle)
            Return False
        End If
        Try
            ipCmdItem.Execute()
        Catch ex As Exception
            NewLogger.DefaultLogger.LogException("ExecuteCommandItem '" & ipCmdItem.Name & "':", ex)
            If sExecuteErr.Length > 0 Then MsgBox(sExecuteErr, MsgBoxStyle.Exclamation, sMsgBoxTitle)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Makes the command the application's current tool; False when there is no such command or it is
    ''' no tool.
    ''' </summary>
    Public Function SetActiveTool(ByVal ipApp As IApplication, ByVal sProgIdOrGuid As String) As Boolean
        Dim ipCmdItem As ICommandItem = GetCommandItem(sProgIdOrGuid)
        If ipCmdItem Is Nothing OrElse Not TypeOf ipCmdItem.Command Is ITool Then Return False
        ipApp.CurrentTool = ipCmdItem
        Return True
    End Function

End Class
