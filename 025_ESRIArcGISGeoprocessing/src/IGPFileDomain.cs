/*
 * Declares a COM interface that adds or removes type strings by name and builds an IArray list
 * from a geoprocessing value.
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
    [Guid("137CBD70-2B0B-4549-AA65-B0490D774EA0")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGPFileDomain
    {
        /// <summary>
        /// Type strings cross as BSTRs. AddType, DeleteType and MakeList must keep this order,
        /// because declaration order sets their vtable slots.
        /// </summary>
        void AddType([In][MarshalAs(UnmanagedType.BStr)] string Type);
        void DeleteType([In][MarshalAs(UnmanagedType.BStr)] string Type);
        [return: MarshalAs(UnmanagedType.Interface)]
        IArray MakeList([In][MarshalAs(UnmanagedType.Interface)] IGPValue pValue);
    }
}
