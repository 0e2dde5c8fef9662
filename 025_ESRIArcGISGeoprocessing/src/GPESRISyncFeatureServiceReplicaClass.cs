/*
 * Surfaces a COM-creatable geoprocessing function class in .NET. Calls to its extern members are
 * dispatched by the runtime to the COM object created from the Guid attribute, with interfaces
 * passed as COM pointers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Because the class is ComImport and FCanCreate, constructing it with new creates the COM
    /// object for this Guid. ClassInterfaceType.None suppresses a generated class interface.
    /// </summary>
    [
    ComImport,
    Guid("42C961B1-60B8-4258-863C-D4D77623871F"),
    ClassInterface(ClassInterfaceType.None),
    TypeLibType(TypeLibTypeFlags.FCanCreate)
    ]
    public class GPESRISyncFeatureServiceReplicaClass : GPESRISyncFeatureServiceReplica, IGPFunction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        /// <summary>
        /// Has no return value. Results must be read from the message object supplied by the
        /// caller, and failures arrive as exceptions translated from HRESULTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);
    }
}
