/*
 * Declares the managed side of a COM geoprocessing function, identified by the GUID below, whose
 * four members all run in the COM object. Validate and Execute take the same kind of parameter
 * array and the same environment manager, so values can be checked before the tool runs. Execute
 * also receives a cancel tracker and a message collection for its output.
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
    /// ComImport makes `new` create the COM object with this GUID, and ClassInterfaceType.None
    /// leaves IGPFunction as the only interface through which these members are reached.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("0C640E26-3472-427C-BFD0-887643D742D8"), System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class GPConvertCacheStorageFormatClass : ESRI.ArcGIS.Geoprocessing.GPConvertCacheStorageFormat, IGPFunction
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        /// <summary>
        /// The renderer comes back as a plain object marshaled from a COM VARIANT
        /// (UnmanagedType.Struct), so a caller must test its runtime type before using it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        /// <summary>
        /// Findings come back as an IGPMessages collection rather than an exception or a bool, and
        /// the updateValues flag is passed through unchanged to the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);
    }
}
