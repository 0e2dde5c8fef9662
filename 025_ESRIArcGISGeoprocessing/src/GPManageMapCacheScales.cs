/*
 * Declares the COM interface GPManageMapCacheScales over IGPFunction; CoClass makes new
 * GPManageMapCacheScales() create GPManageMapCacheScalesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("E51A1749-7DBE-4A23-A972-F001D16E7EB0")]
    [CoClass(typeof(GPManageMapCacheScalesClass))]
    public interface GPManageMapCacheScales : IGPFunction
    {
    }
}
