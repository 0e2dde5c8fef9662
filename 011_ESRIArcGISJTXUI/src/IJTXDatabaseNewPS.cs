/*
 * Declares a COM-imported interface for listing discovery server clusters through a server admin
 * object, marking for auto update, and checking cancel tracking.
 */
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Server;
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.JTXUI.Forms;



namespace ESRI.ArcGIS.JTXUI
{
    #region Interface IJTXDatabaseNewPS
    /// <summary>
    /// As an IUnknown-based COM import, method order here must match the native vtable.
    /// </summary>
    [ComImport]
    [Guid("2D169889-6458-421a-9353-CCBD2FA26EA1")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IJTXDatabaseNewPS
    {
        IStringArray GetDiscoveryServerClusters([In] IServerObjectAdmin pSOAdmin);
        void MarkForAutoUpdate([In] ITrackCancel pTrackCancel);
        bool CheckTrackCancel([In] ITrackCancel pTrackCancel);

    }
    #endregion
}
