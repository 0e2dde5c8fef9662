/*
 * Declares a COM interface exposing one read-write property that holds an IGPFunction.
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
	[Guid("A2596611-BD07-49A3-8E62-1DB89C8A30AF")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IGPFunctionTool
	{
		[DispId(1610678272)]
		IGPFunction Function
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;

			// The setter's attributes pass the value inbound only, as a COM interface pointer, and
			// the getter returns it with the same interface marshaling.
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

	}
}
