/*
 * Delegate types whose signatures mirror the _IRevCheckRunTableEvents and
 * _IRevEngineExtensionEvents methods, so managed handlers can be typed against those callbacks.
 * ComVisible(false) keeps each delegate out of what COM sees, and the MarshalAs attributes repeat
 * those on the interface methods so the arguments are marshalled the same way.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;

    [ComVisible(false)]
    public delegate void _IRevCheckRunTableEvents_InitTableEventHandler([In] [MarshalAs(UnmanagedType.Interface)] ITable ipTable);

    [ComVisible(false)]
    public delegate void _IRevCheckRunTableEvents_OnRowAddEventHandler([MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer, int lngOID);

    [ComVisible(false)]
    public delegate void _IRevCheckRunTableEvents_OnRowDeleteEventHandler([MarshalAs(UnmanagedType.BStr)] string bstrSQL);

    [ComVisible(false)]
    public delegate void _IRevCheckRunTableEvents_OnRowUpdateEventHandler([MarshalAs(UnmanagedType.BStr)] string bstrSQL, [MarshalAs(UnmanagedType.Interface)] IRowBuffer ipRowBuffer);

    [ComVisible(false)]
    public delegate void _IRevEngineExtensionEvents_OnStartSessionEventHandler([MarshalAs(UnmanagedType.Interface)] IRevSession ipRevSession);

    [ComVisible(false)]
    public delegate void _IRevEngineExtensionEvents_OnStopSessionEventHandler();
}
