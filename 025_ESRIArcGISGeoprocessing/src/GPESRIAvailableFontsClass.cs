/*
 * Wraps a COM geoprocessing function object exposing IGPFunction. `new
 * GPESRIAvailableFontsClass()` creates the object from the ComImport class ID. All four members
 * are extern InternalCall stubs passed straight to that object, so the managed class keeps no
 * state of its own. Validate and Execute receive the same kind of parameter IArray and
 * IGPEnvironmentManager, and Execute also takes a cancel tracker and a messages collection.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    
    
    /// <summary>
    /// CoClass GPESRIAvailableFontsClass.  
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("01E4C3C7-E793-443A-8237-4D455BE6EE6D")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class GPESRIAvailableFontsClass : GPESRIAvailableFonts, IGPFunction {
        
        /// <summary>
        /// Returns a bool converted from a VARIANT_BOOL; if the call fails, an exception replaces
        /// the result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        
        /// <summary>
        /// Marshaled as a VARIANT through UnmanagedType.Struct, so the caller must check the
        /// runtime type of the returned object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object GetRenderer([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPParameter pParam);
        
        /// <summary>
        /// paramvalues and envMgr are in-only interface pointers and updateValues a plain bool; the
        /// result is wrapped as IGPMessages.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.InAttribute()] bool updateValues, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        
        /// <summary>
        /// With no return value, the caller-supplied IGPMessages and ITrackCancel are the only
        /// objects passed for feedback, and a failing HRESULT throws a COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Execute([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
    }
}
