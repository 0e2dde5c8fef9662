/*
 * Contract for a workflow tool that can be told to deactivate.
 */
namespace ESRI.ArcGIS.JTXUI
{
	internal interface IJTXWorkflowTool
	{
		void Deactivate();
	}
}
