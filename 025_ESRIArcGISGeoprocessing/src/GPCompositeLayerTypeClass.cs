/*
 * Declares a managed view of the COM class with the GUID below, which serves as a geoprocessing
 * data type for composite layers. None of its members has a managed body, so the runtime routes
 * every property read and method call to the underlying COM object. One object offers several
 * roles at once: naming and help for the type, creating and validating values, cloning and
 * comparison, and the filter lists used when opening or saving. Strings cross the boundary as
 * BSTRs and object results as COM interface pointers, so callers receive runtime wrappers rather
 * than managed copies.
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
    using ESRI.ArcGIS.DataSourcesFile;
    #endregion
    /// <summary>
    /// ComImport lets `new GPCompositeLayerTypeClass()` create the COM object with this GUID.
    /// ClassInterfaceType.None stops any extra class interface from being generated, so callers
    /// reach members only through the interfaces listed below or through this declaration.
    /// </summary>
    [
    ComImport,
    TypeLibType(TypeLibTypeFlags.FCanCreate),
    ]
    [
    Guid("F2670EEF-BA0C-45E1-8EC1-402686C2F6C4" ),
    System.Runtime.InteropServices.ClassInterface( System.Runtime.InteropServices.ClassInterfaceType.None )
    ]
    public class GPCompositeLayerTypeClass : ESRI.ArcGIS.Geoprocessing.GPCompositeLayerType, IGPDataType, IGPCompositeLayerType, IClone, IGPLayerType, IDEGeoDatasetType, IGxFilterInfo
    {
        /// <summary>
        /// Every property here is get-only and extern. The InternalCall attribute marks that the
        /// runtime, not managed code, supplies each getter, and the BStr return marshaling turns
        /// the COM string into a managed string.
        /// </summary>
        public virtual extern string Name
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        public virtual extern string DisplayName
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// The UID comes back as a COM interface pointer rather than as a Guid value, so the caller
        /// holds a reference to a COM object and not a copied struct.
        /// </summary>
        public virtual extern UID ControlCLSID
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        public virtual extern IName FullName
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        public virtual extern string HelpFile
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// This is the only getter in the class without a MarshalAs attribute, because an int
        /// crosses the COM boundary as the same 32-bit value.
        /// </summary>
        public virtual extern int HelpContext
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        public virtual extern string MetadataFile
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// The text arrives as a BSTR and the result is an IGPValue interface. The COM
        /// implementation decides how the text is parsed and what comes back for text it cannot
        /// use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
        /// <summary>
        /// Both validation methods return an IGPMessage object instead of a bool, so a caller
        /// learns the outcome by inspecting the returned message.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] IGPDataType Type);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);
        /// <summary>
        /// Clone, Assign, IsEqual and IsIdentical make up the IClone contract. Each one passes the
        /// other object as an IClone interface pointer, and Clone returns the copy through the same
        /// interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// Both filter lists come back as IArray interfaces from IGxFilterInfo, one for opening and
        /// one for saving, and their contents are built by the COM object.
        /// </summary>
        public virtual extern IArray OpenGxObjectFilters
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        public virtual extern IArray SaveGxObjectFilters
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
