/*
 * Declares a COM interface with a single parameterless call that returns a renderer object.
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
	[Guid("36C58BCC-44B2-443F-80DB-A6BE31F31E41")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPLayerDescription
	{
		/// <summary>
		/// The result is returned as a bare IUnknown, so the caller gets an untyped COM wrapper and
		/// must cast it to the interface it needs; a failed cast throws InvalidCastException.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IUnknown)]
		object GetRenderer();
	}
}
