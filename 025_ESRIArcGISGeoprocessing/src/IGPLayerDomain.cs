/*
 * Declares a COM interface that adds or removes esriGeometryType values, one value per call.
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
	[Guid("AA47D361-0125-4FE8-B9CA-958BE11D49A5")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IGPLayerDomain
	{
		/// <summary>
		/// The enum crosses as its underlying integer. AddType must stay before DeleteType, because
		/// declaration order fixes each vtable slot.
		/// </summary>
		void AddType([In] esriGeometryType Type);

		void DeleteType([In] esriGeometryType Type);
	}
}
