' Provides an ArcCatalog preview tab that shows a Task Assistant workflow file in a TaskAssistant
' control in viewer mode. InitTA creates the control lazily, and Activate, Applies and hWnd all
' call it, so whichever the host calls first builds it. Applies both answers whether the selected
' catalog item is a workflow file and loads that file into the control. msFile remembers the
' loaded file so that selecting it again skips the reload. Activate and Deactivate only show or
' hide the control and hold or drop the application and catalog references.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Framework
Imports Microsoft.VisualBasic

<ComClass("0e7bf4e4-e2ce-4833-8e34-90efbdd7f2e9", "647a1164-e2b4-4f7f-820d-4994d3f0c3ce", "5b565512-e6be-4436-8620-ee256b0b76f2")> _
 Public Class TaskAssistantGxView
    Implements IGxView

#Region "Component Category Registration"

    ''' <summary>
    ''' Runs at COM registration to place the class in the catalog preview (GxPreviews) component
    ''' category, which is how the host finds it as a view.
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
    ''' Created on first use and kept across activations; it stays Nothing if construction fails in
    ''' InitTA.
    ''' </summary>
    Private WithEvents mTAControl As TaskAssistant

    Private mipApp As IGxApplication = Nothing
    Private mipCatalog As IGxCatalog = Nothing
    ''' <summary>
    ''' Full path of the workflow now loaded in the control, compared ignoring case in Applies; it
    ''' is cleared whenever the control's workflow is closed.
    ''' </summary>
    Private msFile As String = ""

#End Region

    ' ''ctor
    Public Sub New()

    End Sub

    Public Sub Activate(ByVal Application As IGxApplication, ByVal Catalog As ESRI.ArcGIS.Catalog.IGxCatalog) Implements IGxView.Activate
        mipApp = Application
        mipCatalog = Catalog
        InitTA()
        ''intialize our catalog view
        If Not mTAControl Is Nothing Then
            mTAControl.Show()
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
        ' The comparison ignores case. If Flow.xml is loaded and FLOW.XML at the same path is
        ' selected, the answer is returned without closing and reopening the workflow.
        If msFile.ToLower.CompareTo(ipSelection.FullName.ToLower) = 0 Then
            Return bApplies
        End If

        ''if it does, reload the workflows     
        Dim pMouseCursor As IMouseCursor = Nothing
        ' Any failure while closing or opening is swallowed once the cursor is reset, and bApplies
        ' as computed before the Try is still returned.
        Try
            pMouseCursor = New MouseCursorClass
            ' The cursor is set back with 0 on both the normal path and the Catch path.
            pMouseCursor.SetCursor(2) 'Hourglass
            If Not mTAControl Is Nothing Then
                ' The old workflow is closed and msFile cleared before anything new opens. If
                ' OpenWorkflow then throws, msFile stays cleared and the next Applies for that
                ' file tries again instead of matching a stale name.
                mTAControl.CloseWorkflow(True)
                mTAControl.Refresh()
                msFile = ""
            End If

            If bApplies = True Then
                If Not mTAControl Is Nothing Then
                    mTAControl.OpenWorkflow(ipSelection.FullName)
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
        If Not mTAControl Is Nothing Then
            mTAControl.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Gives the host the control's window handle as a 32-bit value. It returns 0 when the control
    ''' could not be created, and if reading the handle throws, the getter ends without a Return and
    ''' yields the default 0.
    ''' </summary>
    Public ReadOnly Property hWnd() As Integer Implements IGxView.hWnd
        Get
            InitTA()
            If mTAControl Is Nothing Then Return 0
            Try
                Return mTAControl.Handle.ToInt32
            Catch ex As Exception

            End Try
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements IGxView.Name
        Get
            Return My.Resources.Resources.sTaskAssistantGxView
        End Get
    End Property

    Public Sub Refresh() Implements IGxView.Refresh
        If mTAControl Is Nothing Then Exit Sub
        mTAControl.Refresh()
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
    ''' Must equal the class GUID in the ComClass attribute above so that the host resolves this
    ''' view to the same registered class.
    ''' </summary>
    Public ReadOnly Property ClassID() As UID Implements IGxView.ClassID
        Get
            Dim pUID As UID = New UIDClass
            pUID.Value = "{0e7bf4e4-e2ce-4833-8e34-90efbdd7f2e9}"
            Return pUID

        End Get

    End Property

    Public ReadOnly Property DefaultToolbarCLSID() As UID Implements IGxView.DefaultToolbarCLSID
        Get
            Return Nothing
        End Get

    End Property


    ''' <summary>
    ''' Configures the control once: viewer mode, tooltips on, no checkboxes or auto-check, events
    ''' not logged. The field is assigned before Init runs, so a failure in Init or in a setter
    ''' leaves a partly configured control that later calls do not rebuild.
    ''' </summary>
    Private Sub InitTA()
        ''intialize the Task Assistant as required in the config
        If mTAControl Is Nothing Then
            Try
                mTAControl = New TaskAssistant
                mTAControl.Init()
                mTAControl.Mode = TaskAssistant.enumTAMode.Viewer
                mTAControl.ShowTooltips = True
                mTAControl.LogEvents = False
                mTAControl.SupressEvents = False
                mTAControl.ShowCheckBoxes = False
                mTAControl.AutoCheckOnSelect = False
            Catch ex As Exception
            End Try
        End If

    End Sub


End Class
