/*
 * Declares the COM interface through which managed code works with a node label held by a COM
 * object. It covers type tests, an attached integer and object, geometry, owner lookups and
 * per-mil placement. Every member is an InternalCall stub, so each call goes to the COM object,
 * the runtime marshals its arguments, and the wrapper keeps no state. The geometry calls share an
 * optional inOwnCoordSystem flag that defaults to false.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// As a ComImport dual interface, it is called either through vtable slots, which follow
    /// declaration order, or through the DispIds. .NET does not lay out inherited COM members in a
    /// derived interface's vtable, so base members are declared again here. Reordering or removing
    /// any of them would send calls to the wrong slot.
    /// </summary>
    [Guid("2E8D309D-50A1-4086-83CB-FB2A24D74D67"), ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSNodeLabel : ITSRectangularObjectLabel
    {
        /// <summary>
        /// Uses the same DispId as ITSObject.ID, 0x60020000, so a late-bound ID call resolves the
        /// same way on either interface.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The COM object answers each of the is* tests, so one interface reference can report
        /// which kind of graph element it is.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool isConnector();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        bool isConnectorLabel();
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        bool isEdge();
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        bool isEdgeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        bool isGraph();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        bool isGraphLabel();
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        bool isGraphManager();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        bool isLabel();
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        bool isNode();
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        bool isNodeLabel();
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
        bool isPathEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        bool isPathNode();
        /// <summary>
        /// userField and userObject are the only settable members in this DispId group, and each
        /// uses one DispId for both get and set.
        /// </summary>
        [DispId(0x6003000c)]
        int userField { [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)] [param: In] set; }
        /// <summary>
        /// Marshalled as a VARIANT so a value or any COM object can be attached; the label keeps it.
        /// </summary>
        [DispId(0x6003000e)]
        object userObject { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        /// <summary>
        /// When inOwnCoordSystem is omitted, the C# compiler supplies false at the call site, so
        /// COM always receives an explicit value. The same holds for move, moveTo, resize and
        /// setOffset.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSSize getOffset([In] bool inOwnCoordSystem = false);
        [DispId(0x60040002)]
        int height { [DispId(0x60040002), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040002)] [param: In] set; }
        /// <summary>
        /// move takes integer deltas and moveTo takes absolute integer coordinates; the COM object
        /// supplies the bool result of each.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040004)]
        bool move([In] int dx, [In] int dy, [In] bool inOwnCoordSystem = false);
        [DispId(0x60040005), MethodImpl(MethodImplOptions.InternalCall)]
        bool moveTo([In] int x, [In] int y, [In] bool inOwnCoordSystem = false);
        [DispId(0x60040006)]
        ITSDGraph graph { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040006)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x60040007)]
        string name { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040007)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x60040007), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// The four owner getters return interface pointers that the runtime wraps as the named
        /// types.
        /// </summary>
        [DispId(0x60040009)]
        ITSConnector ownerConnector { [DispId(0x60040009), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000a)]
        ITSDEdge ownerEdge { [DispId(0x6004000a), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000b)]
        ITSDGraph ownerGraph { [DispId(0x6004000b), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000c)]
        ITSDNode ownerNode { [DispId(0x6004000c), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000d), MethodImpl(MethodImplOptions.InternalCall)]
        bool resize([In] int width, [In] int height, [In] bool inOwnCoordSystem = false);
        [DispId(0x6004000e), MethodImpl(MethodImplOptions.InternalCall)]
        bool setOffset([In] int offsetX, [In] int offsetY, [In] bool inOwnCoordSystem = false);
        [DispId(0x6004000f)]
        int x { [DispId(0x6004000f), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x6004000f), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(0x60040011)]
        int y { [DispId(0x60040011), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040011)] [param: In] set; }
        [DispId(0x60040013)]
        int width { [DispId(0x60040013), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x60040013), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// perMilX and perMilY have no setters, so both change only together through setPerMil. To
        /// update one, the caller must pass the current value of the other.
        /// </summary>
        [DispId(0x60050000)]
        short perMilX { [DispId(0x60050000), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60050001)]
        short perMilY { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050001)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050002)]
        void setPerMil([In] short perMilX, [In] short perMilY);
    }
}
