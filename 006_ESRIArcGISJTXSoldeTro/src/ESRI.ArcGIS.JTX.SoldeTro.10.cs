/*
 * Declares COM interop contracts for a native graph library: a dual interface for writing a graph
 * to XML, two layout-constraint interfaces that each manage a pair of node lists, and an enum of
 * handle positions. The interfaces have no managed body. The runtime wraps the native object and
 * forwards each call either through its vtable or through IDispatch by DispId.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{

    using System.Runtime.InteropServices;
    using stdole;

    /// <summary>
    /// ComImport with this Guid makes the runtime treat the interface as the native one with that
    /// IID. FDual allows both vtable and IDispatch calls, so member order and DispIds must both
    /// match the native type library.
    /// </summary>
    [ComImport]
    [Guid("E62C1BE9-7812-424D-81AB-971DC1BF95A1")]
    [TypeLibType(TypeLibTypeFlags.FDual|TypeLibTypeFlags.FDispatchable)]
    
    public interface ITSGraphXMLWriter : ITSTopLevelXMLWriter
    {
        /// <summary>
        /// Base-interface members are declared again here because a ComImport interface does not
        /// carry its bases' vtable slots. Removing or reordering them would shift every later slot
        /// and invoke the wrong native method.
        /// </summary>
        [DispId(0x60020000)]
        int ID { get;}

        [DispId(0x60030000)]
        bool indenting { get; [param: In] set;}

        [DispId(0x60030002)]
        
        int outputSize();

        /// <summary>
        /// BStr marshaling converts between .NET strings and COM BSTRs for both the getter's result
        /// and the setter's argument. schemaLocation works the same way.
        /// </summary>
        [DispId(0x60030003)]
        string encoding { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set;}

        /// <summary>
        /// Interface marshaling passes the value as a COM interface pointer, so whatever is
        /// assigned must be a COM-visible object implementing ITSObjectTable.
        /// </summary>
        [DispId(0x60030005)]
        ITSObjectTable objectTable { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set;}

        [DispId(0x60030007)]
        string schemaLocation { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set;}

        /// <summary>
        /// fileName crosses as a BSTR, and all three arguments flow only into the native call.
        /// </summary>
        [DispId(0x60030009)]
        
        void setFileName([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool isUnicode, [In] bool isCompressed);

        [DispId(0x6003000A)]
        bool usingTemplates { get; [param: In] set;}

        [DispId(0x6003000C)]
        
        ITSFileCode write();

        /// <summary>
        /// The marshaler turns the returned BSTR into a managed string and frees the native copy.
        /// </summary>
        [DispId(0x6003000D)]
        
        [return: MarshalAs(UnmanagedType.BStr)]
        string writeString();

        [DispId(0x60040000)]
        ITSGraph graph { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set;}
    }

    /// <summary>
    /// Apart from its Guid, this interface has the same members and DispIds as
    /// ITSGroupsLeftToRightOrderConstraint. The two are still separate COM types, and a cast from
    /// one to the other succeeds only if the native object answers QueryInterface for the other
    /// IID.
    /// </summary>
    [ComImport]
    [Guid("4F155A1C-3C59-4503-9015-F0D837793067")]
    [TypeLibType(TypeLibTypeFlags.FDual|TypeLibTypeFlags.FDispatchable)]
    public interface ITSGroupsBottomToTopOrderConstraint : ITSTwoNodeListsLayoutConstraint
    {
        [DispId(0x60020000)]
        int ID { get;}

        [DispId(0x60030000)]
        string name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set;}

        [DispId(0x60030002)]
        int priority { get; [param: In] set;}

        [DispId(0x60040000)]
        ITSConstraintType type { get;}

        [DispId(0x60040001)]
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);

        /// <summary>
        /// The first-list and second-list members come in matching pairs. Each list has its own
        /// add, remove and clear method plus a read-only getter.
        /// </summary>
        [DispId(0x60050000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNodeToFirstList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);

        [DispId(0x60050001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNodeToSecondList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);

        [DispId(0x60050002)]
        
        void clearFirstList();

        [DispId(0x60050003)]
        
        void clearSecondList();

        [DispId(0x60050004)]
        ITSDList firstNodeList { [return: MarshalAs(UnmanagedType.Interface)] get;}

        [DispId(0x60050005)]
        ITSDList secondNodeList { [return: MarshalAs(UnmanagedType.Interface)] get;}

        [DispId(0x60050006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNodeFromFirstList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);

        [DispId(0x60050007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNodeFromSecondList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
    }

    /// <summary>
    /// Its vtable order, inherited members first, must stay exactly as declared, just like the
    /// bottom-to-top constraint with the same layout.
    /// </summary>
    [ComImport]
    [Guid("1AE9908C-0BB8-42D6-97D3-11CEA0B0FF2A")]
    [TypeLibType(TypeLibTypeFlags.FDual|TypeLibTypeFlags.FDispatchable)]
    public interface ITSGroupsLeftToRightOrderConstraint : ITSTwoNodeListsLayoutConstraint
    {
        [DispId(0x60020000)]
        int ID { get;}

        [DispId(0x60030000)]
        string name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set;}

        [DispId(0x60030002)]
        int priority { get; [param: In] set;}

        [DispId(0x60040000)]
        ITSConstraintType type { get;}

        [DispId(0x60040001)]
                
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);

        [DispId(0x60050000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNodeToFirstList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);

        [DispId(0x60050001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNodeToSecondList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);

        [DispId(0x60050002)]
        
        void clearFirstList();

        [DispId(0x60050003)]
        
        void clearSecondList();

        [DispId(0x60050004)]
        ITSDList firstNodeList { [return: MarshalAs(UnmanagedType.Interface)] get;}

        [DispId(0x60050005)]
        ITSDList secondNodeList { [return: MarshalAs(UnmanagedType.Interface)] get;}

        [DispId(0x60050006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNodeFromFirstList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);

        [DispId(0x60050007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNodeFromSecondList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
    }

    /// <summary>
    /// The enum crosses COM as a plain int, and the Guid only tags the type.
    /// </summary>
    [Guid("D4747ED1-CD2A-4675-A946-DEA6BAE29CFF")]
    public enum ITSHandleLocation
    {
        /// <summary>
        /// Apart from ITS_ANY_HANDLE, the values number eight handles of a 3x3 grid in reading
        /// order with the center skipped: top row 0 to 2, middle 3 and 4, bottom 5 to 7, so ANY
        /// takes 8. Members are listed alphabetically, not by value.
        /// </summary>
        ITS_ANY_HANDLE = 8,
        ITS_BOTTOM_CENTER_HANDLE = 6,
        ITS_BOTTOM_LEFT_HANDLE = 5,
        ITS_BOTTOM_RIGHT_HANDLE = 7,
        ITS_MID_LEFT_HANDLE = 3,
        ITS_MID_RIGHT_HANDLE = 4,
        ITS_TOP_CENTER_HANDLE = 1,
        ITS_TOP_LEFT_HANDLE = 0,
        ITS_TOP_RIGHT_HANDLE = 2
    }
}
