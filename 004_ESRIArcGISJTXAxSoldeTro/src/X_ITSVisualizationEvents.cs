/*
 * Declares handler signatures for the visualization key down, key press and key up events, and
 * each handler receives the sender plus its own event-argument type.
 */
namespace ESRI.ArcGIS.JTX.AxSoldeTro
{
	public delegate void ITSVisualizationEvents_KeyDownEventHandler (object sender, ESRI.ArcGIS.JTX.AxSoldeTro.ITSVisualizationEvents_KeyDownEvent e);
	public delegate void ITSVisualizationEvents_KeyPressEventHandler (object sender, ESRI.ArcGIS.JTX.AxSoldeTro.ITSVisualizationEvents_KeyPressEvent e);
	public delegate void ITSVisualizationEvents_KeyUpEventHandler (object sender, ESRI.ArcGIS.JTX.AxSoldeTro.ITSVisualizationEvents_KeyUpEvent e);
}
