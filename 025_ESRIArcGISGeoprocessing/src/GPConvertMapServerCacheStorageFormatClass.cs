/*
 * Declares the managed side of another COM geoprocessing function, identified by the GUID below,
 * with every member implemented in the COM object. It exposes only IGPFunction: a license check, a
 * renderer query, validation of a parameter array against an environment manager, and execution
 * that receives a cancel tracker and writes to a message collection it is given.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    #region Using Directives
    using System;
    using System.Runtime.InteropServices;
    using Microsoft.Win32;
    using ESRI.ArcGIS;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    #endregion
    /// <summary>
    /// ComImport binds this declaration to the COM class with this GUID, so `new` creates that
    /// object. ClassInterfaceType.None means no generated class interface is added beside
    /// IGPFunction.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("450C82A0-C274-4038-8FD8-EB0018867820"), System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class GPConvertMapServerCacheStorageFormatClass : ESRI.ArcGIS.Geoprocessing.GPConvertMapServerCacheStorageFormat, IGPFunction
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        /// <summary>
        /// UnmanagedType.Struct marshals the COM VARIANT into a managed object whose type callers
        /// must test before use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        /// <summary>
        /// Validate reports through a returned IGPMessages collection. Execute, below, receives its
        /// own IGPMessages instance from the caller instead of returning one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);
    }
}
