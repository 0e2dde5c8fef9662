/*
 * Declares a COM interface with one call that takes a byte-array request and a cancel tracker and
 * returns a byte array.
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
    [Guid("54220DE4-3782-4D8A-B231-9BD7BC61B802")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGPJobServerExe
    {
        /// <summary>
        /// Arrays default to SAFEARRAY marshaling in COM interop. The [In] on this ref parameter
        /// limits it to the inbound direction, so changes the callee makes to the array are not
        /// copied back.
        /// </summary>
        byte[] HandleBinaryRequest([In] ref byte[] request, [In][MarshalAs(UnmanagedType.Interface)] ITrackCancel pTrackCancel);
    }
}
