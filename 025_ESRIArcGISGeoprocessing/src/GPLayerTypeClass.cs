/*
 * Declares the runtime-callable wrapper for a third COM coclass, named by its Guid. Every member
 * is an extern stub that the runtime forwards to the COM object. Read-only properties exposed as
 * get_ accessors report names, help and metadata locations. CreateValue turns text into an
 * IGPValue, and the two Validate methods return an IGPMessage for a data type or for a value
 * checked against an IGPDomain.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using ESRI.ArcGIS.DataSourcesFile;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.esriSystem;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, Guid("2340AF90-C51E-48B3-87A5-9D55A60FC30F")]
    public class GPLayerTypeClass : GPLayerType, IGPLayerType, IDEGeoDatasetType, IGxFilterInfo, IGPDataType, IClone
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IArray get_OpenGxObjectFilters();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern IArray get_SaveGxObjectFilters();
        /// <summary>
        /// get_Name serves as the public accessor. The explicit IGPDataType.Name property below
        /// gives that interface its own slot, so code holding an IGPDataType reference calls the
        /// explicit member and not this one.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern string get_Name();
        extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_DisplayName();
        /// <summary>
        /// The control's class ID is returned as a UID interface rather than a Guid struct.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern UID get_ControlCLSID();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern IName get_FullName();
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_HelpFile();
        /// <summary>
        /// HelpContext is a plain int returned by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern int get_HelpContext();
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_MetadataFile();
        /// <summary>
        /// The text is marshaled as a BSTR. The new value comes back as an IGPValue interface, so
        /// cast it to a more specific interface before using its members.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] IGPDataType Type);
        /// <summary>
        /// Both arguments are interface pointers. Any object implementing IGPDomain, such as
        /// GPLayerDomainClass, can be passed as the domain.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);
        /// <summary>
        /// The copy comes back typed as IClone and must be cast to reach the data-type members.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }
}
