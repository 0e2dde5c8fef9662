/*
 * Declares a COM interop view of a drawing layer's display settings. The runtime forwards each
 * get, set and call to the underlying COM object, so these members hold no state in managed code.
 * Most members are read-write switches for which graph parts are drawn (nodes, edges, labels,
 * connectors, grid, background, callouts), plus integer thresholds and colours. Two methods return
 * a hit tolerance for a transform the caller passes in.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The GUID is the interface ID the runtime uses when it queries the COM object. FDual together
    /// with FDispatchable lets clients bind either through the vtable or late through IDispatch.
    /// Vtable slots follow declaration order, so reordering, inserting or removing members here
    /// shifts every later slot and sends calls to the wrong native function.
    /// </summary>
    [ComImport, Guid("9C584DA5-F392-40E7-903E-D6BCA68370BC"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEDrawingLayerInfo
    {
        /// <summary>
        /// Each property's getter and setter carry the same DispId as the property itself.
        /// Late-bound callers find members only by these numbers, so the numbers must stay equal to
        /// the type library's values even if a member is renamed.
        /// </summary>
        [DispId(0x60020000)]
        int arrowHeadLowResolutionDeviceThreshold { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] [param: In] set; }
        [DispId(0x60020002)]
        int calloutColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)] [param: In] set; }
        [DispId(0x60020004)]
        bool drawNodesOverEdges { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020004)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020004)] [param: In] set; }
        [DispId(0x60020006)]
        bool drawRightToLeft { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020006)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020006)] [param: In] set; }
        [DispId(0x60020008)]
        int edgeLowResolutionDeviceThreshold { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020008)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020008)] [param: In] set; }
        [DispId(0x6002000a)]
        int hitTolerance { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000a)] [param: In] set; }
        [DispId(0x6002000c)]
        int hitToleranceThreshold { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000c)] [param: In] set; }
        /// <summary>
        /// Unlike the stored hit-tolerance properties, this is a method with no setter. It takes an
        /// ITSTransform and returns an int on each call, so its value can only be read, and a
        /// different transform may give a different result.
        /// </summary>
        [DispId(0x6002000e), MethodImpl(MethodImplOptions.InternalCall)]
        int logicalHitTolerance([In, MarshalAs(UnmanagedType.Interface)] ITSTransform transform);
        [DispId(0x6002000f), MethodImpl(MethodImplOptions.InternalCall)]
        int logicalHitToleranceThreshold([In, MarshalAs(UnmanagedType.Interface)] ITSTransform transform);
        [DispId(0x60020010)]
        int nodeLowResolutionDeviceThreshold { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020010)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020010)] [param: In] set; }
        /// <summary>
        /// selectedColor and calloutColor are carried as plain int. This interface fixes no colour
        /// encoding, so the values pass to the COM side as they are.
        /// </summary>
        [DispId(0x60020012)]
        int selectedColor { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020012)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020012)] [param: In] set; }
        [DispId(0x60020014)]
        bool showBackground { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020014)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020014)] [param: In] set; }
        [DispId(0x60020016)]
        bool showCallout { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020016)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020016)] [param: In] set; }
        [DispId(0x60020018)]
        bool showConnectorLabels { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020018)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020018)] [param: In] set; }
        [DispId(0x6002001a)]
        bool showConnectors { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002001a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002001a)] [param: In] set; }
        [DispId(0x6002001c)]
        bool showEdgeLabels { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002001c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002001c)] [param: In] set; }
        [DispId(0x6002001e)]
        bool showEdges { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002001e)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002001e)] [param: In] set; }
        [DispId(0x60020020)]
        bool showGraphLabels { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020020)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020020)] [param: In] set; }
        [DispId(0x60020022)]
        bool showGrid { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020022)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020022)] [param: In] set; }
        [DispId(0x60020024)]
        bool showIntergraphEdgeLabels { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020024)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020024)] [param: In] set; }
        [DispId(0x60020026)]
        bool showIntergraphEdges { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020026)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020026)] [param: In] set; }
        [DispId(0x60020028)]
        bool showNodeLabels { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020028)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020028)] [param: In] set; }
        [DispId(0x6002002a)]
        bool showNodes { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002002a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002002a)] [param: In] set; }
        /// <summary>
        /// This is the last member, so it occupies the final vtable slot of this interface. New
        /// members would have to go after it to keep earlier slots stable.
        /// </summary>
        [DispId(0x6002002c)]
        bool showVisualCues { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002002c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002002c)] [param: In] set; }
    }
}
