/*
 * Wraps a native COM geoprocessing function class that exposes only IGPFunction. Its four members
 * are extern InternalCall stubs. Licensing, rendering, validation and execution all run in the COM
 * object created for the class GUID. The wrapper does not enforce any order between IsLicensed,
 * Validate and Execute, so sequencing is left to the caller and the native side.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System.Runtime.InteropServices;
    
    
    [Guid("B59A319E-F64D-4D02-92A5-C9A1A029FE93")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class GPEstimateRasterAnalysisCostClass : GPEstimateRasterAnalysisCost, IGPFunction {
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPParameter pParam);
        
        /// <summary>
        /// The parameter values travel as an untyped IArray. When updateValues is true, the native
        /// function is permitted to change them in place, and the findings are returned as
        /// IGPMessages.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In()] bool updateValues, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager envMgr);
        
        /// <summary>
        /// Execute returns nothing. Results reach the caller through the IGPMessages argument,
        /// through the parameter array or as an exception from a failing HRESULT, and cancellation
        /// is signalled through the TrackCancel object passed in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager envMgr, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
    }
}
