/*
 * Exposes a COM coclass, identified by its Guid and created with `new`, through IGPFunction. The
 * four members are extern InternalCalls with no managed body or state. Validate returns an
 * IGPMessages collection, and Execute writes into the one it is given. Each failing COM call
 * surfaces as an exception.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("981ADAA3-5F6A-4F1D-AF38-FEF72C15E020"), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class GPApplyParcelLeastSquaresAdjustmentAsyncClass : GPApplyParcelLeastSquaresAdjustmentAsync, IGPFunction
    {
        #region IGPFunction
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        #endregion

        #region IGPFunction Methods
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        /// <summary>
        /// updateValues is a plain bool, while the parameter array and environment manager cross as
        /// interface pointers; the findings come back as an IGPMessages object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        /// <summary>
        /// TrackCancel is passed through to the COM object as an interface pointer, so any
        /// cancellation check happens on the native side during the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
        #endregion
    }
}
