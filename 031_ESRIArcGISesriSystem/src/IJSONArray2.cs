/*
 * Declares a COM interface for a JSON array, which C# code calls on a native object through
 * runtime interop. It extends IJSONArray, repeats each inherited member with new, and then adds
 * six members: 64-bit integer adds and reads, a double add with a precision argument, and a
 * variant-typed read.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// With ComImport and an IUnknown-based layout, the member order below fixes the vtable slots.
    /// The redeclared base members must stay first and in this order, because moving or deleting
    /// one shifts every later call onto the wrong native method.
    /// </summary>
    [ComImport]
    [Guid("71208A81-C9E0-48C9-A81A-18558CB6EA2E")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IJSONArray2 : IJSONArray
    {
        
        new void ParseString([In] [MarshalAs(UnmanagedType.BStr)] string json);
        
        new void ParseJSON([In] [MarshalAs(UnmanagedType.Interface)] IJSONReader pReader);
        
        [DispId(1610678274)]
        new int Count
        {
            [DispId(1610678274)]
            get;
        }
        
        /// <summary>
        /// IndexerName exposes this indexer to COM and other languages as a property named Value,
        /// and the getter's VARIANT is marshaled to object.
        /// </summary>
        [DispId(1610678275)]
        [System.Runtime.CompilerServices.IndexerName("Value")]
        new object this[[In] int Index]
        {
            [DispId(1610678275)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
        }
        
        new bool IsValueNull([In] int Index);
        
        new bool TryGetValueAsDate([In] int Index, out DateTime Value);
        
        new bool TryGetValueAsBoolean([In] int Index, out bool Value);
        
        /// <summary>
        /// The Long members use a C# int, the 32-bit size of a COM long, so values above
        /// 2,147,483,647 need the Int64 members below.
        /// </summary>
        new bool TryGetValueAsLong([In] int Index, out int Value);
        
        new bool TryGetValueAsDouble([In] int Index, out double Value);
        
        new bool TryGetValueAsString([In] int Index, [MarshalAs(UnmanagedType.BStr)] out string Value);
        
        new bool TryGetValueAsObject([In] int Index, [MarshalAs(UnmanagedType.Interface)] out IJSONObject Value);
        
        new bool TryGetValueAsArray([In] int Index, [MarshalAs(UnmanagedType.Interface)] out IJSONArray Value);
        
        new void Add([In] [MarshalAs(UnmanagedType.Struct)] object Value);
        
        new void AddDate([In] DateTime Value);
        
        new void AddBoolean([In] bool Value);
        
        new void AddLong([In] int Value);
        
        new void AddDouble([In] double Value);
        
        new void AddString([In] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        new void AddNull();
        
        new void AddJSONObject([In] [MarshalAs(UnmanagedType.Interface)] IJSONObject Value);
        
        new void AddJSONArray([In] [MarshalAs(UnmanagedType.Interface)] IJSONArray Value);
        
        new void CreateMemberObject([MarshalAs(UnmanagedType.Interface)] out IJSONObject Value);
        
        new void CreateMemberArray([MarshalAs(UnmanagedType.Interface)] out IJSONArray Value);
        
        [return: MarshalAs(UnmanagedType.BStr)]
        new string ToJSONString([In] [MarshalAs(UnmanagedType.Interface)] IPropertySet props);
        
        new void ToJSON([In] [MarshalAs(UnmanagedType.BStr)] string objectName, [In] [MarshalAs(UnmanagedType.Interface)] IJSONWriter pWriter);
        
        new void RemoveValue([In] int Index);
        
        new void ClearAll();
        
        void AddDoubleEx([In] double Value, [In] int precision);
        
        /// <summary>
        /// A value such as 5,000,000,000 overflows int, so it must be added through AddInt64 rather
        /// than AddLong.
        /// </summary>
        void AddInt64([In] long Value);
        
        void AddUInt64([In] ulong Value);
        
        bool TryGetValueAsInt64([In] int Index, out long Value);
        
        bool TryGetValueAsUInt64([In] int Index, out ulong Value);
        
        /// <summary>
        /// variantType goes across as a plain int, and the result comes back as a VARIANT marshaled
        /// to object.
        /// </summary>
        bool TryGetValueAsVariant([In] int Index, [In] int variantType, [MarshalAs(UnmanagedType.Struct)] out object Value);
    }
}
