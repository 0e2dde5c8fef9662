using Infragistics.Win;
using Infragistics.Win.UltraWinExplorerBar;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Summary description for JTXExplorerBarFilter.
	/// </summary>
	partial class JTXExplorerBarFilter : IUIElementCreationFilter
	{
		/// <summary>
		/// Does nothing, so child elements the explorer bar creates are left as they are.
		/// </summary>
		public void AfterCreateChildElements(UIElement parent)
		{			
		} 
	}
}
