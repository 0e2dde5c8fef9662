/*
 * Declares a COM factory that maps a name string to a function object or to a name object, and
 * enumerates its function names and environments.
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
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[Guid("669E0215-B827-4130-9014-DF1A53C68805")]
	public interface IGPFunctionFactory
	{
		/// <summary>
		/// Both lookups take the name as a BSTR, and their results come back as interface pointers
		/// wrapped in runtime-callable wrappers.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		IGPFunction GetFunction([In][MarshalAs(UnmanagedType.BStr)] string Name);

		[return: MarshalAs(UnmanagedType.Interface)]
		IGPName GetFunctionName([In][MarshalAs(UnmanagedType.BStr)] string Name);

		[return: MarshalAs(UnmanagedType.Interface)]
		IEnumGPName GetFunctionNames();

		[return: MarshalAs(UnmanagedType.Interface)]
		IEnumGPEnvironment GetFunctionEnvironments();
	}
}
