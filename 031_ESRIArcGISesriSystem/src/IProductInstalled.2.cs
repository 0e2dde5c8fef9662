#pragma warning disable 1591

namespace ESRI.ArcGIS.esriSystem
{

    using System.Runtime.InteropServices;
    using ESRI.ArcGIS;

	/// <summary>
	/// Interface used to get information about installed ArcGIS products.
	/// </summary>
	
    [Guid("E1C40275-3B2D-456E-B8ED-0DBDDB091977")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FDual)]
	public interface IProductInstalled
    {
		/// <summary>
		/// Returns True if the specified product is installed on the machine.
		/// </summary>
	
		bool IsProductInstalled(esriProductInstalled ProductInstalled);
	}
}
#pragma warning restore 1591
