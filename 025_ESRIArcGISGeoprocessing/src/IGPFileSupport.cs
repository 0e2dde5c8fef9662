/*
 * Declares a read-only COM interface that reports a count and, for each integer index, an
 * extension, a description and an image path string.
 */
using System;
using System.Runtime.CompilerServices;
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
	[Guid("59742448-EB0E-4830-9742-D4FD721D1971")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPFileSupport
	{
		[DispId(1610678272)]
		int FileTypeCount
		{
			get;
		}

		/// <summary>
		/// IndexerName exposes this indexer as FileTypeExtension to interop and to other .NET
		/// languages, while C# callers still read it as obj[index].
		/// </summary>
		[IndexerName("FileTypeExtension")]
		[DispId(1610678273)]
		string this[[In] int Index]
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// These two are plain methods rather than indexers, since a second int-keyed indexer could
		/// not be declared alongside the first.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_FileTypeDescription([In] int Index);

		[return: MarshalAs(UnmanagedType.BStr)]
		string get_FileTypeImagePath([In] int Index);
	}
}
