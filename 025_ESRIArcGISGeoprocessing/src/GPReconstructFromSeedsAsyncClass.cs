/*
 * Declares a creatable COM class, located through its Guid, that exposes IGPFunction so it can be
 * driven as a geoprocessing function. The license check, renderer lookup, validation and execution
 * each forward through COM interop as extern InternalCall stubs. Validate and Execute share the
 * shape of a parameter array plus an environment manager, and the class keeps no managed fields of
 * its own.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The runtime class for GPReconstructFromSeedsAsync.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("DFD8C9E3-EDAB-43AB-B33E-670C1739C919")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPReconstructFromSeedsAsyncClass : ESRI.ArcGIS.Geoprocessing.GPReconstructFromSeedsAsync, IGPFunction {
        /// <summary>
        /// The license check comes back as a managed bool, marshalled from the COM result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        /// <summary>
        /// The renderer comes back as a COM VARIANT, which arrives here as an object whose runtime
        /// type the caller must check.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetRenderer([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPParameter pParam);
        /// <summary>
        /// Validation results come back as an IGPMessages object, and updateValues is a plain bool
        /// passed by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.In()] bool updateValues, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        /// <summary>
        /// Execute is void, so anything it produces shows up only through the passed parameter,
        /// message and cancel objects, or through a COM error.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
    }
}
