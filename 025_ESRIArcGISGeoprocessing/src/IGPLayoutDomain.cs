/*
 * Declares a COM interface that adds or removes integer type codes and builds an IArray list from
 * a geoprocessing value.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;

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
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.Geoprocessing
{
	[ComImport()]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[Guid("B7C64E27-75F8-4AE9-AB3A-FBAD1B69E609")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPLayoutDomain
	{
		/// <summary>
		/// Unlike IGPLayerDomain, types here are plain ints rather than an enum, so no compile-time
		/// check limits which values are passed.
		/// </summary>
		void AddType([In] int Type);

		void DeleteType([In] int Type);

		[return: MarshalAs(UnmanagedType.Interface)]
		IArray MakeList([In][MarshalAs(UnmanagedType.Interface)] IGPValue pValue);
	}
}
