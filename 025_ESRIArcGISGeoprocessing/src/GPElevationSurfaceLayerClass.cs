/*
 * Wraps a COM-creatable geoprocessing layer value so .NET code can test it for emptiness, convert
 * it to and from text, describe, clone and compare it, and persist it through XML or a stream.
 * Every member is an extern InternalCall with no managed body, so the runtime routes each call to
 * the COM object created from the Guid attribute. Properties appear as separate get_ and set_
 * methods rather than C# properties, so every read and every write is its own call across the COM
 * boundary.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.DataSourcesFile;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Implements eight interfaces. With ClassInterfaceType.None, callers reach the members through
    /// those interfaces, and new creates the COM object from this Guid because the class is
    /// ComImport and FCanCreate.
    /// </summary>
    [
    ComImport,
    Guid("0CCCBEDD-7F0D-46CF-8178-1A309D6791C9"),
    ClassInterface(ClassInterfaceType.None),
    TypeLibType(TypeLibTypeFlags.FCanCreate)
    ]
    public class GPElevationSurfaceLayerClass : GPElevationSurfaceLayer, IGPValue, IGPElevationSurfaceLayer, IGPDescribe, IClone, IXMLSerialize, IPersistStream, IGPLayer
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPDataType get_DataType();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();
        /// <summary>
        /// The text crosses as a BSTR. The result is an IGPMessage object rather than void, so the
        /// outcome of setting the text must be read from that object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
        /// <summary>
        /// The property name goes in as a BSTR and the answer comes back as a VARIANT unwrapped to
        /// object. Its managed type depends on what the COM side stores, so cast with care.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        /// <summary>
        /// IsEqual and IsIdentical are separate COM calls. Neither is tied to object.Equals, so
        /// Equals and == on this wrapper still compare managed references.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// Writes the COM class identifier through an out Guid instead of returning it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL carried as an int, where zero is false and any nonzero value
        /// is true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// Reports through out an upper bound on the bytes Save may write, as the unsigned 64-bit
        /// _ULARGE_INTEGER structure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_NameString();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_NameString([In, MarshalAs(UnmanagedType.BStr)] string pNamestring);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IEnvelope get_AreaOfInterest();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_AreaOfInterest([In, MarshalAs(UnmanagedType.Interface)] IEnvelope ppExtent);
        /// <summary>
        /// Takes the area of interest as four separate doubles, so the caller does not need to
        /// build an IEnvelope object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDataElement get_DataElement();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_DataElement([In, MarshalAs(UnmanagedType.Interface)] IDataElement ppDataElement);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int get_LayerID();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerID([In] int LayerID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IFIDSet get_FIDSet();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_FIDSet([In, MarshalAs(UnmanagedType.Interface)] IFIDSet ppFIDSet);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_LayerDefinitionXML();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDefinitionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDefinitionXML);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_LayerDataConnectionXML();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDataConnectionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDataConnectionXML);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_MapName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_MapName([In, MarshalAs(UnmanagedType.BStr)] string pMapName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_DisplayName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_DisplayName([In, MarshalAs(UnmanagedType.BStr)] string pDisplayName);
        /// <summary>
        /// The layer definition is typed only as IUnknown, so the managed side receives an untyped
        /// object. Casting it to an interface it does not support throws InvalidCastException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get_LayerDefinition();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDefinition([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDefinition);
        /// <summary>
        /// Also crosses as a bare IUnknown and must be cast to a concrete interface before use.
        /// Likewise, the setter accepts any COM object without a compile-time type check.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get_LayerDataConnection();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDataConnection([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDataConnection);
    }
}
