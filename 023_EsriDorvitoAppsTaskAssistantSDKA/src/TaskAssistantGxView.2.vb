' Provides an ArcCatalog preview view that shows a selected Task Assistant workflow file in a
' view-only TaskAssistant control. Applies is the main path. It creates the control if needed and
' asks it whether the selected item is a workflow file. When the selection differs from the file
' loaded last, it closes the old workflow and opens the new one. msFile records the loaded file,
' so selecting the same item again does no work. Activate and Deactivate only show and hide the
' control, which is kept between activations.
Imports System.Runtime.InteropServices
Imports Esri.ArcGIS.esriSystem
Imports Esri.ArcGIS.CatalogUI
Imports Esri.ArcGIS.Catalog
Imports Esri.ArcGIS.Framework
Imports Esri.ArcGIS.ADF.CATIDs
Imports System.Runtime.InteropServices.ComTypes
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common

<ComClass("0e7bf4e4-e2ce-4833-8e34-90efbdd7f2e9", "647a1164-e2b4-4f7f-820d-4994d3f0c3ce", "5b565512-e6be-4436-8620-ee256b0b76f2")> _
Public Class TaskAssistantGxView
    Implements Esri.ArcGIS.CatalogUI.IGxView

    ''' <summary>
    ''' Created on first need by InitTA and reused for the life of the view. It stays Nothing if
    ''' construction fails, and every member checks for that.
    ''' </summary>
    Private WithEvents mTAControl As TaskAssistant
    Dim mipApp As IGxApplication = Nothing
    Dim mipCatalog As IGxCatalog = Nothing
    ''' <summary>
    ''' Full name of the workflow loaded in the control, or empty when none is loaded.
    ''' </summary>
    Dim msFile As String = ""

    'region for component category registration for Customization
#Region "Component Category Registration"

    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal regKey As String)
        ' Registers the class in the ArcCatalog previews category so it is offered as a view.
        GxPreviews.Register(regKey)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal regKey As String)
        GxPreviews.Unregister(regKey)
    End Sub

#End Region

    Public Sub Activate(ByVal Application As ESRI.ArcGIS.CatalogUI.IGxApplication, ByVal Catalog As ESRI.ArcGIS.Catalog.IGxCatalog) Implements ESRI.ArcGIS.CatalogUI.IGxView.Activate
        mipApp = Application
        mipCatalog = Catalog
        ' Activation can come before any call to Applies, so the control is created here if it
        ' does not exist yet.
        InitTA()
        If Not mTAControl Is Nothing Then
            mTAControl.Show()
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
            ' The return value tells ArcCatalog whether this view can show the selection. It is
            ' False whenever the control could not be created.
            bRetVal = mTAControl.IsTAMWorkflowFile(pObj.FullName)
        End If

        ' Compares without regard to case. If the loaded file is the selected one, the workflow is
        ' kept and only the result is returned; for example, a stored name ending in Flow.XML
        ' matches a selection ending in flow.xml.
        If msFile.ToLower.CompareTo(pObj.FullName.ToLower) = 0 Then Return bRetVal

        pipMouseCursor = Nothing
        Try
            pipMouseCursor = New MouseCursor
            ' The cursor is set to 2 while the workflow loads and reset to 0 afterwards, including
            ' on the error path.
            pipMouseCursor.SetCursor(2)
            If Not mTAControl Is Nothing Then
                ' Any loaded workflow is closed first and msFile is cleared, so a selection that
                ' is not a workflow file leaves an empty control.
                mTAControl.CloseWorkflow(True)
                mTAControl.Refresh()
                msFile = ""
            End If
            If bRetVal Then
                If Not mTAControl Is Nothing Then
                    mTAControl.OpenWorkflow(pObj.FullName)
                    ' msFile is set only after OpenWorkflow returns. If OpenWorkflow throws,
                    ' msFile stays empty and the next selection of that file tries again.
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
        If Not mTAControl Is Nothing Then
            mTAControl.Hide()
        End If
    End Sub

    ReadOnly Property hWnd() As Integer Implements ESRI.ArcGIS.CatalogUI.IGxView.hWnd
        Get
            InitTA()
            ' Returns 0 when the control could not be created. It also returns 0 when reading the
            ' handle fails, because hwn then keeps its default.
            If mTAControl Is Nothing Then Return 0

            Dim hwn As Integer
            Try
                hwn = mTAControl.Handle.ToInt32
            Catch ex As Exception
            End Try
            Return hwn
        End Get
    End Property

    ReadOnly Property Name() As String Implements ESRI.ArcGIS.CatalogUI.IGxView.Name
        Get
            Return My.Resources.sTaskAssistantGxView
        End Get
    End Property

    Public Sub Refresh() Implements ESRI.ArcGIS.CatalogUI.IGxView.Refresh
        If Not mTAControl Is Nothing Then
            mTAControl.Refresh()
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
            uid.Value = "{0e7bf4e4-e2ce-4833-8e34-90efbdd7f2e9}"
            Return uid
        End Get
    End Property

    ReadOnly Property DefaultToolbarCLSID() As ESRI.ArcGIS.esriSystem.UID Implements ESRI.ArcGIS.CatalogUI.IGxView.DefaultToolbarCLSID
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Creates and configures the control once: view-only mode, tooltips on, no check boxes, no
    ''' event logging. If the constructor fails, mTAControl stays Nothing and the next call tries
    ''' again. A failure after construction leaves the control assigned, with the remaining settings
    ''' not applied.
    ''' </summary>
    Private Sub InitTA()
        If mTAControl Is Nothing Then
            Try
                mTAControl = New TaskAssistant
                mTAControl.Init()
                mTAControl.Mode = TaskAssistant.enumTAMode.modeViewOnly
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
