/*
 * Declares a COM interface for working with a collection of field maps. It is set up from an array
 * of tables and a workspace. Maps are then read, added, replaced or removed by integer index, or
 * looked up by field name. The whole set can also be reconciled against a target data element and
 * an array of input data elements in a given mode.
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
	/// InterfaceIsIUnknown sends each call through a vtable slot fixed by declaration order, so
	/// reordering, inserting or removing members here would invoke the wrong native method.
	/// </summary>
	[ComImport()]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[Guid("7EE8D0E1-D24A-4FC5-9053-678AED37EA8D")]
	public interface IGPFieldMapping
	{
		void Initialize([In, MarshalAs(UnmanagedType.Interface)] IArray DETables, [In, MarshalAs(UnmanagedType.Interface)] IWorkspace Workspace);

		void RemoveAll();

		[return: MarshalAs(UnmanagedType.Interface)]
		IGPFieldMap GetFieldMap([In] int Index);

		void ReplaceFieldMap([In] int Index, [In, MarshalAs(UnmanagedType.Interface)] IGPFieldMap FieldMap);

		void AddFieldMap([In, MarshalAs(UnmanagedType.Interface)] IGPFieldMap FieldMap);

		int FindFieldMap([In, MarshalAs(UnmanagedType.BStr)] string fieldName);

		void RemoveFieldMap([In] int Index);

		void ReconcileFM([In] esriGPFieldMappingMode Mode, [In, MarshalAs(UnmanagedType.Interface)] IGPValue targetDataElement, [In, MarshalAs(UnmanagedType.Interface)] IArray inputDataElements);
	}
}
