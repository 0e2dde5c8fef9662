/*
 * Declares a runtime-callable wrapper for a COM coclass. Each extern method marked InternalCall
 * has no managed body, so the runtime forwards every call to the matching slot of the COM object.
 * No managed state is kept, and each get_ and set_ pair reads or writes through that object.
 * Strings cross the boundary as BSTRs, interface arguments as interface pointers, and Describe's
 * result as a VARIANT. A failing HRESULT from any call surfaces in managed code as an exception
 * rather than as a return value.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using ESRI.ArcGIS.DataSourcesFile;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.esriSystem;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid attribute holds the class ID that new GPLayerClass() activates, and FCanCreate
    /// marks the coclass as creatable. Changing the Guid would bind this wrapper to a different COM
    /// class while keeping the same managed signatures, so mismatched slots would only show up at
    /// run time.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("6A47591E-AA16-443E-B50D-D8926659A4E1"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPLayerClass : GPLayer, IGPLayer, IDEGeoDataset, IGPValue, IGPDescribe, IXMLSerialize, IClone, IPersistStream
    {
        /// <summary>
        /// The SpecialName get_/set_ methods are property accessors. With BStr marshaling the
        /// returned COM string becomes a managed string, and a null BSTR comes back as null.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_NameString();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_NameString([In, MarshalAs(UnmanagedType.BStr)] string pNamestring);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern IEnvelope get_AreaOfInterest();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_AreaOfInterest([In, MarshalAs(UnmanagedType.Interface)] IEnvelope ppExtent);
        /// <summary>
        /// The four bounds are plain doubles passed by value, so arguments in the wrong order still
        /// compile. Keep the order xMin, yMin, xMax, yMax at every call site.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IDataElement get_DataElement();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_DataElement([In, MarshalAs(UnmanagedType.Interface)] IDataElement ppDataElement);
        /// <summary>
        /// LayerID is a plain int passed by value in both directions, so no marshaling attribute is
        /// needed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern int get_LayerID();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerID([In] int LayerID);
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IFIDSet get_FIDSet();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_FIDSet([In, MarshalAs(UnmanagedType.Interface)] IFIDSet ppFIDSet);
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern string get_LayerDefinitionXML();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDefinitionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDefinitionXML);
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_LayerDataConnectionXML();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_LayerDataConnectionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDataConnectionXML);
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_MapName();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_MapName([In, MarshalAs(UnmanagedType.BStr)] string pMapName);
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string get_DisplayName();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_DisplayName([In, MarshalAs(UnmanagedType.BStr)] string pDisplayName);
        /// <summary>
        /// This result is typed only as IUnknown, so it arrives as a plain object. Callers must
        /// cast it to the interface they need, and a cast to an interface the COM object does not
        /// support throws InvalidCastException.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IUnknown)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object get_LayerDefinition();
        /// <summary>
        /// Because the parameter is marshaled as IUnknown, any COM-visible object is accepted here
        /// and the compiler checks nothing about its interface. The same holds for
        /// set_LayerDataConnection below.
        /// </summary>
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDefinition([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDefinition);
        [return: MarshalAs(UnmanagedType.IUnknown)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern object get_LayerDataConnection();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_LayerDataConnection([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDataConnection);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern IEnvelope get_Extent();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Extent([In, MarshalAs(UnmanagedType.Interface)] IEnvelope Extent);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern ISpatialReference get_SpatialReference();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_SpatialReference([In, MarshalAs(UnmanagedType.Interface)] ISpatialReference SpatialReference);
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IGPDataType get_DataType();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetAsText();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
        /// <summary>
        /// The return value is marshaled as a VARIANT (UnmanagedType.Struct) and arrives boxed as
        /// object. Its runtime type depends on what the COM side returns for the given name, so
        /// callers must test or cast it before use.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// The copy comes back typed as IClone. Cast it to IGPLayer or another interface listed on
        /// the class to use it as a layer.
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
        /// <summary>
        /// The class ID is delivered through the out parameter, not as a return value, because the
        /// method's only result slot is taken by the HRESULT that the runtime turns into an
        /// exception on failure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is an int rather than a bool, so callers pass 0 or a nonzero value. Load and
        /// Save both take the COM IStream interface, not a managed Stream.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// _ULARGE_INTEGER is a struct, so the size is written into the caller's variable through
        /// the out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
