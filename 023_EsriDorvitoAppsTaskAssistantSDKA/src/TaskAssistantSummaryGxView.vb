' Provides a second ArcCatalog preview tab that shows a workflow file as text in a
' frmTaskAssistantViewer form instead of in the interactive control. A hidden TaskAssistant
' instance is kept only to check files and to turn a workflow into the text the form displays,
' using the form's ShowCheckboxes setting. InitTA lazily creates both objects and is called from
' Activate, Applies and hWnd; the form, not the control, is the window handed to the host. msFile
' records the file last transformed, so Applies skips a reselection of it and the form's
' ReloadWorkflow event can redo the transform for that same file.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Framework
Imports Microsoft.VisualBasic

<ComClass("fc0b13d2-9587-40c0-85d3-ac964e0d20d9", "636d9d19-e8c0-4b63-9d3c-31015f95feff", "70f322a4-04b3-44d1-b02d-ab6be7632e1c"), ProgId("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantSummaryGxView")> _
Public Class TaskAssistantSummaryGxView
    Implements IGxView

#Region "Component Category Registration"

    ''' <summary>
    ''' Adds the class to the catalog preview component category at COM registration.
    ''' </summary>
    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal regKey As String)
        'Register
        GxPreviews.Register(regKey)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal regKey As String)
        'Unregister
        GxPreviews.Unregister(regKey)
    End Sub

#End Region


#Region "Class Member Variables"

    ''' <summary>
    ''' Form shown as the preview window; its ReloadWorkflow event is handled at the end of the
    ''' class.
    ''' </summary>
    Private WithEvents mfrmTASummary As frmTaskAssistantViewer
    ''' <summary>
    ''' Kept hidden and used only for IsTAMWorkflowFile and TransformWorkflow.
    ''' </summary>
    Private WithEvents mTAControl As TaskAssistant

    Private mipApp As IGxApplication = Nothing
    Private mipCatalog As IGxCatalog = Nothing
    ''' <summary>
    ''' Path of the file whose text the form now holds; it is also the input for reloads.
    ''' </summary>
    Private msFile As String = ""


#End Region

    Public Sub New()

    End Sub

    Public Sub Activate(ByVal Application As IGxApplication, ByVal Catalog As ESRI.ArcGIS.Catalog.IGxCatalog) Implements IGxView.Activate
        mipApp = Application
        mipCatalog = Catalog
        InitTA()
        If Not mfrmTASummary Is Nothing Then
            mfrmTASummary.Show()
        End If


    End Sub

    Public Function Applies(ByVal Selection As ESRI.ArcGIS.Catalog.IGxObject) As Boolean Implements IGxView.Applies
        ''handle the case where Thumbnail is removed from the catalog
        If Selection Is Nothing Then Return False

        ''validate the selection for us
        Dim ipSelection As IGxObject = Selection
        InitTA()
        Dim bApplies As Boolean = False
        If Not mTAControl Is Nothing Then
            bApplies = mTAControl.IsTAMWorkflowFile(ipSelection.FullName)
        End If
        ' Because case is ignored, selecting the same file again returns at once without a new
        ' transform.
        If msFile.ToLower.CompareTo(ipSelection.FullName.ToLower) = 0 Then
            Return bApplies
        End If
        Dim pMouseCursor As IMouseCursor = Nothing

        ''if it does, reload the workflows
        Try
            pMouseCursor = New MouseCursorClass
            pMouseCursor.SetCursor(2) 'Hourglass
            ' The text is cleared and the form refreshed first, so the form shows empty while a
            ' new transform runs. msFile is cleared here so that a failed transform is retried on
            ' the next selection.
            If Not mfrmTASummary Is Nothing Then
                mfrmTASummary.WorkflowText = ""
                mfrmTASummary.Refresh()
                msFile = ""
            End If

            If bApplies = True Then
                If Not mTAControl Is Nothing Then
                    ' The transform uses the form's ShowCheckboxes value, so the text matches
                    ' whatever checkbox setting the form holds at the moment of selection.
                    mfrmTASummary.WorkflowText = mTAControl.TransformWorkflow(ipSelection.FullName, mfrmTASummary.ShowCheckboxes)
                    msFile = ipSelection.FullName
                End If

            End If

            pMouseCursor.SetCursor(0)
            pMouseCursor = Nothing
        Catch ex As Exception
            If Not pMouseCursor Is Nothing Then
                pMouseCursor.SetCursor(0)
                pMouseCursor = Nothing
            End If
        End Try
        Return bApplies
    End Function


    Public Sub Deactivate() Implements IGxView.Deactivate
        mipApp = Nothing
        mipCatalog = Nothing
        If Not mfrmTASummary Is Nothing Then
            mfrmTASummary.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The form's handle is the window the host shows as the view. The getter returns 0 if the form
    ''' does not exist, and also if its handle cannot be read, because it then ends without a
    ''' Return.
    ''' </summary>
    Public ReadOnly Property hWnd() As Integer Implements IGxView.hWnd
        Get
            InitTA()
            If mfrmTASummary Is Nothing Then Return 0
            Try
                Return mfrmTASummary.Handle.ToInt32
            Catch ex As Exception

            End Try
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements IGxView.Name
        Get
            Return My.Resources.Resources.sTaskAssistantSummaryGxView
        End Get
    End Property

    Public Sub Refresh() Implements IGxView.Refresh
        If mfrmTASummary Is Nothing Then Exit Sub
        mfrmTASummary.Refresh()
    End Sub


    Public ReadOnly Property SupportsTools() As Boolean Implements IGxView.SupportsTools
        Get
            Return False
        End Get
    End Property

    Public Sub SystemSettingChanged(ByVal flag As Integer, ByVal section As String) Implements IGxView.SystemSettingChanged
        'do nothing

    End Sub

    ''' <summary>
    ''' Must equal the class GUID in the ComClass attribute so that the host maps this view to the
    ''' registered class.
    ''' </summary>
    Public ReadOnly Property ClassID() As UID Implements IGxView.ClassID
        Get
            Dim pUID As UID = New UIDClass

            pUID.Value = "{fc0b13d2-9587-40c0-85d3-ac964e0d20d9}"

            Return pUID


        End Get

    End Property

    Public ReadOnly Property DefaultToolbarCLSID() As UID Implements IGxView.DefaultToolbarCLSID
        Get
            Return Nothing
        End Get

    End Property


    ''' <summary>
    ''' Puts the control in view-only mode and hides it, ignoring any failure to create it. While
    ''' mTAControl is Nothing, Applies reports False for every selection. The form is created
    ''' separately, outside the Try, so it exists even when the control does not.
    ''' </summary>
    Private Sub InitTA()
        ''intialize the Task Assistant as required in the config
        If mTAControl Is Nothing Then
            Try
                mTAControl = New TaskAssistant
                mTAControl.Init()
                mTAControl.Mode = TaskAssistant.enumTAMode.modeViewOnly
                mTAControl.LogEvents = False
                mTAControl.SupressEvents = False
                mTAControl.ShowCheckBoxes = False
                mTAControl.AutoCheckOnSelect = False

                mTAControl.Visible = False

            Catch ex As Exception
                ''do nothing
            End Try
        End If

        ''initialize the summary frame
        If mfrmTASummary Is Nothing Then


            mfrmTASummary = New frmTaskAssistantViewer

        End If

    End Sub


    ''' <summary>
    ''' Repeats the transform for msFile using the form's current ShowCheckboxes value and leaves
    ''' msFile unchanged. The cursor is reset to 0 on both the normal path and the failure path.
    ''' </summary>
    Private Sub mfrmTASummary_ReloadWorkflow(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfrmTASummary.ReloadWorkflow
        ''transform again
        Dim pMouseCursor As IMouseCursor = Nothing
        Try
            pMouseCursor = New MouseCursorClass
            pMouseCursor.SetCursor(2) 'Hourglass
            If Not mfrmTASummary Is Nothing Then
                mfrmTASummary.WorkflowText = ""
                mfrmTASummary.Refresh()
            End If
            If Not mTAControl Is Nothing Then
                mfrmTASummary.WorkflowText = mTAControl.TransformWorkflow(msFile, mfrmTASummary.ShowCheckboxes)
            End If


            pMouseCursor.SetCursor(0)
            pMouseCursor = Nothing
        Catch ex As Exception
            If Not pMouseCursor Is Nothing Then
                pMouseCursor.SetCursor(0)
                pMouseCursor = Nothing
            End If
        End Try

    End Sub


End Class
