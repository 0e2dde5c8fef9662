' Event argument types for step edits. They carry before and after steps with a saved flag, a
' single step, a changed property with its label and new value, or a snap agent change with its
' label and change state. Each stores what its constructor receives and exposes it through
' read-only properties. StepLabelEditEventArgs builds on StepEventArgs and reads its label from
' the step it holds.
Imports System.EventArgs

Public Class StepEditEventArgs
    Inherits EventArgs

    Private mpStepInfoBefore As StepInfo
    Private mpStepInfoAfter As StepInfo
    ''' <summary>
    ''' True when the edits were saved; exposed as EditsWereSaved.
    ''' </summary>
    Private mbSaveChanges As Boolean
    Public Sub New(ByVal pStepInfoBefore As StepInfo, ByVal pStepInfoAfter As StepInfo, ByVal bSaveChanges As Boolean)
        mpStepInfoBefore = pStepInfoBefore
        mpStepInfoAfter = pStepInfoAfter
        mbSaveChanges = bSaveChanges
    End Sub

    Public ReadOnly Property StepInfoBefore() As StepInfo
        Get
            Return mpStepInfoBefore
        End Get
    End Property

    Public ReadOnly Property StepInfoAfter() As StepInfo
        Get
            Return mpStepInfoAfter
        End Get
    End Property

    Public ReadOnly Property EditsWereSaved() As Boolean
        Get
            Return mbSaveChanges
        End Get
    End Property


End Class


Public Class StepLabelEditEventArgs
    Inherits StepEventArgs

    Public Sub New(ByVal pStep As StepInfo)
        MyBase.New(pStep)
    End Sub

    Public ReadOnly Property Label() As String
        Get
            ' Read from the step each time, so it reflects the step's Name at access, not at
            ' construction.
            Return Me.mpStep.Name
        End Get
    End Property
End Class

Public Class StepEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Protected so that derived argument types such as StepLabelEditEventArgs can read the step
    ''' directly.
    ''' </summary>
    Protected mpStep As StepInfo

    Public Sub New(ByVal pStep As StepInfo)
        mpStep = pStep
    End Sub

    Public ReadOnly Property StepInfo() As StepInfo
        Get
            Return Me.mpStep
        End Get
    End Property
End Class

Public Class StepPropertyEventArgs
    Inherits EventArgs

    Private mpStepInfo As StepInfo
    Private msLabel As String
    Private mPropertyValue As Object

    Public Sub New(ByVal pStepInfo As StepInfo, ByVal sLabel As String, ByVal objPropertyValue As Object)
        mpStepInfo = pStepInfo
        msLabel = sLabel
        mPropertyValue = objPropertyValue

    End Sub

    Public Sub New(ByVal pStepInfo As StepInfo, ByVal objPropertyValue As Object)
        ' Takes the label from the step's LastEditLabel, so pStepInfo must not be Nothing here or
        ' the call throws a NullReferenceException.
        MyClass.New(pStepInfo, pStepInfo.LastEditLabel, objPropertyValue)

    End Sub


    Public ReadOnly Property StepInfo() As StepInfo
        Get
            Return mpStepInfo
        End Get
    End Property

    ''' <summary>
    ''' Holds the label given to the constructor, naming the property that changed.
    ''' </summary>
    Public ReadOnly Property PropertyChanged() As String
        Get
            Return msLabel
        End Get
    End Property

    Public ReadOnly Property PropertyValue() As Object
        Get
            Return mPropertyValue
        End Get
    End Property


End Class

Public Class SnapAgentInfoEventArgs
    Inherits System.EventArgs

    Private mpSnapAgentInfo As SnapAgentInfo
    Private msLabel As String
    ''' <summary>
    ''' Change state of the snap agent, exposed as SnapAgentValue.
    ''' </summary>
    Private mSnapEnum As StepInfo.enumChangeState

    Public Sub New(ByVal pSnapAgentInfo As SnapAgentInfo, ByVal sLabel As String, ByVal Value As StepInfo.enumChangeState)
        mpSnapAgentInfo = pSnapAgentInfo
        msLabel = sLabel
        mSnapEnum = Value
    End Sub

    Public ReadOnly Property SnapAgentInfo() As SnapAgentInfo
        Get
            Return mpSnapAgentInfo
        End Get
    End Property

    Public ReadOnly Property SnapAgentChanged() As String
        Get
            Return msLabel
        End Get
    End Property

    Public ReadOnly Property SnapAgentValue() As Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo.enumChangeState
        Get
            Return mSnapEnum
        End Get
    End Property


End Class
