/*
 * One-shot command whose click is handed entirely to the workflow panel's ZoomToCurrentSteps
 * method. The constructor only sets its name, localized caption, tooltip and icon.
 */
namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
	internal class ZoomToCurrentStepsCommand : BaseWorkflowCommand
	{
		public ZoomToCurrentStepsCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.ZoomToCurrentStepsCommand";
			m_strCaption = Properties.Resources.CaptionZoomToCurrentStep; //localizable text.
			m_strToolTip = Properties.Resources.CaptionZoomToCurrentStep;; //localizable text.				
			SetIcon(Properties.Resources.Zoomtoworkflow);
		}

		public override void OnClick()
		{
			m_pWorkflowPanel.ZoomToCurrentSteps();
		}
	}
}
