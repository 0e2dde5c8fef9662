/*
 * Wraps a COM geoprocessing function object. The ComImport and Guid attributes let `new
 * GPDisableTopologyAsyncClass()` create it by class ID. Its four members are extern InternalCall
 * stubs that the runtime forwards to the object's IGPFunction implementation, so no logic runs in
 * managed code. Validate and Execute both take an IArray of parameter values and an
 * IGPEnvironmentManager.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    /// <summary>
    /// CoClass GPDisableTopologyAsyncClass.  
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("415CBA66-7DE2-4106-ADEC-C5A08C0009EF")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class GPDisableTopologyAsyncClass : GPDisableTopologyAsync, IGPFunction {
        
        /// <summary>
        /// Returns a bool marshaled from a VARIANT_BOOL; a failing HRESULT throws instead of
        /// returning false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        
        /// <summary>
        /// UnmanagedType.Struct marshals the object result as a VARIANT, so the caller receives
        /// whatever boxed value or COM wrapper that VARIANT holds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetRenderer([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPParameter pParam);
        
        /// <summary>
        /// updateValues is a plain [In] bool; paramvalues and envMgr cross as in-only interface
        /// pointers, and the outcome comes back as an IGPMessages collection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.InAttribute()] bool updateValues, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        
        /// <summary>
        /// Returns nothing: the caller supplies the ITrackCancel and the IGPMessages object, and a
        /// failing HRESULT surfaces as a COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Execute([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
    }
}
