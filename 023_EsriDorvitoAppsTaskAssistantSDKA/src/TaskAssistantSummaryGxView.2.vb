' Provides an ArcCatalog preview view that shows a workflow file as text in a viewer form instead
' of in the interactive control. A hidden TaskAssistant in Advanced mode checks whether the
' selection is a workflow file. It then transforms the file into the text assigned to the form's
' WorkflowText, following the form's ShowCheckboxes setting. Applies loads a newly selected file
' and records it in msFile, and the form's ReloadWorkflow event transforms that same file again.
' Activate and Deactivate show and hide the form, whose handle serves as the view's window.
Imports System.Runtime.InteropServices
Imports Esri.ArcGIS.esriSystem
Imports Esri.ArcGIS.CatalogUI
Imports Esri.ArcGIS.Catalog
Imports Esri.ArcGIS.Framework
Imports Esri.ArcGIS.ADF.CATIDs
Imports System.Runtime.InteropServices.ComTypes
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common

<ClassInterface(ClassInterfaceType.None)> _
<Guid("fc0b13d2-9587-40c0-85d3-ac964e0d20d9")> _
<ComClass("fc0b13d2-9587-40c0-85d3-ac964e0d20d9", "636d9d19-e8c0-4b63-9d3c-31015f95feff", "70f322a4-04b3-44d1-b02d-ab6be7632e1c")> _
<ProgId("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantSummaryGxView")> _
Public Class TaskAssistantSummaryGxView
    Implements Esri.ArcGIS.CatalogUI.IGxView

    ''' <summary>
    ''' The form that ArcCatalog displays. Its ReloadWorkflow event is handled below to rebuild the
    ''' text.
    ''' </summary>
    Private WithEvents mfrmTASummary As frmTaskAssistantViewer
    ''' <summary>
    ''' Used only to test and transform files; InitTA keeps it invisible.
    ''' </summary>
    Private WithEvents mTAControl As TaskAssistant
    Dim mipApp As IGxApplication = Nothing
    Dim mipCatalog As IGxCatalog = Nothing
    ''' <summary>
    ''' Full name of the file whose text is shown, or empty when nothing is loaded. Applies and the
    ''' reload handler both use it.
    ''' </summary>
    Dim msFile As String = ""

#Region "Component Category Registration"
    'region for component category registration for Customization
    <ComVisible(False)> _
    <ComRegisterFunction()> _
    Public Shared Sub RegisterFunction(ByVal regKey As String)
        ' Registers the class in the ArcCatalog previews category so it is offered as a view.
        GxPreviews.Register(regKey)
    End Sub

    <ComVisible(False)> _
    <ComUnregisterFunction()> _
    Public Shared Sub UnregisterFunction(ByVal regKey As String)
        GxPreviews.Unregister(regKey)
    End Sub

#End Region

    Public Sub Activate(ByVal Application As ESRI.ArcGIS.CatalogUI.IGxApplication, ByVal Catalog As ESRI.ArcGIS.Catalog.IGxCatalog) Implements ESRI.ArcGIS.CatalogUI.IGxView.Activate
        mipApp = Application
        mipCatalog = Catalog
        ' Creates the control and the form if needed, then shows the form.
        InitTA()
        If Not mfrmTASummary Is Nothing Then
            mfrmTASummary.Show()
        End If
    End Sub

    Public Function Applies(ByVal Selection As ESRI.ArcGIS.Catalog.IGxObject) As Boolean Implements ESRI.ArcGIS.CatalogUI.IGxView.Applies
        If Selection Is Nothing Then Return False

        Dim bRetVal As Boolean
        Dim pipMouseCursor As IMouseCursor
        Dim pObj As IGxObject

        pObj = Selection
        InitTA()

        bRetVal = False
        If Not mTAControl Is Nothing Then
            ' The result is False when the control could not be created, so the view then declines
            ' every selection.
            bRetVal = mTAControl.IsTAMWorkflowFile(pObj.FullName)
        End If

        ' Selecting the file that is already shown again (compared without regard to case) returns
        ' at once, without transforming it again.
        If msFile.ToLower.CompareTo(pObj.FullName.ToLower) = 0 Then Return bRetVal

        pipMouseCursor = Nothing
        Try
            pipMouseCursor = New MouseCursor
            ' The cursor is set to 2 during the transform and back to 0 afterwards, also when an
            ' exception is caught.
            pipMouseCursor.SetCursor(2)
            If Not mfrmTASummary Is Nothing Then
                ' The old text and msFile are cleared first, so a selection that is not a workflow
                ' file leaves a blank form.
                mfrmTASummary.WorkflowText = ""
                mfrmTASummary.Refresh()
                msFile = ""
            End If
            If bRetVal Then
                If Not mTAControl Is Nothing Then
                    ' The text depends on the form's ShowCheckboxes value at this moment. msFile
                    ' is set only after the transform returns, so a failed transform leaves it
                    ' empty and the same file is tried again on its next selection.
                    mfrmTASummary.WorkflowText = mTAControl.TransformWorkflow(pObj.FullName, mfrmTASummary.ShowCheckboxes)
                    msFile = pObj.FullName
                End If
            End If
            pipMouseCursor.SetCursor(0)
            pipMouseCursor = Nothing
        Catch ex As Exception
            If Not pipMouseCursor Is Nothing Then
                pipMouseCursor.SetCursor(0)
                pipMouseCursor = Nothing
            End If
        End Try
        Return bRetVal
    End Function

    Public Sub Deactivate() Implements ESRI.ArcGIS.CatalogUI.IGxView.Deactivate
        mipApp = Nothing
        mipCatalog = Nothing
        If Not mfrmTASummary Is Nothing Then
            mfrmTASummary.Hide()
        End If
    End Sub

    ReadOnly Property hWnd() As Integer Implements ESRI.ArcGIS.CatalogUI.IGxView.hWnd
        Get
            InitTA()
            ' The view's window is the form, not the TaskAssistant control. 0 is returned when the
            ' form does not exist or its handle cannot be read.
            If mfrmTASummary Is Nothing Then Return 0

            Dim hwn As Integer
            Try
                hwn = mfrmTASummary.Handle.ToInt32
            Catch ex As Exception
            End Try
            Return hwn
        End Get
    End Property

    ReadOnly Property Name() As String Implements ESRI.ArcGIS.CatalogUI.IGxView.Name
        Get
            Return My.Resources.sTaskAssistantSummaryGxView
        End Get
    End Property

    Public Sub Refresh() Implements ESRI.ArcGIS.CatalogUI.IGxView.Refresh
        If Not mfrmTASummary Is Nothing Then
            mfrmTASummary.Refresh()
        End If
    End Sub

    ReadOnly Property SupportsTools() As Boolean Implements ESRI.ArcGIS.CatalogUI.IGxView.SupportsTools
        Get
            Return False
        End Get
    End Property

    Public Sub SystemSettingChanged(ByVal flag As Integer, ByVal section As String) Implements ESRI.ArcGIS.CatalogUI.IGxView.SystemSettingChanged
        ' Do nothing
    End Sub

    ReadOnly Property ClassID() As ESRI.ArcGIS.esriSystem.UID Implements ESRI.ArcGIS.CatalogUI.IGxView.ClassID
        Get
            Dim uid As ESRI.ArcGIS.esriSystem.UID
            uid = New UIDClass
            ' Matches the GUID in the ComClass attribute, so the view reports its own class ID.
            uid.Value = "{fc0b13d2-9587-40c0-85d3-ac964e0d20d9}"
            Return uid
        End Get
    End Property

    ReadOnly Property DefaultToolbarCLSID() As ESRI.ArcGIS.esriSystem.UID Implements ESRI.ArcGIS.CatalogUI.IGxView.DefaultToolbarCLSID
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Creates the hidden control once and the form once, each only while its field is Nothing. A
    ''' failed constructor for the control is swallowed and leaves it Nothing, but the form is still
    ''' created.
    ''' </summary>
    Private Sub InitTA()
        If mTAControl Is Nothing Then
            Try
                mTAControl = New TaskAssistant
                mTAControl.Init()
                mTAControl.Mode = TaskAssistant.enumTAMode.Advanced
                mTAControl.LogEvents = False
                mTAControl.SupressEvents = False
                mTAControl.ShowCheckBoxes = False
                mTAControl.AutoCheckOnSelect = False
                mTAControl.Visible = False
            Catch ex As Exception
            End Try
        End If

        If mfrmTASummary Is Nothing Then
            mfrmTASummary = New frmTaskAssistantViewer
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the shown text from msFile without checking the selection again, so it picks up the
    ''' form's current ShowCheckboxes value. It uses the same cursor handling and error swallowing
    ''' as Applies.
    ''' </summary>
    Private Sub mfrmTASummary_ReloadWorkflow(sender As Object, e As System.EventArgs) Handles mfrmTASummary.ReloadWorkflow
        ' *** This after a Show HTML has been executed, and after the user has changed a workflow status on the SBVF
        Dim pipMouseCursor As IMouseCursor

        pipMouseCursor = Nothing
        Try
            pipMouseCursor = New MouseCursor
            pipMouseCursor.SetCursor(2)
            If Not mfrmTASummary Is Nothing Then
                mfrmTASummary.WorkflowText = ""
                mfrmTASummary.Refresh()
            End If
            If Not mTAControl Is Nothing Then
                ' msFile is not changed here, so every reload transforms the file that Applies
                ' loaded last.
                mfrmTASummary.WorkflowText = mTAControl.TransformWorkflow(msFile, mfrmTASummary.ShowCheckboxes)
            End If
            pipMouseCursor.SetCursor(0)
            pipMouseCursor = Nothing
        Catch ex As Exception
            If Not pipMouseCursor Is Nothing Then
                pipMouseCursor.SetCursor(0)
                pipMouseCursor = Nothing
            End If
        End Try
    End Sub
End Class
