' Declares the TaskAssistant control's public events in three groups (workflow, step and control
' setup), each typed by its own handler delegate so subscribers can attach with Handles or
' AddHandler.
#Region "Namespaces"
Imports System.Windows.Forms
Imports System.Resources

Imports Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo
Imports Esri.Dorvito.Windows.Controls
Imports Esri.Dorvito.Windows.Component.KMMenuComponent
Imports Esri.Dorvito.Common.XML.XMLSupport

#End Region

Partial Public Class TaskAssistant
	Inherits BaseControl

#Region "Events"

	''' <summary>
	''' Workflow events, with file loading, XML loading and file writing each declared as a Begin
	''' and End pair, plus separate Closing and Closed events.
	''' </summary>
	Public Event NewWorkflow As NewWorkflowEventHandler
	Public Event BeginLoadWorkflowFile As BeginLoadWorkflowFileEventHandler
	Public Event BeginLoadWorkflowXML As BeginLoadWorkflowXMLEventHandler
	Public Event EndLoadWorkflowFile As EndLoadWorkflowFileEventHandler
	Public Event EndLoadWorkflowXML As EndLoadWorkflowXMLEventHandler
	Public Event BeginWriteWorkflowToFile As BeginWriteWorkflowToFileEventHandler
	Public Event EndWriteWorkflowToFile As EndWriteWorkflowToFileEventHandler
	Public Event ClosingWorkflow As ClosingWorkflowEventHandler
	Public Event ClosedWorkflow As ClosedWorkflowEventHandler


	''' <summary>
	''' Step events, where selection is split into a Before and an After event.
	''' </summary>
	Public Event NewStep As NewStepEventHandler
	Public Event ClearSteps As ClearStepsEventHandler
	Public Event DeleteStep As DeleteStepEventHandler
	Public Event StepLabelEdited As StepLabelEditedEventHandler
	Public Event StepUpdated As StepUpdatedEventHandler
	Public Event BeforeStepSelected As BeforeStepSelectedEventHandler
	Public Event AfterStepSelected As AfterStepSelectedEventHandler

	''' <summary>
	''' Events for setting up the control and changing its toolbar visibility.
	''' </summary>
	Public Event InitTaskAssistant As InitTaskAssistantEventHandler
	Public Event ChangeToolbarVisibility As ChangeToolbarVisibilityEventHandler

#End Region


End Class
