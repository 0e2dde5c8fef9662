/*
 * Declares a separate COM interface whose one call sets default units from an esriUnits value.
 */
using System;
using System.Runtime.InteropServices;

using ESRI.ArcGIS;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.DataSourcesNetCDF;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.GeoDatabaseDistributed;
using ESRI.ArcGIS.GeoAnalyst;
using ESRI.ArcGIS.Server;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// It does not inherit IGPLinearUnit, so ConvertValue is reached only by casting the object to
	/// that interface.
	/// </summary>
	[Guid("ACAF2C1B-97CB-45F5-99B1-3F0B0A7216E2")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPLinearUnit2
	{
		void SetDefaultUnits([In] esriUnits Units);
	}
}
