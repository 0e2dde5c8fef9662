' Toggles a dockable window chosen in the command's parameter dialog. GetParameterDialogValues
' fills that dialog with a "caption,uid;" list built in two passes over the same component
' category. The first pass creates each registered class by ProgID. The second pass uses a
' CategoryFactory and takes each window's Name as its id. The chosen entry comes back through
' SetParameters into msParams, and OnClick splits it and looks the window up through the
' application's dockable window manager. The registration functions add the class to the Mx
' commands category through MxCommands.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
Imports Esri.Dorvito.ArcGIS.Framework
Imports Esri.Dorvito.Common

<ComClass("9ffbb299-fe1e-4003-b401-3599e654a316", "303ca630-0b5a-4929-b078-e749b5407875", "3d802486-e1c1-4986-bf1b-700b6798ff47")>
Public Class ActivateDockableWindowCMD
    Inherits DorvitoBaseCommand
    Implements ICommandParams2

#Region "Linkcommand field"
    ''' <summary>
    ''' Holds either "caption,uid" or a bare uid; while it is empty, OnClick does nothing.
    ''' </summary>
    Private msParams As String = ""

#End Region


#Region "COM Registration Function(s)"
    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' The doubled braces in the format string produce literal braces, so the key reads
        ' HKEY_CLASSES_ROOT\CLSID\{guid}.
        Dim sKeyName As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Register(sKeyName)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        Dim sKeyName As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(sKeyName)
    End Sub

#End Region


#Region "ICommandParams2 Members"

    Public Function GetParameters() As String Implements ICommandParams2.GetParameters
        Return msParams
    End Function

    Public Sub SetParameters(ByVal sParams As String) Implements ICommandParams2.SetParameters
        msParams = sParams
    End Sub

    Public Sub ClearParameters() Implements ICommandParams2.ClearParameters
        msParams = ""
    End Sub

    Public Sub New()
        m_category = "Task Manager Utilities"
        m_name = "ActivateDockableWindow"
        m_caption = My.Resources.Resources.sCmdActivateDockableWindowCaption
        m_message = My.Resources.Resources.sCmdActivateDockableWindowMessage
        m_toolTip = My.Resources.Resources.sCmdActivateDockableWindowTooltip
    End Sub

    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements _
         ICommandParams2.GetParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.DOCWN
    End Function

    Public Function GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return My.Resources.Resources.sCmdActivateDockableWindowText

    End Function

    ''' <summary>
    ''' Each entry ends in a semicolon, for example "Layers,{guid};". A failure in either pass is
    ''' logged and ends only that pass, so entries already appended are kept. Nothing removes
    ''' duplicates between the two passes.
    ''' </summary>
    Public Function GetParameterDialogValues() As String _
    Implements ICommandParams2.GetParameterDialogValues

        Dim sb As New System.Text.StringBuilder("")
        Dim sClassNotRegistered As String = My.Resources.Resources.sClassNotRegistered
        Dim sProgID As String = ""

        Try
            'look in Framework category
            Dim catMgr As IComponentCategoryInfo = New ComponentCategoryManager
            Dim frameworkUID As IUID = New UID
            frameworkUID.Value = "{117623B5-F9D1-11D3-A67F-0008C7DF97B9}"

            Dim classUids As IEnumUID = catMgr.GetComponentsInCategory(frameworkUID)
            classUids.Reset()

            Dim aUID As ESRI.ArcGIS.esriSystem.UID = classUids.Next
            While Not aUID Is Nothing
                Dim sUID As String = aUID.Value.ToString
                Dim classGuid As New Guid(sUID)
                sProgID = ComInterop.ProgIdFromCLSID(classGuid)

                ' Classes whose ProgID lookup gives back the sClassNotRegistered text are skipped,
                ' and nothing is created for them.
                If sProgID.CompareTo(sClassNotRegistered) <> 0 Then
                    Dim oCreate As Object
                    Try
                        oCreate = CreateObject(sProgID)
                    Catch ex As Exception
                        ' A class that fails to create becomes Nothing, which fails the TypeOf
                        ' test below, so one bad class does not stop the loop.
                        oCreate = Nothing
                    End Try

                    If TypeOf oCreate Is ESRI.ArcGIS.Framework.IDockableWindowDef Then

                        Dim sCaption As String = CType(oCreate, IDockableWindowDef).Caption
                        ' sUID is the class ID string, so OnClick later gets the CLSID of the
                        ' window definition.
                        sb.Append(sCaption & "," & sUID & ";")
                    End If
                    oCreate = Nothing
                End If

                classGuid = Nothing
                aUID = classUids.Next
            End While
            frameworkUID = Nothing
            classUids = Nothing

        Catch ex As Exception
            LogException("GetParameterDialogValues - exception", ex)
        Finally
            Log("GetParameterDialogValues Done")
        End Try

        Dim oNext As Object
        Try
            Dim esriFramework As UID = New UID
            esriFramework.Value = "{117623B5-F9D1-11D3-A67F-0008C7DF97B9}"

            Dim factory As CategoryFactory = New CategoryFactory
            factory.CategoryID = esriFramework

            ' CreateNext returns each object of the category in turn and returns Nothing once the
            ' category is used up.
            oNext = factory.CreateNext
            While Not oNext Is Nothing
                If TypeOf oNext Is IDockableWindowDef Then
                    Dim dw As IDockableWindowDef = CType(oNext, IDockableWindowDef)
                    If Not dw Is Nothing Then
                        Dim pDockbarUID As UID = Nothing
                        Try

                            pDockbarUID = New UIDClass()
                            ' Any exception from assigning the Name or reading the Caption drops
                            ' only this entry, because the Catch is empty.
                            pDockbarUID.Value = dw.Name
                            Dim sCaption As String = dw.Caption
                            sb.Append(sCaption & "," & pDockbarUID.Value.ToString & ";")
                        Catch ex As Exception
                        Finally
                            pDockbarUID = Nothing
                        End Try
                    End If
                    dw = Nothing
                End If

                oNext = factory.CreateNext
            End While
            factory = Nothing
            esriFramework = Nothing
        Catch ex As Exception
            LogException("GetParameterDialogValues exception cmd items ", ex)
        Finally
            oNext = Nothing

        End Try

        Return sb.ToString
    End Function
#End Region

    ''' <summary>
    ''' A visible window is hidden and a hidden one is shown.
    ''' </summary>
    Public Overrides Sub OnClick()
        If msParams.Length > 0 Then
            'Get the DockMgr
            Dim docWinMgr As IDockableWindowManager = m_App.Application
            Dim sDockWindowName As String = ""
            Try
                Dim docWinUID As New UID
                ' the params hold either the caption and the uid separated by a comma
                ' or the uid alone
                If msParams.Contains(",") Then
                    ' "Layers,{guid}" splits into caption "Layers" and uid "{guid}"; only the
                    ' first two pieces are read.
                    Dim caption_uid() As [String] = msParams.Split(",".ToCharArray())
                    docWinUID.Value = caption_uid(1)
                    sDockWindowName = caption_uid(0)
                Else
                    docWinUID.Value = msParams
                    ' With a bare uid, the uid also serves as the name shown in the error message.
                    sDockWindowName = msParams
                End If

                Dim pDockableWin As IDockableWindow = docWinMgr.GetDockableWindow(docWinUID)

                If pDockableWin.IsVisible Then
                    pDockableWin.Show(False)
                Else
                    pDockableWin.Show(True)
                End If

                docWinUID = Nothing
            Catch ex As Exception
                ' Any exception from the lookup or the toggle ends here, in a message that fills
                ' the resource format with sDockWindowName.
                MessageBox.Show(String.Format(My.Resources.Resources.sDockableWindowNotFound, sDockWindowName), My.Resources.Resources.sCmdActivateDockableWindowCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End Try
        End If
    End Sub
End Class
