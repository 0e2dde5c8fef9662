/*
 * Declares a COM interface for a line built point by point, either as IGPPoint objects or as raw
 * X, Y coordinate pairs, with indexed read-back in both forms.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;
using ESRI.ArcGIS.Geometry;

using ESRI.ArcGIS.Geodatabase;

using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.DataSourcesNetCDF;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.Display;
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
	[Guid("16880BE0-EC1E-46BD-9F87-82D1FCBD6009")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPLine
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		IGPPoint GetPoint([In] int Index);

		void AddPoint([In][MarshalAs(UnmanagedType.Interface)] IGPPoint Point);

		/// <summary>
		/// X and Y are out parameters: the callee writes both doubles, so the caller need not
		/// initialise them.
		/// </summary>
		void GetCoords([In] int Index, out double X, out double Y);

		void AddCoords([In] double X, [In] double Y);
	}
}
