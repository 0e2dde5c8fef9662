/*
 * Declares a single-method COM interface, separate from IGPFunctionFactory, whose only call is
 * ReleaseInternals.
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
	/// <summary>
	/// Because it does not derive from IGPFunctionFactory, callers reach it by casting the same
	/// object. That cast queries for this GUID and throws InvalidCastException if the object does
	/// not support it.
	/// </summary>
	[ComImport()]
	[Guid("4276D696-3298-4BB2-8C2D-8E54BE477644")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPFunctionFactory2
	{
		void ReleaseInternals();
	}
}
