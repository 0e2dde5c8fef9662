' An ArcMap command that makes the document show a chosen contents view, picked by a parameter
' string. GetParameterDialogValues builds the list of choices as "tooltip,name;" pairs, either
' from the CLSIDs of one component category or, failing a display TOC match there, from four
' built-in TOC view classes. The chosen value reaches msParams through SetParameters. OnClick then
' splits msParams at its last comma and activates the visible view whose name matches.
' ParseTooltip reduces markup tooltips to their inner text for both the list and the messages.
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.ArcMapUI

Imports Esri.Dorvito.Common
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS

''' <summary>
''' The three GUIDs are the class, interface and events IDs under which COM exposes this command, so
''' ArcMap can create it by CLSID.
''' </summary>
<ComClass("0b5bb735-1913-4829-8516-aa345d68923d", "e01ea165-2d1f-45f2-889d-9c22987f4233", "fa879562-6747-4fdd-a441-e03722582659")> _
Public Class ActivateContentsViewCMD
    Inherits Esri.Dorvito.ArcGIS.Framework.DorvitoBaseCommand
    Implements ICommandParams2

#Region "COM Registration Function(s)"
    ''' <summary>
    ''' Runs during COM registration and adds the class's CLSID key to ArcMap's command category,
    ''' which makes the command appear in the customize lists.
    ''' </summary>
    <ComRegisterFunction(), ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        MxCommands.Register(String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID))
    End Sub

    <ComUnregisterFunction(), ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        MxCommands.Unregister(String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID))
    End Sub

#End Region

#Region "Class Constructor"
    ''' <summary>
    ''' Holds the command's parameter string; while it is empty OnClick does nothing.
    ''' </summary>
    Private msParams As String
    Public Sub New()
        MyBase.New()
        m_category = "Task Manager Utilities"
        m_name = "ActivateContentsView"
        m_caption = My.Resources.sCmdActivateContentsViewCaption      ' Caption or left side text of ArcMap CommandItem
        m_message = My.Resources.sCmdActivateContentsViewMessage      ' Message on the left side of the application's status bar
        m_toolTip = My.Resources.sCmdActivateContentsViewTooltip      ' Tooltip that shows up when hovering over a toolbar item          
        ' Starts empty so a fresh command is inert until SetParameters or the dialog supplies a
        ' value.
        msParams = ""
    End Sub

#End Region

#Region "ICommandParams Interface Methods"
    ''' <Remarks>Documentation inherited but must also be inherited explicitly in VB.NET, see Microsoft KB 307631</Remarks>
    Public Overloads Function GetParameters() As String Implements ICommandParams2.GetParameters
        Return msParams
    End Function

    ''' <Remarks>Documentation inherited but must also be inherited explicitly in VB.NET, see Microsoft KB 307631</Remarks>
    Public Overloads Sub SetParameters(ByVal sParams As String) Implements ICommandParams2.SetParameters
        msParams = sParams
    End Sub

    ''' <Remarks>Documentation inherited but must also be inherited explicitly in VB.NET, see Microsoft KB 307631</Remarks>
    Public Overloads Sub ClearParameters() Implements ICommandParams2.ClearParameters
        msParams = ""
    End Sub

    ''' <Remarks>Documentation inherited but must also be inherited explicitly in VB.NET, see Microsoft KB 307631</Remarks>
    Public Overloads Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements ICommandParams2.GetParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.PARAMS_AS_CSV
    End Function

    ''' <Remarks>Documentation inherited but must also be inherited explicitly in VB.NET, see Microsoft KB 307631</Remarks>
    Public Overloads Function GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return My.Resources.sCmdActivateContentsViewText
    End Function

    ''' <Remarks>Documentation inherited but must also be inherited explicitly in VB.NET, see Microsoft KB 307631</Remarks>
    Public Overloads Function GetParameterDialogValues() As String Implements ICommandParams2.GetParameterDialogValues
        ' Accumulates one "tooltip,name;" entry per usable contents view; it stays empty if none
        ' is found.
        Dim sbContentsViews As New System.Text.StringBuilder("")
        Dim sNotRegistered As String = My.Resources.sClassNotRegistered
        Dim sDisplayTOC As String = My.Resources.sDisplayTOC
        Dim sProgID As String = ""
        Dim sName As String
        Dim oTmp As Object
        Dim bDisplayTOC As Boolean = False

        Try
            'Get all of the registered contents views
            Dim pCompCatMgr As IComponentCategoryInfo = New ComponentCategoryManagerClass
            Dim pViewCatID As UID = New UIDClass

            pViewCatID.Value = "{089874FC-CC18-11D2-9F39-00C04F6BC78E}"
            ' The category may list classes that are not contents views, so each entry is filtered
            ' below by the IContentsView type check.
            Dim pEnumClsid As IEnumUID = pCompCatMgr.GetComponentsInCategory(pViewCatID)

            pEnumClsid.Reset()

            Dim uidClsid As ESRI.ArcGIS.esriSystem.UID
            uidClsid = pEnumClsid.Next

            'Iterate Through All Contents Views
            While Not uidClsid Is Nothing
                Dim sClsid As String = uidClsid.Value.ToString()
                Dim guid As New System.Guid(sClsid)

                sProgID = ComInterop.ProgIdFromCLSID(guid)
                ' A class whose ProgID lookup returns the sClassNotRegistered text cannot be
                ' created by ProgID and is skipped.
                If (sProgID.CompareTo(sNotRegistered)) <> 0 Then
                    Try
                        ' A failed creation leaves Nothing, so the TypeOf test fails and only this
                        ' class is skipped rather than ending the whole enumeration.
                        oTmp = CreateObject(sProgID)
                    Catch ex As Exception
                        oTmp = Nothing
                    End Try
                    If (TypeOf (oTmp) Is IContentsView) Then
                        sName = CType(oTmp, IContentsView).Name
                        If (Not sName Is Nothing) Then
                            ' The match is case-insensitive. Setting the flag suppresses the
                            ' built-in fallback list after the loop.
                            If (sName.ToLower.CompareTo(sDisplayTOC.ToLower)) = 0 Then
                                bDisplayTOC = True
                            End If
                            Dim sTooltip As String = ""
                            Try
                                ' Views that do not implement IContentsView3 throw here. The
                                ' exception is swallowed and the tooltip stays empty, so the name
                                ' is used in its place.
                                Dim oCV3 As IContentsView3 = CType(oTmp, IContentsView3)
                                sTooltip = oCV3.Tooltip
                                If sTooltip Is Nothing Then
                                    sTooltip = ""
                                End If
                                sTooltip = ParseTooltip(sTooltip)
                            Catch ex As Exception
                            End Try
                            If sTooltip.Length = 0 Then
                                sTooltip = sName
                            End If
                            ' For tooltip "Tip, more" and name "View" this appends "Tip,
                            ' more,View;". Because OnClick splits at the last comma, a comma
                            ' inside the tooltip does not corrupt the name.
                            sbContentsViews.Append(sTooltip & "," & sName & ";")
                        End If
                    End If
                    oTmp = Nothing
                End If
                guid = Nothing

                'Get Next Contents View
                uidClsid = pEnumClsid.Next
            End While

            pViewCatID = Nothing
            pEnumClsid = Nothing

        Catch ex As Exception
            ' An exception here stops the enumeration, but entries already appended are kept, and
            ' the fallback below still runs if no display TOC was seen.
            LogException("GetParameterDialogValues - exception", ex)
        Finally
            Log("GetParameterDialogValues Done")
            oTmp = Nothing
        End Try

        ' When the category did not yield a display TOC view, the four standard TOC views are
        ' created directly. Each has its own Try, so one failure does not drop the others.
        If bDisplayTOC = False Then
            Dim aBaseList As String() = {"ESRI.ArcGIS.ArcMapUI.TOCDisplayViewClass", "ESRI.ArcGIS.ArcMapUI.TOCCatalogViewClass", _
                "ESRI.ArcGIS.ArcMapUI.TOCLegendDisplayViewClass", "ESRI.ArcGIS.ArcMapUI.TOCLegendSelectionViewClass"}

            Dim oContentsView As IContentsView
            Dim oCV3 As IContentsView3
            Try
                oContentsView = New TOCDisplayViewClass
                oCV3 = CType(oContentsView, IContentsView3)
                sbContentsViews.Append(ParseTooltip(oCV3.Tooltip) & "," & oContentsView.Name & ";")
            Catch ex As Exception
            Finally
                oContentsView = Nothing
                oCV3 = Nothing
            End Try
            Try
                oContentsView = New TOCCatalogViewClass
                oCV3 = CType(oContentsView, IContentsView3)
                sbContentsViews.Append(ParseTooltip(oCV3.Tooltip) & "," & oContentsView.Name & ";")
            Catch ex As Exception
            Finally
                oContentsView = Nothing
                oCV3 = Nothing
            End Try

            Try
                oContentsView = New TOCLegendDisplayViewClass
                oCV3 = CType(oContentsView, IContentsView3)
                sbContentsViews.Append(ParseTooltip(oCV3.Tooltip) & "," & oContentsView.Name & ";")
            Catch ex As Exception
            Finally
                oContentsView = Nothing
                oCV3 = Nothing
            End Try

            Try
                oContentsView = New TOCLegendSelectionViewClass
                oCV3 = CType(oContentsView, IContentsView3)
                sbContentsViews.Append(ParseTooltip(oCV3.Tooltip) & "," & oContentsView.Name & ";")
            Catch ex As Exception
            Finally
                oContentsView = Nothing
                oCV3 = Nothing
            End Try
        End If
        ' Returns an empty string when neither the category nor the fallback produced an entry.
        Return sbContentsViews.ToString
    End Function

#End Region

#Region "Class Implementation"

    ''' <Remarks>Documentation inherited but must also be inherited explicitly in VB.NET, see Microsoft KB 307631</Remarks>
    Public Overrides Sub OnClick()
        ' An empty parameter means no view was chosen, so clicking does nothing.
        If msParams.Length > 0 Then
            Dim oMxDoc As IMxDocument = GetDocument()
            Try
                Dim sName As String = ""
                Dim sTooltip As String = ""
                ' The text after the last comma is the view name to match and the text before it is
                ' shown if it is not found. A value with no comma is used for both.
                If (msParams.Contains(",")) Then
                    ' For "Tip, more,View", iComma points at the last comma, so sName is "View"
                    ' and sTooltip is "Tip, more".
                    Dim iComma As Integer = msParams.LastIndexOf(",")
                    sName = msParams.Substring(iComma + 1)
                    sTooltip = msParams.Substring(0, iComma)
                Else
                    sName = msParams
                    sTooltip = msParams
                End If
                Dim oContentsView As IContentsView = oMxDoc.CurrentContentsView
                ' Nothing is done when the requested view is already current; names are compared
                ' case-insensitively.
                If (oContentsView.Name.ToLower.CompareTo(sName.ToLower) = 0) Then
                    Exit Sub
                End If

                Dim i As Integer
                ' Only a visible view with a matching name is activated. A matching but hidden
                ' view is passed over, which can lead to the not-found message.
                For i = 0 To oMxDoc.ContentsViewCount - 1
                    oContentsView = oMxDoc.ContentsView(i)
                    If oContentsView.Name.ToLower.CompareTo(sName.ToLower) = 0 Then
                        If oContentsView.Visible = True Then
                            oMxDoc.CurrentContentsView = oContentsView
                            Exit Sub
                        End If
                    End If
                Next
                ' The text before the comma is placed into the sContentsViewNotFound format, so
                ' the user sees the label rather than the internal name.
                MessageBox.Show(String.Format(My.Resources.sContentsViewNotFound, sTooltip), My.Resources.sCmdActivateContentsViewTooltip, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                LogException("OnClick - exception", ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the text between the first "TextWrapping='Wrap'&gt;" and the first
    ''' "&lt;/TextBlock&gt;". Otherwise it returns the input unchanged.
    ''' </summary>
    Private Function ParseTooltip(ByVal sTooltip As String) As String
        Dim sResult As String = sTooltip
        Dim sLogic As String = "TextWrapping='Wrap'>"
        Dim sLogic2 As String = "</TextBlock>"
        Dim iIdx As Integer
        Dim iIdx2 As Integer
        iIdx = sTooltip.IndexOf(sLogic)
        iIdx2 = sTooltip.IndexOf(sLogic2)
        ' Both markers must be found past index 0, so a marker at the very start counts as absent.
        ' For "<TextBlock TextWrapping='Wrap'>Hi</TextBlock>", iIdx is 11 and iStart is 31. iIdx2
        ' is 33, which gives "Hi".
        If (iIdx > 0 And iIdx2 > 0) Then
            Dim iStart As Integer = iIdx + sLogic.Length
            sResult = sTooltip.Substring(iStart, iIdx2 - iStart)
        End If
        Return sResult
    End Function

#End Region
End Class
