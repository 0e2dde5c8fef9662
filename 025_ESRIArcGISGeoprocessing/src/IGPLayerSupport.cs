/*
 * Declares a COM interface with two conversions. MakeGPLayer turns a dataset into an IGPLayer.
 * MakeLayer builds a dataset from a geoprocessing value, a name string and a renderer object.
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
	[Guid("9029AAC3-EBD3-4FA9-A9F8-8153775C870C")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPLayerSupport
	{
		/// <summary>
		/// IDataset is written fully qualified to the Geodatabase namespace, so it binds to that
		/// type despite the many namespaces imported above.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		IGPLayer MakeGPLayer([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);

		/// <summary>
		/// pRenderer travels as a bare IUnknown, so the signature puts no type on it and any COM
		/// object can be passed.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset MakeLayer([In][MarshalAs(UnmanagedType.Interface)] IGPValue pValue, [In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.IUnknown)] object pRenderer);

	}
}
