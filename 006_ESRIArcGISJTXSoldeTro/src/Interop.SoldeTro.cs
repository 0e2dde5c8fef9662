/*
 * Declares .NET views of two COM dual interfaces and one enumeration so that managed code can call
 * into an external COM component. The first is a writer that takes a graph manager, display
 * preferences, print options and service input. It produces output through write, to a file named
 * by setFileName, or through writeString as a string. The second is a graph edge, with type tests,
 * user data, a child graph and source and target nodes. Because these are ComImport declarations,
 * every call is forwarded to the COM object by vtable slot or by DispId, and no managed body runs.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid binds the interface to an existing COM interface, and the dual
    /// flags let callers bind early through the vtable or late through IDispatch by DispId. A
    /// ComImport interface does not get its base members laid out in its own vtable, so inherited
    /// members such as ID are declared again here. Slots follow declaration order, so moving,
    /// removing or inserting a member shifts every later slot and misroutes calls.
    /// </summary>
    [ComImport, Guid("4322EA19-F9E0-4A07-8DA0-7A6B9DB38D56"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEVisualizationXMLWriter : ITSTopLevelXMLWriter
    {
        /// <summary>
        /// Repeated from the base interface with the same DispId so that it keeps its place at the
        /// start of the vtable.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
        [DispId(0x60030000)]
        bool indenting { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)] get; [param: In][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        int outputSize();
        /// <summary>
        /// BStr marshalling passes the text as a COM BSTR in both directions.
        /// </summary>
        [DispId(0x60030003)]
        string encoding { [return: MarshalAs(UnmanagedType.BStr)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)] get; [param: In, MarshalAs(UnmanagedType.BStr)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)] set; }
        /// <summary>
        /// Interface marshalling passes the table as a COM interface pointer, so a managed value
        /// assigned here must be usable as a COM ITSObjectTable.
        /// </summary>
        [DispId(0x60030005)]
        ITSObjectTable objectTable { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)] get; [param: In, MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)] set; }
        [DispId(0x60030007)]
        string schemaLocation { [return: MarshalAs(UnmanagedType.BStr)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)] get; [param: In, MarshalAs(UnmanagedType.BStr)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        void setFileName([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In] bool isUnicode, [In] bool isCompressed);
        [DispId(0x6003000a)]
        bool usingTemplates { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)] get; [param: In][MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)]
        ITSFileCode write();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000d)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string writeString();
        [DispId(0x60040000)]
        bool embedImages { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)] get; [param: In][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)] set; }
        [DispId(0x60040002)]
        ITSEGraphManager graphManager { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040002)] get; [param: In, MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040002)] set; }
        [DispId(0x60040004)]
        ITSEDisplayPreferences preferences { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040004)] get; [param: In, MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040004)] set; }
        [DispId(0x60040006)]
        ITSEPrintHelper printingOptions { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040006)] get; [param: In, MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040006)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040008)]
        void setServiceInputData([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string identifier);
        [DispId(0x60040009)]
        bool writingDefaultViews { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040009)] get; [param: In][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040009)] set; }
        [DispId(0x6004000b)]
        bool writingDefaults { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000b)] get; [param: In][MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000b)] set; }
        [DispId(0x6004000d)]
        bool writingSelection { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000d)] get; [param: In][MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000d)] set; }
    }

    /// <summary>
    /// The same layout rule applies here. ID and the type tests, user data and child-graph members
    /// are declared ahead of the edge's own members so that each one keeps the vtable slot the COM
    /// definition gives it.
    /// </summary>
    [ComImport, Guid("61AEB9E8-F903-47ED-A525-135BCC3DBA29"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEdge : ITSGraphMember
    {
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
        /// <summary>
        /// Each test takes no arguments and returns a VARIANT_BOOL for the member kind in its name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        bool isConnector();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        bool isConnectorLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        bool isEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        bool isEdgeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        bool isGraph();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        bool isGraphLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        bool isGraphManager();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        bool isLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        bool isNode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        bool isNodeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
        bool isPathEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        bool isPathNode();
        /// <summary>
        /// userField is read-write and sits beside userObject, so a caller can attach an integer,
        /// an arbitrary object, or both.
        /// </summary>
        [DispId(0x6003000c)]
        int userField { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)] get; [param: In][MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)] set; }
        /// <summary>
        /// Marshalled as a VARIANT, so a value or any COM object can be attached; the edge only holds the
        /// reference for the caller.
        /// </summary>
        [DispId(0x6003000e)]
        object userObject { [return: MarshalAs(UnmanagedType.Struct)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)] get; [param: In, MarshalAs(UnmanagedType.Struct)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)]
        bool hasChildGraph();
        /// <summary>
        /// childGraph below has only a getter, so in this interface the child graph can only be
        /// assigned through this method, which reports its result as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040001)]
        bool setChildGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph childGraph);
        [DispId(0x60040002)]
        ITSGraph childGraph { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040002)] get; }
        /// <summary>
        /// This is the only member here that takes nodes. sourceNode and targetNode below are
        /// read-only, so in this interface the endpoints change only through connect and
        /// disconnect.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050000)]
        bool connect([In, MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In, MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050001)]
        bool connected();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050002)]
        bool disconnect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050003)]
        bool disconnected();
        /// <summary>
        /// When the argument is omitted, undirected is false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050004)]
        bool isMultiEdge([In, Optional, DefaultParameterValue(false)] bool undirected);
        [DispId(0x60050005)]
        string name { [return: MarshalAs(UnmanagedType.BStr)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050005)] get; [param: In, MarshalAs(UnmanagedType.BStr)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050005)] set; }
        [DispId(0x60050007)]
        ITSGraph nearestCommonGraph { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050007)] get; }
        [DispId(0x60050008)]
        ITSGraph ownerGraph { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050008)] get; }
        [DispId(0x60050009)]
        ITSNode sourceNode { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050009)] get; }
        [DispId(0x6005000a)]
        ITSNode targetNode { [return: MarshalAs(UnmanagedType.Interface)][MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000a)] get; }
        /// <summary>
        /// Get-only, so the COM object supplies this value and callers cannot set it.
        /// </summary>
        [DispId(0x6005000b)]
        bool reflexive { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000b)] get; }
    }

    /// <summary>
    /// The Guid lets the enumeration be matched in the type library. The members take 0, 1 and 2 in
    /// declaration order and cross COM as those integers, so reordering them changes what the
    /// component receives.
    /// </summary>
    [Guid("B1E6ABC2-5939-4BED-B07F-C14EEBAD65CF")]
    public enum ITSEdgeDirection
    {
        ITS_IN_EDGES,
        ITS_OUT_EDGES,
        ITS_IN_AND_OUT_EDGES
    }
}
