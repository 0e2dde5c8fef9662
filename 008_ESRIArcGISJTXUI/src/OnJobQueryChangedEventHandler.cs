/*
 * Declares the callback signature for events raised when a job query changes.
 */
namespace ESRI.ArcGIS.JTXUI
{
	public delegate void OnJobQueryChangedEventHandler(object sender, JobQueryChangedArgs e);
}
