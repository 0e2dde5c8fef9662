/*
 * Wraps a native COM geoprocessing function class whose only interface is IGPFunction. Its four
 * members are extern InternalCall stubs that forward licensing, rendering, validation and
 * execution to the COM object created for the class GUID. The parameter array and the environment
 * manager belong to the caller and are passed in on each call. How a run is configured or
 * cancelled is decided inside the native function.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System.Runtime.InteropServices;
    
    
    [Guid("7C4DF992-2C6B-463B-9EDC-D198DBBA2B2E")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class GPExecuteRasterAnalysisTasksClass : GPExecuteRasterAnalysisTasks, IGPFunction {
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        
        /// <summary>
        /// The renderer for a parameter comes back as a VARIANT, which is turned into a managed
        /// object that the caller casts to the type it expects.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPParameter pParam);
        
        /// <summary>
        /// The parameter values are passed as an untyped IArray. Setting updateValues to true lets
        /// the native validation rewrite them, and the findings come back as IGPMessages.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In()] bool updateValues, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager envMgr);
        
        /// <summary>
        /// Execute reports through the messages argument and the parameter array, and cancellation
        /// is signalled through TrackCancel. Because the method does not use PreserveSig, a native
        /// failure arrives as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager envMgr, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
    }
}
