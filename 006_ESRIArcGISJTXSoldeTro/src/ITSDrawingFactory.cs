/*
 * Declares a COM factory that hands back drawing objects: points, sizes, rectangles, typed lists,
 * a transform, shapes and an object table. Each method is an internal call that the runtime
 * forwards to the COM object, and each result comes back as an interface pointer. Lists all come
 * back through the single ITSDList interface, whatever they are meant to hold, and any such list
 * can be passed to newCustomShape. Members are bound by position for vtable calls, so their order
 * must match the COM type.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComImport]
    [Guid("515CBE2D-15E2-4AE6-8C2C-349D5421E52C")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSDrawingFactory : ESRI.ArcGIS.JTX.SoldeTro.ITSObject
    {
        /// <summary>
        /// ID is declared ahead of the factory methods and keeps its own dispatch id. Moving it
        /// would shift every vtable slot after it.
        /// </summary>
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743808)] get; }
        /// <summary>
        /// Optional arguments default to 0 in the caller's compiled code, so newPoint() asks for
        /// the point (0, 0) and newPoint(5) asks for (5, 0).
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809344)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPoint newPoint([In] int x = 0, [In] int y = 0);

        /// <summary>
        /// Width and height are plain ints, and nothing in this declaration rejects negative
        /// values. For example, newSize(40) passes width 40 and height 0.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809345)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSSize newSize([In] int width = 0, [In] int height = 0);

        /// <summary>
        /// Arguments go in left, top, right, bottom order, not x, y, width, height. For example,
        /// newRect(10, 20, 110, 70) passes those four edges unchanged, and any omitted edge is sent
        /// as 0.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809346)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect newRect([In] int left = 0, [In] int top = 0, [In] int right = 0, [In] int bottom = 0);

        /// <summary>
        /// Every list method returns the same ITSDList interface, so the compiler cannot tell a
        /// node list from an edge list. The intended contents are told apart only by which method
        /// the caller used.
        /// </summary>
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809348)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newNodeList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809349)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newEdgeList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809350)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newGraphList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809351)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newConnectorList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809352)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newNodeLabelList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809353)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newEdgeLabelList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809354)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newGraphLabelList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809355)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newConnectorLabelList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809356)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newNodePairList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809357)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newPEdgeList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809358)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newPNodeList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809359)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList newPointList();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809360)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSTransform newTransform();

        /// <summary>
        /// Omitting shapeType sends ITS_SHAPE_RECTANGLE. That default is compiled into the call
        /// site rather than chosen by the COM object.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809361)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSShape newShape([In] ESRI.ArcGIS.JTX.SoldeTro.ITSShapeType shapeType = ESRI.ArcGIS.JTX.SoldeTro.ITSShapeType.ITS_SHAPE_RECTANGLE);

        /// <summary>
        /// Builds a shape from a list of points instead of from a predefined shape type. Because
        /// pointList is typed only as ITSDList, nothing at compile time checks that it actually
        /// holds points.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809362)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSShape newCustomShape([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList pointList);

        /// <summary>
        /// Returns an ITSObjectTable and takes no arguments. Like the other members, it must keep
        /// its place at the end of the declaration order.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809363)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSObjectTable newObjectTable();
    }
}
