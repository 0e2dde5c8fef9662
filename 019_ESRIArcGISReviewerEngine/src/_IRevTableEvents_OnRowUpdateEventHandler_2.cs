/*
 * Defines a row-update callback signature taking a row buffer, an FID set and a string array, each
 * marshaled as a COM interface.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [ComVisible(false)]
    public delegate void _IRevTableEvents_OnRowUpdateEventHandler_2([MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IRowBuffer ipRowBuffer, [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFIDSet ipUpdatedOIDs, [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray ipUpdatedFields);
}
