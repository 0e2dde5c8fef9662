/*
 * Wraps a creatable COM geoprocessing function reached only through IGPFunction. IsLicensed
 * reports a boolean, and Validate takes the parameter value array, an updateValues flag and an
 * environment manager, returning IGPMessages. Execute takes the same array and environment manager
 * plus a cancel tracker and a messages object.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.Geoprocessing
{ 

    using System;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;

    [Guid("BE357278-E63E-4A77-84D2-18A5608765C8")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType( TypeLibTypeFlags.FCanCreate )]
    [ComImport]
    public class GPPostVersionAsyncClass : GPPostVersionAsync, IGPFunction
    {
        public extern virtual bool IsLicensed();

        /// <summary>
        /// The result is marshaled as a VARIANT, so the managed object may hold any COM-compatible
        /// value.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);


        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues,
            [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

        /// <summary>
        /// Execute returns nothing; the IGPMessages object is passed in alongside the parameters
        /// and the cancel tracker.
        /// </summary>
        public extern virtual void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel,
            [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);

    }
}
