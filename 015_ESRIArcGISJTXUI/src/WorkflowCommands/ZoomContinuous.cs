/*
 * Tool that puts the workflow panel into continuous-zoom mode while it is active. Activate sets
 * the panel's current control tool to the continuous-zoom value, and Deactivate sets it back to
 * the default.
 */
namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
	internal class ZoomContinuous : BaseWorkflowTool
	{
		public ZoomContinuous()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.ZoomContinuous";
			m_strCaption = Properties.Resources.CaptionContinuousZoom; //localizable text.
			m_strToolTip = Properties.Resources.CaptionContinuousZoom; //localizable text.				
			SetIcon(Properties.Resources.ContinuousZoom16);
		}
		public override void Activate()
		{
			m_pWorkflowPanel.CurrentWorkflowControlTool = subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolZoomContinuous;
		}
		
		public override void Deactivate()
		{
			// The base class's deactivation runs before the panel mode is reset.
			base.Deactivate ();
			m_pWorkflowPanel.CurrentWorkflowControlTool = subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolDefault;
		}	
	}
}
