namespace ESRI.ArcGIS.JTXUI 
{
	#region delegate definitions

	/// <summary>
	/// This delegate type  is used  for events to indicate Workflow Started or Stopped.
	/// </summary>
	public delegate void WorkflowEventHandler(subpanelWorkflow.jtxWorkflowEventType eventType);


	/// <summary>
	/// This delegate type  is used  for events to indicate Workflow Step Started.
	/// </summary>
	public delegate void WorkflowStepStartedHandler();

	/// <summary>
	/// This delegate type  is used  for events to indicate Workflow Step Stopped.
	/// </summary>
	public delegate void WorkflowStepStoppedHandler();

	/// <summary>
	/// This delegate type  is used  for events to indicate Workflow Step Executed.
	/// </summary>
	public delegate void StepExecutedEventHandler(ESRI.ArcGIS.JTX.IJTXStep pStep, ESRI.ArcGIS.JTX.IJTXExecuteInfo pExecuteInfo);

	#endregion
}
