/*
 * Exposes a COM-creatable JSON array to .NET. Every member is an extern InternalCall stub, so the
 * runtime forwards each call through COM interop to the native object named by the class GUID, and
 * no managed logic runs here. Values go in through the Add methods or a parse call. They come out
 * through the index-based TryGetValueAs methods or the two serialize methods. The IJSONArray
 * members are public. The IJSONArray2 members repeat them as explicit implementations and add
 * 64-bit and variant access, and Count and the indexer exist only on IJSONArray2.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so callers reach the native
    /// object only through the listed interfaces. FCanCreate marks the type as creatable with new.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("7F763998-814E-45BD-9EBD-28CDA2A10FC6")]
    public class JSONArrayClass : JSONArray, IJSONArray, IJSONArray2, ISupportErrorInfo
    {
        #region IJSONArray
        /// <summary>
        /// The JSON text crosses to native code as a BSTR. None of these signatures preserve the
        /// HRESULT, so a failing native call surfaces as a managed exception rather than a return
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ParseString([In] [MarshalAs(UnmanagedType.BStr)] string json);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ParseJSON([In] [MarshalAs(UnmanagedType.Interface)] IJSONReader pReader);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsValueNull([In] int Index);

        /// <summary>
        /// Each TryGetValueAs method reports through its bool result and hands the element back
        /// through the out parameter, so callers should check the bool before relying on the out
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsDate([In] int Index, out DateTime Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsBoolean([In] int Index, out bool Value);

        /// <summary>
        /// Long here is a 32-bit int on the managed side, matching COM's 32-bit long. 64-bit values
        /// go through TryGetValueAsInt64 or TryGetValueAsUInt64, declared further down.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsLong([In] int Index, out int Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsDouble([In] int Index, out double Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsString([In] int Index, [MarshalAs(UnmanagedType.BStr)] out string Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsObject([In] int Index, [MarshalAs(UnmanagedType.Interface)] out IJSONObject Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsArray([In] int Index, [MarshalAs(UnmanagedType.Interface)] out IJSONArray Value);

        /// <summary>
        /// Value is marshaled as a VARIANT, so the runtime type of the object passed in decides
        /// what native type is stored. The typed Add methods below fix the type explicitly instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In] [MarshalAs(UnmanagedType.Struct)] object Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddDate([In] DateTime Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddBoolean([In] bool Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddLong([In] int Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddDouble([In] double Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddString([In] [MarshalAs(UnmanagedType.BStr)] string Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddNull();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddJSONObject([In] [MarshalAs(UnmanagedType.Interface)] IJSONObject Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddJSONArray([In] [MarshalAs(UnmanagedType.Interface)] IJSONArray Value);

        /// <summary>
        /// The created member comes back through the out parameter as a COM interface pointer. The
        /// caller holds that reference and fills it with the usual Add or TryGet calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CreateMemberObject([MarshalAs(UnmanagedType.Interface)] out IJSONObject Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CreateMemberArray([MarshalAs(UnmanagedType.Interface)] out IJSONArray Value);

        /// <summary>
        /// The property set is passed to the native serializer as an interface pointer, and the
        /// resulting text is returned as a BSTR converted to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ToJSONString([In] [MarshalAs(UnmanagedType.Interface)] IPropertySet props);

        /// <summary>
        /// Writes into the supplied writer instead of returning text. objectName crosses as a BSTR
        /// alongside the writer's interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ToJSON([In] [MarshalAs(UnmanagedType.BStr)] string objectName, [In] [MarshalAs(UnmanagedType.Interface)] IJSONWriter pWriter);

        /// <summary>
        /// Index is a plain int handed straight to native code, and no managed range check is done
        /// before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveValue([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ClearAll();

        /// <summary>
        /// Takes the double together with an int precision. Both are passed by value to the native
        /// method, while AddDouble takes no precision argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddDoubleEx([In] double Value, [In] int precision);
        #endregion

        #region IJSONArray2
        /// <summary>
        /// These explicit implementations run only when the object is referenced as IJSONArray2.
        /// They dispatch through that interface's own vtable, separately from the public IJSONArray
        /// methods above, even though the names match.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.ParseString([In] [MarshalAs(UnmanagedType.BStr)] string json);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.ParseJSON([In] [MarshalAs(UnmanagedType.Interface)] IJSONReader pReader);

        /// <summary>
        /// Count is reachable only after casting to IJSONArray2, because no public member of the
        /// class exposes it.
        /// </summary>
        extern int IJSONArray2.Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The indexer returns the element as a VARIANT converted to object, so callers must test
        /// its runtime type before using it.
        /// </summary>
        extern object IJSONArray2.this[[In] int Index]
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IJSONArray2.IsValueNull([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IJSONArray2.TryGetValueAsDate([In] int Index, out DateTime Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IJSONArray2.TryGetValueAsBoolean([In] int Index, out bool Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IJSONArray2.TryGetValueAsLong([In] int Index, out int Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IJSONArray2.TryGetValueAsDouble([In] int Index, out double Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IJSONArray2.TryGetValueAsString([In] int Index, [MarshalAs(UnmanagedType.BStr)] out string Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IJSONArray2.TryGetValueAsObject([In] int Index, [MarshalAs(UnmanagedType.Interface)] out IJSONObject Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IJSONArray2.TryGetValueAsArray([In] int Index, [MarshalAs(UnmanagedType.Interface)] out IJSONArray Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.Add([In] [MarshalAs(UnmanagedType.Struct)] object Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddDate([In] DateTime Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddBoolean([In] bool Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddLong([In] int Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddDouble([In] double Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddString([In] [MarshalAs(UnmanagedType.BStr)] string Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddNull();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddJSONObject([In] [MarshalAs(UnmanagedType.Interface)] IJSONObject Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddJSONArray([In] [MarshalAs(UnmanagedType.Interface)] IJSONArray Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.CreateMemberObject([MarshalAs(UnmanagedType.Interface)] out IJSONObject Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.CreateMemberArray([MarshalAs(UnmanagedType.Interface)] out IJSONArray Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IJSONArray2.ToJSONString([In] [MarshalAs(UnmanagedType.Interface)] IPropertySet props);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.ToJSON([In] [MarshalAs(UnmanagedType.BStr)] string objectName, [In] [MarshalAs(UnmanagedType.Interface)] IJSONWriter pWriter);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.RemoveValue([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.ClearAll();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IJSONArray2.AddDoubleEx([In] double Value, [In] int precision);

        /// <summary>
        /// The 64-bit members are declared public rather than explicit. They can therefore be
        /// called directly on the class as well as through IJSONArray2, unlike the repeated members
        /// above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddInt64([In] long Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddUInt64([In] ulong Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsInt64([In] int Index, out long Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsUInt64([In] int Index, out ulong Value);

        /// <summary>
        /// variantType is an int passed to native code alongside the index. The element comes back
        /// as a VARIANT in the out object, and the bool reports whether the call succeeded.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool TryGetValueAsVariant([In] int Index, [In] int variantType, [MarshalAs(UnmanagedType.Struct)] out object Value);
        #endregion

        #region ISupportErrorInfo
        /// <summary>
        /// riid is passed by reference as a GUID. Because the return is declared void, the HRESULT
        /// is not handed back to the caller, and only failure codes turn into exceptions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([In] ref Guid riid);
        #endregion
    }
}
