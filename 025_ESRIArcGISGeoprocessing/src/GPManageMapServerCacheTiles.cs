/*
 * Declares the COM interface GPManageMapServerCacheTiles over IGPFunction, with CoClass binding
 * construction to GPManageMapServerCacheTilesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    [ComImport]
    [Guid("FA92F2CF-A38E-4999-BBF5-901C1AC1570D")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [CoClass(typeof(GPManageMapServerCacheTilesClass))]
    public interface GPManageMapServerCacheTiles : IGPFunction
    {
    }
}
