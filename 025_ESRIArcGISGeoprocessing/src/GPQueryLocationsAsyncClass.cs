/*
 * Wraps a creatable COM geoprocessing function exposed only through IGPFunction. IsLicensed
 * reports a boolean. Validate takes the parameter value array, an updateValues flag and an
 * environment manager, and returns IGPMessages. Execute receives the same array and environment
 * manager, a cancel tracker and a messages object.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.Geoprocessing
{ 

    using System;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;

    [Guid("7748EF3C-74C2-4A57-9A67-0E9DC45B875A")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType( TypeLibTypeFlags.FCanCreate )]
    [ComImport]
    public class GPQueryLocationsAsyncClass : GPQueryLocationsAsync, IGPFunction
    {
        public extern virtual bool IsLicensed();

        /// <summary>
        /// The return is marshaled as a VARIANT, so its managed type depends on what the native
        /// side supplies.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);


        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues,
            [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

        /// <summary>
        /// Execute returns void; the IGPMessages object travels in as an argument with the cancel
        /// tracker.
        /// </summary>
        public extern virtual void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel,
            [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);

    }
}
