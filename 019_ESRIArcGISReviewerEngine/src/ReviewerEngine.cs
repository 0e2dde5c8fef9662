/*
 * Declares managed proxies for three COM classes of the Reviewer engine so .NET code can create
 * and call them. Each class is marked ComImport with a fixed Guid, so constructing one with new
 * asks COM to create the object registered under that class ID. Every member is an extern
 * InternalCall stub that the runtime routes to the matching slot on the COM object's interface. A
 * result object supports stream persistence, XML serialization and cloning. An enumeration object
 * holds results that can be appended, walked with Next or fetched by index, and a helper object
 * reads and writes properties of whichever result is passed to each call. There are no fields, so
 * all state stays inside the COM objects.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using ESRI.ArcGIS.Carto;
    using ESRI.ArcGIS.Display;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.Geodatabase;
    using stdole;

    /// <summary>
    /// ClassInterfaceType.None means no extra class interface is generated, so callers reach these
    /// members through the class or the listed interfaces; FCanCreate marks the class as creatable
    /// from its type library.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("3A22261B-26D7-4C97-BC46-11350D2E9967")]
    public class RevResultClass : RevResult, IRevResult, IPersist, IPersistStream, IXMLSerialize, IClone
    {
        /// <summary>
        /// This GetClassID serves IPersist, and the IPersistStream version below is a separate
        /// explicit slot because the CLR maps each interface's vtable entries to its own method;
        /// both report the class ID through the out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        /// <summary>
        /// Load reads state from the current position of a COM IStream, so the stream must be
        /// positioned where a matching Save began writing; the byte layout is owned by the COM
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL passed as int: under the IPersistStream contract, any nonzero
        /// value asks the object to clear its dirty flag after writing, and zero leaves the flag as
        /// it was.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// The most bytes Save may need comes back in a 64-bit unsigned structure, which lets a
        /// caller size a stream before saving.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// Clone hands back a new COM object typed only as IClone, so callers cast it to IRevResult
        /// or the class to use result members; Assign instead copies from src into this existing
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        /// <summary>
        /// Both comparisons return a bool marshalled from the COM call, and what counts as equal
        /// versus identical is decided inside the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }

    /// <summary>
    /// Uses the same creation and persistence arrangement as RevResultClass, with the enumeration
    /// interface added; because it implements IRevResultEnum2, members declared there dispatch to
    /// the stubs here.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("38F1D4E4-DD49-4DA5-8CD8-2BBDACFAE5BF")]
    public class RevResultEnumClass : RevResultEnum, IRevResultEnum2, IPersist, IPersistStream, IXMLSerialize, IClone
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();
        /// <summary>
        /// Next takes no index, so which result it returns depends on a position held inside the
        /// COM object, while get_Result reads by index without moving through Next.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevResult Next();
        /// <summary>
        /// Append passes the caller's IRevResult interface pointer into the collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Append([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        /// <summary>
        /// get_Result is the accessor form of an indexed COM property, which is why it appears as a
        /// method taking an int rather than as a C# indexer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevResult get_Result([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }

    /// <summary>
    /// Every helper call takes the IRevResult it acts on as its first argument, so one helper
    /// instance can serve many results without holding any of them.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("9C613B9F-C627-4E02-94D2-26407D3EFC07"), ClassInterface(ClassInterfaceType.None)]
    public class RevResultHelperClass : RevResultHelper, IRevResultHelper, IRevResultHelper2
    {
        /// <summary>
        /// The geometry, resource and custom-field enumeration are attached to ipResult by the COM
        /// object; AddRowResultProperties below takes the same arguments minus the geometry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddFeatureResultProperties([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.Interface)] IGeometry ipGeometry, [In, MarshalAs(UnmanagedType.Interface)] IRevResource ipResource, [In, MarshalAs(UnmanagedType.Interface)] IRevCustomFieldEnum ipCustomFields);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddRowResultProperties([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.Interface)] IRevResource ipResource, [In, MarshalAs(UnmanagedType.Interface)] IRevCustomFieldEnum ipCustomFields);
        /// <summary>
        /// Each Get/Put pair reads and writes one text value on the result, and the strings cross
        /// as BSTRs, which the marshaller converts to and from managed strings.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetNotes([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PutNotes([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.BStr)] string sNotes);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetParamString([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PutParamString([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.BStr)] string sParams);
        /// <summary>
        /// GetGeometry and GetResource return COM interface pointers wrapped by the runtime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGeometry GetGeometry([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevResource GetResource([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        /// <summary>
        /// Bitmaps are exchanged as stdole IPicture objects, the OLE picture type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IPicture GetBitmap([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PutBitmap([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.Interface)] IPicture ipPic);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSubtypeText([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PutSubtypeText([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.BStr)] string sSubtypeText);
        /// <summary>
        /// AddFeatureResultProperties2 has the same parameter list as AddFeatureResultProperties;
        /// callers pick one by name, and what each does is decided by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddFeatureResultProperties2([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.Interface)] IGeometry ipGeometry, [In, MarshalAs(UnmanagedType.Interface)] IRevResource ipResource, [In, MarshalAs(UnmanagedType.Interface)] IRevCustomFieldEnum ipCustomFields);
        /// <summary>
        /// These are explicit IRevResultHelper2 implementations: a call made through an
        /// IRevResultHelper2 reference binds to these stubs, while a call made on the class type
        /// binds to the public members above, and both routes reach the same COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IRevResultHelper2.AddFeatureResultProperties([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.Interface)] IGeometry ipGeometry, [In, MarshalAs(UnmanagedType.Interface)] IRevResource ipResource, [In, MarshalAs(UnmanagedType.Interface)] IRevCustomFieldEnum ipCustomFields);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IRevResultHelper2.AddRowResultProperties([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.Interface)] IRevResource ipResource, [In, MarshalAs(UnmanagedType.Interface)] IRevCustomFieldEnum ipCustomFields);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IRevResultHelper2.GetNotes([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IRevResultHelper2.PutNotes([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.BStr)] string sNotes);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IRevResultHelper2.GetParamString([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IRevResultHelper2.PutParamString([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.BStr)] string sParams);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IGeometry IRevResultHelper2.GetGeometry([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IRevResource IRevResultHelper2.GetResource([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern IPicture IRevResultHelper2.GetBitmap([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IRevResultHelper2.PutBitmap([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.Interface)] IPicture ipPic);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IRevResultHelper2.GetSubtypeText([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IRevResultHelper2.PutSubtypeText([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.BStr)] string sSubtypeText);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IRevResultHelper2.AddFeatureResultProperties2([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.Interface)] IGeometry ipGeometry, [In, MarshalAs(UnmanagedType.Interface)] IRevResource ipResource, [In, MarshalAs(UnmanagedType.Interface)] IRevCustomFieldEnum ipCustomFields);
        /// <summary>
        /// GetObjectID, GetOriginTableName and GetFieldValue have no explicit IRevResultHelper2
        /// copy, so under C# mapping rules any implemented interface that declares them binds to
        /// these same public stubs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetObjectID([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetOriginTableName([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult);
        /// <summary>
        /// The field value comes back as a COM VARIANT unmarshalled into object, so its runtime
        /// type follows the variant's type; a VT_NULL variant arrives as DBNull.Value and VT_EMPTY
        /// as null, so callers should check for both before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetFieldValue([In, MarshalAs(UnmanagedType.Interface)] IRevResult ipResult, [In, MarshalAs(UnmanagedType.BStr)] string bstrFieldName);
    }
}
