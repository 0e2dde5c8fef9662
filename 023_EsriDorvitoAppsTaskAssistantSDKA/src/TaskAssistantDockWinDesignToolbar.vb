' Defines an ArcMap toolbar whose buttons are command IDs, not objects created here. The host
' reads ItemCount and then calls GetItemInfo once for each position below that count, so the count
' decides which positions are ever filled. The count depends on DesignerMode, which asks the
' registry helper once and keeps the answer in two flags for the life of the instance.
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.esriSystem
Imports Microsoft.VisualBasic

<ComClass("0d1f77ee-7563-468d-94d3-ac427860a244", "0f8b0f4d-5ca3-4f74-843c-9d82458cdd4e", "37b62280-0e26-40fb-a2c1-a6bb1531e4ab")> _
Public Class TaskAssistantDockWinDesignToolbar
    Implements IToolBarDef

#Region "Test Registration and Unregistration Routines"
    ''' <summary>
    ''' Runs during COM registration to add the class to the ArcMap command bars component category;
    ''' UnregisterFunction removes it again.
    ''' </summary>
    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal regKey As String)
        'Register
        MxCommandBars.Register(regKey)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal regKey As String)
        'Unregister
        MxCommandBars.Unregister(regKey)
    End Sub
#End Region

    ''' <summary>
    ''' Cached result of the designer check; it means something only once mbChecked is True.
    ''' </summary>
    Private mbDesigner As Boolean
    Private mbChecked As Boolean

    Public Sub New()
        mbDesigner = False
        mbChecked = False
    End Sub

    Public ReadOnly Property Caption() As String Implements ESRI.ArcGIS.esriSystem.IToolBarDef.Caption
        Get
            Return My.Resources.Resources.sToolbarTaskManager
        End Get
    End Property
    ''' <summary>
    ''' Fills in one toolbar slot by its zero-based position. Group True makes that item start a new
    ''' group, so the Validate command at 1 and the step builder at 4 each follow a separator. A
    ''' position outside 0 to 4 leaves itemDef untouched.
    ''' </summary>
    Public Sub GetItemInfo(ByVal pos As Integer, ByVal itemDef As ESRI.ArcGIS.esriSystem.IItemDef) Implements ESRI.ArcGIS.esriSystem.IToolBarDef.GetItemInfo
        Select Case pos
            Case 0
                itemDef.ID = "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantShowDockWinCMD"
                itemDef.Group = False
            Case 1
                itemDef.ID = "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDocWinValidateCMD"
                itemDef.Group = True
            Case 2
                itemDef.ID = "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDocWinResetCMD"
                itemDef.Group = False
            Case 3
                itemDef.ID = "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockWinPropertiesCMD"
                itemDef.Group = False
            Case 4
                itemDef.ID = "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockWinStepBuilderCMD"
                itemDef.Group = True

        End Select
    End Sub

    ''' <summary>
    ''' With the designer present the count is 5 and positions 0 to 4 are requested. Otherwise it is
    ''' 4, so position 4, the step builder command, is never requested and never shown.
    ''' </summary>
    Public ReadOnly Property ItemCount() As Integer Implements ESRI.ArcGIS.esriSystem.IToolBarDef.ItemCount
        Get
            'only show the designer commands if the designer is installed
            If DesignerMode() = True Then
                Return 5
            Else
                Return 4
            End If

        End Get
    End Property

    Public ReadOnly Property Name() As String Implements ESRI.ArcGIS.esriSystem.IToolBarDef.Name
        Get
            Return "TaskAssistantDockWinDesignToolbar"
        End Get
    End Property

    ''' <summary>
    ''' The registry check runs only on the first call and later calls return the stored flag. A
    ''' designer installed while this toolbar instance is alive is not seen until a new instance is
    ''' created.
    ''' </summary>
    Private Function DesignerMode() As Boolean
        If mbChecked = False Then

            Dim pReg As New TAMRegistryHelper
            mbDesigner = pReg.IsDesignerInstall()
            pReg = Nothing
            mbChecked = True
        End If

        Return mbDesigner
    End Function

End Class
