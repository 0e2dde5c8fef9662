' Defines the ArcMap Task Assistant toolbar by reporting its caption, its name and the command at
' each position. The number of items depends on whether the registry shows a designer install;
' that check is read once per instance and cached.
Imports System.Runtime.InteropServices
Imports Esri.ArcGIS.esriSystem
Imports Esri.ArcGIS.SystemUI
Imports Esri.ArcGIS.ADF.CATIDs
Imports Esri.ArcGIS.Framework
Imports System.Runtime.InteropServices.ComTypes
Imports Esri.Dorvito.Apps.TaskAssistantSDK

<Guid("0d1f77ee-7563-468d-94d3-ac427860a244")> _
<ClassInterface(ClassInterfaceType.None)> _
<ComClass("0d1f77ee-7563-468d-94d3-ac427860a244", "0f8b0f4d-5ca3-4f74-843c-9d82458cdd4e", "37b62280-0e26-40fb-a2c1-a6bb1531e4ab")> _
Public Class TaskAssistantDockWinDesignToolbar
    Implements IToolBarDef

    ''' <summary>
    ''' Cached result of the registry check; it is only meaningful once mbChecked is True.
    ''' </summary>
    Private mbDesigner As Boolean = False
    Private mbChecked As Boolean = False
#Region "Component Category Registration and methods"

    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal regKey As String)
        ' Registers the class in the ArcMap command bars category so it is offered as a toolbar.
        MxCommandBars.Register(regKey)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal regKey As String)
        MxCommandBars.Unregister(regKey)
    End Sub

#End Region

#Region "IToolBarDef Implementations"
    Public ReadOnly Property Caption() As String Implements IToolBarDef.Caption
        Get
            Return My.Resources.sToolbarTaskManager
        End Get
    End Property

    ''' <summary>
    ''' ArcMap asks for each position from 0 to ItemCount minus 1. A Group value of True starts a
    ''' new group, so the validate command and the step builder each begin a separate section.
    ''' </summary>
    Public Sub GetItemInfo(ByVal pos As Integer, ByVal itemDef As IItemDef) Implements IToolBarDef.GetItemInfo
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
                ' This position is reached only when ItemCount returns 5.
                itemDef.ID = "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockWinStepBuilderCMD"
                itemDef.Group = True
        End Select
    End Sub

    Public ReadOnly Property ItemCount() As Integer Implements IToolBarDef.ItemCount
        Get
            ' Example: a designer install gives 5 items at positions 0 to 4. Otherwise there are 4
            ' items, so the step builder at position 4 is never requested.
            If DesignerMode() Then Return 5
            Return 4
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements IToolBarDef.Name
        Get
            Return "TaskAssistantDockWinDesignToolbar"
        End Get
    End Property
#End Region

    Private Function DesignerMode() As Boolean
        ' The registry helper is created only on the first call, and later calls return the cached
        ' value. A change to the install during the session is therefore not seen by this
        ' instance.
        If mbChecked = False Then
            Dim pReg As New TAMRegistryHelper
            mbDesigner = pReg.IsDesignerInstall
            pReg = Nothing
            mbChecked = True
        End If
        Return mbDesigner
    End Function
End Class
