/*
 * Wraps a native COM coclass, named by the Guid attribute, that describes a geoprocessing data
 * type through IGPDataType and the related interfaces it lists. Its read-only properties report
 * names, help and metadata details, and CreateValue builds an IGPValue from text. The two Validate
 * methods return their findings as IGPMessage objects, and the filter properties return arrays
 * used when opening and saving. Every member is an extern InternalCall, so calls go directly to
 * the COM object, and no managed state is kept.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// With ComImport and this Guid, `new` creates the registered COM object, and
    /// ClassInterfaceType.None means it is reached only through the listed interfaces.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("D20F4EDE-BF63-4E2A-957D-B3EF11FE1A46"), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class GPAnnotationLayerTypeClass : GPAnnotationLayerType, ESRI.ArcGIS.Geodatabase.IGPDataType, IGPAnnotationLayerType, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo
    {
        #region IGPDataType
        public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }
        public virtual extern string DisplayName { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }
        public virtual extern ESRI.ArcGIS.esriSystem.UID ControlCLSID { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        public virtual extern ESRI.ArcGIS.esriSystem.IName FullName { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        public virtual extern string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// A plain int, so it crosses the boundary unchanged with no marshaling attribute.
        /// </summary>
        public virtual extern int HelpContext { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern string MetadataFile { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }
        #endregion

        #region IGPDataType Methods
        /// <summary>
        /// The text goes in as a BSTR and the new value comes back as an IGPValue interface
        /// pointer, so the caller casts it to a more specific interface to reach type-specific
        /// members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
        /// <summary>
        /// Both the value and the domain cross as interface pointers, and the result is an
        /// IGPMessage object rather than a bool or an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
        #endregion

        #region IClone Methods
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        #endregion

        #region IGPLayerType
        /// <summary>
        /// Each property returns an untyped IArray, so every element has to be cast to its
        /// interface when read.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.IArray OpenGxObjectFilters { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        public virtual extern ESRI.ArcGIS.esriSystem.IArray SaveGxObjectFilters { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        #endregion
    }
}
