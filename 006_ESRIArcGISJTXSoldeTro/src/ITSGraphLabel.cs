/*
 * Declares the managed view of a native dual COM label interface that has a position, size and
 * offset, a way to move or resize it, links to an owning graph, node, edge or connector, and two
 * short perMil values. Each member is forwarded to the COM object through its vtable slot or, when
 * called late-bound, through IDispatch by DispId. No member uses PreserveSig, so a failing HRESULT
 * is raised as an exception.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    /// The Guid must match the native interface's IID, because QueryInterface on the COM object
    /// uses it to return this interface.
    /// </summary>
    [ComImport]
    [Guid("1EA44CD4-5C55-48BD-90EB-9DFFB3E2F2DA")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSGraphLabel : ITSRectangularObjectLabel
    {
        /// <summary>
        /// These members and their DispIds match those at the top of ITSGraph, but their order sets
        /// this interface's own vtable slots, so they must follow the native interface and not
        /// ITSGraph.
        /// </summary>
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)] get; }
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isConnector();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
        bool isConnectorLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
        bool isEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
        bool isEdgeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)]
        bool isGraph();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809349)]
        bool isGraphLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
        bool isGraphManager();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809351)]
        bool isLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
        bool isNode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809353)]
        bool isNodeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809354)]
        bool isPathEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
        bool isPathNode();
        [DispId(1610809356)]
        int userField { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809356)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809356)] [param: In] set; }
        /// <summary>
        /// The value crosses as a VARIANT in both directions.
        /// </summary>
        [DispId(1610809358)]
        object userObject { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)] [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)] [param: In] set; }
        /// <summary>
        /// inOwnCoordSystem is optional on every geometric member, and its false default is
        /// compiled into each call site that leaves it out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874880)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874881)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSSize getOffset([In] bool inOwnCoordSystem = false);
        [DispId(1610874882)]
        int height { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874882)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874882)] [param: In] set; }
        /// <summary>
        /// The bool result is marshalled as VARIANT_BOOL and is the method's retval, kept apart
        /// from the HRESULT, since a native failure is thrown as an exception and not returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874884)]
        bool move([In] int dx, [In] int dy, [In] bool inOwnCoordSystem = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874885)]
        bool moveTo([In] int x, [In] int y, [In] bool inOwnCoordSystem = false);
        [DispId(1610874886)]
        ITSDGraph graph { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874886)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874887)]
        string name { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874887)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874887)] [param: MarshalAs(UnmanagedType.BStr)] [param: In] set; }
        /// <summary>
        /// The owner properties are read-only, and each hands back the native owner as an interface
        /// wrapper.
        /// </summary>
        [DispId(1610874889)]
        ITSConnector ownerConnector { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874889)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874890)]
        ITSDEdge ownerEdge { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874890)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874891)]
        ITSDGraph ownerGraph { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874891)] get; }
        [DispId(1610874892)]
        ITSDNode ownerNode { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874892)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874893)]
        bool resize([In] int width, [In] int height, [In] bool inOwnCoordSystem = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874894)]
        bool setOffset([In] int offsetX, [In] int offsetY, [In] bool inOwnCoordSystem = false);
        /// <summary>
        /// x, y and width each share one DispId between getter and setter, and a setter is a
        /// separate native call from resize or moveTo.
        /// </summary>
        [DispId(1610874895)]
        int x { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874895)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874895)] [param: In] set; }
        [DispId(1610874897)]
        int y { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874897)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874897)] [param: In] set; }
        [DispId(1610874899)]
        int width { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874899)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874899)] set; }
        /// <summary>
        /// Both perMil values are short, so they range from -32768 to 32767, and they are read-only
        /// here; setPerMil is the only member of this interface that changes them.
        /// </summary>
        [DispId(1610940416)]
        short perMilX { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940416)] get; }
        [DispId(1610940417)]
        short perMilY { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940417)] get; }
        /// <summary>
        /// Both values are set in one call, so changing only perMilX means reading perMilY through
        /// its property and passing it back unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940418)]
        void setPerMil([In] short perMilX, [In] short perMilY);
    }
}
