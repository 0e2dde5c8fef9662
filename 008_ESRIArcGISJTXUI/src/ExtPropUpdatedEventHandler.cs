/*
 * Declares the callback signature for events that report an updated extended property.
 */
namespace ESRI.ArcGIS.JTXUI
{
	public delegate void ExtPropUpdatedEventHandler(object sender, ExtPropChangedArgs e);
}
