/*
 * Declares the COM contract for a geoprocessing function. It covers a licence check, a renderer
 * lookup for a parameter, and validation of an array of parameter values against an environment
 * manager, which returns messages. It also covers execution with those values, a cancel tracker,
 * the environment manager and a message object.
 */
using System;
using System.Runtime.InteropServices;

using ESRI.ArcGIS;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.esriSystem;

using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.DataSourcesNetCDF;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.GeoDatabaseDistributed;
using ESRI.ArcGIS.GeoAnalyst;
using ESRI.ArcGIS.Server;

using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.GISClient;
namespace ESRI.ArcGIS.Geoprocessing
{
	[Guid("371DD95A-3B31-4BCB-8429-51C0B7D404EE")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPFunction
	{
        bool IsLicensed();

        /// <summary>
        /// UnmanagedType.Struct returns the object as a COM VARIANT, so callers receive a boxed
        /// value or a wrapper and must cast it themselves.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetRenderer([In][MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

		[return: MarshalAs(UnmanagedType.Interface)]
		IGPMessages Validate([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

		void Execute([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In][MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In][MarshalAs(UnmanagedType.Interface)] IGPMessages message);
    }
}
