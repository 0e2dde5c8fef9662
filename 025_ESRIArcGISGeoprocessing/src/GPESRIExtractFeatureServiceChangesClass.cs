/*
 * Makes a COM-creatable geoprocessing function usable from .NET. The runtime sends each extern
 * call to the COM object named by the Guid attribute and converts parameters according to their
 * MarshalAs attributes.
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
    /// Using new on this class creates the COM object registered under this Guid, because ComImport
    /// together with FCanCreate makes the coclass creatable. No class interface is generated.
    /// </summary>
    [
    ComImport,
    Guid("1C909BAE-0F73-4110-8909-D2BEBA89F8A4"),
    ClassInterface(ClassInterfaceType.None),
    TypeLibType(TypeLibTypeFlags.FCanCreate)
    ]
    public class GPESRIExtractFeatureServiceChangesClass : GPESRIExtractFeatureServiceChanges, IGPFunction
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
        /// Returns void, so outcomes travel through the message object passed in, or through an
        /// exception raised from a failing HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);
    }
}
