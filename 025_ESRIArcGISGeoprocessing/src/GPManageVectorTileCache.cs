/*
 * Declares the COM interface GPManageVectorTileCache, which extends IGPFunction, with CoClass
 * pointing creation at GPManageVectorTileCacheClass.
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
    [CoClass(typeof(GPManageVectorTileCacheClass))]
    [Guid("27FA549C-3807-4978-8D8B-5A097E3ED82A")]
    public interface GPManageVectorTileCache : IGPFunction
    {
    }
}
