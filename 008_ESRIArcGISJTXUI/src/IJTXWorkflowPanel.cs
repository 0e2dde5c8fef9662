using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// A job panel that shows a job's workflow, and shows it again once the workflow is recreated.
	/// </summary>
	public interface IJTXWorkflowPanel
	{
		void ReloadWorkflow(IJTXJob ipJob);
	}
}
