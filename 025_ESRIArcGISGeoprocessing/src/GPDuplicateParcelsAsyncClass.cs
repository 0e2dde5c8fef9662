/*
 * Wraps a COM geoprocessing function object behind the IGPFunction interface. `new
 * GPDuplicateParcelsAsyncClass()` creates it through the ComImport class ID, and its four members
 * are extern InternalCall stubs forwarded to that object, so the managed class holds no state.
 * Validate and Execute both take a parameter IArray and an IGPEnvironmentManager, and Execute adds
 * an ITrackCancel and an IGPMessages sink.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    
    
    /// <summary>
    /// CoClass GPDuplicateParcelsAsyncClass.  
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("15F64428-471F-4365-AD9F-F0B23E669434")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class GPDuplicateParcelsAsyncClass : GPDuplicateParcelsAsync, IGPFunction {
        
        /// <summary>
        /// Bool marshaled from a VARIANT_BOOL; an error HRESULT throws rather than yielding false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        
        /// <summary>
        /// The object result arrives as a VARIANT (UnmanagedType.Struct) and is unpacked into a
        /// boxed value or COM wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetRenderer([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPParameter pParam);
        
        /// <summary>
        /// Returns an IGPMessages collection; updateValues is a plain in-only bool, and the two
        /// interface arguments are not copied back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.InAttribute()] bool updateValues, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        
        /// <summary>
        /// No return value; the caller supplies the ITrackCancel and IGPMessages objects, and
        /// failures surface as a COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Execute([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
    }
}
