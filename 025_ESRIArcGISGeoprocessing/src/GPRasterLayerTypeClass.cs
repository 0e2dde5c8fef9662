/*
 * Declares a managed handle for a creatable COM class, located through its Guid attribute, that
 * implements the geoprocessing data-type interfaces for a raster layer type. Every member is an
 * extern InternalCall stub, so each call runs through the runtime's COM interop on the underlying
 * COM object and no managed code runs here. Read-only properties give names, help details, a
 * control class ID and browse-filter arrays. CreateValue turns text into a value, the two Validate
 * methods report through message objects, and the IClone members copy and compare instances. The
 * class keeps no managed fields, so all state lives in the COM object.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The runtime class for GPRasterLayerType.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("31C46933-B2CF-4226-A708-B798DA44EA51")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPRasterLayerTypeClass : ESRI.ArcGIS.Geoprocessing.GPRasterLayerType, IGPRasterLayerType, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.esriSystem.IClone {
        /// <summary>
        /// The filter array comes back as a COM interface pointer (UnmanagedType.Interface), and
        /// nothing in this declaration rules out a null result, so check it before use.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.IArray OpenGxObjectFilters {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        /// <summary>
        /// This property has a getter only, so the save-filter array cannot be replaced through
        /// this class; the same holds for every property in this file.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.IArray SaveGxObjectFilters {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        /// <summary>
        /// Name and DisplayName are separate getters, each returned as a COM BSTR that the interop
        /// marshaller turns into a managed string.
        /// </summary>
        public virtual extern string Name {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        public virtual extern string DisplayName {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// The control class ID comes back as a UID COM object, not as a System.Guid.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.UID ControlCLSID {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        /// <summary>
        /// FullName returns an IName interface pointer rather than a string, so any further lookup
        /// goes through that interface.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.IName FullName {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        /// <summary>
        /// HelpFile comes back as a BSTR string, while HelpContext below is a plain int with no
        /// MarshalAs attribute.
        /// </summary>
        public virtual extern string HelpFile {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        public virtual extern int HelpContext {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        /// <summary>
        /// MetadataFile is returned as a BSTR string in the same way as HelpFile.
        /// </summary>
        public virtual extern string MetadataFile {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// The text is an In-only BSTR, so the COM side reads it but hands no changed string back;
        /// the parsed result comes back as a new IGPValue interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string text);
        /// <summary>
        /// Checks another data type against this one, and the outcome comes back as an IGPMessage
        /// object rather than as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
        /// <summary>
        /// The value and the domain travel together in one call, both as In-only interface
        /// pointers, and the outcome again comes back as an IGPMessage.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
        /// <summary>
        /// The copy is typed as IClone, so cast it back to IGPRasterLayerType or IGPDataType before
        /// using its data-type members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
        /// <summary>
        /// Assign works in the opposite direction to Clone: it copies state from src into this
        /// existing instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
        /// <summary>
        /// IsEqual and IsIdentical are separate calls, each returning a managed bool that is
        /// marshalled back from the COM result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
    }
}
