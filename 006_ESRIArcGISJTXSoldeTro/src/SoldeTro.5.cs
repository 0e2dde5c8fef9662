/*
 * Declares two COM interfaces that managed code uses to call into an unmanaged graph-layout
 * component: a topmost layout constraint that keeps a list of nodes, and a coordinate transform
 * between a source and a target space. Neither interface has a managed implementation. ComImport
 * plus InternalCall with MethodCodeType.Runtime makes the runtime route each call through the COM
 * object's vtable, or through its dispatch interface using the DispId. Object references cross the
 * boundary as interface pointers and strings as BSTRs.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// A ComImport interface's vtable holds only the members it declares itself, so the inherited
    /// members are declared again here. Their order must match the unmanaged interface, or calls
    /// land in the wrong slot. The Guid is the interface ID the runtime asks for when casting a COM
    /// object to this type.
    /// </summary>
    [ComImport, Guid("9D2F76D3-DB71-4B11-BE27-49C633414179"), TypeLibType((short) 0x1040)]
    public interface ITSTopmostConstraint : ITSSingleNodeListLayoutConstraint
    {
        /// <summary>
        /// Read-only; there is no setter, so the identifier can only be read.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)] get; }
        /// <summary>
        /// The getter and setter share one DispId, as a COM property get/put pair does, and the
        /// string is marshalled as a BSTR in both directions.
        /// </summary>
        [DispId(0x60030000)]
        string name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)] [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)] set; }
        /// <summary>
        /// A plain int read/write pair; there are no range checks on the managed side, so any value
        /// is passed straight to the COM object.
        /// </summary>
        [DispId(0x60030002)]
        int priority { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)] [param: In] set; }
        /// <summary>
        /// Declared without MarshalAs, so the default interop marshalling for ITSConstraintType
        /// applies.
        /// </summary>
        [DispId(0x60040000)]
        ITSConstraintType type { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040000)] get; }
        /// <summary>
        /// The graph is passed as a COM interface pointer; a bool return on a COM interface method
        /// is marshalled as VARIANT_BOOL by default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040001)]
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        /// <summary>
        /// Both the argument and the returned node cross as COM interface pointers; what the
        /// returned reference refers to is decided by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
        /// <summary>
        /// Takes no arguments and returns nothing, so failures can only surface as exceptions from
        /// the returned HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050001)]
        void clear();
        /// <summary>
        /// Read-only; callers get the list object as an interface pointer and cannot replace it
        /// through this property.
        /// </summary>
        [DispId(0x60050002)]
        ITSDList nodeList { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050002)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Return attribute placement before or after MethodImpl makes no difference; the node is
        /// passed and returned as an interface pointer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050003)]
        ITSDNode removeNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
    }

    /// <summary>
    /// Maps coordinates between a source space and a target space, each given by an origin and an
    /// extent. The ID member is declared again for the same vtable-ordering reason as above.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), Guid("E6F5107A-D4B3-4797-B624-EB88629CA801")]
    public interface ITSTransform : ITSObject
    {
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)] get; }
        /// <summary>
        /// Changes the extent properties inside the COM object; callers should read the extents
        /// again afterwards if they cached them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        void adjustExtentToPreserveAspectRatio();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSPoint inverseTransformPoint([In, MarshalAs(UnmanagedType.Interface)] ITSPoint inputPoint);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
        ITSRect inverseTransformRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect inputRect);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSSize inverseTransformSize([In, MarshalAs(UnmanagedType.Interface)] ITSSize inputSize);
        /// <summary>
        /// Doubles are blittable, so the scalar transforms need no MarshalAs attributes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        double inverseTransformX([In] double x);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        double inverseTransformY([In] double y);
        /// <summary>
        /// Each source and target origin or extent is a read/write pair sharing one DispId; the
        /// values live in the COM object, not in managed fields.
        /// </summary>
        [DispId(0x60030006)]
        double sourceExtentX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)] set; }
        [DispId(0x60030008)]
        double sourceExtentY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)] set; }
        [DispId(0x6003000a)]
        double sourceOriginX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)] [param: In] set; }
        [DispId(0x6003000c)]
        double sourceOriginY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)] [param: In] set; }
        [DispId(0x6003000e)]
        double targetExtentX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)] [param: In] set; }
        [DispId(0x60030010)]
        double targetExtentY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)] [param: In] set; }
        [DispId(0x60030012)]
        double targetOriginX { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030012)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030012)] [param: In] set; }
        [DispId(0x60030014)]
        double targetOriginY { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030014)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030014)] set; }
        /// <summary>
        /// Point, rect and size transforms take and return interface pointers, so the result is a
        /// COM object separate from the managed wrapper of the input.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030016)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSPoint transformPoint([In, MarshalAs(UnmanagedType.Interface)] ITSPoint inputPoint);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030017)]
        ITSRect transformRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect inputRect);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030018)]
        ITSSize transformSize([In, MarshalAs(UnmanagedType.Interface)] ITSSize inputSize);
        /// <summary>
        /// Here DispId and MethodImpl sit in separate attribute lists, which has the same effect as
        /// combining them.
        /// </summary>
        [DispId(0x60030019)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double transformX([In] double x);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001a)]
        double transformY([In] double y);
    }
}
