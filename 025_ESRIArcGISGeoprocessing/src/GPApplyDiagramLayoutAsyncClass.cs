/*
 * Wraps a native COM coclass, selected by its Guid, as an IGPFunction with no managed state.
 * IsLicensed, GetRenderer, Validate and Execute are extern InternalCalls that go straight to the
 * COM object. Parameters cross as interface pointers, and a failing HRESULT surfaces as a managed
 * exception.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("676EB858-7426-4C54-9C0A-57D01447F2CF"), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class GPApplyDiagramLayoutAsyncClass : GPApplyDiagramLayoutAsync, IGPFunction
    {
        #region IGPFunction
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        #endregion

        #region IGPFunction Methods
        /// <summary>
        /// The renderer comes back as a VARIANT, so its managed type depends on what the COM object
        /// fills in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        /// <summary>
        /// Execute returns nothing, so anything it reports has to travel through the IGPMessages
        /// argument or the other objects passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
        #endregion
    }
}
