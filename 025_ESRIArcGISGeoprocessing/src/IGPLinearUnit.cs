/*
 * Declares a COM interface with one call that returns a double for a requested esriUnits value.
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

using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.GISClient;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Under InterfaceIsIUnknown, this single method occupies the first slot after IUnknown's
	/// three.
	/// </summary>
	[ComImport()]
	[Guid("0EE02101-1597-473C-B77D-1EDFD547ACE5")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IGPLinearUnit
	{
		double ConvertValue([In] esriUnits Units);
	}
}
